''' <summary>
''' Edits, in place, the report settings (ExportSetting) of every list and view page of the project
''' in one place; FormExportSettings does the same for the active page only.
''' </summary>
Public Class FormReportDesign
    Private Pages As New List(Of ActionPage)

    Private Sub FormReportDesign_Load(sender As Object, e As EventArgs) Handles Me.Load
        Pages.Clear()
        ListBoxPages.Items.Clear()
        PropertyGridReport.SelectedObject = Nothing
        For Each t As DBTable In FormHome.ActiveTables
            For Each p As ActionPage In t.ActionPages
                If p.Type.ToLower = "list" Or p.Type.ToLower = "view" Then
                    Pages.Add(p)
                    ListBoxPages.Items.Add(t.Name & "/" & p.Name)
                End If
            Next
        Next
    End Sub

    Private Sub ListBoxPages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxPages.SelectedIndexChanged
        If ListBoxPages.SelectedIndex < 0 Then Return
        Dim p As ActionPage = Pages(ListBoxPages.SelectedIndex)
        Dim settings As ExportSetting
        ' Every field of the page gets an entry in the hidden-field list, as FormExportSettings does.
        If p.Type.ToLower = "list" Then
            settings = p.ListPageProperty.ExportSetting
            For Each q As ActionListField In p.ListFields
                If Not settings.HiddenFields.Exists(Function(d) d.Field = q.FieldName) Then settings.HiddenFields.Add(New ExportHiddenField(q.FieldName, False))
            Next
        Else
            settings = p.ViewPageProperty.ExportSetting
            For Each q As ActionViewField In p.ViewFields
                If Not settings.HiddenFields.Exists(Function(d) d.Field = q.FieldName) Then settings.HiddenFields.Add(New ExportHiddenField(q.FieldName, False))
            Next
        End If
        PropertyGridReport.SelectedObject = settings
    End Sub
End Class
