Public Class FormEditMenuItems

    ''' <summary>
    ''' The menu component's items. The dialog edits a copy, and Okay puts the copy here, so Close
    ''' leaves the caller's list untouched.
    ''' </summary>
    Public Property MenuList As List(Of ProjectMenu)
    Private Items As New List(Of ProjectMenu)
    Private ActiveMenu As ProjectMenu
    Private Loading As Boolean = False

    Private Sub FormEditMenuItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Items = CopyMenus(MenuList)
        ' Same path choices as the main menu editor: the add and list pages of every table.
        TxtPath.Items.Clear()
        TxtPath.Items.Add("/")
        TxtPath.Items.Add("home")
        For Each tbl As DBTable In FormHome.ActiveTables
            For Each act As ActionPage In tbl.ActionPages
                If (act.Type.ToLower = "add") Or (act.Type.ToLower = "list") Then
                    If act.Name.ToLower = "list" Then
                        TxtPath.Items.Add(AppFunc.SanitizeStringVariable(tbl.Name, "_"))
                    Else
                        TxtPath.Items.Add(AppFunc.SanitizeStringVariable(tbl.Name, "_") & "/" & act.Name.ToLower)
                    End If
                End If
            Next
        Next
        FillTree(Nothing)
    End Sub

    Private Function CopyMenus(list As List(Of ProjectMenu)) As List(Of ProjectMenu)
        Dim copy As New List(Of ProjectMenu)
        If list Is Nothing Then Return copy
        For Each m As ProjectMenu In list
            copy.Add(New ProjectMenu With {.path = m.path, .label = m.label, .icon = m.icon, .target = m.target, .submenu = CopyMenus(m.submenu)})
        Next
        Return copy
    End Function

    ''' <summary>
    ''' Rebuilds the tree from the working list; each node's Tag holds its ProjectMenu.
    ''' </summary>
    Private Sub FillTree(selected As ProjectMenu)
        MenuTreeView.Nodes.Clear()
        MenuTreeView.SelectedNode = Nothing
        AddNodes(Items, MenuTreeView.Nodes, selected)
        MenuTreeView.ExpandAll()
        ShowMenu(If(MenuTreeView.SelectedNode Is Nothing, Nothing, MenuTreeView.SelectedNode.Tag))
    End Sub

    Private Sub AddNodes(list As List(Of ProjectMenu), nodes As TreeNodeCollection, selected As ProjectMenu)
        For Each m As ProjectMenu In list
            Dim node As TreeNode = nodes.Add(m.label)
            node.Tag = m
            AddNodes(m.submenu, node.Nodes, selected)
            If m Is selected Then MenuTreeView.SelectedNode = node
        Next
    End Sub

    ''' <summary>
    ''' The list (root or a submenu) that holds the given item, or Nothing.
    ''' </summary>
    Private Function ParentList(list As List(Of ProjectMenu), m As ProjectMenu) As List(Of ProjectMenu)
        If list.Contains(m) Then Return list
        For Each item As ProjectMenu In list
            Dim found As List(Of ProjectMenu) = ParentList(item.submenu, m)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Sub ShowMenu(m As ProjectMenu)
        Loading = True
        ActiveMenu = m
        PanelItem.Enabled = m IsNot Nothing
        TxtPath.Text = If(m Is Nothing, "", m.path)
        Txtlabel.Text = If(m Is Nothing, "", m.label)
        TxtIcon.Text = If(m Is Nothing, "", m.icon)
        TxtTarget.Text = If(m Is Nothing, "", m.target)
        Loading = False
    End Sub

    Private Sub MenuTreeView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles MenuTreeView.AfterSelect
        If Not Loading Then ShowMenu(e.Node.Tag)
    End Sub

    Private Sub MenuFields_Changed(sender As Object, e As EventArgs) Handles TxtPath.TextChanged, TxtPath.SelectedIndexChanged, Txtlabel.TextChanged, TxtIcon.TextChanged, TxtTarget.TextChanged, TxtTarget.SelectedIndexChanged
        If Loading Or ActiveMenu Is Nothing Then Return
        ActiveMenu.path = TxtPath.Text
        ActiveMenu.label = Txtlabel.Text
        ActiveMenu.icon = TxtIcon.Text
        ActiveMenu.target = TxtTarget.Text
        If MenuTreeView.SelectedNode IsNot Nothing AndAlso MenuTreeView.SelectedNode.Tag Is ActiveMenu Then
            MenuTreeView.SelectedNode.Text = Txtlabel.Text
        End If
    End Sub

    ''' <summary>
    ''' New items are named like the main menu editor's: "menu4" / "Menu 4".
    ''' </summary>
    Private Sub AddMenu(list As List(Of ProjectMenu), path As String)
        Dim m As New ProjectMenu("menu" & (list.Count + 1), "Menu " & (list.Count + 1))
        If path <> "" Then m.path = path
        list.Add(m)
        FillTree(m)
    End Sub

    Private Sub ButtonAddItem_Click(sender As Object, e As EventArgs) Handles ButtonAddItem.Click
        ' A new item goes next to the selected one, or at the root when nothing is selected.
        AddMenu(If(ActiveMenu Is Nothing, Items, ParentList(Items, ActiveMenu)), "")
    End Sub

    Private Sub ButtonAddSubItem_Click(sender As Object, e As EventArgs) Handles ButtonAddSubItem.Click
        ' As in the main menu editor, a sub item starts with its parent's path.
        If ActiveMenu IsNot Nothing Then AddMenu(ActiveMenu.submenu, ActiveMenu.path)
    End Sub

    Private Sub ButtonDeleteItem_Click(sender As Object, e As EventArgs) Handles ButtonDeleteItem.Click
        If ActiveMenu Is Nothing Then Return
        ParentList(Items, ActiveMenu).Remove(ActiveMenu)
        FillTree(Nothing)
    End Sub

    Private Sub ButtonMoveUp_Click(sender As Object, e As EventArgs) Handles ButtonMoveUp.Click
        MoveMenu(-1)
    End Sub

    Private Sub ButtonMoveDown_Click(sender As Object, e As EventArgs) Handles ButtonMoveDown.Click
        MoveMenu(1)
    End Sub

    ''' <summary>
    ''' Moves the selected item among its siblings; the first and last items stay put.
    ''' </summary>
    Private Sub MoveMenu(offset As Integer)
        If ActiveMenu Is Nothing Then Return
        Dim list As List(Of ProjectMenu) = ParentList(Items, ActiveMenu)
        Dim pos As Integer = list.IndexOf(ActiveMenu) + offset
        If pos < 0 Or pos >= list.Count Then Return
        Dim m As ProjectMenu = ActiveMenu
        list.Remove(m)
        list.Insert(pos, m)
        FillTree(m)
    End Sub

    Private Sub ButtonPickIcon_Click(sender As Object, e As EventArgs) Handles ButtonPickIcon.Click
        If FormPickIcon.ShowDialog() = DialogResult.OK Then
            TxtIcon.Text = FormPickIcon.SelectedIcon
        End If
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        MenuList = Items
        DialogResult = DialogResult.OK
    End Sub
End Class
