''' <summary>
''' Creates a new view: a database view (CREATE VIEW through the selected database) or a project
''' custom view whose SQL is kept in the project. The caller runs SyncDataBase on OK.
''' </summary>
Public Class FormAddView
    Public viewtype As String = ""

    Private Sub FormAddView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBoxViewName.Text = ""
        FormSqlEditor1.sqleditor_fctb.Text = ""
        If viewtype = "databaseview" Then
            Me.Text = "Create Database View"
            FormSqlEditor1.SqlParamEditor.Text = "// Query parameters not supported in database view"
            FormSqlEditor1.SqlParamEditor.Enabled = False
        Else
            Me.Text = "Create Custom View"
            FormSqlEditor1.SqlParamEditor.Text = ""
            FormSqlEditor1.SqlParamEditor.Enabled = True
        End If
    End Sub

    Private Sub ButtonCreate_Click(sender As Object, e As EventArgs) Handles ButtonCreate.Click
        Dim vtbl_name = AppFunc.SanitizeStringVariable(TextBoxViewName.Text.Trim, "_")

        If vtbl_name = "" Then
            MsgBox("View Name Cannot Be Empty")
            Exit Sub
        End If

        If FormHome.ActiveTables.FindIndex(Function(d) d.Name = vtbl_name) >= 0 Then
            MsgBox("Table | View With Name '" & vtbl_name & "' Already Exit")
            Exit Sub
        End If

        Dim vsql As String = FormSqlEditor1.sqleditor_fctb.Text
        If vsql.Trim = "" Then
            MsgBox("View Query Cannot Be Empty")
            Exit Sub
        End If

        If viewtype = "customview" Then
            'save custom view in the project; its fields are read by SyncDataBase
            Dim Acttable As New DBTable(vtbl_name, "customview")
            Acttable.CustomSqlText = vsql
            Acttable.CustomSqlParams = FormSqlEditor1.SqlParamEditor.Text
            FormHome.ActiveTables.Add(Acttable)

            If FormHome.ProjectMenuList.FindIndex(Function(d) d.path = vtbl_name) < 0 Then
                FormHome.ProjectMenuList.Add(New ProjectMenu(vtbl_name, StrConv(AppFunc.MakeTextReadable(vtbl_name), VbStrConv.ProperCase)))
            End If

            'add user role permission
            For Each vr As Role In FormHome.ProjectUsersRoles
                If vr.Permissions.FindIndex(Function(d) d.PageName = vtbl_name) < 0 Then
                    For Each apg As ActionPage In Acttable.ActionPages
                        vr.Permissions.Add(New TablePermissions(vtbl_name, apg.Name, vr.RoleID.ToLower.Contains("admin")))
                    Next
                End If
            Next
        Else
            'create the view in the database; SyncDataBase adds it with its menu entry and
            'permissions
            Try
                Dim db As iDB = FormHome.GetSelectedDatabase()
                db.CreateDBViewQuery(vtbl_name, vsql)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If

        DialogResult = DialogResult.OK
    End Sub
End Class
