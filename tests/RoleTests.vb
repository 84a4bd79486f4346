''' <summary>Roles and page permissions, record ownership and dashboards per role, in the published application.</summary>
<Collection("Program")>
Public Class RoleTests

    ''' <summary>The password "secret1", hashed as the site keeps it.</summary>
    Const Secret1 As String = "$2y$10$dyvOf62j2McNnAxeMjwrkezrwL.l3K7H7GXhJLOF8pqgSoZApI.uu"

    ''' <summary>
    ''' Visits the logout page first, so the login that follows starts from a logged-out visitor
    ''' even when another user was signed in; the plain "secret1" posted here matches the Secret1
    ''' hash stored in the users rows the tests insert.
    ''' </summary>
    Private Shared Sub LogIn(v As PublishTests.Visitor, user As String)
        v.GetPage("index/logout")
        v.PostForm("index/login", New Dictionary(Of String, String) From {{"username", user}, {"password", "secret1"}})
    End Sub

    ''' <summary>Answers the next input box with a text.</summary>
    Private Shared Sub AnswerInput(text As String)
        ' Only registers a handler for the next form that is shown, so it must be called before
        ' the click that opens the input box. It fills the first TextBox and clicks the form's
        ' AcceptButton; the cast fails if that button is not a Button.
        OnShown(Of Form)(Sub(f)
                             f.Controls.OfType(Of TextBox)().First().Text = text
                             CType(f.AcceptButton, Button).PerformClick()
                         End Sub)
    End Sub

    ''' <summary>Static roles are kept in the role field of the users; dynamic ones in the role and permission tables the program creates.</summary>
    <Theory>
    <InlineData("static")>
    <InlineData("dynamic")>
    Public Sub RolesGuardThePages(mode As String)
        ' The same port is given to the new project and used for the address visited after
        ' publishing.
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        ' Each mode gets its own database, so the two theory cases don't share tables.
        Dim db = "pe_" & mode
        LoginTests.NewLoginProject(home, "mysql", db, NewFolder(db), port)
        ' Engine is mysql, so the SQLite file argument is unused and left empty.
        Dim count = Function(sql As String) CountRows("mysql", db, "", sql)
        LoginTests.ConfigureLogin(home)
        ' The handler runs when the toolbar click further down opens the permissions form.
        OnShown(Of FormManagePermissions)(
            Sub(f)
                ' Looks only among the children of the tree's first root node; First throws if no
                ' node has that text.
                Dim node = Function(name As String) f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = name)
                ' The roles are edited once a mode with roles is chosen.
                If mode = "static" Then f.RadioButtonStaticPermission.Checked = True Else f.RadioButtonDynamicPermission.Checked = True
                ' Queued before the toolbar click that asks for the new role's name.
                AnswerInput("Manager")
                f.ToolStripButton1.PerformClick()
                f.TreeView1.SelectedNode = node("Manager")
                AnswerInput("Clerk")
                ' Double-clicking the selected Manager node renames it, taking the queued "Clerk"
                ' as the new name.
                DoubleClickOn(f.TreeView1)
                Assert.Contains("Clerk", home.ProjectUsersRoles.Select(Function(r) r.RoleID))
                f.TreeView1.SelectedNode = node("Manager") ' the tree shows the new name when it is next built
                ' The later assertion that only Administrator and User remain shows that this
                ' click drops the renamed role.
                f.ToolStripButton2.PerformClick()
                ' User: every page granted with the toggle, then orders/delete denied in the grid.
                f.TreeView1.SelectedNode = node("User")
                ' CheckBox has no PerformClick and OnClick is protected, so it is invoked by
                ' reflection to raise the same Click handling a user's click would, which grants
                ' User every page.
                f.CheckBoxToggleCheckPermission.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.CheckBoxToggleCheckPermission, {EventArgs.Empty})
                ' First throws if the grid has no orders/Delete row.
                Dim row = f.DataGridViewPermissions.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("PageName").Value = "orders" AndAlso r.Cells("PageAction").Value = "Delete")
                ' Clicking the cell clears this one grant, which the assertion after the form
                ' closes checks as False.
                ClickCell(row.Cells("Permision"))
                If mode = "static" Then
                    ' Static roles are read from the users table's role column.
                    f.ComboBox1.SelectedItem = "role"
                Else ' the tables' dialog, with its default names, creates the tables
                    ' The handler clicks the tables dialog's OK with its default table names; it
                    ' is queued before Button2 opens that dialog.
                    OnShown(Of FormManageTablePermissions)(Sub(t) t.Button1.PerformClick())
                    f.Button2.PerformClick()
                End If
                f.Button1.PerformClick()
            End Sub)
        ' Opens the permissions form, so the handler above runs here and closes it.
        home.ToolStripButton9.PerformClick()
        Assert.Equal({"Administrator", "User"}, home.ProjectUsersRoles.Select(Function(r) r.RoleID))
        If mode = "static" Then ' a page added now, named "top orders" twice, is made once and granted as it is published
            home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "orders")
            ' Picks the grid row at the list page's index in ActionPages, which relies on the grid
            ' rows following that list's order.
            home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Type.ToLower = "list")).Selected = True
            For i = 1 To 2
                AnswerInput("top orders")
                ' The second duplicate under the same name adds nothing, so only one "top_orders"
                ' page exists, its space turned into an underscore.
                home.ButtonDuplicateActionPage.PerformClick()
            Next
            Assert.Single(home.ActTable.ActionPages, Function(p) p.Name = "top_orders")
        End If
        ' Index 1 is User, given the role order asserted above.
        Assert.False(home.ProjectUsersRoles(1).Permissions.First(Function(p) p.PageName = "orders" AndAlso p.PageAction = "Delete").Permision)
        If mode = "dynamic" Then
            Assert.Equal(2, count("SELECT COUNT(*) FROM roles WHERE role_name IN ('Administrator', 'User')"))
            ' Action names are stored in lower case; the grant for "list" is one row, and the
            ' denied "delete" has no row at all.
            Dim pages = "SELECT COUNT(*) FROM role_permissions p JOIN roles r ON r.role_id = p.role_id WHERE r.role_name = 'User' AND p.page_name = 'orders' AND p.action_name = "
            Assert.Equal(1, count(pages & "'list'"))
            Assert.Equal(0, count(pages & "'delete'"))
        End If
        ' A user's role: its name in the role field, or its id in the role table.
        Dim role = Function(name As String) If(mode = "static", "'" & name & "'", "(SELECT role_id FROM roles WHERE role_name = '" & name & "')")
        ' Static users carry the role name in role; dynamic users carry the role's id in
        ' user_role_id. The orders table is new, so the inserted order gets id 1, for customer 1.
        RunMySql(db, $"INSERT INTO users(username, password, email, {If(mode = "static", "role", "user_role_id")}) VALUES ('ada', '{Secret1}', 'ada@example.com', {role("Administrator")}), ('bob', '{Secret1}', 'bob@example.com', {role("User")})",
                 "INSERT INTO orders(customer_id, amount, status) VALUES (1, 5, 'new')")
        ' The customers' view page shows their orders in a master-detail tab, a page of orders that a User may list.
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "customers")
        ' Selecting the view page makes the master-detail dialog attach its tab to that page.
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Type.ToLower = "view")).Selected = True
        OnShown(Of FormMasterDetail)(Sub(f)
                                         f.TxtDetailTable.SelectedItem = "orders"
                                         f.TxtDetailTableField.SelectedItem = "customer_id"
                                         ' Includes the first active action page of orders in the
                                         ' tab, the orders list a User may see.
                                         ClickCell(f.ActiveActionPagesDataGridView.Rows(0).Cells("Include"))
                                         f.Button1.PerformClick()
                                     End Sub)
        ' Opens the master-detail form, whose handler above fills it and presses OK.
        home.ToolStripButton17.PerformClick()
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                LogIn(v, "bob")
                ' bob is a User, so order 1 is shown in the customers' tab through the orders page
                ' he may list.
                Assert.Contains("data-rec-id=""1""", v.GetPage("masterdetail/index/customers/orders/1"))
                If mode = "static" Then Assert.Contains("data-rec-id=""1""", v.GetPage("orders/top_orders"))
                Assert.Contains(">User</option>", v.GetPage("users/add")) ' the role field, a select of the roles
                ' The denied delete makes the request throw, and its message carries the site's
                ' refusal; the row count proves nothing was deleted.
                Assert.Contains("not allowed", Assert.ThrowsAny(Of Exception)(Function() v.GetPage("orders/delete/1")).Message)
                Assert.Equal(1, count("SELECT COUNT(*) FROM orders"))
                LogIn(v, "ada")
                ' Administrator kept every grant, so the same request now removes the order.
                v.GetPage("orders/delete/1")
                Assert.Equal(0, count("SELECT COUNT(*) FROM orders"))
            End Sub)
    End Sub

    <Fact>
    Public Sub UsersListOnlyTheOrdersTheyPosted()
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        LoginTests.NewLoginProject(home, "mysql", "pe_owner", NewFolder("pe_owner"), port)
        ' A nullable owner column, so orders can exist without a user; the sync click reloads the
        ' changed schema into the project.
        RunMySql("pe_owner", "ALTER TABLE orders ADD user_id INT NULL")
        home.ToolStripButton12.PerformClick() ' sync
        LoginTests.ConfigureLogin(home)
        ' Runs when the record management form is opened by the toolbar click below.
        OnShown(Of FormRecordManagement)(
            Sub(f)
                f.TreeView1.SelectedNode = f.TreeView1.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "orders")
                ' Names the column that records which user posted a row; the checkbox then limits
                ' each user's list to rows they posted.
                f.TxtPostedBy.SelectedItem = "orders.user_id"
                f.TxtListUserRecordsOnly.Checked = True
                f.ButtonOkay.PerformClick()
            End Sub)
        home.ToolStripButton20.PerformClick()
        Dim orders = home.ActiveTables.First(Function(t) t.Name = "orders")
        Assert.Equal("orders.user_id", orders.UserIDRecordField)
        ' Without the field on the add form, the owner comes only from the logged-in user, so each
        ' posted order belongs to whoever posted it.
        orders.ActionPages.First(Function(p) p.Type.ToLower = "add").FormFields.RemoveAll(Function(f) f.FieldName = "user_id") ' not typed in: the site fills it
        PublishTests.Publish(home)
        RunMySql("pe_owner", $"INSERT INTO users(username, password, email) VALUES ('ada', '{Secret1}', 'ada@example.com'), ('bob', '{Secret1}', 'bob@example.com')")
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' Each user posts one order; after the loop bob is still logged in, so the first
                ' list is his.
                For Each user In {"ada", "bob"}
                    LogIn(v, user)
                    v.PostForm("orders/add", New Dictionary(Of String, String) From {{"customer_id", "1"}, {"amount", "7"}, {"status", "by " & user}})
                Next
                Dim list = v.GetPage("orders")
                Assert.Contains("by bob", list)
                Assert.DoesNotContain("by ada", list)
                LogIn(v, "ada")
                list = v.GetPage("orders")
                Assert.Contains("by ada", list)
                Assert.DoesNotContain("by bob", list)
            End Sub)
    End Sub

    <Fact>
    Public Sub UserRoleSeesItsDashboardOnHome()
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        LoginTests.NewLoginProject(home, "mysql", "pe_dash", NewFolder("pe_dash"), port)
        LoginTests.ConfigureLogin(home)
        ' Static roles in the role column, which the users inserted below fill in.
        OnShown(Of FormManagePermissions)(Sub(f)
                                              f.RadioButtonStaticPermission.Checked = True
                                              f.ComboBox1.SelectedItem = "role"
                                              f.Button1.PerformClick()
                                          End Sub)
        home.ToolStripButton9.PerformClick()
        ' The dashboards toolbar is on the designer tab, so it must be the selected tab before
        ' adding one.
        home.TabControlWholePage.SelectedIndex = 1 ' the designer, whose dashboards toolbar is on with roles
        OnShown(Of FormManageDashboards)(Sub(f)
                                             f.TextBoxName.Text = "desk"
                                             ' IndexOf gives -1 if "User" is not listed, and
                                             ' SetItemChecked then throws.
                                             f.CheckedListBoxRoles.SetItemChecked(f.CheckedListBoxRoles.Items.IndexOf("User"), True)
                                             f.ButtonOK.PerformClick()
                                         End Sub)
        home.BtnAddDashboard.PerformClick()
        Dim desk = home.DashboardPages.First(Function(d) d.Name = "desk")
        Assert.Equal({"User"}, desk.PageUserRoles)
        ' Sets the text of the first component in the dashboard's first section, so the published
        ' home page can be recognised; the cast fails if that component is not a header.
        CType(desk.PageSection(0).Components(0).Components(0).Component, HeaderElementComponent).Text = "Desk of users"
        ' Back to the first tab before publishing.
        home.TabControlWholePage.SelectedIndex = 0
        PublishTests.Publish(home)
        RunMySql("pe_dash", $"INSERT INTO users(username, password, email, role) VALUES ('ada', '{Secret1}', 'ada@example.com', 'Administrator'), ('bob', '{Secret1}', 'bob@example.com', 'User')")
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                LogIn(v, "bob")
                Assert.Contains("Desk of users", v.GetPage("home"))
                LogIn(v, "ada")
                Assert.DoesNotContain("Desk of users", v.GetPage("home"))
            End Sub)
    End Sub
End Class
