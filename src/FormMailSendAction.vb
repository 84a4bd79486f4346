Public Class FormMailSendAction

    ''' <summary>
    ''' Must be set before the dialog is shown. Okay writes into this same object; Close leaves it
    ''' as it was.
    ''' </summary>
    Public Property MailSettings As SendActionMailSettings

    Private Sub FormMailSendAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckSendMail.Checked = MailSettings.SendMail
        ComboReceipientEmail.Text = MailSettings.ReceipientEmail
        TxtMailTitle.Text = MailSettings.MailTitle
        TxtMailBody.Text = MailSettings.MailBody
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        MailSettings.SendMail = CheckSendMail.Checked
        MailSettings.ReceipientEmail = ComboReceipientEmail.Text
        MailSettings.MailTitle = TxtMailTitle.Text
        MailSettings.MailBody = TxtMailBody.Text
        DialogResult = DialogResult.OK
    End Sub
End Class
