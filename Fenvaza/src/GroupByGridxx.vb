''' <summary>
''' Draws runs of equal values in columns 0 and 1 as one merged block: formatting blanks the text of
''' each cell that repeats the cell above, and painting drops the border between such cells. Both
''' overrides call the base handler first and share IsRepeatedCellValue and the col list, so the two
''' effects agree on which cells merge.
''' </summary>
Public Class GroupByGridxx
    Inherits DataGridView

#Region "Protected Methods"

    Protected Overrides Sub OnCellFormatting(ByVal args As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        MyBase.OnCellFormatting(args)
        ' Skips header cells (index -1) and row 0: row 0 has no row above, and IsRepeatedCellValue
        ' reads rowIndex - 1.
        If args.RowIndex < 1 OrElse args.ColumnIndex < 0 Then Exit Sub
        If IsRepeatedCellValue(args.RowIndex, args.ColumnIndex) Then
            If ConfigColumn(args) Then
                ' Only the displayed text is replaced; the cell's Value and the bound data stay
                ' unchanged, and FormattingApplied marks the display value as final.
                args.Value = String.Empty
                args.FormattingApplied = True
            End If
        End If
    End Sub

    Private Function IsRepeatedCellValue(ByVal rowIndex As Integer, ByVal colIndex As Integer) As Boolean
        'Get the current cell and the previous cell.
        Dim cell As DataGridViewCell = Rows(rowIndex).Cells(colIndex)
        Dim cellAbove As DataGridViewCell = Rows(rowIndex - 1).Cells(colIndex)
        'Compares the cell value with the previous cell value.
        If ((cell.Value Is cellAbove.Value) _
      OrElse (cell.Value IsNot Nothing _
      AndAlso cellAbove.Value IsNot Nothing _
      AndAlso cell.Value.ToString = cellAbove.Value.ToString)) Then Return True
        Return False
    End Function

    Protected Overrides Sub OnCellPainting(ByVal args As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        MyBase.OnCellPainting(args)
        'Only apply the GroupByGridxx border to the cell of merged columns.
        args.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None

        If Not (args.RowIndex >= 1 AndAlso args.ColumnIndex >= 0) Then Exit Sub
        If ConfigColumn(args) Then
            If IsRepeatedCellValue(args.RowIndex, args.ColumnIndex) Then
                args.AdvancedBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None
            Else : args.AdvancedBorderStyle.Top = Me.AdvancedCellBorderStyle.Top
            End If
        Else : args.AdvancedBorderStyle.Top = Me.AdvancedCellBorderStyle.Top
        End If
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Indexes of the merged columns; both ConfigColumn overloads read this list.
    ''' </summary>
    Dim col As Integer() = {0, 1}

    'Determine if the column is merged.
    Private Function ConfigColumn(ByVal args As DataGridViewCellPaintingEventArgs) As Boolean
        For Each mergedColumnIndex As Integer In col
            If args.ColumnIndex = mergedColumnIndex Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function ConfigColumn(ByVal args As DataGridViewCellFormattingEventArgs) As Boolean
        For Each mergedColumnIndex As Integer In col
            If args.ColumnIndex = mergedColumnIndex Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

End Class
