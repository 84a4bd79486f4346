Public Class FormExportSettings
    ''' <summary>
    ''' Must be assigned before the form loads, since Load adds to its HiddenFields and shows it in
    ''' the grid.
    ''' </summary>
    Public Settings As ExportSetting
    Private Sub FormExportSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FormHome.ActActionPage IsNot Nothing Then
            ' ToLower makes the type match case-insensitive; any other type leaves HiddenFields
            ' unchanged.
            If FormHome.ActActionPage.Type.ToLower = "list" Then
                For Each q As ActionListField In FormHome.ActActionPage.ListFields
                    ' Only names not yet listed are added with False, so existing entries keep
                    ' their values and reopening adds no duplicates.
                    If Not Settings.HiddenFields.Exists(Function(d) d.Field = q.FieldName) Then
                        Settings.HiddenFields.Add(New ExportHiddenField(q.FieldName, False))
                    End If

                Next
            ElseIf FormHome.ActActionPage.Type.ToLower = "view" Then
                For Each q As ActionViewField In FormHome.ActActionPage.ViewFields
                    If Not Settings.HiddenFields.Exists(Function(d) d.Field = q.FieldName) Then
                        Settings.HiddenFields.Add(New ExportHiddenField(q.FieldName, False))
                    End If
                Next
            End If
        End If
        ' Bound after the additions so the grid shows the full list.
        PropertyGrid1.SelectedObject = Settings
    End Sub
End Class
