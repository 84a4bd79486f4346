Imports System.Text.RegularExpressions

''' <summary>The page designer: components from its palette, set in its property grid and moved in its tree, as the published pages show them.</summary>
<Collection("Program")>
Public Class DesignerTests

    ''' <summary>
    ''' Reflection flags that reach the protected OnDragDrop of Control, which Drop calls directly
    ''' on the page tree.
    ''' </summary>
    Private Const Hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>A MariaDB shop project served on the port, with the designer open on a page.</summary>
    Private Shared Function DesignShop(db As String, port As Integer, page As String, ParamArray rows() As String) As FormHome
        ' The extra SQL rows go into the shop project's MariaDB database before the designer is
        ' opened on it.
        Dim home = PublishTests.ShopProject(db, port, rows)
        ' Tab index 1 is the designer tab; each test switches back to index 0 before publishing.
        home.TabControlWholePage.SelectedIndex = 1
        ' Each combo item is compared by its lower-cased text, so the page argument must be given
        ' in lower case (for example "home" or "orders/list"); First throws if no page matches.
        home.PageCombobox.SelectedItem = home.PageCombobox.Items.Cast(Of Object).First(Function(i) i.ToString().ToLower() = page)
        Return home
    End Function

    Private Shared Function Palette(home As FormHome, category As String, tag As String) As TreeNode
        ' The category is looked up by node key. An item matches on its visible text or on a
        ' string Tag, so a palette entry can be found by either label.
        Return home.TreeViewComponents.Nodes(category).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = tag OrElse TypeOf n.Tag Is String AndAlso CStr(n.Tag) = tag)
    End Function

    Private Shared Sub DoubleClickPalette(home As FormHome, node As TreeNode)
        ' The node is selected first so that the double click, which is sent to the whole tree
        ' control, has this palette item to act on.
        home.TreeViewComponents.SelectedNode = node
        DoubleClickOn(home.TreeViewComponents)
    End Sub

    ''' <summary>A palette item dropped on a node of the page tree, as the tree's DragDrop receives it.</summary>
    Private Shared Sub Drop(home As FormHome, item As TreeNode, target As TreeNode)
        Dim tree = home.TreeViewPageComponents
        ' The drop point is 2 pixels in from the target's left edge and halfway down its row. It
        ' is converted to screen coordinates because DragEventArgs carries X and Y in screen
        ' terms.
        Dim p = tree.PointToScreen(New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + target.Bounds.Height \ 2))
        ' The palette TreeNode travels inside a DataObject with no key state and Move as both
        ' allowed and chosen effect, just as a real drag would deliver it.
        GetType(Control).GetMethod("OnDragDrop", Hidden).Invoke(tree, {New DragEventArgs(New DataObject(item), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move)})
    End Sub

    ''' <summary>Selects the page tree's node of that text (the last one when several have it); the property grid shows its component.</summary>
    Private Shared Function SelectNode(home As FormHome, text As String) As TreeNode
        ' The recursive walk flattens the tree depth first, parents before children. Last
        ' therefore picks the match that comes latest in that order, often a deeper or later
        ' duplicate.
        Dim all As New List(Of TreeNode)
        Dim walk As Action(Of TreeNodeCollection) = Nothing
        walk = Sub(ns)
                   For Each n As TreeNode In ns
                       all.Add(n)
                       walk(n.Nodes)
                   Next
               End Sub
        walk(home.TreeViewPageComponents.Nodes)
        ' Last throws when no node has this text, so a misspelt name fails the test here.
        home.TreeViewPageComponents.SelectedNode = all.Last(Function(n) n.Text = text)
        Return home.TreeViewPageComponents.SelectedNode
    End Function

    Private Shared Function GridEntry(grid As PropertyGrid, name As String) As GridItem
        ' The search climbs from the current selection to the root item, so the grid must already
        ' show a component (SelectNode does this).
        Dim root = grid.SelectedGridItem
        While root.Parent IsNot Nothing : root = root.Parent : End While
        ' Only one level of categories is unpacked. Properties are matched by their
        ' PropertyDescriptor name, not their display label.
        Return root.GridItems.Cast(Of GridItem).SelectMany(Function(c) If(c.GridItemType = GridItemType.Category, c.GridItems.Cast(Of GridItem), {c})).
            First(Function(i) i.PropertyDescriptor.Name = name)
    End Function

    ''' <summary>A value typed into the property grid.</summary>
    Private Shared Sub SetInGrid(grid As PropertyGrid, name As String, value As Object)
        Dim item = GridEntry(grid, name)
        ' SetValue is found on the runtime type of the grid entry and invoked with the value and
        ' Nothing, as the grid does for a typed edit.
        item.GetType().GetMethod("SetValue").Invoke(item, {value, Nothing})
    End Sub

    ''' <summary>An item of the page tree's context menu, opened on the selected node.</summary>
    Private Shared Sub ContextMenuClick(home As FormHome, item As ToolStripMenuItem)
        ' The menu is shown at (5, 5) inside the tree so that its items update their enabled state
        ' for the selected node. A disabled item fails with its own text as the message.
        home.PageDesignContextMenu.Show(home.TreeViewPageComponents, New Drawing.Point(5, 5))
        Assert.True(item.Enabled, item.Text)
        item.PerformClick()
        home.PageDesignContextMenu.Close()
    End Sub

    <Fact>
    Public Sub PropertyGridAndContextMenuEditsReachThePage()
        Dim port = PublishTests.FreePort()
        Dim home = DesignShop("pc_edit", port, "home")
        DoubleClickPalette(home, Palette(home, "customview", "CustomView"))
        SelectNode(home, "CustomView")
        SetInGrid(home.PageComponentPropertyGrid, "CustomCode", "<p>Alpha</p>")
        ' Adding the custom view brings a "col-md-6" column node; its width is changed next.
        Dim column = SelectNode(home, "col-md-6")
        SetInGrid(home.PageComponentPropertyGrid, "ColumnWidth", "col-md-4")
        ' Setting ColumnWidth also renames the tree node, which is why the column is looked up as
        ' "col-md-4" from here on.
        Assert.Equal("col-md-4", column.Text)
        ' Copy and paste: the copy goes before the original; it becomes Beta, then moves down below Alpha.
        SelectNode(home, "CustomView")
        ContextMenuClick(home, home.MenuCopyComponent)
        ContextMenuClick(home, home.MenuPasteComponent)
        ' After the paste, the column's first child is the copy, since it lands before the
        ' original.
        home.TreeViewPageComponents.SelectedNode = SelectNode(home, "col-md-4").Nodes(0)
        SetInGrid(home.PageComponentPropertyGrid, "CustomCode", "<p>Beta</p>")
        ' Moving Beta down puts it after Alpha; the published page must show Alpha then Beta
        ' inside the col-md-4 block.
        ContextMenuClick(home, home.MenuMoveDownComponent)
        ' The page's own header goes.
        SelectNode(home, "Header")
        home.ButtonDeletePageComponent.PerformClick()
        ' With rows added, the first row dragged onto the last one stands in the page where the tree shows it.
        DoubleClickPalette(home, Palette(home, "layout", "Row"))
        DoubleClickPalette(home, Palette(home, "layout", "Row"))
        ' Nodes is the tree's live collection, so after the drop it already holds the new
        ' top-level order.
        Dim rows = home.TreeViewPageComponents.Nodes
        Drop(home, rows(0), rows(rows.Count - 1))
        ' The top-level node tags, in tree order, must equal the page's PageSection sequence
        ' element by element.
        Assert.Equal(rows.Cast(Of TreeNode).Select(Function(n) n.Tag), home.DashboardPages.First(Function(d) d.Name.ToLower = "home").PageSection)
        home.TabControlWholePage.SelectedIndex = 0
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("home")
                ' \s* lets whitespace between the column div and its first child vary, while the
                ' two custom views must sit side by side in this order.
                Assert.Matches("<div class=""col-md-4 comp-grid"">\s*<div class=""""><p>Alpha</p></div><div class=""""><p>Beta</p></div>", page)
                Assert.DoesNotContain("text=""Dashboard""", page)
            End Sub)
    End Sub

    <Fact>
    Public Sub PieAndLineChartsGetTheirDataThroughTheChartDialogs()
        Dim port = PublishTests.FreePort()
        Dim home = DesignShop("pc_charts", port, "home", "INSERT INTO customers(name) VALUES ('Ada')",
                              "INSERT INTO orders(customer_id, amount, status) VALUES (1, 1, 'pending'), (1, 2, 'pending'), (1, 4, 'paid')")
        ' Each pair is a palette label and the query for its data set.
        Dim charts = {({"Pie Chart", "SELECT status, COUNT(*) AS count FROM orders GROUP BY status"}),
                      ({"Line Chart", "SELECT status, SUM(amount) AS sum_amount FROM orders GROUP BY status"})}
        ' Orders data: pending amounts 1 and 2, paid amount 4. The pie counts give paid 1, pending
        ' 2, and the line sums give paid 4, pending 1+2=3, as asserted below.
        For Each c In charts
            DoubleClickPalette(home, Palette(home, "charts", c(0)))
            ' The chart's data sets in their dialog; a data set's query in the query editor.
            SelectNode(home, "New Chart " & (FormHome.ChartNum - 1))
            ' The dialog handlers are registered before EditInGrid opens the editors. The chart
            ' dialog adds a data set, then edits its SqlQuery in the query editor, and its OK is
            ' pressed only after that nested dialog has run.
            OnShown(Of FormConfigureChart)(Sub(f)
                                               f.ButtonAddDataset.PerformClick()
                                               OnShown(Of FormQueryEditor)(Sub(q)
                                                                               q.FormSqlEditor1.sqleditor_fctb.Text = c(1)
                                                                               q.Button2.PerformClick()
                                                                           End Sub)
                                               EditInGrid(f.PropertyGridDataset, "SqlQuery")
                                               f.ButtonOK.PerformClick()
                                           End Sub)
            EditInGrid(home.PageComponentPropertyGrid, "DataSet")
        Next
        home.TabControlWholePage.SelectedIndex = 0
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("home")
                ' The lazy [\s\S]*? ties each data block to the nearest following chart type, so
                ' pie and line data cannot be swapped.
                Assert.Matches("""labels"":\[""paid"",""pending""\],""datasets"":\[\[1,2\]\]};[\s\S]*?type: 'pie'", page)
                Assert.Matches("""labels"":\[""paid"",""pending""\],""datasets"":\[\[4,3\]\]};[\s\S]*?type: 'line'", page)
            End Sub)
    End Sub

    <Fact>
    Public Sub RemovedDashboardAndSubPageAreNotPublished()
        Dim port = PublishTests.FreePort()
        Dim home = DesignShop("pc_remove", port, "home", "INSERT INTO customers(name) VALUES ('Ada')")
        Dim folder = home.SystemConfig.SystemLocation
        ' The handler names the new dashboard "manager" before BtnAddDashboard opens the dialog.
        OnShown(Of FormManageDashboards)(Sub(f)
                                             f.TextBoxName.Text = "manager"
                                             f.ButtonOK.PerformClick()
                                         End Sub)
        home.BtnAddDashboard.PerformClick()
        ' The combo items are compared as strings here, so the new page appears under the exact
        ' name typed.
        home.PageCombobox.SelectedItem = "manager"
        home.BtnRemoveDashboard.PerformClick()
        ' Removal asks for confirmation; the question's text is looked for among the recorded
        ' Messages.
        Assert.Contains("Are you sure you want to remove this page", Messages)
        Assert.DoesNotContain("manager", home.DashboardPages.Select(Function(d) d.Name))
        Assert.DoesNotContain("manager", home.PageCombobox.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        ' A duplicated page is a sub-view page: it can be removed (its menu entries stay, as the code says).
        home.TabControlWholePage.SelectedIndex = 0
        ' The customers table is the source that the action page is duplicated from.
        home.DatabaseTreeView.SelectedNode = home.DatabaseTreeView.Nodes("tables").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "customers")
        ' The duplicate dialog is matched only as a plain Form: its first TextBox takes the new
        ' name "vip" and its AcceptButton confirms.
        OnShown(Of Form)(Sub(f)
                             f.Controls.OfType(Of TextBox)().First().Text = "vip"
                             CType(f.AcceptButton, Button).PerformClick()
                         End Sub)
        home.ButtonDuplicateActionPage.PerformClick()
        ' The grid row is chosen by the position of "vip" in ActionPages, so the grid rows are
        ' taken to follow that list's order. FindIndex gives -1 when the page is missing, and Rows
        ' then throws.
        home.DataGridViewActionPages.Rows(home.ActTable.ActionPages.FindIndex(Function(p) p.Name = "vip")).Selected = True
        Assert.True(home.ButtonRemoveDataView.Enabled)
        home.ButtonRemoveDataView.PerformClick()
        PublishTests.Publish(home)
        ' Neither removed page may leave its partial view in the published folder.
        Assert.False(IO.File.Exists(IO.Path.Combine(folder, "app/views/partials/home/manager.php")))
        Assert.False(IO.File.Exists(IO.Path.Combine(folder, "app/views/partials/customers/vip.php")))
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Using c As New Net.Http.HttpClient
                    ' The removed sub-view page must also answer 404 from the live site.
                    Assert.Equal(Net.HttpStatusCode.NotFound, c.GetAsync(v.Site & "customers/vip").Result.StatusCode)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub FilterComponentsFilterTheListPage()
        Dim port = PublishTests.FreePort()
        ' Orders: 1 is Ada, 12, paid, Jan 5; 2 is Bob, 34, pending, Feb 7; 3 is Bob, 56, shipped,
        ' Mar 9. The filter queries below select from these.
        Dim home = DesignShop("pc_filters", port, "orders/list", "ALTER TABLE orders ADD placed_on DATE", "INSERT INTO customers(name) VALUES ('Ada'), ('Bob')",
                              "INSERT INTO orders(customer_id, amount, status, placed_on) VALUES (1, 12, 'paid', '2026-01-05'), (2, 34, 'pending', '2026-02-07'), (2, 56, 'shipped', '2026-03-09')")
        ' Each filter with its field and data source as typed in the property grid.
        Dim filters = {({"Select Field", "Select Field", "status", "SELECT DISTINCT status AS value, status AS label FROM orders"}),
                       ({"Multi Choice Field", "Checkbox List", "customer_id", "SELECT id AS value, name AS label FROM customers"}),
                       ({"Single Choice Field", "RadioButton List", "customer_id", "[""1:Ada"",""2:Bob""]"}),
                       ({"Drop Down Menu", "DropDown Menu", "status", "[""paid"",""shipped""]"}),
                       ({"Nav Menu", "Nav Menu", "status", "[""paid"",""shipped""]"}),
                       ({"Range Field", "Range Field", "amount", ""}),
                       ({"Date Field", "Date Field", "placed_on", ""})}
        ' The first filter is dropped onto the first top-level node and the rest are added by
        ' double click. Each entry holds the palette label, the tree node text, the field and an
        ' optional data source.
        Drop(home, Palette(home, "pagecomponent", filters(0)(0)), home.TreeViewPageComponents.Nodes(0))
        For Each f In filters.Skip(1)
            DoubleClickPalette(home, Palette(home, "pagecomponent", f(0)))
        Next
        For Each f In filters
            SelectNode(home, f(1))
            SetInGrid(home.PageComponentPropertyGrid, "FieldName", f(2))
            ' Range and date filters have an empty data source, so nothing is typed for them.
            If f(3) <> "" Then SetInGrid(home.PageComponentPropertyGrid, "Datasource", f(3))
        Next
        home.TabControlWholePage.SelectedIndex = 0
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                ' Collects the record ids of the list's table rows, in page order.
                Dim ids = Function(path As String) Regex.Matches(v.GetPage(path), "<tr data-rec-id=""(\d+)""").Cast(Of Match).Select(Function(m) CInt(m.Groups(1).Value)).ToArray()
                Dim page = v.GetPage("orders")
                Assert.Matches("<select [^>]*name=""status""[\s\S]*?<option value=""pending"" >pending</option>", page)
                Assert.Matches("type=""checkbox""[^>]*name=""customer_id\[\]"" value=""2""", page)
                Assert.Matches("type=""radio""[^>]*name=""customer_id"" value=""1"" ><label[^>]*> Ada", page)
                Assert.Contains("class=""dropdown-item "" href=""?status=shipped""", page)
                Assert.Contains("class=""nav-link "" href=""?status=paid""", page)
                Assert.Matches("class=""range-slider[^>]*name=""amount""", page)
                Assert.Matches("class=""form-control date-filter"" name=""placed_on""", page)
                Assert.Equal({1, 2, 3}, ids("orders"))
                ' status=paid keeps only order 1.
                Assert.Equal({1}, ids("orders?status=paid"))
                ' customer_id[]=2 is the checkbox list's array form and keeps Bob's orders 2 and
                ' 3.
                Assert.Equal({2, 3}, ids("orders?customer_id[]=2"))
                ' The range "20;60" keeps amounts 34 and 56 and drops 12, leaving orders 2 and 3.
                Assert.Equal({2, 3}, ids("orders?amount=20;60"))
                ' Only order 2 was placed on that date.
                Assert.Equal({2}, ids("orders?placed_on=2026-02-07"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ContainersContentMenusAndSubPageShowOnHome()
        Dim port = PublishTests.FreePort()
        Dim home = DesignShop("pc_home", port, "home", "INSERT INTO customers(name) VALUES ('Ada'), ('Bob')",
                              "INSERT INTO orders(customer_id, amount, status) VALUES (1, 12, 'paid'), (2, 34, 'pending')")
        ' Containers by double click; a custom HTML dragged into the first tab, the rest dragged onto the row.
        For Each tag In {"TabPage", "Accordion", "FormWizard", "Modal", "Header"}
            DoubleClickPalette(home, Palette(home, "customview", tag))
        Next
        ' Dropping a palette item on a tab node puts the component inside that tab.
        Drop(home, Palette(home, "customview", "CustomView"), SelectNode(home, "Tab 1"))
        Drop(home, Palette(home, "layout", "Row"), SelectNode(home, "Tab 2"))
        ' SelectNode returns the last "Row" in depth-first order; the custom view goes into that
        ' row's first child.
        Drop(home, Palette(home, "customview", "CustomView"), SelectNode(home, "Row").Nodes(0))
        ' The first top-level node takes the record count, both menus and the embedded orders page
        ' below.
        Dim row = home.TreeViewPageComponents.Nodes(0)
        Drop(home, Palette(home, "recordcounts", "customers"), row)
        Drop(home, Palette(home, "menu", "Menu"), row)
        Drop(home, Palette(home, "menu", "DynamicMenu"), row)
        ' The orders page's first child under the "pages" category is the sub-page dropped onto
        ' the row.
        Drop(home, home.TreeViewComponents.Nodes("pages").Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "orders").Nodes(0), row)
        ' Their settings in the property grid and its editors.
        home.TreeViewPageComponents.SelectedNode = SelectNode(home, "Tab 1").Nodes(0)
        SetInGrid(home.PageComponentPropertyGrid, "CustomCode", "<p>Inside the first tab</p>")
        SelectNode(home, "Header")
        SetInGrid(home.PageComponentPropertyGrid, "Text", "Our shop")
        SelectNode(home, "Static Menu")
        ' The item editor's handler adds one entry linking "orders" with the label "All orders"
        ' before MenuItems is edited.
        OnShown(Of FormEditMenuItems)(Sub(f)
                                          f.ButtonAddItem.PerformClick()
                                          f.TxtPath.Text = "orders"
                                          f.Txtlabel.Text = "All orders"
                                          f.ButtonOk.PerformClick()
                                      End Sub)
        EditInGrid(home.PageComponentPropertyGrid, "MenuItems")
        SelectNode(home, "Dynamic Menu")
        ' The dynamic menu's query yields one link per status with its order count, here paid 1
        ' and pending 1.
        OnShown(Of FormMenuDatasource)(Sub(f)
                                           f.sqleditor_fctb.Text = "SELECT status, COUNT(*) AS num FROM orders GROUP BY status"
                                           f.ButtonOk.PerformClick()
                                       End Sub)
        EditInGrid(home.PageComponentPropertyGrid, "Datasource")
        home.TabControlWholePage.SelectedIndex = 0
        PublishTests.Publish(home)
        PublishTests.Visit("http://localhost:" & port & "/", port,
            Sub(v)
                Dim page = v.GetPage("home")
                Assert.Matches("id=""TabPage-\d+-Page1""[^>]*><div class=""""><p>Inside the first tab</p>", page)
                Assert.Matches("id=""TabPage-\d+-Page2""[^>]*><section[\s\S]*?<div class=""col-sm-12 comp-grid"">\s*<div class=""""><div class=""custom-component"">", page)
                Assert.Contains("id=""accordion-", page)
                Assert.Contains("class=""page-wizard", page)
                Assert.Contains("class=""modal fade""", page)
                Assert.Contains("text=""Our shop""", page)
                ' Two customers were inserted, so the record count shows 2.
                Assert.Matches("record-count[\s\S]*?Customers</div>\s*<div class=""h4 mb-0"">2</div>", page)
                Assert.Matches("href=""[^""]*/orders""> All orders</a>", page)
                ' The paid link carries its count of 1 in a badge span.
                Assert.Matches("href=""[^""]*/orders/list/orders.status/paid\?[^""]*""> paid <span[^>]*>1</span>", page)
                Assert.Contains("class=""page-include", page)
                Assert.Contains(">34.00</span>", page) ' an order row of the embedded orders list
                ' The dynamic menu's link lists the paid orders (as the site's rewrite hands it to index.php).
                Dim paid = v.GetPage("index.php?url=orders/list/orders.status/paid")
                Assert.Contains(">12.00</span>", paid)
                Assert.DoesNotContain(">34.00</span>", paid)
            End Sub)
    End Sub

End Class
