''' <summary>
''' Looks rows of a table up by the text of one column (left) and reads another column (right) of
''' the row found, e.g. a group's name from its id.
''' </summary>
Public Class SwitchCol
    Private tbl As DataTable
    Private left As Integer
    Private right As Integer

    Public Sub New(ByVal table As DataTable, ByVal leftColumn As Integer, Optional ByVal rightColumn As Integer = 0)
        tbl = table
        left = leftColumn
        right = rightColumn
    End Sub

    ''' <summary>The index of the first row whose left column holds value, or -1.</summary>
    Public Function IndexOf(ByVal value As String) As Integer
        For i As Integer = 0 To tbl.Rows.Count - 1
            If Convert.ToString(tbl.Rows(i)(left)) = value Then Return i
        Next
        Return -1
    End Function

    ''' <summary>The right column of the row whose left column holds value, or "".</summary>
    Public Function LeftToRight(ByVal value As String) As String
        Dim i As Integer = IndexOf(value)
        If i < 0 Then Return ""
        Return Convert.ToString(tbl.Rows(i)(right))
    End Function
End Class
