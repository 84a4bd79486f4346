Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>Publish: the PHP application the program writes, served by the PHP server it starts, used as a visitor would.</summary>
<Collection("Program")>
Public Class PublishTests

    Private Shared Function FreePort() As Integer
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>Publish from the toolbar's Publish dialog, and wait for the publish to end.</summary>
    Friend Shared Sub Publish(home As FormHome)
        OnShown(Of FormProjectPublish)(Sub(f) f.ButtonPublish.PerformClick())
        home.ToolStripButton2.PerformClick()
        WaitForPublish(home)
    End Sub

    Friend Shared Sub WaitForPublish(home As FormHome)
        Dim until = Date.Now.AddMinutes(2)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop While (home.BackgroundWorkerPublish.IsBusy OrElse home.ToolStripProgressBar1.Value <> 0) AndAlso Date.Now < until
        Application.DoEvents()
    End Sub

    ''' <summary>A visitor of the published site: keeps its session cookie and reads the form token of a page.</summary>
    Private Class Visitor
        Implements IDisposable
        ReadOnly Client As HttpClient
        Public ReadOnly Site As String

        Public Sub New(site As String)
            Me.Site = site
            Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = True})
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

        Public Function GetPage(path As String) As String
            Dim r = Client.GetAsync(Site & path).Result
            Dim body = r.Content.ReadAsStringAsync().Result
            Assert.True(r.IsSuccessStatusCode, path & ": " & body)
            Assert.DoesNotContain("Fatal error", body)
            Assert.DoesNotContain("Warning:", body)
            Return body
        End Function

        Public Function PostForm(path As String, fields As Dictionary(Of String, String)) As String
            Dim token = Regex.Match(GetPage(path), "name=""csrf_token"" value=""([^""]+)""").Groups(1).Value
            fields("csrf_token") = token
            Dim r = Client.PostAsync(Site & path, New FormUrlEncodedContent(fields)).Result
            Dim body = r.Content.ReadAsStringAsync().Result
            Assert.True(r.IsSuccessStatusCode, path & ": " & body)
            Return body
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Client.Dispose()
        End Sub
    End Class

    Private Shared Sub StopPhpServer(port As Integer)
        Process.Start("pkill", "-f ""php -S localhost:" & port & """").WaitForExit()
    End Sub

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

    Private Shared Function CountRows(engine As String, database As String, sqliteFile As String, sql As String) As Integer
        Select Case engine
            Case "mysql"
                Using cn As New MySql.Data.MySqlClient.MySqlConnection("Server=127.0.0.1;Port=3306;Uid=appuser;Pwd=apppass;Database=" & database)
                    cn.Open()
                    Return CInt(New MySql.Data.MySqlClient.MySqlCommand(sql, cn).ExecuteScalar())
                End Using
            Case "postgres"
                Using cn As New Npgsql.NpgsqlConnection("Host=127.0.0.1;Port=5432;Username=appuser;Password=apppass;Database=" & database)
                    cn.Open()
                    Return CInt(New Npgsql.NpgsqlCommand(sql, cn).ExecuteScalar())
                End Using
            Case Else
                Using cn As New System.Data.SQLite.SQLiteConnection("Data Source=" & sqliteFile)
                    cn.Open()
                    Return CInt(New System.Data.SQLite.SQLiteCommand(sql, cn).ExecuteScalar())
                End Using
        End Select
    End Function

    <Theory>
    <InlineData("mysql")>
    <InlineData("postgres")>
    <InlineData("sqlite")>
    Public Sub PublishedSiteListsAddsEditsAndDeletes(engine As String)
        Dim folder = NewFolder("pub_" & engine)
        Dim database = "shop_pub", sqliteFile = ""
        Select Case engine
            Case "mysql" : CreateMySqlShop(database)
            Case "postgres" : CreatePgShop(database)
            Case "sqlite" : sqliteFile = CreateSqliteShop(NewFolder("pub_db"))
        End Select
        ShopRows(engine, sqliteFile, database)
        Dim port = FreePort()
        Dim home = StartHome()
        ProjectJobTests.NewProject(home, engine, "127.0.0.1", If(engine = "postgres", "5432", "3306"), database, folder, sqliteFile, "http://localhost:" & port & "/")
        If engine = "sqlite" Then sqliteFile = IO.Path.Combine(folder, "db", "shop.sqlite") ' New Project copies the file into the project
        Publish(home)
        Try
            Assert.True(IO.File.Exists(IO.Path.Combine(folder, "app/controllers/CustomersController.php")))
            Assert.Contains(If(engine = "sqlite", "db/shop.sqlite", database), IO.File.ReadAllText(IO.Path.Combine(folder, "config.php")))
            Using v As New Visitor("http://localhost:" & port & "/")
                Dim list = v.GetPage("customers")
                Assert.Contains("Ada Lovelace", list)
                Assert.Contains("Alan Turing", list)
                Dim found = v.GetPage("customers?search=turing")
                Assert.Contains("Alan Turing", found)
                Assert.DoesNotContain("Ada Lovelace", found)
                Assert.Contains("ada@example.com", v.GetPage("customers/view/1"))

                ' An empty required field is refused and nothing is inserted; a good form inserts.
                Dim refused = v.PostForm("customers/add", New Dictionary(Of String, String) From {{"name", ""}, {"email", "x@example.com"}, {"created_at", "2026-01-02 10:00:00"}})
                Assert.Contains("page-errors", refused)
                Assert.Equal(2, CountRows(engine, database, sqliteFile, "SELECT COUNT(*) FROM customers"))
                Dim added = v.PostForm("customers/add", New Dictionary(Of String, String) From {{"name", "Grace Hopper"}, {"email", "grace@example.com"}, {"created_at", "2026-01-02 10:00:00"}})
                Assert.Contains("Grace Hopper", added)
                Assert.Equal(3, CountRows(engine, database, sqliteFile, "SELECT COUNT(*) FROM customers"))

                v.PostForm("customers/edit/3", New Dictionary(Of String, String) From {{"name", "Grace B. Hopper"}, {"email", "grace@example.com"}, {"created_at", "2026-01-02 10:00:00"}})
                Assert.Contains("Grace B. Hopper", v.GetPage("customers/view/3"))
                Assert.Contains("data-prompt-msg=""Are you sure", v.GetPage("customers"))
                v.GetPage("customers/delete/3")
                Assert.DoesNotContain("Grace", v.GetPage("customers"))

                Assert.Contains("12.5", v.GetPage("orders"))
                v.PostForm("orders/add", New Dictionary(Of String, String) From {{"customer_id", "2"}, {"amount", "7.25"}, {"status", "paid"}})
                Assert.Equal(2, CountRows(engine, database, sqliteFile, "SELECT COUNT(*) FROM orders"))
            End Using
        Finally
            StopPhpServer(port)
        End Try
    End Sub
End Class
