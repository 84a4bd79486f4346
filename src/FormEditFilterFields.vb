Public Class FormEditFilterFields

    ''' <summary>
    ''' The WHERE clause of the list page (ActionPageTableListTemplate.Filters), without the keyword.
    ''' It works on the table's own columns.
    ''' Set it before showing the dialog; it is replaced only on Okay.
    ''' </summary>
    Public Property SelecteFields As String = ""

    Private Sub FormEditFilterFields_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FieldsListBox.Items.Clear()
        For Each name As String In ListedFields()
            FieldsListBox.Items.Add(name)
        Next
        ClauseTextBox.Text = SelecteFields
    End Sub

    Protected Overridable Function ListedFields() As IEnumerable(Of String)
        Return FormHome.ActTable.Fields.Select(Function(fl) fl.FieldName)
    End Function

    ''' <summary>
    ''' Puts the chosen field name at the caret, replacing any selected text.
    ''' </summary>
    Private Sub InsertField() Handles ButtonInsertField.Click, FieldsListBox.DoubleClick
        If FieldsListBox.SelectedItem Is Nothing Then Return
        ClauseTextBox.SelectedText = FieldsListBox.SelectedItem.ToString
        ClauseTextBox.Focus()
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        SelecteFields = ClauseTextBox.Text.Trim
        DialogResult = DialogResult.OK
    End Sub
End Class
