' Handles selection in the page component tree and builds new components from palette nodes. On
' selection, it records the chosen node and the object in its Tag as ActiveComp. It sets
' CurrentDashList to the list that holds the selection, and it enables or disables the delete
' controls when a main page is involved. Through SetBrowsableProperty it chooses which properties
' the grid exposes for the selected kind of component. The lookup functions turn PageCombobox text
' of the form "table/page" into a DBTable or ActionPage from ActiveTables.
' CreateNewDashboardComponentNode wraps a new component in DashboardComponents and passes it, with
' a column width class, to AddNewComponentToPageView.
Imports System.CodeDom
Imports FastColoredTextBoxNS
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the TabPageComponent that owns the most recently selected TabPage node. It is assigned
    ''' only on that branch, so after other selections it still refers to the earlier container.
    ''' </summary>
    Public ActiveTabPageParent As TabPageComponent

    ''' <summary>
    ''' Branches on the runtime type of the node's Tag: a DashboardComponents wrapper, a row
    ''' (PageSectionsComponents), a single TabPage or a column (SectionsColumnsComponents). Any
    ''' exception from any branch ends up in one message box, including a null parent.
    ''' </summary>
    Private Sub TreeViewPageComponents_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewPageComponents.AfterSelect
        Try
            ' Index is the node's position among its siblings, not its position in the whole tree.
            SelectedTreeIndex = e.Node.Index
            SelectedNode = e.Node

            ' Tag is untyped, so later member access on ActiveComp is late bound and fails at run
            ' time if a member is missing.
            ActiveComp = e.Node.Tag

            ' Root nodes have no parent, so -1 marks a top-level selection.
            If e.Node.Parent IsNot Nothing Then
                SelectedParentIndex = e.Node.Parent.Index
            Else
                SelectedParentIndex = -1
            End If


            ' Types are compared by full name string, while the inner checks below compare the
            ' short Name.
            Dim typestr = ActiveComp.GetType().ToString()

            If typestr = GetType(DashboardComponents).ToString() Then
                If ActiveComp.Component.GetType().Name = "PageComponent" Then

                    ' PageComponent selections skip the Else branch, so the property grid and the
                    ' delete controls are not touched here on this path.
                    UpdatePageComponentProperty()



                Else

                    If ActiveComp.Component.GetType().Name = "TabPageComponent" Then
                        Dim tabcomp = CType(ActiveComp.Component, TabPageComponent)
                        ' Each known DisplayAs value shows one set of TabPageComponent properties.
                        ' For example, "FormWizard" shows the header and wizard fields and hides
                        ' the tab layout fields. Any other value changes nothing and leaves the
                        ' previous browsable state in place.
                        If tabcomp.DisplayAs = "FormWizard" Then
                            SetBrowsableProperty(Of TabPageComponent)("ThemeColor", True)
                            SetBrowsableProperty(Of TabPageComponent)("HeaderTitle", True)
                            SetBrowsableProperty(Of TabPageComponent)("HeaderSubTitle", True)
                            SetBrowsableProperty(Of TabPageComponent)("WizardStyle", True)
                            SetBrowsableProperty(Of TabPageComponent)("NavType", False)
                            SetBrowsableProperty(Of TabPageComponent)("TabOrientation", False)
                            SetBrowsableProperty(Of TabPageComponent)("Justfied", False)
                            SetBrowsableProperty(Of TabPageComponent)("Card", False)
                        ElseIf tabcomp.DisplayAs = "TabPage" Then
                            SetBrowsableProperty(Of TabPageComponent)("ThemeColor", False)
                            SetBrowsableProperty(Of TabPageComponent)("NavType", True)
                            SetBrowsableProperty(Of TabPageComponent)("TabOrientation", True)
                            SetBrowsableProperty(Of TabPageComponent)("Justfied", True)
                            SetBrowsableProperty(Of TabPageComponent)("Card", True)
                            SetBrowsableProperty(Of TabPageComponent)("HeaderTitle", False)
                            SetBrowsableProperty(Of TabPageComponent)("HeaderSubTitle", False)
                            SetBrowsableProperty(Of TabPageComponent)("WizardStyle", False)
                        ElseIf tabcomp.DisplayAs = "Modal" Then
                            SetBrowsableProperty(Of TabPageComponent)("ThemeColor", False)
                            SetBrowsableProperty(Of TabPageComponent)("NavType", False)
                            SetBrowsableProperty(Of TabPageComponent)("TabOrientation", False)
                            SetBrowsableProperty(Of TabPageComponent)("Justfied", False)
                            SetBrowsableProperty(Of TabPageComponent)("Card", False)
                            SetBrowsableProperty(Of TabPageComponent)("HeaderTitle", False)
                            SetBrowsableProperty(Of TabPageComponent)("HeaderSubTitle", False)
                            SetBrowsableProperty(Of TabPageComponent)("WizardStyle", False)
                        ElseIf tabcomp.DisplayAs = "Accordion" Then
                            SetBrowsableProperty(Of TabPageComponent)("ThemeColor", False)
                            SetBrowsableProperty(Of TabPageComponent)("NavType", False)
                            SetBrowsableProperty(Of TabPageComponent)("TabOrientation", False)
                            SetBrowsableProperty(Of TabPageComponent)("Justfied", False)
                            SetBrowsableProperty(Of TabPageComponent)("Card", False)
                            SetBrowsableProperty(Of TabPageComponent)("HeaderTitle", False)
                            SetBrowsableProperty(Of TabPageComponent)("HeaderSubTitle", False)
                            SetBrowsableProperty(Of TabPageComponent)("WizardStyle", False)
                        End If
                    End If


                    ' For a button, its LinkPath is stored before SetBrowsableButtonComponent is
                    ' called, and the grid's SelectedObject is not assigned on this path.
                    If ActiveComp.Component.GetType() = GetType(ButtonComponent) Then
                        CurrentButtonLinkInDesignPage = ActiveComp.Component.LinkPath
                        SetBrowsableButtonComponent()
                    Else
                        PageComponentPropertyGrid.SelectedObject = ActiveComp.Component

                    End If

                    ' A MainPageComponent can never be deleted, so both the toolbar button and the
                    ' menu item are disabled. Any other component re-enables them.
                    If ActiveComp.Component.GetType().Name = "MainPageComponent" Then

                        ButtonDeletePageComponent.Enabled = False
                        MenuDeleteComponent.Enabled = False
                    Else
                        ButtonDeletePageComponent.Enabled = True
                        MenuDeleteComponent.Enabled = True

                    End If


                End If

                ' This runs for every DashboardComponents selection, PageComponent included, and
                ' it needs a parent node. A root-level wrapper raises an exception here, and the
                ' outer Catch reports it. The parent is either another wrapper, whose inner
                ' Component holds the list, or a container that exposes Components directly. In
                ' both cases CurrentDashList ends up as the sibling list of the selection.
                Dim parentnode = e.Node.Parent.Tag
                If parentnode.GetType = GetType(DashboardComponents) Then
                    CurrentDashList = parentnode.Component.Components
                Else
                    CurrentDashList = parentnode.Components
                End If

            Else
                If typestr = GetType(PageSectionsComponents).ToString() Then
                    ' Rows live in the top-level AllSectionComponents list, so that list becomes
                    ' the current one for row operations.
                    CurrentDashList = AllSectionComponents

                    ' A row cannot be deleted if any of its columns holds a MainPage component.
                    ' Exit For leaves only the inner loop, but once the flag is True it stays
                    ' True. The inner Try swallows failures such as a cast error, and the result
                    ' then reflects only what was scanned before the failure.
                    Dim Hasmainpage = False
                    Try
                        For Each section In ActiveComp.Components

                            For Each pcomp As DashboardComponents In section.Components
                                If pcomp.CompType = "MainPage" Then
                                    Hasmainpage = True
                                    Exit For
                                End If
                            Next

                        Next
                    Catch ex As Exception

                    End Try
                    If Hasmainpage = True Then

                        ButtonDeletePageComponent.Enabled = False
                        MenuDeleteComponent.Enabled = False

                    Else

                        ButtonDeletePageComponent.Enabled = True
                        MenuDeleteComponent.Enabled = True

                    End If

                ElseIf typestr = GetType(TabPage).ToString() Then
                    ' A TabPage node's parent carries the wrapper of its TabPageComponent.
                    ' CurrentDashList becomes that component's Pages, so list operations act on
                    ' the sibling tabs.
                    Dim formcomponent As DashboardComponents = CType(e.Node.Parent.Tag, DashboardComponents)
                    ActiveTabPageParent = CType(formcomponent.Component, TabPageComponent)
                    CurrentDashList = ActiveTabPageParent.Pages
                    ' DisplayAs of the owning container decides which TabPage fields are exposed.
                    ' For example, Modal shows the modal size, backdrop and button fields, and
                    ' Accordion shows the wrapper class and OpenByDefault.
                    If ActiveTabPageParent.DisplayAs = "FormWizard" Then
                        SetBrowsableProperty(Of TabPage)("SubmitOnNext", True)
                        SetBrowsableProperty(Of TabPage)("ButtonSubText", True)
                        ' SubmitToPage is shown only when this wizard step's SubmitOnNext is
                        ' exactly "Submit All Forms".
                        If ActiveComp.SubmitOnNext = "Submit All Forms" Then
                            SetBrowsableProperty(Of TabPage)("SubmitToPage", True)
                        Else
                            SetBrowsableProperty(Of TabPage)("SubmitToPage", False)
                        End If

                        SetBrowsableProperty(Of TabPage)("NextButtonText", True)
                        SetBrowsableProperty(Of TabPage)("AccordionWrapperClass", False)
                        SetBrowsableProperty(Of TabPage)("ModalSizeOrWidth", False)
                        SetBrowsableProperty(Of TabPage)("ModalBackdrop", False)
                        SetBrowsableProperty(Of TabPage)("ModalButtonText", False)
                        SetBrowsableProperty(Of TabPage)("ModalButtonClass", False)
                        SetBrowsableProperty(Of TabPage)("OpenByDefault", False)
                    ElseIf ActiveTabPageParent.DisplayAs = "TabPage" Then
                        SetBrowsableProperty(Of TabPage)("SubmitToPage", False)
                        SetBrowsableProperty(Of TabPage)("SubmitOnNext", False)
                        SetBrowsableProperty(Of TabPage)("NextButtonText", False)
                        SetBrowsableProperty(Of TabPage)("AccordionWrapperClass", False)
                        SetBrowsableProperty(Of TabPage)("ButtonSubText", False)
                        SetBrowsableProperty(Of TabPage)("ModalSizeOrWidth", False)
                        SetBrowsableProperty(Of TabPage)("ModalBackdrop", False)
                        SetBrowsableProperty(Of TabPage)("ModalButtonText", False)
                        SetBrowsableProperty(Of TabPage)("ModalButtonClass", False)
                        SetBrowsableProperty(Of TabPage)("OpenByDefault", False)
                    ElseIf ActiveTabPageParent.DisplayAs = "Modal" Then
                        SetBrowsableProperty(Of TabPage)("SubmitToPage", False)

                        SetBrowsableProperty(Of TabPage)("SubmitOnNext", False)
                        SetBrowsableProperty(Of TabPage)("ButtonSubText", False)
                        SetBrowsableProperty(Of TabPage)("NextButtonText", False)
                        SetBrowsableProperty(Of TabPage)("AccordionWrapperClass", False)
                        SetBrowsableProperty(Of TabPage)("ModalSizeOrWidth", True)
                        SetBrowsableProperty(Of TabPage)("ModalBackdrop", True)
                        SetBrowsableProperty(Of TabPage)("ModalButtonText", True)
                        SetBrowsableProperty(Of TabPage)("ModalButtonClass", True)
                        SetBrowsableProperty(Of TabPage)("OpenByDefault", False)

                    ElseIf ActiveTabPageParent.DisplayAs = "Accordion" Then
                        SetBrowsableProperty(Of TabPage)("SubmitToPage", False)

                        SetBrowsableProperty(Of TabPage)("SubmitOnNext", False)
                        SetBrowsableProperty(Of TabPage)("ButtonSubText", True)
                        SetBrowsableProperty(Of TabPage)("NextButtonText", False)
                        SetBrowsableProperty(Of TabPage)("AccordionWrapperClass", True)
                        SetBrowsableProperty(Of TabPage)("ModalSizeOrWidth", False)
                        SetBrowsableProperty(Of TabPage)("ModalBackdrop", False)
                        SetBrowsableProperty(Of TabPage)("ModalButtonText", False)
                        SetBrowsableProperty(Of TabPage)("ModalButtonClass", False)
                        SetBrowsableProperty(Of TabPage)("OpenByDefault", True)

                    End If

                ElseIf typestr = GetType(SectionsColumnsComponents).ToString() Then

                    ' The column's parent may be a wrapper or a bare container. The same rule as
                    ' for wrapped components picks the sibling list.
                    Dim parentnode = e.Node.Parent.Tag
                    If parentnode.GetType = GetType(DashboardComponents) Then
                        CurrentDashList = parentnode.Component.Components
                    Else
                        CurrentDashList = parentnode.Components
                    End If

                    ' A column that holds a MainPage component cannot be deleted. Unlike the row
                    ' scan, this loop has no inner Try, so a failure here goes to the outer
                    ' message box.
                    Dim holdsMainPage = False
                    For Each pcomp As DashboardComponents In ActiveComp.Components
                        If pcomp.CompType = "MainPage" Then
                            holdsMainPage = True
                            Exit For
                        End If
                    Next
                    If holdsMainPage = True Then

                        ButtonDeletePageComponent.Enabled = False
                        MenuDeleteComponent.Enabled = False

                    Else

                        ButtonDeletePageComponent.Enabled = True
                        MenuDeleteComponent.Enabled = True

                    End If

                    ' This is called after the delete state is set, so the column's form-related
                    ' properties follow the current design page type.
                    SetActionSectionColumnFormMode()
                End If

                ' For rows, tabs and columns the grid shows the selected object itself rather than
                ' an inner Component.
                PageComponentPropertyGrid.SelectedObject = ActiveComp
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Column form fields (FormSubmitButton and HasForm) are exposed only when the current design
    ''' page resolves and its Type is "list", compared case-insensitively. An unresolved page hides
    ''' them, and any exception is silently ignored.
    ''' </summary>
    Sub SetActionSectionColumnFormMode()
        Try

            Dim currentpage = GetCurrentDesignPage()
            If currentpage IsNot Nothing Then
                If currentpage.Type.ToLower = "list" Then
                    SetBrowsableProperty(Of SectionsColumnsComponents)("FormSubmitButton", True)
                    SetBrowsableProperty(Of SectionsColumnsComponents)("HasForm", True)
                Else
                    SetBrowsableProperty(Of SectionsColumnsComponents)("FormSubmitButton", False)
                    SetBrowsableProperty(Of SectionsColumnsComponents)("HasForm", False)
                End If
            Else
                SetBrowsableProperty(Of SectionsColumnsComponents)("FormSubmitButton", False)
                SetBrowsableProperty(Of SectionsColumnsComponents)("HasForm", False)

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Splits the link on "/" and uses the first and last segments. For example, "Customers/List"
    ''' gives table "Customers" and page "List", and "a/b/c" uses "a" and "c". The table name must
    ''' match exactly, but the page name is compared case-insensitively. Text without a slash
    ''' returns Nothing.
    ''' </summary>
    Public Function GetActionPageByLink(Pagepath As String) As ActionPage
        If Pagepath.Contains("/") = False Then Return Nothing

        Dim ddisplay = Pagepath.Split("/")
        Dim tablename = ddisplay.First
        Dim pagetype = ddisplay.Last

        Dim currenttab = ActiveTables.FirstOrDefault(Function(m) m.Name = tablename)
        If currenttab IsNot Nothing Then
            Return currenttab.ActionPages.FirstOrDefault(Function(m) m.Name.ToLower = pagetype.ToLower)
        Else
            Return Nothing
        End If

    End Function

    Public Function GetCurrentDesignPage() As ActionPage
        ' The design page is whatever "table/page" text the page combo box currently shows.
        Return GetActionPageByLink(PageCombobox.Text)
    End Function

    Public Function GetCurrentDesignTable() As DBTable
        ' Uses the same first-segment rule as GetActionPageByLink, but returns only the table.
        If PageCombobox.Text.Contains("/") = False Then Return Nothing

        Dim ddisplay = PageCombobox.Text.Split("/")
        Dim tablename = ddisplay.First

        Return ActiveTables.FirstOrDefault(Function(m) m.Name = tablename)
    End Function

    ''' <summary>
    ''' Turns a palette node into a new component. At level 1 the parent node's Name picks the
    ''' category and the node's Tag picks the kind. At level 2 the node's Tag is embedded as a sub
    ''' page. If no branch matches, dcomp stays Nothing and is still passed on. Exceptions are
    ''' swallowed without a message.
    ''' </summary>
    Private Sub CreateNewDashboardComponentNode(node As TreeNode)
        Try

            Dim dcomp As DashboardComponents = Nothing
            ' Default width for new components. Record counts narrow it to "col-md-3 col-sm-4",
            ' and sub pages widen it to "col-md-12".
            Dim colwidth = "col-md-6"
            Dim IsPageComp = False

            If node.Level = 1 Then

                ' SelectedComp is form state, so it keeps the last category after this method
                ' returns.
                SelectedComp = node.Parent.Name

                If SelectedComp = "recordcounts" Then
                    'handle record count
                    Dim selectedtab = CType(node.Tag, DBTable)
                    ' The record count is keyed by the table name and labelled with the table's
                    ' DisplayLabel.
                    Dim newview = selectedtab.Name
                    Dim rcomponent As New RecordCountComponent(newview, selectedtab.DisplayLabel)

                    dcomp = New DashboardComponents(rcomponent, "RecordCount")
                    colwidth = "col-md-3 col-sm-4"
                ElseIf SelectedComp = "charts" Then
                    'handle newchart
                    Dim newchart As New ChartComponent("New Chart " & ChartNum, node.Tag)
                    ' ChartNum advances only after a chart is created, so default titles run "New
                    ' Chart 1", "New Chart 2" and so on.
                    dcomp = New DashboardComponents(newchart, "Chart")
                    ChartNum += 1
                ElseIf SelectedComp = "pagecomponent" Then

                    ' Buttons may go on any page, but the filter fields below need a resolvable
                    ' design page whose Type is "list". Otherwise the user is told and nothing is
                    ' added.
                    If node.Tag <> "Button" Then

                        If IsNothing(GetCurrentDesignPage()) Then
                            MsgBox("Page filter components cannot be added to " & PageCombobox.Text & " Page")
                            Exit Sub
                        ElseIf GetCurrentDesignPage().Type.ToLower <> "list" Then
                            MsgBox("Page filter components can ONLY be added to List Page", vbOKOnly + vbInformation, "Component Not supported on the Page")
                            Exit Sub
                        End If

                        Dim activetab = GetCurrentDesignTable()
                        ' If the table cannot be found, no component is built and IsPageComp stays
                        ' False.
                        If activetab IsNot Nothing Then
                            ' The table name is passed through AppFunc.SanitizeStringVariable with
                            ' "_" and lowercased. It is then given to the list-based fields. The
                            ' search field instead records the full page link.
                            Dim sanitizedTableName = AppFunc.SanitizeStringVariable(activetab.Name, "_").ToLower
                            If node.Tag = "SearchField" Then
                                Dim searchcomp As New SearchComponent
                                searchcomp.SearchPage = PageCombobox.Text
                                dcomp = New DashboardComponents(searchcomp, "SearchField")
                            ElseIf node.Tag = "SelectField" Then
                                Dim selectfield As New SelectFieldComponent
                                selectfield.TableName = sanitizedTableName
                                dcomp = New DashboardComponents(selectfield, "SelectField")
                            ElseIf node.Tag = "MultiChoiceField" Then
                                Dim newfield As New MultiChoiceListComponent
                                newfield.TableName = sanitizedTableName
                                dcomp = New DashboardComponents(newfield, "MultiChoiceField")
                            ElseIf node.Tag = "SingleChoiceField" Then
                                Dim newfield As New SingleChoiceListComponent
                                newfield.TableName = sanitizedTableName
                                dcomp = New DashboardComponents(newfield, "SingleChoiceField")
                            ElseIf node.Tag = "DropDownMenuField" Then
                                Dim newfield As New DropDownMenuListComponent
                                newfield.TableName = sanitizedTableName
                                dcomp = New DashboardComponents(newfield, "DropDownMenuField")
                            ElseIf node.Tag = "NavMenuField" Then
                                Dim newfield As New NavMenuListComponent
                                newfield.TableName = sanitizedTableName
                                dcomp = New DashboardComponents(newfield, "NavMenuField")
                            ElseIf node.Tag = "RangeField" Then
                                Dim newfield As New RangeFieldComponent
                                dcomp = New DashboardComponents(newfield, "RangeField")
                            ElseIf node.Tag = "DateField" Then
                                Dim newfield As New DateFieldComponent
                                dcomp = New DashboardComponents(newfield, "DateField")
                            End If
                            ' This is set even when the tag matched none of the kinds above, in
                            ' which case dcomp is still Nothing.
                            IsPageComp = True
                        End If
                    Else
                        Dim newfield As New ButtonComponent
                        dcomp = New DashboardComponents(newfield, "Button")
                    End If

                ElseIf SelectedComp = "customview" Then
                    'handle customview
                    If node.Tag = "TabPage" Then
                        ' A plain tab set starts with two tabs, "Tab 1" and "Tab 2", and keeps the
                        ' container's default DisplayAs.
                        Dim newtabcomp As New TabPageComponent
                        'add two tabs as new default
                        For i = 1 To 2
                            Dim newTabPage As New TabPage(newtabcomp)
                            newTabPage.ButtonText = "Tab " & i
                            newtabcomp.Pages.Add(newTabPage)
                        Next i

                        dcomp = New DashboardComponents(newtabcomp, "TabPage")
                    ElseIf node.Tag = "Accordion" Then
                        Dim newtabcomp As New TabPageComponent
                        newtabcomp.DisplayAs = "Accordion"
                        ' An accordion starts with four sections titled "Title 1" to "Title 4".
                        For i = 1 To 4
                            Dim newTabPage As New TabPage(newtabcomp)
                            newTabPage.ButtonText = "Title " & i
                            newtabcomp.Pages.Add(newTabPage)
                        Next i

                        dcomp = New DashboardComponents(newtabcomp, "TabPage")
                    ElseIf node.Tag = "FormWizard" Then
                        Dim newtabcomp As New TabPageComponent
                        newtabcomp.DisplayAs = "FormWizard"
                        ' Builds a five-step wizard. Step 1 gets an intro view and "Move Next",
                        ' step 4 gets "Submit All Forms", and step 5 gets an empty SubmitOnNext
                        ' and a closing view. Steps 2 and 3 keep the TabPage defaults.
                        For i = 1 To 5
                            Dim newTabPage As New TabPage(newtabcomp)
                            newTabPage.ButtonText = "Step " & i

                            If i = 1 Then
                                newTabPage.NextButtonText = "Getting Started"
                                newTabPage.SubmitOnNext = "Move Next"

                                Dim viewcomp As New CustomHtmlComponent

                                ' The intro and closing markup come from the CodeViews lookup by
                                ' key.
                                viewcomp.CustomCode = CodeViews("formwizardstart")
                                Dim dstart As New DashboardComponents(viewcomp, "CustomView")
                                newTabPage.Components.Add(dstart)
                            End If

                            If i = 4 Then
                                newTabPage.SubmitOnNext = "Submit All Forms"
                            End If

                            If i = 5 Then
                                newTabPage.SubmitOnNext = ""
                                Dim viewcomp As New CustomHtmlComponent

                                viewcomp.CustomCode = CodeViews("formwizardend")
                                Dim dstart As New DashboardComponents(viewcomp, "CustomView")
                                newTabPage.Components.Add(dstart)
                            End If

                            newtabcomp.Pages.Add(newTabPage)
                        Next i

                        dcomp = New DashboardComponents(newtabcomp, "TabPage")
                    ElseIf node.Tag = "Modal" Then
                        Dim newtabcomp As New TabPageComponent
                        newtabcomp.DisplayAs = "Modal"

                        ' A modal holds a single page, whose ButtonText is "Modal Contents".
                        Dim newTabPage As New TabPage(newtabcomp)
                        newTabPage.ButtonText = "Modal Contents"


                        newtabcomp.Pages.Add(newTabPage)


                        dcomp = New DashboardComponents(newtabcomp, "TabPage")
                    ElseIf node.Tag = "CustomView" Then
                        Dim newview As New CustomHtmlComponent
                        dcomp = New DashboardComponents(newview, "CustomView")
                    ElseIf node.Tag = "Header" Then
                        Dim newelement As New HeaderElementComponent("")
                        dcomp = New DashboardComponents(newelement, "Header")
                    End If

                ElseIf SelectedComp = "layout" Then
                    'handle layout row
                    If node.Tag = "Row" Then
                        ' A new row always starts with one full-width "col-sm-12" column, so it
                        ' can take content at once.
                        Dim newsection As New PageSectionsComponents

                        Dim firstcol As New SectionsColumnsComponents
                        firstcol.ColumnWidth = "col-sm-12"
                        newsection.Components.Add(firstcol)


                        dcomp = New DashboardComponents(newsection, "Row")
                    ElseIf node.Tag = "Column" Then
                        Dim newcolumn As New SectionsColumnsComponents
                        newcolumn.ColumnWidth = "col-sm-12"
                        dcomp = New DashboardComponents(newcolumn, "Column")
                    End If
                ElseIf SelectedComp = "menu" Then
                    'handle menu
                    If node.Name = "dynamicmenu" Then
                        Dim newmenu As New DynamicMenuComponent
                        dcomp = New DashboardComponents(newmenu, "DynamicMenu")
                    Else
                        Dim newmenu As New MenuComponent
                        dcomp = New DashboardComponents(newmenu, "Menu")
                    End If

                End If

            ElseIf node.Level = 2 Then

                ' At level 2 the Tag names a page to embed as a sub view. If the current page link
                ' starts with that name, the page would render itself. For example, tag "Orders"
                ' with page "orders/list" is refused with a message.
                Dim nodename = node.Tag.ToString.ToLower
                If PageCombobox.Text.ToLower.StartsWith(nodename) = False Then
                    Dim newview As New PageComponent(nodename)
                    dcomp = New DashboardComponents(newview, "SubPage")
                    colwidth = "col-md-12"
                Else
                    MsgBox("Cannot Render Subview in Its Page", MsgBoxStyle.Exclamation, "Redundancy Check")
                    Exit Sub
                End If

            End If

            'add new component to page design view
            AddNewComponentToPageView(dcomp, IsPageComp, colwidth)

        Catch ex As Exception

        End Try
    End Sub


End Class
