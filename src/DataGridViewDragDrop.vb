' A DataGridView bound to a List(Of QueryField) that lets a row be dragged by its second column
' and dropped on another row. When the two rows' FieldTable values differ, both are handed to
' FormQueryCreator.JoinTable. Mouse down starts the drag carrying the QueryField, drag over sets
' the effect to All only while over a data row, and drop acts only when that effect was set.
Imports System.Windows.Forms


Public Class DataGridViewDragDrop
    Inherits DataGridView

    Sub New()
        MyBase.AllowDrop = True
    End Sub

    Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim ht As DataGridView.HitTestInfo = Me.HitTest(e.X, e.Y) ' get right clicked cell
        ' Only a left press on column index 1 of a data row starts a drag, because RowIndex is -1
        ' on the header. DataSource must be a List(Of QueryField) or the cast throws.
        If (e.Button = System.Windows.Forms.MouseButtons.Left AndAlso ht.ColumnIndex = 1 AndAlso ht.RowIndex > -1) Then
            Dim i As QueryField = CType(Me.DataSource, List(Of QueryField))(ht.RowIndex)
            Me.DoDragDrop(i, DragDropEffects.All)
            Return
        End If
    End Sub

    Protected Overrides Sub OnDragOver(e As System.Windows.Forms.DragEventArgs)
        ' Determine if drop is allowed
        MyBase.OnDragOver(e)
        ' Because this uses And rather than AndAlso, the row hit test runs even when the payload
        ' holds no QueryField.
        If (e.Data.GetData(GetType(QueryField)) IsNot Nothing) And CanDragDropRow(GetRowIndex(e)) Then
            e.Effect = DragDropEffects.All
            Return
        End If

        e.Effect = DragDropEffects.None
    End Sub

    Protected Overrides Sub OnDragDrop(e As System.Windows.Forms.DragEventArgs)
        MyBase.OnDragDrop(e)
        ' The effect checked here is the one left by the last OnDragOver.
        If e.Effect <> DragDropEffects.All Then Return


        Dim dropIndex As Integer = GetRowIndex(e)
        Dim SelectedRow As QueryField = CType(e.Data.GetData(GetType(QueryField)), QueryField)
        Dim DropRow As QueryField = CType(Me.DataSource, List(Of QueryField))(dropIndex)

        If SelectedRow.FieldTable <> DropRow.FieldTable Then
            FormQueryCreator.JoinTable(SelectedRow, DropRow)
        End If

    End Sub

    ' utilities ---------------
    Private Function CanDragDropRow(ByVal rowIndex As Integer) As Boolean
        If rowIndex >= 0 Then Return True
        Return False
    End Function
    Private Function GetRowIndex(ByVal e As DragEventArgs) As Integer
        ' Drag events report screen coordinates, so they are converted to client coordinates
        ' before HitTest. A point outside any row gives -1.
        Dim p As Point = Me.PointToClient(New Point(e.X, e.Y))
        Return Me.HitTest(p.X, p.Y).RowIndex
    End Function

End Class
