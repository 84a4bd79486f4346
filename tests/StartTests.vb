Imports Microsoft.Win32

Public Class StartTests

    <Fact>
    Public Sub FirstStartShowsTrialNoticeThenMainWindow()
        Dim home = StartHome(freshTrial:=True)

        Assert.False(FormHome.CloseApp)
        Assert.NotNull(Registry.GetValue("HKEY_CURRENT_USER\" & FormHome.ProjectKeyName, FormHome.ProjectKeyName, Nothing))
        Assert.True(home.IsHandleCreated)
        Assert.True(home.MenuStrip1.Items.Count > 0)
        Assert.True(home.DatabaseTreeView.Nodes.Count > 0)
        Assert.True(home.TabControlWholePage.TabPages.Count > 0)
        Assert.Contains("pulse-blue.css", home.AppThemeList)
    End Sub

End Class
