''' <summary>
''' Dialog for editing the PHP statement run before or after an add, edit, view or delete action,
''' returned to the caller through Statement. A caller may set Statement before showing it. On load
''' it builds a heading from FormHome's current action type and edit property, shows a help page and
''' preloads the editor. OK copies the editor text into Statement; Cancel leaves it unchanged.
''' </summary>
Public Class FormEditModelActionStatement
    Public Property Statement As String = ""
    Private Sub FormEditModelActionStatement_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Title As String = ""
        ' Matching ignores case; any type other than these four leaves the heading empty. An edit
        ' property containing "after" anywhere, such as "AfterSave", selects the After wording,
        ' and anything else selects Before.
        If FormHome.ActActionPage.Type.ToLower = "add" Then
            If FormHome.ActEditProp.ToLower.Contains("after") Then
                Title = "Php Statment to Execute After Adding the Record"
            Else
                Title = "Php Statment to Execute Before Adding the Record"
            End If
        ElseIf FormHome.ActActionPage.Type.ToLower = "edit" Then
            If FormHome.ActEditProp.ToLower.Contains("after") Then
                Title = "Php Statment to Execute After Updating the Record"
            Else
                Title = "Php Statment to Execute Before Updating the Record"
            End If
        ElseIf FormHome.ActActionPage.Type.ToLower = "view" Then
            If FormHome.ActEditProp.ToLower.Contains("after") Then
                Title = "Php Statment to Execute After Viewing the Record"
            Else
                Title = "Php Statment to Execute Before Viewing the Record"
            End If
        ElseIf FormHome.ActActionPage.Type.ToLower = "delete" Then
            If FormHome.ActEditProp.ToLower.Contains("after") Then
                Title = "Php Statment to Execute After Deleting the Record"
            Else
                Title = "Php Statment to Execute Before Deleting the Record"
            End If
        End If

        WebBrowser1.DocumentText = CStr(FormHome.CodeViews("phpsqlstatementmodelaction"))
        Label1.Text = Title

        ' An empty Statement keeps the editor's existing text instead of clearing it.
        If Statement <> "" Then
            sqleditor_fctb.Text = Statement
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Setting DialogResult closes the modal form, so the caller can read Statement once
        ' ShowDialog returns OK.
        Statement = sqleditor_fctb.Text
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
