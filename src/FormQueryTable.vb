''' <summary>
''' Shows one QueryTable of FormQueryCreator.Builder as a movable window with its field grid and an
''' alias box. Closing the window removes the table from Builder, along with each output expression
''' whose name starts with the table's alias. It then returns the table name to TableList and
''' deletes its join graph. Moving the window makes FormQueryCreator redraw the join lines.
''' </summary>
Public Class FormQueryTable
    Dim startrowindex As Integer
    Dim startcolindex As Integer
    Dim dragRect As Rectangle

    Public Table As QueryTable

    Private Sub FormQueryTable_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            FormQueryCreator.Builder.Tables.Remove(Table)
            ' Counting down keeps the indices still to visit valid after RemoveAt shifts the later
            ' items.
            For i As Integer = FormQueryCreator.Builder.Fields.Count - 1 To 0 Step -1
                Dim f = FormQueryCreator.Builder.Fields(i)
                If f.FieldName.Trim.StartsWith(Table.TableAlias & ".") Then
                    FormQueryCreator.Builder.Fields.RemoveAt(i)
                End If
            Next
            ' The closed table's name goes back into TableList, without the quotes that Builder uses.
            FormQueryCreator.TableList.Add(Table.TableName.Trim("`"c))
            FormQueryCreator.UpdateTableList()
            FormQueryCreator.DeleteJoinGraph(Table.TableName)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FormQueryTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.DataBindings.Clear()
        ' With OnValidation the box is copied into TableAlias only when it validates, and that
        ' setter then calls SetStatement.
        TextBox1.DataBindings.Add("Text", Table, "TableAlias", True, DataSourceUpdateMode.OnValidation)
        Me.Text = Table.TableName
        DataGridViewDragDrop2.DataSource = Table.Fields
        DataGridViewDragDrop2.Columns(0).Width = 25
    End Sub
    Public Sub New(qt As QueryTable)
        InitializeComponent()
        Table = qt
    End Sub

    Private Sub FormQueryTable_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.LostFocus

    End Sub

    Private Sub FormQueryTable_Move(sender As Object, e As EventArgs) Handles Me.Move
        FormQueryCreator.UpdateLineDraw()
    End Sub
End Class
