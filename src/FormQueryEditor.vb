''' <summary>
''' Edits the SqlQuery string, which must be set before the form loads: loading parses it with
''' FormHome.ParseSqlQuery into editor text and parameters, and Button2 writes both back,
''' re-serializes SqlQuery and returns OK.
''' </summary>
Public Class FormQueryEditor
    Public Sql As SqlQuery

    Property SqlQuery As String

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Sql.Text = FormSqlEditor1.sqleditor_fctb.Text
        Sql.Params = FormSqlEditor1.SqlParamEditor.Text
        SqlQuery = Sql.ToString
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub FormQueryEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Sql = FormHome.ParseSqlQuery(SqlQuery)
        FormSqlEditor1.sqleditor_fctb.Text = Sql.Text
        FormSqlEditor1.SqlParamEditor.Text = Sql.Params
    End Sub
End Class
