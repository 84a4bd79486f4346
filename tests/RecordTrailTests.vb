''' <summary>The record trail: audit log, record timestamps and soft delete, from the toolbar's dialogs to the published application.</summary>
<Collection("Program")>
Public Class RecordTrailTests

    Private Shared Function NewShop(home As FormHome, name As String, port As Integer) As String
        CreateMySqlShop(name)
        RunMySql(name, "INSERT INTO customers(name, email) VALUES ('Ada Lovelace', 'ada@example.com'), ('Alan Turing', 'alan@example.com')",
                 "INSERT INTO orders(customer_id, amount, status) VALUES (1, 12.50, 'new')")
        ProjectJobTests.NewProject(home, "mysql", "127.0.0.1", "3306", name, NewFolder(name), "", "http://localhost:" & port & "/")
        Return name
    End Function

    ''' <summary>Ticks the table's box in the dialog's tree of tables (FormRecordTimeStamp or FormRecordSoftDelete) and gives its Okay.</summary>
    Private Shared Sub EnableOn(tree As TreeView, table As String, check As CheckBox, okay As Button)
        tree.SelectedNode = tree.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = table)
        check.Checked = True
        okay.PerformClick()
    End Sub

    <Fact>
    Public Sub SoftDeletedCustomerStaysInTheTableAndLeavesTheList()
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        Dim db = NewShop(home, "ph_soft", port)
        OnShown(Of FormRecordSoftDelete)(Sub(f) EnableOn(f.TreeView1, "customers", f.CheckBoxSoftDeleteEnabled, f.Button1))
        home.ToolStripButton3.PerformClick()
        Assert.Equal(2, CountRows("mysql", db, "", "SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = 'ph_soft' AND table_name = 'customers' AND column_name IN ('is_deleted', 'date_deleted')"))
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                v.GetPage("customers/delete/1")
                Assert.Equal(1, CountRows("mysql", db, "", "SELECT COUNT(*) FROM customers WHERE id = 1 AND is_deleted = '1' AND date_deleted IS NOT NULL"))
                Dim list = v.GetPage("customers")
                Assert.DoesNotContain("Ada Lovelace", list)
                Assert.Contains("Alan Turing", list)
            End Sub)
    End Sub
    <Fact>
    Public Sub AddedAndEditedOrderGetTheirDates()
        Dim port = PublishTests.FreePort()
        Dim home = StartHome()
        Dim db = NewShop(home, "ph_stamp", port)
        OnShown(Of FormRecordTimeStamp)(Sub(f) EnableOn(f.TreeView1, "orders", f.CheckboxEnableTimeStamp, f.Button1))
        home.ToolStripButton1.PerformClick()
        Assert.Equal(2, CountRows("mysql", db, "", "SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = 'ph_stamp' AND table_name = 'orders' AND column_name IN ('date_created', 'date_updated')"))
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim add = v.GetPage("orders/add")
                Assert.DoesNotContain("date_created", add)
                v.PostForm("orders/add", New Dictionary(Of String, String) From {{"customer_id", "2"}, {"amount", "7.25"}, {"status", "paid"}})
                Assert.Equal(1, CountRows("mysql", db, "", "SELECT COUNT(*) FROM orders WHERE id = 2 AND date_created IS NOT NULL AND date_updated IS NULL"))
                v.PostForm("orders/edit/2", New Dictionary(Of String, String) From {{"customer_id", "2"}, {"amount", "8.00"}, {"status", "sent"}})
                Assert.Equal(1, CountRows("mysql", db, "", "SELECT COUNT(*) FROM orders WHERE id = 2 AND status = 'sent' AND date_created IS NOT NULL AND date_updated IS NOT NULL"))
            End Sub)
    End Sub
End Class
