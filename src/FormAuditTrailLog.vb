''' <summary>
''' Edits the audit-trail settings kept in FormHome.SystemConfig.LogScheme: where entries are
''' written, which columns a log table carries, and which page actions are logged for each table. On
''' load it creates the scheme if it is missing and matches its column list to the chosen table's
''' fields. It then fills the table combo, binds the controls to the scheme and seeds one
''' PageLogAction per active table. Both grids are rebound after every list change. The OK button,
''' when table logging is enabled, adds any new log columns, starts a database sync, removes the log
''' table's add, edit and delete pages and its list page's editing options, and closes the dialog.
''' </summary>
Public Class FormAuditTrailLog

    Public ActiveLogScheme As AuditTrailLog

    Private Sub FormAuditTrailLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If FormHome.SystemConfig.LogScheme Is Nothing Then
            FormHome.SystemConfig.LogScheme = New AuditTrailLog
        End If

        ActiveLogScheme = FormHome.SystemConfig.LogScheme

        ' Location is compared case-insensitively here, while the OK handler requires exactly
        ' "Table". Only existing tables found by exact name are reconciled. For example, if the
        ' features are user and action and the table has log_id and user, then action is dropped
        ' and nothing is added.
        If ActiveLogScheme.LogLocation.ToLower = "table" Then
            'check fields in table that is LogTabledbName
            Dim activetable = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name = ActiveLogScheme.DataBaseTableName)
            If activetable IsNot Nothing Then

                ' Missing features are collected first and removed in a second loop, because
                ' removing from LogTableFeatures inside its own For Each would throw an
                ' InvalidOperationException.
                Dim missingfields As New List(Of LogPageFeature)

                For Each missingfeature In ActiveLogScheme.LogTableFeatures
                    If Not activetable.Fields.Exists(Function(d) d.FieldName.ToLower = missingfeature.Name.ToLower) Then
                        missingfields.Add(ActiveLogScheme.LogTableFeatures.FirstOrDefault(Function(d) d.Name.ToLower = missingfeature.Name.ToLower))
                    End If

                Next

                For Each missingfield In missingfields
                    ActiveLogScheme.LogTableFeatures.Remove(missingfield)
                Next

                ' Table fields with no matching feature are added as VARCHAR, except log_id, so
                ' the key column never appears as a loggable feature.
                For Each dbfield In activetable.Fields
                    If Not ActiveLogScheme.LogTableFeatures.Exists(Function(d) d.Name.ToLower = dbfield.FieldName.ToLower) And dbfield.FieldName <> "log_id" Then
                        ActiveLogScheme.LogTableFeatures.Add(New LogPageFeature(dbfield.FieldName, "", "VARCHAR"))
                    End If
                Next

            End If
        End If

        ' The panel is shown only while auditing is off. Setting Checked here can raise
        ' CheckedChanged, which writes the same value back to the config.
        CheckBoxEnableAuditLog.Checked = FormHome.SystemConfig.EnableAuditLog
        PanelEnableAuditTrail.Visible = Not CheckBoxEnableAuditLog.Checked

        ' The combo is filled before the bindings are made, so the bound DataBaseTableName text
        ' can appear among the listed items.
        ComboBoxLogDbTableName.Items.Clear()
        For Each table In FormHome.ActiveTables
            ComboBoxLogDbTableName.Items.Add(table.Name)
        Next
        UpdateControlsBindings()
    End Sub

    Sub UpdateControlsBindings()

        ' Each binding is cleared before it is added, because binding the same control property
        ' twice throws an ArgumentException.
        ComboBoxLogDbTableName.DataBindings.Clear()
        ComboBoxLogDbTableName.DataBindings.Add("Text", ActiveLogScheme, "DataBaseTableName")

        ComboBoxLogLocation.DataBindings.Clear()
        ComboBoxLogLocation.DataBindings.Add("Text", ActiveLogScheme, "LogLocation")

        TxtFilePath.DataBindings.Clear()
        TxtFilePath.DataBindings.Add("Text", ActiveLogScheme, "LogFileName")

        CheckBoxLogFailedRequest.DataBindings.Clear()
        CheckBoxLogFailedRequest.DataBindings.Add("Checked", ActiveLogScheme, "LogFailedRequest")

        CheckBoxLogUserLogins.DataBindings.Clear()
        CheckBoxLogUserLogins.DataBindings.Add("Checked", ActiveLogScheme, "LogUserLogins")

        TxtMailTitle.DataBindings.Clear()
        TxtMailTitle.DataBindings.Add("Text", ActiveLogScheme, "LogMailTitle")

        TxtMailBody.DataBindings.Clear()
        TxtMailBody.DataBindings.Add("Text", ActiveLogScheme, "LogMailBody")

        TxtMailReceiver.DataBindings.Clear()
        TxtMailReceiver.DataBindings.Add("Text", ActiveLogScheme, "LogMailReceiver")

        SetFieldGridviewDatasource()

        ' add tables if they are not already added
        For Each table In FormHome.ActiveTables
            Dim tablename = table.Name.ToLower
            ' Names are stored lower-cased, and the existence check compares them exactly, so each
            ' table gets one entry. Entries that already exist keep their flags, even if a
            ' different log table is chosen later.
            If Not ActiveLogScheme.PageLogActions.Exists(Function(d) d.Name = tablename) Then
                'the log table itself only logs list actions
                If String.Equals(tablename, ActiveLogScheme.DataBaseTableName, StringComparison.OrdinalIgnoreCase) Then
                    Dim newlogitem As New PageLogAction(tablename)
                    newlogitem.Add = False
                    newlogitem.Edit = False
                    newlogitem.View = False
                    newlogitem.Delete = False
                    ActiveLogScheme.PageLogActions.Add(newlogitem)
                Else
                    ActiveLogScheme.PageLogActions.Add(New PageLogAction(tablename))
                End If

            End If
        Next

        SetActionsGridviewDatasource()
    End Sub

    Sub SetFieldGridviewDatasource()
        Try
            ' The DataSource is cleared first, because assigning the same List reference again
            ' would not make the grid reread it, and List does not raise change notifications. Any
            ' exception is ignored, so the grid may keep its old rows.
            Me.SelectedFieldsGridView.DataSource = Nothing
            Me.SelectedFieldsGridView.DataSource = ActiveLogScheme.LogTableFeatures
            Me.SelectedFieldsGridView.Refresh()
        Catch ex As Exception

        End Try
    End Sub
    Sub SetActionsGridviewDatasource()
        Try
            Me.DataGridViewActionPages.DataSource = Nothing
            Me.DataGridViewActionPages.DataSource = ActiveLogScheme.PageLogActions
            Me.DataGridViewActionPages.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnStartMailConfig_Click(sender As Object, e As EventArgs) Handles BtnStartMailConfig.Click
        FormEmailEditor.EmailSettings = FormHome.SystemConfig.EmailSettings
        FormEmailEditor.ShowDialog()
    End Sub

    Private Sub CheckBoxEnableAuditLog_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxEnableAuditLog.CheckedChanged
        FormHome.SystemConfig.EnableAuditLog = CheckBoxEnableAuditLog.Checked
        PanelEnableAuditTrail.Visible = Not CheckBoxEnableAuditLog.Checked
    End Sub

    Private Sub ToolStripButtonDropTableField_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDropTableField.Click
        Try
            If Me.SelectedFieldsGridView.SelectedRows.Count > 0 Then
                ' The selected row's index is used as a position in LogTableFeatures, so this
                ' assumes the grid shows the list in its own order.
                Dim rowindex = Me.SelectedFieldsGridView.SelectedRows(0).Index
                If rowindex >= 0 And ActiveLogScheme IsNot Nothing Then
                    ActiveLogScheme.LogTableFeatures.RemoveAt(rowindex)
                    SetFieldGridviewDatasource()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButtonAddTableField_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddTableField.Click
        Try
            ' A blank name is allowed here. The OK handler skips features with an empty name, so
            ' no column is created until the row is named.
            Me.ActiveLogScheme.LogTableFeatures.Add(New LogPageFeature("", "", "VARCHAR"))
            SetFieldGridviewDatasource()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Any other location, or auditing turned off, just closes the dialog with OK and
            ' changes no tables.
            If ActiveLogScheme.LogLocation = "Table" And Me.CheckBoxEnableAuditLog.Checked Then
                'Check if log table exist and if we need to add fields

                Me.Cursor = Cursors.AppStarting

                Dim updatelist As New List(Of DBTable)
                ' The rename lists are reset, so the sync started below treats no table or field
                ' as renamed.
                FormHome.Renametablelist = New List(Of LabelValue)
                FormHome.Renamefieldlist = New List(Of TableField)

                ' Only objects whose Type contains "table" are cloned. Setting OldFieldName equal
                ' to FieldName marks each field as unchanged for the sync.
                Dim activedbs = FormHome.ActiveTables.FindAll(Function(k) k.Type.ToLower.Contains("table"))

                For Each item In activedbs
                    Dim newitem = DirectCast(item.Clone, DBTable)
                    For Each newfield In newitem.Fields
                        newfield.OldFieldName = newfield.FieldName
                    Next
                    updatelist.Add(newitem)
                Next


                Dim activetable = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name = ActiveLogScheme.DataBaseTableName)

                Dim dbtable As DBTable
                ' A missing log table is built new, with an auto-increment primary key log_id. An
                ' existing one is taken out of updatelist, so that after its new columns are added
                ' it appears in the list exactly once.
                If activetable Is Nothing Then
                    dbtable = New DBTable(ActiveLogScheme.DataBaseTableName, "base table")
                    Dim logid As New TableField("log_id", "INT", dbtable, "", "auto_increment", "pri")
                    dbtable.Fields.Add(logid)
                Else
                    dbtable = updatelist.FirstOrDefault(Function(d) d.Name = activetable.Name)
                    If dbtable Is Nothing Then
                        dbtable = DirectCast(activetable.Clone, DBTable)
                    Else
                        updatelist.Remove(dbtable)
                    End If
                End If

                Dim updatedb As Boolean = False

                For Each field In ActiveLogScheme.LogTableFeatures
                    ' Feature names are matched case-insensitively. New columns are nullable, so
                    ' rows already in the table stay valid.
                    If Not dbtable.Fields.Exists(Function(f) f.FieldName.ToLower = field.Name.ToLower) And field.Name <> "" Then
                        Dim newfield As New TableField(field.Name, field.TableType, dbtable, "", "", "")
                        newfield.Null = True
                        dbtable.Fields.Add(newfield)
                        updatedb = True

                    End If
                Next

                ' The log table is added last, after all the other cloned tables, and the whole
                ' list is sent to the sync.
                updatelist.Add(dbtable)

                ' The sync runs only if at least one column was added. A brand-new log table whose
                ' features are all unnamed is therefore not created.
                If updatedb Then
                    FormHome.StartDBSyncUpdate(updatelist)
                End If

                Me.Cursor = Cursors.Default


                'Disable the pages that could change the log table

                Dim auditTrailTable = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name = ActiveLogScheme.DataBaseTableName)

                If auditTrailTable IsNot Nothing Then
                    ' Only the list page keeps working, and CSV/JSON import, inline edit and row
                    ' checkboxes are turned off, so the log cannot be changed through the
                    ' generated pages.
                    auditTrailTable.ActionPages.RemoveAll(Function(d) d.Type.ToLower = "add" Or d.Type.ToLower = "edit" Or d.Type.ToLower = "delete")

                    Dim auditTrailTableListPage = auditTrailTable.ActionPages.FirstOrDefault(Function(d) d.Name.ToLower = "list")
                    If auditTrailTableListPage IsNot Nothing Then
                        auditTrailTableListPage.ListPageProperty.TableTemplateOptions.ImportCSVData.Enabled = False
                        auditTrailTableListPage.ListPageProperty.TableTemplateOptions.ImportCSVData.JsonEnabled = False
                        auditTrailTableListPage.ListPageProperty.TableTemplateOptions.InlineEdit = False
                        auditTrailTableListPage.ListPageProperty.IncludeCheckbox = False
                    End If
                End If

                FormHome.UpdateActionPageDatSource()

                ' Setting DialogResult closes the modal form. In the Catch branch it is not set,
                ' so the form stays open after the error message.
                DialogResult = DialogResult.OK

            Else
                DialogResult = DialogResult.OK
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error setting up audit configuration")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CheckBoxEnableAuditLog.Checked = True
    End Sub

    Private Sub ComboBoxLogLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxLogLocation.SelectedIndexChanged
        ' Index 2 only switches to the third tab and leaves both panels as they were. Index 0, and
        ' -1 when nothing is selected, show the table-name panel.
        If ComboBoxLogLocation.SelectedIndex = 2 Then
            TabControlLogContentSetup.SelectedIndex = 2
        ElseIf ComboBoxLogLocation.SelectedIndex = 1 Then
            PanelFileName.Visible = True
            PanelTableName.Visible = False
            TabControlLogContentSetup.SelectedIndex = 0
        Else
            PanelFileName.Visible = False
            PanelTableName.Visible = True
            TabControlLogContentSetup.SelectedIndex = 0
        End If
    End Sub

    Private Sub CheckBoxAllList_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAllView.CheckedChanged, CheckBoxAllList.CheckedChanged, CheckBoxAllEdit.CheckedChanged, CheckBoxAllDelete.CheckedChanged, CheckBoxAllAdd.CheckedChanged
        If ActiveLogScheme IsNot Nothing Then
            Dim cb = DirectCast(sender, CheckBox)
            ' The action is chosen from the checkbox caption, so the captions must be exactly
            ' List, View, Edit, Add or Delete. Every entry changes, including the log table's,
            ' whose add, edit, view and delete flags were set to False when it was seeded.
            Dim selectedAction = cb.Text
            Dim checkState = cb.Checked
            If selectedAction = "List" Then
                For Each item In ActiveLogScheme.PageLogActions
                    item.List = checkState
                Next
            ElseIf selectedAction = "View" Then
                For Each item In ActiveLogScheme.PageLogActions
                    item.View = checkState
                Next
            ElseIf selectedAction = "Edit" Then
                For Each item In ActiveLogScheme.PageLogActions
                    item.Edit = checkState
                Next
            ElseIf selectedAction = "Add" Then
                For Each item In ActiveLogScheme.PageLogActions
                    item.Add = checkState
                Next
            ElseIf selectedAction = "Delete" Then
                For Each item In ActiveLogScheme.PageLogActions
                    item.Delete = checkState
                Next
            End If
            SetActionsGridviewDatasource()
        End If
    End Sub
    Private Sub DataGridViewActionPages_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewActionPages.CellContentClick
        ' Cell clicks are passed to ClickCheckBox with the same sender and event arguments.
        ClickCheckBox(sender, e)
    End Sub
End Class
