Imports Microsoft.Win32

<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub FirstStartShowsTrialNoticeThenMainWindow()
        ' The program was started by the collection fixture with no trial recorded yet.
        Dim home = StartHome()

        Assert.True(TrialNoticeShown)
        Assert.False(FormHome.CloseApp)
        Assert.NotNull(Registry.GetValue("HKEY_CURRENT_USER\" & FormHome.ProjectKeyName, FormHome.ProjectKeyName, Nothing))
        Assert.True(home.IsHandleCreated)
        Assert.True(home.MenuStrip1.Items.Count > 0)
        Assert.True(home.DatabaseTreeView.Nodes.Count > 0)
        Assert.True(home.TabControlWholePage.TabPages.Count > 0)
        Assert.Contains("pulse-blue.css", home.AppThemeList)
    End Sub

End Class
