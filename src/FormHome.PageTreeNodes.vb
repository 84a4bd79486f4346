' Builds the designer's page-component tree and prepares the property grid that edits the selected
' component. AddTreeNodeToPageComponent walks a DashboardComponents model recursively, makes one
' TreeNode per component, and stores the model object in Tag so it can be recovered from the node.
' The other methods fill lists and property-grid state from shared form members: bind-field values
' for the current design page, the field list and sub-object for a page component, and which link
' properties a button shows. They read ActiveComp, ActiveTables, PageCombobox,
' CurrentButtonLinkInDesignPage and the tree's selected node, so those must be set before they are
' called.
Imports System.ComponentModel
Imports FastColoredTextBoxNS
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports System.Net.Mime

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each CompType branch sets the node text, image and Tag. Container types recurse: TabPage
    ''' goes through pages to their components, Column goes to its components, and Row goes through
    ''' columns to their components. The string comparisons are case-sensitive, and the node is
    ''' attached to colnode only at the end. Each DirectCast throws InvalidCastException if
    ''' Comp.Component is not the type its CompType implies.
    ''' </summary>
    Private Sub AddTreeNodeToPageComponent(colnode As TreeNode, Comp As DashboardComponents)

        Dim oNode As TreeNode = Nothing

        ' The node text is DisplayAs itself. The image index is 14 for TabPage, 25 for Accordion,
        ' 12 for Modal and 19 for FormWizard, and any other value keeps the default 14.
        If Comp.CompType = "TabPage" Then
            Dim Tabcomp As TabPageComponent = DirectCast(Comp.Component, TabPageComponent)
            oNode = New TreeNode(Tabcomp.DisplayAs)
            Dim tabColorIndex As Integer = 14
            If Tabcomp.DisplayAs = "TabPage" Then
                tabColorIndex = 14
            ElseIf Tabcomp.DisplayAs = "Accordion" Then
                tabColorIndex = 25
            ElseIf Tabcomp.DisplayAs = "Modal" Then
                tabColorIndex = 12
            ElseIf Tabcomp.DisplayAs = "FormWizard" Then
                tabColorIndex = 19
            End If
            oNode.SelectedImageIndex = tabColorIndex
            oNode.ImageIndex = tabColorIndex
            oNode.Tag = Comp

            ' Each page node is tagged with the TabPage object, not a DashboardComponents wrapper,
            ' so code that reads Tag must expect both types. The page images are 17, 20, 27 and 19
            ' for the same four DisplayAs values, with 14 otherwise.
            For Each tab As TabPage In Tabcomp.Pages
                Dim TabNode As New TreeNode(tab.ButtonText)
                Dim tabpageColorIndex As Integer = 14
                If Tabcomp.DisplayAs = "TabPage" Then
                    tabpageColorIndex = 17
                ElseIf Tabcomp.DisplayAs = "Accordion" Then
                    tabpageColorIndex = 20
                ElseIf Tabcomp.DisplayAs = "Modal" Then
                    tabpageColorIndex = 27
                ElseIf Tabcomp.DisplayAs = "FormWizard" Then
                    tabpageColorIndex = 19
                End If
                TabNode.SelectedImageIndex = tabpageColorIndex
                TabNode.ImageIndex = tabpageColorIndex
                TabNode.Tag = tab
                oNode.Nodes.Add(TabNode)
                ' The page's components are nested under the page node, not under the tab
                ' container node.
                For Each subcomp As DashboardComponents In tab.Components
                    AddTreeNodeToPageComponent(TabNode, subcomp)
                Next
            Next

        End If

        ' Leaf field types get a fixed label and image and no children. The cast result is unused,
        ' so the cast only checks the component's type.
        If Comp.CompType = "SelectField" Then
            Dim oSelComp As SelectFieldComponent = DirectCast(Comp.Component, SelectFieldComponent)
            oNode = New TreeNode("Select Field")
            oNode.SelectedImageIndex = 40
            oNode.ImageIndex = 40
            oNode.Tag = Comp
        End If

        If Comp.CompType = "RangeField" Then
            Dim oSelComp As RangeFieldComponent = DirectCast(Comp.Component, RangeFieldComponent)
            oNode = New TreeNode("Range Field")
            oNode.SelectedImageIndex = 32
            oNode.ImageIndex = 32
            oNode.Tag = Comp
        End If

        If Comp.CompType = "SearchField" Then
            Dim oSearchComp As SearchComponent = DirectCast(Comp.Component, SearchComponent)
            oNode = New TreeNode("Search Field")
            oNode.SelectedImageIndex = 34
            oNode.ImageIndex = 34
            oNode.Tag = Comp
        End If

        If Comp.CompType = "MultiChoiceField" Then
            Dim MultiChoiceListComponent As MultiChoiceListComponent = DirectCast(Comp.Component, MultiChoiceListComponent)
            oNode = New TreeNode("Checkbox List")
            oNode.SelectedImageIndex = 28
            oNode.ImageIndex = 28
            oNode.Tag = Comp
        End If

        If Comp.CompType = "SingleChoiceField" Then
            Dim MultiChoiceListComponent As SingleChoiceListComponent = DirectCast(Comp.Component, SingleChoiceListComponent)
            oNode = New TreeNode("RadioButton List")
            oNode.SelectedImageIndex = 35
            oNode.ImageIndex = 35
            oNode.Tag = Comp
        End If

        If Comp.CompType = "DropDownMenuField" Then
            Dim MultiChoiceListComponent As DropDownMenuListComponent = DirectCast(Comp.Component, DropDownMenuListComponent)
            oNode = New TreeNode("DropDown Menu")
            oNode.SelectedImageIndex = 42
            oNode.ImageIndex = 42
            oNode.Tag = Comp
        End If

        If Comp.CompType = "NavMenuField" Then
            Dim MultiChoiceListComponent As NavMenuListComponent = DirectCast(Comp.Component, NavMenuListComponent)
            oNode = New TreeNode("Nav Menu")
            oNode.SelectedImageIndex = 20
            oNode.ImageIndex = 20
            oNode.Tag = Comp
        End If

        If Comp.CompType = "DateField" Then
            Dim oDatecomp As DateFieldComponent = DirectCast(Comp.Component, DateFieldComponent)
            oNode = New TreeNode("Date Field")
            oNode.SelectedImageIndex = 33
            oNode.ImageIndex = 33
            oNode.Tag = Comp
        End If

        If Comp.CompType = "Button" Then
            Dim oBtncomp As ButtonComponent = DirectCast(Comp.Component, ButtonComponent)
            oNode = New TreeNode("Button")
            oNode.SelectedImageIndex = 31
            oNode.ImageIndex = 31
            oNode.Tag = Comp
        End If

        ' A column is labelled with its ColumnWidth and holds its components directly as children.
        If Comp.CompType = "Column" Then
            Dim colcomp As SectionsColumnsComponents = DirectCast(Comp.Component, SectionsColumnsComponents)
            oNode = New TreeNode(colcomp.ColumnWidth)
            oNode.SelectedImageIndex = 13
            oNode.ImageIndex = 13
            oNode.Tag = Comp
            For Each subcomp As DashboardComponents In colcomp.Components
                AddTreeNodeToPageComponent(oNode, subcomp)
            Next
        End If

        ' Each column in a row gets an intermediate node with image 13, the same as a standalone
        ' Column. That node is tagged with the SectionsColumnsComponents object itself, not a
        ' DashboardComponents wrapper.
        If Comp.CompType = "Row" Then
            Dim sectioncomp As PageSectionsComponents = DirectCast(Comp.Component, PageSectionsComponents)
            oNode = New TreeNode("Row")
            oNode.SelectedImageIndex = 11
            oNode.ImageIndex = 11
            oNode.Tag = Comp
            For Each rowcomp As SectionsColumnsComponents In sectioncomp.Components
                Dim rowNode As New TreeNode(rowcomp.ColumnWidth)
                rowNode.SelectedImageIndex = 13
                rowNode.ImageIndex = 13
                rowNode.Tag = rowcomp
                oNode.Nodes.Add(rowNode)
                For Each subcomp As DashboardComponents In rowcomp.Components
                    AddTreeNodeToPageComponent(rowNode, subcomp)
                Next

            Next
        End If

        If Comp.CompType = "Header" Then
            oNode = New TreeNode("Header")
            oNode.SelectedImageIndex = 43
            oNode.ImageIndex = 43
            oNode.Tag = Comp
        End If
        If Comp.CompType = "CustomView" Then
            oNode = New TreeNode("CustomView")
            oNode.SelectedImageIndex = 11
            oNode.ImageIndex = 11
            oNode.Tag = Comp
        End If

        ' Example: PageName "orders" with PageType "view" builds "orders Detail View" before
        ' MakeTextReadable, and PageType "Edit" builds "orders Edit Form". The comparisons use
        ' ToLower, but the original PageType casing is kept in the text. All spaces are removed
        ' from the readable text.
        If Comp.CompType = "MainPage" Then
            Dim oDef As MainPageComponent = DirectCast(Comp.Component, MainPageComponent)
            Dim byName As String = "View"
            If oDef.PageType.ToLower = "edit" Or oDef.PageType.ToLower = "add" Then
                byName = "Form"
            End If
            Dim stype As String = oDef.PageType
            If stype.ToLower = "view" Then
                stype = "Detail"
            End If
            Dim Text As String = AppFunc.MakeTextReadable(oDef.PageName & " " & stype & " " & byName).Replace(" ", "")
            oNode = New TreeNode(Text)
            oNode.SelectedImageIndex = 11
            oNode.ImageIndex = 11
            oNode.Tag = Comp
        End If
        If Comp.CompType = "SubPage" Then
            Dim oDef As PageComponent = DirectCast(Comp.Component, PageComponent)
            oNode = New TreeNode(oDef.SubPage)
            oNode.SelectedImageIndex = 12
            oNode.ImageIndex = 12
            oNode.Tag = Comp
        End If

        ' No image index is set here, so the node uses the TreeView's default image.
        If Comp.CompType = "RecordCount" Then
            Dim oDef As RecordCountComponent = DirectCast(Comp.Component, RecordCountComponent)
            oNode = New TreeNode(oDef.Title)
            oNode.Tag = Comp
        End If


        If Comp.CompType = "Menu" Then
            Dim MenuComponent As MenuComponent = DirectCast(Comp.Component, MenuComponent)
            Dim Text As String = "Static Menu"
            ' This TreeNode constructor takes the text, the image index and the selected image
            ' index, so 8 is used for both states.
            oNode = New TreeNode(Text, 8, 8)
            oNode.Tag = Comp
        End If

        If Comp.CompType = "DynamicMenu" Then
            Dim MenuComponent As DynamicMenuComponent = DirectCast(Comp.Component, DynamicMenuComponent)
            Dim Text As String = "Dynamic Menu"
            oNode = New TreeNode(Text, 9, 9)
            oNode.Tag = Comp
        End If

        ' Charts choose their image by ImageList key instead of index. Example: Type "Line Chart "
        ' becomes "linechart" after the spaces are removed, lowercased and trimmed, which gives
        ' the key "linechart48.png".
        If Comp.CompType = "Chart" Then
            Dim DashC As ChartComponent = DirectCast(Comp.Component, ChartComponent)
            Dim ChartName As String = DashC.Title
            oNode = New TreeNode(ChartName)
            Dim chartkey As String = DashC.Type.Replace(" ", "").ToLower.Trim & "48.png"
            oNode.ImageKey = chartkey
            oNode.SelectedImageKey = chartkey
            oNode.Tag = Comp
        End If

        ' Container children were attached to oNode during the recursion above, so the whole
        ' subtree joins colnode at once. Expanding both nodes at every level leaves the built tree
        ' fully expanded.
        colnode.Nodes.Add(oNode)
        colnode.Expand()
        oNode.Expand()

    End Sub

    ''' <summary>
    ''' Counts static and dynamic menus case-insensitively. It looks only at components placed
    ''' directly in the columns of each section in AllSectionComponents, so menus nested inside tabs
    ''' or inner columns are not counted.
    ''' </summary>
    Function GetAllMenuItemCount() As Integer
        Dim count As Integer = 0

        For Each sectioncomp As PageSectionsComponents In AllSectionComponents
            For Each rowcomp As SectionsColumnsComponents In sectioncomp.Components
                For Each subcomp As DashboardComponents In rowcomp.Components
                    If subcomp.CompType.ToLower = "menu" Or subcomp.CompType.ToLower = "dynamicmenu" Then
                        count += 1
                    End If
                Next
            Next
        Next

        Return count
    End Function
    ''' <summary>
    ''' Renames the selected tree node, for example after its label property is edited. SelectedNode
    ''' must not be Nothing here, because its Index is read before any check.
    ''' </summary>
    Sub UpdateCurrentTreeNodeLabel(val As String)
        If TreeViewPageComponents.SelectedNode.Index > -1 Then
            TreeViewPageComponents.SelectedNode.Text = val
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the bind-value list from scratch. For a view or edit page whose combobox path does
    ''' not start with Home or Index, it adds "", "$page_id", "" and then one "$data['field']" entry
    ''' per table field. Example: "customers/view" with field "name" adds "$data['name']".
    ''' </summary>
    Sub UpdateCurrentDesignPageBindFields()
        Me.ActiveDesignPageFieldValueList.Clear()
        Dim actPage As ActionPage = GetCurrentDesignPage()
        If actPage.Type.ToLower = "view" Or actPage.Type.ToLower = "edit" Then
            ' Only the first segment of the combobox path is used, and it is matched exactly
            ' against the table names.
            Dim selectedTable As String() = PageCombobox.Text.Split("/"c)
            Dim firstVal As String = selectedTable.First()
            If Not firstVal = "Home" And Not firstVal = "Index" Then
                ' FirstOrDefault returns Nothing when no table matches, and Fields is read on the
                ' next line without a check.
                Dim tableobj As DBTable = ActiveTables.FirstOrDefault(Function(f) f.Name = selectedTable.First())
                Dim AllTableFields As List(Of TableField) = tableobj.Fields
                If Not AllTableFields Is Nothing Then
                    Me.ActiveDesignPageFieldValueList.Add("")
                    Me.ActiveDesignPageFieldValueList.Add("$page_id")
                    Me.ActiveDesignPageFieldValueList.Add("")
                    For Each FieldItem As TableField In AllTableFields
                        Me.ActiveDesignPageFieldValueList.Add("$data['" & FieldItem.FieldName & "']")
                    Next
                End If
            End If
        End If

        ' This blank entry is always appended. It is followed by the five user constants only when
        ' login and registration are configured.
        Me.ActiveDesignPageFieldValueList.Add("")
        If LoginRegistrationConfig.isConfigured Then
            Me.ActiveDesignPageFieldValueList.Add("USER_ID")
            Me.ActiveDesignPageFieldValueList.Add("USER_NAME")
            Me.ActiveDesignPageFieldValueList.Add("USER_EMAIL")
            Me.ActiveDesignPageFieldValueList.Add("USER_PHOTO")
            Me.ActiveDesignPageFieldValueList.Add("USER_ROLE")
        End If

    End Sub
    ''' <summary>
    ''' Looks up the page that ActiveComp refers to and loads its field names into
    ''' ActivePageFieldsList. The table and page names are lowercased, but TableName and PageName
    ''' are compared as stored, so they match only if they are already lowercase. Any exception is
    ''' swallowed, which leaves the list and grid in whatever state they reached.
    ''' </summary>
    Sub UpdatePageComponentProperty()
        Try
            Dim theComp As PageComponent = ActiveComp.Component
            Dim actTable As DBTable = ActiveTables.FirstOrDefault(Function(f) f.Name.ToLower = theComp.TableName)
            If Not actTable Is Nothing Then
                Dim actPage As ActionPage = actTable.ActionPages.FirstOrDefault(Function(f) f.Name.ToLower = theComp.PageName)
                If Not actPage Is Nothing Then
                    Dim thetype As String = actPage.Type.ToLower
                    ' The list is cleared only once the page is found, so a failed lookup keeps
                    ' the previous page's fields. The leading "" gives an empty first choice.
                    Me.ActivePageFieldsList.Clear()
                    Me.ActivePageFieldsList.Add("")
                    ' For list pages, a non-empty FieldExpression is used in place of the field's
                    ' complete name.
                    If actPage.Type.ToLower = "list" Then
                        For Each fld As ActionListField In actPage.ListFields
                            If fld.FieldExpression <> "" Then
                                Me.ActivePageFieldsList.Add(fld.FieldExpression)
                            Else
                                Me.ActivePageFieldsList.Add(fld.FieldCompleteName)
                            End If
                        Next
                    ElseIf actPage.Type.ToLower = "view" Then
                        For Each fld As ActionViewField In actPage.ViewFields
                            Me.ActivePageFieldsList.Add(fld.FieldName)
                        Next
                    ElseIf actPage.Type.ToLower = "edit" Or actPage.Type.ToLower = "add" Then
                        For Each fld As ActionFormField In actPage.FormFields
                            Me.ActivePageFieldsList.Add(fld.FieldName)
                        Next
                    End If

                    ' The grid edits the sub-object for this page type. A type other than these
                    ' four leaves the grid's previous selection unchanged.
                    If thetype = "list" Then
                        PageComponentPropertyGrid.SelectedObject = theComp.ListComponent
                    ElseIf thetype = "view" Then
                        PageComponentPropertyGrid.SelectedObject = theComp.ViewComponent
                    ElseIf thetype = "edit" Then
                        PageComponentPropertyGrid.SelectedObject = theComp.EditComponent
                    ElseIf thetype = "add" Then
                        PageComponentPropertyGrid.SelectedObject = theComp.AddComponent
                    End If

                Else
                    PageComponentPropertyGrid.SelectedObject = Nothing
                End If

            Else
                PageComponentPropertyGrid.SelectedObject = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides ButtonComponent link properties based on the type of the page the button
    ''' links to. Only links containing "/" are resolved. List pages show the filter and order
    ''' properties, view and edit pages show RecordID, and every other case hides all five. The
    ''' property names are strings and must match ButtonComponent's members exactly, including
    ''' "OrderyBy".
    ''' </summary>
    Sub SetBrowsableButtonComponent()

        If CurrentButtonLinkInDesignPage.Contains("/") Then
            Dim pagerec As ActionPage = GetActionPageByLink(CurrentButtonLinkInDesignPage)
            If Not pagerec Is Nothing Then
                If pagerec.Type.ToLower = "list" Then
                    SetBrowsableProperty(Of ButtonComponent)("FilterBy", True)
                    SetBrowsableProperty(Of ButtonComponent)("FilterValue", True)
                    SetBrowsableProperty(Of ButtonComponent)("OrderyBy", True)
                    SetBrowsableProperty(Of ButtonComponent)("OrderType", True)
                    SetBrowsableProperty(Of ButtonComponent)("RecordID", False)
                ElseIf pagerec.Type.ToLower = "view" Or pagerec.Type.ToLower = "edit" Then
                    SetBrowsableProperty(Of ButtonComponent)("FilterBy", False)
                    SetBrowsableProperty(Of ButtonComponent)("FilterValue", False)
                    SetBrowsableProperty(Of ButtonComponent)("OrderyBy", False)
                    SetBrowsableProperty(Of ButtonComponent)("OrderType", False)
                    SetBrowsableProperty(Of ButtonComponent)("RecordID", True)
                Else
                    SetBrowsableProperty(Of ButtonComponent)("FilterBy", False)
                    SetBrowsableProperty(Of ButtonComponent)("FilterValue", False)
                    SetBrowsableProperty(Of ButtonComponent)("OrderyBy", False)
                    SetBrowsableProperty(Of ButtonComponent)("OrderType", False)
                    SetBrowsableProperty(Of ButtonComponent)("RecordID", False)
                End If
            Else
                SetBrowsableProperty(Of ButtonComponent)("FilterBy", False)
                SetBrowsableProperty(Of ButtonComponent)("FilterValue", False)
                SetBrowsableProperty(Of ButtonComponent)("OrderyBy", False)
                SetBrowsableProperty(Of ButtonComponent)("OrderType", False)
                SetBrowsableProperty(Of ButtonComponent)("RecordID", False)
            End If
        Else
            SetBrowsableProperty(Of ButtonComponent)("FilterBy", False)
            SetBrowsableProperty(Of ButtonComponent)("FilterValue", False)
            SetBrowsableProperty(Of ButtonComponent)("OrderyBy", False)
            SetBrowsableProperty(Of ButtonComponent)("OrderType", False)
            SetBrowsableProperty(Of ButtonComponent)("RecordID", False)
        End If

        ' The component is assigned after the visibility flags are set, so the grid builds its
        ' rows with the new flags.
        PageComponentPropertyGrid.SelectedObject = ActiveComp.Component
    End Sub

End Class
