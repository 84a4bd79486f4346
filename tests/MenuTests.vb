Imports System.Text.RegularExpressions

''' <summary>The project menus, made in the menu configuration dialog, as the published site shows them.</summary>
<Collection("Program")>
Public Class MenuTests

    ''' <summary>A new shop project whose site the program serves on the port, with the menu dialog answered by act.</summary>
    Private Shared Function MenuProject(database As String, port As Integer, act As Action(Of FormMenuConfiguration)) As FormHome
        ' The shop project has to exist before the toolbar button is clicked, and the handler is
        ' registered before that click so that it is in place when the menu dialog appears.
        Dim home = PublishTests.ShopProject(database, port)
        ' Button1 is clicked only after act returns, so every edit act makes is already in the
        ' dialog when it is closed.
        OnShown(Of FormMenuConfiguration)(Sub(f)
                                              act(f)
                                              f.Button1.PerformClick()
                                          End Sub)
        ' This toolbar button opens the menu configuration dialog that the handler above answers.
        home.ToolStripButton10.PerformClick()
        Return home
    End Function

    ''' <summary>A node of the dialog's tree (a menu bar, or an item of one), selected as a click selects it.</summary>
    Private Shared Function Pick(nodes As TreeNodeCollection, text As String) As TreeNode
        ' Only the direct children of the given collection are searched, and First throws if no
        ' node has that exact text, so a misnamed item fails the test here.
        Dim node = nodes.Cast(Of TreeNode).First(Function(n) n.Text = text)
        ' The dialog's fields and its add, delete and move buttons act on the selected node, so
        ' each edit below is preceded by a Pick of the node it concerns.
        node.TreeView.SelectedNode = node
        Return node
    End Function

    <Fact>
    Public Sub AddedItemIconSubItemAndSideNavReachTheSite()
        Dim port = PublishTests.FreePort()
        Dim home = MenuProject("pd_menu", port,
            Sub(f)
                ' Add and delete act on the picked node, so the bar is picked before Add puts a
                ' new item under it.
                Dim bar = Pick(f.MenuTreeView.Nodes, "Navbar Top Left")
                f.ToolStripButton4.PerformClick() ' add
                ' The test expects the new item under a bar of three items to be named Menu 4, and
                ' a first sub item under Customers to be Menu 1.
                Pick(bar.Nodes, "Menu 4")
                f.Txtlabel.Text = "Reports"
                f.TxtPath.Text = "orders/list"
                f.TxtTarget.SelectedItem = "_blank"
                ' The icon picker handler is registered before Button2 is clicked, so it answers
                ' the picker with the icon id "list" when that dialog appears.
                OnShown(Of FormPickIcon)(Sub(p)
                                             p.TextBoxIconId.Text = "list"
                                             p.ButtonOK.PerformClick()
                                         End Sub)
                f.Button2.PerformClick()
                Dim customers = Pick(bar.Nodes, "Customers")
                f.ToolStripButton4.PerformClick() ' a sub item of Customers
                Pick(customers.Nodes, "Menu 1")
                f.Txtlabel.Text = "New buyer"
                f.TxtPath.Text = "customers/add"
                ' Home is deleted here, and the assertions below check that its link is gone from
                ' the sidebar.
                Pick(bar.Nodes, "Home")
                f.ToolStripButton3.PerformClick() ' delete
                f.TxtMenuStyle.SelectedItem = "Sidebar"
            End Sub)
        ' Finally puts the style back even when the assertion or the publish fails, so the
        ' projects of later tests start with Fixed Top.
        Try
            Assert.Equal("Sidebar", home.SystemConfig.SelectedMenuStyle.DirName)
            PublishTests.Publish(home)
        Finally
            home.SystemConfig.SelectedMenuStyle.SetMenu("Fixed Top") ' the program keeps the style for the next project it makes
        End Try
        Dim site = "http://localhost:" & port & "/"
        PublishTests.Visit(site, port,
            Sub(v)
                ' With Singleline, the lazy .*? stops at the first </ul> that is followed by a
                ' closing </div>, so only the sidebar block is captured and the top bars are left
                ' out.
                Dim side = Regex.Match(v.GetPage("orders"), "<div id=""sidebar"" class=""sidebar sidebar-left.*?</ul>\s*</div>", RegexOptions.Singleline).Value
                ' The icon id "list" from the picker appears here as the fa fa-list class, next to
                ' the label, the path and the _blank target.
                Assert.Contains("<a class=""nav-link"" href=""" & site & "orders/list"" target=""_blank""><i class=""fa fa-list""></i> Reports</a>", side)
                ' The Customers item must be a dropdown toggle whose menu holds the new sub item's
                ' link.
                Assert.Matches("dropdown-toggle[^>]*>[^<]*Customers</a><div class=""dropdown-menu"">.*href=""" & site & "customers/add"">[^<]*New buyer<", side)
                ' The closing quote after home limits the match to the exact Home link, so links
                ' whose paths only begin with home are not counted.
                Assert.DoesNotContain(site & "home""", side)
                ' The captured group is the path after the site root, for example orders/list, and
                ' each one is requested in turn.
                For Each link As Match In Regex.Matches(side, "href=""" & site & "([^""]+)""")
                    v.GetPage(link.Groups(1).Value)
                Next
                Assert.Contains("record-title", v.GetPage("orders/list"))
            End Sub)
    End Sub

    <Fact>
    Public Sub MovedAndDraggedItemsReachTheTopBars()
        Dim port = PublishTests.FreePort()
        Dim home = MenuProject("pd_menu_move", port,
            Sub(f)
                Dim bar = Pick(f.MenuTreeView.Nodes, "Navbar Top Left")
                Pick(bar.Nodes, "Orders")
                f.ToolStripButton1.PerformClick() ' up: Home, Orders, Customers
                Pick(bar.Nodes, "Home")
                f.ToolStripButton2.PerformClick() ' down: Orders, Home, Customers
                ' Customers dragged onto the right bar, dropped where that bar's node is on the screen.
                Dim target = f.MenuTreeView.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Navbar Top Right")
                ' Node bounds are in the tree's client coordinates, while the X and Y of
                ' DragEventArgs are screen coordinates, so the point 5 pixels inside the node is
                ' converted first.
                Dim drop = f.MenuTreeView.PointToScreen(New Drawing.Point(target.Bounds.X + 5, target.Bounds.Y + 5))
                ' The dragged TreeNode travels inside the DataObject, where the drop handling can
                ' read it back.
                Dim drag As New DataObject(bar.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Customers"))
                ' OnDragDrop is protected on Control, so it is invoked through reflection to raise
                ' the tree's DragDrop without a real mouse drag.
                GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.MenuTreeView,
                    {New DragEventArgs(drag, 0, drop.X, drop.Y, DragDropEffects.Move, DragDropEffects.Move)})
            End Sub)
        PublishTests.Publish(home)
        Dim site = "http://localhost:" & port & "/"
        PublishTests.Visit(site, port,
            Sub(v)
                ' The two top bars are told apart by mr-auto and ml-auto. ToDictionary throws on a
                ' repeated key, so each class must occur exactly once on the page.
                Dim bars = Regex.Matches(v.GetPage("orders"), "<ul class=""navbar-nav (m[lr])-auto"">.*?</ul>").Cast(Of Match).ToDictionary(Function(m) m.Groups(1).Value, Function(m) m.Value)
                ' The mr-auto bar holds the left bar's items, and after up and down moves the
                ' order must be Orders before Home.
                Assert.Matches("href=""" & site & "orders"".*href=""" & site & "home""", bars("mr"))
                Assert.DoesNotContain("Customers", bars("mr"))
                Assert.Contains("href=""" & site & "customers""", bars("ml"))
            End Sub)
    End Sub
End Class
