Imports System.Text.RegularExpressions

''' <summary>Multi-language, page events, and the help, about and support items of the main window.</summary>
<Collection("Program")>
Public Class LanguageEventTests

    <Fact>
    Public Sub AboutHelpAndSupport()
        Dim home = StartHome()
        Dim version = ""
        OnShown(Of FormAbout)(Sub(f)
                                  version = f.LabelVersion.Text
                                  f.ButtonOK.PerformClick()
                              End Sub)
        home.AboutToolStripMenuItem.PerformClick()
        Assert.Equal("Version " & FormHome.AppVersion, version)

        ' The help page describes helper functions that the published application's framework defines.
        home.ViewHelperToolStripMenuItem.PerformClick()
        ' The web page does not render here: the page it is given (Formhelp_Load) is read.
        Dim help = EvvaNex.My.MyProject.Forms.Formhelp
        Assert.True(help.Visible)
        help.Button3.PerformClick()
        Dim page = IO.File.ReadAllText(IO.Path.Combine(FormHome.SystemSampleCodesDirectory, "samplehtml", "functiondescription.html"))
        Dim framework = IO.Path.Combine(FormHome.AppComponentRootDir, "Bootstrap-4", "systemframework")
        Dim defined = String.Join("", IO.Directory.GetFiles(framework, "*.php", IO.SearchOption.AllDirectories).Select(AddressOf IO.File.ReadAllText))
        For Each m As Match In Regex.Matches(page, "<code>(?:\$this-&gt;|\w+::)?(\w+)\(")
            Assert.Contains("function " & m.Groups(1).Value & "(", defined)
        Next
        Assert.Contains("set_flash_msg", page)

        ' Help > Support opens its address in the browser.
        Dim tools = Environment.GetEnvironmentVariable("PATH").Split(IO.Path.PathSeparator).First(Function(d) IO.File.Exists(IO.Path.Combine(d, "xdg-open")))
        Dim log = IO.Path.Combine(tools, "opened.txt")
        IO.File.Delete(log)
        home.SupportToolStripMenuItem.PerformClick()
        Dim until = Date.Now.AddSeconds(20)
        Do Until IO.File.Exists(log) OrElse Date.Now > until
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal("xdg-open https://vendor.example/info/support", IO.File.ReadAllText(log).Trim())
    End Sub

    <Fact>
    Public Sub AfterAddEventShowsItsMessage()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("pg_events", port)
        OnShown(Of FormPageEvents)(Sub(f)
                                       ' A snippet needs an event to go to: with none picked, the dialog says so.
                                       f.TreeViewCodeSnippets.SelectedNode = f.TreeViewCodeSnippets.Nodes(0).Nodes(0)
                                       DoubleClickOn(f.TreeViewCodeSnippets)
                                       Dim add = f.TreeViewPages.Nodes("database").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "orders").Nodes.Cast(Of TreeNode).First(Function(n) n.Text.ToLower = "add")
                                       f.TreeViewPages.SelectedNode = add.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "AfterAdd")
                                       ' Typed into the editor, which hands its text to the event when the focus leaves it for Okay.
                                       f.sqleditor_fctb.Focus()
                                       f.sqleditor_fctb.Text = "$this->set_flash_msg(""Thanks for order "" . $rec_id);"
                                       ' Then a snippet, double-clicked in while the snippet tree has the focus.
                                       f.TreeViewCodeSnippets.Focus()
                                       f.TreeViewCodeSnippets.SelectedNode = f.TreeViewCodeSnippets.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Write To Error Log")
                                       DoubleClickOn(f.TreeViewCodeSnippets)
                                       f.Button1.PerformClick()
                                   End Sub)
        home.ToolStripButton13.PerformClick()
        Assert.Contains("Please select page action to add event", Messages)
        PublishTests.Publish(home)
        Assert.Contains("error_log('Page event: '", IO.File.ReadAllText(IO.Path.Combine(home.SystemConfig.SystemLocation, "app", "controllers", "OrdersController.php")))
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.PostForm("orders/add", New Dictionary(Of String, String) From {{"customer_id", "1"}, {"amount", "5"}, {"status", "new"}})
                Assert.Contains("Thanks for order 1", page)
            End Sub)
    End Sub

    <Fact>
    Public Sub LanguagePickedLaterChangesThePagesTexts()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("pg_french", port)
        OnShown(Of FormMultiLanguageSupport)(Sub(f)
                                                 f.ComboBoxLanguage.SelectedItem = "French"
                                                 f.ButtonOK.PerformClick()
                                             End Sub)
        home.ToolStripButtonMultiLang.PerformClick()
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders/add")
                Assert.Contains("Ajouter Orders", page) ' the page's title and its submit button
                Assert.Contains("Envoyer", page)
                Assert.DoesNotContain("Submit", page)
            End Sub)
    End Sub

    <Fact>
    Public Sub SecondLanguageWritesItsFileAndTheSwitcherChangesTheLabels()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("pg_lang", port)
        Dim folder = home.SystemConfig.SystemLocation
        OnShown(Of FormMultiLanguageSupport)(Sub(f)
                                                 f.ComboBoxLanguage.SelectedItem = "French"
                                                 f.CheckBoxEnableMultiLanguage.Checked = True
                                                 f.ButtonOK.PerformClick()
                                             End Sub)
        home.ToolStripButtonMultiLang.PerformClick()
        PublishTests.Publish(home)
        Dim french = IO.Path.Combine(folder, "languages", "french.ini")
        Assert.Contains("supprimer = ""Supprimer""", IO.File.ReadAllText(french))
        ' The phrases are keyed by their text in the project's language; a translation is a copy of the file
        ' with other texts, and the switcher offers every language file of the folder.
        IO.File.WriteAllText(IO.Path.Combine(folder, "languages", "english.ini"), IO.File.ReadAllText(french).Replace("""Saisir Amount""", """Enter the amount"""))
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders/add")
                Assert.Contains("placeholder=""Saisir Amount""", page)
                Assert.Contains("index/language/english"">English</a>", page)
                v.GetPage("index/language/english")
                Assert.Contains("placeholder=""Enter the amount""", v.GetPage("orders/add"))
                v.GetPage("index/language/french")
                Assert.Contains("placeholder=""Saisir Amount""", v.GetPage("orders/add"))
            End Sub)
    End Sub
End Class
