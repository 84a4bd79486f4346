''' <summary>The project jobs, from the main window as a user runs them: new project, and the project file jobs.</summary>
<Collection("Program")>
Public Class ProjectJobTests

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
        Dim tree = home.DatabaseTreeView.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Select(Function(n) n.Text).ToList()
        Assert.Contains("customers", tree)
        Assert.Contains("orders", tree)
    End Sub

    Private Shared Sub NewProject(home As FormHome, engine As String, server As String, port As String, database As String, folder As String, Optional sqliteFile As String = "")
        OnShown(Of FormNewProject)(
            Sub(f)
                f.TxtProjectName.Text = "Shop"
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
                    ClickOn(f.TxtDatabaseName)
                    f.TxtDatabaseName.SelectedItem = database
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
        NewProject(home, "sqlite", "", "", "", folder, file)
        AssertShopLoaded(home)
    End Sub

End Class
