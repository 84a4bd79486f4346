''' <summary>
''' Lets the user set, for each table, whether record timestamps are on and which fields hold the
''' created and updated times. Load works on clones of FormHome's tables whose type contains
''' "table", so edits stay off the originals until Button1 is clicked. Picking a tree node binds the
''' controls to that clone, and BtnApplyAll copies the current control values to every clone.
''' Button1 writes the settings back to FormHome.ActiveTables, adds any missing DATETIME columns,
''' starts a sync when a column was added, and then hides the timestamp fields on "add" action
''' pages.
''' </summary>
Public Class FormRecordTimeStamp
    ''' <summary>
    ''' Holds the clone the controls are bound to. It stays Nothing until the first node is
    ''' selected, which is why CheckedChanged checks it.
    ''' </summary>
    Dim ActiveTb As DBTable
    Dim AllTables As List(Of DBTable)

    Private Sub FormRecordTimeStamp_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        AllTables = New List(Of DBTable)

        FormHome.Renametablelist = New List(Of LabelValue)
        FormHome.Renamefieldlist = New List(Of TableField)
        Dim ActiveTables = FormHome.ActiveTables.FindAll(Function(k) k.Type.ToLower().Contains("table"))
        For Each item In ActiveTables
            Dim cln As DBTable = item.Clone
            For Each fl In cln.Fields
                ' Stores each field's current name on the clone before any edits are made here.
                fl.OldFieldName = fl.FieldName
            Next
            AllTables.Add(cln)
        Next
        Dim cindex = 0
        TreeView1.Nodes("tables").Nodes.Clear()
        For Each item In AllTables
            cindex += 1
            If item.Type.ToLower().Contains("table") Then
                Dim sk As New TreeNode(item.Name)
                sk.Tag = item
                TreeView1.Nodes("tables").Nodes.Add(sk)
                ' Selecting the first node raises AfterSelect, so the controls open already bound
                ' to the first table.
                If cindex = 1 Then TreeView1.SelectedNode = sk
            End If

        Next
        TreeView1.Nodes("tables").ExpandAll()

    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            If e.Node.Level > 0 Then
                ActiveTb = e.Node.Tag
                TxtCreatedAt.Items.Clear()
                TxtUpdatedAt.Items.Clear()

                StopBindings(TxtCreatedAt, TxtUpdatedAt, CheckboxEnableTimeStamp)
                ' Clears the bindings left from the previously selected table before new ones are
                ' added, so each control stays bound to only one table.
                TxtCreatedAt.DataBindings.Clear()
                TxtUpdatedAt.DataBindings.Clear()
                CheckboxEnableTimeStamp.DataBindings.Clear()

                TxtCreatedAt.DataBindings.Add("Text", ActiveTb, "TimeStampCreatedFieldName", True, DataSourceUpdateMode.OnPropertyChanged)
                TxtUpdatedAt.DataBindings.Add("Text", ActiveTb, "TimeStampUpdatedFieldName", True, DataSourceUpdateMode.OnPropertyChanged)
                CheckboxEnableTimeStamp.DataBindings.Add("Checked", ActiveTb, "EnbleTimeStamp", True, DataSourceUpdateMode.OnPropertyChanged)


                ' The blank first entry lets the user pick no field. Button1 treats an empty name
                ' as "add no column".
                TxtCreatedAt.Items.Add("")
                TxtUpdatedAt.Items.Add("")

                For Each fl In ActiveTb.Fields
                    TxtCreatedAt.Items.Add(fl.FieldName)
                    TxtUpdatedAt.Items.Add(fl.FieldName)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckboxEnableTimeStamp_CheckedChanged(sender As Object, e As EventArgs) Handles CheckboxEnableTimeStamp.CheckedChanged
        If ActiveTb Is Nothing Then Return
        ' Writes the checkbox value to the table directly, and enables the field pickers only
        ' while timestamps are on.
        ActiveTb.EnbleTimeStamp = CheckboxEnableTimeStamp.Checked
        If ActiveTb.EnbleTimeStamp Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
    End Sub

    Private Sub BtnApplyAll_Click(sender As Object, e As EventArgs) Handles BtnApplyAll.Click
        For Each tb In AllTables
            ' Gives every table the same field names as the current selection. For example,
            ' "created_at" and "updated_at" chosen here are set on all tables.
            tb.TimeStampCreatedFieldName = TxtCreatedAt.Text
            tb.TimeStampUpdatedFieldName = TxtUpdatedAt.Text
            tb.EnbleTimeStamp = CheckboxEnableTimeStamp.Checked
        Next
        If CheckboxEnableTimeStamp.Checked Then
            MsgBox("All Table Record Timestamp Enabled")
        Else
            MsgBox("All Table Record Timestamp Disabled")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.AppStarting

        Dim changestable = False
        For Each tablee In AllTables
            Dim createdat = tablee.TimeStampCreatedFieldName.Trim
            Dim updatedat = tablee.TimeStampUpdatedFieldName.Trim
            ' Handles a table only when its trimmed names differ. With "created_at" and
            ' "updated_at" the table is handled. With "" and "", or with one name used for both,
            ' the table and its FormHome original stay unchanged.
            If createdat <> updatedat Then
                If tablee.EnbleTimeStamp Then
                    ' Adds a nullable DATETIME column only for a name that is set and does not
                    ' already exist. The column is added only while timestamps are enabled.
                    If createdat <> "" AndAlso Not tablee.Fields.Exists(Function(f) f.FieldName = createdat) Then
                        Dim npf = New TableField(createdat, "DATETIME", tablee, "", "", "")
                        npf.Null = True
                        tablee.Fields.Add(npf)
                        changestable = True
                    End If
                    If updatedat <> "" AndAlso Not tablee.Fields.Exists(Function(f) f.FieldName = updatedat) Then
                        Dim npf = New TableField(updatedat, "DATETIME", tablee, "", "", "")
                        npf.Null = True
                        tablee.Fields.Add(npf)
                        changestable = True
                    End If
                End If
                ' Finds the original table by Name and copies the settings onto it, storing the
                ' trimmed names.
                Dim act = FormHome.ActiveTables.FirstOrDefault(Function(f) f.Name = tablee.Name)
                act.EnbleTimeStamp = tablee.EnbleTimeStamp
                act.TimeStampCreatedFieldName = createdat
                act.TimeStampUpdatedFieldName = updatedat
            End If
        Next
        ' Passes the clones, not the originals, to the sync. The sync runs only when at least one
        ' column was added.
        If changestable Then FormHome.StartDBSyncUpdate(AllTables)

        'hide created and update at fields
        For Each tab As DBTable In FormHome.ActiveTables
            ' Goes through the originals, so it covers every table that has timestamps enabled,
            ' not only the ones changed above.
            If tab.EnbleTimeStamp Then
                If tab.TimeStampCreatedFieldName <> "" Then
                    ' Looks only at action pages whose type is "add" in any letter case. On those
                    ' pages, a matching field has both AddPage and EditPage switched off.
                    Dim formsactionadd = tab.ActionPages.FindAll(Function(d) d.Type.ToLower = "add")
                    For Each action In formsactionadd
                        Dim formfield = action.FormFields.FirstOrDefault(Function(f) f.FieldName = tab.TimeStampCreatedFieldName)
                        If formfield IsNot Nothing Then
                            formfield.EditPage = False
                            formfield.AddPage = False
                        End If
                    Next
                End If
                If tab.TimeStampUpdatedFieldName <> "" Then
                    Dim formsactionadd = tab.ActionPages.FindAll(Function(d) d.Type.ToLower = "add")
                    For Each action In formsactionadd
                        Dim formfield = action.FormFields.FirstOrDefault(Function(f) f.FieldName = tab.TimeStampUpdatedFieldName)
                        If formfield IsNot Nothing Then
                            formfield.EditPage = False
                            formfield.AddPage = False
                        End If
                    Next
                End If
            End If
        Next
        ' Puts back the cursor that was set when the click handler started.
        Me.Cursor = Cursors.Default
    End Sub
End Class
