''' <summary>
''' Publish dialog: the project's existing generated files (SystemConfig.PublishProjectFilesList,
''' filled by LoadPublishFiles) with their Publish ticks, the overwrite option for the framework
''' files, and the button that starts FormHome.StartProjectPublish.
''' </summary>
Public Class FormProjectPublish
    ''' <summary>
    ''' Publish flags as they were on opening, put back on Cancel.
    ''' </summary>
    Dim SavedFlags As New List(Of Boolean)

    Private Sub FormProjectPublish_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FormHome.SystemConfig.PublishProjectFilesList Is Nothing Then
            FormHome.SystemConfig.PublishProjectFilesList = New List(Of ProjectFilePublish)
        End If
        SavedFlags = FormHome.SystemConfig.PublishProjectFilesList.Select(Function(d) d.Publish).ToList
        DataGridViewFiles.AutoGenerateColumns = False
        DataGridViewFiles.DataSource = New BindingSource(FormHome.SystemConfig.PublishProjectFilesList, Nothing)
        CheckBoxOverwriteAll.Checked = FormHome.OverWriteAllFilesOnPublish
    End Sub

    Private Sub ButtonPublish_Click(sender As Object, e As EventArgs) Handles ButtonPublish.Click
        DataGridViewFiles.EndEdit()
        FormHome.OverWriteAllFilesOnPublish = CheckBoxOverwriteAll.Checked
        DialogResult = DialogResult.OK
        FormHome.StartProjectPublish()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DataGridViewFiles.CancelEdit()
        Dim files = FormHome.SystemConfig.PublishProjectFilesList
        For i = 0 To Math.Min(files.Count, SavedFlags.Count) - 1
            files(i).Publish = SavedFlags(i)
        Next
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub DataGridViewFiles_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridViewFiles.CurrentCellDirtyStateChanged
        ' A tick is written to the file entry at once rather than when the cell is left.
        If DataGridViewFiles.IsCurrentCellDirty Then DataGridViewFiles.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
    Private Sub DataGridViewFiles_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewFiles.CellContentClick
        ClickCheckBox(sender, e)
    End Sub
End Class
