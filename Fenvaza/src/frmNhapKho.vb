' Designer-side half of a Windows form that declares its child controls (a tab page, layout
' panels, a grid, a timer, labels and a text box) and a set of instance and shared state fields,
' and releases the designer's component container when the form is disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNhapKho
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on explicit disposal, not during finalization, and is
            ' skipped when it is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base Form cleanup still runs if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvDSthuoc As Global.Fenvaza.SafeDataDridView
    Friend WithEvents TimerX As System.Windows.Forms.Timer
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtMadonnhap As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label

#Region "Init"
    Friend dtViewKho As DataView
    Private dtView As DataView
    Private frmListPM As BietDuocTool
    Friend runChuyen As Boolean
    Private sizeMe As Size
    Private locMe As Point
    Private sharpMe As String
    Private numOfCheck As Integer
    ''' <summary>
    ''' Shared fields hold one value for every instance of this form, unlike the instance fields
    ''' around them.
    ''' </summary>
    Private Shared xnhom As String
    Private luu_dtview_filter As String
    Private luu_selected_note As String = "0"
    Private Shared ghitam_sl As Integer
    Private tstop As Boolean
    Private Shared underLim As Long
    Private Shared autoRefresh As Boolean
    Private Shared check_autoRefresh As Boolean
    Private tactive As Boolean = True
    Private AppRefresh As Threading.Thread
    Public Shared meOn As Boolean
#End Region

End Class
