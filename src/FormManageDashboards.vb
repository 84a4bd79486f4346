''' <summary>
''' Edits a dashboard page: its name, the user roles it is meant for and its linked page.
''' ActivePage is changed only on OK; with no ActivePage there is nothing to edit.
''' </summary>
Public Class FormManageDashboards
    Public ActivePage As DashboardPage

    Private Sub FormManageDashboards_Load(sender As Object, e As EventArgs) Handles Me.Load
        CheckedListBoxRoles.Items.Clear()
        ComboBoxLinkedPage.Items.Clear()
        ButtonOK.Enabled = ActivePage IsNot Nothing
        If ActivePage Is Nothing Then Return
        TextBoxName.Text = ActivePage.Name
        For Each r As Role In FormHome.ProjectUsersRoles
            CheckedListBoxRoles.Items.Add(r.RoleID, ActivePage.PageUserRoles.Contains(r.RoleID))
        Next
        For Each dp As DashboardPage In FormHome.DashboardPages
            If dp IsNot ActivePage Then ComboBoxLinkedPage.Items.Add(dp.Name.ToLower)
        Next
        ComboBoxLinkedPage.Text = ActivePage.LinkedPage
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim pname As String = TextBoxName.Text.Trim
        If pname = "" Then
            MsgBox("Please enter the dashboard name.")
            Return
        End If
        ' Dashboards are looked up by name without regard to case.
        If FormHome.DashboardPages.Exists(Function(d) d IsNot ActivePage AndAlso d.Name.ToLower = pname.ToLower) Then
            MsgBox("A dashboard with the name " & pname & " already exists.")
            Return
        End If
        ActivePage.Name = pname
        ActivePage.PageUserRoles = CheckedListBoxRoles.CheckedItems.Cast(Of String).ToList
        ActivePage.LinkedPage = If(ComboBoxLinkedPage.Text.Trim = "", "home", ComboBoxLinkedPage.Text.Trim)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
