' A DataGridView bound to a List(Of SelectedField) that accepts a dropped SelectedField on a row
' and swaps the FieldName values of the dragged item and the row's item. OnMouseDown is overridden
' with an empty body, so no drag starts from this grid.
Imports System.Windows.Forms


Public Class DataGridViewSortable
    Inherits DataGridView

    Sub New()
        MyBase.AllowDrop = True
    End Sub

    ''' <summary>
    ''' The base DataGridView mouse-down handling is never called, so a press here does not reach
    ''' the grid's default click handling.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Protected Overrides Sub OnDragOver(e As System.Windows.Forms.DragEventArgs)
        ' Determine if drop is allowed
        MyBase.OnDragOver(e)
        ' And evaluates both sides, so the hit test runs even without a SelectedField payload.
        If (e.Data.GetData(GetType(SelectedField)) IsNot Nothing) And CanDragDropRow(GetRowIndex(e)) Then
            e.Effect = DragDropEffects.All

        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Protected Overrides Sub OnDragDrop(e As System.Windows.Forms.DragEventArgs)
        MyBase.OnDragDrop(e)
        If e.Effect <> DragDropEffects.All Then Return
        Dim dropIndex As Integer = GetRowIndex(e)
        Dim SelectedRow As SelectedField = CType(e.Data.GetData(GetType(SelectedField)), SelectedField)
        Dim DropRow As SelectedField = CType(Me.DataSource, List(Of SelectedField))(dropIndex)
        ' The dragged name is kept before it is overwritten so the names swap. For example, A on
        ' the dragged item and B on the target become B and A.
        Dim source As String = New String(SelectedRow.FieldName)

        SelectedRow.FieldName = DropRow.FieldName
        DropRow.FieldName = source

        ' The grid is repainted so it shows the swapped names, and then the target row is
        ' selected.
        Me.Refresh()
        Me.Rows(dropIndex).Selected = True

    End Sub

    '  -----------------  Utility
    Private Function CanDragDropRow(ByVal rowIndex As Integer) As Boolean
        If rowIndex >= 0 Then Return True
        Return False
    End Function
    Private Function GetRowIndex(ByVal e As DragEventArgs) As Integer
        Dim p As Point = Me.PointToClient(New Point(e.X, e.Y))
        Return Me.HitTest(p.X, p.Y).RowIndex
    End Function

End Class
