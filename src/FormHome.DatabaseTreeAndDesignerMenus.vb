' Drives the database tree and the page designer's component tree and menus. Selecting a database
' tree node sets the active table, the field index and the selected type, and that type decides
' which grid panel and which action page buttons are enabled. Right-clicking records the node in
' RightClickDBTreenode, which the primary key menu items then read as a field node. In the page
' designer, ActiveComp, CurrentDashList and SelectedNode must all point at the same component
' before the copy, paste, move or delete items run. Those items change AllSectionComponents or
' CurrentDashList and then redraw the tree through UpdateComponentTreeView.
Imports Microsoft.VisualBasic.PowerPacks
Imports Newtonsoft.Json
Imports FastColoredTextBoxNS
Imports System.IO
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json.Linq
Imports Npgsql

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Last database tree node clicked with any mouse button. The primary key handlers read it as a
    ''' field node: its Parent is the table node and Parent.Parent is the group node.
    ''' </summary>
    Private RightClickDBTreenode As TreeNode

    ''' <summary>
    ''' Component that the page design context menu acts on. Copy stores this reference, and move
    ''' and delete look it up in CurrentDashList.
    ''' </summary>
    Public ActiveComp As Object
    ''' <summary>
    ''' Rows of the page being designed. UpdateComponentTreeView draws one top-level node per entry
    ''' in list order, so a row node's Index equals its position here, and paste relies on that.
    ''' </summary>
    Private AllSectionComponents As List(Of PageSectionsComponents)
    ''' <summary>
    ''' Declared as Object and called late-bound (Count, Insert, Remove), so it can be whichever
    ''' list currently holds ActiveComp. Move up and down assume a node's Index matches its position
    ''' in this list.
    ''' </summary>
    Private CurrentDashList As Object

    ''' <summary>
    ''' Holds a reference, not a copy. Paste clones it each time, so repeated pastes give separate
    ''' objects, but edits made to the original after copying do show up in later pastes.
    ''' </summary>
    Public ComponentOnClipBoard As Object

    ''' <summary>
    ''' Level 0 is a group node, level 1 a table and level 2 a field. At levels 1 and 2, the
    ''' selected type is replaced by the group node's Name, so it is always a group name such as
    ''' "tables" or "views".
    ''' </summary>
    Private Sub DatabaseTreeView_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles DatabaseTreeView.AfterSelect

        Try
            Dim Node As TreeNode = e.Node
            DbTreeviewSelectedTableType = Node.Name
            ' At level 0 only the group's own Name is kept as the type, and the active table stays
            ' unchanged.
            If Node.Level = 0 Then
                If ActiveTables.Count > 1 Then
                End If
            ElseIf Node.Level = 1 Then
                ' FirstOrDefault gives Nothing when no table has this name. Reading GeneratePage
                ' on the next line then throws, and the outer handler shows the message.
                ActTable = ActiveTables.Where(Function(x) x.Name = Node.Text).FirstOrDefault

                DbTreeviewSelectedTableType = Node.Parent.Name
                ' A table that generates pages shows its action page data in the second panel.
                ' Otherwise only the table grid stays visible and the second panel is collapsed.
                If ActTable.GeneratePage Then
                    UpdateActionPageDatSource()
                    SplitContainertableandfields.Panel2Collapsed = False
                Else
                    SetActiveTableGridView()
                    SplitContainertableandfields.Panel1Collapsed = False
                    SplitContainertableandfields.Panel2Collapsed = True
                End If

            ElseIf Node.Level = 2 Then
                DbTreeviewSelectedTableType = Node.Parent.Parent.Name
                Try
                    ActTable = ActiveTables.Where(Function(x) x.Name = Node.Parent.Text).FirstOrDefault
                    ' The field node's position is used as the index into the field grid's data.
                    ' Any failure in this block is ignored silently, unlike the outer handler.
                    For Each dg As DataGridViewRow In ActiveActionFieldsDataGridView.Rows
                        dg.Selected = False
                    Next
                    ActActionFieldIndex = Node.Index
                    UpdateActionPageDatSource()

                Catch ex As Exception

                End Try
            End If

            ' This also runs at level 0. Only the "views" and "tables" groups can create or
            ' duplicate action pages, and every other group enables removing a data view instead.
            If DbTreeviewSelectedTableType = "views" Or DbTreeviewSelectedTableType = "tables" Then
                ButtonCreateActionPage.Enabled = True
                ButtonDuplicateActionPage.Enabled = True
                ButtonRemoveDataView.Enabled = False
            Else
                ButtonCreateActionPage.Enabled = False
                ButtonDuplicateActionPage.Enabled = False
                ButtonRemoveDataView.Enabled = True
            End If

            DbTreeviewSelectedLevel = e.Node.Level
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Column 3 opens the designer for that row's action page. Pages of type "delete" are refused
    ''' (this check is case-sensitive). The page is then selected in the combobox by the same
    ''' "table/page" text that SetDesignerPagesComponent adds.
    ''' </summary>
    Private Sub DataGridViewActionPages_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewActionPages.CellContentClick
        Try
            If e.ColumnIndex = 3 Then
                Dim ap As ActionPage = ActTable.ActionPages(e.RowIndex)
                If ap.Type = "delete" Then
                    MsgBox("Delete Components Cannot Be Designed")
                    Exit Sub
                End If

                TabControlWholePage.SelectTab(1)
                PageCombobox.SelectedItem = ap.Table.Name & "/" & ap.Name
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PropertyGridPageProperty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertyGridPageProperty.Click
    End Sub

    Private Sub PropertyGridPageProperty_SelectedGridItemChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles PropertyGridPageProperty.SelectedGridItemChanged
        ' Keeps the label of the chosen property grid row in ActEditProp for later use.
        ActEditProp = e.NewSelection.Label

    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        FormAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each help and social menu item only hands a fixed web address to OpenAddress.
    ''' </summary>
    Private Sub SupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportToolStripMenuItem.Click

        OpenAddress("https://vendor.example/info/support")
    End Sub

    Private Sub SystemTutorialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemTutorialToolStripMenuItem.Click
        OpenAddress("https://vendor.example/info/tutorial")

    End Sub

    Private Sub FaceBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FaceBookToolStripMenuItem.Click
        OpenAddress("https://vendor.example/info/social/facebook")
    End Sub

    Private Sub GitHubToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GitHubToolStripMenuItem.Click
        OpenAddress("https://vendor.example/info/social/github")

    End Sub

    Private Sub TwitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwitterToolStripMenuItem.Click
        OpenAddress("https://vendor.example/info/social/twitter")
    End Sub

    Private Sub DonateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DonateToolStripMenuItem.Click
        OpenAddress("https://vendor.example/info/donation")
    End Sub


    ''' <summary>
    ''' Until the first publish has completed, this starts a publish. After that it opens the
    ''' configured site address with the shell.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If PublishedFirstCompleted = False Then
            StartProjectPublish(True)
        Else
            Process.Start(SystemConfig.SiteAddr)
        End If

    End Sub


    ''' <summary>
    ''' Clears the flag on every field before setting it on the clicked one, so at most one field is
    ''' the key. The table's PrimaryKey text and HasPrimaryKey are kept in step with that flag.
    ''' </summary>
    Private Sub SetAsPrimaryKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAsPrimaryKeyToolStripMenuItem.Click
        Try
            ' The field node's position is used as the index into the clicked table's Fields, so
            ' the tree must list fields in the same order as the list.
            Dim tbl As DBTable = ActiveTables.Where(Function(x) x.Name = RightClickDBTreenode.Parent.Text).FirstOrDefault
            Dim fld As TableField = tbl.Fields.Item(RightClickDBTreenode.Index)

            For Each f As TableField In tbl.Fields
                f.PrimaryKey = False
            Next
            fld.PrimaryKey = True
            tbl.PrimaryKey = fld.FieldName
            tbl.HasPrimaryKey = True
            Dim tablenodeindex As Integer = RightClickDBTreenode.Parent.Index
            Dim parentindex As Integer = RightClickDBTreenode.Parent.Parent.Index

            ' The tree is rebuilt, so the table and group positions read above are used to find
            ' the table node again and expand it. This assumes the rebuild keeps the same order.
            UpdateDatabaseTreeView()
            DatabaseTreeView.Nodes(parentindex).Nodes(tablenodeindex).ExpandAll()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub DatabaseTreeView_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles DatabaseTreeView.NodeMouseClick
        Try
            ' Recorded for left clicks as well, so the menu handlers use whatever node was clicked
            ' last.
            RightClickDBTreenode = e.Node
            ' A right-clicked node is selected too, so the menu and its handlers act on the same
            ' table.
            If e.Button = MouseButtons.Right Then DatabaseTreeView.SelectedNode = e.Node
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag only on the clicked field, but empties the table's key name and
    ''' HasPrimaryKey no matter which field held the key.
    ''' </summary>
    Private Sub RemovePrimaryKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovePrimaryKeyToolStripMenuItem.Click
        Try
            Dim tbl As DBTable = ActiveTables.Where(Function(x) x.Name = RightClickDBTreenode.Parent.Text).FirstOrDefault
            tbl.Fields.Item(RightClickDBTreenode.Index).PrimaryKey = False
            tbl.PrimaryKey = ""
            tbl.HasPrimaryKey = False
            Dim tablenodeindex As Integer = RightClickDBTreenode.Parent.Index
            Dim parentindex As Integer = RightClickDBTreenode.Parent.Parent.Index

            UpdateDatabaseTreeView()
            DatabaseTreeView.Nodes(parentindex).Nodes(tablenodeindex).ExpandAll()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub ActiveActionFieldsDataGridView_ColumnDataPropertyNameChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles ActiveActionFieldsDataGridView.ColumnDataPropertyNameChanged

    End Sub

    ''' <summary>
    ''' Commits each change as soon as the cell becomes dirty, so a checkbox toggle reaches the
    ''' bound data right away instead of when the cell loses focus.
    ''' </summary>
    Private Sub ActiveActionFieldsDataGridView_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveActionFieldsDataGridView.CurrentCellDirtyStateChanged, DataGridViewActionPages.CurrentCellDirtyStateChanged
        Try
            Dim dg As DataGridView = CType(sender, DataGridView)
            If dg.IsCurrentCellDirty Then
                dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles both grids. For the action pages grid it runs together with
    ''' DataGridViewActionPages_CellContentClick.
    ''' </summary>
    Private Sub Grids_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ActiveActionFieldsDataGridView.CellContentClick, DataGridViewActionPages.CellContentClick
        ClickCheckBox(sender, e)
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click

    End Sub
    ''' <summary>
    ''' Makes a deep copy by a BinaryFormatter round trip, so every object in the graph must be
    ''' serializable or Serialize throws. The stream is rewound first because Deserialize reads from
    ''' the current position.
    ''' </summary>
    Public Function CloneObject(ByVal obj As Object) As Object
        Dim ms As New MemoryStream()
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        bf.Serialize(ms, obj)
        ms.Seek(0, SeekOrigin.Begin)
        Return bf.Deserialize(ms)
    End Function
    Private Sub MenuCopyComponent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopyComponent.Click

        ' Stores the reference only. The clone is made when pasting.
        ComponentOnClipBoard = ActiveComp
    End Sub

    Private Sub MenuPasteComponent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPasteComponent.Click
        'Paste component
        Try


            ' Branches on the exact runtime type, so subclasses match no branch, and any other
            ' type pastes nothing. The paste item is disabled while the clipboard is empty.
            Dim newpasteObj As Object = CloneObject(ComponentOnClipBoard)
            If newpasteObj.GetType = GetType(DashboardComponents) Then
                ' A dashboard component goes straight into the page view with the "col-md-6" width
                ' class.
                Me.AddNewComponentToPageView(newpasteObj, False, "col-md-6")
            ElseIf newpasteObj.GetType = GetType(PageSectionsComponents) Then
                ' Inserting at the index of the selected node's row puts the pasted row ahead of
                ' that row.
                Dim rownode As TreeNode = SelectedNode
                ' Climbs to the level 0 ancestor, which is always a row node.
                Do While rownode.Parent IsNot Nothing
                    rownode = rownode.Parent
                Loop
                AllSectionComponents.Insert(rownode.Index, newpasteObj)
                UpdateComponentTreeView()
            ElseIf newpasteObj.GetType = GetType(SectionsColumnsComponents) Then
                ' Finds the row from a component node (level 2), a column node (level 1) or the
                ' row itself. Any deeper node is taken as it stands, so its Tag fails the cast and
                ' the paste message appears.
                Dim selectedrow As TreeNode
                If SelectedNode.Level = 2 Then
                    selectedrow = SelectedNode.Parent.Parent
                ElseIf SelectedNode.Level = 1 Then
                    selectedrow = SelectedNode.Parent
                Else
                    selectedrow = SelectedNode
                End If
                ' Row node Tags are set to PageSectionsComponents in UpdateComponentTreeView. The
                ' pasted column is appended after that row's existing columns.
                DirectCast(selectedrow.Tag, PageSectionsComponents).Components.Add(newpasteObj)
                UpdateComponentTreeView()

            End If
        Catch ex As Exception
            ' Every paste failure gives this one message, whatever the cause.
            MsgBox("Unable to paste the component")
        End Try
    End Sub

    Private Sub MenuDeleteComponent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDeleteComponent.Click
        Try


            ' Removes the item from the list and removes its node directly, without rebuilding the
            ' tree, so the other nodes keep their state.
            If SelectedTreeIndex > -1 Then
                CurrentDashList.Remove(ActiveComp)
                SelectedNode.Remove()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenuMoveUpComponent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMoveUpComponent.Click
        Try


            ' Inserts a clone one slot above, then removes the original by reference. For example,
            ' with [A,B,C] and B selected at index 1, the clone goes in at 0 to give [B',A,B,C],
            ' and removing B leaves [B',A,C]. ActiveComp still points to the removed original.
            Dim toCopy As Object = CloneObject(ActiveComp)
            Dim insertpos As Integer = SelectedNode.Index - 1
            CurrentDashList.Insert(insertpos, toCopy)
            CurrentDashList.Remove(ActiveComp)
            UpdateComponentTreeView()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MenuMoveDownComponent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMoveDownComponent.Click
        Try


            Dim toCopy As Object = CloneObject(ActiveComp)
            ' The index is +2 because the original still takes up its slot during the insert. For
            ' example, with [A,B,C] and B at index 1, inserting at 3 gives [A,B,C,B'], and
            ' removing B leaves [A,C,B'].
            Dim insertpos As Integer = SelectedNode.Index + 2
            CurrentDashList.Insert(insertpos, toCopy)
            CurrentDashList.Remove(ActiveComp)
            UpdateComponentTreeView()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Any exception stops the updates partway through. Items not reached yet keep their previous
    ''' Enabled state.
    ''' </summary>
    Private Sub PageDesignContextMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PageDesignContextMenu.Opening
        Try


            If ComponentOnClipBoard IsNot Nothing Then
                MenuPasteComponent.Enabled = True
            Else
                MenuPasteComponent.Enabled = False
            End If


            ' Move up is only offered when the node is not the first.
            If SelectedNode.Index > 0 Then
                MenuMoveUpComponent.Enabled = True
            Else
                MenuMoveUpComponent.Enabled = False
            End If

            ' With an empty list, Move down keeps whatever state it had before.
            If CurrentDashList.Count > 0 Then
                If SelectedNode.Index < CurrentDashList.Count - 1 Then
                    MenuMoveDownComponent.Enabled = True
                Else
                    MenuMoveDownComponent.Enabled = False
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the "pages" and "recordcounts" subtrees and the page combobox. The combobox lists
    ''' "Index" first (only when login and registration are configured), then dashboard page names,
    ''' then "table/page" entries. Record counts get one node per table whose type is not
    ''' "customview", with the table object as its Tag.
    ''' </summary>
    Public Sub SetDesignerPagesComponent()
        Me.TreeViewComponents.Nodes("pages").Nodes.Clear()

        Me.TreeViewComponents.Nodes("recordcounts").Nodes.Clear()


        PageCombobox.Items.Clear()
        If Me.LoginRegistrationConfig.isConfigured Then
            PageCombobox.Items.Add("Index")
        End If
        For Each dp As DashboardPage In Me.DashboardPages
            PageCombobox.Items.Add(dp.Name)
        Next

        For Each dbt As DBTable In ActiveTables
            If dbt.GeneratePage Then
                Dim trpages As New TreeNode(dbt.Name)
                trpages.ImageIndex = 12
                trpages.SelectedImageIndex = 12

                Me.TreeViewComponents.Nodes("pages").Nodes.Add(trpages)
                For Each ap As ActionPage In dbt.ActionPages
                    ' Only pages marked Generate and not of type "delete" (compared without regard
                    ' to case) are listed. A table node is still added when none of its pages
                    ' qualify.
                    If (ap.Generate) And ap.Type.ToLower <> "delete" Then
                        Dim treenv As New TreeNode(dbt.Name & "/" & ap.Name)
                        treenv.ImageIndex = 12
                        treenv.SelectedImageIndex = 12

                        ' The Tag and the combobox item hold the same "table/page" text, so
                        ' PageCombobox_SelectedIndexChanged and the grid handler can find a page
                        ' by it.
                        treenv.Tag = dbt.Name & "/" & ap.Name
                        trpages.Nodes.Add(treenv)
                        PageCombobox.Items.Add(treenv.Tag)
                    Else
                        ' A page that is not listed is cleared from ActiveEditingPage, so the
                        ' FindStringExact below cannot land on a page that is no longer offered.
                        If ActiveEditingPage = dbt.Name & "/" & ap.Name Then
                            ActiveEditingPage = ""
                        End If
                    End If
                Next
            End If
            If dbt.Type.ToLower <> "customview" Then
                Dim recordcountn As New TreeNode(dbt.Name)
                recordcountn.Tag = dbt
                Me.TreeViewComponents.Nodes("recordcounts").Nodes.Add(recordcountn)
            End If
        Next
        ' FindStringExact is a case-insensitive whole-name match that returns -1 when nothing
        ' matches, which clears the selection. With no page named, the first page is selected.
        If ActiveEditingPage = "" Then
            PageCombobox.SelectedIndex = If(PageCombobox.Items.Count > 0, 0, -1)
        Else
            PageCombobox.SelectedIndex = PageCombobox.FindStringExact(ActiveEditingPage)
        End If
    End Sub

    ''' <summary>
    ''' Builds the full component palette. The string indexer returns Nothing for a missing key, so
    ''' each named top-level node must already exist, or the Expand calls below throw, and this
    ''' method has no error handling.
    ''' </summary>
    Private Sub SetDesignerComponents()
        Me.TreeViewComponents.Nodes("charts").Nodes.Clear()

        SetDesignerPagesComponent()

        For Each chartname As String In ChartTypeList
            ' The image key comes from the chart name. For example, "Bar Chart" becomes
            ' "barchart48.png".
            Dim imagekeystring As String = chartname.Replace(" ", "").ToLower.Trim & "48.png"
            Dim treenode As New TreeNode(chartname)
            treenode.ImageKey = imagekeystring
            treenode.SelectedImageKey = imagekeystring
            treenode.Tag = chartname
            Me.TreeViewComponents.Nodes("charts").Nodes.Add(treenode)
        Next
        Me.TreeViewComponents.Nodes("layout").Expand()
        Me.TreeViewComponents.Nodes("recordcounts").Expand()

        Me.TreeViewComponents.Nodes("pages").Expand()
        Me.TreeViewComponents.Nodes("charts").Expand()
        Me.TreeViewComponents.Nodes("menu").Expand()
        Me.TreeViewComponents.Nodes("customview").Expand()
        Me.TreeViewComponents.Nodes("pagecomponent").Expand()

        ' The page components tree is rebuilt before the page is selected again below.
        UpdateComponentTreeView()

        If ActiveEditingPage = "" Then
            PageCombobox.SelectedIndex = 0
        Else
            PageCombobox.SelectedIndex = PageCombobox.FindStringExact(ActiveEditingPage)
        End If

        ' Called directly because setting the same index as before raises no SelectedIndexChanged
        ' event, so this makes sure the page contents are loaded.
        PageCombobox_SelectedIndexChanged()
    End Sub

    ''' <summary>
    ''' Draws three levels. Row nodes (image 14) are tagged with PageSectionsComponents, column
    ''' nodes (image 13) are tagged with SectionsColumnsComponents, and their components are added
    ''' through AddTreeNodeToPageComponent. Errors are written to the log instead of being shown.
    ''' </summary>
    Public Sub UpdateComponentTreeView()

        Try
            TreeViewPageComponents.Nodes.Clear()

            For Each sectionin As PageSectionsComponents In AllSectionComponents


                Dim tn As New TreeNode("Section - Row - " & sectionin.ContainerClass)
                tn.SelectedImageIndex = 14
                tn.ImageIndex = 14
                tn.Tag = sectionin
                TreeViewPageComponents.Nodes.Add(tn)


                For Each dv As SectionsColumnsComponents In sectionin.Components
                    Dim colwid As String = dv.ColumnWidth
                    ' A column with no width is labelled "No Grid" in the tree.
                    If dv.ColumnWidth = "" Then
                        colwid = "No Grid"
                    End If
                    Dim dsd As New TreeNode(colwid)
                    dsd.SelectedImageIndex = 13
                    dsd.ImageIndex = 13
                    dsd.Tag = dv
                    tn.Nodes.Add(dsd)


                    For Each ccomp As DashboardComponents In dv.Components

                        AddTreeNodeToPageComponent(dsd, ccomp)
                    Next
                Next

            Next

            TreeViewPageComponents.ExpandAll()
            ' The earlier selection is found again by Name across all levels. If no node matches,
            ' First throws, and with no rows, Item(0) throws. Either way the error is only logged
            ' and no node is selected.
            If SelectedNode IsNot Nothing Then
                TreeViewPageComponents.SelectedNode = TreeViewPageComponents.Nodes.Find(SelectedNode.Name, True).First
            Else
                TreeViewPageComponents.SelectedNode = TreeViewPageComponents.Nodes.Item(0)
            End If
        Catch ex As Exception
            Writelog(ex.StackTrace, True)
        End Try

    End Sub


End Class
