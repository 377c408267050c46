''' <summary>
''' Catches any exception thrown while the base grid paints and requests another paint through
''' Invalidate instead of letting it propagate.
''' </summary>
Public Class SafeDataDridView
    Inherits DataGridView

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            MyBase.OnPaint(e)
        Catch ex As Exception
            Me.Invalidate()
        End Try
    End Sub
End Class
