' Drives the page-and-field property editors of the main form for the currently selected table
' (ActTable) and action page (ActActionPage). SetActiveActionProperties is the entry point when a
' page is picked. It first saves any custom page code, then rebuilds the route list, chooses the
' page-level object for PropertyGridPageProperty, and either opens the code editor or moves on to
' field selection through setActiveActionFieldProperties. Field selection resolves the active
' field by index and name and puts that field's display-specific settings object into the list or
' view tag grid. The remaining handlers manage custom views, radio-driven form tags, user roles
' and code layouts, all through shared project-level lists.
Imports System.Drawing
Imports System.Windows.Forms
Imports FastColoredTextBoxNS
Imports Newtonsoft.Json
Imports EvvaNex.My.Resources
Imports System.IO
Imports System.Linq.Expressions
Imports System.Security.Cryptography

Partial Public Class FormHome
    Inherits Form

    ''' <summary>
    ''' Grid showing the tag settings of the active list-page field; setActiveActionFieldProperties
    ''' swaps its SelectedObject by the field's DisplayType.
    ''' </summary>
    Friend WithEvents PropertyGridListTagProperty As PropertyGrid
    ''' <summary>
    ''' View-page counterpart of PropertyGridListTagProperty, fed from
    ''' ActActionViewField.ViewTagProperty in the same way.
    ''' </summary>
    Friend WithEvents PropertyGridViewTagProperty As PropertyGrid

    ''' <summary>
    ''' Resolves the active field of ActActionPage from ActActionFieldIndex, stores its name and
    ''' field object, and loads the matching settings into the tag grids. An index outside the field
    ''' list is reset to 0 first; for example, with 3 fields an index of 5 (5 &gt; 2) or -1 becomes
    ''' 0. With an empty list, 0 &gt; -1 also resets to 0, then indexing throws. Any exception is
    ''' caught and discarded, so later steps, including the label update, are skipped.
    ''' </summary>
    Public Sub setActiveActionFieldProperties()
        Try

            If ActActionPage IsNot Nothing Then
                ' Edit and delete pages get their fields from elsewhere or have none to reorder,
                ' so move and add are switched off here. Later branches may re-enable add.
                If ActActionPage.Type.ToLower = "edit" Or ActActionPage.Type.ToLower = "delete" Then
                    ToolStripButtonMoveActionFieldDown.Enabled = False
                    ToolStripButtonMoveActionFieldUp.Enabled = False
                    ButtonAddActionField.Enabled = False
                Else
                    ToolStripButtonMoveActionFieldDown.Enabled = True
                    ToolStripButtonMoveActionFieldUp.Enabled = True
                End If
                If ActActionPage.Type.ToLower = "list" Then
                    If ActActionFieldIndex > ActActionPage.ListFields.Count - 1 Or ActActionFieldIndex < 0 Then
                        ActActionFieldIndex = 0
                    End If
                    ' The field name is read by position and then used below to look the field up
                    ' again by name. With duplicate names, FirstOrDefault returns the first match,
                    ' which may differ from the indexed one.
                    ActActionFieldName = ActActionPage.ListFields(ActActionFieldIndex).FieldName

                    SetOtherFieldsActiveProperties()
                    ' SetOtherFieldsActiveProperties runs before this lookup, so it sees the new
                    ' ActActionFieldName but the previous ActActionListField.
                    ActActionListField = ActActionPage.ListFields.FirstOrDefault(Function(d) d.FieldName = ActActionFieldName)
                    ' RelativeDate has no settings object of its own and shares
                    ' PlainTextProperties. A DisplayType not listed here leaves the grid showing
                    ' its previous object.
                    If ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.PlainText Or ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.RelativeDate Then
                        PropertyGridListTagProperty.SelectedObject = ActActionListField.ListTagProperty.PlainTextProperties
                    ElseIf ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.Image Then
                        PropertyGridListTagProperty.SelectedObject = ActActionListField.ListTagProperty.ImageTagProperties
                    ElseIf ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.Custom Then
                        PropertyGridListTagProperty.SelectedObject = ActActionListField.ListTagProperty.CustomTagProperties
                    ElseIf ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.None Then
                        PropertyGridListTagProperty.SelectedObject = ActActionListField.ListTagProperty.NoneTagProperties
                    ElseIf ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.ProgressBar Then
                        PropertyGridListTagProperty.SelectedObject = ActActionListField.ListTagProperty.ProgressBarTagProperties
                    ElseIf ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.CheckButton Then
                        PropertyGridListTagProperty.SelectedObject = ActActionListField.ListTagProperty.CheckButtonTagProperties
                    ElseIf ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.StarRating Then
                        PropertyGridListTagProperty.SelectedObject = ActActionListField.ListTagProperty.StarRatingTagProperties
                    End If
                    ' Only custom fields can be edited or deleted; generated fields keep both
                    ' buttons disabled.
                    If ActActionListField.IsCustom Then
                        ButtonDeleteActionField.Enabled = True
                        ButtonEditActionField.Enabled = True
                    Else
                        ButtonDeleteActionField.Enabled = False
                        ButtonEditActionField.Enabled = False
                    End If
                    ButtonAddActionField.Enabled = True
                ElseIf ActActionPage.Type.ToLower = "view" Then
                    ' Same clamp-and-resolve sequence as the list branch, but over ViewFields and
                    ' into the view tag grid.
                    If ActActionFieldIndex > ActActionPage.ViewFields.Count - 1 Or ActActionFieldIndex < 0 Then
                        ActActionFieldIndex = 0
                    End If
                    ActActionFieldName = ActActionPage.ViewFields(ActActionFieldIndex).FieldName
                    SetOtherFieldsActiveProperties()
                    ActActionViewField = ActActionPage.ViewFields.FirstOrDefault(Function(d) d.FieldName = ActActionFieldName)
                    If ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.PlainText Or ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.RelativeDate Then
                        PropertyGridViewTagProperty.SelectedObject = ActActionViewField.ViewTagProperty.PlainTextProperties
                    ElseIf ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.Image Then
                        PropertyGridViewTagProperty.SelectedObject = ActActionViewField.ViewTagProperty.ImageTagProperties
                    ElseIf ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.Custom Then
                        PropertyGridViewTagProperty.SelectedObject = ActActionViewField.ViewTagProperty.CustomTagProperties
                    ElseIf ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.None Then
                        PropertyGridViewTagProperty.SelectedObject = ActActionViewField.ViewTagProperty.NoneTagProperties
                    ElseIf ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.ProgressBar Then
                        PropertyGridViewTagProperty.SelectedObject = ActActionViewField.ViewTagProperty.ProgressBarTagProperties
                    ElseIf ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.CheckButton Then
                        PropertyGridViewTagProperty.SelectedObject = ActActionViewField.ViewTagProperty.CheckButtonTagProperties
                    ElseIf ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.StarRating Then
                        PropertyGridViewTagProperty.SelectedObject = ActActionViewField.ViewTagProperty.StarRatingTagProperties
                    End If
                    If ActActionViewField.IsCustom Then
                        ButtonDeleteActionField.Enabled = True
                        ButtonEditActionField.Enabled = True
                    Else
                        ButtonDeleteActionField.Enabled = False
                        ButtonEditActionField.Enabled = False
                    End If
                    ButtonAddActionField.Enabled = True
                ElseIf ActActionPage.Type.ToLower = "add" Then
                    ' Add pages edit FormFields directly. Adding is disabled, and
                    ' SetFieldTagProperties refreshes the form-tag editors for the resolved field.
                    If ActActionFieldIndex > ActActionPage.FormFields.Count - 1 Or ActActionFieldIndex < 0 Then
                        ActActionFieldIndex = 0
                    End If
                    ActActionFieldName = ActActionPage.FormFields(ActActionFieldIndex).FieldName
                    SetOtherFieldsActiveProperties()
                    ActActionFormField = ActActionPage.FormFields.FirstOrDefault(Function(d) d.FieldName = ActActionFieldName)
                    ButtonAddActionField.Enabled = False
                    SetFieldTagProperties()
                ElseIf ActActionPage.Type.ToLower = "edit" Then
                    ' A sub-view edit page owns its FormFields. Any other edit page borrows the
                    ' fields of the table's first add page whose name is not "userregister", so
                    ' changes made here land on that add page's field objects.
                    If ActActionPage.isSubViewPage Then
                        If ActActionFieldIndex > ActActionPage.FormFields.Count - 1 Or ActActionFieldIndex < 0 Then
                            ActActionFieldIndex = 0
                        End If
                        ActActionFieldName = ActActionPage.FormFields(ActActionFieldIndex).FieldName
                        SetOtherFieldsActiveProperties()
                        ActActionFormField = ActActionPage.FormFields.FirstOrDefault(Function(d) d.FieldName = ActActionFieldName)
                    Else
                        ' The clamp is written as count-1 < index, which is the same bound test as
                        ' the other branches. If no such add page exists, FirstOrDefault yields
                        ' Nothing and the member access throws into the empty Catch.
                        If ActActionPage.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields.Count - 1 < ActActionFieldIndex Or ActActionFieldIndex < 0 Then
                            ActActionFieldIndex = 0
                        End If
                        ActActionFieldName = ActActionPage.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields(ActActionFieldIndex).FieldName
                        SetOtherFieldsActiveProperties()
                        ActActionFormField = ActActionPage.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields.FirstOrDefault(Function(d) d.FieldName = ActActionFieldName)
                    End If
                    ButtonAddActionField.Enabled = False
                    SetFieldTagProperties()
                End If
                ' Reached for every page type, including delete, where no field was resolved.
                SetCurrentLabelActionLabel()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adjusts which ActionPageTableListTemplate properties are browsable, then shows the list
    ''' page's template options in the page grid. The first block keys on the table type:
    ''' "customview" tables pass False for join, filter, ordering and action-button options. The
    ''' second block keys on the list display style: tabular lists pass True for table styling, and
    ''' other styles pass True for the component class options instead.
    ''' </summary>
    Public Sub UpdateListActionPageDisplayTypeOption()
        If ActActionPage.Table.Type.ToLower = "customview" Then
            SetBrowsableProperty(Of ActionPageTableListTemplate)("Join", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("Filters", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("Having", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("OrderField", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ModalEdit", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ModalView", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("DeleteButton", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("EditButton", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ViewButton", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("IncludeCheckbox", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ActionButtonDisplayStyle", False)
        Else
            SetBrowsableProperty(Of ActionPageTableListTemplate)("Join", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("Filters", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("Having", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("OrderField", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ModalEdit", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ModalView", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("DeleteButton", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("EditButton", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ViewButton", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("IncludeCheckbox", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ActionButtonDisplayStyle", True)
        End If
        If ActActionPage.ListPageProperty.DisplayType = ListPageDisplayStyle.TabularList Then
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableBorderStyle", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableStriped", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableDark", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableCompact", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableHeaderBackground", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableHeaderTextColor", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableHoverable", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableResponsive", True)
            ' IncludeCheckbox is set in both blocks. This second call runs last, so the display
            ' style decides it; for example, a customview table with TabularList ends up passing
            ' True.
            SetBrowsableProperty(Of ActionPageTableListTemplate)("IncludeCheckbox", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ListSequence", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("CompWrapperClass", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("CompColClass", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("FieldHeaderInlineDisplay", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("CompRowClass", False)
        Else
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableBorderStyle", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableStriped", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableDark", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableCompact", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableHeaderBackground", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableHeaderTextColor", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableHoverable", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("TableResponsive", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("IncludeCheckbox", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("ListSequence", False)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("CompWrapperClass", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("CompColClass", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("FieldHeaderInlineDisplay", True)
            SetBrowsableProperty(Of ActionPageTableListTemplate)("CompRowClass", True)
        End If
        ' Assigned after all toggles so the grid is populated with the final browsable settings.
        PropertyGridPageProperty.SelectedObject = ActActionPage.ListPageProperty.TableTemplateOptions
    End Sub
    ''' <summary>
    ''' View pages have no toggling step; the grid simply shows the view template property.
    ''' </summary>
    Public Sub UpdateViewActionPageDisplayTypeOption()
        PropertyGridPageProperty.SelectedObject = ActActionPage.ViewPageProperty.TableTemplateProperty
    End Sub
    ''' <summary>
    ''' Pushes a button visibility flag onto every list and view page of ActTable. Both the list
    ''' template options and the view page property are written for each such page, even though a
    ''' page uses only one of them. btn is compared case-sensitively against lowercase names. "view"
    ''' updates only the list template; "add" and any other value change nothing.
    ''' </summary>
    Public Sub SetActiveListPageButtons(btn As String, visible As Boolean)
        For Each page In ActTable.ActionPages
            If page.Type.ToLower = "list" Or page.Type.ToLower = "view" Then
                If btn = "delete" Then
                    page.ListPageProperty.TableTemplateOptions.DeleteButton = visible
                    page.ViewPageProperty.DeleteButton = visible
                ElseIf btn = "view" Then
                    page.ListPageProperty.TableTemplateOptions.ViewButton = visible

                ElseIf btn = "edit" Then
                    page.ListPageProperty.TableTemplateOptions.EditButton = visible
                    page.ViewPageProperty.EditButton = visible
                ElseIf btn = "add" Then

                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Switches the page designer to its second tab (index 1) and loads the page's stored custom
    ''' code into the editor. Errors are swallowed, leaving the tab and buttons in whatever state
    ''' they reached.
    ''' </summary>
    Public Sub SetPageEditorCode()
        Try
            TabControlPageDesign.SelectedIndex = 1
            ResetViewButton1.Enabled = True
            EditorToolStripMenuItem.Enabled = True
            SetPageViewCode(ActActionPage.CustomViewCode)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Copies the editor text back into the current page, but only for custom pages. It must run
    ''' while ActActionPage still refers to the page being left, which is why
    ''' SetActiveActionProperties calls it before reassigning ActActionPage.
    ''' </summary>
    Public Sub BindPageEditorCode()
        If ActActionPage IsNot Nothing Then
            If ActActionPage.Custom Then
                ActActionPage.CustomViewCode = GetPageViewCode()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Makes ActTable.ActionPages(ActActionPageIndex) the active page and refreshes every dependent
    ''' editor. Pass SetPrevBind = False when the current editor text should not be written to the
    ''' previous page. A negative index skips all work except that optional save.
    ''' </summary>
    Public Sub SetActiveActionProperties(Optional SetPrevBind As Boolean = True)
        Try
            If SetPrevBind Then
                BindPageEditorCode()
            End If
            If ActActionPageIndex >= 0 Then
                ActActionPage = ActTable.ActionPages(ActActionPageIndex)
                ' ActionPageList is rebuilt from scratch as route strings. An empty first entry
                ' comes first, and delete pages are left out.
                ActionPageList.Clear()
                ActionPageList.Add("")
                For Each Page In ActTable.ActionPages
                    If Page.Type.ToLower <> "delete" Then
                        If Page.Type.ToLower = "edit" Or Page.Type.ToLower = "view" Then
                            ' Pages of type edit and view take a record placeholder. For example,
                            ' table "Users" with page "Edit" gives "users/edit/$rec_id".
                            ActionPageList.Add((ActTable.Name.ToLower & "/" & Page.Name & "/$rec_id").ToLower)
                        Else
                            ' This test is on the page name, not its type. A page named "list"
                            ' maps to the bare table route ("users"); any other page gives
                            ' table/page, such as "users/add".
                            If Page.Name.ToLower = "list" Then
                                ActionPageList.Add(ActTable.Name.ToLower)
                            Else
                                ActionPageList.Add((ActTable.Name & "/" & Page.Name).ToLower)
                            End If
                        End If
                    End If
                Next
                Select Case ActActionPage.Type.ToLower
                    Case "list"
                        UpdateListActionPageDisplayTypeOption()
                    Case "add"

                        ' Max and min table-row settings apply only to the DynamicTableRow layout,
                        ' so they are hidden for other layouts before the grid is filled.
                        If ActActionPage.AddPageProperty.FormLayoutType = FormLayoutType.DynamicTableRow Then
                            SetBrowsableProperty(Of ActionPageAddType)("FormLayoutMaxTableRow", True)
                            SetBrowsableProperty(Of ActionPageAddType)("FormLayoutMinTableRow", True)
                        Else
                            SetBrowsableProperty(Of ActionPageAddType)("FormLayoutMaxTableRow", False)
                            SetBrowsableProperty(Of ActionPageAddType)("FormLayoutMinTableRow", False)
                        End If

                        PropertyGridPageProperty.SelectedObject = ActActionPage.AddPageProperty
                    Case "edit"
                        PropertyGridPageProperty.SelectedObject = ActActionPage.EditPageProperty
                    Case "view"
                        UpdateViewActionPageDisplayTypeOption()
                    Case "delete"
                        PropertyGridPageProperty.SelectedObject = ActActionPage.DeletePageProperty
                End Select
                If ActActionPage.isSubViewPage Then
                    ButtonRemoveDataView.Enabled = True
                Else
                    ButtonRemoveDataView.Enabled = False
                End If
                ' Custom pages are edited as code, while others go to the field designer.
                ' SetActActionFieldsDataSource runs before setActiveActionFieldProperties so the
                ' field list is bound before a field is resolved.
                If ActActionPage.Custom Then
                    SetPageEditorCode()
                Else
                    TabControlPageDesign.SelectedIndex = 0
                    SetActActionFieldsDataSource()
                    setActiveActionFieldProperties()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shared Click handler for the seven form-tag radio buttons. The Checked test limits the
    ''' update to the button that ends up selected. The button's caption text becomes the active
    ''' form field's FormTag, read late-bound from sender, and the tag editors are then refreshed
    ''' for the new type.
    ''' </summary>
    Private Sub RadioButtonCheckboxField_Click(sender As Object, e As EventArgs) Handles RadioButtonTextboxField.Click, RadioButtonSelectField.Click, RadioButtonRadioField.Click, RadioButtonCheckboxField.Click, RadioButtonTextareaField.Click, RadioButtonFileField.Click, RadioButtonNoneField.Click
        If CType(sender, RadioButton).Checked Then
            ActActionFormField.FormTag = sender.Text
            SetFieldTagProperties()
        End If
    End Sub

    ''' <summary>
    ''' Binds ActiveTables to the tables grid and leaves visible only the columns whose header text
    ''' appears in ShowColumnsArr. The match is exact on header text, so a renamed header is hidden.
    ''' </summary>
    Private Sub SetActiveTableGridView()
        DataGridViewTablesDetail.DataSource = ActiveTables

        Dim ShowColumnsArr() As String = {"Name", "Generate Page", "Set as Home Page", "Enable Delete", "Searchable", "Type", "DisplayLabel", "ServerSideValidation"}
        For Each col As DataGridViewColumn In DataGridViewTablesDetail.Columns
            If ShowColumnsArr.Contains(col.HeaderText) Then
                col.Visible = True
            Else
                col.Visible = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Opens the add-view dialog in "customview" mode and resynchronises the database only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub CreateCustomViewButton_Click(sender As Object, e As EventArgs) Handles CreateCustomView.Click
        FormAddView.viewtype = "customview"
        If FormAddView.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SyncDataBase()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as creating a view, but the dialog is also handed the current table so it can edit
    ''' that view.
    ''' </summary>
    Private Sub UpdateCustomViewButton_Click(sender As Object, e As EventArgs) Handles UpdateCustomView.Click
        FormUpdateView.viewtype = "customview"
        FormUpdateView.Acttable = ActTable
        If FormUpdateView.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SyncDataBase()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, drops the current table from ActiveTables and removes the first menu
    ''' entry whose path equals the table name, ignoring case. List.Find returns Nothing when none
    ''' matches, hence the check. The tree view is then rebuilt from the updated lists.
    ''' </summary>
    Private Sub RemoveCustomViewButton_Click(sender As Object, e As EventArgs) Handles RemoveCustomView.Click
        If MsgBox("Are You Sure You Want to Remove This View", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ActiveTables.Remove(ActTable)
            Dim menu As ProjectMenu = ProjectMenuList.Find(Function(d) d.path.ToLower = ActTable.Name.ToLower)
            If Not IsNothing(menu) Then
                ProjectMenuList.Remove(menu)
            End If
            UpdateDatabaseTreeView()
        End If
    End Sub
    ''' <summary>
    ''' Creates a role named name with one permission per action page of every active table, all set
    ''' to defaultperm. Tables whose Type contains "table" also get an "import_data" permission. For
    ''' example, two tables with four pages each, only one of type "table", yield 4 + 4 + 1 = 9
    ''' permissions. The role is appended without checking for an existing role of the same name.
    ''' </summary>
    Public Sub AppendNewUserRoles(name As String, Optional defaultperm As Boolean = False)
        Dim permlist As New List(Of TablePermissions)
        For Each tbl In ActiveTables

            For Each ActPage In tbl.ActionPages
                permlist.Add(New TablePermissions(tbl.Name, ActPage.Name, defaultperm))
            Next
            If tbl.Type.ToLower.Contains("table") Then
                permlist.Add(New TablePermissions(tbl.Name, "import_data", defaultperm))
            End If
        Next
        Dim newarole As New Role(name, permlist)
        ProjectUsersRoles.Add(newarole)

    End Sub
    ''' <summary>
    ''' Appends a new layout built from name to ProjectLayouts; duplicate names are not checked.
    ''' </summary>
    Public Sub AddNewCodeLayout(name As String)
        Dim newCodeLayout As New CodeLayout(name)

        ProjectLayouts.Add(newCodeLayout)

    End Sub
End Class
