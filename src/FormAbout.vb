''' <summary>
''' About box: the application's name, version and title.
''' </summary>
Public Class FormAbout

    Private Sub FormAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & FormHome.AppName
        LabelAppName.Text = FormHome.AppName
        LabelVersion.Text = "Version " & FormHome.AppVersion
        LabelTitle.Text = FormHome.AppTitle
    End Sub
End Class
