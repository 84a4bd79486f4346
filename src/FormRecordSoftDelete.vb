''' <summary>
''' Lets the user edit soft-delete settings on clones of the tables in FormHome.ActiveTables whose
''' Type contains "table", then write those settings back. Selecting a table node binds the
''' field-name combos, the flag value box and the checkbox to that clone, and "Apply All" copies the
''' shown values to every clone. Button1 adds any missing timestamp or flag columns to the clones
''' and copies the trimmed settings to the live tables, matched by name. It starts a database sync
''' only when a column was added, then hides the soft-delete fields on the list, view and add pages
''' of live tables that have soft delete enabled.
''' </summary>
Public Class FormRecordSoftDelete
    Private AllTables As List(Of DBTable)
    Private ActiveTb As DBTable

#Region "Form Load"

    Private Sub FormRecordSoftDelete_Load(sender As Object, e As EventArgs) Handles Me.Load
        AllTables = New List(Of DBTable)
        ' Both rename lists on FormHome start empty each time this form loads.
        FormHome.Renametablelist = New List(Of LabelValue)
        FormHome.Renamefieldlist = New List(Of TableField)
        For Each t In FormHome.ActiveTables.FindAll(Function(p) p.Type.ToLower.Contains("table"))
            ' All edits on this form go to these clones; only Button1 writes settings back to the
            ' live tables.
            Dim clonedObject As DBTable = CType(t.Clone(), DBTable)
            For Each f In clonedObject.Fields
                ' Each field's OldFieldName is set to its current name.
                f.OldFieldName = f.FieldName
            Next
            AllTables.Add(clonedObject)
        Next
        'Tables
        Dim count = 0
        TreeView1.Nodes("tables").Nodes.Clear()
        For Each tb As DBTable In AllTables
            count += 1
            If tb.Type.ToLower.Contains("table") Then
                Dim tbnode As New TreeNode(tb.Name)
                tbnode.Tag = tb
                TreeView1.Nodes("tables").Nodes.Add(tbnode)
                ' Selecting the first table node raises AfterSelect, so the controls are bound to
                ' a table before the user clicks anything.
                If count = 1 Then
                    TreeView1.SelectedNode = tbnode
                End If
            End If
        Next
        TreeView1.Nodes("tables").ExpandAll()
    End Sub

#End Region

#Region "Treeview"

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            ' Level 0 is the "tables" root node, which has no DBTable in its Tag; only child nodes
            ' are handled.
            If e.Node.Level > 0 Then
                ActiveTb = CType(e.Node.Tag, DBTable)
                TxtDateDeletedFieldName.Items.Clear()
                TxtFlagFieldName.Items.Clear()

                StopBindings(TxtDateDeletedFieldName, TxtFlagFieldName, CheckBoxSoftDeleteEnabled, TxtFlagValue)
                ' Old bindings are cleared before new ones are added, because binding the same
                ' property of a control twice throws.
                TxtDateDeletedFieldName.DataBindings.Clear()
                TxtFlagFieldName.DataBindings.Clear()
                CheckBoxSoftDeleteEnabled.DataBindings.Clear()
                TxtFlagValue.DataBindings.Clear()


                ' OnPropertyChanged writes each edit straight into ActiveTb, so Apply All and
                ' Button1 read current values without any save step.
                TxtDateDeletedFieldName.DataBindings.Add("Text", ActiveTb, "TimeStampDeletedFieldName", True, DataSourceUpdateMode.OnPropertyChanged)
                TxtFlagFieldName.DataBindings.Add("Text", ActiveTb, "DeletedFieldName", True, DataSourceUpdateMode.OnPropertyChanged)
                TxtFlagValue.DataBindings.Add("Text", ActiveTb, "DeletedFieldValue", True, DataSourceUpdateMode.OnPropertyChanged)


                CheckBoxSoftDeleteEnabled.DataBindings.Add("Checked", ActiveTb, "EnbleSoftDelete", True, DataSourceUpdateMode.OnPropertyChanged)

                ' The blank first entry lets the user choose no field; Button1 skips creating a
                ' column when the trimmed name is empty.
                TxtDateDeletedFieldName.Items.Add("")
                TxtFlagFieldName.Items.Add("")
                For Each tf As TableField In ActiveTb.Fields
                    TxtDateDeletedFieldName.Items.Add(tf.FieldName)
                    TxtFlagFieldName.Items.Add(tf.FieldName)

                Next

            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Enable Record Soft Delete"

    Private Sub CheckBoxSoftDeleteEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSoftDeleteEnabled.CheckedChanged
        ' ActiveTb is Nothing until a table node has been selected, so the handler does nothing
        ' before then.
        If ActiveTb Is Nothing Then Return
        ActiveTb.EnbleSoftDelete = CheckBoxSoftDeleteEnabled.Checked
        If ActiveTb.EnbleSoftDelete Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
    End Sub

#End Region

#Region "Apply All"
    Private Sub BtnApplyAll_Click(sender As Object, e As EventArgs) Handles BtnApplyAll.Click
        ' The values of the table on screen go to every clone, even field names that other tables
        ' lack; Button1 later creates those columns where soft delete is enabled.
        For Each tb As DBTable In AllTables

            tb.TimeStampDeletedFieldName = TxtDateDeletedFieldName.Text
            tb.DeletedFieldName = TxtFlagFieldName.Text
            tb.DeletedFieldValue = TxtFlagValue.Text

            tb.EnbleSoftDelete = CheckBoxSoftDeleteEnabled.Checked
        Next
        If CheckBoxSoftDeleteEnabled.Checked Then
            MsgBox("All Table Record Soft Delete Enabled")
        Else
            MsgBox("All Table Record Soft Delete Disabled")
        End If
    End Sub
#End Region


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.AppStarting
        Dim NeedsUpdateNewFields = False
        For Each tb As DBTable In AllTables
            ' The trimmed names are used both for the existence check and for the values written
            ' to the live table, while the clone keeps its untrimmed text.
            Dim deletedfieldname = tb.DeletedFieldName.Trim()
            Dim deletedfieldvalue = tb.DeletedFieldValue.Trim()
            Dim timestampfield = tb.TimeStampDeletedFieldName.Trim()
            'create fields if soft delete enabled
            If tb.EnbleSoftDelete Then

                If timestampfield <> "" Then
                    ' Example: soft delete is on and the timestamp name is "DeletedAt" with no
                    ' such field, so a nullable DATETIME field is added and a sync is flagged.
                    If Not tb.Fields.Exists(Function(f) f.FieldName = timestampfield) Then
                        'Create New Table Field
                        Dim newtf As New TableField(timestampfield, "DATETIME", tb, "", "", "")
                        newtf.Null = True
                        tb.Fields.Add(newtf)
                        NeedsUpdateNewFields = True
                    End If
                End If
                If deletedfieldname <> "" Then
                    If Not tb.Fields.Exists(Function(f) f.FieldName = deletedfieldname) Then
                        'Create New FLAG Field
                        Dim newtf As New TableField(deletedfieldname, "VARCHAR", tb, "", "", "")
                        ' A missing flag column is created as a nullable VARCHAR of size 50.
                        newtf.Size = "50"
                        newtf.Null = True
                        tb.Fields.Add(newtf)
                        NeedsUpdateNewFields = True
                    End If
                End If
            End If



            'Apply the settings to the active table.
            Dim liveTable As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name = tb.Name)
            ' The live table is found by name, and only the four soft-delete settings are copied,
            ' not the newly added fields.
            liveTable.EnbleSoftDelete = tb.EnbleSoftDelete
            liveTable.TimeStampDeletedFieldName = timestampfield
            liveTable.DeletedFieldName = deletedfieldname
            liveTable.DeletedFieldValue = deletedfieldvalue


        Next
        If NeedsUpdateNewFields Then
            ' The clones, which hold the new fields, are passed to the sync, not
            ' FormHome.ActiveTables.
            FormHome.StartDBSyncUpdate(AllTables)
        End If
        'NOW Update the CRUD Pages
        For Each tb As DBTable In FormHome.ActiveTables
            If tb.EnbleSoftDelete Then
                ' Page types are matched case-insensitively; list and view pages hide fields by
                ' clearing Output.
                For Each apg In tb.ActionPages.FindAll(Function(d) d.Type.ToLower = "list")
                    ' hide the soft delete fields on the page
                    Dim deletedDateField = apg.ListFields.FirstOrDefault(Function(d) d.FieldName = tb.TimeStampDeletedFieldName)
                    If deletedDateField IsNot Nothing Then deletedDateField.Output = False
                    Dim deletedFlagField = apg.ListFields.FirstOrDefault(Function(d) d.FieldName = tb.DeletedFieldName)
                    If deletedFlagField IsNot Nothing Then deletedFlagField.Output = False
                Next
                For Each apg In tb.ActionPages.FindAll(Function(d) d.Type.ToLower = "view")
                    ' hide the soft delete fields on the page
                    Dim deletedDateField = apg.ViewFields.FirstOrDefault(Function(d) d.FieldName = tb.TimeStampDeletedFieldName)
                    If deletedDateField IsNot Nothing Then deletedDateField.Output = False
                    Dim deletedFlagField = apg.ViewFields.FirstOrDefault(Function(d) d.FieldName = tb.DeletedFieldName)
                    If deletedFlagField IsNot Nothing Then deletedFlagField.Output = False

                Next
                ' On add pages the fields are hidden from both the add form and the edit form.
                For Each apg In tb.ActionPages.FindAll(Function(d) d.Type.ToLower = "add")
                    ' hide the soft delete fields on the page
                    Dim deletedDateField = apg.FormFields.FirstOrDefault(Function(d) d.FieldName = tb.TimeStampDeletedFieldName)
                    If deletedDateField IsNot Nothing Then
                        deletedDateField.EditPage = False
                        deletedDateField.AddPage = False
                    End If

                    Dim deletedFlagField = apg.FormFields.FirstOrDefault(Function(d) d.FieldName = tb.DeletedFieldName)
                    If deletedFlagField IsNot Nothing Then
                        deletedFlagField.EditPage = False
                        deletedFlagField.AddPage = False
                    End If
                Next

            End If
        Next
        ' The cursor goes back to default only after every table and page has been processed.
        Me.Cursor = Cursors.Default


    End Sub
End Class
