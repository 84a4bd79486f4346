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

End Class
