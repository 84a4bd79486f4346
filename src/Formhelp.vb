''' <summary>
''' Help window that shows a local HTML function description in its embedded browser when loaded,
''' and closes when either of two buttons is clicked.
''' </summary>
Public Class Formhelp
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Formhelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The page path is the directory read from FormHome, then the samplehtml subfolder, then
        ' the file name, joined with system separators.
        WebBrowser1.Navigate(IO.Path.Combine(FormHome.SystemSampleCodesDirectory, "samplehtml", "functiondescription.html"))
    End Sub
End Class
