''' <summary>
''' Lets the user edit working copies of the project's database tables and their fields, then apply
''' them all in one step. On load it clones each active table whose type mentions "table", records
''' each clone's loaded name and each field's old name, and resets the shared rename lists on
''' FormHome. The tree nodes, AllTables, SelectedTreeIndex and Acttable must stay in step: nodes are
''' added in AllTables order, so a node's index picks its table. Table and field edits touch only
''' the clones until the OK button hands them to FormHome.StartDBSyncUpdate, while the cancel button
''' just asks FormHome to resync.
''' </summary>
Public Class FormManageDb
    'properties Vars
    Private AllTables As List(Of DBTable)
    ''' <summary>
    ''' Index into both AllTables and the tree's table nodes; UpdateTreeView reads it to pick the
    ''' selected node and Acttable, so it must be set before that call.
    ''' </summary>
    Private SelectedTreeIndex As Integer = 0
    Public Acttable As DBTable
    ''' <summary>
    ''' Choices for the FieldType and KeyType combo columns, filled on load by database type; SQLite
    ''' gets a shorter type list and no INDEX key.
    ''' </summary>
    Private DataType As List(Of String), KeyType As List(Of String)
    ''' <summary>
    ''' Set only when the form opens with no tables; after a successful save that leaves at least
    ''' one table, it makes the OK button reconnect the project once.
    ''' </summary>
    Private ReconnectProject As Boolean = False
    ''' <summary>
    ''' Maps each loaded clone to the name its table had on load, so a rename can point back at the
    ''' stored name; tables added or duplicated here have no entry and log no rename.
    ''' </summary>
    Private OriginalNames As New Dictionary(Of DBTable, String)

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Cancel
        FormHome.SyncDataBase()
    End Sub

    Private Sub FormManageDb_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            If FormHome.SystemConfig.DatabaseType = DBType.SQLITE Then
                DataType = New List(Of String)({"VARCHAR", "INT", "TEXT", "REAL", "BLOB", "FLOAT", "DATE", "DATETIME", "TIME", "TIMESTAMP"})
                KeyType = New List(Of String)({"", "PRIMARY", "UNIQUE"})
            Else
                DataType = New List(Of String)({"VARCHAR", "INT", "TEXT", "CHAR", "DECIMAL", "REAL", "TINYBLOB", "BLOB", "MEDIUMBLOB", "LONGBLOB", "VARBINARY", "FLOAT", "DATE", "DATETIME", "TIME", "TIMESTAMP"})
                KeyType = New List(Of String)({"", "PRIMARY", "UNIQUE", "INDEX"})
            End If

            'Database Table View
            AllTables = New List(Of DBTable)
            'Init  the rename list
            FormHome.Renametablelist = New List(Of LabelValue)
            FormHome.Renamefieldlist = New List(Of TableField)
            ' The match is case-insensitive, and entries whose Type lacks "table" are left out of
            ' the editable list.
            Dim AllTables1 = FormHome.ActiveTables.FindAll(Function(k) k.Type.ToLower.Contains("table"))
            For Each table In AllTables1
                ' Editing clones keeps FormHome.ActiveTables unchanged until the save, and
                ' OldFieldName keeps each field's loaded name after the grid edits FieldName.
                Dim copy As DBTable = CType(table.Clone(), DBTable)
                For Each field In copy.Fields
                    field.OldFieldName = field.FieldName
                Next
                OriginalNames(copy) = table.Name
                AllTables.Add(copy)
            Next

            ' The table name box keeps its designed width (Mono lays the hosted text box out 1 px wide).
            DBnameTextbox.TextBox.MinimumSize = New Size(200, 0)
            SelectedTreeIndex = 0
            UpdateTreeView()

            ' Building the grid is deferred with BeginInvoke so it runs after Load returns.
            BeginInvoke(New MethodInvoker(AddressOf UpdateActiveFieldsDatagridView))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the "Tables" node's children from AllTables in order, then selects the node at
    ''' SelectedTreeIndex and makes that table Acttable; with an empty list it does nothing, leaving
    ''' old nodes and Acttable as they were.
    ''' </summary>
    Sub UpdateTreeView()
        Try
            If AllTables.Count > 0 Then
                Dim Selected As TreeNode = TreeViewComponents.Nodes("Tables")
                Selected.Nodes.Clear()
                Selected.Text = FormHome.SystemConfig.DatabaseName + " Tables"
                For Each table In AllTables
                    Selected.Nodes.Add(table.Name)
                Next
                Selected.ExpandAll()
                ' An out-of-range SelectedTreeIndex throws here and is caught, so Acttable keeps
                ' its previous value.
                TreeViewComponents.SelectedNode = Selected.Nodes(SelectedTreeIndex)
                Acttable = AllTables(SelectedTreeIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' The dialog closes with OK only when the sync reports success; otherwise it stays open
        ' with the edits intact.
        If FormHome.StartDBSyncUpdate(AllTables) = True Then
            If (AllTables.Count > 0 And ReconnectProject = True) Then
                FormHome.ConnectProject(False)
                ' Cleared so a later save from this form does not reconnect again.
                ReconnectProject = False
            End If
            DialogResult = DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds all grid columns on every call and binds the grid to Acttable.Fields; the other
    ''' handlers call it after any change to the field list or the selected table.
    ''' </summary>
    Sub UpdateActiveFieldsDatagridView()
        Try
            If Acttable IsNot Nothing Then
                'Active Fields View
                ActiveFieldsDataGridView.AutoGenerateColumns = False
                ActiveFieldsDataGridView.AutoSize = True
                ' A cell still in edit is ended while its column exists (Mono's grid fails otherwise).
                ActiveFieldsDataGridView.CurrentCell = Nothing
                ActiveFieldsDataGridView.Columns.Clear()
                DBnameTextbox.Text = Acttable.Name
                If (Acttable.Fields.Count < 1) Then
                    ' A table with no fields, such as a new one, is seeded with an INT id of size
                    ' 11 marked auto_increment and pri, plus ten blank VARCHAR rows to fill in.
                    Dim New_id = New TableField("id", "INT", Acttable, "", "auto_increment", "pri")
                    New_id.Size = "11"
                    Acttable.Fields.Add(New_id)
                    For x = 0 To 9
                        Acttable.Fields.Add(New TableField("", "VARCHAR", Acttable, "", "", ""))
                    Next
                End If

                'Create table fields view
                ActiveFieldsDataGridView.DataSource = Acttable.Fields
                With ActiveFieldsDataGridView
                    ' Columns are added after DataSource is set with AutoGenerateColumns off, so
                    ' only these seven appear.
                    .Columns.Add(FormQueryCreator.CreateDatagridTextBox("FieldName", ""))
                    .Columns.Add(FormQueryCreator.CreateDatagridComboBox("FieldType", DataType, 2, ""))
                    .Columns.Add(FormQueryCreator.CreateDatagridTextBox("DefaultValue", ""))
                    .Columns.Add(FormQueryCreator.CreateDatagridTextBox("Size", "Size"))
                    .Columns.Add(FormQueryCreator.CreateDatagridCheckBox("Null", "Null"))
                    .Columns.Add(FormQueryCreator.CreateDatagridCheckBox("AutoIncrement", "AutoInc"))
                    .Columns.Add(FormQueryCreator.CreateDatagridComboBox("KeyType", KeyType, 2, ""))
                End With

                ' Columns are looked up by the names passed to the Create helpers above.
                ActiveFieldsDataGridView.Columns("Size").Width = 50
                ActiveFieldsDataGridView.Columns("AutoIncrement").Width = 50
                ActiveFieldsDataGridView.Columns("Null").Width = 50
                ActiveFieldsDataGridView.Columns("KeyType").Width = 100

                'Update tic flasher
                If (Acttable.Fields.Exists(Function(g) g.KeyType.ToUpper = "PRIMARY") = False) Then
                    LabelTblFlasher.Text = "Warning: Table Has No Primary Key."
                Else
                    LabelTblFlasher.Text = "..."
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            If Acttable IsNot Nothing Then
                ' Adds a blank row to the current table, or creates a whole new table when none is
                ' selected.
                Acttable.Fields.Add(New TableField("", "Varchar", Acttable, "", "", ""))
                UpdateActiveFieldsDatagridView()
            Else
                AddNewTable()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Try
            'drop a table Field
            If Acttable IsNot Nothing AndAlso ActiveFieldsDataGridView.SelectedRows.Count > 0 Then
                ' The row index is used directly as the index into Acttable.Fields, because the
                ' grid is bound to that list in the same order.
                Dim Rowindex As Integer = ActiveFieldsDataGridView.SelectedRows(0).Index
                Dim field = Acttable.Fields(Rowindex)
                Dim processOK As Boolean = True
                ' Only a named field asks for confirmation; a blank row is removed straight away.
                If (field.FieldName <> "") Then
                    If MsgBox("Are you sure you want to drop the selected table Field. Any data stored in the fields will be loss.", MsgBoxStyle.YesNo, "Drop Database Table Fields") = MsgBoxResult.Yes Then
                        processOK = True
                    Else
                        processOK = False
                    End If
                End If
                If processOK Then
                    ' Only the dropped field's own pending renames go; a field of the same name in
                    ' another table keeps its rename.
                    FormHome.Renamefieldlist.RemoveAll(Function(g) g Is field)
                    Acttable.Fields.Remove(field)
                    UpdateActiveFieldsDatagridView()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub AddNewTable() Handles ToolStripButton1.Click
        ' Add new Table
        Try
            ' The name starts from the table count, e.g. 3 tables give "table4", and moves up
            ' until it is unused.
            Dim tblname As String = "table" + CStr(AllTables.Count + 1)
            Dim n As Integer = AllTables.Count + 1
            ' The check ignores case, so with four tables including "Table5", the first try
            ' "table5" clashes and "table6" is used.
            While AllTables.Exists(Function(t) t.Name.ToLower = tblname.ToLower)
                n += 1
                tblname = "table" + CStr(n)
            End While
            ' The new table gets no OriginalNames entry, so renaming it later logs no rename.
            Dim newTable = New DBTable(tblname, "base table")
            AllTables.Add(newTable)
            ' Selecting the last index makes the new table Acttable, and the grid update then
            ' seeds its default fields.
            SelectedTreeIndex = AllTables.Count - 1
            UpdateTreeView()
            UpdateActiveFieldsDatagridView()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            'drop a table
            If MsgBox("Are you sure you want to drop the table '" + Acttable.Name + "'. You will loose any data in that table and it is undoable.", MsgBoxStyle.YesNo, "Drop Database Table") = MsgBoxResult.Yes Then
                ' Removes the table from the working list only; the selection steps back one node,
                ' or stays at 0 for the first.
                AllTables.Remove(Acttable)
                If (SelectedTreeIndex > 0) Then SelectedTreeIndex -= 1 Else SelectedTreeIndex = 0

                UpdateTreeView()
                ' With no tables left, UpdateTreeView leaves stale nodes and Acttable behind, so
                ' they are cleared here, and the grid update that follows does nothing.
                If AllTables.Count = 0 Then
                    Acttable = Nothing
                    TreeViewComponents.Nodes("Tables").Nodes.Clear()
                    ActiveFieldsDataGridView.DataSource = Nothing
                    DBnameTextbox.Text = ""
                End If
                UpdateActiveFieldsDatagridView()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Try
            Dim copy As DBTable = CType(Acttable.Clone(), DBTable)
            ' The suffix starts at one more than the count of names beginning with the source name
            ' and rises until free, e.g. "users" alone gives "users2", and "users" with "users2"
            ' gives "users3".
            Dim countsimilar As Integer = AllTables.FindAll(Function(j) j.Name.StartsWith(copy.Name)).Count + 1
            Do While AllTables.Exists(Function(j) j.Name.ToLower = (copy.Name + CStr(countsimilar)).ToLower)
                countsimilar += 1
            Loop
            copy.Name = copy.Name + CStr(countsimilar)
            AllTables.Add(copy)
            UpdateTreeView()
            ' The index is set after the copy is added, and the second UpdateTreeView selects the
            ' copy and makes it Acttable.
            SelectedTreeIndex = AllTables.Count - 1
            UpdateTreeView()
            UpdateActiveFieldsDatagridView()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DBnameTextbox_LostFocus(sender As Object, e As EventArgs) Handles DBnameTextbox.LostFocus
        Try
            Dim Newname As String = DBnameTextbox.Text.Trim()
            'Validate the Table name
            If (Newname.ToLower() = Acttable.Name.ToLower) Then
                Acttable.Name = Newname
            Else
                'Check if it already has table for that ame
                If (FormHome.ActiveTables.Exists(Function(g) g.Name.ToLower = Newname.ToLower)) OrElse AllTables.Exists(Function(g) g IsNot Acttable AndAlso g.Name.ToLower = Newname.ToLower) Then
                    MsgBox("The database already has a table or view with this name '" + Newname + "'. Enter a different name", MsgBoxStyle.Exclamation, "Duplicate Database Table Name")
                    DBnameTextbox.Text = Acttable.Name
                Else
                    'Add or overwrite to the rename list
                    If OriginalNames.ContainsKey(Acttable) Then
                        ' Entries are keyed by the loaded name, so a second rename replaces the
                        ' first rather than chaining: orders to sales to deals logs orders to
                        ' deals.
                        FormHome.Renametablelist.RemoveAll(Function(g) g.Label = OriginalNames(Acttable))
                        FormHome.Renametablelist.Add(New LabelValue(OriginalNames(Acttable), Newname, ""))
                    End If
                    Acttable.Name = Newname
                    UpdateTreeView()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub TreeViewComponents_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeViewComponents.NodeMouseClick
        Try
            ' Only level-1 nodes, the table names, change the selection; clicks on the root are
            ' ignored.
            If e.Node.Level = 1 Then
                SelectedTreeIndex = e.Node.Index
                Acttable = AllTables(SelectedTreeIndex)
                UpdateActiveFieldsDatagridView()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TreeViewComponents_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeViewComponents.AfterSelect

    End Sub

    Private Sub FormManageDb_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FormNewProject.Hide()
        ' With no tables the form starts a first table at once and flags the save to reconnect the
        ' project.
        If AllTables.Count < 1 Then
            ReconnectProject = True
            MsgBox("Database has no table, add tables to the database to continue.", vbInformation, "Create Database Tables")
            AddNewTable()
        End If
    End Sub

    Private Sub ActiveFieldsDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles ActiveFieldsDataGridView.DataError
        ' Handling the event keeps the grid from showing its default error dialog, and Cancel
        ' stops the failing value from being committed.
        e.Cancel = True
    End Sub

    Private Sub ActiveFieldsDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ActiveFieldsDataGridView.CellContentClick
        ClickCheckBox(sender, e)
    End Sub
End Class
