' Reconciles the project's in-memory model (ActiveTables with their fields and action pages, role
' permissions and menus) with the live database schema, and pushes role-related schema additions
' back to it. SyncDataBase reads the table list over ActiveDB and opens a second connection per
' table to read its columns. It adds new tables and fields, refreshes existing ones, and drops
' tables and fields the database no longer reports. SyncRoleTablesToDatabase builds cloned table
' definitions that include the role, permission and user-role columns the login configuration
' names, then hands them to StartDBSyncUpdate. StartDBSyncUpdate resets the shared command
' strings, runs the sync routine for the configured database type and finishes by calling
' SyncDataBase, so the model is re-read after publishing. Dashboard button handlers add and remove
' DashboardPages and keep PageCombobox in step.
Imports System.ComponentModel
Imports System.Text
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports EvvaNex.StyleBlue.Controls
Imports FastColoredTextBoxNS

Partial Public Class FormHome
    Inherits Form

    ''' <summary>
    ''' In this file both lists are only reset to new empty lists, at the start of
    ''' SyncRoleTablesToDatabase, before cloned tables are passed on to StartDBSyncUpdate.
    ''' </summary>
    Public Renametablelist As List(Of LabelValue)
    Public Renamefieldlist As List(Of TableField)

    ''' <summary>
    ''' Syncs the database tables and fields with the tables avaiable in the project
    ''' </summary>
    Public Function SyncDataBase() As Boolean

        ' The cursor is restored after the Try/Catch, so it is reset whether the sync succeeds or
        ' fails.
        Me.Cursor = Cursors.WaitCursor
        Dim dbIsSynced As Boolean = False
        Dim MainDBOpen As Boolean = False
        ' Holds the per-table connection while it is open, so the Catch block can close it if a
        ' failure happens mid-table; it is set back to Nothing after each normal close.
        Dim OpenTableDB As iDB = Nothing
        Try
            FlashFooterMsg("Syncing Database ...")
            ActiveDB = GetSelectedDatabase()
            ActiveDB.Connect()
            MainDBOpen = True
            ' Rows of this reader give the table name in column 0 and the table type in column 1;
            ' the type is passed to the DBTable constructor for newly found tables.
            Dim DbTables = ActiveDB.ShowDataBaseTables
            ' The pseudo-field list is rebuilt empty on every sync.
            LoginRegistrationConfig.EvvaNexPseudoFields = New List(Of String)
            If DbTables.HasRows = True Then
                Dim FoundTables As New List(Of String)
                While DbTables.Read()
                    Dim TableName As String = DbTables.GetString(0)
                    ' Tables are matched by exact, case-sensitive name, so a database table
                    ' differing only in case becomes a new DBTable.
                    Dim tble As DBTable = ActiveTables.FirstOrDefault(Function(d) d.Name = TableName)
                    ' Every table the database reports is recorded, and after the loop this list
                    ' decides which model tables get removed.
                    FoundTables.Add(TableName)
                    If tble Is Nothing Then
                        tble = New DBTable(TableName, DbTables.GetString(1))
                        ActiveTables.Add(tble)

                        ' Only a newly discovered table gets permissions: each role receives one
                        ' entry per action page, granted True when RoleID contains "admin" in any
                        ' case (for example "SuperAdmin") and False otherwise.
                        For Each Roles In ProjectUsersRoles
                            For Each page In tble.ActionPages
                                If Roles.RoleID.ToLower.Contains("admin") Then
                                    Dim permission As New TablePermissions(TableName, page.Name, True)
                                    Roles.Permissions.Add(permission)
                                Else
                                    Dim permission As New TablePermissions(TableName, page.Name, False)
                                    Roles.Permissions.Add(permission)
                                End If
                            Next
                        Next
                        ' The menu item goes only into the first menu collection; with no
                        ' collections, no menu entry is created.
                        If ProjectMenuCollection.Count > 0 Then
                            ProjectMenuCollection.First.MenuList.Add(New ProjectMenu(SanitizeStringVariable(TableName, "_"), tble.DisplayLabel))
                        End If

                    End If
                    ' A second connection is opened for each table while the table reader on
                    ' ActiveDB is still being read.
                    Dim db_ As iDB = GetSelectedDatabase()
                    db_.Connect()
                    OpenTableDB = db_
                    Dim fields = db_.ExplainTablesFields(tble)
                    ' When the database reports no columns for a table, its model fields are left
                    ' as they are, because the removal steps below run only inside this branch.
                    If fields.Count > 0 Then
                        Dim fieldName As String = ""
                        Dim foundfields As New List(Of String)
                        For Each field In fields
                            fieldName = field.FieldName
                            foundfields.Add(fieldName)
                            Dim tblefield As TableField = tble.Fields.FirstOrDefault(Function(d) d.FieldName = fieldName)
                            ' "PRI" is only used by the constructor for new fields; existing
                            ' fields take the Boolean PrimaryKey directly.
                            Dim PrimaryKey As String = ""
                            If field.PrimaryKey = True Then
                                PrimaryKey = "PRI"
                            End If
                            Dim ef = field.ExtraFieldInfo
                            Dim DefVal = field.DefaultValue
                            If tblefield IsNot Nothing Then
                                tblefield.PrimaryKey = field.PrimaryKey
                                ' A database default only fills an empty model default, so a
                                ' default already set in the project is kept; ExtraFieldInfo is
                                ' overwritten whenever the database gives a non-empty value, and
                                ' type, null and size always follow the database.
                                If DefVal <> "" And tblefield.DefaultValue = "" Then
                                    tblefield.DefaultValue = DefVal
                                End If
                                If ef <> "" Then
                                    tblefield.ExtraFieldInfo = ef
                                End If
                                tblefield.DataType = field.DataType
                                tblefield.FieldType = field.FieldType
                                tblefield.Null = field.Null
                                tblefield.Size = field.Size
                            Else
                                ' These four column names are never added as new fields, but they
                                ' are still recorded in foundfields, so a model field with one of
                                ' these names is updated above and not removed below.
                                If fieldName <> "email_status" And fieldName <> "password_reset_key" And fieldName <> "password_salt" And fieldName <> "login_session_key" Then
                                    Dim fld As New TableField(field.FieldName, field.DataType, tble, field.DefaultValue, field.ExtraFieldInfo, PrimaryKey)
                                    fld.Null = field.Null
                                    tble.Fields.Add(fld)
                                End If
                            End If
                        Next

                        ' Every field is made present on each list, view and add page; Page.Type
                        ' is compared lower-cased, and edit pages get nothing here. A failure on
                        ' one page is shown and the loop moves on.
                        For Each field In tble.Fields
                            For Each Page In tble.ActionPages
                                Try
                                    If Page.Type.ToLower = "list" Then
                                        If Not Page.ListFields.Exists(Function(d) d.FieldName = field.FieldName) Then
                                            Page.ListFields.Add(New ActionListField(field.FieldName, tble, Page, False, ""))
                                        End If

                                    ElseIf Page.Type.ToLower = "view" Then
                                        If Not Page.ViewFields.Exists(Function(d) d.FieldName = field.FieldName) Then
                                            Page.ViewFields.Add(New ActionViewField(field.FieldName, tble, Page, False, ""))
                                        End If

                                    ElseIf Page.Type.ToLower = "add" Then
                                        If Not Page.FormFields.Exists(Function(d) d.FieldName = field.FieldName) Then
                                            Page.FormFields.Add(New ActionFormField(field.FieldName, field.DataType, tble, field.DefaultValue, field.ExtraFieldInfo))
                                        End If

                                    End If
                                Catch ex As Exception
                                    MsgBox(ex.Message)
                                End Try

                            Next

                        Next

                        ' Stale names are collected first and removed in a second loop, because
                        ' removing from tble.Fields while enumerating it would throw.
                        Dim RemovedTableFields As New List(Of String)
                        For Each field In tble.Fields
                            If Not foundfields.Contains(field.FieldName) Then
                                RemovedTableFields.Add(field.FieldName)
                            End If
                        Next

                        For Each ff In RemovedTableFields
                            Dim tblefield As TableField = tble.Fields.FirstOrDefault(Function(d) d.FieldName = ff)
                            For Each Page In tble.ActionPages
                                Try
                                    If Page.Type.ToLower = "list" Then
                                        ' FirstOrDefault can yield Nothing when the page lacks the
                                        ' field, and List.Remove(Nothing) then simply returns
                                        ' False. Unlike the add step, edit pages are cleaned here
                                        ' too, and errors are swallowed.
                                        Page.ListFields.Remove(Page.ListFields.FirstOrDefault(Function(d) d.FieldName = ff))
                                    ElseIf Page.Type.ToLower = "view" Then
                                        Page.ViewFields.Remove(Page.ViewFields.FirstOrDefault(Function(d) d.FieldName = ff))
                                    ElseIf Page.Type.ToLower = "add" Or Page.Type.ToLower = "edit" Then
                                        Page.FormFields.Remove(Page.FormFields.FirstOrDefault(Function(d) d.FieldName = ff))
                                    End If
                                Catch ex As Exception
                                End Try

                            Next
                            tble.Fields.Remove(tblefield)
                        Next
                    End If
                    ' Clearing OpenTableDB after the close keeps the Catch block from closing the
                    ' same connection again.
                    db_.Close()
                    OpenTableDB = Nothing
                End While

                Dim RemovedTables As New List(Of String)
                For Each tb In ActiveTables
                    ' Tables of type "customview" are kept even though the database does not list
                    ' them.
                    If Not FoundTables.Contains(tb.Name) And tb.Type.ToLower <> "customview" Then
                        RemovedTables.Add(tb.Name)
                    End If
                Next

                For Each t In RemovedTables
                    Dim tble As DBTable = ActiveTables.FirstOrDefault(Function(d) d.Name = t)
                    ActiveTables.Remove(tble)
                    For Each ProjectMenu In ProjectMenuCollection
                        ' Menu items are matched on the same sanitized path used when they were
                        ' added, and removed from every collection, not just the first.
                        ProjectMenu.MenuList.RemoveAll(Function(d) d.path = SanitizeStringVariable(t, "_"))
                    Next
                Next
                For Each table In ActiveTables
                    ' Custom views that have SQL text refresh their fields once the real tables
                    ' are settled.
                    If table.Type.ToLower = "customview" And table.CustomSqlText <> "" Then
                        table.UpdateCustomFields()
                    End If
                Next

            Else
                ' A database with no tables empties the whole model.
                ActiveTables.Clear()
                MsgBox("Database has no tables. Please add tables to database to continue", MsgBoxStyle.Information, "No Database Tables")
            End If
            ActiveDB.Close()
            MainDBOpen = False
            dbIsSynced = True
            ActiveActionFieldsDataGridView.DataSource = Nothing
            FlashFooterMsg("Database Syncing Completed Successfully !")
            UpdateDatabaseTreeView()
            ' After the model is refreshed, a configured login module is switched off if its login
            ' table no longer exists (names compared case-insensitively).
            If LoginRegistrationConfig.isConfigured = True Then
                Dim authtbl = ActiveTables.Exists(Function(d) d.Name.ToLower = LoginRegistrationConfig.LoginTable.ToLower)
                If authtbl = False Then
                    MsgBox("[" & LoginRegistrationConfig.LoginTable.ToLower & "] Table is missing. Please Re-configure User Authentication Module", MsgBoxStyle.Exclamation, "Login / Registration Table is missing*")
                    LoginRegistrationConfig.isConfigured = False
                End If
            End If
        Catch ex As Exception
            ' Whichever connections are still open are closed before the stack trace is shown;
            ' dbIsSynced stays False, so callers see the failure.
            If OpenTableDB IsNot Nothing Then
                OpenTableDB.Close()
            End If
            If MainDBOpen Then
                ActiveDB.Close()
            End If
            MsgBox(ex.StackTrace)
        End Try
        Me.Cursor = Cursors.Default
        Return dbIsSynced
    End Function

    ''' <summary>
    ''' The new page object is given to the dialog through ActivePage, and on OK that same object is
    ''' added, so its Name is read only after the dialog has run.
    ''' </summary>
    Private Sub BtnAddDashboard_Click(sender As Object, e As EventArgs) Handles BtnAddDashboard.Click
        Dim page As New DashboardPage("")
        FormManageDashboards.ActivePage = page
        If FormManageDashboards.ShowDialog = DialogResult.OK Then
            'Add page to the project dashboard

            DashboardPages.Add(page)
            ActiveEditingPage = page.Name
            AddNewPageSections(page)
            ' The new page goes to the top of the combobox and is selected, and the selection
            ' handler is then called directly to load it.
            PageCombobox.Items.Insert(0, page.Name)
            PageCombobox.SelectedIndex = 0
            PageCombobox_SelectedIndexChanged()

        End If
    End Sub

    Private Sub BtnEditDashboard_Click(sender As Object, e As EventArgs)
        ' The page is found by case-insensitive name; if none matches, ActivePage is Nothing. The
        ' dialog result is not checked.
        FormManageDashboards.ActivePage = DashboardPages.FirstOrDefault(Function(d) d.Name.ToLower = PageCombobox.Text.ToLower)
        FormManageDashboards.ShowDialog()

    End Sub

    Private Sub BtnRemoveDashboard_Click(sender As Object, e As EventArgs) Handles BtnRemoveDashboard.Click
        ' The lookup is case-insensitive on the combobox text, so "Main" and "main" pick the same
        ' page.
        If DashboardPages.FirstOrDefault(Function(d) d.Name.ToLower = PageCombobox.Text.ToLower) IsNot Nothing Then
            If MsgBox("Are you sure you want to remove this page", MsgBoxStyle.YesNo, "Remove Page") = MsgBoxResult.Yes Then
                Dim removedPage As DashboardPage = DashboardPages.FirstOrDefault(Function(d) d.Name.ToLower = PageCombobox.Text.ToLower)
                DashboardPages.Remove(removedPage)
                PageCombobox.Items.Remove(removedPage.Name)
                ' With no pages left the selection is not changed, but the handler is still called
                ' to refresh the editor.
                If PageCombobox.Items.Count > 0 Then
                    PageCombobox.SelectedIndex = 0
                End If
                PageCombobox_SelectedIndexChanged()
            End If
        Else
            MsgBox("No Page Seleceted")
        End If
    End Sub

    ''' <summary>
    ''' Ensures the role table, the role-permission table and the user's role column exist with the
    ''' columns named in RolePermTables, and publishes only when something had to be added.
    ''' </summary>
    Public Sub SyncRoleTablesToDatabase()

        Dim RolesTable = LoginRegistrationConfig.RolePermTables

        Dim RolesDBTables As New List(Of DBTable)

        Renametablelist = New List(Of LabelValue)
        Renamefieldlist = New List(Of TableField)
        For Each t In ActiveTables
            ' Only model tables whose type contains "table" (such as "base table") are taken, and
            ' each is used through its Clone. Setting OldFieldName equal to FieldName marks every
            ' existing field as not renamed.
            If t.Type.ToLower.Contains("table") Then
                Dim tb As DBTable = CType(t.Clone, DBTable)
                For Each f In tb.Fields
                    f.OldFieldName = f.FieldName
                Next
                RolesDBTables.Add(tb)
            End If
        Next

        Dim tbedited As Boolean = False

        ' All three role names are required; if any is empty the method shows a message and exits
        ' before anything is published.
        If RolesTable.RoleTable <> "" And RolesTable.RoleName <> "" And RolesTable.RoleID <> "" Then
            Dim TB As DBTable = RolesDBTables.FirstOrDefault(Function(d) d.Name = RolesTable.RoleTable)
            If TB IsNot Nothing Then
                If Not TB.Fields.Exists(Function(d) d.FieldName = RolesTable.RoleID) Then
                    ' A missing role ID becomes an auto-increment integer primary key; a missing
                    ' role name becomes a unique VARCHAR of size 255.
                    Dim F As New TableField(RolesTable.RoleID, "INTEGER", TB, "", "", "")
                    F.AutoIncrement = True
                    F.PrimaryKey = True
                    TB.Fields.Add(F)
                    tbedited = True
                End If
                If Not TB.Fields.Exists(Function(d) d.FieldName = RolesTable.RoleName) Then
                    Dim F As New TableField(RolesTable.RoleName, "VARCHAR", TB, "", "", "")
                    F.Size = "255"
                    F.KeyType = "UNIQUE"
                    TB.Fields.Add(F)
                    tbedited = True
                End If
            Else
                ' When the role table is absent it is built new, with type "base table" and the ID
                ' and name columns in that order.
                Dim newTable As New DBTable(RolesTable.RoleTable, "base table")
                Dim RoleField As New TableField(RolesTable.RoleID, "INTEGER", newTable, "", "", "")
                RoleField.AutoIncrement = True
                RoleField.PrimaryKey = True

                Dim RoleNameField As New TableField(RolesTable.RoleName, "VARCHAR", newTable, "", "", "")
                RoleNameField.Size = "255"
                RoleNameField.KeyType = "UNIQUE"

                newTable.Fields.Add(RoleField)
                newTable.Fields.Add(RoleNameField)

                RolesDBTables.Add(newTable)
                tbedited = True

            End If
        Else
            MsgBox("Missging required fields.")
            Exit Sub
        End If

        ' The permission table follows the same pattern as the role table, but all four columns
        ' are non-null. If one of its names is empty the method exits, and any role-table
        ' additions above are not published either.
        If RolesTable.RolePermissionTable <> "" And RolesTable.PermissionActionName <> "" And RolesTable.PermissionPageName <> "" And RolesTable.PermissionID <> "" Then
            Dim TB As DBTable = RolesDBTables.FirstOrDefault(Function(d) d.Name = RolesTable.RolePermissionTable)
            If TB IsNot Nothing Then
                If Not TB.Fields.Exists(Function(d) d.FieldName = RolesTable.PermissionID) Then
                    Dim F As New TableField(RolesTable.PermissionID, "INTEGER", TB, "", "", "")
                    F.AutoIncrement = True
                    F.PrimaryKey = True
                    F.Null = False
                    TB.Fields.Add(F)
                    tbedited = True
                End If
                If Not TB.Fields.Exists(Function(d) d.FieldName = RolesTable.RoleID) Then
                    ' Inside the permission table, RoleID is a plain non-null integer linking back
                    ' to the role table, not a key.
                    Dim F As New TableField(RolesTable.RoleID, "INTEGER", TB, "", "", "")
                    F.Null = False
                    TB.Fields.Add(F)
                    tbedited = True
                End If
                If Not TB.Fields.Exists(Function(d) d.FieldName = RolesTable.PermissionPageName) Then
                    Dim F As New TableField(RolesTable.PermissionPageName, "VARCHAR", TB, "", "", "")
                    F.Size = "255"
                    F.Null = False
                    TB.Fields.Add(F)
                    tbedited = True
                End If
                If Not TB.Fields.Exists(Function(d) d.FieldName = RolesTable.PermissionActionName) Then
                    Dim F As New TableField(RolesTable.PermissionActionName, "VARCHAR", TB, "", "", "")
                    F.Size = "255"
                    F.Null = False
                    TB.Fields.Add(F)
                    tbedited = True
                End If
            Else
                Dim newTable As New DBTable(RolesTable.RolePermissionTable, "base table")
                Dim PermissionField As New TableField(RolesTable.PermissionID, "INTEGER", newTable, "", "", "")
                PermissionField.AutoIncrement = True
                PermissionField.PrimaryKey = True
                PermissionField.Null = False
                newTable.Fields.Add(PermissionField)

                Dim RoleIDField As New TableField(RolesTable.RoleID, "INTEGER", newTable, "", "", "")
                RoleIDField.AutoIncrement = False
                RoleIDField.PrimaryKey = False
                RoleIDField.Null = False
                newTable.Fields.Add(RoleIDField)

                Dim RolePermissionPageNameField As New TableField(RolesTable.PermissionPageName, "VARCHAR", newTable, "", "", "")
                RolePermissionPageNameField.Size = "255"
                RolePermissionPageNameField.Null = False
                newTable.Fields.Add(RolePermissionPageNameField)

                Dim RolePermissionActionNameField As New TableField(RolesTable.PermissionActionName, "VARCHAR", newTable, "", "", "")
                RolePermissionActionNameField.Size = "255"
                RolePermissionActionNameField.Null = False
                newTable.Fields.Add(RolePermissionActionNameField)


                RolesDBTables.Add(newTable)
                tbedited = True


            End If
        Else
            MsgBox("Missging required fields.")
            Exit Sub
        End If

        ' The role column is added to the login table only if that table is among the cloned
        ' tables; otherwise the step is skipped silently.
        Dim UserTable As DBTable = RolesDBTables.FirstOrDefault(Function(d) d.Name = LoginRegistrationConfig.LoginTable)
        If UserTable IsNot Nothing Then
            If Not UserTable.Fields.Exists(Function(d) d.FieldName = RolesTable.UserRoleID) Then
                UserTable.Fields.Add(New TableField(RolesTable.UserRoleID, "INTEGER", UserTable, "", "", ""))
                tbedited = True
            End If
        End If

        ' With nothing added, no database call is made at all and the model is not re-read.
        If tbedited = True Then
            StartDBSyncUpdate(RolesDBTables)
        End If

    End Sub

    Public Function StartDBSyncUpdate(UnSyncTbs As List(Of DBTable)) As Boolean
        ' The accumulated SQL command strings are cleared first, so text left from an earlier
        ' publish is not run again.
        AllCreateTableCommand = ""
        AllDropTableCommand = ""
        AllDropTableFieldCommand = ""
        AllAlterCommand = ""
        RenameAllDropTableCommand = ""
        AllRenameFieldCommand = ""
        Me.Cursor = Cursors.WaitCursor
        FlashFooterMsg("Publishing Database Changes ...")
        ' A database type other than these three runs no publishing routine but still reaches the
        ' success message and the re-read below.
        If SystemConfig.DatabaseType = DBType.MYSQL Then
            MySqlDBSYnc(UnSyncTbs)
        ElseIf SystemConfig.DatabaseType = DBType.SQLITE Then
            SqliteDBSYnc(UnSyncTbs)
        ElseIf SystemConfig.DatabaseType = DBType.POSTGRES Then
            PostgresDBSYnc(UnSyncTbs)
        End If
        ' This message appears after whichever branch ran, without checking what the routine did.
        FlashFooterMsg("Database Publishing Completed Successfully !")
        Me.Cursor = Cursors.Default
        ' The returned value is the result of re-reading the schema, so True means the model was
        ' refreshed afterwards.
        Return SyncDataBase()
    End Function

End Class
