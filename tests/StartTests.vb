Imports Microsoft.Win32

<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub FirstStartShowsTrialNoticeThenMainWindow()
        ' The program was started by the collection fixture with no trial recorded yet.
        Dim home = StartHome()

        ' The trial value is checked only for existence under the project key in the current
        ' user's registry, not for its content.
        Assert.True(TrialNoticeShown)
        Assert.False(FormHome.CloseApp)
        Assert.NotNull(Registry.GetValue("HKEY_CURRENT_USER\" & FormHome.ProjectKeyName, FormHome.ProjectKeyName, Nothing))
        Assert.True(home.IsHandleCreated)
        Assert.True(home.MenuStrip1.Items.Count > 0)
        Assert.True(home.DatabaseTreeView.Nodes.Count > 0)
        Assert.True(home.TabControlWholePage.TabPages.Count > 0)
        Assert.Contains("pulse-blue.css", home.AppThemeList)
    End Sub

    <Fact>
    Public Sub ExpiredTrialEndsTheProgram()
        Dim home = StartHome()
        Dim key = "HKEY_CURRENT_USER\" & FormHome.ProjectKeyName
        Dim recorded = Registry.GetValue(key, FormHome.ProjectKeyName, Nothing)
        ' Records a trial start 40 days back, encrypted as the program stores it, which the
        ' assertions expect to leave zero days.
        Registry.SetValue(key, FormHome.ProjectKeyName, AppFunc.AES_Encrypt(Date.Now.AddDays(-40).ToString, FormHome.EmmanKey))
        Dim canContinue = True
        ' Notes whether the expired form offers to continue, then closes it so the check call can
        ' return.
        OnShown(Of FormTrialExpired)(Sub(f)
                                         canContinue = f.ButtonContinue.Visible
                                         f.Close()
                                     End Sub)
        Try
            ' CheckAppActivated is private, so it is called by reflection.
            GetType(FormHome).GetMethod("CheckAppActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(home, Nothing)
            Assert.Equal(0, FormHome.TrialDaysRem)
            Assert.False(canContinue)
            Assert.True(FormHome.CloseApp)
        Finally
            Registry.SetValue(key, FormHome.ProjectKeyName, recorded)
            FormHome.CloseApp = False
            FormHome.TrialDaysRem = FormHome.TrialMaxPeriod
        End Try
    End Sub

End Class
