Imports System.IO
Imports System.IO.Compression

''' <summary>
''' Exports the saved project into one zip file: the project file at the root and the project
''' folder (when it exists) under its own folder name. On another machine the project file is
''' opened and FormImportProject asks where the project folder now lives.
''' </summary>
Public Class FormExportProject

    Private Sub FormExportProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelProjectFile.Text = "Project File: " & FormHome.ProjectObjectFilePath
        LabelProjectDir.Text = "Project Folder: " & FormHome.ProjectDir
        TextBoxExportPath.Text = Path.ChangeExtension(FormHome.ProjectObjectFilePath, ".zip")
    End Sub

    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        FormHome.SaveFileDialog1.Filter = "Zip File | *.zip"
        FormHome.SaveFileDialog1.FileName = Path.GetFileName(TextBoxExportPath.Text)
        If FormHome.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBoxExportPath.Text = FormHome.SaveFileDialog1.FileName
        End If
    End Sub

    Private Sub ButtonExport_Click(sender As Object, e As EventArgs) Handles ButtonExport.Click
        Dim zipPath As String = TextBoxExportPath.Text.Trim()
        If zipPath = "" Then
            MsgBox("Please Enter Export File Name", MsgBoxStyle.Information, "Missing Export File")
            TextBoxExportPath.Focus()
            Exit Sub
        End If
        If Not zipPath.ToLower.EndsWith(".zip") Then zipPath &= ".zip"
        If File.Exists(zipPath) Then
            If MsgBox($"'{zipPath}' Already exist. Would you like to overwrite it?", MsgBoxStyle.YesNo, "File already exist") <> MsgBoxResult.Yes Then Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            If File.Exists(zipPath) Then File.Delete(zipPath)
            Using zip As ZipArchive = ZipFile.Open(zipPath, ZipArchiveMode.Create)
                zip.CreateEntryFromFile(FormHome.ProjectObjectFilePath, Path.GetFileName(FormHome.ProjectObjectFilePath))

                Dim sep As Char = Path.DirectorySeparatorChar
                Dim dir As String = FormHome.ProjectDir.Replace("\"c, sep).TrimEnd(sep, "/"c)
                If dir <> "" AndAlso Directory.Exists(dir) Then
                    Dim root As String = Path.GetFileName(dir)
                    For Each f As String In Directory.GetFiles(dir, "*", SearchOption.AllDirectories)
                        ' The export file itself may lie inside the project folder.
                        If Path.GetFullPath(f) = Path.GetFullPath(zipPath) Then Continue For
                        zip.CreateEntryFromFile(f, root & "/" & f.Substring(dir.Length).TrimStart(sep).Replace(sep, "/"c))
                    Next
                End If
            End Using
            Me.Cursor = Cursors.Default
            MsgBox("Project Exported To: " & zipPath, MsgBoxStyle.Information, "Export Project")
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error Message:" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Error Exporting Project")
        End Try
    End Sub
End Class
