Imports FastColoredTextBoxNS
Imports AutocompleteMenuNS
Imports Newtonsoft.Json
Imports System.Net
Imports System.IO
Imports System.Collections.ObjectModel
Imports Microsoft.Win32

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the database adapter from SystemConfig.DatabaseType, and every adapter gets the same
    ''' SystemConfig.ConnectionString. POSTGRES, SQLITE and MSSQL each have their own branch, and
    ''' any other value falls through to MySqlDB. A new DBType value therefore uses MySQL until it
    ''' gets a branch here.
    ''' </summary>
    Function GetSelectedDatabase() As iDB

        If SystemConfig.DatabaseType = DBType.POSTGRES Then

            Return New PostgreDB(SystemConfig.ConnectionString)


        ElseIf SystemConfig.DatabaseType = DBType.SQLITE Then

            Return New SqliteDB(SystemConfig.ConnectionString)


        ElseIf SystemConfig.DatabaseType = DBType.MSSQL Then

            Return New MSSqlDB(SystemConfig.ConnectionString)

        Else
            Return New MySqlDB(SystemConfig.ConnectionString)
        End If

    End Function

    ''' <summary>
    ''' Writes a per-user DWORD registry value under HKEY_CURRENT_USER plus BrowserKeyPath, named
    ''' after this process's executable, so the embedded WebBrowser controls pick a rendering mode.
    ''' The number depends on the installed engine's major version and on IgnoreIDocDirective: major
    ''' 11 stores 11000 by default and 11001 when the flag is True, and major 9 stores 9000 or 9999.
    ''' </summary>
    Private Sub CreateBrowserKey(Optional IgnoreIDocDirective As Boolean = False)

        Dim currentuser As String = Registry.CurrentUser.ToString()

        Dim AppName As String = My.Application.Info.AssemblyName & ".exe"
        ' A throwaway WebBrowser is created only to read the major version of the engine installed
        ' on this machine.
        Dim ieVersion As Integer = New WebBrowser().Version.Major
        Dim browserVersion As Integer

        Select Case ieVersion
            Case 11
                If IgnoreIDocDirective Then
                    browserVersion = 11001
                Else
                    browserVersion = 11000
                End If

            Case 10
                If IgnoreIDocDirective Then
                    browserVersion = 10001
                Else
                    browserVersion = 10000
                End If

            Case 9
                If IgnoreIDocDirective Then
                    browserVersion = 9999
                Else
                    browserVersion = 9000
                End If

            Case 8
                If IgnoreIDocDirective Then
                    browserVersion = 8888
                Else
                    browserVersion = 8000
                End If

            ' For major versions outside 8 to 11 nothing is written, and the controls keep their
            ' default mode.
            Case Else
                Return
        End Select

        ' The key path is the root name joined directly to BrowserKeyPath, so BrowserKeyPath must
        ' begin with a separator. The value name is built from the process name, exactly as
        ' RemoveBrowerKey builds it, so the two stay paired.
        Registry.SetValue(Registry.CurrentUser.ToString + BrowserKeyPath, System.Diagnostics.Process.GetCurrentProcess.ProcessName & ".exe", browserVersion, RegistryValueKind.DWord)

    End Sub

    ''' <summary>
    ''' Removes the value that CreateBrowserKey wrote, using the same process-name-based value name;
    ''' the False argument means a missing value raises no error.
    ''' </summary>
    Private Sub RemoveBrowerKey()
        Dim appName As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName & ".exe"
        ' OpenSubKey takes a path relative to CurrentUser, so Substring(1) drops the leading
        ' separator that CreateBrowserKey needs for its absolute path.
        Dim regkey As RegistryKey = Registry.CurrentUser.OpenSubKey(BrowserKeyPath.Substring(1), True)
        regkey.DeleteValue(appName, False)
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button share this handler, so both open the same new-project
    ''' dialog.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles NewProjectToolStripMenuItem.Click, ToolStripButton4.Click
        FormNewProject.ShowDialog()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        FormConfigureRegistrationLogin.ShowDialog()
    End Sub

    ''' <summary>
    ''' Brings every role's permission list in line with the current tables before the permissions
    ''' dialog opens. It adds an entry for each table and action page pair that a role lacks, then
    ''' drops entries whose table or page no longer exists. If login is not configured, it sends the
    ''' user to the login setup instead.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click

        If LoginRegistrationConfig.isConfigured Then

            'add table to the list of available tables in acl permissions...

            For Each tab As DBTable In ActiveTables
                For Each page As ActionPage In tab.ActionPages

                    For Each role As Role In ProjectUsersRoles

                        ' Matching on both PageName and PageAction means repeated runs never
                        ' duplicate entries, and existing entries keep whatever value they already
                        ' hold.
                        If Not role.Permissions.Exists(Function(p) p.PageName = tab.Name AndAlso p.PageAction = page.Name) Then
                            ' Entries added by this sync are created with True as their third
                            ' argument.
                            role.Permissions.Add(New TablePermissions(tab.Name, page.Name, True))
                        End If
                    Next

                Next
            Next

            'remove any deleted table from the permission list...
            For Each role As Role In ProjectUsersRoles

                ' Stale entries are gathered first and removed afterwards, because removing items
                ' from role.Permissions while For Each enumerates it would throw an
                ' InvalidOperationException.
                Dim missingpages As New List(Of TablePermissions)
                For Each p As TablePermissions In role.Permissions
                    ' Entries whose action is "import_data" are always kept, even though no action
                    ' page of that name has to exist.
                    If (Not ActionPageExist(p.PageName, p.PageAction) And p.PageAction <> "import_data") Then
                        missingpages.Add(p)
                    End If
                Next

                For Each p As TablePermissions In missingpages
                    role.Permissions.Remove(p)
                Next


            Next


            FormManagePermissions.ShowDialog()
        Else
            MsgBox("Please configure login before you setup system permission and role access", MsgBoxStyle.Information)
            FormConfigureRegistrationLogin.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' True only when ActiveTables holds a table named tablename and that table has an action page
    ''' named pagename. For example, a permission for a table deleted from the project gives False,
    ''' because the outer Exists check fails before Find runs.
    ''' </summary>
    Function ActionPageExist(ByVal tablename As String, ByVal pagename As String) As Boolean

        If ActiveTables.Exists(Function(d) d.Name = tablename) Then
            Return ActiveTables.Find(Function(t) t.Name = tablename).ActionPages.Exists(Function(p) p.Name = pagename)
        Else
            Return False
        End If

    End Function

    'save the project settings on close if has not been saved
    Private Sub FormHome_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Any exception raised while deciding or saving is swallowed, so the form closes unless
        ' e.Cancel was already set.
        Try

            ' The prompt appears only for a project that has never been saved to a file and has at
            ' least one table. Every other case, including a new project with zero tables, goes to
            ' the silent save at ProjectObjectFilePath.
            If IsProjectSavedFirstTime = False And ActiveTables.Count > 0 Then

                Dim dres As DialogResult = MsgBox("Save Project Before Closing ?", MsgBoxStyle.YesNoCancel, "Save Project")

                If dres = Windows.Forms.DialogResult.Yes Then
                    ' On Yes, closing continues only if the user picks a file and
                    ' SaveProjectObject succeeds. Cancelling the dialog or a failed save keeps the
                    ' form open, and No closes without saving.
                    If DailogSaveProject.ShowDialog = Windows.Forms.DialogResult.OK Then
                        If SaveProjectObject(DailogSaveProject.FileName) = False Then
                            e.Cancel = True
                            Return
                        End If
                    Else
                        e.Cancel = True
                    End If
                ElseIf dres = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                Else
                    'continue closing
                End If

            Else
                SaveProjectObject(ProjectObjectFilePath)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub SetAppComponentRootDir()
        ' The trailing backslash matters because later code builds paths by plain concatenation,
        ' such as AppComponentRootDir & "Bootstrap-4\".
        AppComponentRootDir = Path.Combine(Application.StartupPath, "Components\")
    End Sub

    ''' <summary>
    ''' Startup order matters here. The component folder must exist before SetCodeStructures and
    ''' ResetProjectCodes read from it, and those two set the directory globals that the rest of
    ''' this method uses to find editor pages, templates and themes.
    ''' </summary>
    Private Sub FormHome_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.AppStarting
        ' Both animation name arrays are sorted in place once, at load.
        System.Array.Sort(PageEnterAnimateNames)
        System.Array.Sort(PageLeaveAnimateNames)
        Text = AppTitle

        SetAppComponentRootDir()

        If Not My.Computer.FileSystem.DirectoryExists(AppComponentRootDir) Then
            MsgBox("Missing Required Components. Please make sure that the directory '" & AppComponentRootDir & "' Exist or Readable." & vbCrLf &
                   vbCrLf &
                   "For More Information Visit https://support.example/info/missingcomponents" & vbCrLf &
                   vbCrLf &
                   "Application Cannot Continue",
                    MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Missing Dependencies")
            ' Return after Close stops the rest of Load from running against a missing component
            ' folder.
            [Close]()
            Return
        End If

        SetCodeStructures()
        ResetProjectCodes()

        Dim licensedirpath As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "licence")
        ' The licence path must be set before CheckAppActivated, which reads that file.
        AppLicencePath = Path.Combine(licensedirpath, ProjectLicenseKeyName & ".bin")

        If Not My.Computer.FileSystem.DirectoryExists(licensedirpath) Then
            My.Computer.FileSystem.CreateDirectory(licensedirpath)
        End If

        CheckAppActivated()

        ' CloseApp is checked right after the activation check, and when it is set the method
        ' exits before any further setup.
        If CloseApp Then
            Application.Exit()
            Return
        End If

        ' Called with the default False, so the lower value for each engine version is written.
        CreateBrowserKey()


        Dim mydoc As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, AppName & " Projects")

        ' If the documents folder cannot be created, the error is ignored and the dialogs below
        ' still point to that path.
        Try
            If Not My.Computer.FileSystem.DirectoryExists(mydoc) Then
                My.Computer.FileSystem.CreateDirectory(mydoc)
            End If
        Catch ex As Exception
        End Try


        ' Turns off, process-wide, the runtime check that would otherwise throw when a control is
        ' touched from a thread other than the one that created it.
        Control.CheckForIllegalCrossThreadCalls = False

        Dim fltr As String = "Project File | *." & ProjectFileExtention

        DailogSaveProject.Filter = fltr
        DailogSaveProject.FilterIndex = 1
        DailogSaveProject.InitialDirectory = mydoc

        DailogOpenProject.Filter = fltr
        DailogOpenProject.FilterIndex = 1
        DailogOpenProject.InitialDirectory = mydoc


        ' SystemConfig is replaced here, before its CSS, JS, menu and template fields are filled
        ' further down.
        SystemConfig = New SystemConfigurationSettings

        SetProjectLanguageStructure()
        SetClientEventsStructure()
        SetServerEventsStructure()

        SetDefaultLanguagePhrases()

        Dim appSettingHolder As SystemDefaultSettings

        ' The settings file name carries a fixed suffix, so a file saved under any other name is
        ' not picked up, and fresh defaults are written instead.
        AppSettingPath = Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData,
                                      AppName.Replace(" ", "") & "DefaultSettings-2.7.1.bin")

        If File.Exists(AppSettingPath) Then

            Using ss As FileStream = New FileStream(AppSettingPath, FileMode.Open)

                ' ProjectFileBinder is set as the Binder, so it takes part in resolving the types
                ' read from the settings file.
                Dim formatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter() With {.Binder = New ProjectFileBinder}
                appSettingHolder = CType(formatter.Deserialize(ss), SystemDefaultSettings)
                AppSettings = appSettingHolder
                ss.Close()

            End Using

        Else
            ' On first run, defaults are created and written at once, so the next start takes the
            ' read branch above.
            AppSettings = New SystemDefaultSettings

            SaveAppSettings()
        End If

        ' CodeSys must already be loaded (SetCodeStructures calls SetProjectCodeSysStructure)
        ' before these default CSS and JS snippets are read from it.
        SystemConfig.UserCssHelperCode = CodeSys.Item("defaultpagecss")
        SystemConfig.UserJsHelperCode = CodeSys.Item("defaultpagejs")

        ' The menu style and the app theme both read AppSettings, so they come after AppSettings
        ' is loaded or created.
        SystemConfig.SelectedMenuStyle.SetMenu(AppSettings.MenuStyle)

        SetAppTheme()

        ' Handles a project path passed as the first command-line argument. Only the path is
        ' lowercased before the EndsWith test, so ProjectFileExtention must be lowercase for a
        ' match.
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim filepath As String = My.Application.CommandLineArgs(0)
            If filepath.ToLower.EndsWith(ProjectFileExtention) Then
                OpenProjectObject(filepath)
            End If
        End If

        ' ObjectForScripting exposes the public members of these forms to script running in the
        ' browser pages.
        FormPickIcon.WebBrowser1.ObjectForScripting = FormPickIcon
        PageViewEditorBrowser.ObjectForScripting = Me


        WinCodeEditor = New FormCodeEditor

        Dim htmlpath As String = Path.Combine(SystemSampleCodesDirectory, "samplehtml", "ace-editor", "editor.html")

        ' Both browsers load the same editor page. Navigation finishes asynchronously, which is
        ' why SetPageViewCode and GetPageViewCode check Document for Nothing.
        WinCodeEditor.WebBrowser1.Navigate(htmlpath)
        PageViewEditorBrowser.Navigate(htmlpath)


        For Each theme As String In EditorThemes
            ThemeToolStripMenuItem.DropDownItems.Add(theme)
        Next


        ' Each subfolder of "templates" is a template set, and every file in its "themes"
        ' subfolder becomes a theme. A file named dark under bootswatches, for example, is listed
        ' as "bootswatches - dark".
        Dim AllDirs As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetDirectories(SystemTemplateDirectory & "templates")

        'get and list all available project screen theme
        FormProjectTheme.ComboBoxThemeSelect.Items.Clear()
        AppThemeList.Clear()

        For Each dir As String In AllDirs

            ' FileInfo is built on a directory path here only to read Name, the last path segment.
            Dim diri As New FileInfo(dir)

            Dim pathf As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(dir & "\themes")

            For Each pt As String In pathf
                Dim tinfo As New FileInfo(pt)

                Dim ctinfo As New TemplateDirInfo(dir, tinfo.FullName)
                ' Each theme file adds one entry to FormProjectTheme.ThemeList, one to the combo
                ' box and one to AppThemeList, in the same order.
                FormProjectTheme.ThemeList.Add(ctinfo)
                FormProjectTheme.ComboBoxThemeSelect.Items.Add(diri.Name & " - " & tinfo.Name)
                AppThemeList.Add(tinfo.Name)

            Next

        Next

        FormProjectTheme.WebBrowser1.Navigate(SystemSampleCodesDirectory & "samplehtml\listpage.html")

        Dim mys = My.Settings.PromptNewUpdate
        ' Deleting this file tests write access to the framework folder. If it exists and cannot
        ' be deleted, the user is told to run as administrator and the application exits.
        Dim fname As String = SystemFrameworkDirectory & "helpers\new 1.cs"

        If System.IO.File.Exists(System.IO.Path.Combine(fname)) Then
            Try
                My.Computer.FileSystem.DeleteFile(fname)
            Catch ex As Exception
                MsgBox("Unable To Save/Setup EvvaNex Required Components. Please Run EvvaNex as 'Administrator' For The First Time", MsgBoxStyle.Exclamation, "Unable to setup required components")
                Application.Exit()
            End Try
        End If

        ' Restores the cursor set at the start of Load; the early returns above skip this line.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The app theme always comes from the "bootswatches" template set, using the theme file named
    ''' by AppSettings.DefaultAppTheme.
    ''' </summary>
    Public Sub SetAppTheme()
        Dim dir As String = SystemTemplateDirectory & "templates\bootswatches"
        SystemConfig.TemplateInfo = New TemplateDirInfo(dir, dir & "\themes\" & AppSettings.DefaultAppTheme)
    End Sub

    ''' <summary>
    ''' Overwrites the settings file, since FileMode.Create truncates it, with a binary
    ''' serialization of AppSettings. Errors are shown to the user and not rethrown.
    ''' </summary>
    Public Sub SaveAppSettings()

        Try
            ' Open a file and serialize the object into it in binary format.
            Dim st As System.IO.Stream = New System.IO.FileStream(AppSettingPath,
                                       System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)

            Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            formatter.Serialize(st, AppSettings)
            st.Close()
        Catch ex As Exception
            MsgBox("Error Saving Application Settings. Error Message: " & ex.Message)
        End Try

    End Sub

    Public Sub SetTheme(Optional theme As String = "monokai")
        ' Calls the setTheme function of the loaded editor page; with no argument the theme is
        ' "monokai".
        PageViewEditorBrowser.Document.InvokeScript("setTheme", New String() {theme})
    End Sub
    Public Sub SetLanguage(Optional lang As String = "php")

    End Sub

    Private Sub ThemeToolStripMenuItem_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ThemeToolStripMenuItem.DropDownItemClicked
        Dim theme As String = e.ClickedItem.Text
        ' The chosen theme is stored in user settings before it is applied, so it persists across
        ' sessions.
        My.Settings.SelectedEditorTheme = theme
        SetTheme(My.Settings.SelectedEditorTheme)
    End Sub

    Public Sub SetPageViewCode(EditorCode As String)
        ' With the null-conditional call, nothing happens when the editor page has no document
        ' yet.
        PageViewEditorBrowser.Document?.InvokeScript("setText", New String() {EditorCode})
    End Sub

    ''' <summary>
    ''' The code in the page editor. Where the editor page has no document (the WebBrowser does not render under
    ''' Mono), the active page's stored code is given back unchanged.
    ''' </summary>
    Public Function GetPageViewCode() As String
        If PageViewEditorBrowser.Document Is Nothing Then Return ActActionPage.CustomViewCode
        Return PageViewEditorBrowser.Document.InvokeScript("getText")
    End Function

    ''' <summary>
    ''' Reads the licence file and decrypts it with AES_Decrypt and EmmanKey. Only the exact text
    ''' "Active" skips the trial check, while a missing file leaves "inactive" and sends control to
    ''' CheckTrialPeriod.
    ''' </summary>
    Private Sub CheckAppActivated()
        Try
            Dim licenceActive As String = "inactive"
            If My.Computer.FileSystem.FileExists(AppLicencePath) Then
                licenceActive = My.Computer.FileSystem.ReadAllText(AppLicencePath)
                licenceActive = AppFunc.AES_Decrypt(licenceActive, EmmanKey)
            End If

            If licenceActive <> "Active" Then
                CheckTrialPeriod()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' The value at HKEY_CURRENT_USER\ProjectKeyName holds the encrypted time of first run. If
    ''' TrialMaxPeriod were 30 and first run was 12 days ago, TrialDaysRem would be 18. Any negative
    ''' result is clamped to 0.
    ''' </summary>
    Private Sub CheckTrialPeriod()
        Try

            Dim regVal As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & ProjectKeyName, ProjectKeyName, Nothing)

            If Not regVal Is Nothing Then

                Dim fd As DateTime = DateTime.Parse(AppFunc.AES_Decrypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & ProjectKeyName, ProjectKeyName, Nothing), EmmanKey))
                ' The creation time of the startup folder serves as a reference: a clock set
                ' earlier than it zeroes the remaining days.
                Dim cd As DateTime = System.IO.Directory.GetCreationTime(Application.StartupPath)

                If Date.Compare(Date.Now, cd) >= 0 Then

                    Dim k As TimeSpan = (Date.Now - fd)
                    TrialDaysRem = TrialMaxPeriod - k.Days

                    If TrialDaysRem <= 0 Then
                        TrialDaysRem = 0
                    End If

                    ' FormTrialExpired is shown in every branch, after TrialDaysRem is set in the
                    ' two branches that compute it.
                    FormTrialExpired.ShowDialog()
                Else

                    TrialDaysRem = 0

                    MsgBox("System Clock Information has been changed. Please Contact Our Support " & EvvaNexSiteAddr, MsgBoxStyle.Exclamation, AppName & " trial software cannot continue")
                    FormTrialExpired.ShowDialog()

                End If

            Else
                ' The timestamp is written with the current culture's format and later read back
                ' by DateTime.Parse under the current culture, so the two must agree for the parse
                ' to succeed.
                Dim fd As String = AppFunc.AES_Encrypt(Date.Now.ToString, EmmanKey)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & ProjectKeyName, ProjectKeyName, fd)
                FormTrialExpired.ShowDialog()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & "Something went wrong. Please Visit " & EvvaNexSiteAddr & " for more info", MsgBoxStyle.Critical, "Trial Software Failed to Start")
        End Try
    End Sub

    Private Sub CheckAppUpdate()

        Try
            ' The request URL carries the app version and the value from AppFunc.GetComputerID.
            Dim uri As New Uri(EvvaNexSiteAddr & "info/checkappupdate/" & AppVersion & "/phpradclassic/" & AppFunc.GetComputerID())
            ' The handler is attached just before the async request and detached inside it, so
            ' each request has one completion handler.
            AddHandler wc.DownloadStringCompleted, AddressOf DownloadAppUpdateCompletedHander
            wc.DownloadStringAsync(uri)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub DownloadAppUpdateCompletedHander(sender As Object, ByVal e As DownloadStringCompletedEventArgs)
        Try
            ' Cancelled or failed downloads are ignored silently. A non-empty response is shown as
            ' the update message, and Yes opens the download page.
            If (Not e.Cancelled AndAlso e.Error Is Nothing) Then

                Dim result As String = e.Result
                If result <> "" Then
                    Dim res As MsgBoxResult = MsgBox(result, MsgBoxStyle.YesNo, String.Format("{0} new update available", AppName))
                    If res = MsgBoxResult.Yes Then
                        Process.Start(EvvaNexSiteAddr & "info/download")
                    End If
                End If

            End If
            ' Detaching here keeps the next CheckAppUpdate from running this handler twice.
            RemoveHandler wc.DownloadStringCompleted, AddressOf DownloadAppUpdateCompletedHander
        Catch ex As Exception

        End Try
    End Sub

    'set the templating structures for the project
    Private Sub SetCodeStructures()
        Try

            ' All these directory globals derive from AppComponentRootDir, so
            ' SetAppComponentRootDir must run first. They are set before the three
            ' SetProject*Structure calls that follow.
            SystemSampleCodesDirectory = System.IO.Path.Combine(AppComponentRootDir, "syscodes\")
            SystemComponentDirectory = AppComponentRootDir & "Bootstrap-4\"
            SystemFrameworkDirectory = System.IO.Path.Combine(SystemComponentDirectory, "systemframework\")
            SystemFramework_libDirectory = System.IO.Path.Combine(SystemComponentDirectory, "systemframework_libs\")
            SystemTemplateDirectory = System.IO.Path.Combine(SystemComponentDirectory, "systemtemplates\")
            SetProjectViewStructure("material")
            SetProjectActionStructure("pageactionsdetails")
            SetProjectCodeSysStructure("syscodes")

            QuickControleOptionDatasourc.Clear()

            ' Each file in "optionlist" becomes one entry with ".json" removed and the name
            ' proper-cased; "countries.json", for example, becomes "Countries".
            For Each fpath As String In My.Computer.FileSystem.GetFiles(SystemSampleCodesDirectory & "optionlist").ToList
                Dim finfo As New System.IO.FileInfo(fpath)
                QuickControleOptionDatasourc.Add(StrConv(finfo.Name.Replace(".json", ""), vbProperCase))
            Next

        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Sub

    Private Sub ResetProjectCodes()
        Try

            ' Any failure here is logged and skips every read after it, leaving those globals at
            ' their earlier values.
            Dim laystringlist As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(SystemFrameworkDirectory & LayoutDir)

            ProjectLayoutCodes.Clear()

            'load layout template...
            For Each layoutpath As String In laystringlist

                Dim fInfoHelper As System.IO.FileInfo = New System.IO.FileInfo(layoutpath)

                ' Only files whose names contain "layout", case-insensitively, are loaded as
                ' layout templates.
                If fInfoHelper.Name.ToLower.Contains("layout") Then
                    ProjectLayoutCodes.Add(New ProjectLayoutCode(fInfoHelper.Name, My.Computer.FileSystem.ReadAllText(layoutpath)))
                End If

            Next

            MenuStylesList.Clear()
            FormDesignList.Clear()

            ' Each subfolder name under "menustyles" is listed as a menu style, and the same is
            ' done below for "loginformdesign".
            For Each menudirpath As String In My.Computer.FileSystem.GetDirectories(System.IO.Path.Combine(SystemTemplateDirectory, "menustyles\")).ToList

                Dim fmenudirHelper As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(menudirpath)

                MenuStylesList.Add(fmenudirHelper.Name)
            Next


            'get form design...
            For Each menudirpath As String In My.Computer.FileSystem.GetDirectories(System.IO.Path.Combine(SystemTemplateDirectory, "loginformdesign\")).ToList

                Dim fmenudirHelper As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(menudirpath)

                FormDesignList.Add(fmenudirHelper.Name)
            Next

            CustomJsHelperCode = My.Computer.FileSystem.ReadAllText(System.IO.Path.Combine(SystemFrameworkDirectory & JsDir, PluginsInitName))
            CustomJsJqueryCode = My.Computer.FileSystem.ReadAllText(System.IO.Path.Combine(SystemFrameworkDirectory & JsDir, PageScriptName))
            CustomCssHelperCode = My.Computer.FileSystem.ReadAllText(System.IO.Path.Combine(SystemFrameworkDirectory & CssDir, "custom-style.css"))


            ' These paths are built by plain concatenation, so HelperDir, ViewPagesDir, LibsDir
            ' and ControllerDir must end with a separator.
            HtmlHelperCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & HelperDir & "Html.php")

            AppHeaderCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & ViewPagesDir & "appheader.php")
            AppFooterCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & ViewPagesDir & "appfooter.php")

            PaginationHelperCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & LibsDir & "Pagination.php")
            MenuHelperCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & HelperDir & "Menu.php")

            ResourceAccessLevelCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & LibsDir & "ACL.php")


            ProjectConfigCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & "config.php")

            ProjectSystemControllerCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & "system/BaseController.php")

            ProjectSystemSecureControllerCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & "system/SecureController.php")

            MasterDetailControllerCode = My.Computer.FileSystem.ReadAllText(SystemFrameworkDirectory & ControllerDir & "/MasterdetailController.php")

        Catch ex As Exception
            Writelog("ReloadProjectCodes : " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after a project loads. For SQLite it passes True for DatabaseFile and False for the
    ''' server, name, user, password and port properties, and for other databases it does the
    ''' reverse.
    ''' </summary>
    Private Sub ActionsAfterProjectloads()
        SetDesignerComponents()
        SetProjectIconStructure()

        If SystemConfig.DatabaseType = DBType.SQLITE Then
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseFile", True)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseName", False)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseServer", False)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseUserName", False)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseUserPassword", False)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabasePort", False)
        Else
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseFile", False)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseName", True)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseServer", True)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseUserName", True)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabaseUserPassword", True)
            Me.SetBrowsableProperty(Of SystemConfigurationSettings)("DatabasePort", True)
        End If

        ' Writes a header line to the log, with False as its second argument.
        Writelog("<!--- Project Publish Infomation: Any Error Msg During Project publishing  Will Be Logged Here --- >", False)


    End Sub

End Class
