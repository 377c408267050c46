' Declares a Windows Forms window with two grids holding checkbox and text columns, a combo box,
' buttons, checkboxes and labels, plus private working state. The constructor builds the controls
' through InitializeComponent, and Dispose releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DonThuoc
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents listDulieu As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents bntCopy As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents tick2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sttx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tenbenh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phuhop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DGV As Global.Fenvaza.SafeDataDridView
    Friend WithEvents DGV2 As Global.Fenvaza.SafeDataDridView

    Private mode As String

    Private dtview As DataView
    ''' <summary>
    ''' Being Shared, these four fields are one copy for every instance of this form, not one per
    ''' window.
    ''' </summary>
    Private Shared adapterx1, adapterx, cmdbuiderx, cmdx As Object

    Private ngayuong As Integer
    Dim begin As Boolean = True

    ''' <summary>
    ''' th(7) has indices 0 through 7, so it holds eight strings, each Nothing until set.
    ''' </summary>
    Friend th(7) As String
    Friend frmChange As frmChangeDrug2

    Private timex As Integer = 1

    ''' <summary>
    ''' Shared and never assigned here, so it stays Nothing until other code creates the list.
    ''' </summary>
    Friend Shared lsCopy As List(Of Integer)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' AndAlso skips the call when components is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block runs the base Dispose even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
