''' <summary>The project jobs, from the main window as a user runs them: new project, and the project file jobs.</summary>
<Collection("Program")>
Public Class ProjectJobTests

    ''' <summary>
    ''' Checks the schema every shop project is expected to load: the table names are sorted first,
    ''' so the order of ActiveTables does not matter. The orders fields must match in column order,
    ''' while the five page types only need to be present. The list page must hold all four orders
    ''' columns.
    ''' </summary>
    Private Shared Sub AssertShopLoaded(home As FormHome)
        Dim names = home.ActiveTables.Select(Function(t) t.Name).OrderBy(Function(n) n).ToList()
        Assert.Equal({"customers", "orders"}, names)
        Dim orders = home.ActiveTables.First(Function(t) t.Name = "orders")
        Assert.Equal({"id", "customer_id", "amount", "status"}, orders.Fields.Select(Function(f) f.FieldName).ToArray())
        Dim types = orders.ActionPages.Select(Function(p) p.Type.ToLower).ToList()
        For Each t In {"list", "view", "add", "edit", "delete"}
            Assert.Contains(t, types)
        Next
        Assert.Equal(4, orders.ActionPages.First(Function(p) p.Type.ToLower = "list").ListFields.Count)
        ' Flattens the tree by one level: the texts of the children of each top node. Table nodes
        ' are looked for there, not among the top nodes themselves.
        Dim tree = home.DatabaseTreeView.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Select(Function(n) n.Text).ToList()
        Assert.Contains("customers", tree)
        Assert.Contains("orders", tree)
    End Sub

    ''' <summary>
    ''' Registers the dialog's handler before the toolbar click that opens it, so the ticker in
    ''' ProgramStart finds a handler for FormNewProject once the dialog is visible. For sqlite only
    ''' the file name is used; for the other engines the server, port and database are used and
    ''' sqliteFile is ignored.
    ''' </summary>
    Friend Shared Sub NewProject(home As FormHome, engine As String, server As String, port As String, database As String, folder As String, Optional sqliteFile As String = "", Optional phpServerAddr As String = "")
        OnShown(Of FormNewProject)(
            Sub(f)
                f.TxtProjectName.Text = "Shop"
                f.TxtLanguage.SelectedItem = "English" ' the dialog offers the language last used
                Select Case engine
                    Case "mysql" : f.OptionMysql.Checked = True
                    Case "postgres" : f.Optionpostgre.Checked = True
                    Case "sqlite" : f.OptionSqlite.Checked = True
                End Select
                f.TxtProjectLocation.Text = folder
                If engine = "sqlite" Then
                    f.TxtSqliteFile.Text = sqliteFile
                Else
                    f.TxtDBServer.Text = server
                    f.TxtPort.Text = port
                    f.TxtDbUsername.Text = "appuser"
                    f.TxtDbPaasword.Text = "apppass"
                    ' The MouseClick raised here comes before the selection. A ComboBox leaves its
                    ' selection unchanged when SelectedItem is set to a value not among its Items,
                    ' so the database has to be listed by the time the next line runs.
                    ClickOn(f.TxtDatabaseName)
                    f.TxtDatabaseName.SelectedItem = database
                End If
                ' An empty phpServerAddr chooses the webserver option. Any other value chooses the
                ' internal server and becomes its site address.
                If phpServerAddr <> "" Then
                    f.RadioInternalServer.Checked = True
                    f.TxtSiteAddr.Text = phpServerAddr
                Else
                    f.RadioWebserver.Checked = True
                End If
                f.ButtonCreateProject.PerformClick()
            End Sub)
        home.ToolStripButton4.PerformClick()
    End Sub

    <Fact>
    Public Sub NewProjectFromMariaDb()
        CreateMySqlShop("shop_j1")
        Dim home = StartHome()
        NewProject(home, "mysql", "127.0.0.1", "3306", "shop_j1", NewFolder("shop_j1"))
        ' StartHome cleared Messages, so only boxes shown while the project was created are
        ' checked here. Assert.All also passes when no box was shown at all.
        Assert.All(Messages, Sub(m) Assert.StartsWith("Are Your Sure You Want to Disconnect", m))
        AssertShopLoaded(home)
    End Sub

    <Fact>
    Public Sub NewProjectFromPostgreSql()
        CreatePgShop("shop_pg")
        Dim home = StartHome()
        NewProject(home, "postgres", "127.0.0.1", "5432", "shop_pg", NewFolder("shop_pg"))
        AssertShopLoaded(home)
    End Sub

    <Fact>
    Public Sub NewProjectFromSqliteFile()
        Dim folder = NewFolder("shop_lite")
        Dim file = CreateSqliteShop(folder)
        Dim home = StartHome()
        ' The sqlite branch of NewProject ignores the server, port and database arguments, so
        ' empty strings are passed for them.
        NewProject(home, "sqlite", "", "", "", folder, file)
        AssertShopLoaded(home)
    End Sub

    ''' <summary>
    ''' Returns the folder given to the new-project dialog. NewFolder only creates the folder's
    ''' parent, so callers that need the folder itself create it.
    ''' </summary>
    Private Shared Function NewMySqlShop(home As FormHome, name As String) As String
        CreateMySqlShop(name)
        Dim folder = NewFolder(name)
        NewProject(home, "mysql", "127.0.0.1", "3306", name, folder)
        Return folder
    End Function

    <Fact>
    Public Sub CreateNewDatabaseFromNewProject()
        ' The database is dropped first, so the new-database dialog creates it rather than finding
        ' it already there.
        RunMySql("", "DROP DATABASE IF EXISTS shop_new")
        Dim home = StartHome()
        OnShown(Of FormNewProject)(
            Sub(f)
                f.TxtProjectName.Text = "Fresh"
                f.OptionMysql.Checked = True
                f.TxtDBServer.Text = "127.0.0.1" : f.TxtPort.Text = "3306" : f.TxtDbUsername.Text = "appuser" : f.TxtDbPaasword.Text = "apppass"
                ' Registered inside the outer handler, just before the click that opens
                ' FormNewDatabase. The ticker answers that second dialog while the outer one is
                ' still shown.
                OnShown(Of FormNewDatabase)(Sub(d)
                                                d.TextBoxDbName.Text = "shop_new"
                                                d.ButtonOK.PerformClick()
                                            End Sub)
                f.ButtonCreateNewDatabase.PerformClick()
                ' After the new-database dialog closes, the database name box must hold the name
                ' that was typed into it.
                Assert.Equal("shop_new", f.TxtDatabaseName.Text)
                f.Button2.PerformClick()
            End Sub)
        home.ToolStripButton4.PerformClick()
        Assert.Contains("New Database 'shop_new' Created. Click on Create Project to Continue", Messages)
        ' This statement needs the database shop_new to exist, so it proves the dialog created it.
        RunMySql("shop_new", "CREATE TABLE t(id INT)")
    End Sub

    <Fact>
    Public Sub NewSqliteFileNamedInNewProjectIsCreated()
        Dim home = StartHome()
        Dim folder = NewFolder("fresh_lite")
        Dim managerShown = False
        OnShown(Of FormManageDb)(Sub(f)
                                     managerShown = True
                                     f.Close()
                                 End Sub)
        ' The file name "fresh" is given without a folder or extension. The assertions below
        ' expect fresh.sqlite inside the project folder, and FormManageDb is expected to open
        ' once. Its handler closes it.
        NewProject(home, "sqlite", "", "", "", folder, "fresh")
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "fresh.sqlite")))
        Assert.Contains("New Database created: [" & IO.Path.Combine(folder, "fresh.sqlite") & "]", Messages)
        Assert.True(managerShown)
    End Sub

    <Fact>
    Public Sub SaveThenOpenProject()
        Dim home = StartHome()
        Dim folder = NewMySqlShop(home, "shop_save")
        ' CreateDirectory does nothing when the folder already exists, so it is harmless if
        ' project creation made it.
        IO.Directory.CreateDirectory(folder)
        Dim file = IO.Path.Combine(NewFolder("saved"), "shop.ppm")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        ' The save dialog's answer is registered before the click that shows it.
        AnswerFileDialog(home.DailogSaveProject, file)
        home.ToolStripButtonSaveProject.PerformClick()
        Assert.True(IO.File.Exists(file))

        ' Another project is loaded, then the saved one is opened again (declining to save the other one).
        NewProject(home, "sqlite", "", "", "", NewFolder("other"), CreateSqliteOther())
        ' Single fails unless the other project replaced the shop's two tables with exactly one.
        Assert.Equal("items", home.ActiveTables.Single().Name)
        ' The queue is read one box at a time: the first message box shown gets Yes and the second
        ' gets No. Any later box falls back to MessageAnswer.
        MessageAnswers.Enqueue("Yes") : MessageAnswers.Enqueue("No")
        AnswerFileDialog(home.DailogOpenProject, file)
        home.ToolStripButtonOpenProject.PerformClick()
        AssertShopLoaded(home)
        Assert.Equal("Shop", FormHome.ProjectName)
        Assert.Equal("shop_save", home.SystemConfig.DatabaseName)
    End Sub

    <Fact>
    Public Sub OpenProjectWhoseFolderIsGoneAsksWhereItIsNow()
        Dim home = StartHome()
        NewMySqlShop(home, "shop_moved")
        Dim file = IO.Path.Combine(NewFolder("moved"), "shop.ppm")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        AnswerFileDialog(home.DailogSaveProject, file)
        home.SaveProjectAsToolStripMenuItem.PerformClick()
        Dim newplace = NewFolder("shop_moved_here")
        ' The import dialog's handler gives it the new place before the open click, so it is ready
        ' if the open job asks where the project is now.
        OnShown(Of FormImportProject)(Sub(f)
                                          f.TxtProjectLocation.Text = newplace
                                          f.ButtonImportProject.PerformClick()
                                      End Sub)
        AnswerFileDialog(home.DailogOpenProject, file)
        home.ToolStripButtonOpenProject.PerformClick()
        AssertShopLoaded(home)
        ' Leading slashes are trimmed from both paths, so a difference there does not matter.
        ' StartsWith lets ProjectDir be the new place or a folder inside it.
        Assert.StartsWith(newplace.TrimStart("/"c), FormHome.ProjectDir.TrimStart("/"c))
    End Sub

    <Fact>
    Public Sub ExportProjectWritesZipOfProjectFile()
        Dim home = StartHome()
        NewMySqlShop(home, "shop_export")
        Dim file = IO.Path.Combine(NewFolder("export"), "shop.ppm")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        ' The archive goes next to the project file, with the same name and .zip in place of .ppm.
        Dim zip = IO.Path.ChangeExtension(file, ".zip")
        ' The save dialog is answered as well, because the export job is expected to write the
        ' project file, as the assertion below checks.
        AnswerFileDialog(home.DailogSaveProject, file)
        OnShown(Of FormExportProject)(Sub(f)
                                          f.TextBoxExportPath.Text = zip
                                          f.ButtonExport.PerformClick()
                                      End Sub)
        home.ToolStripButtonExportProject.PerformClick()
        Assert.True(IO.File.Exists(file))
        Using archive = IO.Compression.ZipFile.OpenRead(zip)
            Assert.Contains("shop.ppm", archive.Entries.Select(Function(en) en.FullName))
        End Using
    End Sub

    <Fact>
    Public Sub SyncShowsColumnAddedInDatabase()
        Dim home = StartHome()
        NewMySqlShop(home, "shop_sync")
        ' The column is added behind the program's back, so only the sync click can bring it into
        ' the loaded tables.
        RunMySql("shop_sync", "ALTER TABLE orders ADD note TEXT")
        home.ToolStripButton12.PerformClick()
        Dim orders = home.ActiveTables.First(Function(t) t.Name = "orders")
        Assert.Contains("note", orders.Fields.Select(Function(f) f.FieldName))
        ' The synced column must also reach the list page's fields, not only the table's fields.
        Assert.Contains("note", orders.ActionPages.First(Function(p) p.Type.ToLower = "list").ListFields.Select(Function(f) f.FieldName))
    End Sub

    <Fact>
    Public Sub ChangeConnectionPointsProjectAtAnotherDatabase()
        Dim home = StartHome()
        NewMySqlShop(home, "shop_a")
        CreateMySqlShop("shop_b")
        ' shop_b gets a table the shop schema lacks, so the assertion on products shows that the
        ' project really moved to it.
        RunMySql("shop_b", "CREATE TABLE products(id INT PRIMARY KEY, title VARCHAR(50))")
        OnShown(Of FormChangeDataBaseConnection)(Sub(f)
                                                     ClickOn(f.TxtDatabaseName)
                                                     f.TxtDatabaseName.SelectedItem = "shop_b"
                                                     f.Button1.PerformClick()
                                                     ' The dialog is closed only if the click left it
                                                     ' open, so the toolbar click can return either way.
                                                     If f.Visible Then f.Close()
                                                 End Sub)
        home.ToolStripButtonChangeDatabase.PerformClick()
        Assert.Equal("shop_b", home.SystemConfig.DatabaseName)
        Assert.Equal("shop_b", home.ConnectedDatabaseLabel.Text)
        Assert.Contains("products", home.ActiveTables.Select(Function(t) t.Name))
    End Sub

End Class
