''' <summary>
''' Edits the project's site and email configuration by binding form controls to properties of
''' FormHome.SystemConfig, so edits in the controls are written back to that object. On load it
''' fills the default-page list from the active tables' action pages, then clears and re-adds every
''' binding. The browse handlers set one property directly from a dialog and then rebind its control
''' so the new value shows. The load must run before any click handler, because those handlers write
''' into the settings field that the load assigns.
''' </summary>
Public Class FormProjectSettings
    ''' <summary>
    ''' Stays Nothing until the form loads.
    ''' </summary>
    Public settings As SystemConfigurationSettings
    Private Sub FormProjectSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Clearing first keeps the entries from doubling when the form loads again, and "Home"
            ' always stays the first choice.
            TxtDefaultPage.Items.Clear()
            TxtDefaultPage.Items.Add("Home")
            For Each table As DBTable In FormHome.ActiveTables
                'add action pages that can be visited except the delete page
                For Each ActionPage As ActionPage In table.ActionPages
                    ' The page type is compared after ToLower, so "Delete" in any letter case is
                    ' skipped.
                    If Not (ActionPage.Type.ToLower = "delete") Then
                        'add default page for view and edit 
                        If (ActionPage.Type.ToLower = "edit" Or ActionPage.Type.ToLower = "view") Then
                            ' Edit and view pages get a trailing record id of 1. For example,
                            ' table Users with page Edit gives "users/edit/1", while a non-edit
                            ' page named List gives "users/list".
                            Dim c As String = String.Format("{0}/{1}/1", table.Name.ToLower, ActionPage.Name.ToLower)
                            TxtDefaultPage.Items.Add(c)
                        Else
                            Dim c As String = String.Format("{0}/{1}", table.Name.ToLower, ActionPage.Name.ToLower)
                            TxtDefaultPage.Items.Add(c)
                        End If
                    End If
                Next
            Next

            settings = FormHome.SystemConfig
            ' Each binding is cleared before it is added, because adding a second binding to the
            ' same control property throws, which would happen on a repeated load.
            TextBoxProjectName.DataBindings.Clear()
            TextBoxPublishPath.DataBindings.Clear()
            PictureBoxLogo.DataBindings.Clear()
            PictureBoxFavicon.DataBindings.Clear()
            TextBoxKeywords.DataBindings.Clear()
            TextBoxAuthor.DataBindings.Clear()
            TextBoxDescription.DataBindings.Clear()
            TextBoxSiteAddr.DataBindings.Clear()
            TxtDefaultPage.DataBindings.Clear()

            TextBoxProjectName.DataBindings.Add("Text", settings, "SiteName")
            TextBoxPublishPath.DataBindings.Add("Text", settings, "SystemLocation")
            PictureBoxFavicon.DataBindings.Add("ImageLocation", settings, "Favicon")
            PictureBoxLogo.DataBindings.Add("ImageLocation", settings, "SiteLogo")
            TextBoxKeywords.DataBindings.Add("Text", settings, "MetaKeyWords")
            TextBoxAuthor.DataBindings.Add("Text", settings, "MetaSiteAuthor")
            TextBoxDescription.DataBindings.Add("Text", settings, "MetaDescription")
            TextBoxSiteAddr.DataBindings.Add("Text", settings, "SiteAddr")
            ' Binding Text on the combo box writes either the chosen entry or typed text to
            ' DefaultPage.
            TxtDefaultPage.DataBindings.Add("Text", settings, "DefaultPage")
            '=========== EMAIL SETTINGS =========================

            TextBoxEmail.DataBindings.Clear()
            TextBoxSMTPPassword.DataBindings.Clear()
            TextBoxEmailSenderName.DataBindings.Clear()
            TextBoxSMTPUsername.DataBindings.Clear()
            TextBoxSMTPPort.DataBindings.Clear()
            TextBoxSMTPHost.DataBindings.Clear()

            ' The email fields bind to the nested EmailSettings object rather than to settings
            ' itself.
            TextBoxEmailSenderName.DataBindings.Add("Text", settings.EmailSettings, "FromName")
            TextBoxSMTPPassword.DataBindings.Add("Text", settings.EmailSettings, "SMTPPassword")
            TextBoxSMTPUsername.DataBindings.Add("Text", settings.EmailSettings, "SMTPUsername")
            TextBoxSMTPPort.DataBindings.Add("Text", settings.EmailSettings, "SMTPPort")
            TextBoxSMTPHost.DataBindings.Add("Text", settings.EmailSettings, "SMTPHost")
            TextBoxEmail.DataBindings.Add("Text", settings.EmailSettings, "Email")
        Catch ex As Exception
            ' A failure is only shown to the user. Bindings added before the failure stay, and the
            ' later ones are skipped.
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            ' Rebinding after setting the property makes the text box read the new path back from
            ' settings.
            settings.SystemLocation = FolderBrowserDialog1.SelectedPath
            TextBoxPublishPath.DataBindings.Clear()
            TextBoxPublishPath.DataBindings.Add("Text", settings, "SystemLocation")
        End If
    End Sub

    Private Sub PictureBoxFavicon_Click(sender As Object, e As EventArgs) Handles PictureBoxFavicon.Click

        ' The part of the filter after the bar sets which files are listed, so BMP and JPEG are
        ' offered even though the description names neither.
        OpenFileDialog1.Filter = "Image Files(*.ICO;*.JPG;*.GIF;*.SVG;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG;*.SVG;*.JPEG;*.ICO"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' ImageLocation takes the chosen file path, so the picture box loads the image from
            ' disk.
            settings.Favicon = OpenFileDialog1.FileName
            PictureBoxFavicon.DataBindings.Clear()
            PictureBoxFavicon.DataBindings.Add("ImageLocation", settings, "Favicon")
        End If
    End Sub

    Private Sub PictureBoxLogo_Click(sender As Object, e As EventArgs) Handles PictureBoxLogo.Click
        OpenFileDialog1.Filter = "Image Files(*.ICO;*.JPG;*.GIF;*.SVG;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG;*.SVG;*.JPEG;*.ICO"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' This works like the favicon picker, using the same dialog and filter but storing the
            ' path in SiteLogo.
            settings.SiteLogo = OpenFileDialog1.FileName
            PictureBoxLogo.DataBindings.Clear()
            PictureBoxLogo.DataBindings.Add("ImageLocation", settings, "SiteLogo")
        End If
    End Sub

    Private Sub TextBoxEmailSmtpHost_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TextBoxSMTPHost.SelectedIndexChanged
        If TextBoxSMTPHost.Text = "" Then
            ' When the host is empty, the port becomes 465, and the integer is converted to the
            ' text "465".
            TextBoxSMTPPort.Text = 465
        End If
    End Sub
End Class
