Public Class FormEditHavingFields

    ''' <summary>
    ''' The HAVING clause of the list page (ActionPageTableListTemplate.Having), without the keyword.
    ''' It may use the page's list fields, aggregate aliases included.
    ''' Set it before showing the dialog; it is replaced only on Okay.
    ''' </summary>
    Public Property SelecteFields As String = ""

    Private Sub FormEditHavingFields_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FieldsListBox.Items.Clear()
        For Each item As ActionListField In FormHome.ActActionPage.ListFields
            FieldsListBox.Items.Add(item.FieldName)
        Next
        ClauseTextBox.Text = SelecteFields
    End Sub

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
