Imports System.Text.RegularExpressions

''' <summary>Project-wide settings from the main window's toolbar and menus, as the published site shows them.</summary>
<Collection("Program")>
Public Class ProjectSettingTests

    ''' <summary>
    ''' The free port is found first and passed to ShopProject. Callers then use the same port to
    ''' publish and to visit the site.
    ''' </summary>
    Private Shared Function NewShop(name As String, ByRef port As Integer) As FormHome
        port = PublishTests.FreePort()
        Return PublishTests.ShopProject(name, port)
    End Function

    <Fact>
    Public Sub ProjectSettingsNameTheSiteAndItsDefaultPage()
        Dim port As Integer
        Dim home = NewShop("pf_settings", port)
        Dim logo = IO.Path.Combine(IO.Path.GetTempPath(), "pf_logo.png")
        ' An 8 by 8 bitmap is saved to the temporary folder as the logo file for the settings.
        Using b As New Drawing.Bitmap(8, 8) : b.Save(logo) : End Using
        OnShown(Of FormProjectSettings)(Sub(f)
                                            ' Typed into each box in turn: leaving a box writes it into the settings.
                                            f.TextBoxProjectName.Select()
                                            f.TextBoxProjectName.Text = "Corner Shop"
                                            f.TxtDefaultPage.Select()
                                            f.TxtDefaultPage.SelectedItem = "orders/list"
                                            f.settings.SiteLogo = logo ' as the logo's file picker sets it
                                            ' Selecting the button moves focus off the
                                            ' default-page box. Leaving that box writes its value
                                            ' into the settings before the click.
                                            f.Button1.Select()
                                            f.Button1.PerformClick()
                                        End Sub)
        home.ToolStripButtonProjectSettings.PerformClick()
        PublishTests.Publish(home)
        ' config.php is read from the system location the published site was written to.
        Dim config = IO.File.ReadAllText(IO.Path.Combine(home.SystemConfig.SystemLocation, "config.php"))
        Assert.Contains("define('SITE_NAME', 'Corner Shop');", config)
        Assert.Contains("define('DEFAULT_PAGE', 'orders/list');", config)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim start = v.GetPage("")
                Assert.Contains("<title>Corner Shop</title>", start)
                Assert.Contains("src=""http://localhost:" & port & "/assets/images/logo.png""", start) ' the logo in the header
                ' The start page is orders/list, and the orders list links to orders/add.
                Assert.Contains("path=""orders/add""", start) ' the orders list
            End Sub)
    End Sub

    <Fact>
    Public Sub ThemeDialogGivesThePagesTheNightThemeWithADarkNavbar()
        Dim port As Integer
        Dim home = NewShop("pf_theme", port)
        OnShown(Of FormProjectTheme)(Sub(f)
                                         f.ComboBoxThemeSelect.SelectedItem = "bootswatches - night.css"
                                         ' Selecting the colour box first means it is left later,
                                         ' when focus moves to the button, as in the settings
                                         ' dialog above.
                                         f.ComboBoxBgColor.Select()
                                         f.ComboBoxBgColor.SelectedItem = "Dark"
                                         f.Button1.Select()
                                         f.Button1.PerformClick()
                                     End Sub)
        home.ToolStripButtonProjectTheme.PerformClick()
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("customers")
                Assert.Contains("assets/css/bootstrap-theme-night.css", page)
                Assert.Contains("<header class=""bg-dark navbar-dark"">", page)
                Assert.Contains("Night: dark colours", v.GetPage("assets/css/bootstrap-theme-night.css"))
            End Sub)
    End Sub

    <Fact>
    Public Sub CustomCssAndJavaScriptReachTheSiteFiles()
        Dim port As Integer
        Dim home = NewShop("pf_code", port)
        ' The editor's page (a WebBrowser page) hands back the code it holds: here the code the editor opened with, and a line added.
        For Each edit In {(home.ToolStripButton16, "body{background:#eee}"), (home.ToolStripButton8, "console.log('shop ready');")}
            ' Expect replaces the handler for the same form type and forgets any earlier answered
            ' window of that type. The editor's second showing, in the next pass of the loop, is
            ' therefore answered again.
            OnShown(Of FormCodeEditor)(Sub(f)
                                           ' Appends to the code the editor opened with, so the
                                           ' test adds a line without erasing what was there.
                                           f.EditorCode &= edit.Item2
                                           f.Button2.PerformClick()
                                       End Sub)
            edit.Item1.PerformClick()
        Next
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Assert.Contains("body{background:#eee}", v.GetPage("assets/css/custom-style.css"))
                Assert.Contains("console.log('shop ready');", v.GetPage("assets/js/page-scripts.js"))
            End Sub)
    End Sub

    ''' <summary>A value typed into a row of a property grid and entered, as a user does.</summary>
    Private Shared Sub EnterGridValue(grid As PropertyGrid, label As String, text As String)
        ' Climbs from the selected row to the grid's root item. The search then starts from the
        ' whole grid, wherever the selection was.
        Dim root = grid.SelectedGridItem
        Do While root.Parent IsNot Nothing
            root = root.Parent
        Loop
        ' Looks only at rows inside the root's children, that is inside categories. First throws
        ' if no row has this label.
        Dim row = root.GridItems.Cast(Of GridItem).SelectMany(Function(c) c.GridItems.Cast(Of GridItem)).First(Function(i) i.Label = label)
        grid.SelectedGridItem = row
        ' The second slot receives the error text. Reflection writes a ByRef argument back into
        ' the args array after Invoke.
        Dim args = New Object() {text, Nothing}
        ' GetMethod with no binding flags finds only a public SetValue on the row's runtime type.
        ' A False result fails the test and shows the error text.
        Assert.True(CBool(row.GetType().GetMethod("SetValue").Invoke(row, args)), CStr(args(1)))
    End Sub

    <Fact>
    Public Sub GeneralSettingAppliedToAllPagesShowsOnEveryPageAndSurvivesARestart()
        Dim port As Integer
        Dim home = NewShop("pf_general", port)
        Const message = "Nothing sold yet"
        ' Finally resets the settings even when an assertion fails, because every test shares one
        ' running program.
        Try
            OnShown(Of FormGeneralSettings)(Sub(f)
                                                EnterGridValue(f.PropertyGrid1, "EmptyRecordMessage", message)
                                                f.Button1.PerformClick()
                                            End Sub)
            home.ToolStripMenuItem2.PerformClick()
            PublishTests.Publish(home)
            PublishTests.Visit("http://localhost:" & port & "/", port,
                Sub(v)
                    Assert.Contains(message, v.GetPage("customers"))
                    Assert.Contains(message, v.GetPage("orders"))
                End Sub)
            ' A restart: a new main window reads the saved settings as the program's start does.
            OnShown(Of FormTrialExpired)(Sub(f) f.ButtonContinue.PerformClick())
            Using restarted As New FormHome
                restarted.Show()
                ' A new main window reading the message proves the setting was saved, not just
                ' held by the open window.
                Assert.Equal(message, restarted.AppSettings.EmptyRecordMessage)
            End Using
        Finally
            OnShown(Of FormGeneralSettings)(Sub(f) f.Button3.PerformClick()) ' Reset to Default
            home.ToolStripMenuItem2.PerformClick()
        End Try
        ' Resetting is expected to show this notice, which the ticker keeps in Messages.
        Assert.Contains("Changes will take effect when next you start new application", Messages)
        ' After the reset, the open window's settings no longer hold the message.
        Assert.NotEqual(message, home.AppSettings.EmptyRecordMessage)
    End Sub

    <Fact>
    Public Sub GeneralSettingsApplyToPagesFieldsAndThemeOnlyWhenTicked()
        Dim port As Integer
        Dim home = NewShop("pf_apply", port)
        ' Two customers are inserted so that a query limit of 1 can be seen cutting the list.
        RunMySql("pf_apply", "INSERT INTO customers(name) VALUES ('Ada'), ('Bob')")
        Try
            OnShown(Of FormGeneralSettings)(Sub(f)
                                                EnterGridValue(f.PropertyGrid1, "QueryLimit", "1") ' each list page
                                                EnterGridValue(f.PropertyGrid1, "FormFieldValidationRequired", "False") ' each form field
                                                EnterGridValue(f.PropertyGrid1, "DefaultAppTheme", "night.css") ' the project's theme
                                                ' Apply is unchecked only after the first three
                                                ' values were entered, so just the submit button
                                                ' text is entered without being applied.
                                                f.TxtApply.Checked = False
                                                EnterGridValue(f.PropertyGrid1, "AddPageSubmitButtonText", "Keep it") ' the default only
                                                f.Button1.PerformClick()
                                            End Sub)
            home.ToolStripMenuItem2.PerformClick()
            PublishTests.Publish(home)
            PublishTests.Visit("http://localhost:" & port & "/", port,
                Sub(v)
                    Dim list = v.GetPage("customers")
                    ' Each record row carries data-rec-id, so exactly one match means the limit of
                    ' 1 reached the list page.
                    Assert.Single(Regex.Matches(list, "data-rec-id=").Cast(Of Match))
                    Assert.Contains("bootstrap-theme-night.css", list)
                    Dim add = v.GetPage("customers/add")
                    ' The email field must carry no required attribute, because validation was
                    ' turned off for every form field.
                    Assert.DoesNotMatch("id=""ctrl-email""[^>]*required", add)
                    ' The page keeps the default submit text, because that setting was entered
                    ' with Apply unchecked.
                    Assert.Contains(">Submit</button>", add)
                End Sub)
        Finally
            OnShown(Of FormGeneralSettings)(Sub(f) f.Button3.PerformClick()) ' Reset to Default
            home.ToolStripMenuItem2.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub MailSettingsOfTheAuditTrailDialogReachConfig()
        Dim port As Integer
        Dim home = NewShop("pf_mail", port)
        OnShown(Of FormAuditTrailLog)(Sub(f)
                                          f.Button2.PerformClick() ' Enable Audit Log
                                          f.ComboBoxLogLocation.SelectedIndex = 2 ' Email: its tab holds the mail settings button
                                          ' Registered inside the audit dialog's handler, just
                                          ' before the button that opens the mail dialog.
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
        ' SMTP use, host and user are expected in config.php even though the audit log was left
        ' off.
        Assert.Contains("define('USE_SMTP', true);", config)
        Assert.Contains("define('SMTP_HOST', '127.0.0.1');", config)
        Assert.Contains("define('SMTP_USERNAME', 'shop@example.test');", config)
        ' The customers page is also visited once over the published site.
        PublishTests.Visit("http://localhost:" & port & "/", port, Sub(v) v.GetPage("customers"))
    End Sub

End Class
