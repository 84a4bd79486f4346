' Handles the main form's events for saving the project, editing the fields of the active action
' page, managing database views, and driving the database tree and the web preview. Most handlers
' read and change shared form state such as ActTable, ActActionPage, ActActionPageIndex and
' ActActionFieldIndex, then rebind or refresh a grid so the display follows the model. The
' selected table type and level in the database tree decide which context-menu items appear.
' Checking tree nodes cascades down to the Generate flag of each table's action pages. Shared
' modal dialogs edit code, SQL and fields, and their results are written back only on OK. Many
' handlers swallow exceptions, so a failed step keeps the changes made before it and reports
' nothing.
Partial Public Class FormHome
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Depth of the selected database tree node; the context menu compares it with 0, 1 and 2
    ''' together with DbTreeviewSelectedTableType.
    ''' </summary>
    Dim DbTreeviewSelectedLevel As Integer

    ''' <summary>
    ''' Win32 tree-view values used by HideTreeNodeCheckbox: the bits of an item's state that pick
    ''' its state image, and the message that writes an item's attributes.
    ''' </summary>
    Public Const TVIS_STATEIMAGEMASK As Integer = &HF000
    Public Const TVM_SETITEM As Integer = &H113F

    ''' <summary>
    ''' TVITEM is passed ByRef, so the structure is marshalled as a pointer in lParam, as the
    ''' tree-view item message expects.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "User32.dll" (hwnd As IntPtr, msg As Integer, wParam As IntPtr, ByRef lParam As TVITEM) As Integer

    ''' <summary>
    ''' Reset to zero whenever the preview browser finishes a navigation.
    ''' </summary>
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents RemoveCustomView As ToolStripMenuItem
    Friend WithEvents CreateCustomView As ToolStripMenuItem
    Friend WithEvents UpdateCustomView As ToolStripMenuItem
    Friend WithEvents CreateDatabaseViewToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' The first save asks for a file name; later saves reuse ProjectObjectFilePath. Cancel quietly
    ''' does nothing, any other dialog result shows a message, and exceptions from saving are shown
    ''' to the user.
    ''' </summary>
    Private Sub StartProjectSave() Handles ToolStripButtonSaveProject.Click, SaveProjectToolStripMenuItem.Click
        Try
            If IsProjectSavedFirstTime = False Then
                Dim dres As DialogResult = DailogSaveProject.ShowDialog()
                If dres = Windows.Forms.DialogResult.OK Then
                    Me.SaveProjectObject(DailogSaveProject.FileName())
                ElseIf dres = Windows.Forms.DialogResult.Cancel Then

                Else
                    MsgBox("Something Went Wrong In Saving Your Project with the file name. Please try Again")
                End If

            Else
                Me.SaveProjectObject(ProjectObjectFilePath)
            End If


        Catch ex As Exception

            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clicks on the header row have a row index of -1, so they are ignored and the current field
    ''' stays selected.
    ''' </summary>
    Private Sub ActiveActionFieldsDataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ActiveActionFieldsDataGridView.CellClick
        Try
            If e.RowIndex >= 0 Then
                ActActionFieldIndex = e.RowIndex
                setActiveActionFieldProperties()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both toolbar buttons open modal dialogs and ignore their results.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButtonProjectSettings.Click
        FormProjectSettings.ShowDialog()
    End Sub

    Private Sub ToolStripButton10_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        FormMenuConfiguration.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only edits in the first column rebuild the database tree; edits in other columns leave it as
    ''' it is.
    ''' </summary>
    Private Sub TableDetailDataGridView_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        If e.ColumnIndex = 0 Then
            UpdateDatabaseTreeView()
        End If

    End Sub

    Private Sub ActiveTableDataGridView_SelectionChanged(sender As Object, e As EventArgs) Handles ActiveActionFieldsDataGridView.SelectionChanged
    End Sub

    ''' <summary>
    ''' Every optional item is hidden first and only the ones that fit the selected node are shown,
    ''' so no item stays visible from an earlier opening.
    ''' </summary>
    Private Sub DBTreeViewContextMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles DBTreeViewContextMenu.Opening
        CreateCustomView.Visible = False
        UpdateCustomView.Visible = False
        RemoveCustomView.Visible = False
        DropDatabaseView.Visible = False
        CreateDatabaseViewToolStripMenuItem.Visible = False
        UpdateDatabaseView.Visible = False

        SetAsPrimaryKeyToolStripMenuItem.Visible = False
        RemovePrimaryKeyToolStripMenuItem.Visible = False

        ' The primary-key state is read from the field at ActActionFieldIndex of ActTable, so that
        ' index must already point at the selected node's field before the menu opens. Exactly one
        ' of the two items ends up enabled.
        If (DbTreeviewSelectedTableType = "views" Or DbTreeviewSelectedTableType = "tables") AndAlso DbTreeviewSelectedLevel = 2 Then
            SetAsPrimaryKeyToolStripMenuItem.Visible = True
            RemovePrimaryKeyToolStripMenuItem.Visible = True
            If ActTable.Fields.Item(ActActionFieldIndex).PrimaryKey = True Then
                SetAsPrimaryKeyToolStripMenuItem.Enabled = False
                RemovePrimaryKeyToolStripMenuItem.Enabled = True
            Else
                SetAsPrimaryKeyToolStripMenuItem.Enabled = True
                RemovePrimaryKeyToolStripMenuItem.Enabled = False
            End If
        End If

        ' Custom views at level 0 offer only Create, and at level 1 only Update and Remove.
        ' Database views at level 0 offer Create, and at level 1 Drop and Update. At level 2 of a
        ' view, only the primary-key items set above remain.
        If DbTreeviewSelectedTableType = "customviews" Then
            If DbTreeviewSelectedLevel = 0 Then
                CreateCustomView.Visible = True
                Return

            ElseIf DbTreeviewSelectedLevel = 1 Then
                UpdateCustomView.Visible = True
                RemoveCustomView.Visible = True
                Return

            End If

        ElseIf DbTreeviewSelectedTableType = "views" Then

            If DbTreeviewSelectedLevel = 0 Then
                CreateDatabaseViewToolStripMenuItem.Visible = True
                Return
            ElseIf DbTreeviewSelectedLevel = 1 Then
                DropDatabaseView.Visible = True
                UpdateDatabaseView.Visible = True
            End If

        End If
    End Sub

    Private Sub ButtonCreateViewPage_Click_2(sender As Object, e As EventArgs) Handles ButtonCreateViewPage.Click
        FormCreateActionView.ShowDialog() ' the data view pages dialog
    End Sub

    ''' <summary>
    ''' StrConv with vbProperCase capitalises each word, so a table named "customer orders" gives
    ''' "Customer Orders Pages". If one label fails, for example because ActActionPage is Nothing,
    ''' the labels before it are already updated and the rest keep their old text.
    ''' </summary>
    Public Sub SetCurrentLabelActionLabel()
        Try
            LabelCurrentDBtable.Text = StrConv(ActTable.Name, vbProperCase) + " Pages"
            LabelCurrentPageFields.Text = StrConv(ActActionPage.Name, vbProperCase) + " Page Fields"
            LabelCurrentFieldProperties.Text = StrConv(ActActionFieldName, vbProperCase) + " Field Properties"
            LabelCurrentPageProperties.Text = StrConv(ActActionPage.Name, vbProperCase) + " Page Properties"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the action-page grid from ActTable.ActionPages and keeps the current page selected.
    ''' It does nothing when ActActionPageIndex is negative.
    ''' </summary>
    Public Sub UpdateActionPageDatSource()
        Try
            If ActActionPageIndex >= 0 Then
                ' Rebinding and clearing the selection can raise SelectionChanged, whose handler
                ' overwrites ActActionPageIndex, so the index is copied here and restored after
                ' the grid is rebuilt.
                Dim SelectedPageIndex As Integer = ActActionPageIndex
                DataGridViewActionPages.Columns.Clear()
                DataGridViewActionPages.DataSource = Nothing
                DataGridViewActionPages.DataSource = ActTable.ActionPages
                DataGridViewActionPages.Columns(0).Width = 70
                DataGridViewActionPages.Columns(1).Width = 200
                For Each row As DataGridViewRow In DataGridViewActionPages.Rows
                    row.Selected = False
                Next
                DataGridViewActionPages.Columns.Add(FormQueryCreator.CreateDatagridButton("DesignPage", "Design", "Design"))
                DataGridViewActionPages.Columns(DataGridViewActionPages.Columns.Count - 1).Width = 60
                ' The last two columns, the added Design button and the last bound column, both
                ' get width 60.
                DataGridViewActionPages.Columns(DataGridViewActionPages.Columns.Count - 2).Width = 60
                ActActionPageIndex = SelectedPageIndex
                ' An index past the end falls back to the first page; with 3 pages and a saved
                ' index of 3, page 0 is selected. With no pages, selecting row 0 throws and the
                ' error is swallowed.
                If ActActionPageIndex >= ActTable.ActionPages.Count Then
                    ActActionPageIndex = 0
                End If
                DataGridViewActionPages.Rows(ActActionPageIndex).Selected = True
                SetActiveActionProperties(True)
                SetCurrentLabelActionLabel()

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A selection cleared to zero rows leaves ActActionPageIndex unchanged.
    ''' </summary>
    Private Sub DataGridViewActionPages_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewActionPages.SelectionChanged
        Try

            If DataGridViewActionPages.SelectedRows.Count > 0 Then
                ActActionPageIndex = DataGridViewActionPages.SelectedRows(0).Index
                SetActiveActionProperties(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected field one place down in the list that matches the page type: list, view,
    ''' or add/edit form fields.
    ''' </summary>
    Private Sub movefielddown_Click(sender As Object, e As EventArgs) Handles ToolStripButtonMoveActionFieldDown.Click
        Try
            If ActiveActionFieldsDataGridView.SelectedRows(0).Index >= 0 Then
                Dim CopyIndex As Integer = ActiveActionFieldsDataGridView.SelectedRows(0).Index
                If ActActionPage.Type.ToLower = "list" Then
                    Dim RowList As ActionListField = ActActionPage.ListFields(CopyIndex)
                    ' The field is inserted two places on and then the original is removed. With
                    ' [A,B,C] and A at 0, the insert gives [A,B,A,C] and the removal gives
                    ' [B,A,C], so A is now at index 1, the row selected below. On the last row the
                    ' insert position is past the end, so Insert throws, the list is unchanged,
                    ' and the error is swallowed.
                    ActActionPage.ListFields.Insert(CopyIndex + 2, RowList)
                    ActActionPage.ListFields.RemoveAt(CopyIndex)
                ElseIf ActActionPage.Type.ToLower = "view" Then
                    Dim RowView As ActionViewField = ActActionPage.ViewFields(CopyIndex)
                    ActActionPage.ViewFields.Insert(CopyIndex + 2, RowView)
                    ActActionPage.ViewFields.RemoveAt(CopyIndex)
                ElseIf ActActionPage.Type.ToLower = "add" Or ActActionPage.Type.ToLower = "edit" Then
                    Dim RowView As ActionFormField = ActActionPage.FormFields(CopyIndex)
                    ActActionPage.FormFields.Insert(CopyIndex + 2, RowView)
                    ActActionPage.FormFields.RemoveAt(CopyIndex)

                End If

                ActiveActionFieldsDataGridView.Refresh()
                ActiveActionFieldsDataGridView.Rows(CopyIndex + 1).Selected = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is excluded because the first field cannot move up.
    ''' </summary>
    Private Sub movefieldup_Click(sender As Object, e As EventArgs) Handles ToolStripButtonMoveActionFieldUp.Click
        Try
            If ActiveActionFieldsDataGridView.SelectedRows(0).Index > 0 Then
                Dim CopyIndex As Integer = ActiveActionFieldsDataGridView.SelectedRows(0).Index
                If ActActionPage.Type.ToLower = "list" Then
                    Dim RowList As ActionListField = ActActionPage.ListFields(CopyIndex)
                    ' The field is inserted one place before and the original, now shifted to
                    ' CopyIndex + 1, is removed. With [A,B,C] and B at 1, the insert gives
                    ' [B,A,B,C] and the removal gives [B,A,C], so B ends at index 0.
                    ActActionPage.ListFields.Insert(CopyIndex - 1, RowList)
                    ActActionPage.ListFields.RemoveAt(CopyIndex + 1)
                ElseIf ActActionPage.Type.ToLower = "view" Then
                    Dim RowView As ActionViewField = ActActionPage.ViewFields(CopyIndex)
                    ActActionPage.ViewFields.Insert(CopyIndex - 1, RowView)
                    ActActionPage.ViewFields.RemoveAt(CopyIndex + 1)
                ElseIf ActActionPage.Type.ToLower = "add" Or ActActionPage.Type.ToLower = "edit" Then
                    Dim RowView As ActionFormField = ActActionPage.FormFields(CopyIndex)
                    ActActionPage.FormFields.Insert(CopyIndex - 1, RowView)
                    ActActionPage.FormFields.RemoveAt(CopyIndex + 1)

                End If
                ActiveActionFieldsDataGridView.Refresh()
                ActiveActionFieldsDataGridView.Rows(CopyIndex - 1).Selected = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The new field is built before the dialog opens but is added to the page only on OK, and then
    ''' becomes the current field as the last item. View pages get a view field; every other page
    ''' type, add and edit included, gets a list field.
    ''' </summary>
    Private Sub ButtonAddActionField_Click(sender As Object, e As EventArgs) Handles ButtonAddActionField.Click
        Try


            If ActActionPage.Type.ToLower = "view" Then
                Dim ActViewField As New ActionViewField("", ActTable, ActActionPage, True, "")
                FormCustomFieldExpression.Field = ActViewField
                If FormCustomFieldExpression.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ActActionPage.ViewFields.Add(ActViewField)
                    ActActionFieldIndex = ActActionPage.ViewFields.Count - 1
                End If
            Else
                Dim ActListField As New ActionListField("", ActTable, ActActionPage, True, "")
                FormCustomFieldExpression.Field = ActListField
                If FormCustomFieldExpression.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ActActionPage.ListFields.Add(ActListField)
                    ActActionFieldIndex = ActActionPage.ListFields.Count - 1

                End If

            End If
            ' The grid is rebound even when the dialog is cancelled.
            Me.SetActActionFieldsDataSource()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the current view or list field to the expression dialog and rebinds the grid only
    ''' when the dialog returns OK.
    ''' </summary>
    Private Sub ButtonEditActionField_Click(sender As Object, e As EventArgs) Handles ButtonEditActionField.Click
        Try

            If ActActionPage.Type.ToLower = "view" Then

                FormCustomFieldExpression.Field = ActActionViewField
            Else
                FormCustomFieldExpression.Field = ActActionListField

            End If
            If FormCustomFieldExpression.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.SetActActionFieldsDataSource()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonDeleteActionField_Click(sender As Object, e As EventArgs) Handles ButtonDeleteActionField.Click
        Try
            ' Mono keeps the grid's row position when its list gets shorter, and a position past the end
            ' makes the rebind below fail, so the first row is made current before the field goes.
            ActiveActionFieldsDataGridView.BindingContext(ActiveActionFieldsDataGridView.DataSource).Position = 0
            If ActActionPage.Type.ToLower = "view" Then
                ActActionPage.ViewFields.Remove(ActActionViewField)
                ' After removal the index is set to the remaining count; deleting one of 4 fields
                ' leaves 3, so the index becomes 3.
                ActActionFieldIndex = ActActionPage.ViewFields.Count
            Else
                ActActionPage.ListFields.Remove(ActActionListField)
                ActActionFieldIndex = ActActionPage.ListFields.Count
            End If
            Me.SetActActionFieldsDataSource()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The property grid shows the ActiveTables entry at the selected row's position, so the grid
    ''' rows must be in the same order as ActiveTables. With no selected row, SelectedRows(0)
    ''' throws, the error is swallowed, and the previous object stays shown.
    ''' </summary>
    Private Sub DataGridViewTablesDetail_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewTablesDetail.SelectionChanged

        Try
            Dim RowIndex As Integer = DataGridViewTablesDetail.SelectedRows(0).Index
            ActTablePropertyGrid.SelectedObject = ActiveTables(RowIndex)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub PropertyGridFormTextbox_DoubleClick(sender As Object, e As EventArgs) Handles PropertyGridFormTextbox.DoubleClick


    End Sub

    ''' <summary>
    ''' The address box shows the URL actually reached, which can differ from the one typed.
    ''' </summary>
    Private Sub PreviewWebView_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles PreviewWebView.Navigated
        ToolStripProgressBar1.Value = 0
        TextBoxPreviewUrl.Text = e.Url.ToString
    End Sub

    ''' <summary>
    ''' Always asks for a file name, unlike StartProjectSave. There is no Try here, so an exception
    ''' from SaveProjectObject goes to the caller.
    ''' </summary>
    Private Sub SaveProjectAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveProjectAsToolStripMenuItem.Click

        Dim dres As DialogResult = DailogSaveProject.ShowDialog()
        If dres = Windows.Forms.DialogResult.OK Then
            SaveProjectObject(DailogSaveProject.FileName())
        ElseIf dres = Windows.Forms.DialogResult.Cancel Then
        Else
            MsgBox("Something Went Wrong In Saving Your Project with the file name. Please try Again")
        End If

    End Sub

    Private Sub ExitApllicationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitApllicationToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The shared code editor is set up again on each use, so the same dialog serves both the CSS
    ''' and the JavaScript helper code. The edited text is written back to SystemConfig only on OK.
    ''' </summary>
    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        Try
            WinCodeEditor.EditorCode = SystemConfig.UserCssHelperCode
            WinCodeEditor.CodeType = "css"

            WinCodeEditor.EditorPropertyDisplayName = "File"
            If WinCodeEditor.ShowDialog() = DialogResult.OK Then
                SystemConfig.UserCssHelperCode = WinCodeEditor.EditorCode

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Try
            WinCodeEditor.EditorCode = SystemConfig.UserJsHelperCode
            WinCodeEditor.EditorPropertyDisplayName = "File"
            WinCodeEditor.CodeType = "javascript"

            If WinCodeEditor.ShowDialog() = DialogResult.OK Then
                SystemConfig.UserJsHelperCode = WinCodeEditor.EditorCode

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Cancelling the event suppresses the grid's default error dialog for values that the bound
    ''' columns cannot show or parse.
    ''' </summary>
    Private Sub DataGridViewActionPages_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles ActiveActionFieldsDataGridView.DataError, DataGridViewActionPages.DataError
        e.Cancel = True
    End Sub


    ''' <summary>
    ''' Changing "textboxtype" refreshes the tag properties. Choosing "[Select From Database]" for
    ''' any other property opens the query editor, and the property's DefaultValue ends up as the
    ''' new query or, on cancel or an empty query, the old value.
    ''' </summary>
    Private Sub PropertyGridFormTextbox_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PropertyGridFormTextbox.PropertyValueChanged
        If e.ChangedItem.Label.ToLower = "textboxtype" Then
            SetFieldTagProperties()
        ElseIf e.ChangedItem.Value.ToString = "[Select From Database]" Then
            Try
                Dim Oldvalue As String = CStr(e.OldValue)
                ' The old value is prefilled only if, after trimming spaces and double quotes, it
                ' starts with "select". For example, "\"SELECT id FROM t\"" qualifies. Otherwise
                ' the editor keeps whatever query it last held.
                If Oldvalue.Trim.Trim(""""c).ToLower.StartsWith("select") Then
                    FormQueryEditor.SqlQuery = Oldvalue
                End If
                If FormQueryEditor.ShowDialog = DialogResult.OK Then

                    If FormQueryEditor.SqlQuery.Trim.Trim(""""c) <> "" Then
                        ' SelectedObject is typed Object, so DefaultValue is resolved at run time;
                        ' an object without that property throws, and the error is swallowed.
                        PropertyGridFormTextbox.SelectedObject.DefaultValue = FormQueryEditor.SqlQuery
                    Else
                        PropertyGridFormTextbox.SelectedObject.DefaultValue = Oldvalue
                    End If
                Else
                    PropertyGridFormTextbox.SelectedObject.DefaultValue = Oldvalue
                End If

            Catch ex As Exception

            End Try
        End If


    End Sub

    ''' <summary>
    ''' Database view management is refused for DBType.MSSQL and DBType.POSTGRES. For other types
    ''' the add-view dialog opens in "databaseview" mode, and on OK the database is synced again so
    ''' the new view appears.
    ''' </summary>
    Private Sub CreateDatabaseViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateDatabaseViewToolStripMenuItem.Click
        If SystemConfig.DatabaseType = DBType.MSSQL Then
            MsgBox("Sorry, EvvaNex does not support management of MSSQL database." + vbNewLine +
                        "It is better to use MSSQL managment tool Like [SQL Server Studio]", MsgBoxStyle.Information, "MSSQL DBM NOT Supported")
            Return
        ElseIf SystemConfig.DatabaseType = DBType.POSTGRES Then
            MsgBox("Sorry, EvvaNex does not support management of POSTGRE database." + vbNewLine +
                        "It is better to use POSTGRE managment tool Like [pgAdmin]", MsgBoxStyle.Information, "POSTGRE DBM NOT Supported")
            Return
        End If
        FormAddView.viewtype = "databaseview"
        If FormAddView.ShowDialog() = DialogResult.OK Then
            Me.SyncDataBase()
        End If

    End Sub

    Private Sub DropDatabaseView_Click(sender As Object, e As EventArgs) Handles DropDatabaseView.Click
        If SystemConfig.DatabaseType = DBType.MSSQL Then
            MsgBox("Sorry, EvvaNex does not support management of MSSQL database." + vbNewLine +
                        "It is better to use MSSQL managment tool Like [SQL Server Studio]", MsgBoxStyle.Information, "MSSQL DBM NOT Supported")
            Return
        ElseIf SystemConfig.DatabaseType = DBType.POSTGRES Then
            MsgBox("Sorry, EvvaNex does not support management of POSTGRE database." + vbNewLine +
                        "It is better to use POSTGRE managment tool Like [pgAdmin]", MsgBoxStyle.Information, "POSTGRE DBM NOT Supported")
            Return
        End If
        If MsgBox("Are You Sure You Want to Drop this View, This Will Remove the View from the Database", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The view is dropped in the database first, then removed from ActiveTables. ActTable
            ' still holds the object, so its name remains usable for the menu lookup.
            Me.GetSelectedDatabase.DropDatabseView(ActTable.Name)
            Me.ActiveTables.Remove(ActTable)
            ' Find returns only the first menu entry whose path equals the view name, ignoring
            ' case, so only that entry is removed.
            Dim thismenu = Me.ProjectMenuList.Find(Function(d) d.path.ToLower() = ActTable.Name.ToLower())
            If Not IsNothing(thismenu) Then
                Me.ProjectMenuList.Remove(thismenu)
            End If
            Me.UpdateDatabaseTreeView()
        End If
    End Sub

    ''' <summary>
    ''' Same database-type checks as creating a view. The selected table is handed to the update
    ''' dialog, and the database is synced again on OK.
    ''' </summary>
    Private Sub UpdateDatabaseView_Click(sender As Object, e As EventArgs) Handles UpdateDatabaseView.Click
        If SystemConfig.DatabaseType = DBType.MSSQL Then
            MsgBox("Sorry, EvvaNex does not support management of MSSQL database." + vbNewLine +
                        "It is better to use MSSQL managment tool Like [SQL Server Studio]", MsgBoxStyle.Information, "MSSQL DBM NOT Supported")
            Return
        ElseIf SystemConfig.DatabaseType = DBType.POSTGRES Then
            MsgBox("Sorry, EvvaNex does not support management of POSTGRE database." + vbNewLine +
                        "It is better to use POSTGRE managment tool Like [pgAdmin]", MsgBoxStyle.Information, "POSTGRE DBM NOT Supported")
            Return
        End If
        FormUpdateView.viewtype = "databaseview"
        FormUpdateView.Acttable = ActTable
        If FormUpdateView.ShowDialog() = DialogResult.OK Then
            Me.SyncDataBase()
        End If

    End Sub

    ''' <summary>
    ''' An empty address is ignored, both here and on Enter in the address box.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If TextBoxPreviewUrl.Text <> "" Then
            PreviewWebView.Navigate(TextBoxPreviewUrl.Text)
        End If
    End Sub

    Private Sub TextBoxPreviewUrl_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBoxPreviewUrl.KeyUp
        If e.KeyCode = Keys.Enter Then
            If TextBoxPreviewUrl.Text <> "" Then
                PreviewWebView.Navigate(TextBoxPreviewUrl.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Publishes the project with True and then clears ReloadPreviewWeb.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        StartProjectPublish(True)
        ReloadPreviewWeb = False

    End Sub

    Private Sub PreviewWebView_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles PreviewWebView.DocumentCompleted

    End Sub

    ''' <summary>
    ''' stateMask limits the change to the state-image bits, and a state of 0 selects no state
    ''' image, so the node shows no check box.
    ''' </summary>
    Public Sub HideTreeNodeCheckbox(node As TreeNode)
        Dim tvi As New TVITEM()
        tvi.hItem = node.Handle
        tvi.mask = 8
        tvi.stateMask = TVIS_STATEIMAGEMASK
        tvi.state = 0
        SendMessage(node.TreeView.Handle, TVM_SETITEM, IntPtr.Zero, tvi)
    End Sub

    ''' <summary>
    ''' The system still draws the node. Level 2 nodes lose their check box on each draw, because
    ''' the item state is set again every time.
    ''' </summary>
    Private Sub DatabaseTreeView_DrawNode(sender As Object, e As DrawTreeNodeEventArgs) Handles DatabaseTreeView.DrawNode

        e.DrawDefault = True
        If e.Node.Level = 2 Then
            HideTreeNodeCheckbox(e.Node)
        End If
    End Sub

    ''' <summary>
    ''' Checking a root node sets Checked on each child. Setting Checked in code raises AfterCheck
    ''' for that child, so the level-1 branch then sets Generate on every action page of the
    ''' matching table.
    ''' </summary>
    Private Sub DatabaseTreeView_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles DatabaseTreeView.AfterCheck
        If e.Node.Level = 0 Then
            If e.Node.Checked = True Then
                For Each subitem As TreeNode In e.Node.Nodes
                    subitem.Checked = True
                Next
            Else
                For Each subitem As TreeNode In e.Node.Nodes
                    subitem.Checked = False
                Next
            End If
            DataGridViewActionPages.Refresh()
        ElseIf e.Node.Level = 1 Then
            ' Tables are matched by exact, case-sensitive name equal to the node text, and the
            ' first match wins. A node with no matching table changes nothing.
            Dim selectedObject As DBTable = ActiveTables.FirstOrDefault(Function(d) d.Name = e.Node.Text)
            If Not selectedObject Is Nothing Then
                If e.Node.Checked = True Then
                    For Each subitem As ActionPage In selectedObject.ActionPages
                        subitem.Generate = True
                    Next
                Else
                    For Each subitem As ActionPage In selectedObject.ActionPages
                        subitem.Generate = False
                    Next
                End If
                DataGridViewActionPages.Refresh()
            End If

        End If

    End Sub


End Class
