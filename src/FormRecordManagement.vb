''' <summary>
''' Lets the user choose a non-custom table from the tree and edit, through two-way data bindings,
''' which of its fields hold the posting and assigned user, which login-table field each one
''' matches, and whether only the user's own records are listed. Load fills the login-table field
''' lists and the table tree. Selecting a table node rebinds the controls to that table and calls
''' BindDG. BindDG also runs whenever either user-field text changes, and it shows the per-role
''' access grid only when roles are static and a user field is set. ActiveTb is the current table
''' that the handlers share.
''' </summary>
Public Class FormRecordManagement
    ''' <summary>
    ''' Current table; set on load to the first non-custom table and replaced on each table-node
    ''' selection.
    ''' </summary>
    Dim ActiveTb As DBTable

    Private Sub FormUserRecordSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            TxtPostedUserRec.Items.Clear()
            TxtAssignUserRec.Items.Clear()
            Dim CurrentUserTb As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(d As DBTable) d.Name = FormHome.LoginRegistrationConfig.LoginTable)
            ' The leading blank entry lets the user choose no field, and it is added even when the
            ' login table is not found.
            TxtPostedUserRec.Items.Add("")
            TxtAssignUserRec.Items.Add("")
            If CurrentUserTb IsNot Nothing Then
                For Each fd As TableField In CurrentUserTb.Fields
                    TxtPostedUserRec.Items.Add(fd.FieldName)
                    TxtAssignUserRec.Items.Add(fd.FieldName)
                Next
            End If
            TxtPostedUserRec.SelectedValue = FormHome.LoginRegistrationConfig.UserIDField
            TxtAssignUserRec.SelectedValue = FormHome.LoginRegistrationConfig.UserIDField
            Dim TbCount As Integer = 0
            ' Clearing the children first keeps a reload from duplicating table nodes; a missing
            ' "tables" root node throws here and is reported by the catch.
            TreeView1.Nodes("tables").Nodes.Clear()
            For Each item As DBTable In FormHome.ActiveTables
                If Not item.Type.Contains("custom") Then
                    TbCount = TbCount + 1
                    Dim tbnode = New TreeNode(item.Name) With {.Tag = item}
                    TreeView1.Nodes("tables").Nodes.Add(tbnode)
                    ' TbCount counts only non-custom tables, so the first listed table is
                    ' preselected.
                    If TbCount = 1 Then
                        ActiveTb = item
                        TreeView1.SelectedNode = tbnode
                    End If
                End If
            Next
            TreeView1.Nodes("tables").ExpandAll()
            ' The no-roles panel is shown only when no role field is configured.
            If Not FormHome.LoginRegistrationConfig.RoleField = "" Then
                PanelNoRoles.Visible = False
            Else
                PanelNoRoles.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            ' Level 0 is a top-level node such as "tables", which carries no DBTable tag, so only
            ' child table nodes are handled.
            If e.Node.Level > 0 Then
                Dim selectedtable = CType(e.Node.Tag, DBTable)
                ActiveTb = selectedtable

                TxtPostedBy.Items.Clear()
                TxtAssignTo.Items.Clear()
                TxtPostedBy.Items.Add("")
                TxtAssignTo.Items.Add("")
                For Each fc As TableField In ActiveTb.Fields
                    ' Items are table-qualified, e.g. "Orders.CreatedBy", so the bound record
                    ' fields store that qualified form.
                    TxtPostedBy.Items.Add(fc.FieldTable.Name & "." & fc.FieldName)
                    TxtAssignTo.Items.Add(fc.FieldTable.Name & "." & fc.FieldName)
                Next
                ' Existing bindings must be removed before rebinding, since binding the same
                ' property twice throws.
                TxtPostedBy.DataBindings.Clear()
                TxtPostedUserRec.DataBindings.Clear()
                TxtAssignUserRec.DataBindings.Clear()
                TxtAssignTo.DataBindings.Clear()
                TxtListUserRecordsOnly.DataBindings.Clear()

                ' OnPropertyChanged writes each edit straight into ActiveTb, so edits made before
                ' switching tables stay on the earlier DBTable object.
                TxtPostedBy.DataBindings.Add("Text", ActiveTb, "UserIDRecordField", True, DataSourceUpdateMode.OnPropertyChanged)
                TxtAssignTo.DataBindings.Add("Text", ActiveTb, "UserIDRecordAssignField", True, DataSourceUpdateMode.OnPropertyChanged)
                TxtListUserRecordsOnly.DataBindings.Add("Checked", ActiveTb, "ListUserRecordsOnly", True, DataSourceUpdateMode.OnPropertyChanged)
                TxtPostedUserRec.DataBindings.Add("Text", ActiveTb, "UserIDRecordFieldUserRecType", True, DataSourceUpdateMode.OnPropertyChanged)
                TxtAssignUserRec.DataBindings.Add("Text", ActiveTb, "UserIDRecordFieldAssignUserRecType", True, DataSourceUpdateMode.OnPropertyChanged)
                BindDG()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Sub UnBindDG()
        DGUserRoles.Visible = False
    End Sub

    Sub BindDG()
        If FormHome.LoginRegistrationConfig.RolePermType = RolePermType.Statics Then
            For Each r As Role In FormHome.ProjectUsersRoles
                ' Roles match case-insensitively and only missing ones are appended with all three
                ' flags False; e.g. with roles Admin and Editor and an existing "admin" entry,
                ' only Editor is added, so repeated calls create no duplicates.
                If Not ActiveTb.RecordAccessRoles.Exists(Function(d As RecordRoleAccess) d.Role.ToLower = r.RoleID.ToLower) Then
                    ActiveTb.RecordAccessRoles.Add(New RecordRoleAccess(r.RoleID, False, False, False))
                End If
            Next
            ' With both user fields blank the grid is disabled and unbound, but its visibility is
            ' left unchanged.
            If TxtPostedBy.Text = "" And TxtAssignTo.Text = "" Then
                DGUserRoles.Enabled = False
                DGUserRoles.DataSource = Nothing
            Else
                DGUserRoles.Enabled = True
                DGUserRoles.Visible = True
                DGUserRoles.DataSource = ActiveTb.RecordAccessRoles
                LblPermissionStatus.Text = "Allow Other Users With Roles to Access and Manage Records"
            End If
        Else
            UnBindDG()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both combos, so changing either field re-evaluates the grid.
    ''' </summary>
    Private Sub TxtPostedBy_TextChanged(sender As Object, e As EventArgs) Handles TxtPostedBy.TextChanged, TxtAssignTo.TextChanged
        BindDG()
    End Sub

    Private Sub TxtPostedBy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TxtPostedBy.SelectedIndexChanged
        WriteBindings(sender)
    End Sub

    Private Sub TxtListUserRecordsOnly_CheckedChanged(sender As Object, e As EventArgs) Handles TxtListUserRecordsOnly.CheckedChanged
    End Sub

    Private Sub DGUserRoles_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGUserRoles.CellContentClick
        ClickCheckBox(sender, e)
    End Sub
End Class
