''' <summary>
''' Groups runs of equal values in a DataGridView so they read as merged blocks. A cell counts as
''' repeated when it matches the cell directly above it in the same column. During formatting, a
''' repeated cell's text is blanked, except in column index 2. During painting, every cell loses its
''' bottom border, and a repeated cell also loses its top border, so only the first cell of a run
''' shows a dividing line. Both overrides depend on the shared comparison helper, so changing it
''' changes both the text and the lines.
''' </summary>
Public Class GroupByGrid
    Inherits DataGridView


    Protected Overrides Sub OnCellFormatting(ByVal args As  _
     DataGridViewCellFormattingEventArgs)
        MyBase.OnCellFormatting(args)

        ' Row 0 has no row above it to compare with, so it always shows its value; column index 2
        ' keeps showing repeated values even though its borders are still merged in
        ' OnCellPainting.
        If args.RowIndex >= 1 AndAlso args.ColumnIndex >= 0 AndAlso args.ColumnIndex <> 2 Then
            If (IsRepeatedCellValue(args.RowIndex, args.ColumnIndex)) Then
                args.Value = String.Empty
                args.FormattingApplied = True
            End If
        End If
    End Sub
    Private Function IsRepeatedCellValue(ByVal rowIndex As Integer, _
   ByVal colIndex As Integer) As Boolean
        Dim cell As DataGridViewCell = Me.Rows(rowIndex).Cells(colIndex)
        Dim cellAbove As DataGridViewCell = _
         Me.Rows(rowIndex - 1).Cells(colIndex)

        ' Values match when both are Nothing or the same object, or when the current value is a
        ' String with the same text as the one above. For example, "A" under "A" counts as
        ' repeated, but two separately boxed integers 5 and 5 do not, because only the reference
        ' test can match non-strings.
        If (cell.Value Is cellAbove.Value) OrElse _
                (Not cell.Value Is Nothing AndAlso _
                Not cellAbove.Value Is Nothing AndAlso _
                cell.Value.ToString() = cellAbove.Value.ToString() AndAlso _
                (TypeOf cell.Value Is String)) Then
            Return True
        Else
            Return False
        End If
    End Function



    Protected Overrides Sub OnCellPainting(ByVal args As _
        DataGridViewCellPaintingEventArgs)
        MyBase.OnCellPainting(args)

        ' Bottom borders are removed on every cell, so the horizontal lines between rows come only
        ' from top borders, which are restored below for cells that start a new run.
        args.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None

        If args.RowIndex >= 1 AndAlso args.ColumnIndex >= 0 Then
            If IsRepeatedCellValue(args.RowIndex, args.ColumnIndex) Then
                args.AdvancedBorderStyle.Top = DataGridViewAdvancedCellBorderStyle.None
            Else
                args.AdvancedBorderStyle.Top = Me.AdvancedCellBorderStyle.Top
            End If
        End If
    End Sub

End Class
