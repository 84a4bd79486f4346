''' <summary>The database tools, from the main window as a user runs them: manage tables, database views, custom views, keys.</summary>
<Collection("Program")>
Public Class DatabaseToolTests

    Private Shared Function TableNode(home As FormHome, root As String, name As String) As TreeNode
        ' The root is looked up by key ("tables", "views", "customviews") and the child by exact
        ' text. A missing child gives Nothing, which the tests use to assert that a table or view
        ' is gone. A missing root key would throw, because the indexer then returns Nothing.
        Return home.DatabaseTreeView.Nodes(root).Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = name)
    End Function

    ''' <summary>The field names of a table, as the database reports them.</summary>
    Private Shared Function Columns(engine As String, database As String, file As String, table As String) As List(Of String)
        ' One name per column, taken from the keys of ColumnTypes.
        Return ColumnTypes(engine, database, file, table).Keys.ToList()
    End Function

    ''' <summary>The field names of a table with their types, as the database reports them.</summary>
    Private Shared Function ColumnTypes(engine As String, database As String, file As String, table As String) As Dictionary(Of String, String)
        Dim names As New Dictionary(Of String, String)
        If engine = "mysql" Then
            Using cn As New MySql.Data.MySqlClient.MySqlConnection("Server=127.0.0.1;Port=3306;Uid=appuser;Pwd=apppass;Database=" & database)
                cn.Open()
                Using r = New MySql.Data.MySqlClient.MySqlCommand("SHOW COLUMNS FROM " & table, cn).ExecuteReader()
                    While r.Read() : names.Add(r.GetString(0), r.GetString(1).ToLower()) : End While
                End Using
            End Using
        Else
            Using cn As New System.Data.SQLite.SQLiteConnection("Data Source=" & file)
                cn.Open()
                Using r = New System.Data.SQLite.SQLiteCommand("PRAGMA table_info(" & table & ")", cn).ExecuteReader()
                    While r.Read() : names.Add(r.GetString(1), r.GetString(2).ToLower()) : End While
                End Using
            End Using
        End If
        Return names
    End Function

    Private Shared Function NewShopProject(home As FormHome, engine As String, name As String, ByRef file As String) As String
        ' The folder and the MySQL database share the given name. For MySQL, file keeps whatever
        ' the caller passed in (the tests pass "").
        Dim folder = NewFolder(name)
        If engine = "mysql" Then
            CreateMySqlShop(name)
            ProjectJobTests.NewProject(home, "mysql", "127.0.0.1", "3306", name, folder)
        Else
            CreateSqliteShop(folder)
            ' A SQLite project takes no server, port or database name, only the database file
            ' inside the project folder; that same path is handed back through file so the checks
            ' can open it.
            ProjectJobTests.NewProject(home, "sqlite", "", "", "", folder, IO.Path.Combine(folder, "shop.sqlite"))
            file = IO.Path.Combine(folder, "shop.sqlite")
        End If
        Return folder
    End Function

    <Theory>
    <InlineData("mysql")>
    <InlineData("sqlite")>
    Public Sub ManageDatabaseAltersTablesAndSyncsTheProject(engine As String)
        Dim home = StartHome()
        Dim file = ""
        ' Each engine gets its own database name, so the two theory cases do not share tables.
        NewShopProject(home, engine, "shop_dbm_" & engine, file)
        Dim database = "shop_dbm_" & engine

        ' Add phone to customers and a table products(id, name).
        OnShown(Of FormManageDb)(
            Sub(f)
                ' Each OnShown lambda holds the steps a user would take inside the form that the
                ' button click below opens.
                Dim customers = f.TreeViewComponents.Nodes("Tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "customers")
                ClickNode(customers)
                ' After the customers node is selected, ToolStripButton3 adds a field to that
                ' table, and the last entry of Fields is taken as the new one.
                f.ToolStripButton3.PerformClick()
                Dim phone = f.Acttable.Fields.Last()
                phone.FieldName = "phone" : phone.FieldType = "VARCHAR" : phone.Size = "30" : phone.Null = True
                ' ToolStripButton1 begins a new table.
                f.ToolStripButton1.PerformClick()
                f.DBnameTextbox.Text = "products"
                ' PerformClick moves no focus, so the protected OnLostFocus is called through
                ' reflection on the control that the tool strip item hosts.
                GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DBnameTextbox.Control, {EventArgs.Empty}) ' the table name box loses the focus
                ' The new table's second field is filled in; the first stays as id, as the check
                ' on products below expects.
                Dim name = f.Acttable.Fields(1)
                name.FieldName = "name" : name.FieldType = "VARCHAR" : name.Size = "100"
                f.Button2.PerformClick()
            End Sub)
        ' The form opens from this click, and the steps registered above then run inside it.
        home.BtnManageDB.PerformClick()
        Assert.Contains("phone", Columns(engine, database, file, "customers"))
        Assert.Equal({"id", "name"}, Columns(engine, database, file, "products"))
        Assert.NotNull(TableNode(home, "tables", "products"))
        ' The new column must reach both the database and the project's own copy of the table in
        ' ActiveTables.
        Assert.Contains("phone", home.ActiveTables.First(Function(t) t.Name = "customers").Fields.Select(Function(x) x.FieldName))

        ' Rename phone to mobile and drop email (customers, the first table, opens selected), keeping its row.
        ' Before the drop, products.name is renamed to email, the name of the dropped field; it keeps its row too.
        For Each row In {"INSERT INTO customers(name, email) VALUES ('Ada', 'ada@example.com')", "INSERT INTO products(name) VALUES ('Tea')"}
            ' The rows are inserted straight into the database so that the renames and the drop
            ' below can be checked against existing data.
            If engine = "mysql" Then RunMySql(database, row) Else RunSqlite(file, row)
        Next
        OnShown(Of FormManageDb)(
            Sub(f)
                Assert.Equal("customers", f.Acttable.Name)
                Assert.True(f.DBnameTextbox.TextBox.Width >= 200) ' the table name box can be read
                ClickNode(f.TreeViewComponents.Nodes("Tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "products"))
                ' products.name is renamed to email first, so the drop of customers.email below
                ' must act on that table's field alone and not on any field of the same name.
                f.Acttable.Fields.First(Function(x) x.FieldName = "name").FieldName = "email"
                ClickNode(f.TreeViewComponents.Nodes("Tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "customers"))
                f.Acttable.Fields.First(Function(x) x.FieldName = "phone").FieldName = "mobile"
                ' This type change is checked below as "text".
                f.Acttable.Fields.First(Function(x) x.FieldName = "name").FieldType = "TEXT"
                ' FindIndex gives the grid row of email, on the premise that the grid rows follow
                ' the order of Fields.
                Dim email = f.Acttable.Fields.FindIndex(Function(x) x.FieldName = "email")
                ' The selection is cleared first so that ToolStripButton4 removes only the email
                ' row.
                f.ActiveFieldsDataGridView.ClearSelection()
                f.ActiveFieldsDataGridView.Rows(email).Selected = True
                f.ToolStripButton4.PerformClick()
                f.Button2.PerformClick()
            End Sub)
        home.BtnManageDB.PerformClick()
        ' Every query error message is joined together so that a failure prints all of them.
        Dim errors = String.Join(vbLf, Messages.Where(Function(m) m.StartsWith("Error Executing Query")))
        Assert.True(errors = "", errors)
        Dim cols = Columns(engine, database, file, "customers")
        Assert.Contains("mobile", cols)
        Assert.DoesNotContain("phone", cols)
        Assert.DoesNotContain("email", cols)
        Assert.Equal("text", ColumnTypes(engine, database, file, "customers")("name"))
        ' Ada's row survives the rename, and mobile stays null because phone was never given a
        ' value.
        Assert.Equal(1, CountRows(engine, database, file, "SELECT COUNT(*) FROM customers WHERE name = 'Ada' AND mobile IS NULL"))
        Assert.Equal(1, CountRows(engine, database, file, "SELECT COUNT(*) FROM products WHERE email = 'Tea'"))

        ' A default given to amount keeps its two decimals, and syncing it again raises no size warning.
        OnShown(Of FormManageDb)(
            Sub(f)
                ClickNode(f.TreeViewComponents.Nodes("Tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "orders"))
                ' A default of "0" is set on the decimal amount column.
                f.Acttable.Fields.First(Function(x) x.FieldName = "amount").DefaultValue = "0"
                f.Button2.PerformClick()
            End Sub)
        home.BtnManageDB.PerformClick()
        If engine = "mysql" Then Assert.Equal("decimal(10,2)", ColumnTypes(engine, database, file, "orders")("amount")) ' SQLite columns are written without sizes
        ' No "Value Must Be" message may appear while the amount field is synced again.
        Assert.DoesNotContain(Messages, Function(m) m.StartsWith("Value Must Be"))
    End Sub

    <Fact>
    Public Sub ManageDatabaseIsRefusedForPostgreSql()
        CreatePgShop("shop_dbm_pg")
        Dim home = StartHome()
        ProjectJobTests.NewProject(home, "postgres", "127.0.0.1", "5432", "shop_dbm_pg", NewFolder("shop_dbm_pg"))
        ' Messages is cleared after the project is created, so the check sees only what the Manage
        ' DB click reports.
        Messages.Clear()
        home.BtnManageDB.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("does not support management of POSTGRE database"))
    End Sub

    <Fact>
    Public Sub DatabaseViewIsCreatedKeyedRenamedAndDropped()
        Dim home = StartHome()
        Dim file = ""
        NewShopProject(home, "mysql", "shop_views", file)
        ' An empty name is refused, then the view is made.
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("views")
        OnShown(Of FormAddView)(
            Sub(f)
                ' This first click is made with the name still empty and must be refused; the name
                ' and query are filled in only afterwards.
                f.ButtonCreate.PerformClick()
                f.TextBoxViewName.Text = "v_orders"
                f.FormSqlEditor1.sqleditor_fctb.Text = "SELECT o.id, c.name, o.amount FROM orders o JOIN customers c ON c.id = o.customer_id"
                f.ButtonCreate.PerformClick()
            End Sub)
        home.CreateDatabaseViewToolStripMenuItem.PerformClick()
        Assert.Contains("View Name Cannot Be Empty", Messages)
        ' The view must exist in the database itself, counted through information_schema, as well
        ' as in the tree.
        Assert.Equal(1, CountRows("mysql", "shop_views", "", "SELECT COUNT(*) FROM information_schema.VIEWS WHERE TABLE_SCHEMA = 'shop_views' AND TABLE_NAME = 'v_orders'"))
        Dim node = TableNode(home, "views", "v_orders")
        Assert.NotNull(node)

        ' Its id is set as the key.
        home.DatabaseTreeView.SelectedNode = node
        ' The view's field nodes are found by the start of their text, so any extra text after the
        ' name is allowed.
        Dim idnode = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text.StartsWith("id"))
        ClickNode(idnode, MouseButtons.Right)
        home.SetAsPrimaryKeyToolStripMenuItem.PerformClick()
        ' view holds the project's copy of the table, so the later key changes are read from this
        ' same object.
        Dim view = home.ActiveTables.First(Function(t) t.Name = "v_orders")
        Assert.True(view.HasPrimaryKey)
        Assert.Equal("id", view.PrimaryKey)
        ' The id node is looked up afresh from the tree rather than reused from before the key was
        ' set.
        idnode = TableNode(home, "views", "v_orders").Nodes.Cast(Of TreeNode).First(Function(n) n.Text.StartsWith("id"))
        ClickNode(idnode, MouseButtons.Right)
        home.RemovePrimaryKeyToolStripMenuItem.PerformClick()
        Assert.False(view.HasPrimaryKey)
        ' A right click on its id sets the key while a field of customers is still selected.
        home.DatabaseTreeView.SelectedNode = TableNode(home, "tables", "customers").Nodes(0)
        ClickNode(TableNode(home, "views", "v_orders").Nodes.Cast(Of TreeNode).First(Function(n) n.Text.StartsWith("id")), MouseButtons.Right)
        home.SetAsPrimaryKeyToolStripMenuItem.PerformClick()
        Assert.Equal("id", view.PrimaryKey)

        ' A statement that the database refuses leaves the view and its name as they were.
        home.DatabaseTreeView.SelectedNode = TableNode(home, "views", "v_orders")
        OnShown(Of FormUpdateView)(Sub(f)
                                       f.TextBox1.Text = "v_broken"
                                       ' The column missing does not exist, so the database
                                       ' refuses this statement.
                                       f.FormSqlEditor1.sqleditor_fctb.Text = "SELECT missing FROM orders"
                                       f.Button1.PerformClick()
                                       ' After the refused update the dialog is cancelled to close
                                       ' it.
                                       f.DialogResult = DialogResult.Cancel
                                   End Sub)
        home.UpdateDatabaseView.PerformClick()
        Assert.Equal(1, CountRows("mysql", "shop_views", "", "SELECT COUNT(*) FROM information_schema.VIEWS WHERE TABLE_SCHEMA = 'shop_views' AND TABLE_NAME = 'v_orders'"))
        ' No project menu entry may be made under the name that was refused.
        Assert.DoesNotContain(home.ProjectMenuList, Function(m) m.path = "v_broken")

        ' Renamed, then dropped.
        home.DatabaseTreeView.SelectedNode = TableNode(home, "views", "v_orders")
        OnShown(Of FormUpdateView)(Sub(f)
                                       f.TextBox1.Text = "v_order_list"
                                       f.Button1.PerformClick()
                                   End Sub)
        home.UpdateDatabaseView.PerformClick()
        ' One view in the whole schema after the rename means the old name was replaced and not
        ' copied.
        Assert.Equal(1, CountRows("mysql", "shop_views", "", "SELECT COUNT(*) FROM information_schema.VIEWS WHERE TABLE_SCHEMA = 'shop_views'"))
        Assert.NotNull(TableNode(home, "views", "v_order_list"))
        Assert.Null(TableNode(home, "views", "v_orders"))
        home.DatabaseTreeView.SelectedNode = TableNode(home, "views", "v_order_list")
        home.DropDatabaseView.PerformClick()
        Assert.Equal(0, CountRows("mysql", "shop_views", "", "SELECT COUNT(*) FROM information_schema.VIEWS WHERE TABLE_SCHEMA = 'shop_views'"))
        Assert.Null(TableNode(home, "views", "v_order_list"))
    End Sub

    <Fact>
    Public Sub CustomViewListsItsQueryRowsWhenPublished()
        Dim home = StartHome()
        Dim file = ""
        Dim folder = NewShopProject(home, "mysql", "shop_cview", file)
        ' Ada (id 1) has orders of 10 and 5 and Alan (id 2) one of 7, so the grouped query gives
        ' 15 and 7.
        RunMySql("shop_cview", "INSERT INTO customers(name) VALUES ('Ada'), ('Alan')",
                 "INSERT INTO orders(customer_id, amount, status) VALUES (1, 10, 'new'), (1, 5, 'new'), (2, 7, 'paid')")
        OnShown(Of FormAddView)(
            Sub(f)
                f.TextBoxViewName.Text = "sales_by_customer"
                f.FormSqlEditor1.sqleditor_fctb.Text = "SELECT c.name, SUM(o.amount) AS total FROM orders o JOIN customers c ON c.id = o.customer_id GROUP BY c.name"
                f.ButtonCreate.PerformClick()
            End Sub)
        home.CreateCustomView.PerformClick()
        Assert.NotNull(TableNode(home, "customviews", "sales_by_customer"))
        ' The custom view's fields are the query's output columns, with the alias total in place
        ' of the SUM expression.
        Assert.Equal({"name", "total"}, home.ActiveTables.First(Function(t) t.Name = "sales_by_customer").Fields.Select(Function(x) x.FieldName).ToArray())

        Dim siteport = PublishTests.FreePort()
        ' The project is published to PHP's built-in server on a free port, and the page is
        ' fetched from there.
        home.SystemConfig.ServerType = "PHP Inbuilt Server"
        home.SystemConfig.SiteAddr = "http://localhost:" & siteport & "/"
        PublishTests.Publish(home)
        PublishTests.Visit(home.SystemConfig.SiteAddr, siteport,
            Sub(v)
                Dim page = v.GetPage("sales_by_customer")
                ' [\s\S]* lets the total sit on a later line than the name.
                Assert.Matches("Ada[\s\S]*15", page)
                Assert.Matches("Alan[\s\S]*7", page)
            End Sub)
    End Sub

    <Fact>
    Public Sub SqliteDatabaseViewIsCreatedAndDropped()
        Dim home = StartHome()
        Dim file = ""
        NewShopProject(home, "sqlite", "shop_lite_views", file)
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("views")
        OnShown(Of FormAddView)(
            Sub(f)
                f.TextBoxViewName.Text = "v_orders"
                f.FormSqlEditor1.sqleditor_fctb.Text = "SELECT o.id, c.name, o.amount FROM orders o JOIN customers c ON c.id = o.customer_id"
                f.ButtonCreate.PerformClick()
            End Sub)
        home.CreateDatabaseViewToolStripMenuItem.PerformClick()
        Dim views = Function() CountRows("sqlite", "", file, "SELECT COUNT(*) FROM sqlite_master WHERE type = 'view' AND name = 'v_orders'")
        Assert.Equal(1, views())
        home.DatabaseTreeView.SelectedNode = TableNode(home, "views", "v_orders")
        home.DropDatabaseView.PerformClick()
        Assert.Equal(0, views())
        Assert.Null(TableNode(home, "views", "v_orders"))
    End Sub

    <Fact>
    Public Sub DataViewPageRunsItsQueryAndIsPublished()
        Dim port = PublishTests.FreePort()
        ' Only Alan (id 2) has an order, of 9, so the join below returns one row.
        Dim home = PublishTests.ShopProject("shop_dataview", port, "INSERT INTO customers(name) VALUES ('Ada'), ('Alan')", "INSERT INTO orders(customer_id, amount, status) VALUES (2, 9, 'paid')")
        Dim folder = home.SystemConfig.SystemLocation
        home.DatabaseTreeView.SelectedNode = TableNode(home, "tables", "customers")
        Dim rows = 0
        OnShown(Of FormCreateActionView)(
            Sub(f)
                OnShown(Of FormAddActionPage)(Sub(a)
                                                  a.TextBoxPageName.Text = "buyers"
                                                  a.ComboBoxPageType.SelectedItem = "custom"
                                                  a.ButtonOK.PerformClick()
                                              End Sub)
                f.ToolStripDropDownButton1.PerformClick()
                Assert.Equal("buyers Page", f.DataGridViewViews.Rows(0).Cells(0).FormattedValue)
                ClickCell(f.DataGridViewViews.Rows(0).Cells(0))
                ' The query names two columns id, and it must still run and be published.
                f.Controls.Find("sqleditor_fctb", True)(0).Text = "SELECT c.id, c.name, o.id, o.amount FROM customers c JOIN orders o ON o.customer_id = c.id" ' two columns named id, as the builder writes them
                ' ToolStripButton3 runs the query, and its rows are then read from the grid's
                ' DataTable.
                f.ToolStripButton3.PerformClick()
                rows = CType(f.DataGridView1.DataSource, DataTable).Rows.Count
                f.Button1.PerformClick()
            End Sub)
        home.ButtonCreateViewPage.PerformClick()
        Assert.Equal(1, rows)
        Dim page = home.ActiveTables.First(Function(t) t.Name = "customers").ActionPages.First(Function(p) p.Name = "buyers")
        Assert.Equal("custom", page.Type)
        Publish(home)
        Dim view = IO.File.ReadAllText(IO.Path.Combine(folder, "app/controllers/CustomersController.php"))
        Assert.Contains("function buyers()", view)
        Assert.Contains("JOIN orders o ON o.customer_id = c.id", view)
        ' Publishing writes both the controller method and a partial view for the page.
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "app/views/partials/customers/buyers.php")))
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim list = v.GetPage("customers/buyers")
                Assert.Contains("<td>Alan</td>", list)
                ' The decimal amount 9 is expected on the page as 9.00.
                Assert.Contains("<td>9.00</td>", list)
            End Sub)
    End Sub

    Private Shared Sub Publish(home As FormHome)
        PublishTests.Publish(home)
    End Sub

    <Fact>
    Public Sub QueryBuilderJoinsTablesIntoTheDataViewQuery()
        Dim home = StartHome()
        Dim file = ""
        NewShopProject(home, "mysql", "shop_builder", file)
        RunMySql("shop_builder", "INSERT INTO customers(name) VALUES ('Ada')", "INSERT INTO orders(customer_id, amount, status) VALUES (1, 4, 'new')")
        home.DatabaseTreeView.SelectedNode = TableNode(home, "tables", "customers")
        Dim sql = "", results = 0
        OnShown(Of FormCreateActionView)(
            Sub(f)
                OnShown(Of FormQueryCreator)(
                    Sub(q)
                        ' Each table is added to the builder by typing its name in ComboBox1 and
                        ' clicking Button4, so Tables(0) is customers and Tables(1) is orders.
                        For Each t In {"customers", "orders"}
                            q.ComboBox1.Text = t
                            q.Button4.PerformClick()
                        Next
                        Dim customers = q.Builder.Tables(0), orders = q.Builder.Tables(1)
                        ' customers.id is joined to orders.customer_id.
                        q.JoinTable(customers.Fields.First(Function(x) x.FieldName = "id"), orders.Fields.First(Function(x) x.FieldName = "customer_id"))
                        For Each field In customers.Fields.Concat(orders.Fields)
                            ' Every field except name and amount is unselected, so the query must
                            ' list only those two columns.
                            If field.FieldName <> "name" And field.FieldName <> "amount" Then field.Selected = False
                        Next
                        q.TabControl1.SelectedIndex = 1
                        q.TabControl1.SelectedIndex = 2
                        ' Both tab switches come before the result rows are counted; the grid's
                        ' new-row placeholder is not counted.
                        results = q.ResultDataGridView.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                        q.ButtonOkay.PerformClick()
                    End Sub)
                f.ToolStripButton2.PerformClick()
                ' The SQL text is read after ToolStripButton2 and before the form is closed.
                sql = f.Controls.Find("sqleditor_fctb", True)(0).Text
                f.Button1.PerformClick()
            End Sub)
        home.ButtonCreateViewPage.PerformClick()
        Assert.Matches("(?is)select.*name.*amount.*from.*customers.*join.*orders", sql)
        ' With one customer and one matching order, the join gives one row.
        Assert.Equal(1, results)
    End Sub

    <Fact>
    Public Sub DefaultValueFromDatabaseIsWrittenInTheSqlEditorAndPublished()
        Dim home = StartHome()
        Dim file = ""
        Dim folder = NewShopProject(home, "mysql", "shop_sqleditor", file)
        home.DatabaseTreeView.SelectedNode = TableNode(home, "tables", "orders")
        ' The status field of the orders table's add page becomes the active field, so that
        ' SetFieldTagProperties loads it into the property grid.
        Dim add = home.ActTable.ActionPages.First(Function(p) p.Type.ToLower = "add")
        Dim status = add.FormFields.First(Function(x) x.FieldName = "status")
        FormHome.ActActionFieldName = "status"
        home.ActActionFormField = status
        home.SetFieldTagProperties()
        ' The user picks "[Select From Database]" for the field's default value in its property grid.
        Dim grid = home.PropertyGridFormTextbox
        ' EnumerateItems walks the whole grid, so the DefaultValue item is found whatever category
        ' holds it.
        Dim item = EnumerateItems(grid.SelectedGridItem.Parent).First(Function(i) i.PropertyDescriptor IsNot Nothing AndAlso i.PropertyDescriptor.Name = "DefaultValue")
        Dim old = item.Value
        ' Setting the value through the descriptor does not raise the grid's PropertyValueChanged
        ' event, which is raised by hand below together with the old value.
        item.PropertyDescriptor.SetValue(grid.SelectedObject, "[Select From Database]")
        Dim editorShown = False
        OnShown(Of FormQueryEditor)(Sub(f)
                                        editorShown = True
                                        f.FormSqlEditor1.sqleditor_fctb.Text = "SELECT 'waiting'"
                                        f.Button2.PerformClick()
                                    End Sub)
        ' The event args take the DefaultValue item, found again, and the old value; this mirrors
        ' what the grid would report after a user edit.
        GetType(PropertyGrid).GetMethod("OnPropertyValueChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New PropertyValueChangedEventArgs(EnumerateItems(grid.SelectedGridItem.Parent).First(Function(i) i.PropertyDescriptor IsNot Nothing AndAlso i.PropertyDescriptor.Name = "DefaultValue"), old)})
        Assert.True(editorShown)
        ' The query chosen in the editor is stored as the default with double quotes around it.
        Assert.Equal("""SELECT 'waiting'""", status.DefaultValue)
        Publish(home)
        Assert.Contains("_default()", IO.File.ReadAllText(IO.Path.Combine(folder, "app/views/partials/orders/add.php")))
        ' The query ends up in SharedController.php, and the add view calls it through a
        ' _default() function.
        Assert.Contains("SELECT 'waiting'", IO.File.ReadAllText(IO.Path.Combine(folder, "app/controllers/SharedController.php")))
    End Sub

    ''' <summary>
    ''' Climbs to the root first and then walks depth first with a stack, yielding each item before
    ''' its children. Children are pushed in order and so come out in reverse, which is harmless
    ''' because callers only search by name.
    ''' </summary>
    Private Shared Iterator Function EnumerateItems(item As GridItem) As IEnumerable(Of GridItem)
        Do While item.Parent IsNot Nothing
            item = item.Parent
        Loop
        Dim stack As New Stack(Of GridItem)({item})
        Do While stack.Count > 0
            Dim i = stack.Pop()
            Yield i
            For Each c As GridItem In i.GridItems
                stack.Push(c)
            Next
        Loop
    End Function
End Class
