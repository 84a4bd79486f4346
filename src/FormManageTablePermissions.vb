''' <summary>
''' Lets the user pick which tables and fields hold roles and permissions for login, and edits the
''' RolePermissionTables settings taken from FormHome.LoginRegistrationConfig through two-way data
''' binding. On load, the role-field and table lists are filled before binding, so the bound Text
''' values land on lists that already hold their items. Changing the role or permission table
''' refills the dependent field lists from FormHome.ActiveTables. A button hands syncing the role
''' tables to the database over to FormHome.
''' </summary>
Public Class FormManageTablePermissions

    Private RolePerm As RolePermissionTables

    Private AllTables As List(Of DBTable)
    ''' <summary>
    ''' Binding writes each saved value into its combo's Text, which raises the table handlers'
    ''' TextChanged events and fills the field lists.
    ''' </summary>
    Private Sub FormManageTablePermissions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetUserRoleField()
        SetTableNames()

        RolePerm = FormHome.LoginRegistrationConfig.RolePermTables
        SetControlBind()
    End Sub

    Private Sub SetControlBind()

        ' Bindings are cleared first because adding a second binding to the same Text property
        ' throws.
        ComboBoxRoleID.DataBindings.Clear()
        ComboBoxRoleName.DataBindings.Clear()
        ComboBoxRoleTable.DataBindings.Clear()
        ComboBoxPermissionTable.DataBindings.Clear()
        ComboBoxPageName.DataBindings.Clear()
        ComboBoxPageAction.DataBindings.Clear()
        ComboBoxPermissionID.DataBindings.Clear()

        ComboBoxUserRole.DataBindings.Clear()

        ' These use the default update mode, so edits are written back to RolePerm when the
        ' control validates.
        ComboBoxRoleID.DataBindings.Add("Text", RolePerm, "RoleID", True)
        ComboBoxRoleName.DataBindings.Add("Text", RolePerm, "RoleName", True)
        ComboBoxRoleTable.DataBindings.Add("Text", RolePerm, "RoleTable", True)
        ComboBoxPermissionTable.DataBindings.Add("Text", RolePerm, "RolePermissionTable", True)
        ComboBoxPageName.DataBindings.Add("Text", RolePerm, "PermissionPageName", True)
        ComboBoxPageAction.DataBindings.Add("Text", RolePerm, "PermissionActionName", True)
        ComboBoxPermissionID.DataBindings.Add("Text", RolePerm, "PermissionID", True)


        ' OnPropertyChanged writes the role field back on every text change, not only on
        ' validation.
        ComboBoxUserRole.DataBindings.Add("Text", RolePerm, "UserRoleID", True, DataSourceUpdateMode.OnPropertyChanged)
    End Sub

    Private Sub SetUserRoleField()
        Try
            ComboBoxUserRole.Items.Clear()
            ComboBoxUserRole.Items.Add("")

            ' If no active table matches LoginTable, FirstOrDefault gives Nothing and reading
            ' Fields throws; the empty Catch then leaves only the blank entry.
            For Each f In FormHome.ActiveTables.FirstOrDefault(Function(v) v.Name = FormHome.LoginRegistrationConfig.LoginTable).Fields
                ComboBoxUserRole.Items.Add(f.FieldName)
            Next

            ' An empty RoleField leaves no selection.
            If FormHome.LoginRegistrationConfig.RoleField <> "" Then
                ComboBoxUserRole.SelectedItem = FormHome.LoginRegistrationConfig.RoleField
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SetTableNames()
        Try
            ComboBoxRoleTable.Items.Clear()
            ComboBoxPermissionTable.Items.Clear()

            ' Only objects whose Type contains "table" in any case are offered, and both combos
            ' get the same list.
            For Each t In FormHome.ActiveTables.FindAll(Function(d) d.Type.ToLower.Contains("table"))
                ComboBoxRoleTable.Items.Add(t.Name)
                ComboBoxPermissionTable.Items.Add(t.Name)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Matching is case-insensitive. With no match, both field lists stay empty but the typed Text
    ''' is kept.
    ''' </summary>
    Private Sub ComboBoxRoleTable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRoleTable.SelectedIndexChanged, ComboBoxRoleTable.TextChanged
        Dim t = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name.ToLower = ComboBoxRoleTable.Text.ToLower)
        ComboBoxRoleID.Items.Clear()
        ComboBoxRoleName.Items.Clear()
        If t IsNot Nothing Then
            Dim tfields() As String = t.Fields.Select(Function(d) d.FieldName).ToArray

            ComboBoxRoleID.Items.Clear()
            ComboBoxRoleID.Items.AddRange(tfields)

            ComboBoxRoleName.Items.Clear()
            ComboBoxRoleName.Items.AddRange(tfields)

        End If

    End Sub

    ''' <summary>
    ''' Page name, action and permission ID all choose from the fields of the selected permission
    ''' table.
    ''' </summary>
    Private Sub ComboBoxPermissionTable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxPermissionTable.SelectedIndexChanged, ComboBoxPermissionTable.TextChanged
        Dim t = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name.ToLower = ComboBoxPermissionTable.Text.ToLower)
        ComboBoxPageName.Items.Clear()
        ComboBoxPageAction.Items.Clear()
        ComboBoxPermissionID.Items.Clear()
        If t IsNot Nothing Then
            Dim tfields() As String = t.Fields.Select(Function(d) d.FieldName).ToArray
            ComboBoxPageAction.Items.AddRange(tfields)
            ComboBoxPageName.Items.AddRange(tfields)
            ComboBoxPermissionID.Items.AddRange(tfields)

        End If

    End Sub

    Public Sub SyncRoleTablesToDatabase(sender As Object, e As EventArgs) Handles Button1.Click
        FormHome.SyncRoleTablesToDatabase()
    End Sub


End Class
