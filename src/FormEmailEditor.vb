Public Class FormEmailEditor

    ''' <summary>
    ''' Must be set before the dialog is shown. Okay writes the boxes back into this same object,
    ''' so a caller that keeps its own reference (FormAuditTrailLog) sees the change; Close leaves
    ''' it as it was.
    ''' </summary>
    Public Property EmailSettings As EmailConfigurationSettings

    Private Sub FormEmailEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtFromName.Text = EmailSettings.FromName
        TxtEmail.Text = EmailSettings.Email
        TxtSMTPHost.Text = EmailSettings.SMTPHost
        TxtSMTPPort.Text = EmailSettings.SMTPPort
        TxtSMTPUsername.Text = EmailSettings.SMTPUsername
        TxtSMTPPassword.Text = EmailSettings.SMTPPassword
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        EmailSettings.FromName = TxtFromName.Text
        EmailSettings.Email = TxtEmail.Text
        EmailSettings.SMTPHost = TxtSMTPHost.Text
        EmailSettings.SMTPPort = TxtSMTPPort.Text
        EmailSettings.SMTPUsername = TxtSMTPUsername.Text
        EmailSettings.SMTPPassword = TxtSMTPPassword.Text
        DialogResult = DialogResult.OK
    End Sub
End Class
