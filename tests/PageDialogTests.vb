Imports System.Text.RegularExpressions

''' <summary>The dialogs of the page property grid, opened by its "..." buttons, as the published pages show their settings.</summary>
<Collection("Program")>
Public Class PageDialogTests

    ''' <summary>A new MariaDB shop project served on a free port, with a table's page of the given type picked in the pages grid.</summary>
    Private Shared Function ShopPage(db As String, table As String, type As String, ByRef port As Integer, ParamArray rows() As String) As FormHome
        ' The port is passed back through ByRef so that the caller can visit the site it serves.
        port = PublishTests.FreePort()
        ' The rows are SQL statements that fill the shop's tables.
        Dim home = PublishTests.ShopProject(db, port, rows)
        ' Selecting the table's node makes it ActTable, whose pages the next line searches.
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = table)
        ' The grid row is chosen by the page's index in ActionPages, so this depends on the rows
        ' following that list's order. If no page matches, FindIndex gives -1 and Rows throws.
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Type.ToLower = type)).Selected = True
        Assert.Equal(type, home.ActActionPage.Type.ToLower)
        Return home
    End Function

    <Fact>
    Public Sub GroupedListShowsOnlyTheGroupsPassingHaving()
        Dim port As Integer
        ' Grouped on status, the new orders total 10 + 20 = 30 and the paid ones 40 + 50 = 90.
        Dim home = ShopPage("pa_having", "orders", "list", port, "INSERT INTO customers(name) VALUES ('Ada')",
                            "INSERT INTO orders(customer_id, amount, status) VALUES (1, 10, 'new'), (1, 20, 'new'), (1, 40, 'paid'), (1, 50, 'paid')")
        ' Group ticked on status in the fields grid, and a total column through the Add Field dialog.
        Dim fields = home.ActiveActionFieldsDataGridView
        ' Setting the GroupBy cell to True groups the list on status.
        fields.Rows(home.ActActionPage.ListFields.FindIndex(Function(f) f.FieldName = "status")).Cells("GroupBy").Value = True
        ' This handler answers the dialog that ButtonAddActionField opens, adding a column named
        ' total.
        OnShown(Of FormCustomFieldExpression)(Sub(f)
                                                  f.TextBoxFieldName.Text = "total"
                                                  f.TextBoxExpression.Text = "SUM(orders.amount)"
                                                  f.ButtonOK.PerformClick()
                                              End Sub)
        home.ButtonAddActionField.PerformClick()
        ' Inserting the field puts total into the clause and the appended text completes it, which
        ' gives the "total > 50" checked below.
        OnShown(Of FormEditHavingFields)(Sub(f)
                                             f.FieldsListBox.SelectedItem = "total"
                                             f.ButtonInsertField.PerformClick()
                                             f.ClauseTextBox.AppendText(" > 50")
                                             f.ButtonOk.PerformClick()
                                         End Sub)
        ' EditInGrid on the Having property opens the dialog answered by the handler above.
        EditInGrid(home.PropertyGridPageProperty, "Having")
        Assert.Equal("total > 50", home.ActActionPage.ListPageProperty.Having)
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders")
                ' The paid group's total of 90 must show in the total cell, with any wrapping tags
                ' skipped by the (<[^>]+>)* part.
                Assert.Matches("td-total[^>]*>(<[^>]+>)*90", page)
                Assert.Matches("<th data-field=""total"" >\s*Total\s*</th>", page) ' the added field's heading
                Assert.Contains(">paid<", page)
                Assert.DoesNotContain(">new<", page) ' its total, 30, fails the having
            End Sub)
    End Sub
    <Fact>
    Public Sub ExportButtonsOfferTheChosenFormatsAndTheirFilesHoldTheRows()
        Dim port As Integer
        Dim home = ShopPage("pa_export", "orders", "list", port, "INSERT INTO customers(name) VALUES ('Ada')",
                            "INSERT INTO orders(customer_id, amount, status) VALUES (1, 12, 'new'), (1, 34, 'paid')")
        ' The export button is switched on directly, and only its formats are set through the
        ' dialog.
        home.ActActionPage.ListPageProperty.ExportButton = True
        ' Only PDF, Word and CSV kept in the export settings' grid.
        OnShown(Of FormExportSettings)(Sub(f)
                                           ' With Print and Excel switched off, ToString lists the
                                           ' three formats that remain, in the order the assertion
                                           ' below gives.
                                           f.Settings.PRINT = False
                                           f.Settings.EXCEL = False
                                           f.Button1.PerformClick()
                                       End Sub)
        EditInGrid(home.PropertyGridPageProperty, "ExportSetting")
        Assert.Equal("PDF, WORD, CSV", home.ActActionPage.ListPageProperty.ExportSetting.ToString())
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders")
                ' Assert.Equal compares the sequences in order, so the links must appear as pdf,
                ' word, csv.
                Dim links = Regex.Matches(page, "href=""\?export=(\w+)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value)
                Assert.Equal({"pdf", "word", "csv"}, links)
                Assert.Matches("data-title=""[^""$]+"" data-filename=""\d{4}-\d\d-\d\d-", page) ' the report title and file name, worked out in PHP
                ' After Trim, the CSV splits into a header line and one line per record: 1 + 2 =
                ' 3. The third line holds the order of 34, written as 34.00.
                Dim csv = v.GetPage("orders?export=csv").Trim().Split({vbLf}, StringSplitOptions.None)
                Assert.Equal(3, csv.Length)
                Assert.Contains("34.00", csv(2))
                Dim pdf = v.GetPage("orders?export=pdf")
                ' The file has to begin with the PDF 1.4 header and, below, contain the
                ' end-of-file marker.
                Assert.StartsWith("%PDF-1.4", pdf)
                Assert.Matches("\(id +customer_id +amount +status *\) '", pdf) ' the header line of the records' text table
                Assert.Contains("%%EOF", pdf)
                Assert.Matches("<table[\s\S]*>34.00<", v.GetPage("orders?export=word")) ' the printable page, as a .doc
            End Sub)
    End Sub
    <Fact>
    Public Sub CsvImportOfTheListAddsTheRows()
        Dim port As Integer
        ' No rows are inserted, so the table starts empty, and the count of 2 below must come from
        ' the import alone.
        Dim home = ShopPage("pa_import", "orders", "list", port)
        OnShown(Of FormImportDataSettings)(Sub(f)
                                               f.ImportDataSetting.Enabled = True
                                               ' The separator must match the ";" used in the
                                               ' posted CSV, or the lines would not split into the
                                               ' three columns.
                                               f.ImportDataSetting.SeparatorChar = ";"
                                               f.Button1.PerformClick()
                                           End Sub)
        EditInGrid(home.PropertyGridPageProperty, "ImportCSVData")
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' The form's action URL is read from the published page rather than built by the
                ' test.
                Dim action = Regex.Match(v.GetPage("orders"), "class=""[^""]*import-form""[^>]*action=""([^""]+)""").Groups(1).Value
                ' The upload is posted in the form field "file". Its content is a header line and
                ' two records, so "2 records imported" is expected.
                Dim page = v.PostFile("orders", action, "file", "orders.csv", "customer_id;amount;status" & vbLf & "1;12.50;new" & vbLf & "2;7;paid" & vbLf)
                Assert.Contains("2 records imported", page)
                Assert.Equal(1, CountRows("mysql", "pa_import", "", "SELECT COUNT(*) FROM orders WHERE customer_id = 2 AND amount = 7 AND status = 'paid'"))
                Assert.Equal(2, CountRows("mysql", "pa_import", "", "SELECT COUNT(*) FROM orders"))
            End Sub)
    End Sub
    <Fact>
    Public Sub StatementsBeforeAndAfterTheInsertRunOnTheAddPage()
        Dim port As Integer
        Dim home = ShopPage("pa_statement", "orders", "add", port)
        ' Each entry is a property name and a PHP statement, split on "|". The statements hold no
        ' "|" of their own, so parts(1) is the whole statement.
        For Each act In {"ActionBeforeAdd|$modeldata['status'] = strtoupper($modeldata['status']);",
                         "ActionAfterAdd|$this->query(""UPDATE orders SET amount = amount * 2 WHERE id = ?"", array($rec_id));"}
            Dim parts = act.Split("|"c)
            ' The handler is registered inside the loop before each EditInGrid, so each editor
            ' gets its own statement.
            OnShown(Of FormEditModelActionStatement)(Sub(f)
                                                         f.sqleditor_fctb.Text = parts(1)
                                                         f.Button1.PerformClick()
                                                     End Sub)
            EditInGrid(home.PropertyGridPageProperty, parts(0))
        Next
        Assert.Contains("strtoupper", home.ActActionPage.AddPageProperty.ActionBeforeAdd)
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' Posting status "paid" and amount 5 should run the before statement (paid becomes
                ' PAID) and then the after statement (5 * 2 = 10), which the count below checks.
                v.PostForm("orders/add", New Dictionary(Of String, String) From {{"customer_id", "1"}, {"amount", "5"}, {"status", "paid"}})
                Assert.Equal(1, CountRows("mysql", "pa_statement", "", "SELECT COUNT(*) FROM orders WHERE status = 'PAID' AND amount = 10"))
            End Sub)
    End Sub
    <Fact>
    Public Sub PaginationSettingsShapeThePublishedPager()
        Dim port As Integer
        Dim home = ShopPage("pa_pager", "orders", "list", port, "INSERT INTO customers(name) VALUES ('Ada')",
                            "INSERT INTO orders(customer_id, amount, status) VALUES (1, 1, 'new'), (1, 2, 'new'), (1, 3, 'new'), (1, 4, 'new'), (1, 5, 'new')")
        ' Five orders with two per page make three pages.
        home.ActActionPage.ListPageProperty.RecordLimit = 2
        ' Previous and next links only, with the jump list, but no record count nor records-per-page choice.
        OnShown(Of FormSetPagination)(Sub(f)
                                          f.prevnextonly.Checked = True
                                          f.recordcount.Checked = False
                                          f.pagelimit.Checked = False
                                          f.Button1.PerformClick()
                                      End Sub)
        EditInGrid(home.PropertyGridPageProperty, "PaginationSettings")
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' Page 2 is requested, so that both a previous link to page 1 and a next link to
                ' page 3 exist. The lazy match ends at the pager's first </ul>.
                Dim pager = Regex.Match(v.GetPage("orders?page_no=2"), "<div class=""list-pagination[\s\S]*?</ul>").Value
                Assert.Contains("data-style=""prevnext""", pager)
                ' The pattern needs a digit followed directly by a quote, so only page_no= links
                ' are counted, in their page order.
                Assert.Equal({"1", "3"}, Regex.Matches(pager, "page_no=(\d)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value))
                ' The jump list must hold exactly three options, one per page.
                Assert.Matches("<select name=""page_no""[^>]*>(<option[^>]*>\d</option>){3}</select>", pager)
                Assert.DoesNotContain("record-count", pager)
                Assert.DoesNotContain("name=""limit""", pager)
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadMoreAndInfiniteScrollPagersGetTheirButtonTextAndScript()
        Dim port As Integer
        ' Three rows in each table with a limit of 2 leave a second page on both lists, so each
        ' page carries a next link.
        Dim home = ShopPage("pa_more", "orders", "list", port, "INSERT INTO customers(name) VALUES ('Ada'), ('Bob'), ('Cy')",
                            "INSERT INTO orders(customer_id, amount, status) VALUES (1, 1, 'new'), (1, 2, 'new'), (1, 3, 'new')")
        ' A load-more button on the orders list, infinite scroll on the customers list.
        For Each table In {"orders", "customers"}
            ' Selecting the table's node before the pagination edit is what the test relies on to
            ' make ActActionPage that table's list page.
            home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = table)
            home.ActActionPage.ListPageProperty.RecordLimit = 2
            OnShown(Of FormSetPagination)(Sub(f)
                                              ' In VB the For Each variable is new on each pass,
                                              ' so each handler sees the table of its own pass.
                                              If table = "orders" Then
                                                  f.loadmoreradio.Checked = True
                                                  f.TextBoxLoadMoreText.Select() ' typed in, then left for OK, which writes it
                                                  f.TextBoxLoadMoreText.Text = "More orders"
                                              Else
                                                  f.infiniteload.Checked = True
                                              End If
                                              f.Button1.Select()
                                              f.Button1.PerformClick()
                                          End Sub)
            EditInGrid(home.PropertyGridPageProperty, "PaginationSettings")
        Next
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Assert.Matches("data-style=""loadmore"" data-load-more=""More orders""[\s\S]*rel=""next""", v.GetPage("orders"))
                Dim customers = v.GetPage("customers")
                ' The style value is matched exactly as the published page writes it.
                Assert.Matches("data-style=""inifintescroll""[\s\S]*rel=""next""", customers)
                ' The infinite scroll script's path is taken from its src attribute, and the
                ' fetched script must define loadNext.
                Assert.Contains("loadNext", v.GetPage(Regex.Match(customers, "src=""http://localhost:\d+/(assets/plugins/infinitescroll/[^""]+)""").Groups(1).Value))
            End Sub)
    End Sub
End Class
