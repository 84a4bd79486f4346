Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>Publish: the PHP application the program writes, served by the PHP server it starts, used as a visitor would.</summary>
<Collection("Program")>
Public Class PublishTests

    Friend Shared Function FreePort() As Integer
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>Publish from the toolbar's Publish dialog, and wait for the publish to end.</summary>
    Friend Shared Sub Publish(home As FormHome)
        ' The handler is registered before the toolbar click because the click opens the Publish
        ' dialog, and the dialog's Publish button has to be pressed once it is shown.
        OnShown(Of FormProjectPublish)(Sub(f) f.ButtonPublish.PerformClick())
        home.ToolStripButton2.PerformClick()
        WaitForPublish(home)
    End Sub

    Friend Shared Sub WaitForPublish(home As FormHome)
        ' Polls every 20 ms and pumps the message loop between polls, because the background
        ' worker's progress and completion reach the form on its own thread. A publish counts as
        ' over only when the worker is idle and the progress bar is back at 0. After two minutes
        ' the loop ends without failing, and the caller's assertions report what is missing.
        Dim until = Date.Now.AddMinutes(2)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop While (home.BackgroundWorkerPublish.IsBusy OrElse home.ToolStripProgressBar1.Value <> 0) AndAlso Date.Now < until
        ' One more pass lets messages queued as the publish ended run before the caller reads
        ' files, status text or shown messages.
        Application.DoEvents()
    End Sub

    ''' <summary>A visitor of the published site: keeps its session cookie and reads the form token of a page.</summary>
    Friend Class Visitor
        Implements IDisposable
        ''' <summary>
        ''' A single client serves the visitor's whole life, so its cookie container carries the PHP
        ''' session from request to request, and a form token read from a page stays valid for the
        ''' post that follows.
        ''' </summary>
        ReadOnly Client As HttpClient
        Public ReadOnly Site As String

        Public Sub New(site As String)
            Me.Site = site
            Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = True})
            ' Retries the first request every 200 ms. The When filter lets the exception through
            ' once the 20-second deadline has passed, so a server that never answers fails the
            ' constructor with the last connection error.
            Dim until = Date.Now.AddSeconds(20)
            Do ' the server starts in the background
                Try
                    Client.GetAsync(site).Wait()
                    Exit Do
                Catch ex As Exception When Date.Now < until
                    Threading.Thread.Sleep(200)
                End Try
            Loop
        End Sub

        ''' <summary>
        ''' Fails on a non-success status, and also on PHP error text in the body, so a page that
        ''' prints a fatal error or warning with status 200 still fails the test.
        ''' </summary>
        Public Function GetPage(path As String) As String
            Dim r = Client.GetAsync(Site & path).Result
            Dim body = r.Content.ReadAsStringAsync().Result
            Assert.True(r.IsSuccessStatusCode, path & ": " & body)
            Assert.DoesNotContain("Fatal error", body)
            Assert.DoesNotContain("Warning:", body)
            Return body
        End Function

        Public Function PostForm(path As String, fields As Dictionary(Of String, String)) As String
            ' The token is read from a fresh GET of the same path in the same session. Writing it
            ' into the caller's dictionary adds a csrf_token entry or replaces an existing one.
            Dim token = Regex.Match(GetPage(path), "name=""csrf_token"" value=""([^""]+)""").Groups(1).Value
            fields("csrf_token") = token
            ' Redirects are followed, so the returned body is the final page after any redirect.
            ' That is where callers look for the new record or for the error list.
            Dim r = Client.PostAsync(Site & path, New FormUrlEncodedContent(fields)).Result
            Dim body = r.Content.ReadAsStringAsync().Result
            Assert.True(r.IsSuccessStatusCode, path & ": " & body)
            Return body
        End Function

        ''' <summary>Posts one file to a form's action, with the form token of the page the form is on.</summary>
        Public Function PostFile(page As String, action As String, field As String, fileName As String, content As String) As String
            Using form As New MultipartFormDataContent
                ' The token comes from `page`, which is relative to Site. `action` is posted as
                ' given, without Site in front, so callers pass a full URL.
                form.Add(New StringContent(Regex.Match(GetPage(page), "name=""csrf_token"" value=""([^""]+)""").Groups(1).Value), "csrf_token")
                ' Sends the content as a file part under the form field name, with the given file
                ' name.
                form.Add(New StringContent(content), field, fileName)
                Dim r = Client.PostAsync(action, form).Result
                Dim body = r.Content.ReadAsStringAsync().Result
                Assert.True(r.IsSuccessStatusCode, action & ": " & body)
                Return body
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Client.Dispose()
        End Sub
    End Class

    ''' <summary>A visit of the site the program serves on the port; its PHP server is stopped afterwards.</summary>
    Friend Shared Sub Visit(site As String, port As Integer, act As Action(Of Visitor))
        ' The Finally stops the server even when the visitor's startup wait or any assertion
        ' inside `act` throws.
        Try
            Using v As New Visitor(site)
                act(v)
            End Using
        Finally
            StopPhpServer(port)
        End Try
    End Sub

    Friend Shared Sub StopPhpServer(port As Integer)
        ' pkill -f matches the full command line, so only the PHP built-in server bound to
        ' localhost on this port is killed. WaitForExit holds until pkill has returned.
        Process.Start("pkill", "-f ""php -S localhost:" & port & """").WaitForExit()
    End Sub

    ''' <summary>
    ''' Seeds two customers and one order. On MariaDB and PostgreSQL the rows go to the database
    ''' `name`, and on SQLite to the file, where `name` is not used. Any other engine inserts
    ''' nothing. `name` is returned unchanged.
    ''' </summary>
    Private Shared Function ShopRows(engine As String, sqliteFile As String, Optional name As String = "") As String
        Dim rows = {"INSERT INTO customers(name, email) VALUES ('Ada Lovelace', 'ada@example.com')",
                    "INSERT INTO customers(name, email) VALUES ('Alan Turing', 'alan@example.com')",
                    "INSERT INTO orders(customer_id, amount, status) VALUES (1, 12.50, 'new')"}
        Select Case engine
            Case "mysql" : RunMySql(name, rows)
            Case "postgres" : RunPg(name, rows)
            Case "sqlite" : RunSqlite(sqliteFile, rows)
        End Select
        Return name
    End Function

    <Theory>
    <InlineData("mysql")>
    <InlineData("postgres")>
    <InlineData("sqlite")>
    Public Sub PublishedSiteListsAddsEditsAndDeletes(engine As String)
        Dim folder = NewFolder("pub_" & engine)
        ' sqliteFile stays empty for the two server engines and is set only in the SQLite case.
        Dim database = "shop_pub", sqliteFile = ""
        Select Case engine
            Case "mysql" : CreateMySqlShop(database)
            Case "postgres" : CreatePgShop(database)
            Case "sqlite" : sqliteFile = CreateSqliteShop(NewFolder("pub_db"))
        End Select
        ShopRows(engine, sqliteFile, database)
        Dim port = FreePort()
        Dim home = StartHome()
        ' PostgreSQL gets port 5432 and the other engines 3306. The site address carries the free
        ' port, so the PHP server started by publishing listens where the visitor below connects.
        ProjectJobTests.NewProject(home, engine, "127.0.0.1", If(engine = "postgres", "5432", "3306"), database, folder, sqliteFile, "http://localhost:" & port & "/")
        If engine = "sqlite" Then sqliteFile = IO.Path.Combine(folder, "db", "shop.sqlite") ' New Project copies the file into the project
        Publish(home)
        Try
            Assert.True(IO.File.Exists(IO.Path.Combine(folder, "app/controllers/CustomersController.php")))
            ' config.php has to name the data source. For SQLite that is the relative path of the
            ' copy inside the project, and otherwise it is the database name.
            Assert.Contains(If(engine = "sqlite", "db/shop.sqlite", database), IO.File.ReadAllText(IO.Path.Combine(folder, "config.php")))
            ' No snippet placeholder is left in what was written (PHP's own __construct and __DIR__ aside).
            For Each f In IO.Directory.GetFiles(folder, "*.*", IO.SearchOption.AllDirectories).Where(Function(p) {".php", ".js", ".css"}.Contains(IO.Path.GetExtension(p)))
                ' Matches a double underscore followed by a letter or digit, unless it starts
                ' `__construct` or `__DIR__`. For example, `__NAME` fails the test, while
                ' `__construct(` and `__DIR__` pass.
                Assert.DoesNotMatch("__(?!construct|DIR__)[a-zA-Z0-9]", IO.File.ReadAllText(f))
            Next
            ' The Visitor constructor waits up to 20 seconds for the PHP server that the publish
            ' started.
            Using v As New Visitor("http://localhost:" & port & "/")
                Dim list = v.GetPage("customers")
                Assert.Contains("Ada Lovelace", list)
                Assert.Contains("Alan Turing", list)
                ' The search term is lowercase while the stored name is capitalised, so the list
                ' search has to match case-insensitively. It also has to leave out the other
                ' seeded customer.
                Dim found = v.GetPage("customers?search=turing")
                Assert.Contains("Alan Turing", found)
                Assert.DoesNotContain("Ada Lovelace", found)
                Assert.Contains("ada@example.com", v.GetPage("customers/view/1"))

                ' An empty required field is refused and nothing is inserted; a good form inserts.
                Dim refused = v.PostForm("customers/add", New Dictionary(Of String, String) From {{"name", ""}, {"email", "x@example.com"}, {"created_at", "2026-01-02 10:00:00"}})
                ' The refused post must return the page's error block, and the count must stay at
                ' the two seeded customers.
                Assert.Contains("page-errors", refused)
                Assert.Equal(2, CountRows(engine, database, sqliteFile, "SELECT COUNT(*) FROM customers"))
                ' Called once more with a new token, because PostForm fetches the add page again
                ' before each post.
                Dim added = v.PostForm("customers/add", New Dictionary(Of String, String) From {{"name", "Grace Hopper"}, {"email", "grace@example.com"}, {"created_at", "2026-01-02 10:00:00"}})
                Assert.Contains("Grace Hopper", added)
                Assert.Equal(3, CountRows(engine, database, sqliteFile, "SELECT COUNT(*) FROM customers"))

                ' Id 3 is the customer just added, which follows the two seeded rows on a fresh
                ' table.
                v.PostForm("customers/edit/3", New Dictionary(Of String, String) From {{"name", "Grace B. Hopper"}, {"email", "grace@example.com"}, {"created_at", "2026-01-02 10:00:00"}})
                Assert.Contains("Grace B. Hopper", v.GetPage("customers/view/3"))
                ' The delete link carries a confirmation prompt. The plain GET below deletes
                ' without it, so the prompt runs only in the browser.
                Assert.Contains("data-prompt-msg=""Are you sure", v.GetPage("customers"))
                v.GetPage("customers/delete/3")
                ' Checking for the shared first name covers both the added and the edited
                ' spelling.
                Assert.DoesNotContain("Grace", v.GetPage("customers"))

                ' The seeded amount 12.50 needs only to contain "12.5", so either display format
                ' passes.
                Assert.Contains("12.5", v.GetPage("orders"))
                v.PostForm("orders/add", New Dictionary(Of String, String) From {{"customer_id", "2"}, {"amount", "7.25"}, {"status", "paid"}})
                ' Two rows: the seeded order and the one just posted.
                Assert.Equal(2, CountRows(engine, database, sqliteFile, "SELECT COUNT(*) FROM orders"))
            End Using
        Finally
            StopPhpServer(port)
        End Try
    End Sub

    ''' <summary>New Project on a new MariaDB shop database holding the rows given, in a new folder; served by the PHP server when a port is given.</summary>
    Friend Shared Function ShopProject(name As String, port As Integer, ParamArray rows() As String) As FormHome
        ' The rows are inserted right after the shop schema is made and before New Project reads
        ' the database. A port of 0 or less leaves the project's site address empty, so no PHP
        ' server is configured.
        CreateMySqlShop(name)
        RunMySql(name, rows)
        Dim home = StartHome()
        ProjectJobTests.NewProject(home, "mysql", "127.0.0.1", "3306", name, NewFolder(name), "", If(port > 0, "http://localhost:" & port & "/", ""))
        Return home
    End Function

    Private Shared Function NewShop(name As String, ByRef folder As String, Optional port As Integer = 0) As FormHome
        ' Calls ShopProject without rows, then seeds through ShopRows. The folder is handed back
        ' through ByRef from the project's system location.
        Dim home = ShopProject(name, port)
        ShopRows("mysql", "", name)
        folder = home.SystemConfig.SystemLocation
        Return home
    End Function

    ''' <summary>A MariaDB shop project on the PHP server, published once.</summary>
    Private Shared Function PublishedShop(name As String, ByRef port As Integer) As FormHome
        ' port is ByRef so the caller knows which server to stop.
        port = FreePort()
        ' A literal is passed for the ByRef folder, so the folder is dropped. Callers read
        ' SystemConfig.SystemLocation instead.
        Dim home = NewShop(name, "", port)
        Publish(home)
        Return home
    End Function

    <Fact>
    Public Sub UntickedTableGetsNoPages()
        Dim folder As String = ""
        Dim home = NewShop("shop_gen", folder)
        ' Table nodes are the children of each top-level node in the database tree.
        Dim tables = home.DatabaseTreeView.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode))
        tables.First(Function(n) n.Text = "orders").Checked = False
        Publish(home)
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "app/views/partials/customers/list.php")))
        Assert.False(IO.Directory.Exists(IO.Path.Combine(folder, "app/views/partials/orders")))
        ' OrdersController.php is still written for the unticked table, but it must have no index
        ' action.
        Assert.DoesNotContain("function index", IO.File.ReadAllText(IO.Path.Combine(folder, "app/controllers/OrdersController.php")))
    End Sub

    <Fact>
    Public Sub PublishStoppedByAnErrorIsNotShownAsCompleted()
        ' A site address typed without its http:// can't be read where the PHP server is started, near the end.
        CreateMySqlShop("shop_badaddr")
        Dim home = StartHome()
        ' The site address has no scheme, which makes the publish stop late.
        ProjectJobTests.NewProject(home, "mysql", "127.0.0.1", "3306", "shop_badaddr", NewFolder("shop_badaddr"), "", "127.0.0.1:" & FreePort() & "/")
        Publish(home)
        ' Messages holds the texts shown to the user during the run. One must report the
        ' incomplete publish, and the status bar must not say it completed.
        Assert.Contains(Messages, Function(m) m.StartsWith("The project could not be published completely."))
        Assert.Equal("Project Publish Failed", home.ProjectMsgStatus.Text)
    End Sub

    <Fact>
    Public Sub HandEditedViewCodeIsPublished()
        Dim folder As String = ""
        Dim port = FreePort()
        Dim home = NewShop("shop_custom", folder, port)
        Dim list = home.ActiveTables.First(Function(t) t.Name = "customers").ActionPages.First(Function(p) p.Name.ToLower = "list")
        ' Marking the page custom makes publishing use CustomViewCode instead of regenerating the
        ' view.
        list.Custom = True
        ' The code as edited: the generated code with a heading added.
        list.CustomViewCode = "<h1>Our customers</h1>" & list.CustomViewCode
        ' With the page active, the Preview tab republishes, keeping the page's code (BindPageEditorCode).
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "customers")
        ' The grid row index is the page's index in the active table's page list, so this selects
        ' the list page's row.
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.IndexOf(list)).Selected = True
        Try
            ' Tab 2 is Preview. Selecting it starts a republish, and the Finally returns to tab 0
            ' and stops the server whether or not the wait succeeds.
            home.TabControlWholePage.SelectedIndex = 2
            WaitForPublish(home)
        Finally
            home.TabControlWholePage.SelectedIndex = 0
            StopPhpServer(port)
        End Try
        Dim page = IO.File.ReadAllText(IO.Path.Combine(folder, "app/views/partials/customers/list.php"))
        Assert.Contains("<h1>Our customers</h1>", page)
        ' The generated loop must still follow the added heading, which shows the whole edited
        ' code was written.
        Assert.Contains("foreach ($records as $data)", page)
    End Sub

    <Fact>
    Public Sub FileEditedInProjectFilesTabIsKeptByNextPublish()
        Dim port As Integer
        Dim home = PublishedShop("shop_files", port)
        ' The server from the first publish is stopped here, and the second Publish starts it
        ' again.
        StopPhpServer(port)
        ' Tab 3 is the project files tab. Clicking the root node fills the list view, where each
        ' item's Tag holds the file's full path.
        home.TabControlWholePage.SelectedIndex = 3
        Dim root = home.TreeViewProjectDirectory.Nodes(0)
        ClickNode(root)
        Dim file = home.ListViewDirectoryExplorer.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "config.php").Tag.ToString()
        ' The editor dialog is a web page that does not run here; its OK goes on as EditCodeInternal
        ' does: the file is matched in the publish list, written, and left out of later publishes.
        home.LoadPublishFiles()
        ' The publish list entry that matches the file is found the same way the editor's OK finds
        ' it.
        Dim entry = home.SystemConfig.PublishProjectFilesList.First(Function(f) FormHome.FilePublishMatch(f, New IO.FileInfo(file)))
        home.WriteProjectFile(file, IO.File.ReadAllText(file).Replace("define('SITE_NAME', 'Shop');", "define('SITE_NAME', 'Corner Shop');"))
        ' Once the entry is unticked, the next publish must leave the hand-written SITE_NAME in
        ' place.
        entry.Publish = False
        home.TabControlWholePage.SelectedIndex = 0
        Publish(home)
        Assert.Contains("Corner Shop", IO.File.ReadAllText(file))
        StopPhpServer(port)
    End Sub

    <Fact>
    Public Sub PreviewTabRepublishesWithoutCopyingTheFramework()
        Dim port As Integer
        Dim home = PublishedShop("shop_preview", port)
        Try
            Dim folder = home.SystemConfig.SystemLocation
            ' .htaccess is a framework file. Deleting it shows whether the Preview republish
            ' copies the framework again.
            IO.File.Delete(IO.Path.Combine(folder, ".htaccess"))
            home.ActiveTables.First(Function(t) t.Name = "customers").ActionPages.First(Function(p) p.Name.ToLower = "list").ListPageProperty.EmptyRecordMessage = "Nobody yet"
            home.TabControlWholePage.SelectedIndex = 0 ' the publish ends on the preview tab
            ' Selecting Preview starts a republish that picks up the changed empty-list message.
            home.TabControlWholePage.SelectedIndex = 2
            WaitForPublish(home)
            Assert.Contains("Nobody yet", IO.File.ReadAllText(IO.Path.Combine(folder, "app/views/partials/customers/list.php")))
            ' The view was rewritten, but .htaccess is still missing, so the framework was not
            ' copied.
            Assert.False(IO.File.Exists(IO.Path.Combine(folder, ".htaccess")))
            Assert.Equal("http://localhost:" & port & "/", home.TextBoxPreviewUrl.Text)
        Finally
            home.TabControlWholePage.SelectedIndex = 0
            StopPhpServer(port)
        End Try
    End Sub

    <Fact>
    Public Sub ChromeItemOpensTheSiteInTheBrowser()
        Dim port As Integer
        Dim home = PublishedShop("shop_browser", port)
        Try
            ' Takes the first directory on PATH that holds an executable named chrome. The test
            ' expects that program to write its command line to opened.txt beside it.
            Dim tools = Environment.GetEnvironmentVariable("PATH").Split(IO.Path.PathSeparator).First(Function(d) IO.File.Exists(IO.Path.Combine(d, "chrome")))
            Dim log = IO.Path.Combine(tools, "opened.txt")
            ' The item, then the split button itself, which starts the browser last picked.
            For Each click As Action In {Sub() home.ChromeToolStripMenuItem.PerformClick(), Sub() home.ToolStripButtonPreviewBrowser.PerformButtonClick()}
                ' The log is deleted before each click so an old file from the previous click
                ' cannot satisfy the wait.
                IO.File.Delete(log)
                click()
                Dim until = Date.Now.AddSeconds(20)
                ' Waits up to 20 seconds for the log. If it never appears, ReadAllText below
                ' throws and fails the test.
                Do Until IO.File.Exists(log) OrElse Date.Now > until
                    Threading.Thread.Sleep(100)
                Loop
                ' The browser must have been started with the project's site address as its only
                ' argument.
                Assert.Equal("chrome http://localhost:" & port & "/", IO.File.ReadAllText(log).Trim())
            Next
        Finally
            StopPhpServer(port)
        End Try
    End Sub
End Class
