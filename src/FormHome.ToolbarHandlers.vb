' Event handlers for the main form's toolbars, menus and checkboxes. Most of them open a modal
' dialog. The rest edit the project model held in shared state: the active table ActTable, the
' active page ActActionPage, the role list ProjectUsersRoles and the menu tree
' ProjectMenuCollection. Creating and duplicating pages both go through AddNewActionPage, which
' names the page, fills its fields, refreshes the page data source, grants every role a permission
' and adds menu entries. The browser preview handlers insist on a finished first publish, then
' launch the site address and record the chosen browser in currentbrowser for the main preview
' button to reuse.
Imports System.Data.SQLite
Imports System.IO
Imports System.Management
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports System.ComponentModel

Partial Class FormHome
    Inherits System.Windows.Forms.Form
#Region "Declarations"
    'System Configuration Variables

    'Declare Code Editor

    'Declare Active Table, Field and Page

    ' Create variables to track tree indexes and processing status.

    'Required by the Windows Form Designer

#End Region
#Region "Page Components"
    'Component Delete
    Private Sub ButtonDeletePageComponent_Click(sender As Object, e As EventArgs) Handles ButtonDeletePageComponent.Click
        ' Any exception from the removal is discarded without a message, so a failed delete leaves
        ' the list and tree as they were at the point of failure.
        Try
            ' An index of -1 means no tree node is selected, so nothing is removed. Otherwise the
            ' component leaves the dashboard list first and its node leaves the tree second.
            If SelectedTreeIndex > -1 Then
                'Remove Current Component From Dashboard List
                CurrentDashList.Remove(ActiveComp)

                'Remove Current Treenode from component tree
                SelectedNode.Remove()

            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "multi-language support"

    'Multi Language Support
    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButtonMultiLang.Click
        FormMultiLanguageSupport.ShowDialog()
    End Sub
#End Region
#Region "UserRecord Management"
    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs) Handles ToolStripButton20.Click
        ' Record management needs login and registration to be configured first. If it isn't, the
        ' user is told and taken to the configuration dialog instead. Record management is not
        ' opened afterwards, even if configuration is completed there.
        If LoginRegistrationConfig.isConfigured Then
            FormRecordManagement.ShowDialog()
        Else
            MsgBox("Please setup user login & registration before setting user record management", vbInformation)
            FormConfigureRegistrationLogin.ShowDialog()
        End If
    End Sub
#End Region
#Region "Code Generation, Page and Component Properties"

    Private Sub ResetViewButton1_Click(sender As Object, e As EventArgs) Handles ResetViewButton1.Click
        'Get User Comfirmation
        If MsgBox("Are Sure You Want to Reset The View Code. Any Changes You Made Will be Overwritten", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            'Reset Code
            ActActionPage.CustomViewCode = ""
            ' CustomViewCode is emptied before SetPageEditorCode runs, so that call sees no saved
            ' custom code for the page. Answering No leaves both the stored code and the editor
            ' untouched.
            SetPageEditorCode()
        End If
    End Sub
#End Region
#Region "Master Detail View"
    Private Sub ToolStripButton17_Click(sender As Object, e As EventArgs) Handles ToolStripButton17.Click
        'Open Virtual Field Form
        If ActActionPage IsNot Nothing Then
            Dim recdet As RecordDetailRelation
            ' The type comparison ignores case. A view page takes its relation from the active
            ' view field's properties. Every other page type (list, add, edit) takes it from the
            ' active list field.
            If ActActionPage.Type.ToLower = "view" Then
                recdet = ActActionViewField.ViewTagProperty.PlainTextProperties.RecordDetailRelation
            Else
                recdet = ActActionListField.ListTagProperty.PlainTextProperties.RecordDetailRelation
            End If

            ' The chosen relation is handed to the dialog before it is shown, so the dialog works
            ' on the relation belonging to the active field.
            FormMasterDetail.RecordDetail = recdet
            FormMasterDetail.ShowDialog()

        Else
            ' Reached when no page is active; no dialog is opened.
            MsgBox("No page is set active.")
        End If
    End Sub
#End Region
#Region "Action Pages and Component"
    Private Sub ButtonCreateActionPage_Click_1(sender As Object, e As EventArgs) Handles ButtonCreateActionPage.Click
        FormAddActionPage.ShowDialog()
    End Sub

    Private Sub ButtonDuplicateActionPage_Click(sender As Object, e As EventArgs) Handles ButtonDuplicateActionPage.Click
        'This Function Duplicates Action Page
        Try
            'Get User Input Page Name
            Dim newpagename As String = InputBox("Enter New Page Name", "Duplicate Current Page")

            ' InputBox returns an empty string both for Cancel and for an empty entry, so either
            ' one ends the duplication here.
            If newpagename = "" Then Exit Sub
            ' A page named edit (in any case) is copied and then given clones of every form field
            ' of the table's page named add. If the table has no add page, Curaddpage is Nothing
            ' and the loop throws. The empty Catch then absorbs that, so nothing is added.
            If ActActionPage.Name.ToLower = "edit" Then
                Dim NewEditPageAction As ActionPage = DirectCast(ActActionPage.Clone(), ActionPage)

                Dim Curaddpage As ActionPage = ActTable.ActionPages.FirstOrDefault(Function(d) d.Name.ToLower = "add")
                For Each Curaddfield As ActionFormField In Curaddpage.FormFields
                    ' Each add-page field is cloned before it is appended, so later changes to the
                    ' copy's fields do not reach the add page's field objects.
                    NewEditPageAction.FormFields.Add(DirectCast(Curaddfield.Clone(), ActionFormField))
                Next

                'Add New Action Page
                AddNewActionPage(newpagename, NewEditPageAction, True, False, True)
            Else
                'Create a clone of the Current Action Page
                Dim NewActionPage As ActionPage = DirectCast(ActActionPage.Clone(), ActionPage)

                'Add New Action Page
                AddNewActionPage(newpagename, NewActionPage, True, True, True)
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds page ac to the active table under the sanitised PageName, refusing a name that is
    ''' already taken. Pages that are not clones get one field per table column, chosen by page
    ''' type. The page data source is then refreshed, each role receives a permission, and main-menu
    ''' and submenu entries are added as requested. ActTable must be set. ProjectMenuCollection
    ''' needs at least one entry whenever a menu flag is true. Any failure is shown as a message,
    ''' and the steps already done before it remain in place.
    ''' </summary>
    Public Sub AddNewActionPage(PageName As String, ac As ActionPage, Optional isclone As Boolean = False, Optional AddToMainMenu As Boolean = True, Optional AddToSubmenu As Boolean = True)
        'Add Forms Page to Data Form Collection
        Try
            If PageName <> "" Then
                ' The duplicate check compares the sanitised name with exact case. Two names that
                ' differ only in letter case are therefore both accepted.
                If ActTable.ActionPages.FindAll(Function(t) t.Name = AppFunc.SanitizeStringVariable(PageName, "_")).Count > 0 Then
                    MsgBox("A Page With the Name " & PageName & " Already Exit")
                    Exit Sub
                End If
                'Set the Name of the ActionPage
                ac.Name = AppFunc.SanitizeStringVariable(PageName, "_")
                'Since all DB tables are used for pages and dropdowns
                'new pages are not manually added to an existing table
                'All pages are assume not to be mainpage(app dropdown datasources)
                ac.isSubViewPage = True

                ' The page joins the table before its fields are filled. Because ac is the same
                ' object, fields added below still appear in the table's page.
                ActTable.ActionPages.Add(ac)

                ' Clones keep the fields they already carry. A new page gets one field per table
                ' column, according to its lower-cased type. A page of any other type gets no
                ' fields.
                If isclone = False Then
                    'Add Table Fields to selected Action
                    For Each fd As TableField In ActTable.Fields
                        If ac.Type.ToLower = "list" Then
                            ac.ListFields.Add(New ActionListField(fd.FieldName, ActTable, ac, False, ""))
                        ElseIf ac.Type.ToLower = "view" Then
                            ac.ViewFields.Add(New ActionViewField(fd.FieldName, ActTable, ac, False, ""))
                        ElseIf ac.Type.ToLower = "add" Or ac.Type.ToLower = "edit" Then
                            ' Add and edit pages both receive form fields that carry the column's
                            ' data type, default value and extra info. The toggle handler below
                            ' reads that extra info for auto_increment and current_timestamp.
                            ac.FormFields.Add(New ActionFormField(fd.FieldName, fd.DataType, ActTable, fd.DefaultValue, fd.ExtraFieldInfo))
                        End If
                    Next
                End If


                ' Called only after the page and its fields are complete, so the refreshed source
                ' includes the new page.
                UpdateActionPageDatSource()


                'Add Action Permission to Roles
                For Each role In ProjectUsersRoles
                    ' Each existing role gets a permission entry for the new page, under its
                    ' sanitised name as the page itself.
                    Dim newpageperm As New TablePermissions(ActTable.Name, ac.Name, True)
                    role.Permissions.Add(newpageperm)
                Next

                'Add Page Menu 
                If AddToMainMenu Then
                    ' The path is the sanitised table name in lower case, a slash, and the
                    ' sanitised page name. The label turns dashes and underscores into spaces and
                    ' applies proper case, so a PageName of sales-report_daily gets the label
                    ' Sales Report Daily.
                    ProjectMenuCollection.First.MenuList.Add(New ProjectMenu(AppFunc.SanitizeStringVariable(ActTable.Name, "_").ToLower & "/" & AppFunc.SanitizeStringVariable(PageName, "_"), StrConv(PageName.Replace("-", " ").Replace("_", " "), VbStrConv.ProperCase)))
                End If
                'Add Page To Main Menu Submenus
                If AddToSubmenu Then
                    ' The parent entry is the main-menu item whose path equals the sanitised table
                    ' name, without lower-casing. If no item matches, no submenu entry is added.
                    Dim currentMenu As ProjectMenu = ProjectMenuCollection.First().MenuList.FirstOrDefault(Function(ep) ep.path = AppFunc.SanitizeStringVariable(ActTable.Name, "_"))
                    If currentMenu IsNot Nothing Then
                        ' In dropdown submenu style, the first entry added under a parent is
                        ' preceded by an Index entry. That entry copies the parent's label and
                        ' icon, so the submenu starts with a link to the parent's Index page.
                        If SystemConfig.SelectedMenuStyle.SubMenuStyle.ToLower = "dropdown" And currentMenu.submenu.Count = 0 Then
                            Dim indexpagemenu As New ProjectMenu(currentMenu.path & "/Index", currentMenu.label)
                            indexpagemenu.icon = currentMenu.icon
                            currentMenu.submenu.Add(indexpagemenu)
                        End If
                        ' The submenu path is the parent's path plus the sanitised page name. The
                        ' label is built the same way as the main-menu label.
                        currentMenu.submenu.Add(New ProjectMenu(currentMenu.path & "/" & AppFunc.SanitizeStringVariable(PageName, "_"), StrConv(PageName.Replace("-", " ").Replace("_", " "), VbStrConv.ProperCase)))
                    End If
                End If
            Else
                ' An empty PageName changes nothing and only shows this prompt.
                MsgBox("Please Enter The New Page Name")
            End If

        Catch ex As Exception
            ' Shown for any failure, for example when ProjectMenuCollection is empty and First
            ' throws. Page, permission or menu changes made before the failure are not undone.
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reverses AddNewActionPage's page and permission steps: the page leaves the table, its role
    ''' permissions are dropped and the page data source is refreshed. Menu entries are not touched
    ''' here.
    ''' </summary>
    Private Sub ButtonRemoveDataView_Click_1(sender As Object, e As EventArgs) Handles ButtonRemoveDataView.Click
        'Remove Action Page
        ActTable.ActionPages.Remove(ActActionPage)

        'Remove Permission from Roles
        For Each role In ProjectUsersRoles
            ' ActActionPage still refers to the removed page, so its table and page names can
            ' identify the permissions to drop. Both names are compared with exact case, and every
            ' matching entry in every role is removed.
            role.Permissions.RemoveAll(Function(d) d.PageName = ActActionPage.Table.Name And d.PageAction = ActActionPage.Name)
        Next

        ' Refreshed last, so the data source no longer lists the removed page.
        UpdateActionPageDatSource()
    End Sub

#End Region
#Region "Database, DBM, Project settings"
    ''' <summary>
    ''' Only the PostgreSQL and SQL Server database types are turned away with an explanation. Every
    ''' other type opens the management dialog.
    ''' </summary>
    Private Sub OpenDatabase_Click(sender As Object, e As EventArgs) Handles BtnManageDB.Click
        'Open Manage Database Form
        If SystemConfig.DatabaseType = DBType.POSTGRES Then
            MsgBox("Sorry, EvvaNex does not support management of POSTGRE database." & vbNewLine & "It is better to use POSTGRE managment tool Like [pgAdmin]", vbInformation, "POSTGRE DBM NOT Supported")
        ElseIf SystemConfig.DatabaseType = DBType.MSSQL Then
            MsgBox("Sorry, EvvaNex does not support management of MS SQL database." & vbNewLine & "It is better to use MS SQL managment tool Like [SQL Server Studio]", vbInformation, "MS SQL DBM NOT Supported")
        Else
            FormManageDb.ShowDialog()
        End If

    End Sub
    Private Sub SyncDatabase_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        SyncDataBase()
    End Sub
#End Region
#Region "Toolbar Menu and Tree Menus"
    ' Menu handlers.
    Private Sub ViewHelperToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewHelperToolStripMenuItem.Click
        ' Show the helper form.
        Formhelp.Show()
        ' Show alone does not raise a helper window that is already open behind others. Activate
        ' brings it to the front and gives it focus.
        Formhelp.Activate()
    End Sub
    Private Sub BrowseFilePathToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Nothing happens until the project has been published, because only then does the
        ' generated page file exist to be shown.
        Try
            If IsProjectPublished Then
                ' The path joins ProjectDir, ViewPagesDir, the sanitised table name and the
                ' lower-cased page name with a .php extension. For example, a page named Edit on a
                ' table sanitised to orders ends in orders\edit.php.
                Dim filename As String = ProjectDir & ViewPagesDir & AppFunc.SanitizeStringVariable(ActTable.Name, "_") & "\" & ActActionPage.Name.ToLower & ".php"
                ' Forward slashes in the configured directories are turned into the system
                ' separator, so the path is valid for Explorer.
                filename = filename.Replace("/", System.IO.Path.DirectorySeparatorChar)

                ' The /select, switch opens the folder that contains the file, with the file
                ' highlighted.
                Process.Start("explorer.exe", "/select," & filename)
            End If
        Catch ex As Exception
            MsgBox("Error Browsing File: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same path as the browse handler. There is no Try here, so a missing file or a
    ''' missing file association raises to the caller.
    ''' </summary>
    Private Sub OpenWithToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If IsProjectPublished Then
            Dim filename As String = ProjectDir & ViewPagesDir & AppFunc.SanitizeStringVariable(ActTable.Name, "_") & "\" & ActActionPage.Name.ToLower & ".php"
            filename = filename.Replace("/", System.IO.Path.DirectorySeparatorChar)

            Dim p As New System.Diagnostics.Process()
            Dim pi As New System.Diagnostics.ProcessStartInfo(filename)
            ' Shell execution lets Windows open the .php file with whatever program is associated
            ' with that extension, rather than trying to run it as an executable.
            pi.UseShellExecute = True
            pi.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
            p.StartInfo = pi
            p.Start()

        End If

    End Sub
#End Region
#Region "Properties and Preview Splitter"
    Private Sub PropertyGridFormTextbox_Click(sender As Object, e As EventArgs) Handles PropertyGridFormTextbox.Click

    End Sub

    Private Sub PageComponentPropertyGrid_Click(sender As Object, e As EventArgs) Handles PageComponentPropertyGrid.Click

    End Sub
    Private Sub BtnPrevBack_Click(sender As Object, e As EventArgs) Handles BtnPrevBack.Click
        ' Moves back in the preview control's own navigation history. The forward button below
        ' moves through the same history.
        PreviewWebView.GoBack()
    End Sub

    Private Sub BtnWebForward_Click(sender As Object, e As EventArgs) Handles BtnWebForward.Click
        PreviewWebView.GoForward()
    End Sub
#End Region
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        'Show Settings Form
        FormGeneralSettings.ShowDialog()
    End Sub
#Region "Open HTML Editor , UpdateComponent Tree , Preview in BROWSER"
    'Open PageEditor
    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripButton19.Click
        ' The editor starts with the page's current view code. Only OK stores the edited text as
        ' the page's custom code and applies it. Cancel discards the edits.
        WinCodeEditor.EditorCode = GetPageViewCode()

        If WinCodeEditor.ShowDialog() = DialogResult.OK Then
            ActActionPage.CustomViewCode = WinCodeEditor.EditorCode
            SetPageViewCode(ActActionPage.CustomViewCode)

        End If
    End Sub
    'Update Component Tree
    Private Sub ToolStripButton18_Click(sender As Object, e As EventArgs) Handles ToolStripButton18.Click
        UpdateComponentTreeView()

    End Sub
#End Region
#Region "Preview Browser Configurations"
    Private Sub ToolStripButtonPreviewBrowser_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripButtonPreviewBrowser.ButtonClick
        ' Until the first publish has completed there is no site to open. The click starts a
        ' publish instead, and the browser is not launched.
        If PublishedFirstCompleted = False Then
            StartProjectPublish(True)
            Exit Sub
        End If

        'Open the project in Browser

        Try
            ' Edge (the browser until another is chosen) is started through its "microsoft-edge:" address, the
            ' other browsers by name with the address as their argument. If that cannot be started, the address
            ' is opened with the system's default handler.
            If currentbrowser.EndsWith(":") Then
                Process.Start(currentbrowser & SystemConfig.SiteAddr)
            Else
                Process.Start(currentbrowser, SystemConfig.SiteAddr)
            End If
        Catch
            ' Reached when the chosen browser cannot be started. The site address is then handed
            ' to OpenAddress instead.
            OpenAddress(SystemConfig.SiteAddr)

        End Try
    End Sub
    'Select the prefered browser
    Private Sub EdgeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EdgeToolStripMenuItem.Click
        ' Each browser item follows the same steps: publish first if needed, launch the browser,
        ' then record the choice and move the check mark to this item.
        Try
            If PublishedFirstCompleted = False Then
                StartProjectPublish(True)
                Exit Sub
            End If

            ' The launch comes before the choice is recorded. If Edge cannot be started,
            ' currentbrowser and the check marks keep their previous values and the error is
            ' shown.
            Process.Start("microsoft-edge:" & SystemConfig.SiteAddr)
            ' The trailing colon is what the preview button tests to tell this address form apart
            ' from browsers started by name.
            currentbrowser = "microsoft-edge:"
            EdgeToolStripMenuItem.Checked = True
            ChromeToolStripMenuItem.Checked = False
            FirefoxToolStripMenuItem.Checked = False
            InternetExplorerToolStripMenuItem.Checked = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ChromeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChromeToolStripMenuItem.Click
        Try
            If PublishedFirstCompleted = False Then
                StartProjectPublish(True)
                Exit Sub
            End If

            ' Started by executable name with the address as its argument. A failure here leaves
            ' the previous choice selected.
            Process.Start("chrome", SystemConfig.SiteAddr)
            currentbrowser = "chrome"
            EdgeToolStripMenuItem.Checked = False
            ChromeToolStripMenuItem.Checked = True
            FirefoxToolStripMenuItem.Checked = False
            InternetExplorerToolStripMenuItem.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FirefoxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FirefoxToolStripMenuItem.Click
        Try
            If PublishedFirstCompleted = False Then
                StartProjectPublish(True)
                Exit Sub
            End If

            Process.Start("firefox", SystemConfig.SiteAddr)

            ' Recorded only after a successful launch, so the preview button keeps using the last
            ' browser that actually started.
            currentbrowser = "firefox"
            EdgeToolStripMenuItem.Checked = False
            ChromeToolStripMenuItem.Checked = False
            FirefoxToolStripMenuItem.Checked = True
            InternetExplorerToolStripMenuItem.Checked = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub InternetExplorerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternetExplorerToolStripMenuItem.Click
        Try
            If PublishedFirstCompleted = False Then
                StartProjectPublish(True)
                Exit Sub
            End If

            Process.Start("iexplore", SystemConfig.SiteAddr)
            ' The remaining three items are unchecked so that exactly one browser item shows as
            ' selected.
            currentbrowser = "iexplore"
            EdgeToolStripMenuItem.Checked = False
            ChromeToolStripMenuItem.Checked = False
            FirefoxToolStripMenuItem.Checked = False
            InternetExplorerToolStripMenuItem.Checked = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region
#Region "Update Action Fields to select Output, ad and edit page to True "
    ''' <summary>
    ''' Checking the box turns on the active page's field flags and unchecking turns them off:
    ''' AddPage or EditPage for add and edit pages, Output for list and view pages.
    ''' </summary>
    Private Sub CheckBoxToggleActionFields_Click(sender As Object, e As EventArgs) Handles CheckBoxToggleActionFields.Click
        If CheckBoxToggleActionFields.Checked Then
            If ActActionPage.Type.ToLower = "add" Or ActActionPage.Type.ToLower = "edit" Then
                Dim actionfields As List(Of ActionFormField)
                ' A sub-view page edits its own form fields, choosing AddPage or EditPage from its
                ' type.
                If ActActionPage.isSubViewPage Then
                    actionfields = ActActionPage.FormFields
                    If ActActionPage.Type = "add" Then
                        For Each fd As ActionFormField In actionfields
                            ' Fields whose extra info mentions auto_increment or current_timestamp
                            ' (in any case) are skipped when checking, since the database fills
                            ' those columns. When unchecking, they are cleared along with the
                            ' rest.
                            If fd.ExtraFieldInfo.ToLower.Contains("auto_increment") = False And fd.ExtraFieldInfo.ToLower.Contains("current_timestamp") = False Then

                                fd.AddPage = True

                            End If

                        Next
                    Else
                        For Each fd As ActionFormField In actionfields
                            If fd.ExtraFieldInfo.ToLower.Contains("auto_increment") = False And fd.ExtraFieldInfo.ToLower.Contains("current_timestamp") = False Then
                                fd.EditPage = True

                            End If
                        Next
                    End If
                Else
                    ' For an edit page that is not a sub-view page, the EditPage flags live on the
                    ' form fields of the table's first add page not named userregister. That
                    ' page's fields serve both the add and edit forms.
                    If ActActionPage.Type = "edit" Then

                        actionfields = ActActionPage.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields
                        For Each fd As ActionFormField In actionfields
                            If fd.ExtraFieldInfo.ToLower.Contains("auto_increment") = False And fd.ExtraFieldInfo.ToLower.Contains("current_timestamp") = False Then

                                fd.EditPage = True

                            End If
                        Next
                    Else
                        actionfields = ActActionPage.FormFields
                        For Each fd As ActionFormField In actionfields
                            If fd.ExtraFieldInfo.ToLower.Contains("auto_increment") = False And fd.ExtraFieldInfo.ToLower.Contains("current_timestamp") = False Then

                                fd.AddPage = True

                            End If
                        Next
                    End If

                End If


            ElseIf ActActionPage.Type.ToLower = "list" Then
                ' List and view pages have no auto-filled exclusions, so every field's Output flag
                ' follows the checkbox.
                For Each fd As ActionListField In ActActionPage.ListFields

                    fd.Output = True

                Next

            ElseIf ActActionPage.Type.ToLower = "view" Then
                For Each fd As ActionViewField In ActActionPage.ViewFields

                    fd.Output = True

                Next

            End If

        Else
            If ActActionPage.Type.ToLower = "add" Or ActActionPage.Type.ToLower = "edit" Then
                Dim actionfields As List(Of ActionFormField)
                If ActActionPage.isSubViewPage Then
                    actionfields = ActActionPage.FormFields
                    For Each fd As ActionFormField In actionfields
                        ' Unchecking a sub-view page clears only the flag matching its type and
                        ' leaves the other flag as it was.
                        If ActActionPage.Type = "add" Then fd.AddPage = False Else fd.EditPage = False

                    Next
                ElseIf ActActionPage.Type = "edit" Then
                    ' As when checking, a non-sub-view edit page clears EditPage on the shared add
                    ' page's fields rather than on its own.
                    actionfields = ActActionPage.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields
                    For Each fd As ActionFormField In actionfields
                        fd.EditPage = False

                    Next
                Else
                    actionfields = ActActionPage.FormFields
                    For Each fd As ActionFormField In actionfields
                        fd.AddPage = False

                    Next
                End If

            ElseIf ActActionPage.Type.ToLower = "list" Then
                For Each fd As ActionListField In ActActionPage.ListFields

                    fd.Output = False

                Next

            ElseIf ActActionPage.Type.ToLower = "view" Then
                For Each fd As ActionViewField In ActActionPage.ViewFields

                    fd.Output = False

                Next

            End If
        End If
        ' The field objects were changed directly, so the grid is redrawn to show the new flag
        ' values.
        ActiveActionFieldsDataGridView.Refresh()
    End Sub
#End Region
#Region "Update ActionPage to select Generate to True"
    ''' <summary>
    ''' CheckedChanged fires for changes made in code as well as for clicks. Setting the box in code
    ''' therefore also rewrites Generate on every page of the active table.
    ''' </summary>
    Private Sub CheckBoxToggleActions_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxToggleActions.CheckedChanged
        If CheckBoxToggleActions.Checked Then
            For Each ap As ActionPage In ActTable.ActionPages
                ap.Generate = True
            Next
        Else
            For Each ap As ActionPage In ActTable.ActionPages
                ap.Generate = False
            Next
        End If
        ' Redrawn so the grid shows the rewritten Generate values.
        DataGridViewActionPages.Refresh()
    End Sub

#End Region
#Region "Form Toolbar Buttons"

    ''' <summary>
    ''' This handler and the ones below only open their dialog modally. Whatever each dialog changes
    ''' is handled inside that dialog.
    ''' </summary>
    Private Sub ToolStripButton6_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        FormAuditTrailLog.ShowDialog()
    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        FormRecordTimeStamp.ShowDialog()
    End Sub

    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        FormRecordSoftDelete.ShowDialog()
    End Sub

    'Define Project Theme
    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButtonProjectTheme.Click
        FormProjectTheme.ShowDialog()
    End Sub

    'Chart Report Design
    Private Sub ToolStripButtonReportDesign_Click(sender As Object, e As EventArgs) Handles ToolStripButtonReportDesign.Click
        FormReportDesign.ShowDialog()
    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        FormPageEvents.ShowDialog()
    End Sub

    Private Sub ToolStripButtonChangeDatabase_Click(sender As Object, e As EventArgs) Handles ToolStripButtonChangeDatabase.Click
        FormChangeDataBaseConnection.ShowDialog()
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Standard designer disposal: owned components are released only when disposing
        ' explicitly. The Finally makes sure the base form is disposed even if a component's
        ' Dispose throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
