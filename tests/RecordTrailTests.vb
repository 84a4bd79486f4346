''' <summary>The record trail: audit log, record timestamps and soft delete, from the toolbar's dialogs to the published application.</summary>
<Collection("Program")>
Public Class RecordTrailTests

    Private Shared Function NewShop(name As String, port As Integer) As FormHome
        ' Each table's rows go in as one multi-row INSERT through ShopProject, rather than through
        ' ShopRows.
        Return PublishTests.ShopProject(name, port, "INSERT INTO customers(name, email) VALUES ('Ada Lovelace', 'ada@example.com'), ('Alan Turing', 'alan@example.com')",
                                        "INSERT INTO orders(customer_id, amount, status) VALUES (1, 12.50, 'new')")
    End Function

    ''' <summary>Ticks the box of a table in the dialog's tree of tables (FormRecordTimeStamp or FormRecordSoftDelete) and gives its Okay.</summary>
    Private Shared Sub EnableOn(tree As TreeView, table As String, check As CheckBox, okay As Button)
        For Each n As TreeNode In tree.Nodes("tables").Nodes ' the user looks over the tables first
            tree.SelectedNode = n
        Next
        ' After the walk over every table, the wanted table is selected before its box is ticked,
        ' in the order a user would do it.
        tree.SelectedNode = tree.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = table)
        check.Checked = True
        okay.PerformClick()
    End Sub

    <Fact>
    Public Sub SoftDeletedCustomerStaysInTheTableAndLeavesTheList()
        Dim port = PublishTests.FreePort()
        Dim db = "ph_soft"
        Dim home = NewShop(db, port)
        ' Registered before the toolbar click that opens the dialog.
        OnShown(Of FormRecordSoftDelete)(Sub(f) EnableOn(f.TreeView1, "customers", f.CheckBoxSoftDeleteEnabled, f.Button1))
        home.ToolStripButton3.PerformClick()
        ' The count spans both tables, so 2 means exactly the two soft-delete columns exist, and
        ' they belong to one of the tables.
        Assert.Equal(2, CountRows("mysql", db, "", "SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = 'ph_soft' AND table_name IN ('customers', 'orders') AND column_name IN ('is_deleted', 'date_deleted')"))
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' A plain GET on the delete action. With soft delete on, the row must remain,
                ' flagged '1' with a deletion date set.
                v.GetPage("customers/delete/1")
                Assert.Equal(1, CountRows("mysql", db, "", "SELECT COUNT(*) FROM customers WHERE id = 1 AND is_deleted = '1' AND date_deleted IS NOT NULL"))
                ' The flagged customer must drop out of the list, while the other customer stays.
                Dim list = v.GetPage("customers")
                Assert.DoesNotContain("Ada Lovelace", list)
                Assert.Contains("Alan Turing", list)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddedAndEditedOrderGetTheirDates()
        Dim port = PublishTests.FreePort()
        Dim db = "ph_stamp"
        Dim home = NewShop(db, port)
        ' Only orders gets timestamps. The count across both tables below must therefore be
        ' exactly its two columns.
        OnShown(Of FormRecordTimeStamp)(Sub(f) EnableOn(f.TreeView1, "orders", f.CheckboxEnableTimeStamp, f.Button1))
        home.ToolStripButton1.PerformClick()
        Assert.Equal(2, CountRows("mysql", db, "", "SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = 'ph_stamp' AND table_name IN ('orders', 'customers') AND column_name IN ('date_created', 'date_updated')"))
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim add = v.GetPage("orders/add")
                ' The timestamp columns must not appear as fields on the add form.
                Assert.DoesNotContain("date_created", add)
                v.PostForm("orders/add", New Dictionary(Of String, String) From {{"customer_id", "2"}, {"amount", "7.25"}, {"status", "paid"}})
                ' Id 2 follows the one seeded order. An insert sets date_created but leaves
                ' date_updated empty.
                Assert.Equal(1, CountRows("mysql", db, "", "SELECT COUNT(*) FROM orders WHERE id = 2 AND date_created IS NOT NULL AND date_updated IS NULL"))
                v.PostForm("orders/edit/2", New Dictionary(Of String, String) From {{"customer_id", "2"}, {"amount", "8.00"}, {"status", "sent"}})
                ' The edit must fill date_updated while keeping date_created.
                Assert.Equal(1, CountRows("mysql", db, "", "SELECT COUNT(*) FROM orders WHERE id = 2 AND status = 'sent' AND date_created IS NOT NULL AND date_updated IS NOT NULL"))
            End Sub)
    End Sub

    <Fact>
    Public Sub AuditTrailLogsToItsTableThenByMail()
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        LoginTests.NewLoginProject(home, "mysql", "ph_audit", NewFolder("ph_audit"), port)
        LoginTests.ConfigureLogin(home)
        ' ada's password is secret1.
        RunMySql("ph_audit", "INSERT INTO customers(name, email) VALUES ('Ada Lovelace', 'ada@example.com'), ('Alan Turing', 'alan@example.com')",
                 "INSERT INTO users(username, password, email) VALUES ('ada', '$2y$10$ZtnslFdEzkdwqXS0MtAi7uJi0b4S.HGJXitBqPRfn1x/ZeYVwVBSS', 'ada@example.com')")
        ' The dialog's two buttons are pressed in this order. Afterwards the app_logs table must
        ' exist in the database.
        OnShown(Of FormAuditTrailLog)(Sub(f)
                                          f.Button2.PerformClick()
                                          f.Button1.PerformClick()
                                      End Sub)
        home.ToolStripButton6.PerformClick()
        ' Shorthand for counting rows in this project's MariaDB database.
        Dim count = Function(sql As String) CountRows("mysql", "ph_audit", "", sql)
        Assert.Equal(1, count("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'ph_audit' AND table_name = 'app_logs'"))
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' Logging in first ties each later log row to user id 1, the only user inserted.
                v.PostForm("index/login", New Dictionary(Of String, String) From {{"username", "ada"}, {"password", "secret1"}})
                v.PostForm("customers/add", New Dictionary(Of String, String) From {{"name", "Grace Hopper"}, {"email", "grace@example.com"}, {"created_at", "2026-01-02 10:00:00"}})
                v.PostForm("customers/edit/1", New Dictionary(Of String, String) From {{"name", "Ada King"}, {"email", "ada@example.com"}, {"created_at", "2026-01-02 10:00:00"}})
                v.GetPage("customers/delete/2")
                v.GetPage("index/logout")
            End Sub)
        ' Id 3 is the added customer. The row must record the posted data and the INSERT statement
        ' that was run.
        Assert.Equal(1, count("SELECT COUNT(*) FROM app_logs WHERE Action = 'add' AND TableName = 'customers' AND RecordID = '3' AND UserID = '1' AND RequestData LIKE '%Grace Hopper%' AND SqlQuery LIKE 'INSERT INTO customers %'"))
        ' Each remaining action must be logged exactly once in the first run.
        For Each action In {"edit", "delete", "userlogin", "userlogout"}
            Assert.Equal(1, count("SELECT COUNT(*) FROM app_logs WHERE Action = '" & action & "'"))
        Next

        ' Then by mail, to a receiver, from the sender named in the mail settings.
        Dim receiver = "audit" & port & "@example.com"
        OnShown(Of FormAuditTrailLog)(Sub(f)
                                          ' The focus goes from box to box as the user's clicks take it: each box writes its setting when left.
                                          f.ComboBoxLogLocation.Focus()
                                          ' Index 2 of the log location box is the choice this
                                          ' test pairs with delivery by mail.
                                          f.ComboBoxLogLocation.SelectedIndex = 2
                                          f.TxtMailReceiver.Focus()
                                          f.TxtMailReceiver.Text = receiver
                                          f.Button1.Focus()
                                          ' Registered before the mail settings button opens the
                                          ' mail editor, so its sender name is filled in and
                                          ' confirmed.
                                          OnShown(Of FormEmailEditor)(Sub(m)
                                                                          m.TxtFromName.Text = "Shop Audit"
                                                                          m.ButtonOk.PerformClick()
                                                                      End Sub)
                                          f.BtnStartMailConfig.PerformClick()
                                          f.Button1.PerformClick()
                                      End Sub)
        ' A second run of the audit dialog, now switched to mail.
        home.ToolStripButton6.PerformClick()
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                v.PostForm("index/login", New Dictionary(Of String, String) From {{"username", "ada"}, {"password", "secret1"}})
                v.GetPage("customers/delete/1")
            End Sub)
        ' Mail files are read from the mailbox's new folder, keeping only those addressed to this
        ' run's receiver.
        Dim mails = IO.Directory.GetFiles(IO.Path.Combine(MailBox, "new")).Select(Function(m) IO.File.ReadAllText(m)).Where(Function(m) m.Contains("To: " & receiver))
        ' The subject names the table and the action, and the sender comes from the name set in
        ' the mail editor.
        Assert.Contains(mails, Function(m) m.Contains("Subject: New customers delete") AndAlso m.Contains("From: Shop Audit"))
    End Sub

    ''' <summary>The columns and table the three dialogs add on PostgreSQL and SQLite (on MariaDB the tests above see them).</summary>
    <Theory>
    <InlineData("postgres")>
    <InlineData("sqlite")>
    Public Sub TrailColumnsAndLogTableAreMadeOnEachEngine(engine As String)
        Dim folder = NewFolder("ph_ddl_" & engine), file = ""
        ' PostgreSQL gets a server database. SQLite gets a file that New Project copies into the
        ' project.
        If engine = "postgres" Then CreatePgShop("ph_ddl") Else file = CreateSqliteShop(NewFolder("ph_ddl_db"))
        Dim home = StartHome()
        ' No site address is given, so no PHP server is involved. The port only matters for
        ' PostgreSQL.
        ProjectJobTests.NewProject(home, engine, "127.0.0.1", "5432", "ph_ddl", folder, file)
        If engine = "sqlite" Then file = IO.Path.Combine(folder, "db", "shop.sqlite") ' New Project copies the file into the project
        OnShown(Of FormRecordTimeStamp)(Sub(f) EnableOn(f.TreeView1, "orders", f.CheckboxEnableTimeStamp, f.Button1))
        home.ToolStripButton1.PerformClick()
        OnShown(Of FormRecordSoftDelete)(Sub(f) EnableOn(f.TreeView1, "customers", f.CheckBoxSoftDeleteEnabled, f.Button1))
        home.ToolStripButton3.PerformClick()
        OnShown(Of FormAuditTrailLog)(Sub(f)
                                          f.Button2.PerformClick()
                                          f.Button1.PerformClick()
                                      End Sub)
        home.ToolStripButton6.PerformClick()
        Dim columns = Function(table As String, names As String) CountRows(engine, "ph_ddl", file,
            If(engine = "sqlite", "SELECT COUNT(*) FROM pragma_table_info('" & table & "') WHERE lower(name) IN (" & names & ")",
               "SELECT COUNT(*) FROM information_schema.columns WHERE table_name = '" & table & "' AND lower(column_name) IN (" & names & ")"))
        Assert.Equal(2, columns("orders", "'date_created', 'date_updated'"))
        Assert.Equal(2, columns("customers", "'is_deleted', 'date_deleted'"))
        ' Only three of app_logs' columns are checked to confirm the log table was created.
        Assert.Equal(3, columns("app_logs", "'log_id', 'action', 'requestdata'"))
    End Sub
End Class
