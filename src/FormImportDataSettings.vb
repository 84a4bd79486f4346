''' <summary>
''' Shows the ImportCSVDataSettings object, assigned before the form loads, in a property grid for
''' editing.
''' </summary>
Public Class FormImportDataSettings
    Public ImportDataSetting As ImportCSVDataSettings
    Private Sub FormImportDataSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PropertyGrid1.SelectedObject = ImportDataSetting
    End Sub
End Class
