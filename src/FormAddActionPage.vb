''' <summary>
''' Creates a new page of the chosen type for the active table (FormHome.ActTable) through
''' FormHome.AddNewActionPage, which names it, gives it the table's fields, the role permissions
''' and the menu entries.
''' </summary>
Public Class FormAddActionPage

    Private Sub FormAddActionPage_Load(sender As Object, e As EventArgs) Handles Me.Load
        LabelTable.Text = "Table: " & FormHome.ActTable.Name
        TextBoxPageName.Clear()
        ComboBoxPageType.SelectedIndex = 0
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim pname As String = TextBoxPageName.Text.Trim
        Dim ptype As String = ComboBoxPageType.Text
        If pname = "" Then
            MsgBox("Please Enter The New Page Name")
            Return
        End If
        Dim ac As New ActionPage(pname, ptype, FormHome.ActTable)
        ' Like a duplicated edit page, pages that need a record get no entry in the main menu.
        Dim mainmenu As Boolean = ptype <> "edit" And ptype <> "delete"
        FormHome.AddNewActionPage(pname, ac, False, mainmenu, True)
        ' AddNewActionPage refuses a name already in use, with a message; the dialog then stays open.
        If FormHome.ActTable.ActionPages.Contains(ac) Then Me.DialogResult = DialogResult.OK
    End Sub
End Class
