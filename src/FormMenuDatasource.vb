Public Class FormMenuDatasource

    ''' <summary>
    ''' The menu's Sql statement. Set it before showing the dialog to prefill the editor; it is
    ''' replaced only on Okay.
    ''' </summary>
    Public Property SqlText As String = ""

    Private Sub FormMenuDatasource_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty or missing value leaves the editor as it is.
        If SqlText <> "" Then
            sqleditor_fctb.Text = SqlText
        End If
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        SqlText = sqleditor_fctb.Text
        DialogResult = DialogResult.OK
    End Sub
End Class
