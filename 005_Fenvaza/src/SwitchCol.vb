''' <summary>
''' Finds rows of a table by the text of one of its columns.
''' </summary>
Public Class SwitchCol
    Private tbl As DataTable
    Private col As Integer

    Public Sub New(ByVal table As DataTable, ByVal column As Integer)
        tbl = table
        col = column
    End Sub

    ''' <summary>The index of the first row whose column holds value, or -1.</summary>
    Public Function IndexOf(ByVal value As String) As Integer
        For i As Integer = 0 To tbl.Rows.Count - 1
            If Convert.ToString(tbl.Rows(i)(col)) = value Then Return i
        Next
        Return -1
    End Function
End Class
