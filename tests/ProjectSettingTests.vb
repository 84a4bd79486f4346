''' <summary>Project-wide settings from the main window's toolbar and menus, as the published site shows them.</summary>
<Collection("Program")>
Public Class ProjectSettingTests

    Private Shared Function NewShop(name As String, ByRef port As Integer) As FormHome
        CreateMySqlShop(name)
        port = PublishTests.FreePort()
        Dim home = StartHome()
        ProjectJobTests.NewProject(home, "mysql", "127.0.0.1", "3306", name, NewFolder(name), "", "http://localhost:" & port & "/")
        Return home
    End Function

    <Fact>
    Public Sub ProjectSettingsNameTheSiteAndItsDefaultPage()
        Dim port As Integer
        Dim home = NewShop("pf_settings", port)
        OnShown(Of FormProjectSettings)(Sub(f)
                                            ' Typed into each box in turn: leaving a box writes it into the settings.
                                            f.TextBoxProjectName.Select()
                                            f.TextBoxProjectName.Text = "Corner Shop"
                                            f.TxtDefaultPage.Select()
                                            f.TxtDefaultPage.SelectedItem = "orders/list"
                                            f.Button1.Select()
                                            f.Button1.PerformClick()
                                        End Sub)
        home.ToolStripButtonProjectSettings.PerformClick()
        PublishTests.Publish(home)
        Dim config = IO.File.ReadAllText(IO.Path.Combine(home.SystemConfig.SystemLocation, "config.php"))
        Assert.Contains("define('SITE_NAME', 'Corner Shop');", config)
        Assert.Contains("define('DEFAULT_PAGE', 'orders/list');", config)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim start = v.GetPage("")
                Assert.Contains("<title>Corner Shop</title>", start)
                Assert.Contains("path=""orders/add""", start) ' the orders list
            End Sub)
    End Sub

    <Fact>
    Public Sub MailSettingsOfTheAuditTrailDialogReachConfig()
        Dim port As Integer
        Dim home = NewShop("pf_mail", port)
        OnShown(Of FormAuditTrailLog)(Sub(f)
                                          f.Button2.PerformClick() ' Enable Audit Log
                                          f.ComboBoxLogLocation.SelectedIndex = 2 ' Email: its tab holds the mail settings button
                                          OnShown(Of FormEmailEditor)(Sub(m)
                                                                          m.TxtSMTPHost.Text = "127.0.0.1"
                                                                          m.TxtSMTPPort.Text = "2525"
                                                                          m.TxtSMTPUsername.Text = "shop@example.test"
                                                                          m.TxtSMTPPassword.Text = "secret"
                                                                          m.ButtonOk.PerformClick()
                                                                      End Sub)
                                          f.BtnStartMailConfig.PerformClick()
                                          f.CheckBoxEnableAuditLog.Checked = False ' the mail settings stay, the audit trail is left off
                                          f.Button1.PerformClick()
                                      End Sub)
        home.ToolStripButton6.PerformClick()
        PublishTests.Publish(home)
        Dim config = IO.File.ReadAllText(IO.Path.Combine(home.SystemConfig.SystemLocation, "config.php"))
        Assert.Contains("define('USE_SMTP', true);", config)
        Assert.Contains("define('SMTP_HOST', '127.0.0.1');", config)
        Assert.Contains("define('SMTP_USERNAME', 'shop@example.test');", config)
        PublishTests.Visit("http://localhost:" & port & "/", port, Sub(v) v.GetPage("customers"))
    End Sub

End Class
