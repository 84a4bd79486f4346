''' <summary>
''' Lets the user edit the project's menu tree and pick the menu style, working directly on
''' FormHome.ProjectMenuCollection and FormHome.SystemConfig.SelectedMenuStyle. The tree view
''' mirrors the data: each root node is an included collection entry found by its Key text, and
''' every deeper node carries its ProjectMenu in Tag. Selecting a node fills ActiveMenuList,
''' ActiveMenu, ActiveTreeNode and SelectedIndex, and the add, delete, move and drag handlers read
''' that state. So each tree edit has to change both the ProjectMenu lists and the tree nodes in
''' step.
''' </summary>
Public Class FormMenuConfiguration

    ''' <summary>
    ''' The sibling list that holds the selected menu, or a root's MenuList when a root node is
    ''' selected; delete and move edit this list by SelectedIndex.
    ''' </summary>
    Dim ActiveMenuList As New List(Of ProjectMenu)
    Dim ActiveMenu As ProjectMenu
    ''' <summary>
    ''' Position of the selected node among its siblings, set in AfterSelect; -1 until something is
    ''' selected, which the delete and move guards reject.
    ''' </summary>
    Dim SelectedIndex As Integer = -1
    Dim ActiveTreeNode As TreeNode
    Dim SelectedParentIndex As Integer = -1
    ''' <summary>
    ''' Count of the target list just before an add, used to number the new entry's name and label.
    ''' </summary>
    Dim TotalRow As Integer = 0
    Private Sub FormMenuConfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            UpdateDataGridView()
            TxtPath.Items.Clear()
            TxtPath.Items.Add("/")
            TxtPath.Items.Add("home")
            ' Offers the picker one path per table action page of type add or list: a page named
            ' list yields the sanitized table name alone, any other yields name/action. An empty
            ' entry follows each table's paths.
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
                TxtPath.Items.Add("")
            Next


            TxtMenuBg.DataBindings.Clear()
            TxtMenuPos.DataBindings.Clear()
            TxtCheckLightText.DataBindings.Clear()
            CheckBoxAccordionBehavior.DataBindings.Clear()
            'Apply Binding
            TxtMenuBg.DataBindings.Add("Text", FormHome.SystemConfig.SelectedMenuStyle, "SideNavBgColor")
            TxtMenuPos.DataBindings.Add("Text", FormHome.SystemConfig.SelectedMenuStyle, "SideNavPosition")
            TxtCheckLightText.DataBindings.Add("Checked", FormHome.SystemConfig.SelectedMenuStyle, "SideNavTextLight")
            CheckBoxAccordionBehavior.DataBindings.Add("Checked", FormHome.SystemConfig.SelectedMenuStyle, "AccordionBehavior")


            TxtMenuStyle.Items.Clear()
            For Each item As String In FormHome.MenuStylesList
                TxtMenuStyle.Items.Add(item)
            Next

            ' Setting the style selection raises ComboBox1_SelectedIndexChanged, which applies the
            ' style's Include flags and rebuilds the tree loaded above.
            If (FormHome.SystemConfig.SelectedMenuStyle.DirName = "") Then
                TxtMenuStyle.SelectedIndex = 0
            Else
                TxtMenuStyle.SelectedItem = FormHome.SystemConfig.SelectedMenuStyle.DirName
            End If

            If (FormHome.SystemConfig.SelectedMenuStyle.SubMenuStyle = "") Then
                TxtSubMenuStyle.SelectedIndex = 0
            Else
                ' FindString matches by prefix; with no match it returns -1, which leaves the
                ' sub-menu style unselected.
                TxtSubMenuStyle.SelectedIndex = TxtSubMenuStyle.FindString(FormHome.SystemConfig.SelectedMenuStyle.SubMenuStyle)
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds one child node per menu, recursing into submenus, and stores each ProjectMenu in the
    ''' node's Tag, where selection and drag-drop read it back.
    ''' </summary>
    Private Sub Addtreenode(MenuList As List(Of ProjectMenu), node As TreeNode)
        Dim cnt As Integer = 0
        For Each m As ProjectMenu In MenuList
            Dim treen As New TreeNode(m.label)
            node.Nodes.Add(treen)
            node.Nodes(cnt).Tag = m
            If (m.submenu.Count > 0) Then
                Addtreenode(m.submenu, treen)
            End If
            cnt += 1
        Next
        node.ExpandAll()
    End Sub
    Private Sub UpdateDataGridView()
        Try
            MenuTreeView.Nodes.Clear()
            ' Root nodes get the Key text and no Tag; GetMenuListByKey depends on that text to
            ' find their list again.
            For Each x As ProjectMenuObject In FormHome.ProjectMenuCollection
                If x.Include Then
                    Dim treen As New TreeNode(x.Key)
                    MenuTreeView.Nodes.Add(treen)
                    Addtreenode(x.MenuList, treen)
                End If
            Next


        Catch ex As Exception

        End Try

    End Sub
    Private Sub deletemenuButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            If SelectedIndex >= 0 Then
                ActiveMenuList.Remove(ActiveMenu)
                ' The previous sibling is taken first, the next one as fallback, both read before
                ' the node is removed; an only child leaves nothing to select.
                Dim siblingNode As TreeNode = If(ActiveTreeNode.PrevNode, ActiveTreeNode.NextNode)
                ActiveTreeNode.Remove()
                If Not siblingNode Is Nothing Then MenuTreeView.SelectedNode = siblingNode
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub moveupButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            If (SelectedIndex > 0) Then
                Dim mnu As ProjectMenu = ActiveMenuList(SelectedIndex)
                ' Inserting at i-1 pushes the original one place right, so RemoveAt(i+1) drops the
                ' original: [A,B,C] with i=2 gives [A,C,B,C], then [A,C,B].
                ActiveMenuList.Insert(SelectedIndex - 1, mnu)
                ActiveMenuList.RemoveAt(SelectedIndex + 1)

                Dim nods As TreeNode = ActiveTreeNode.Clone()
                ActiveTreeNode.Parent.Nodes.Insert(SelectedIndex - 1, nods)
                ActiveTreeNode.Parent.Nodes.RemoveAt(SelectedIndex + 1)
                ' Selecting the clone runs AfterSelect, so SelectedIndex and ActiveTreeNode follow
                ' the moved node.
                MenuTreeView.SelectedNode = nods
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub movedownButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            ' Requires a following sibling to swap with.
            If SelectedIndex >= 0 And SelectedIndex + 1 < ActiveMenuList.Count Then
                Dim mpos As Integer = SelectedIndex
                Dim mnu As ProjectMenu = ActiveMenuList(mpos)
                ' Inserting at i+2 keeps the original at i, so RemoveAt(i) drops it: [A,B,C] with
                ' i=0 gives [A,B,A,C], then [B,A,C].
                ActiveMenuList.Insert(mpos + 2, mnu)
                ActiveMenuList.RemoveAt(mpos)

                Dim dupTn As TreeNode = ActiveTreeNode.Clone()
                ActiveTreeNode.Parent.Nodes.Insert(SelectedIndex + 2, dupTn)
                ActiveTreeNode.Parent.Nodes.RemoveAt(SelectedIndex)
                MenuTreeView.SelectedNode = dupTn

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Stores the chosen style and, if given, the sub-menu style in the system config, then closes
    ''' the form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TxtMenuStyle.SelectedItem <> "" Then
            FormHome.SystemConfig.SelectedMenuStyle.SetMenu(TxtMenuStyle.SelectedItem)
            If TxtSubMenuStyle.Text <> "" Then
                FormHome.SystemConfig.SelectedMenuStyle.SubMenuStyle = TxtSubMenuStyle.Text
            End If
        End If
        Me.Close()
    End Sub

    Private Sub AddMenuButton_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Try

            If MenuTreeView.SelectedNode.Level = 0 Then
                'Adding root from what ever place
                'Add to menu root
                TotalRow = ActiveMenuList.Count
                ' Because & binds looser than +, the number is added first: with three menus this
                ' creates name menu4 and label Menu 4, appended under the selected root.
                Dim mMenu As ProjectMenu = New ProjectMenu("menu" & TotalRow + 1, "Menu " & TotalRow + 1)
                ActiveMenuList.Add(mMenu)

                Dim dTreeNod As New TreeNode(mMenu.label)
                MenuTreeView.Nodes(MenuTreeView.SelectedNode.Index).Nodes.Add(dTreeNod)
                dTreeNod.Tag = mMenu
                ActiveTreeNode.ExpandAll()
            Else
                'merely adding same level on submenu with active menu as parent
                'Add to submenu List
                TotalRow = ActiveMenu.submenu.Count
                ' For a dropdown sub-menu style, the first child of a menu is preceded by an entry
                ' that repeats its label and icon with path parent path plus /Index. Only the new
                ' menu below gets a tree node here; the Index entry appears after the tree is
                ' rebuilt.
                If ((FormHome.SystemConfig.SelectedMenuStyle.SubMenuStyle.ToLower = "dropdown") Or (Convert.ToString(TxtSubMenuStyle.SelectedItem).ToLower = "dropdown")) And (ActiveMenu.submenu.Count = 0) Then
                    'Automatic add index to the dropdown
                    Dim mMenu0 As ProjectMenu = New ProjectMenu(ActiveMenu.path & "/Index", ActiveMenu.label)
                    mMenu0.icon = ActiveMenu.icon
                    ActiveMenu.submenu.Add(mMenu0)
                End If


                ' The new child takes its parent's path; TotalRow was read before any Index entry,
                ' so a menu with no children gets Menu 1.
                Dim mMenu As ProjectMenu = New ProjectMenu(ActiveMenu.path, "Menu " & (TotalRow + 1))
                ActiveMenu.submenu.Add(mMenu)

                Dim dTreeNod As New TreeNode(mMenu.label)
                ActiveTreeNode.Nodes.Add(dTreeNod)
                dTreeNod.Tag = mMenu
                ActiveTreeNode.ExpandAll()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    Private Sub MenuTreeView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles MenuTreeView.AfterSelect
        SelectedIndex = e.Node.Index
        If (e.Node.Level > 0) Then
            ' Level-1 menus live directly in a root's MenuList; deeper ones in the submenu of the
            ' menu tagged on their parent node.
            If e.Node.Level = 1 Then
                ActiveMenuList = GetMenuListByKey(e.Node.Parent.Text)
            Else
                Dim parentmenu As ProjectMenu = (e.Node.Parent.Tag)
                ActiveMenuList = parentmenu.submenu
            End If
            ' A control can hold only one binding per property, so the old bindings are cleared
            ' before rebinding. OnPropertyChanged writes each keystroke into the menu.
            ' Mono's cleared bindings still write to their menu, so they are stopped first.
            StopBindings(TxtPath, Txtlabel, TxtTarget, TxtIcon)
            TxtPath.DataBindings.Clear()
            Txtlabel.DataBindings.Clear()
            TxtTarget.DataBindings.Clear()
            TxtIcon.DataBindings.Clear()
            ActiveMenu = e.Node.Tag
            ActiveTreeNode = e.Node

            TxtPath.DataBindings.Add("Text", ActiveMenu, "Path", True, DataSourceUpdateMode.OnPropertyChanged)
            Txtlabel.DataBindings.Add("Text", ActiveMenu, "Label", True, DataSourceUpdateMode.OnPropertyChanged)
            TxtTarget.DataBindings.Add("Text", ActiveMenu, "Target", True, DataSourceUpdateMode.OnPropertyChanged)
            TxtIcon.DataBindings.Add("Text", ActiveMenu, "Icon", True, DataSourceUpdateMode.OnPropertyChanged)
            ToolStripButton3.Enabled = True
        Else
            ' Root selection only switches the target list for adds and disables delete; the edit
            ' boxes stay bound to the last menu picked.
            If e.Node.Level = 0 Then
                ActiveMenuList = GetMenuListByKey(e.Node.Text)
                ActiveTreeNode = e.Node
                ToolStripButton3.Enabled = False
            End If
        End If

    End Sub


    Private Sub Txtlabel_LostFocus(sender As Object, e As EventArgs) Handles Txtlabel.LostFocus, TxtPath.LostFocus

    End Sub

    Private Sub Txtlabel_TextChanged(sender As Object, e As EventArgs) Handles Txtlabel.TextChanged
        ' Root nodes are skipped because their text is the key GetMenuListByKey searches for.
        If (MenuTreeView.SelectedNode.Level > 0) Then MenuTreeView.SelectedNode.Text = Txtlabel.Text
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If FormPickIcon.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Writing Text pushes the icon into ActiveMenu through the OnPropertyChanged binding
            ' set in AfterSelect.
            TxtIcon.Text = FormPickIcon.SelectedIcon
        End If
    End Sub



    Public Sub TreeView_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles MenuTreeView.ItemDrag
        Try

            ' Only non-root nodes may be dragged; the node itself is the drag data, which DragDrop
            ' looks for under the TreeNode format.
            If (MenuTreeView.SelectedNode.Level > 0) Then
                DoDragDrop(e.Item, DragDropEffects.Move)
            End If
        Catch ex As Exception
        End Try

    End Sub
    Public Sub TreeView_DragDrop(sender As Object, e As DragEventArgs) Handles MenuTreeView.DragDrop
        'Check that there is a TreeNode being dragged 
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then

                'The TreeNode being dragged 
                Dim myTreeNodeDrag As TreeNode

                ' Get the TreeView raising the event (incase multiple on form) 
                ' Convert the cursor coordinate from screen coordinates to TreeView Coordinates 
                Dim mypoint As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))

                'Get The Destination NODE
                Dim TnNodeDestination As TreeNode = CType(sender, TreeView).GetNodeAt(mypoint)


                'Retrieve the node that was dragged. 
                myTreeNodeDrag = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                ' Stops a node from being dropped onto itself or into its own subtree. Dropping on
                ' empty space gives a null destination, and the resulting exception is swallowed
                ' below, so nothing moves.
                If IsSameOrDescendant(TnNodeDestination, myTreeNodeDrag) Then Exit Sub

                'Insert the node in the new location (The clone) 
                TnNodeDestination.Nodes.Add(myTreeNodeDrag.Clone())

                TnNodeDestination.Expand()


                'CHANGE CLASS MEMBER
                Dim DroppedMenu As ProjectMenu = myTreeNodeDrag.Tag

                'ADD MENU TO NEW NODE
                If TnNodeDestination.Level = 0 Then
                    ' The dropped node becomes the destination's last child: on a root it joins
                    ' that root's MenuList, on a menu it becomes a submenu. The same ProjectMenu
                    ' object moves, so its submenus go with it.
                    GetMenuListByKey(TnNodeDestination.Text).Add(DroppedMenu)
                Else
                    Dim TnNodeDestinationParent As ProjectMenu = TnNodeDestination.Tag
                    TnNodeDestinationParent.submenu.Add(DroppedMenu)
                End If

                'REMOVE MENU FROM USED NODE 
                If myTreeNodeDrag.Level = 1 Then
                    ' This runs before myTreeNodeDrag.Remove because Parent still points to the
                    ' old parent only until then.
                    GetMenuListByKey(myTreeNodeDrag.Parent.Text).Remove(DroppedMenu)
                Else
                    Dim myTreeNodeParent As ProjectMenu = myTreeNodeDrag.Parent.Tag
                    myTreeNodeParent.submenu.Remove(DroppedMenu)
                End If

                'Remove the drop node in the TreeView 
                myTreeNodeDrag.Remove()

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Walks up from node through its parents; true if ancestor is met, including node itself.
    ''' </summary>
    Private Function IsSameOrDescendant(ByVal node As TreeNode, ByVal ancestor As TreeNode) As Boolean
        While node IsNot Nothing
            If node Is ancestor Then Return True
            node = node.Parent
        End While
        Return False
    End Function

    Private Function GetMenuListByKey(ByVal key As String) As List(Of ProjectMenu)
        ' Only included entries match; with no match FirstOrDefault yields Nothing and reading
        ' MenuList throws.
        Return FormHome.ProjectMenuCollection.FirstOrDefault(Function(f) f.Key = key And f.Include).MenuList
    End Function
    Public Sub TreeView_DragEnter(sender As Object, e As DragEventArgs) Handles MenuTreeView.DragEnter
        ' Without setting a Move effect the tree view would refuse the drop and DragDrop would
        ' never fire.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TxtMenuStyle.SelectedIndexChanged
        SetMenu(TxtMenuStyle.SelectedItem)
        ' The tree is rebuilt so its root nodes match the Include flags SetMenu just changed.
        UpdateDataGridView()
    End Sub

    Sub SetMenu(ByVal MenuStyle As String)
        ' Sidebar styles hide the first collection entry and show entries 1, 2 and the last, and
        ' enable the side-nav color, position and light-text settings; other styles show the first
        ' and last and hide 1 and 2. The collection needs at least three entries.
        If MenuStyle.ToLower.Contains("sidebar") Then
            FormHome.ProjectMenuCollection.First.Include = False
            FormHome.ProjectMenuCollection.Last.Include = True
            FormHome.ProjectMenuCollection(1).Include = True
            FormHome.ProjectMenuCollection(2).Include = True

            TxtCheckLightText.Enabled = True
            TxtMenuBg.Enabled = True
            TxtMenuPos.Enabled = True
        Else
            FormHome.ProjectMenuCollection.Last.Include = True
            FormHome.ProjectMenuCollection.First.Include = True
            FormHome.ProjectMenuCollection(1).Include = False
            FormHome.ProjectMenuCollection(2).Include = False

            TxtMenuBg.Enabled = False
            TxtCheckLightText.Enabled = False
            TxtMenuPos.Enabled = False
        End If
        ' The accordion option is shown only for style names containing collapse.
        CheckBoxAccordionBehavior.Visible = (MenuStyle.ToLower.Contains("collapse"))
    End Sub

    Private Sub ListPicked(sender As Object, e As EventArgs) Handles TxtTarget.SelectedIndexChanged
        ' Runs when a target is picked from the list instead of typed; the combo box is handed to
        ' WriteBindings.
        WriteBindings(sender)
    End Sub

    Private Sub TxtMenuBg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TxtMenuBg.SelectedIndexChanged

    End Sub

    Private Sub TxtMenuPos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TxtMenuPos.SelectedIndexChanged

    End Sub
End Class
