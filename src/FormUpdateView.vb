' Edits a saved view definition in a dialog. Load fills the SQL editor, either from the stored
' custom text or from the server's view definition, and Button1_Click validates the name and
' saves. For a database view, saving recreates the view on the server and renames project menu and
' role permission entries to the new name. The vsql field carries the loaded server text from Load
' to the click handler so unchanged views skip the database.
Imports MySql.Data.MySqlClient

Public Class FormUpdateView
    ''' <summary>
    ''' Compared against "customview" and "databaseview"; any other value follows the database path
    ''' on load but keeps the parameter editor enabled.
    ''' </summary>
    Public viewtype As String = ""
    Public Acttable As DBTable
    ''' <summary>
    ''' Holds the SQL read from the server on load, later compared with the editor text to detect
    ''' edits.
    ''' </summary>
    Dim vsql As String = ""
    Private Sub FormUpdateView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If viewtype = "customview" Then
            FormSqlEditor1.sqleditor_fctb.Text = Acttable.CustomSqlText
            FormSqlEditor1.SqlParamEditor.Text = Acttable.CustomSqlParams
        Else
            Try
                Using sqlConnection As New MySqlConnection(FormHome.SystemConfig.ConnectionString)
                sqlConnection.Open()
                ' Backticks inside the name are doubled so it stays a single quoted identifier.
                Using vdbreader As MySqlDataReader = New MySqlCommand("show CREATE VIEW `" & Acttable.Name.Replace("`", "``") & "`", sqlConnection).ExecuteReader

                While vdbreader.Read()
                    ' Column 1 of the result is the view's CREATE statement; if several rows came
                    ' back, the last one wins.
                    vsql = vdbreader.GetValue(1)
                End While
                End Using

                If vsql.Trim.ToLower.StartsWith("create algorithm") Then
                    ' Cuts through "as " so only the query remains, e.g. "CREATE
                    ' ALGORITHM=UNDEFINED ... VIEW `v` AS select a from t" becomes "select a from
                    ' t".
                    vsql = vsql.Remove(0, vsql.ToLower.IndexOf("as select") + 3)
                End If

                sqlConnection.Close()
                End Using
                Acttable.CustomSqlText = vsql
                FormSqlEditor1.sqleditor_fctb.Text = Acttable.CustomSqlText
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        If viewtype = "databaseview" Then
            ' Database views are plain server views, so the parameter editor is locked.
            FormSqlEditor1.SqlParamEditor.Text = "// Query parameters not supported in database view"
            FormSqlEditor1.SqlParamEditor.Enabled = False
        Else
            FormSqlEditor1.SqlParamEditor.Enabled = True
        End If
        TextBox1.Text = Acttable.Name
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim vtbl_name = AppFunc.SanitizeStringVariable(TextBox1.Text.Trim, "_")

        If vtbl_name = "" Then
            MsgBox("View Name Cannot Be Empty")
            Exit Sub
        End If

        ' Renaming to any existing table or view name is rejected; keeping the current name is
        ' allowed.
        If vtbl_name <> Acttable.Name And FormHome.ActiveTables.FindIndex(Function(d) d.Name = vtbl_name) >= 0 Then
            MsgBox("Table | View With Name '" & vtbl_name & "' Already Exit")
            Exit Sub
        End If
        '======save table
        If viewtype = "customview" Then
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'save custom view
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Acttable.CustomSqlText = FormSqlEditor1.sqleditor_fctb.Text
            Acttable.CustomSqlParams = FormSqlEditor1.SqlParamEditor.Text
        ElseIf vtbl_name <> Acttable.Name Or vsql <> FormSqlEditor1.sqleditor_fctb.Text Then
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'generate and save data view
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Try
                Acttable.CustomSqlText = FormSqlEditor1.sqleditor_fctb.Text
                ' Empty SQL skips the server entirely, but the menu and permission updates below
                ' still run.
                If Acttable.CustomSqlText <> "" Then
                    Using sqlConnection As New MySqlConnection(FormHome.SystemConfig.ConnectionString)
                    sqlConnection.Open()

                    ' The new view is created first; the old name is dropped afterwards when the view
                    ' was renamed, so a renamed view does not leave its old copy behind.
                    Call New MySqlCommand("CREATE OR REPLACE VIEW `" & vtbl_name.Replace("`", "``") & "` AS " & Acttable.CustomSqlText, sqlConnection).ExecuteNonQuery()
                    ' The comparison ignores case, so a rename that only changes letter case drops
                    ' nothing.
                    If Not String.Equals(vtbl_name, Acttable.Name, StringComparison.OrdinalIgnoreCase) Then Call New MySqlCommand("DROP VIEW `" & Acttable.Name.Replace("`", "``") & "`", sqlConnection).ExecuteNonQuery()

                    sqlConnection.Close()
                    End Using
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Leaving here on failure keeps Name, the menu, permissions and DialogResult
                ' unchanged.
                Exit Sub
            End Try
        Else
            'nothing changed not updating db

        End If
        'check table/views list
        If FormHome.ProjectMenuList.FindIndex(Function(d) d.path = vtbl_name) < 0 Then
            ' The old menu entry is removed only when a new one is added, so an existing entry for
            ' the new name leaves the old one in place.
            FormHome.ProjectMenuList.Add(New ProjectMenu(vtbl_name, StrConv(AppFunc.MakeTextReadable(vtbl_name), VbStrConv.ProperCase)))
            FormHome.ProjectMenuList.RemoveAll(Function(d As ProjectMenu) d.path = Acttable.Name)
        End If

        'check and add user role permission
        For Each vr As Role In FormHome.ProjectUsersRoles
            If vr.Permissions.FindIndex(Function(d) d.PageName = vtbl_name) < 0 Then
                For Each apg As ActionPage In Acttable.ActionPages
                    ' Role IDs containing "admin" in any case get every action page granted;
                    ' others get the pages denied.
                    If vr.RoleID.ToLower.Contains("admin") Then
                        Dim vp As New TablePermissions(vtbl_name, apg.Name, True)
                        vr.Permissions.Add(vp)
                    Else
                        Dim vp As New TablePermissions(vtbl_name, apg.Name, False)
                        vr.Permissions.Add(vp)
                    End If
                Next
                'remove unwanted table from permission
                If vtbl_name <> Acttable.Name Then vr.Permissions.RemoveAll(Function(d As TablePermissions) d.PageName = Acttable.Name)
            End If
        Next


        ' Set last because the steps above use Acttable.Name as the old name.
        Acttable.Name = vtbl_name
        DialogResult = DialogResult.OK
    End Sub
End Class
