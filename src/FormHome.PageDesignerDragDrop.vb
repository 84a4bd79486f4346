' Handles the page designer's editing. Components are added to the current page's model from the
' palette tree or a double click, and nodes are moved by drag and drop inside the page tree. The
' designer switches between regular pages and "/" design pages, adds sections and columns, and
' keeps node captions in step with property edits. The model is nested: AllSectionComponents holds
' PageSectionsComponents (rows), which hold SectionsColumnsComponents, which hold
' DashboardComponents; tab-style components hold TabPage objects with their own Components.
' ActiveComp, SelectedNode and SelectedTreeIndex carry the drop or selection target between
' handlers, and most edits end with UpdateComponentTreeView so the tree is rebuilt from the model.
Imports System.Xml.Serialization
Imports FastColoredTextBoxNS
Imports System.ComponentModel
Imports EvvaNex.Model.Context.Sqlite
Imports EvvaNex.Model
Imports System.Linq.Expressions
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports System.ComponentModel.Design
Imports System.Security.Permissions
Imports EvvaNex.Model.Context.MySql
Imports EvvaNex.Model.Context.Pgsql

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places dscomp in the model according to the runtime type of ActiveComp and the CompType
    ''' strings of both components, then rebuilds the tree. IsFilterComp marks whichever column
    ''' receives the component with HasForm. colwidth is used only when a plain component dropped on
    ''' a section has to be wrapped in a new column.
    ''' </summary>
    Private Sub AddNewComponentToPageView(ByVal dscomp As DashboardComponents, Optional ByVal IsFilterComp As Boolean = False,
                                          Optional ByVal colwidth As String = "col-md-6")
        ' Any exception ends the method silently, before UpdateComponentTreeView runs.
        Try
            If ActiveComp.GetType() = GetType(DashboardComponents) Then
                Dim dsactivecomp As DashboardComponents = ActiveComp
                ' Dropping a tab-style component onto another of the same kind adds a page rather
                ' than nesting one. The button text swaps the kind word and numbers the new page.
                ' For example, a "FormWizard" with 2 pages gets "Step 3".
                If dsactivecomp.CompType = dscomp.CompType And dsactivecomp.CompType = "TabPage" Then
                    Dim tabcomp As TabPageComponent = dsactivecomp.Component
                    Dim newstep As New TabPage(tabcomp)
                    newstep.ButtonText = tabcomp.DisplayAs.Replace("FormWizard", "Step") _
                           .Replace("TabPage", "Tab").Replace("Accordion", "Title") & " " & (tabcomp.Pages.Count + 1)
                    tabcomp.Pages.Add(newstep)
                ElseIf dscomp.CompType = "Column" And dsactivecomp.CompType = "Column" Then
                    Dim newsection As New PageSectionsComponents
                    Dim newcolumn As SectionsColumnsComponents = dscomp.Component
                    If IsFilterComp Then
                        newcolumn.HasForm = True
                    End If
                    newsection.Components.Add(newcolumn)
                    dsactivecomp.Component.Components.add(New DashboardComponents(newsection, "Row"))
                ElseIf dsactivecomp.CompType = "Row" And dscomp.CompType = "Column" Then
                    Dim rowcomp As PageSectionsComponents = dsactivecomp.Component
                    Dim newcolumn As SectionsColumnsComponents = dscomp.Component
                    If IsFilterComp Then
                        newcolumn.HasForm = True
                    End If
                    rowcomp.Components.Add(newcolumn)
                ElseIf dsactivecomp.CompType = "Column" Then
                    Dim currentcolcomp As SectionsColumnsComponents = dsactivecomp.Component
                    If IsFilterComp Then
                        currentcolcomp.HasForm = True
                    End If
                    currentcolcomp.Components.Add(dscomp)
                Else
                    ' For the remaining component targets, the new component is inserted as a
                    ' sibling just before the selected node, using its index in the parent TabPage
                    ' or column. Any other parent type is left unchanged.
                    If SelectedNode.Parent.Tag.GetType() = GetType(TabPage) Then
                        Dim s As TabPage = SelectedNode.Parent.Tag
                        s.Components.Insert(SelectedTreeIndex, dscomp)
                    ElseIf SelectedNode.Parent.Tag.GetType() = GetType(SectionsColumnsComponents) Then
                        Dim s As SectionsColumnsComponents = SelectedNode.Parent.Tag
                        If IsFilterComp Then
                            s.HasForm = True
                        End If
                        s.Components.Insert(SelectedTreeIndex, dscomp)
                    End If
                End If
            ElseIf ActiveComp.GetType() = GetType(PageSectionsComponents) Then
                If dscomp.CompType = "Column" Then
                    Dim s As PageSectionsComponents = ActiveComp
                    If IsFilterComp Then
                        dscomp.Component.HasForm = True
                    End If
                    s.Components.Add(dscomp.Component)
                ElseIf dscomp.CompType = "Row" Then
                    Dim activesection As PageSectionsComponents = ActiveComp
                    Dim newsection As New PageSectionsComponents
                    Dim newcolumn As New SectionsColumnsComponents
                    If IsFilterComp Then
                        newcolumn.HasForm = True
                    End If
                    newsection.Components.Add(newcolumn)
                    AllSectionComponents.Insert(AllSectionComponents.IndexOf(activesection), newsection)
                Else
                    ' A plain component cannot sit directly in a section, so it gets its own
                    ' column of width colwidth.
                    Dim columnsec As New SectionsColumnsComponents
                    columnsec.Components.Add(dscomp)
                    columnsec.ColumnWidth = colwidth
                    If IsFilterComp Then
                        columnsec.HasForm = True
                    End If
                    DirectCast(ActiveComp, PageSectionsComponents).Components.Add(columnsec)
                End If
            ElseIf ActiveComp.GetType() = GetType(SectionsColumnsComponents) Then
                ' Dropping a column on a column puts the new column before the selected one,
                ' inside the same parent container.
                If dscomp.CompType = "Column" Then
                    If SelectedNode.Parent.Tag.GetType() = GetType(DashboardComponents) Then
                        'Current selected column can be inside other components such as tabpage
                        'if so we should insert the column component in to child component not in the current section
                        DirectCast(SelectedNode.Parent.Tag, DashboardComponents).Component.Components.Insert(SelectedTreeIndex, dscomp.Component)
                    Else
                        'If current selected section
                        SelectedNode.Parent.Tag.Components.Insert(SelectedTreeIndex, dscomp.Component)
                    End If

                Else
                    ' Other components dropped on a column are appended to it.
                    ActiveComp.Components.Add(dscomp)
                End If
                ' HasForm goes on the active column here, whichever branch above ran.
                If IsFilterComp Then
                    ActiveComp.HasForm = True
                End If
            ElseIf ActiveComp.GetType() = GetType(TabPage) Then
                ' Columns dropped on a TabPage need a section around them, which is added as a
                ' "Row" component, as in the column-on-column case above.
                If dscomp.CompType = "Column" Then
                    Dim newsection As New PageSectionsComponents
                    Dim newcolumn As SectionsColumnsComponents = dscomp.Component
                    If IsFilterComp Then
                        newcolumn.HasForm = True
                    End If
                    newsection.Components.Add(newcolumn)
                    ActiveComp.Components.add(New DashboardComponents(newsection, "Row"))
                Else
                    Dim activetab As TabPage = ActiveComp
                    Dim tabcomp As TabPageComponent = DirectCast(SelectedNode.Parent.Tag, DashboardComponents).Component
                    activetab.Components.Add(dscomp)
                End If
            End If
            Call UpdateComponentTreeView()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking a palette entry adds it the same way as dropping it. Level-0 nodes are
    ''' category headers and are ignored.
    ''' </summary>
    Private Sub TreeViewComponents_DoubleClick() Handles TreeViewComponents.DoubleClick
        Dim treeselectednode = TreeViewComponents.SelectedNode
        If treeselectednode IsNot Nothing AndAlso treeselectednode.Level > 0 Then
            Call CreateNewDashboardComponentNode(treeselectednode)
        End If
    End Sub
    ''' <summary>
    ''' Points AllSectionComponents at the list for the page chosen in the combo box, so later edits
    ''' go to that page's model. It also resets the selection and rebuilds the tree.
    ''' </summary>
    Private Sub PageCombobox_SelectedIndexChanged() Handles PageCombobox.SelectedIndexChanged
        Try
            If Not PageCombobox.Text.Contains("/") Then 'so that is not a design page but a normal page
                If PageCombobox.Text = "Index" Then
                    AllSectionComponents = IndexPageSections
                Else
                    ' Page names are matched without regard to case. If nothing matches,
                    ' AllSectionComponents keeps the previous page's list.
                    Dim actdash As DashboardPage = DashboardPages.FirstOrDefault(Function(d) d.Name.ToLower() = PageCombobox.Text.ToLower())
                    If actdash IsNot Nothing Then
                        AllSectionComponents = actdash.PageSection
                    End If
                End If
                ' Only pages other than Index and Home can be removed.
                If PageCombobox.Text <> "Index" And PageCombobox.Text <> "Home" Then
                    BtnRemoveDashboard.Enabled = True
                Else
                    BtnRemoveDashboard.Enabled = False
                End If
            Else
                BtnRemoveDashboard.Enabled = False
                ' The current design page's bound fields are updated before that page is fetched,
                ' so the field list below is read after that update.
                UpdateCurrentDesignPageBindFields()
                Dim seldesignpage = GetCurrentDesignPage()
                AllSectionComponents = seldesignpage.ViewComponents
                Dim selecteddesigntype As String = seldesignpage.Type.ToLower
                ' Rebuilds the field names shown for the design page. The source depends on the
                ' page type, and unknown types leave the list empty.
                ActiveDesignPageFieldsList.Clear()
                If selecteddesigntype = "list" Then
                    For Each ls As ActionListField In seldesignpage.ListFields()
                        ' List fields prefer their expression and fall back to the complete field
                        ' name when the expression is empty.
                        If ls.FieldExpression <> "" Then
                            ActiveDesignPageFieldsList.Add(ls.FieldExpression)
                        Else
                            ActiveDesignPageFieldsList.Add(ls.FieldCompleteName)
                        End If
                    Next
                ElseIf selecteddesigntype = "view" Then
                    For Each ls As ActionViewField In seldesignpage.ViewFields
                        ActiveDesignPageFieldsList.Add(ls.FieldName)
                    Next
                ElseIf selecteddesigntype = "edit" Or selecteddesigntype = "add" Then
                    For Each ls As ActionFormField In seldesignpage.FormFields
                        ActiveDesignPageFieldsList.Add(ls.FieldName)
                    Next
                End If
            End If
            ' Clears the selection so that no index or property-grid object from the previous page
            ' is used on the new one.
            SelectedTreeIndex = -1
            PageComponentPropertyGrid.SelectedObject = Nothing
            Call UpdateComponentTreeView()
            ActiveEditingPage = PageCombobox.Text
        Catch ex As Exception
        End Try
        ' Runs outside the Try, so the caption follows the combo box even when loading the page
        ' failed. A "/" becomes "-" in the caption.
        LabelCurrentPageComponent.Text = StrConv(PageCombobox.Text.Replace("/", "-"), VbStrConv.ProperCase) & " Components"
    End Sub
    Public Sub TreeViewComponents_ItemDrag(sender As Object, ByVal e As ItemDragEventArgs) Handles TreeViewComponents.ItemDrag
        Try
            ' Top-level nodes of the palette cannot be dragged. The check uses the dragged node,
            ' e.Item.
            If DirectCast(e.Item, TreeNode).Level > 0 Then
                DoDragDrop(e.Item, DragDropEffects.Move)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the palette, every node of the page tree can be dragged, including top-level
    ''' sections.
    ''' </summary>
    Public Sub TreeViewPageComponents_ItemDrag(sender As Object, ByVal e As ItemDragEventArgs) _
        Handles TreeViewPageComponents.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Public Sub TreeViewPageComponents_DragDrop(sender As Object, ByVal e As DragEventArgs) _
        Handles TreeViewPageComponents.DragDrop
        Try
            ' Only TreeNode payloads are handled, whether from the palette or from this tree
            ' itself.
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                Dim point As Point = TreeViewPageComponents.PointToClient(New Point(e.X, e.Y))
                Dim targetNode As TreeNode
                ' A drop on empty space below the nodes targets the last top-level node, which is
                ' the last section.
                If TreeViewPageComponents.GetNodeAt(point) Is Nothing Then
                    targetNode = TreeViewPageComponents.Nodes(TreeViewPageComponents.Nodes.Count - 1)
                Else
                    targetNode = TreeViewPageComponents.GetNodeAt(point)
                End If

                ' Records the target as the current selection. These are the fields
                ' AddNewComponentToPageView reads when a new component is added.
                SelectedTreeIndex = targetNode.Index
                SelectedNode = targetNode
                ActiveComp = targetNode.Tag
                SelectedComp = targetNode.Name
                Dim newNode As TreeNode = e.Data.GetData("System.Windows.Forms.TreeNode")
                Dim sourceobj = newNode.Tag
                ' The handling is chosen by comparing the full type names of the source and target
                ' Tags.
                Dim sourceType As String = sourceobj.GetType().ToString()
                Dim targetobj = targetNode.Tag
                Dim TargetType As String = targetobj.GetType().ToString()
                If sourceType = GetType(PageSectionsComponents).ToString() Then
                    If TargetType = GetType(PageSectionsComponents).ToString() Then
                        Dim clonedNode As TreeNode = newNode.Clone
                        TreeViewPageComponents.Nodes.Insert(targetNode.Index, clonedNode)
                        Dim newsec As PageSectionsComponents = newNode.Tag
                        Dim targetpos As Integer = targetNode.Index - 1
                        If newNode.Parent Is targetNode.Parent AndAlso newNode.Index < targetNode.Index Then targetpos -= 1
                        AllSectionComponents.Remove(newsec)
                        Dim clonedsection As PageSectionsComponents = clonedNode.Tag
                        ' The tree insert above pushes the target down one place, so
                        ' targetNode.Index - 1 is where the clone now sits, just before the
                        ' target. When the source sat before the target, its removal from the
                        ' list moves the target up one place, so targetpos is one lower. For
                        ' example, with the target at 2 and the source after it, the clone goes
                        ' in at 2, the target moves to 3, and the section is inserted at 2.
                        AllSectionComponents.Insert(targetpos, clonedsection)
                    End If
                    ' The original node is removed from the tree once its clone has been placed.
                    newNode.Remove()
                ElseIf sourceType = GetType(SectionsColumnsComponents).ToString() Then
                    ' A column dropped on a section is appended at the end of that section, in
                    ' both the tree and the model, and removed from its old section.
                    If TargetType = GetType(PageSectionsComponents).ToString() Then
                        Dim clonedNode As TreeNode = newNode.Clone
                        targetNode.Nodes.Add(clonedNode)
                        DirectCast(targetNode.Tag, PageSectionsComponents).Components.Add(
                            DirectCast(clonedNode.Tag, SectionsColumnsComponents))
                        DirectCast(newNode.Parent.Tag, PageSectionsComponents).Components.Remove(
                            DirectCast(newNode.Tag, SectionsColumnsComponents))
                    ElseIf TargetType = GetType(SectionsColumnsComponents).ToString() Then
                        ' A column dropped on a column lands just before the target. For example,
                        ' in a section with columns [A,B,C], dragging A onto C gives a target
                        ' index of 2, lowered to 1 because A came first. Removing A leaves [B,C],
                        ' and inserting at 1 gives [B,A,C].
                        Dim clonedNode As TreeNode = newNode.Clone
                        DirectCast(newNode.Parent.Tag, PageSectionsComponents).Components.Remove(
                            DirectCast(newNode.Tag, SectionsColumnsComponents))
                        ' The model removal has already happened, so the index is lowered when the
                        ' source preceded the target in the same section.
                        Dim targetpos As Integer = targetNode.Index
                        If newNode.Parent Is targetNode.Parent AndAlso newNode.Index < targetpos Then targetpos -= 1
                        DirectCast(targetNode.Parent.Tag, PageSectionsComponents).Components.Insert(
                            targetpos, DirectCast(clonedNode.Tag, SectionsColumnsComponents))
                        targetNode.Parent.Nodes.Insert(targetNode.Index, clonedNode)
                    End If
                    newNode.Remove()
                ElseIf sourceType = GetType(TabPage).ToString() And TargetType = GetType(TabPage).ToString() Then
                    'Step component can be only inserted in Step component
                    If targetNode.Parent.Tag.GetType = GetType(DashboardComponents) Then
                        Dim targetpos As Integer = targetNode.Index
                        If newNode.Parent Is targetNode.Parent AndAlso newNode.Index < targetpos Then targetpos -= 1
                        ' The TabPage object itself moves between the Pages lists. Only the tree
                        ' node is cloned.
                        DirectCast(
                            DirectCast(newNode.Parent.Tag, DashboardComponents).Component, TabPageComponent).Pages.Remove(
                            DirectCast(newNode.Tag, TabPage))
                        DirectCast(
                            DirectCast(targetNode.Parent.Tag, DashboardComponents).Component, TabPageComponent).Pages.Insert(
                            targetpos, DirectCast(newNode.Tag, TabPage))
                        targetNode.Parent.Nodes.Insert(targetNode.Index, newNode.Clone)
                        newNode.Remove()
                    End If

                ElseIf sourceType = GetType(DashboardComponents).ToString() Then
                    ' A component dropped on a column is appended to that column and removed from
                    ' the container of its old parent node.
                    If TargetType = GetType(SectionsColumnsComponents).ToString() Then
                        Dim clonedNode As TreeNode = newNode.Clone
                        targetNode.Nodes.Add(clonedNode)
                        targetNode.Tag.Components.add(DirectCast(clonedNode.Tag, DashboardComponents))
                        newNode.Parent.Tag.Components.remove(DirectCast(newNode.Tag, DashboardComponents))
                    ElseIf TargetType = GetType(DashboardComponents).ToString() Then
                        'Drop a component node on a component node, insert before the target component
                        If newNode.Parent.Tag.GetType = GetType(TabPage) Then
                            DirectCast(newNode.Parent.Tag, TabPage).Components.Remove(
                                DirectCast(newNode.Tag, DashboardComponents))
                        ElseIf newNode.Parent.Tag.GetType = GetType(SectionsColumnsComponents) Then
                            DirectCast(newNode.Parent.Tag, SectionsColumnsComponents).Components.Remove(
                                DirectCast(newNode.Tag, DashboardComponents))
                        End If
                        Dim clonedNode As TreeNode = newNode.Clone
                        ' The tree insert uses the target's index and the model insert the same
                        ' index, one lower when the source sat before the target in the same
                        ' container, so the moved component lands just before the target in both.
                        Dim targetpos As Integer = targetNode.Index
                        If newNode.Parent Is targetNode.Parent AndAlso newNode.Index < targetpos Then targetpos -= 1
                        targetNode.Parent.Tag.Components.Insert(targetpos, clonedNode.Tag)
                        targetNode.Parent.Nodes.Insert(targetNode.Index, clonedNode)
                    ElseIf TargetType = GetType(TabPage).ToString() Then
                        ' A component dropped on a TabPage is removed from its old container and
                        ' appended to the end of the tab.
                        If newNode.Parent.Tag.GetType = GetType(TabPage) Then
                            DirectCast(newNode.Parent.Tag, TabPage).Components.Remove(
                                DirectCast(newNode.Tag, DashboardComponents))
                        ElseIf newNode.Parent.Tag.GetType = GetType(SectionsColumnsComponents) Then
                            DirectCast(newNode.Parent.Tag, SectionsColumnsComponents).Components.Remove(
                                DirectCast(newNode.Tag, DashboardComponents))

                        End If
                        Dim s As TabPage = targetNode.Tag
                        Dim clonedNode As TreeNode = newNode.Clone()
                        s.Components.Add(clonedNode.Tag)
                        targetNode.Nodes.add(clonedNode)
                    ElseIf TargetType = GetType(PageSectionsComponents).ToString() Then
                        ' A component dropped on a section needs a column. The old parent column
                        ' node is cloned for its caption, stripped of children and given only the
                        ' moved node. Its Tag is then replaced by a new column.
                        Dim clonedNode As TreeNode = newNode.Parent.Clone
                        clonedNode.Nodes.Clear()
                        clonedNode.Nodes.Add(newNode.Clone)
                        targetNode.Nodes.Add(clonedNode)
                        DirectCast(newNode.Parent.Tag, SectionsColumnsComponents).Components.Remove(
                            DirectCast(newNode.Tag, DashboardComponents))
                        Dim newcomp As New SectionsColumnsComponents()
                        clonedNode.Tag = newcomp
                        Dim movedcomp = DirectCast(newNode.Tag, DashboardComponents)
                        ' The new column copies the width of the column the component came from.
                        ' That column is still reachable through the old parent node at this
                        ' point.
                        newcomp.ColumnWidth = DirectCast(newNode.Parent.Tag, SectionsColumnsComponents).ColumnWidth
                        newcomp.Components.add(movedcomp)
                        DirectCast(targetNode.Tag, PageSectionsComponents).Components.Add(newcomp)
                    End If
                    newNode.Remove()
                ElseIf TargetType = GetType(TabPage).ToString() Then
                    'if the target is a tabpage the only component that can be dropped is a TabPage
                    If DirectCast(targetobj, TabPage).Parent.DisplayAs = sourceobj.ToString() Then
                        MsgBox(sourceobj.ToString() & " child cannot contain another " & sourceobj.ToString(),
                               vbInformation, "Component destination not supported")
                    Else
                        CreateNewDashboardComponentNode(newNode)
                    End If
                Else
                    CreateNewDashboardComponentNode(newNode)
                End If
            End If
        Catch ex As Exception
            ' Any failure during the move ends in this message, whatever stage the move had
            ' reached.
            MsgBox("Sorry cannot drop the component at this place")
        End Try
    End Sub

    Public Sub TreeView_DragEnter(sender As Object, ByVal e As DragEventArgs) _
        Handles TreeViewPageComponents.DragEnter
        ' Every drag entering the page tree is accepted as a move. The payload is checked only on
        ' drop.
        e.Effect = DragDropEffects.Move
    End Sub


    Private Sub ButtonNewColumnComponent_Click() Handles ButtonNewColumnComponent.Click
        Dim selsectionnode As TreeNode
        ' Walks up from the selected node to its section node. Level 2 nodes are components inside
        ' a column, level 1 nodes are columns, and level 0 nodes are sections.
        If SelectedNode.Level = 2 Then
            selsectionnode = SelectedNode.Parent.Parent
        ElseIf SelectedNode.Level = 1 Then
            selsectionnode = SelectedNode.Parent
        Else
            selsectionnode = SelectedNode
        End If
        Dim activecolsection As PageSectionsComponents = selsectionnode.Tag
        Dim newcolumn As New SectionsColumnsComponents
        ' New columns added from this button always start at width "col-md-4".
        newcolumn.ColumnWidth = "col-md-4"
        activecolsection.Components.Add(newcolumn)
        UpdateComponentTreeView()
    End Sub

    Private Sub ButtonNewSectionComponent_Click() Handles ButtonNewSectionComponent.Click
        ' A new section always gets one empty column and goes at the end of the current page's
        ' section list.
        Dim newsection As New PageSectionsComponents
        Dim column As New SectionsColumnsComponents
        newsection.Components.Add(column)
        AllSectionComponents.Add(newsection)
        UpdateComponentTreeView()
    End Sub
    ''' <summary>
    ''' Keeps the selected tree node's caption in step with the property just edited in the grid,
    ''' and handles the two properties that affect other state.
    ''' </summary>
    Private Sub PageComponentPropertyGrid_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PageComponentPropertyGrid.PropertyValueChanged
        Try
            If e.ChangedItem.Label = "ColumnWidthClass" Then
                ' An empty width class is shown as "No Grid" so that the node never has a blank
                ' caption.
                If e.ChangedItem.Value = "" Then
                    SelectedNode.Text = "No Grid"
                Else
                    SelectedNode.Text = e.ChangedItem.Value
                End If
            ElseIf e.ChangedItem.Label = "ContainerClass" Then
                ' Section nodes are captioned "Section - Row - " followed by the container class.
                SelectedNode.Text = "Section - Row - " & e.ChangedItem.Value
            ElseIf e.ChangedItem.Label = "Title" Then
                SelectedNode.Text = e.ChangedItem.Value
            ElseIf e.ChangedItem.Label = "PageLink" Then
                'In order to save the pages referred by buttons during page design, we need access to the link first value
                CurrentButtonLinkInDesignPage = e.ChangedItem.Value
                SetBrowsableButtonComponent()
            ElseIf e.ChangedItem.Label = "On Submit Step Form" Then
                ' SubmitToPage is shown only when the step form submits all forms. The change is
                ' set through SetBrowsableProperty for the TabPage type.
                If e.ChangedItem.Value = "Submit All Forms" Then
                    SetBrowsableProperty(Of TabPage)("SubmitToPage", True)
                Else
                    SetBrowsableProperty(Of TabPage)("SubmitToPage", False)
                End If
                ' Reassigning the selected object makes the grid rebuild its rows, so that the
                ' property list reflects the browsable change just made.
                PageComponentPropertyGrid.SelectedObject = ActiveComp
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
