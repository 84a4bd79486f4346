Imports System.Text.RegularExpressions

''' <summary>Login and registration, roles and permissions, record ownership and menus, in the published application.</summary>
<Collection("Program")>
Public Class LoginTests

    ''' <summary>
    ''' This is MySQL syntax. NewLoginProject derives the other engines' statements by text
    ''' replacement, so "INTEGER PRIMARY KEY AUTO_INCREMENT" must stay as written. The password is
    ''' 50 wide here, while a test below expects 255 once login is configured.
    ''' </summary>
    Const UsersTable As String = "CREATE TABLE users(id INTEGER PRIMARY KEY AUTO_INCREMENT, username VARCHAR(50) NOT NULL, password VARCHAR(50) NOT NULL, email VARCHAR(100) NOT NULL, photo VARCHAR(255), role VARCHAR(30))"

    ''' <summary>
    ''' A shop with a users table on the engine, made into a project whose site the program serves on the port;
    ''' gives the SQLite file the project works on (New Project copies it into the project).
    ''' </summary>
    Friend Shared Function NewLoginProject(home As FormHome, engine As String, database As String, folder As String, port As Integer) As String
        ' file stays empty for MySQL and Postgres; only SQLite works on a file.
        Dim file = ""
        Select Case engine
            Case "sqlite"
                file = CreateSqliteShop(NewFolder("db_" & database))
                ' SQLite spells the keyword as one word, AUTOINCREMENT.
                RunSqlite(file, UsersTable.Replace("AUTO_INCREMENT", "AUTOINCREMENT"))
            Case "postgres"
                CreatePgShop(database)
                ' Postgres takes the whole key phrase as SERIAL PRIMARY KEY.
                RunPg(database, UsersTable.Replace("INTEGER PRIMARY KEY AUTO_INCREMENT", "SERIAL PRIMARY KEY"))
            ' Any engine name other than the two above, "mysql" included, gets a MySQL database.
            Case Else
                CreateMySqlShop(database)
                RunMySql(database, UsersTable)
        End Select
        ' The port is 5432 for Postgres and 3306 otherwise. The site URL carries the port the site
        ' is served on.
        ProjectJobTests.NewProject(home, engine, "127.0.0.1", If(engine = "postgres", "5432", "3306"), database, folder, file, "http://localhost:" & port & "/")
        With home.SystemConfig.EmailSettings ' the SMTP server that tests/run.sh starts
            .SMTPHost = "127.0.0.1"
            .SMTPPort = "2525"
            .SMTPUsername = "shop"
            .Email = "shop@example.com"
        End With
        ' For SQLite, the path returned is the copy under the project folder's db directory, not
        ' the file created above. The other engines get an empty string.
        Return If(file = "", "", IO.Path.Combine(folder, "db", "shop.sqlite"))
    End Function

    ''' <summary>Login on users, through the toolbar's login dialog.</summary>
    Friend Shared Sub ConfigureLogin(home As FormHome, Optional act As Action(Of FormConfigureRegistrationLogin) = Nothing)
        ' The five combo boxes map the login onto the users table's columns. act runs after them
        ' and before Button1, so it can tick options or override a mapping.
        OnShown(Of FormConfigureRegistrationLogin)(Sub(f)
                                                       f.txttable.SelectedItem = "users"
                                                       f.txtuserid.SelectedItem = "id"
                                                       f.txtusername.SelectedItem = "username"
                                                       f.txtpassword.SelectedItem = "password"
                                                       f.txtemail.SelectedItem = "email"
                                                       If act IsNot Nothing Then act(f)
                                                       f.Button1.PerformClick()
                                                   End Sub)
        ' This click opens the dialog handled above.
        home.ToolStripButton7.PerformClick()
    End Sub

    <Theory>
    <InlineData("mysql")>
    <InlineData("postgres")>
    <InlineData("sqlite")>
    Public Sub RegisteredUserVerifiesLogsInAndOut(engine As String)
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        Dim folder = NewFolder("shop_login")
        Dim file = NewLoginProject(home, engine, "shop_login", folder, port)
        ' count captures engine and file, so SQLite counts read the project's copy of the
        ' database.
        Dim count = Function(sql As String) CountRows(engine, "shop_login", file, sql)
        ConfigureLogin(home, Sub(f) f.txtregemailverification.Checked = True)
        Assert.True(home.LoginRegistrationConfig.isConfigured)
        ' information_schema groups tables by schema: public in Postgres, and the database name in
        ' MySQL.
        Dim columns = "FROM information_schema.columns WHERE table_schema = '" & If(engine = "postgres", "public", "shop_login") & "' AND table_name = 'users' AND column_name = "
        For Each column In {"login_session_key", "email_status", "password_expire_date", "password_reset_key"}
            Assert.Equal(1, count(If(engine = "sqlite", "SELECT COUNT(*) FROM pragma_table_info('users') WHERE name = '" & column & "'", "SELECT COUNT(*) " & columns & "'" & column & "'")))
        Next
        If engine <> "sqlite" Then Assert.Equal(255, count("SELECT character_maximum_length " & columns & "'password'")) ' SQLite has no column sizes
        If engine = "sqlite" Then Assert.Equal(1, count("SELECT COUNT(*) FROM pragma_table_info('users') WHERE name = 'password' AND type = 'VARCHAR(255)'")) ' but keeps the declared type
        ' Photo and role are left to the administrator: not required on the register page.
        Dim register = home.ActiveTables.First(Function(t) t.Name = "users").ActionPages.First(Function(p) p.Name = "UserRegister")
        register.FormFields.Where(Function(f) f.FieldName = "photo" OrElse f.FieldName = "role").ToList().ForEach(Sub(f) f.Required = False)
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Assert.Contains("name=""password""", v.GetPage("customers")) ' the login page instead of the list
                ' MailedLink takes the last mail to an address, so a user name built from the port
                ' keeps other tests' mails out of the match.
                Dim user = "ada" & port
                v.PostForm("index/register", New Dictionary(Of String, String) From {{"username", user}, {"password", "secret1"}, {"password_confirm", "secret1"}, {"email", user & "@example.com"}})
                Assert.Equal(1, count("SELECT COUNT(*) FROM users WHERE username = '" & user & "'"))
                ' The verification mail's link, read from the SMTP server's folder.
                Dim link = MailedLink(user & "@example.com")
                ' Visiting the mailed link verifies the address before the logins below.
                v.GetPage(link)
                Assert.Contains("Username or password not correct", v.PostForm("index/login", New Dictionary(Of String, String) From {{"username", user}, {"password", "wrong1"}}))
                Dim account = v.PostForm("index/login", New Dictionary(Of String, String) From {{"username", user}, {"password", "secret1"}})
                Assert.Contains(user & "@example.com", v.GetPage("account"))
                ' Once logged in, customers shows its list instead of the login form.
                Assert.Contains("data-page-type=""list""", v.GetPage("customers"))
                v.GetPage("index/logout")
                Assert.Contains("name=""password""", v.GetPage("customers"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ForgottenPasswordIsResetAccountEditedAndLoginRemembered()
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        NewLoginProject(home, "mysql", "shop_reset", NewFolder("shop_reset"), port)
        ConfigureLogin(home, Sub(f)
                                 f.CheckboxPasswordreset.Checked = True
                                 f.CheckboxRememberMe.Checked = True
                             End Sub)
        For Each name In {"UserRegister", "AccountEdit"} ' photo and role are left to the administrator
            home.ActiveTables.First(Function(t) t.Name = "users").ActionPages.First(Function(p) p.Name = name).FormFields.
                Where(Function(f) f.FieldName = "photo" OrElse f.FieldName = "role").ToList().ForEach(Sub(f) f.Required = False)
        Next
        PublishTests.Publish(home)
        Dim user = "bob" & port, email = user & "@example.com"
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                v.PostForm("index/register", New Dictionary(Of String, String) From {{"username", user}, {"password", "first1"}, {"password_confirm", "first1"}, {"email", email}})
                v.GetPage("index/logout") ' the register page signed the new user in
                ' The reset link mailed to the account's address, then a new password through it.
                v.PostForm("passwordmanager", New Dictionary(Of String, String) From {{"email", email}})
                Dim link = MailedLink(email)
                Assert.Contains("passwordmanager/reset/", link)
                v.PostForm(link, New Dictionary(Of String, String) From {{"password", "second2"}, {"password_confirm", "second2"}})
                ' The login is by email address here; the old password is refused after the reset.
                Assert.Contains("Username or password not correct", v.PostForm("index/login", New Dictionary(Of String, String) From {{"username", email}, {"password", "first1"}}))
                v.PostForm("index/login", New Dictionary(Of String, String) From {{"username", email}, {"password", "second2"}, {"rememberme", "1"}})
                ' Logging in with rememberme must store a login_session_key. The count expects
                ' exactly one such row in the table.
                Assert.Equal(1, CountRows("mysql", "shop_reset", "", "SELECT COUNT(*) FROM users WHERE login_session_key IS NOT NULL"))
                ' The password is sent again with the changed username.
                v.PostForm("account/edit", New Dictionary(Of String, String) From {{"username", user & "x"}, {"password", "second2"}, {"password_confirm", "second2"}, {"email", email}})
                Assert.Contains(user & "x", v.GetPage("account"))
            End Sub)
    End Sub

    <Fact>
    Public Sub NewAccountWaitsForTheAdministratorsApproval()
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        NewLoginProject(home, "mysql", "shop_approve", NewFolder("shop_approve"), port)
        ConfigureLogin(home, Sub(f) f.CheckboxAdminApproveAccount.Checked = True)
        ' Ticking approval must add an account_status column to users.
        Assert.Equal(1, CountRows("mysql", "shop_approve", "", "SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = 'shop_approve' AND table_name = 'users' AND column_name = 'account_status'"))
        Dim register = home.ActiveTables.First(Function(t) t.Name = "users").ActionPages.First(Function(p) p.Name = "UserRegister")
        register.FormFields.Where(Function(f) f.FieldName = "photo" OrElse f.FieldName = "role").ToList().ForEach(Sub(f) f.Required = False)
        PublishTests.Publish(home)
        Dim login = New Dictionary(Of String, String) From {{"username", "cy"}, {"password", "secret1"}}
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Assert.Contains("approval", v.PostForm("index/register", New Dictionary(Of String, String) From {{"username", "cy"}, {"password", "secret1"}, {"password_confirm", "secret1"}, {"email", "cy@example.com"}}))
                Assert.Contains("Your account is not active yet", v.PostForm("index/login", login))
                ' The approval is written straight into the database, with no administrator page
                ' involved.
                RunMySql("shop_approve", "UPDATE users SET account_status = 'Active' WHERE username = 'cy'") ' the administrator approves
                v.PostForm("index/login", login)
                Assert.Contains("cy@example.com", v.GetPage("account"))
            End Sub)
    End Sub

    ''' <summary>The link in the last mail to the address, as the SMTP server's folder holds it, relative to the site.</summary>
    Friend Shared Function MailedLink(address As String) As String
        ' Mails are ordered by write time, and the last one whose text contains "To: " and the
        ' address is taken. Last throws if no mail to that address exists.
        Dim mail = IO.Directory.GetFiles(IO.Path.Combine(MailBox, "new")).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Select(Function(f) IO.File.ReadAllText(f)).Last(Function(m) m.Contains("To: " & address))
        ' The body is taken as everything after the first blank line and decoded as base64 with
        ' its line breaks removed. The whole remainder must therefore be base64 text.
        Dim body = Text.Encoding.UTF8.GetString(Convert.FromBase64String(mail.Substring(mail.IndexOf(vbLf & vbLf) + 2).Replace(vbLf, "")))
        ' Only the path after host and port is returned, so callers pass it to pages relative to
        ' the site. It is empty if the body has no such link.
        Return Regex.Match(body, "href=""http://localhost:\d+/([^""]+)""").Groups(1).Value
    End Function
End Class
