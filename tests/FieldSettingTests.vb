Imports System.Text.RegularExpressions

''' <summary>The fields of a page, set in the main window's field grid, property grids and field dialogs, as the published pages show them.</summary>
<Collection("Program")>
Public Class FieldSettingTests

    ''' <summary>A new MariaDB shop project with a customer and an order, served on a free port.</summary>
    Private Shared Function Shop(name As String, ByRef port As Integer) As FormHome
        ' Port is ByRef so the caller gets the free port the site is served on and builds its URLs
        ' from it. The inserts give customers Ada (created two days ago) and Bob, and orders 1
        ' (amount 40, paid, customer 1) and 2 (amount 20, new, customer 2). The tests below assert
        ' on these exact values and ids.
        port = PublishTests.FreePort()
        Return PublishTests.ShopProject(name, port, "INSERT INTO customers(name, email, created_at) VALUES ('Ada', 'ada@example.com', NOW() - INTERVAL 2 DAY), ('Bob', 'bob@example.com', NOW())",
                                        "INSERT INTO orders(customer_id, amount, status) VALUES (1, 40, 'paid'), (2, 20, 'new')")
    End Function

    ''' <summary>The table node, the page row and the field row picked as a user clicks them.</summary>
    Private Shared Sub PickField(home As FormHome, table As String, pageType As String, field As String)
        ' The table node is picked before the page because the page row's index is read from
        ' home.ActTable.ActionPages. Type is lower-cased before the comparison, so pageType must
        ' be passed in lower case. First throws if no table node has that text.
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = table)
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Type.ToLower = pageType)).Selected = True
        Dim grid = home.ActiveActionFieldsDataGridView
        ' First throws if no row's FieldName cell equals field, so a misspelt field name fails
        ' here rather than at publishing.
        Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("FieldName").Value) = field).Index
        grid.CurrentCell = grid.Rows(row).Cells("FieldName")
        ' Setting CurrentCell raises no click, so the protected OnCellClick is invoked through
        ' reflection with column 1 and the found row, as a mouse click would. The assertion then
        ' checks that the window took this field as its active one.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
        Assert.Equal(field, home.ActActionFieldName)
    End Sub

    <Fact>
    Public Sub DisplayStylesShowTheRecordsValues()
        Dim port As Integer
        Dim home = Shop("pb_display", port)
        ' Each style is picked in the field's property grid, which then shows that style's settings.
        PickField(home, "orders", "list", "amount")
        ' SelectedObject is typed Object, so these settings are late-bound and resolved at run
        ' time against whatever object the grid holds for the picked field. A misspelt property
        ' name only fails when the test runs.
        home.PropertyGridListTagProperty.SelectedObject.DisplayType = FieldDisplayStyle.ProgressBar
        ' A MaxValue of 80 against order 1's amount of 40 gives the width:50% bar asserted below.
        home.PropertyGridListTagProperty.SelectedObject.MaxValue = "80"
        PickField(home, "orders", "list", "customer_id")
        home.PropertyGridListTagProperty.SelectedObject.DisplayType = FieldDisplayStyle.StarRating
        ' With three stars, customer_id 1 fills one star and leaves two empty, which is the ★☆☆
        ' string checked below.
        home.PropertyGridListTagProperty.SelectedObject.NumberOfStars = "3"
        PickField(home, "orders", "list", "status")
        home.PropertyGridListTagProperty.SelectedObject.DisplayType = FieldDisplayStyle.CheckButton
        ' Order 1 is paid and so shows a checked disabled box; order 2 is new and shows an
        ' unchecked one.
        home.PropertyGridListTagProperty.SelectedObject.CheckValue = "paid"
        PickField(home, "customers", "list", "created_at")
        home.PropertyGridListTagProperty.SelectedObject.DisplayType = FieldDisplayStyle.RelativeDate
        PickField(home, "customers", "list", "name")
        ' This marker makes the name link to the customers list searched by the field's value, so
        ' Ada's row links to customers/index?search=Ada.
        home.PropertyGridListTagProperty.SelectedObject.PageLink = "--CurrentFieldValueSearch--"
        PickField(home, "customers", "view", "name")
        ' This is set on the view page's property grid, not the list's. The view then renders name
        ' as an img whose src is the site URL followed by the value.
        home.PropertyGridViewTagProperty.SelectedObject.DisplayType = FieldDisplayStyle.Image
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim orders = v.GetPage("orders")
                Assert.Contains("style=""width:50%"">40.00</div>", orders) ' 40 of 80
                Assert.Contains("&#9733;&#9734;&#9734;</span>", orders) ' customer 1 of 3 stars
                Assert.Matches("(?s)data-rec-id=""1"">.*?<input type=""checkbox"" disabled checked>", orders)
                Assert.Matches("(?s)data-rec-id=""2"">.*?<input type=""checkbox"" disabled >", orders)
                Dim customers = v.GetPage("customers")
                Assert.Matches(">[12] days? ago</span>", customers) ' two days, whatever the servers' time zones
                Assert.Contains("href=""http://localhost:" & port & "/customers/index?search=Ada"">", customers)
                ' No display style is set on email in this test; this checks the mailto link the
                ' list gives it anyway.
                Assert.Contains("href=""mailto:ada@example.com"">", customers)
                Assert.Contains("<img class=""img-thumbnail"" src=""http://localhost:" & port & "/Ada""", v.GetPage("customers/view/1"))
                Assert.Contains("style=""width:40%"">40.00</div>", v.GetPage("orders/view/1")) ' the list's style is the view's too, of its own 100
            End Sub)
    End Sub

    <Fact>
    Public Sub FooterShowsTheSumAndAverage()
        Dim port As Integer
        Dim home = Shop("pb_footer", port)
        ' The footer expression's editor in the field's property grid: a sum of amount, an average of customer_id.
        For Each pick In {New With {.Field = "amount", .Index = 1}, New With {.Field = "customer_id", .Index = 2}}
            PickField(home, "orders", "list", pick.Field)
            Dim index = pick.Index
            ' The dialog handler is registered before the editor is opened by EditInGrid on the
            ' next line. Every dialog in these tests is handled in this order.
            OnShown(Of FormFooterExpression)(Sub(f)
                                                 f.ComboBox1.SelectedIndex = index
                                                 f.Button1.PerformClick()
                                             End Sub)
            EditInGrid(home.PropertyGridListTagProperty, "FieldFooterExpression")
        Next
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' Singleline lets the dot cross line breaks. The greedy .* then spans from the
                ' first <tfoot> to the last </tfoot>.
                Dim footer = Regex.Match(v.GetPage("orders"), "<tfoot>.*</tfoot>", RegexOptions.Singleline).Value
                ' 40 + 20 = 60 over the two orders.
                Assert.Contains("Total Amount = 60", footer)
                ' (1 + 2) / 2 = 1.5 over the two orders' customer ids.
                Assert.Contains("Avg Customer Id = 1.5", footer)
            End Sub)
    End Sub

    <Fact>
    Public Sub OptionListsFromATableAndFromSqlShowOnTheAddPage()
        Dim port As Integer
        Dim home = Shop("pb_options", port)
        ' customer_id becomes a select of the customers' names, looked up in the customers table.
        PickField(home, "orders", "add", "customer_id")
        ' The field is switched to a select before its data source is edited, so the options below
        ' belong to a select control.
        home.RadioButtonSelectField.PerformClick()
        OnShown(Of FormFieldDatasource)(Sub(f)
                                            f.RadioButton2.Checked = True
                                            f.TableListComboBox.SelectedItem = "customers"
                                            f.TableFieldListCombox.SelectedItem = "id"
                                            ' Value column id and label column name produce option
                                            ' 1 labelled Ada and option 2 labelled Bob.
                                            f.TableFieldLabelListCombox.SelectedItem = "name"
                                            f.Button1.PerformClick()
                                        End Sub)
        EditInGrid(home.PropertyGridFormTextbox, "OptionListDataSource")
        ' status becomes radio buttons of the orders' statuses, written in the SQL editor.
        PickField(home, "orders", "add", "status")
        home.RadioButtonRadioField.PerformClick()
        OnShown(Of FormFieldDatasource)(Sub(f)
                                            f.RadioButton3.Checked = True
                                            ' The query must name its columns value and label.
                                            ' UPPER turns the labels into PAID and NEW, while the
                                            ' submitted values stay lower case, as the two
                                            ' assertions expect.
                                            f.FormSqlEditor1.sqleditor_fctb.Text = "SELECT DISTINCT status AS value, UPPER(status) AS label FROM orders"
                                            f.Button1.PerformClick()
                                        End Sub)
        EditInGrid(home.PropertyGridFormTextbox, "OptionListDataSource")
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders/add")
                ' [\s\S]* crosses line breaks without a regex option. The final lazy *? stops at
                ' the first </select> after Bob.
                Assert.Matches("<select id=""ctrl-customer_id""[^>]*>[\s\S]*<option value=""1""[^>]*>Ada</option>[\s\S]*<option value=""2""[^>]*>Bob</option>[\s\S]*?</select>", page)
                Assert.Matches("name=""status"" value=""paid""[^>]*>\s*<label[^>]*>\s*PAID</label>", page)
                Assert.Matches("name=""status"" value=""new""[^>]*>\s*<label[^>]*>\s*NEW</label>", page)
            End Sub)
    End Sub

    <Fact>
    Public Sub ListColumnsFollowTheMovedAndToggledFields()
        Dim port As Integer
        Dim home = Shop("pb_move", port)
        PickField(home, "orders", "list", "status")
        ' Select All, clicked twice, takes every field off the list; three are ticked again in the Output column.
        Dim toggle = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        toggle.Invoke(home.CheckBoxToggleActionFields, {EventArgs.Empty})
        toggle.Invoke(home.CheckBoxToggleActionFields, {EventArgs.Empty})
        ' After the two clicks, no field of the list page may be output, so the columns published
        ' below come only from the ticks that follow.
        Assert.DoesNotContain(home.ActActionPage.ListFields, Function(f) f.Output)
        For Each row As DataGridViewRow In home.ActiveActionFieldsDataGridView.Rows
            ' Every row but id is ticked, so the list shows three field columns: customer_id,
            ' amount and status, in grid order.
            If CStr(row.Cells("FieldName").Value) <> "id" Then row.Cells("Output").Value = True
        Next
        ' status moves up above amount, then customer_id down below status.
        PickField(home, "orders", "list", "status")
        ' The starting order id, customer_id, amount, status becomes id, customer_id, status,
        ' amount.
        home.ToolStripButtonMoveActionFieldUp.PerformClick()
        PickField(home, "orders", "list", "customer_id")
        ' customer_id moves below status, giving id, status, customer_id, amount; id is not
        ' output, hence the three labels asserted below.
        home.ToolStripButtonMoveActionFieldDown.PerformClick()
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim head = Regex.Match(v.GetPage("orders"), "<thead.*?</thead>", RegexOptions.Singleline).Value
                ' The pattern requires the space before the closing > of each th, so only the
                ' field column headers match. Trim drops the whitespace around each label.
                Dim labels = Regex.Matches(head, "<th data-field=""\w+"" >\s*([^<]+)</th>").Cast(Of Match).Select(Function(m) m.Groups(1).Value.Trim()).ToList() ' the field columns
                Assert.Equal({"Status", "Customer Id", "Amount"}, labels)
            End Sub)
    End Sub

    <Fact>
    Public Sub ComputedFieldsAreEditedAndDeleted()
        Dim port As Integer
        Dim home = Shop("pb_computed", port)
        PickField(home, "orders", "list", "amount")
        For Each added In {"gross|orders.amount * 2", "tax|orders.amount / 10"}
            ' Each entry is "name|expression", split on the pipe into the dialog's two text boxes.
            Dim parts = added.Split("|"c)
            OnShown(Of FormCustomFieldExpression)(Sub(f)
                                                      f.TextBoxFieldName.Text = parts(0)
                                                      f.TextBoxExpression.Text = parts(1)
                                                      f.ButtonOK.PerformClick()
                                                  End Sub)
            ' This click opens the dialog handled above, which adds the computed field to the list
            ' page.
            home.ButtonAddActionField.PerformClick()
        Next
        ' gross is edited into net, and tax deleted.
        PickField(home, "orders", "list", "gross")
        ' The Edit button must be enabled for the picked computed field before it is clicked.
        Assert.True(home.ButtonEditActionField.Enabled)
        OnShown(Of FormCustomFieldExpression)(Sub(f)
                                                  f.TextBoxFieldName.Text = "net"
                                                  f.TextBoxExpression.Text = "orders.amount * 3"
                                                  f.ButtonOK.PerformClick()
                                              End Sub)
        home.ButtonEditActionField.PerformClick()
        PickField(home, "orders", "list", "tax")
        home.ButtonDeleteActionField.PerformClick()
        ' The renamed field keeps gross's place after the table's own columns, and tax is gone.
        Assert.Equal({"id", "customer_id", "amount", "status", "net"}, home.ActiveActionFieldsDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("FieldName").Value)))
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("orders")
                ' Order 1's amount of 40 times 3 gives 120.00. (<[^>]+>)* skips any tags wrapping
                ' the value. Without (?s), the record id and the net cell must be on one line of
                ' the HTML.
                Assert.Matches("data-rec-id=""1"">.*?td-net[^>]*>(<[^>]+>)*120\.00<", page)
                ' Neither the old name nor the deleted field may leave a column behind.
                Assert.DoesNotContain("td-gross", page)
                Assert.DoesNotContain("td-tax", page)
            End Sub)
    End Sub

    <Fact>
    Public Sub InputControlsOfTheAddFormsSaveTheirValues()
        Dim port As Integer
        Dim home = Shop("pb_inputs", port)
        ' Each control is picked with the input type buttons beside the field grid, its settings in the grid under them.
        PickField(home, "customers", "add", "name")
        home.RadioButtonTextareaField.PerformClick()
        PickField(home, "customers", "add", "email")
        home.RadioButtonFileField.PerformClick()
        home.PropertyGridFormTextbox.SelectedObject.AllowedFileExtentions = "png"
        PickField(home, "customers", "add", "created_at")
        home.PropertyGridFormTextbox.SelectedObject.TextboxType = "Date"
        PickField(home, "orders", "add", "customer_id")
        ' With no control, customer_id is left off the add form, as asserted below. The default
        ' value of 2 then fills it when the form is saved.
        home.RadioButtonNoneField.PerformClick()
        home.PropertyGridFormTextbox.SelectedObject.DefaultValue = "2"
        PickField(home, "orders", "add", "amount")
        home.PropertyGridFormTextbox.SelectedObject.TextboxType = "Range"
        PickField(home, "orders", "add", "status")
        home.RadioButtonCheckboxField.PerformClick()
        home.PropertyGridFormTextbox.SelectedObject.OptionValue = "paid"
        PublishTests.Publish(home)
        Dim site = "http://localhost:" & port & "/"
        PublishTests.Visit(site, port,
            Sub(v)
                Dim customers = v.GetPage("customers/add")
                Assert.Matches("<textarea id=""ctrl-name""", customers)
                Assert.Matches("<input id=""ctrl-email"" class=""form-control-file[^>]*type=""file""", customers)
                Assert.Matches("<input id=""ctrl-created_at"" class=""form-control datepicker""", customers)
                Dim orders = v.GetPage("orders/add")
                Assert.DoesNotContain("ctrl-customer_id", orders)
                Assert.Matches("<input id=""ctrl-amount"" class=""custom-range"" type=""range""", orders)
                Assert.Matches("<input id=""ctrl-status"" class=""form-check-input"" type=""checkbox"" name=""status"" value=""paid""", orders)
                ' The form is posted without customer_id; the row counted after Visit has
                ' customer_id 2, which comes from the default value.
                v.PostForm("orders/add", New Dictionary(Of String, String) From {{"amount", "5"}, {"status", "paid"}})
                ' A file is sent with the form, as the browser sends it.
                Using client As New Net.Http.HttpClient(New Net.Http.HttpClientHandler With {.CookieContainer = New Net.CookieContainer})
                    ' The client's CookieContainer sends the GET's cookies back with the POST,
                    ' together with the csrf_token read from the form.
                    Dim token = Regex.Match(client.GetStringAsync(site & "customers/add").Result, "name=""csrf_token"" value=""([^""]+)""").Groups(1).Value
                    ' The file goes in the part named email under the file name card.png. The
                    ' check after Visit expects the stored email to end in .png.
                    Dim form As New Net.Http.MultipartFormDataContent From {{New Net.Http.StringContent(token), "csrf_token"}, {New Net.Http.StringContent("Zed"), "name"},
                                                                             {New Net.Http.StringContent("2026-01-02"), "created_at"}, {New Net.Http.ByteArrayContent({1, 2, 3}), "email", "card.png"}}
                    Assert.True(client.PostAsync(site & "customers/add", form).Result.IsSuccessStatusCode)
                End Using
            End Sub)
        ' These counts are read from the database directly, after Visit has returned.
        Assert.Equal(1, CountRows("mysql", "pb_inputs", "", "SELECT COUNT(*) FROM orders WHERE customer_id = 2 AND amount = 5 AND status = 'paid'"))
        Assert.Equal(1, CountRows("mysql", "pb_inputs", "", "SELECT COUNT(*) FROM customers WHERE name = 'Zed' AND email LIKE '%.png' AND DATE(created_at) = '2026-01-02'"))
    End Sub

End Class
