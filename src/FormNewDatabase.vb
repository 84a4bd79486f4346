''' <summary>
''' Asks for the name of a new database. On OK the name is in DbName and the caller creates it.
''' </summary>
Public Class FormNewDatabase
    Public DbName As String = ""

    Private Sub FormNewDatabase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBoxDbName.Text = ""
        DbName = ""
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim name As String = TextBoxDbName.Text.Trim()
        If name = "" Then
            MsgBox("Please Enter Database Name", MsgBoxStyle.Information, "Missing Database Name")
            TextBoxDbName.Focus()
            Exit Sub
        End If
        DbName = name
        DialogResult = DialogResult.OK
    End Sub
End Class
