''' <summary>
''' Lets the user pick how the generated project restricts users by role: no permissions, static
''' permissions held in a role field of the login table, or dynamic permissions kept in role tables
''' of the selected database. On load it shows the saved mode from FormHome.LoginRegistrationConfig,
''' fills the role-field combo with the login table's fields, and lists FormHome.ProjectUsersRoles
''' under the tree's root node. Selecting a role node stores its position in CurrentIndex, and the
''' rename, double-click and toggle-all handlers use that index to reach the same role and the
''' permission list bound to the grid. Button1 writes the chosen mode back and turns the role field
''' on the login table's add pages into a select. In dynamic mode it first syncs the role tables,
''' then the roles, then their permissions to the database, and closes with OK only if all of these
''' steps succeed.
''' </summary>
Public Class FormManagePermissions


    ''' <summary>
    ''' Position in FormHome.ProjectUsersRoles of the role last selected in the tree; only
    ''' AfterSelect sets it, so edits made before any selection go to role 0.
    ''' </summary>
    Dim CurrentIndex As Integer = 0
    Private Sub FormManagePermissions_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Any mode other than Statics or Dynamic falls through to the no-permission button.
        If FormHome.LoginRegistrationConfig.RolePermType = RolePermType.Statics Then
            RadioButtonStaticPermission.Checked = True
        ElseIf FormHome.LoginRegistrationConfig.RolePermType = RolePermType.Dynamic Then
            RadioButtonDynamicPermission.Checked = True
        Else
            RadioButtonNoPermission.Checked = True
        End If

        ComboBox1.Items.Clear()
        ' The saved field is added first so that index 0 below restores it; with no saved field,
        ' index 0 is the blank entry. Example: saved field "level" gives items "level", "", then
        ' every login table field, including "level" again.
        If FormHome.LoginRegistrationConfig.RoleField <> "" Then ComboBox1.Items.Add(FormHome.LoginRegistrationConfig.RoleField)
        ComboBox1.Items.Add("")
        ' Load expects LoginTable to name one of the active tables; FirstOrDefault would otherwise
        ' give Nothing and reading Fields would throw.
        For Each f As TableField In FormHome.ActiveTables.FirstOrDefault(Function(v) v.Name = FormHome.LoginRegistrationConfig.LoginTable).Fields
            ComboBox1.Items.Add(f.FieldName)
        Next

        ComboBox1.SelectedIndex = 0
        UpdateTreeViewRoles()


    End Sub


    Private Sub UpdateTreeViewRoles()
        Try
            ' Roles are children of the single root node, so a child's Index equals its role's
            ' position in ProjectUsersRoles; the remove and rename handlers rely on this.
            TreeView1.Nodes(0).Nodes.Clear()
            For Each v In FormHome.ProjectUsersRoles
                TreeView1.Nodes(0).Nodes.Add(v.RoleID)
            Next
            TreeView1.Nodes(0).ExpandAll()

            ' Selecting the first role raises AfterSelect, which binds its permissions and sets
            ' CurrentIndex.
            If TreeView1.Nodes(0).Nodes.Count > 0 Then
                TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(0)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Only the dynamic branch uses these column and table names.
        Dim RoleTbls = FormHome.LoginRegistrationConfig.RolePermTables
        If RadioButtonNoPermission.Checked Then
            FormHome.LoginRegistrationConfig.RolePermType = RolePermType.None
        ElseIf RadioButtonStaticPermission.Checked Then
            ' An empty combo text stops the save, opens the dropdown and leaves both the config
            ' and the dialog as they were.
            If ComboBox1.Text = "" Then
                MsgBox("Please select the user role field.")
                ComboBox1.DroppedDown = True
                Return
            End If

            FormHome.LoginRegistrationConfig.RoleField = ComboBox1.SelectedItem
            FormHome.LoginRegistrationConfig.RolePermType = RolePermType.Statics

            Dim LoginTbl As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name = FormHome.LoginRegistrationConfig.LoginTable)
            ' One role id per line, e.g. roles "admin" and "user" give "admin" CRLF "user"; this
            ' text becomes the select field's list.
            Dim UserRolesStr As String = String.Join(vbCrLf, FormHome.ProjectUsersRoles.Select(Function(d) d.RoleID).ToList())
            ' For add pages the role field on that page is changed; for edit pages the field
            ' changed is the one on the table's first add page not named "userregister", so the
            ' edit page's own fields are left alone.
            For Each pg As ActionPage In LoginTbl.ActionPages
                If pg.Type.ToLower = "add" Then
                    Dim LoginRoleField As ActionFormField = pg.FormFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.RoleField)
                    If LoginRoleField IsNot Nothing Then
                        LoginRoleField.FormTag = "Select"
                        LoginRoleField.DataSource = UserRolesStr
                    End If
                ElseIf pg.Type.ToLower = "edit" Then
                    ' Expects the table to have an add page other than "userregister"; the And
                    ' evaluates both name tests for each page.
                    Dim AddPageFields = pg.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields
                    Dim LoginRoleField As ActionFormField = AddPageFields.FirstOrDefault(Function(m) m.FieldName = FormHome.LoginRegistrationConfig.RoleField)
                    If LoginRoleField IsNot Nothing Then
                        LoginRoleField.FormTag = "Select"
                        LoginRoleField.DataSource = UserRolesStr
                    End If
                End If
            Next

        ElseIf RadioButtonDynamicPermission.Checked Then
            Me.Cursor = Cursors.WaitCursor
            FormHome.LoginRegistrationConfig.RolePermType = RolePermType.Dynamic

            ' Order matters: the tables must exist before roles are inserted, and roles before
            ' permissions, because the permission sync looks up database ids by role name.
            ' SyncRolesToDB shows its own errors and does not rethrow, so this step still runs;
            ' only a permission failure returns here, without DialogResult.OK, after the mode has
            ' already been set to Dynamic.
            FormHome.SyncRoleTablesToDatabase()
            SyncRolesToDB()
            Try
                SyncRolesPermissionsToDB()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Return
            End Try


            Dim LoginTbl As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name = FormHome.LoginRegistrationConfig.LoginTable)
            For Each pg As ActionPage In LoginTbl.ActionPages
                If pg.Type.ToLower = "add" Then
                    Dim LoginField As ActionFormField = pg.FormFields.FirstOrDefault(Function(m) m.FieldName = RoleTbls.UserRoleID)
                    If LoginField IsNot Nothing Then
                        LoginField.FormTag = "Select"
                        ' The field's list becomes a query that returns value/label pairs from the
                        ' role table, so the choices follow the database rows instead of a fixed
                        ' list.
                        LoginField.DataSource = $"SELECT {RoleTbls.RoleID} AS value, {RoleTbls.RoleName} AS label FROM {RoleTbls.RoleTable}"
                    End If
                ElseIf pg.Type.ToLower = "edit" Then
                    Dim AddPageFields = pg.Table.ActionPages.FirstOrDefault(Function(d) d.Type.ToLower = "add" And d.Name.ToLower <> "userregister").FormFields
                    Dim LoginField As ActionFormField = AddPageFields.FirstOrDefault(Function(m) m.FieldName = RoleTbls.UserRoleID)
                    If LoginField IsNot Nothing Then
                        LoginField.FormTag = "Select"
                        LoginField.DataSource = $"SELECT {RoleTbls.RoleID} AS value, {RoleTbls.RoleName} AS label FROM {RoleTbls.RoleTable}"
                    End If
                End If
            Next
            ' The cursor is reset here, or before returning when the permission sync fails.
            Me.Cursor = Cursors.Default
        End If
        ' Setting DialogResult closes the modal dialog; this is reached by the no-permission save,
        ' the static save and a dynamic save whose permission sync succeeded.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Replaces the stored permissions of the project's roles. It reads "id=name" pairs, deletes
    ''' those ids' permission rows, then inserts one row per ticked permission in a single batch.
    ''' Failures are shown to the user and rethrown.
    ''' </summary>
    Private Sub SyncRolesPermissionsToDB()
        Try

            Dim RoleTbls = FormHome.LoginRegistrationConfig.RolePermTables
            ' Each role id is quoted with its single quotes doubled, e.g. O'Neil becomes
            ' 'O''Neil', and the ids are joined by commas for the IN list; they are matched
            ' against the RoleName column.
            Dim strRolesIDS As String = String.Join(",", FormHome.ProjectUsersRoles.Select(Function(d) "'" & Replace(d.RoleID, "'", "''") & "'").ToList())
            ' CONCAT packs each row as "id=name", e.g. "3=admin", so a single returned column
            ' carries both values.
            Dim strSelRolesIds As String = $"SELECT CONCAT({RoleTbls.RoleID}, '=', {RoleTbls.RoleName}) As RoleData FROM {RoleTbls.RoleTable} WHERE {RoleTbls.RoleName} IN({strRolesIDS})"
            Dim db = FormHome.GetSelectedDatabase()
            Dim roleDBDataLs As List(Of String) = db.ListTableFieldValue(strSelRolesIds, "RoleData")
            ' The text before the first "=" is the database id, e.g. "3=admin" gives '3'.
            Dim roleDBIds As String = String.Join(",", roleDBDataLs.Select(Function(d) "'" & d.Substring(0, d.IndexOf("=")) & "'"))

            Dim strQDelPermData = $"DELETE FROM {RoleTbls.RolePermissionTable} WHERE {RoleTbls.RoleID} IN ({roleDBIds})"

            ' Deleting before inserting replaces the permissions of these roles instead of merging
            ' them, so unticked permissions disappear; rows for roles outside the project are not
            ' touched.
            db.ExecuteNonReader(strQDelPermData)

            Dim addRolePermSqlQ = ""
            For Each v In FormHome.ProjectUsersRoles
                ' Matches on the text after the first "=", ignoring case, so "3=Admin" matches
                ' role "admin"; roles with no row in the role table get no permissions.
                Dim rd = roleDBDataLs.FirstOrDefault(Function(d) d.Substring(d.IndexOf("=") + 1).ToLower = v.RoleID.ToLower)
                If rd IsNot Nothing Then
                    rd = rd.Substring(0, rd.IndexOf("="))
                    For Each p In v.Permissions
                        If p.Permision Then
                            ' A ticked edit permission writes two rows for the page, "edit" and
                            ' "editfield".
                            If p.PageAction.ToLower = "edit" Then
                                addRolePermSqlQ &= $"INSERT INTO {RoleTbls.RolePermissionTable} ({RoleTbls.RoleID},{RoleTbls.PermissionPageName},{RoleTbls.PermissionActionName}) values('{rd}','{p.PageName.ToLower()}','{p.PageAction.ToLower()}'),('{rd}','{p.PageName.ToLower()}','editfield');"
                            Else
                                addRolePermSqlQ &= $"INSERT INTO {RoleTbls.RolePermissionTable} ({RoleTbls.RoleID},{RoleTbls.PermissionPageName},{RoleTbls.PermissionActionName}) values('{rd}','{p.PageName.ToLower()}','{p.PageAction.ToLower()}');"
                            End If
                        End If
                    Next
                End If
            Next
            ' All inserts go out as one batch separated by semicolons; nothing is sent when no
            ' permission is ticked.
            If addRolePermSqlQ <> "" Then
                db.ExecuteNonReader(addRolePermSqlQ)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Rethrowing after the message lets Button1 abort the save.
            Throw
        End Try
    End Sub

    Private Sub SyncRolesToDB()
        Try


            Dim RoleTbls = FormHome.LoginRegistrationConfig.RolePermTables
            Dim DBRoleTable As String = RoleTbls.RoleTable

            ' Same quoting as in the permission sync, so a role id containing a quote still yields
            ' valid SQL.
            Dim strRolesIDS As String = String.Join(",", FormHome.ProjectUsersRoles.Select(Function(d) "'" & Replace(d.RoleID, "'", "''") & "'").ToList())

            Dim strSelRolesIds As String = $"SELECT {RoleTbls.RoleName} FROM {DBRoleTable} WHERE {RoleTbls.RoleName} IN({strRolesIDS})"
            ' Returns the names of the project's roles that already exist in the role table.
            Dim DBRoles As List(Of String) = FormHome.GetSelectedDatabase().ListTableFieldValue(strSelRolesIds, RoleTbls.RoleName)


            Dim addNewRoleSqlQ = ""
            ' If the lookup returns Nothing, no role is inserted.
            If DBRoles Is Nothing = False Then
                For Each v In FormHome.ProjectUsersRoles
                    ' Contains compares names exactly, case included.
                    If DBRoles.Contains(v.RoleID) = False Then
                        Dim roleNameValue As String = Replace(v.RoleID, "'", "''")
                        addNewRoleSqlQ &= $"INSERT INTO {RoleTbls.RoleTable} ({RoleTbls.RoleName}) VALUES ('{roleNameValue}');"
                    End If
                Next
            End If
            If addNewRoleSqlQ <> "" Then
                FormHome.GetSelectedDatabase().ExecuteNonReader(addNewRoleSqlQ)
            End If

        Catch ex As Exception
            ' The error is shown but swallowed, so Button1 goes on to the permission sync.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' InputBox returns "" on Cancel, so cancelling adds nothing.
        Dim nr = InputBox("Enter User Level", "Add New User Level Permision")
        If nr <> "" Then
            FormHome.AppendNewUserRoles(nr, False)
            ' Rebuilding the tree reselects the first role.
            UpdateTreeViewRoles()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            ' Level 1 means a role node. With no selected node this line throws, and the empty
            ' Catch ignores the click.
            If TreeView1.SelectedNode.Level = 1 AndAlso TreeView1.SelectedNode.Index > -1 Then

                FormHome.ProjectUsersRoles.RemoveAt(TreeView1.SelectedNode.Index)
                UpdateTreeViewRoles()
            Else
                MsgBox("Please Select User Level to Remove")
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub TreeView1_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit
        Try
            If e.Node.Level = 1 Then
                ' e.Label is Nothing when the label was left unchanged and "" when it was cleared.
                ' Setting CancelEdit keeps the empty text from being applied, whether or not the
                ' role is removed.
                If e.Label IsNot Nothing AndAlso e.Label = "" Then
                    If MsgBox("User role name cannot be empty. Do you want to remove user role ?", vbYesNo) = vbYes Then
                        FormHome.ProjectUsersRoles.RemoveAt(e.Node.Index)
                        e.CancelEdit = True
                        e.Node.Remove()
                    Else
                        e.CancelEdit = True
                    End If
                Else
                    If e.Label <> "" Then
                        ' Writes to the role at CurrentIndex, so this relies on the edited node
                        ' being the selected one.
                        FormHome.ProjectUsersRoles(CurrentIndex).RoleID = e.Label
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            ' Clicks on the root are ignored, and the grid keeps showing the previous role.
            If TreeView1.SelectedNode.Level = 1 Then
                CurrentIndex = TreeView1.SelectedNode.Index
                Dim perms As List(Of TablePermissions) = FormHome.ProjectUsersRoles(CurrentIndex).Permissions
                ' Clearing DataSource first makes the grid drop the old binding before the new
                ' list is bound.
                DataGridViewPermissions.DataSource = Nothing
                DataGridViewPermissions.DataSource = perms
                DataGridViewPermissions.Refresh()
                ' All returns True for an empty list, so a role with no permissions shows the box
                ' ticked.
                Dim permCheck = perms.All(Function(d) d.Permision)
                CheckBoxToggleCheckPermission.Checked = permCheck
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TreeView1_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit
        ' Only the root is protected; role names stay editable.
        If e.Node.Level = 0 Then e.CancelEdit = True
    End Sub

    Private Sub TreeView1_DoubleClick(sender As Object, e As EventArgs) Handles TreeView1.DoubleClick
        Try
            If TreeView1.SelectedNode.Level = 1 Then
                ' The dialog is prefilled with the node's text. Only the list entry changes; the
                ' node keeps the old text until the tree is rebuilt.
                Dim nr = InputBox("Enter User role", "Edit User role", TreeView1.SelectedNode.Text)
                If nr <> "" Then
                    FormHome.ProjectUsersRoles(CurrentIndex).RoleID = nr
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckBoxToggleCheckPermission_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxToggleCheckPermission.CheckedChanged

    End Sub

    ''' <summary>
    ''' Handling Click instead of CheckedChanged means that setting Checked in AfterSelect does not
    ''' overwrite the role's permissions.
    ''' </summary>
    Private Sub CheckBoxToggleCheckPermission_Click(sender As Object, e As EventArgs) Handles CheckBoxToggleCheckPermission.Click
        Try

            Dim perms As List(Of TablePermissions) = FormHome.ProjectUsersRoles(CurrentIndex).Permissions
            If perms IsNot Nothing Then
                If CheckBoxToggleCheckPermission.Checked Then
                    For Each p In perms
                        p.Permision = True
                    Next
                Else
                    For Each p In perms
                        p.Permision = False
                    Next
                End If
                ' The same list is assigned again and refreshed so the grid shows the changed
                ' flags.
                DataGridViewPermissions.DataSource = perms
                DataGridViewPermissions.Refresh()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonNoPermission.CheckedChanged
        ' Runs when the no-permission button changes, and disables the split container only while
        ' static is checked.
        If RadioButtonStaticPermission.Checked Then
            SplitContainer1.Enabled = False
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        ' Opens the table permissions dialog modally over this one.
        FormManageTablePermissions.ShowDialog()
    End Sub

    Private Sub RadioButtonStaticPermission_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonStaticPermission.CheckedChanged
        If RadioButtonStaticPermission.Checked Then
            SplitContainer1.Enabled = True
            GroupBoxStaticPermissions.Enabled = True
        Else
            SplitContainer1.Enabled = False
            GroupBoxStaticPermissions.Enabled = False
        End If
    End Sub

    Private Sub RadioButtonDynamicPermission_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonDynamicPermission.CheckedChanged
        If RadioButtonDynamicPermission.Checked Then
            SplitContainer1.Enabled = True
            GroupBoxDynamicPermissions.Enabled = True
        Else
            SplitContainer1.Enabled = False
            GroupBoxDynamicPermissions.Enabled = False
        End If
    End Sub
    Private Sub DataGridViewPermissions_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewPermissions.CellContentClick
        ' Grid content clicks go to ClickCheckBox, passing on the sender and event arguments
        ' unchanged.
        ClickCheckBox(sender, e)
    End Sub
End Class
