''' <summary>
''' Modeless notice shown after a full publish: the project folder can be opened from here.
''' </summary>
Public Class FormPublishCompleted

    Private Sub FormPublishCompleted_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelPath.Text = "The project has been published to:" & vbCrLf & FormHome.ProjectDir
    End Sub

    Private Sub ButtonOpenFolder_Click(sender As Object, e As EventArgs) Handles ButtonOpenFolder.Click
        Try
            Process.Start(FormHome.ProjectDir)
        Catch ex As Exception
            MsgBox("Error Opening Folder: " & ex.Message)
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
