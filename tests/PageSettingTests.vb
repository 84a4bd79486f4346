Imports System.Text.RegularExpressions

''' <summary>Page and field settings, made in the main window and its dialogs, as the published pages show them.</summary>
<Collection("Program")>
Public Class PageSettingTests

    <Fact>
    Public Sub ListPageSettingsReachThePublishedPage()
        Dim port = PublishTests.FreePort()
        ' There are eight orders, and the filter below leaves out only the one with amount 1.
        Dim home = PublishTests.ShopProject("shop_pages", port, "INSERT INTO customers(name) VALUES ('Ada')",
                                            "INSERT INTO orders(customer_id, amount, status) VALUES (1, 1, 'new'), (1, 20, 'new'), (1, 30, 'paid'), (1, 40, 'new'), (1, 50, 'paid'), (1, 60, 'new'), (1, 70, 'paid'), (1, 80, 'new')")
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "orders")
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Type.ToLower = "list")).Selected = True
        Dim list = home.ActTable.ActionPages.First(Function(p) p.Type.ToLower = "list")
        ' Assert.Same checks that selecting the grid row made this very page the active one.
        Assert.Same(list, home.ActActionPage)
        ' The list page's properties, as its property grid sets them.
        list.ListPageProperty.RecordLimit = 5
        list.ListPageProperty.Filters = "orders.amount > 1"
        list.ListPageProperty.OrderField = "orders.amount DESC"
        ' status unticked with a click in the fields grid.
        ClickCell(home.ActiveActionFieldsDataGridView.Rows(list.ListFields.FindIndex(Function(f) f.FieldName = "status")).Cells("Output"))
        Assert.False(list.ListFields.First(Function(f) f.FieldName = "status").Output)
        ' A computed column, through the Add Field dialog of the page's fields.
        OnShown(Of FormCustomFieldExpression)(Sub(f)
                                                  f.TextBoxFieldName.Text = "gross"
                                                  f.TextBoxExpression.Text = "orders.amount * 2"
                                                  f.ButtonOK.PerformClick()
                                              End Sub)
        home.ButtonAddActionField.PerformClick()
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders")
                ' For each row, the lazy match runs from its data-rec-id to the first amount cell,
                ' skips any tags inside, and takes the number. CDec turns it into a decimal for
                ' comparing with 80D and the others.
                Dim amounts = Regex.Matches(page, "data-rec-id=""\d+"">.*?td-amount[^>]*>(?:<[^>]+>)*([0-9.]+)", RegexOptions.Singleline).Cast(Of Match).Select(Function(m) CDec(m.Groups(1).Value)).ToList()
                Assert.Equal({80D, 70D, 60D, 50D, 40D}, amounts)
                Assert.Contains("page_no=2", page)
                ' The gross column doubles the amount, so the first row's 80 gives 160.
                Assert.Contains("160", page) ' gross of the first row
                Assert.DoesNotContain("td-status", page)
                Dim second = v.GetPage("orders?page_no=2")
                ' Page 2 holds the amounts 30 and 20.
                Assert.Contains(">30", second)
                Assert.DoesNotContain("data-rec-id=""1""", second) ' the filter leaves out amount 1
            End Sub)
    End Sub

    <Fact>
    Public Sub FormFieldControlsReachThePublishedForm()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("shop_fields", port)
        Dim folder = home.SystemConfig.SystemLocation
        Dim tables = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode)
        ' customers.email becomes an e-mail box and orders.status a select of pending and paid, as the field grids set them.
        home.DatabaseTreeView.SelectedNode = tables.First(Function(n) n.Text = "customers")
        ' Setting the field model's TextboxType to Email is what the e-mail input checked on
        ' customers/add relies on.
        Dim email = home.ActTable.ActionPages.First(Function(p) p.Type.ToLower = "add").FormFields.First(Function(f) f.FieldName = "email")
        email.TextboxType = "Email"
        home.DatabaseTreeView.SelectedNode = tables.First(Function(n) n.Text = "orders")
        Dim status = home.ActTable.ActionPages.First(Function(p) p.Type.ToLower = "add").FormFields.First(Function(f) f.FieldName = "status")
        status.FormTag = "Select"
        ' The select's options come from this JSON array, in the same order as the options checked
        ' on the published form.
        status.DataSource = "[""pending"",""paid""]"
        ' A new page needs a name: the dialog refuses an empty one.
        OnShown(Of FormAddActionPage)(Sub(f)
                                          f.ButtonOK.PerformClick()
                                          ' Close shuts the dialog that stayed open after refusing
                                          ' the empty name, so the click returns. The refusal is
                                          ' checked through Messages.
                                          f.Close()
                                      End Sub)
        home.ButtonCreateActionPage.PerformClick()
        Assert.Contains("Please Enter The New Page Name", Messages)
        ' A new add page whose fields are all taken off with Select All, clicked twice.
        OnShown(Of FormAddActionPage)(Sub(f)
                                          f.TextBoxPageName.Text = "quick"
                                          f.ComboBoxPageType.SelectedItem = "add"
                                          f.ButtonOK.PerformClick()
                                      End Sub)
        home.ButtonCreateActionPage.PerformClick()
        ' The new page's row is selected, so that the field toggle below acts on quick.
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Name = "quick")).Selected = True
        ' OnClick is protected and is invoked through reflection. Invoke dispatches virtually, so
        ' the CheckBox's own OnClick runs.
        Dim toggle = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        toggle.Invoke(home.CheckBoxToggleActionFields, {EventArgs.Empty})
        toggle.Invoke(home.CheckBoxToggleActionFields, {EventArgs.Empty})
        ' The assertion is that no field of the new page keeps AddPage set.
        Assert.DoesNotContain(home.ActActionPage.FormFields, Function(f) f.AddPage)
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Assert.Matches("<input id=""ctrl-email""[^>]*type=""email""", v.GetPage("customers/add"))
                Assert.Matches("<select id=""ctrl-status""[\s\S]*<option value=""pending""[\s\S]*<option value=""paid""[\s\S]*</select>", v.GetPage("orders/add"))
                ' With none of its fields on the page, quick's form has no status control.
                Assert.DoesNotContain("ctrl-status", v.GetPage("orders/quick"))
            End Sub)
    End Sub

    <Fact>
    Public Sub JoinedTableAddsItsColumnToTheList()
        Dim port = PublishTests.FreePort()
        ' The second order points at customer 9, which does not exist, so only a LEFT JOIN keeps
        ' it in the list.
        Dim home = PublishTests.ShopProject("shop_join", port, "INSERT INTO customers(name) VALUES ('Ada')", "INSERT INTO orders(customer_id, amount, status) VALUES (1, 12, 'new'), (9, 47, 'new')")
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "orders")
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Type.ToLower = "list")).Selected = True
        Dim list = home.ActActionPage
        ' What the Join Tables editor of the list page's property grid does: the join dialog on the page's joins.
        Dim joins = If(list.ListPageProperty.Join, New List(Of JoinTableModel))
        ' The dialog is made and shown directly, and its JoinList is written back to the page
        ' after it closes with OK.
        Using dialog As New FormJoinTableModel With {.JoinList = joins}
            OnShown(Of FormJoinTableModel)(Sub(f)
                                               f.AllTableList.SelectedItem = "customers"
                                               f.ButtonAdd.PerformClick()
                                               f.TxtJoinType.SelectedItem = "LEFT JOIN"
                                               f.TxtLeftField.SelectedItem = "orders.customer_id"
                                               f.TxtRightField.SelectedItem = "customers.id"
                                               f.Button1.PerformClick()
                                           End Sub)
            Assert.Equal(DialogResult.OK, dialog.ShowDialog())
            list.ListPageProperty.Join = dialog.JoinList
        End Using
        ' The joined column is named after its table and field, customers_name, and is added to
        ' the list's fields.
        Assert.Contains("customers_name", list.ListFields.Select(Function(f) f.FieldName))
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders")
                Assert.Matches("td-customers_name[^>]*>(<[^>]+>)*Ada", page)
                Assert.Matches("td-amount[^>]*>(<[^>]+>)*47", page) ' the order whose customer is missing stays, joined LEFT
            End Sub)
    End Sub

    <Fact>
    Public Sub DuplicatedPageIsPublishedWithItsMenuEntry()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("shop_dup", port, "INSERT INTO customers(name) VALUES ('Ada')")
        Dim folder = home.SystemConfig.SystemLocation
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "customers")
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Type.ToLower = "list")).Selected = True
        ' The page name is asked with an input box (a plain form).
        OnShown(Of Form)(Sub(f)
                             f.Controls.OfType(Of TextBox)().First().Text = "vip"
                             CType(f.AcceptButton, Button).PerformClick()
                         End Sub)
        home.ButtonDuplicateActionPage.PerformClick()
        Assert.Contains("vip", home.ActTable.ActionPages.Select(Function(p) p.Name))
        PublishTests.Publish(home)
        ' Publishing writes the duplicated page as its own view file under the table's folder.
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "app/views/partials/customers/vip.php")))
        ' The duplicate's route has to appear in the generated menu helper.
        Assert.Contains("customers/vip", IO.File.ReadAllText(IO.Path.Combine(folder, "helpers/Menu.php")))
        PublishTests.Visit("http://localhost:" & port & "/", port, Sub(v) Assert.Contains("Ada", v.GetPage("customers/vip")))
    End Sub

    <Fact>
    Public Sub AddedDashboardGetsItsPage()
        ' Only the published files are checked here and no page is requested, so the port is 0.
        Dim home = PublishTests.ShopProject("shop_dash", 0)
        Dim folder = home.SystemConfig.SystemLocation
        OnShown(Of FormManageDashboards)(Sub(f)
                                             f.TextBoxName.Text = "manager"
                                             f.ButtonOK.PerformClick()
                                         End Sub)
        home.BtnAddDashboard.PerformClick()
        Assert.Contains("manager", home.DashboardPages.Select(Function(d) d.Name))
        ' After the add, the page selector is expected to show the new dashboard.
        Assert.Equal("manager", home.PageCombobox.Text)
        PublishTests.Publish(home)
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "app/views/partials/home/manager.php")))
    End Sub

    <Fact>
    Public Sub BarChartOnHomeShowsItsData()
        Dim port = PublishTests.FreePort()
        ' Grouped on status, there are 2 pending orders and 1 paid.
        Dim home = PublishTests.ShopProject("shop_chart", port, "INSERT INTO customers(name) VALUES ('Ada')",
                                            "INSERT INTO orders(customer_id, amount, status) VALUES (1, 1, 'pending'), (1, 2, 'pending'), (1, 3, 'paid')")
        ' The page designer on Home: a double click on the palette's bar chart adds one.
        home.TabControlWholePage.SelectedIndex = 1
        home.PageCombobox.SelectedItem = home.PageCombobox.Items.Cast(Of Object).First(Function(i) i.ToString().ToLower() = "home")
        ' The bar chart is found by the start of its node's text, ignoring case.
        Dim bar = home.TreeViewComponents.Nodes("charts").Nodes.Cast(Of TreeNode).First(Function(n) n.Text.ToLower().StartsWith("bar"))
        home.TreeViewComponents.SelectedNode = bar
        DoubleClickOn(home.TreeViewComponents)
        ' Single throws unless there is exactly one chart component across all of Home's sections,
        ' so the double click must have added one and only one.
        Dim chart = home.DashboardPages.First(Function(d) d.Name.ToLower() = "home").PageSection.SelectMany(Function(sc) sc.Components).SelectMany(Function(c) c.Components).
            Select(Function(c) c.Component).OfType(Of ChartComponent)().Single()
        ' Its data set, as the chart's data set editor sets it.
        Dim data As New ChartDataset("Orders")
        data.SqlQuery = "SELECT status, COUNT(*) AS total FROM orders GROUP BY status"
        data.LabelField = "status"
        data.ValueField = "total"
        ' Adding the data set to the chart's own DataSet is what puts the query on the published
        ' page.
        chart.DataSet.Add(data)
        home.TabControlWholePage.SelectedIndex = 0
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("home")
                Assert.Contains("<canvas", page)
                ' The labels come in the order the GROUP BY query returns them, paid then pending.
                Assert.Contains("""labels"":[""paid"",""pending""]", page)
                Assert.Contains("[1,2]", page) ' one paid order, two pending
            End Sub)
    End Sub

    <Fact>
    Public Sub DesignerSearchBoxAndButtonShowOnTheListPage()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("shop_design", port)
        home.TabControlWholePage.SelectedIndex = 1
        home.PageCombobox.SelectedItem = home.PageCombobox.Items.Cast(Of Object).First(Function(i) i.ToString().ToLower() = "orders/list")
        Dim list = home.ActiveTables.First(Function(t) t.Name = "orders").ActionPages.First(Function(p) p.Type.ToLower = "list")
        ' count totals the components of one type across all of the list page's sections, and is
        ' evaluated afresh on each call.
        Dim count = Function(type As String) list.ViewComponents.SelectMany(Function(sc) sc.Components).SelectMany(Function(c) c.Components).Count(Function(c) c.CompType = type)
        ' The counts before the double clicks are kept, so the assertions below check that each
        ' click added exactly one.
        Dim searches = count("SearchField"), buttons = count("Button")
        For Each tag In {"SearchField", "Button"}
            ' Palette entries are found by their Tag, not by their shown text.
            home.TreeViewComponents.SelectedNode = home.TreeViewComponents.Nodes("pagecomponent").Nodes.Cast(Of TreeNode).First(Function(n) CStr(n.Tag) = tag)
            DoubleClickOn(home.TreeViewComponents)
        Next
        Assert.Equal(searches + 1, count("SearchField"))
        Assert.Equal(buttons + 1, count("Button"))
        home.TabControlWholePage.SelectedIndex = 0
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders")
                Assert.Equal(2, Regex.Matches(page, "class=""search-form").Count) ' the page's own search and the added one
                Assert.Equal(2, Regex.Matches(page, "data-page-link").Count) ' the add button and the added one
                Assert.DoesNotContain(">icon</template>", page) ' the added button has no icon
            End Sub)
    End Sub
    <Fact>
    Public Sub ViewPageShowsTheCustomersOrdersThroughMasterDetailWithAPickedIcon()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("shop_md", port, "INSERT INTO customers(name) VALUES ('Ada'), ('Bob')",
                                            "INSERT INTO orders(customer_id, amount, status) VALUES (1, 12, 'paid'), (2, 34, 'pending')")
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "customers")
        ' The view page, then its id field, as picked in the pages and fields grids.
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Type.ToLower = "view")).Selected = True
        Assert.Equal("view", home.ActActionPage.Type.ToLower)
        ' Picking the view page makes its id field the active view field, which is the field the
        ' master-detail relation is set on.
        Assert.Equal("id", home.ActActionViewField.FieldName)
        OnShown(Of FormMasterDetail)(Sub(f)
                                         f.TxtDetailTable.SelectedItem = "orders"
                                         f.TxtDetailTableField.SelectedItem = "customer_id"
                                         ' The orders list as the detail page, ticked in the pages grid.
                                         Dim pages = f.ActiveActionPagesDataGridView
                                         ' A click on the Include cell of the List row makes the
                                         ' orders list the detail page.
                                         ClickCell(pages.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("PageName").Value = "List").Cells("Include"))
                                         ' The link's icon, typed into the icon picker.
                                         OnShown(Of FormPickIcon)(Sub(p)
                                                                      p.TextBoxIconId.Text = "list"
                                                                      p.ButtonOK.PerformClick()
                                                                  End Sub)
                                         f.Button2.PerformClick()
                                         f.Button1.PerformClick()
                                     End Sub)
        ' This toolbar button opens the master-detail dialog for the active view field.
        home.ToolStripButton17.PerformClick()
        ' Opened again, the dialog shows the relation, and Okay keeps it.
        Dim shown = ""
        ' The second opening only records what the dialog shows, and confirms it unchanged.
        OnShown(Of FormMasterDetail)(Sub(f)
                                         shown = f.TxtDetailTable.Text
                                         f.Button1.PerformClick()
                                     End Sub)
        home.ToolStripButton17.PerformClick()
        Assert.Equal("orders", shown)
        Assert.Equal("List,View", home.ActActionViewField.ViewTagProperty.PlainTextProperties.RecordDetailRelation.ToString())
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' The captured path starts at masterdetail/ and must be followed by the picked fa
                ' fa-list icon. The dots before and after the class name match either kind of
                ' quote.
                Dim link = Regex.Match(v.GetPage("customers/view/1"), "class=""master-detail-link[^""]*""[^>]*href=""[^""]*?(masterdetail/[^""]+)""><i class=.fa fa-list.>").Groups(1).Value
                ' A failed match gives an empty group value, so this checks that the link was
                ' found.
                Assert.NotEqual("", link)
                Dim detail = v.GetPage(link)
                ' The detail page must show customer 1's order of 12 and not customer 2's order of
                ' 34.
                Assert.Contains(">12.00<", detail)
                Assert.DoesNotContain(">34.00<", detail) ' another customer's order
            End Sub)
    End Sub
    <Fact>
    Public Sub AddPageSendsItsMailThroughTheSmtpServer()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("shop_mail", port)
        ' The project's e-mail settings point at the SMTP server that tests/run.sh starts.
        With home.SystemConfig.EmailSettings
            .SMTPHost = "127.0.0.1"
            .SMTPPort = "2525"
            .SMTPUsername = "shop"
            .SMTPPassword = "secret"
            .Email = "shop@example.com"
        End With
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "orders")
        Dim add = home.ActTable.ActionPages.First(Function(p) p.Type.ToLower = "add")
        ' What the add page's Mail Action editor does.
        Dim subject = "New order " & port
        Using dialog As New FormMailSendAction With {.MailSettings = add.AddPageProperty.MailAction}
            OnShown(Of FormMailSendAction)(Sub(f)
                                               f.CheckSendMail.Checked = True
                                               f.TxtMailTitle.Text = subject
                                               f.TxtMailBody.Text = "<p>An order was placed.</p>"
                                               f.ButtonOk.PerformClick()
                                           End Sub)
            Assert.Equal(DialogResult.OK, dialog.ShowDialog())
        End Using
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v) v.PostForm("orders/add", New Dictionary(Of String, String) From {{"customer_id", "1"}, {"amount", "5"}, {"status", "new"}}))
        ' Each file in the mailbox's new folder is read, and the first one with this subject is
        ' taken. FirstOrDefault gives Nothing when none matches, which the next line catches.
        Dim mail = IO.Directory.GetFiles(IO.Path.Combine(MailBox, "new")).Select(Function(f) IO.File.ReadAllText(f)).FirstOrDefault(Function(m) m.Contains("Subject: " & subject))
        Assert.NotNull(mail)
        Assert.Contains("To: shop@example.com", mail)
        ' The body starts after the first blank line. Its base64 lines are joined by removing the
        ' line feeds, then decoded as UTF-8 before the text is searched.
        Assert.Contains("An order was placed.", Text.Encoding.UTF8.GetString(Convert.FromBase64String(mail.Substring(mail.IndexOf(vbLf & vbLf) + 2).Replace(vbLf, ""))))
    End Sub

    <Fact>
    Public Sub ReportDesignSetsAListPagesExports()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("shop_report", port, "INSERT INTO customers(name, email) VALUES ('Ada', 'ada@example.com')")
        ' The report design dialog: customers' list page picked, its report set in the grid.
        OnShown(Of FormReportDesign)(Sub(f)
                                         ' The report grid edits the ExportSetting of the page
                                         ' picked in the list, so customers/list is picked before
                                         ' the grid's object is read.
                                         f.ListBoxPages.SelectedItem = f.ListBoxPages.Items.Cast(Of String).First(Function(i) i.ToLower() = "customers/list")
                                         Dim report = CType(f.PropertyGridReport.SelectedObject, ExportSetting)
                                         report.EXCEL = False
                                         ' The email column is hidden in the report, so the print,
                                         ' CSV and PDF exports must all leave it out.
                                         report.HiddenFields.First(Function(h) h.Field = "email").Hidden = True
                                         report.PaperSize = "A5"
                                         report.ReportPageOrientation = PageOrientation.Landscape
                                         report.RemoveListSequence = True
                                         report.ReportTitle = """Customer Report""" ' a PHP expression
                                         f.ButtonOK.PerformClick()
                                     End Sub)
        home.ToolStripButtonReportDesign.PerformClick()
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("customers")
                Assert.Contains("href=""?export=csv""", page)
                Assert.DoesNotContain("href=""?export=excel""", page)
                Dim print = v.GetPage("customers?export=print")
                Assert.Contains("<title>Customer Report</title>", print)
                ' The paper size and orientation set above reach the print page's CSS.
                Assert.Contains("size: A5 landscape", print)
                Assert.Contains(">Ada<", print)
                Assert.DoesNotContain("ada@example.com", print)
                ' With RemoveListSequence set, the sequence number column is gone from the print
                ' page.
                Assert.DoesNotContain("td-sno", print)
                Assert.DoesNotContain("email", v.GetPage("customers?export=csv"))
                Dim pdf = v.GetPage("customers?export=pdf")
                ' An A5 page is 420 by 595 points, so in landscape its MediaBox is 595 wide and
                ' 420 high.
                Assert.Contains("/MediaBox [0 0 595 420]", pdf)
                Assert.Contains("(Customer Report) '", pdf)
                Assert.DoesNotContain("ada@example.com", pdf)
                Assert.Matches("\(1 +Ada +ada@example\.com", v.GetPage("customers/view/1?export=pdf")) ' the view page's export, its settings as they were
            End Sub)
    End Sub

    <Fact>
    Public Sub InlineEditOfAListCellSavesThatFieldOnly()
        Dim port = PublishTests.FreePort()
        Dim home = PublishTests.ShopProject("shop_inline", port, "INSERT INTO customers(name) VALUES ('Ada')", "INSERT INTO orders(customer_id, amount, status) VALUES (1, 12, 'new')")
        ' The site is published with its default settings, and the inline editing is checked as it
        ' comes.
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim list = v.GetPage("orders")
                ' The status cell carries the field name and the edit URL of record 1, which the
                ' editing script posts to.
                Assert.Matches("<span class=""inline-edit"" data-name=""status""[^>]*data-url=""http://localhost:\d+/orders/edit/1""", list)
                Assert.Contains("$.fn.editable", v.GetPage(Regex.Match(list, "src=""http://localhost:\d+/(assets/plugins/editable/editable.js)""").Groups(1).Value))
                ' What editable.js posts: the one field, as an ajax request.
                Using c As New Net.Http.HttpClient
                    ' The X-Requested-With header marks the posts as ajax, and the answers are
                    ' expected as JSON.
                    c.DefaultRequestHeaders.Add("X-Requested-With", "XMLHttpRequest")
                    ' Each post sends only the one field given, and .Result waits for the response
                    ' and its body.
                    Dim post = Function(field As String, value As String) c.PostAsync(v.Site & "orders/edit/1", New Net.Http.FormUrlEncodedContent(New Dictionary(Of String, String) From {{field, value}})).Result.Content.ReadAsStringAsync().Result
                    Assert.Equal("{""status"":""ok""}", post("status", "paid"))
                    ' A non-numeric amount must be refused with an error status.
                    Assert.Contains("""status"":""error""", post("amount", "lots"))
                End Using
                ' The status change was saved while amount and customer_id kept their values, so
                ' only the posted field was written.
                Assert.Equal(1, CountRows("mysql", "shop_inline", "", "SELECT COUNT(*) FROM orders WHERE status = 'paid' AND amount = 12 AND customer_id = 1"))
            End Sub)
    End Sub
End Class
