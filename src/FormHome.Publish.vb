' Builds a PHP web project from the form's in-memory code templates and writes it to ProjectDir,
' running on a background worker. StartProjectPublish resets and regenerates the code, chooses a
' full publish or a preview run, and starts BackgroundWorkerPublish, whose DoWork calls
' PublishProject. PublishProject fills placeholders in the header, footer, helpers, config,
' controllers, language file, script and style bundles and layouts, writes each file, and reports
' progress along the way. Form fields such as PreviewProject, ReloadPreviewWeb, IsProjectPublished
' and CmdProcess carry state between these steps. At the end it may start PHP's built-in server
' through RunCMD and moves the preview to the window's thread; RunWorkerCompleted then reports the
' result and writes out PublishLogs.
Imports System.IO
Imports System.Runtime.InteropServices
Imports AutocompleteMenuNS
Imports FastColoredTextBoxNS
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json

Partial Public Class FormHome
    Inherits Form


#Region "FORM Publish"

    ''' <summary>
    ''' Runs on the worker thread. Each text goes through the same order: specific placeholders are
    ''' filled first, and regReplacePseudoCode then blanks whatever placeholders are left, so any
    ''' fill has to happen before that pass. Copy and bundle steps catch their errors and log them.
    ''' An exception from any other step leaves PublishProject, skips every remaining file, and
    ''' reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Sub PublishProject()
        ' Cleared at the start so that the completion handler writes out only this run's messages.
        PublishLogs = ""
        SetPublishProjectProgree(10)
        ' Preview runs skip the framework copy. StartProjectPublish sets PreviewProject only when
        ' the project is already published and its folder exists.
        If Not PreviewProject Then
            Try
                CopyDirectory(SystemFrameworkDirectory, ProjectDir, OverWriteAllFilesOnPublish)
                SetPublishProjectProgree(20 + 8)
            Catch ex As Exception
                ' Only the stack trace is logged, and publishing goes on without the framework
                ' files.
                SetPublishLog(ex.StackTrace)
            End Try
        End If
        SetPublishProjectProgree(10 + 10)

        SaveAllViewCode()
        SetPublishProjectProgree(40 + 8)

        SaveAllControllerCode()
        SetPublishProjectProgree(50 + 10)

        'project access level
        SetProjectAccessLevel()
        SetPublishProjectProgree(50 + 12)

        'project menu
        SetProjectMenu()
        SetPublishProjectProgree(50 + 15)


        SetPublishProjectProgree(70)

        ' With multi-language off, this placeholder is not filled here, and the blanking pass on
        ' the footer below removes it.
        If CBool(SystemConfig.EnableMultiLanguage) Then
            AppFooterCode = ReplacePseudoCode(AppFooterCode, "applanguagechange", CodeViews("applanguagechange"), False, False)
        End If

        ' Header, footer and the Html helper each get the blanking, icon and language passes in
        ' that order. Only the header is also re-indented as XML.
        AppHeaderCode = (regReplacePseudoCode.Replace(AppHeaderCode, ""))
        AppHeaderCode = ReplacePagePseudoIcons(AppHeaderCode)
        AppHeaderCode = ReplacePagePseudoHTMLLanguage(AppHeaderCode, True, True)

        AppHeaderCode = IndentXML(AppHeaderCode)
        ReplaceCodeMultiLines(AppHeaderCode)


        AppFooterCode = (regReplacePseudoCode.Replace(AppFooterCode, ""))
        AppFooterCode = ReplacePagePseudoIcons(AppFooterCode)
        AppFooterCode = ReplacePagePseudoHTMLLanguage(AppFooterCode, True, True)

        HtmlHelperCode = regReplacePseudoCode.Replace(HtmlHelperCode, "")
        HtmlHelperCode = ReplacePagePseudoIcons(HtmlHelperCode)
        HtmlHelperCode = ReplacePagePseudoHTMLLanguage(HtmlHelperCode, True, True)

        ' The pagination helper gets no blanking pass. The ACL code below gets only the language
        ' pass, with a different first flag.
        PaginationHelperCode = ReplacePagePseudoIcons(PaginationHelperCode)
        PaginationHelperCode = ReplacePagePseudoHTMLLanguage(PaginationHelperCode, True, True)

        ResourceAccessLevelCode = ReplacePagePseudoHTMLLanguage(ResourceAccessLevelCode, False, True)

        ' Paths are built by plain concatenation, so ProjectDir and the directory fields must
        ' already end with a separator.
        WriteProjectFile(ProjectDir & HelperDir & "Html.php", HtmlHelperCode)
        WriteProjectFile(ProjectDir & ViewPagesDir & "appheader.php", AppHeaderCode)
        WriteProjectFile(ProjectDir & ViewPagesDir & "appfooter.php", AppFooterCode)
        ' The menu helper gets only the icon pass, for the icons picked for menu items.
        MenuHelperCode = ReplacePagePseudoIcons(MenuHelperCode)
        WriteProjectFile(ProjectDir & HelperDir & "Menu.php", MenuHelperCode)
        WriteProjectFile(ProjectDir & LibsDir & "Pagination.php", PaginationHelperCode)
        SetPublishProjectProgree(75)


        SetProjectConfig()
        SetPublishProjectProgree(85)

        ' ProjectConfigCode is written only after SetProjectConfig has run.
        WriteProjectFile(ProjectDir & "config.php", ProjectConfigCode)

        SetProjectSystemController()
        WriteProjectFile(ProjectDir & "system/BaseController.php", ProjectSystemControllerCode)
        WriteProjectFile(ProjectDir & "system/SecureController.php", ProjectSystemSecureControllerCode)

        SetPublishProjectProgree(90)
        WriteProjectFile(ProjectDir & LibsDir & "ACL.php", ResourceAccessLevelCode)
        SetPublishProjectProgree(95)

        If CBool(SystemConfig.EnableMultiLanguage) Then
            ' Each phrase becomes one ini line, key = "value", followed by a blank line, with
            ' entries sorted by label.
            Dim phrases As String = ""
            ' With login configured, PWORD_ keys are kept and the prefix is removed, so a label
            ' PWORD_Email with value Email gives Email = "Email". Without login, PWORD_ keys are
            ' left out.
            If LoginRegistrationConfig.isConfigured Then
                For Each picobj As LabelValue In AllLangKeys.OrderBy(Function(d) d.Label).ToList
                    If picobj.Label <> "" Then
                        phrases = phrases & picobj.Label.Replace("PWORD_", "") & " = " & Chr(34) & picobj.Value & Chr(34) & ControlChars.NewLine & ControlChars.NewLine
                    End If
                Next
            Else
                For Each picobj As LabelValue In AllLangKeys.OrderBy(Function(d) d.Label).Where(Function(f) f.Label <> "").ToList
                    If Not picobj.Label.StartsWith("PWORD_") Then
                        If picobj.Label <> "" Then
                            phrases = phrases & picobj.Label & " = " & Chr(34) & picobj.Value & Chr(34) & ControlChars.NewLine & ControlChars.NewLine
                        End If
                    End If
                Next
            End If


            ' The template comes from CodeSys. The file is named after the lowercased default
            ' language, so French gives languages/french.ini.
            Dim languagefile As String = CodeSys.Item("languagefile")
            languagefile = ReplacePseudoCode(languagefile, "defaultlanguage", SystemConfig.DefaultLanguage, False, False)
            languagefile = ReplacePseudoCode(languagefile, "language", SystemConfig.DefaultLanguage, False, False)

            languagefile = ReplacePseudoCode(languagefile, "phrases", phrases, False, False)
            WriteProjectFile(ProjectDir & "languages/" & SystemConfig.DefaultLanguage.ToLower & ".ini", languagefile)
        End If

        ' Plugin includes go into each layout's own Code, while the plugin init scripts go into
        ' the single shared CustomJsHelperCode. Those shared replacements are repeated on every
        ' pass of this loop.
        For Each col As ProjectLayoutCode In ProjectLayoutCodes
            If Includehtmleditor Then
                'includes simple html editor
                Dim editorpluginjs = CodeViews("htmleditorpluginjs")
                Dim editorplugincss = CodeViews("htmleditorplugincss")
                Dim editorplugininitjs = CodeViews("htmleditorplugininit")
                col.Code = ReplacePseudoCode(col.Code, "htmleditorpluginjs", editorpluginjs, False, False)
                col.Code = ReplacePseudoCode(col.Code, "htmleditorplugincss", editorplugincss, False, False)

                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "htmleditorplugininit", editorplugininitjs, False, False)
            End If

            If IncludeInfiniteScroll Then
                Dim infinitescrollplugin = CodeViews("infintescrollplugin")
                col.Code = ReplacePseudoCode(col.Code, "infintescrollplugin", infinitescrollplugin, False, False)
            End If

            If Includedateplugin Then
                'includes date time picker
                Dim datepluginjs = CodeViews("datepluginjs")
                Dim dateplugincss = CodeViews("dateplugincss")
                col.Code = ReplacePseudoCode(col.Code, "datepluginjs", datepluginjs, False, False)

                Dim dateplugininitjs As String = CodeViews("datepickerplugininit_js")
                ' Compared case-insensitively. For English, no locale script is added and
                ' localenprop is left for the blanking pass on CustomJsHelperCode further down.
                If SystemConfig.DefaultLanguage.ToLower <> "english" Then
                    Dim datepluginlocalejs As String = CodeViews("datepluginlocalejs")
                    datepluginlocalejs = ReplacePseudoCode(datepluginlocalejs, "datepluginlocale", SystemConfig.DefaultLanguage.ToLower, False, False)
                    ' The language code picks the flatpickr locale. If it returned fr, localenprop
                    ' would become flatpickr.localize(flatpickr.l10ns.fr);, while datepluginlocale
                    ' receives the lowercased name, such as french.
                    Dim defaultlanguagecode As String = GetDefaultLangaugeCode()
                    dateplugininitjs = ReplacePseudoCode(dateplugininitjs, "localenprop", $"flatpickr.localize(flatpickr.l10ns.{defaultlanguagecode});", False, False)
                    col.Code = ReplacePseudoCode(col.Code, "datepluginlocalejs", datepluginlocalejs, False, False)
                End If
                col.Code = ReplacePseudoCode(col.Code, "dateplugincss", dateplugincss, False, False)
                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "dateplugininitjs", dateplugininitjs, False, False)
            End If

            If IncludeFormWizardPlugin Then
                Dim pluginjs = CodeViews("smartwizardpluginjs")
                Dim plugincss = CodeViews("smartwizardplugincss")
                col.Code = ReplacePseudoCode(col.Code, "smartwizardpluginjs", pluginjs, False, False)
                col.Code = ReplacePseudoCode(col.Code, "smartwizardplugincss", plugincss, False, False)
                Dim wizardplugininitjs As String = CodeViews("smartwizardplugininitjs")
                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "smartwizardplugininitjs", wizardplugininitjs, False, False)
            End If

            If IncludeRangeSliderPlugin Then
                Dim pluginjs = CodeViews("rangesliderpluginjs")
                Dim plugincss = CodeViews("rangesliderplugincss")
                col.Code = ReplacePseudoCode(col.Code, "rangesliderpluginjs", pluginjs, False, False)
                col.Code = ReplacePseudoCode(col.Code, "rangesliderplugincss", plugincss, False, False)
                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "ionsliderplugininitjs", CodeViews("ionsliderplugininitjs"), False, False)
            End If


            If Includeselectizeditor Then
                'includes selectize dropdown
                Dim selectizeplugincss = CodeViews("selectizeplugincss")
                Dim selectizepluginjs = CodeViews("selectizepluginjs")
                col.Code = ReplacePseudoCode(col.Code, "selectizeplugincss", selectizeplugincss, False, False)
                col.Code = ReplacePseudoCode(col.Code, "selectizepluginjs", selectizepluginjs, False, False)
                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "selectizeplugininit", CodeViews("selectizeplugininit"), False, False)
            End If

            If Includefileuploadplugin Then
                'includes file upload plugin
                Dim fileuploadplugincss = CodeViews("fileuploadplugincss")
                Dim fileuploadpluginjs = CodeViews("fileuploadpluginjs")
                col.Code = ReplacePseudoCode(col.Code, "fileuploadplugincss", fileuploadplugincss, False, False)
                col.Code = ReplacePseudoCode(col.Code, "fileuploadpluginjs", fileuploadpluginjs, False, False)
                ' Setting Dropzone.autoDiscover to false stops Dropzone from attaching to matching
                ' elements by itself, leaving that to the init script filled in on the next line.
                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "dropzonefilesettingsjs", "Dropzone.autoDiscover = false;", False, False)
                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "dropzonefileuploadplugininitjs", CodeViews("dropzonefileuploadplugininitjs"), False, False)
            End If


            If Includechartplugin Then
                'includes charts plugin
                col.Code = ReplacePseudoCode(col.Code, "chartsplugin", CodeViews("chartsplugin"), False, False)
            End If

            If IncludeImagePreviewPlugin Then
                'includes image preview for file explorer
                col.Code = ReplacePseudoCode(col.Code, "imagepreviewplugincss", CodeViews("imagepreviewplugincss"), False, False)
                col.Code = ReplacePseudoCode(col.Code, "imagepreviewpluginjs", CodeViews("imagepreviewpluginjs"), False, False)
            End If

            If IncludeInlineEditPlugin Then
                'includes inline edit plugin
                col.Code = ReplacePseudoCode(col.Code, "editablepluginjs", CodeViews("editablejs"), False, False)
                col.Code = ReplacePseudoCode(col.Code, "editableplugincss", CodeViews("editablecss"), False, False)
                ' Moment is added only as part of the inline-edit plugin; the Moment flag on its
                ' own has no effect in this loop.
                If IncludeMomentJSPlugin Then
                    col.Code = ReplacePseudoCode(col.Code, "momentpluginjs", CodeViews("momentpluginjs"), False, False)
                End If
                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "editableplugininit", CodeViews("editableplugininit"), False, False)
            End If

            If IncludeInputMaskPlugin Then
                'includes inputmask plugin
                col.Code = ReplacePseudoCode(col.Code, "inputmaskpluginjs", CodeViews("inputmaskcript"), False, False)
                CustomJsHelperCode = ReplacePseudoCode(CustomJsHelperCode, "inputmaskplugininit", CodeViews("inputmaskplugininit"), False, False)
            End If

            If IncludeDatatTablePlugin Then
                'includes DataTabel plugin
                col.Code = ReplacePseudoCode(col.Code, "datatableplugincss", CodeViews("datatableplugincss"), False, False)
            End If
        Next

        ' Assets are always copied with overwrite, and in preview runs too, unlike the framework
        ' copy, which follows OverWriteAllFilesOnPublish.
        Try
            'copy assets folder
            CopyDirectory(SystemConfig.TemplateInfo.TemplatePath & "\assets", ProjectDir & "assets", True)
        Catch ex As Exception
            SetPublishLog(ex.StackTrace)
        End Try


        ' For example, template name "Dark" gives bootstrap-theme-dark.css. The same name is used
        ' in the CSS includes and in the theme file copy below.
        Dim customCssFileName = "bootstrap-theme-" & SystemConfig.TemplateInfo.Name.ToLower & ".css"

        ' This read is not guarded, so a missing _cssincludes.txt fails the whole publish. The
        ' same holds for the menu script and _jsincludes.txt below.
        Dim csscode As String = My.Computer.FileSystem.ReadAllText(Path.Combine(SystemConfig.TemplateInfo.TemplatePath, "_cssincludes.txt"))
        csscode = ReplacePseudoCode(csscode, "themename", customCssFileName, False, False)


        Dim menuscript As String = My.Computer.FileSystem.ReadAllText(SystemConfig.SelectedMenuStyle.Js)

        Try
            ' The plugin-init bundle is blanked before the icon pass. Every init placeholder must
            ' therefore have been filled in the layout loop above.
            CustomJsHelperCode = (regReplacePseudoCode.Replace(CustomJsHelperCode, ""))
            CustomJsHelperCode = ReplacePagePseudoIcons(CustomJsHelperCode)
            ReplaceCodeMultiLines(CustomJsHelperCode)
            WriteProjectFile(Path.Combine(ProjectDir, JsDir & PluginsInitName), CustomJsHelperCode)
        Catch ex As Exception
            SetPublishLog(ex.StackTrace)
        End Try
        Try
            ' The page script is made of the generated jQuery code, then the menu style script,
            ' then the user's own script. allclientevents is filled after these are joined, so the
            ' placeholder may sit in any of them.
            CustomJsJqueryCode &= menuscript & ControlChars.NewLine
            CustomJsJqueryCode &= SystemConfig.UserJsHelperCode
            CustomJsJqueryCode = ReplacePseudoCode(CustomJsJqueryCode, "allclientevents", AllClientEventsScripts, False, False)
            CustomJsJqueryCode = ReplacePagePseudoHTMLLanguage(CustomJsJqueryCode, False, False)
            CustomJsJqueryCode = (regReplacePseudoCode.Replace(CustomJsJqueryCode, ""))
            ReplaceCodeMultiLines(CustomJsJqueryCode)
            WriteProjectFile(Path.Combine(ProjectDir, JsDir & PageScriptName), CustomJsJqueryCode)
        Catch ex As Exception
            SetPublishLog(ex.StackTrace)
        End Try

        Dim submenuFile As String = ""
        ' The menu style's CSS is optional and is skipped if the file is missing. The bundle order
        ' is user CSS, then generated CSS, then submenu CSS.
        If File.Exists(SystemConfig.SelectedMenuStyle.Css) Then
            submenuFile = My.Computer.FileSystem.ReadAllText(SystemConfig.SelectedMenuStyle.Css)
        End If
        Try
            CustomCssHelperCode = SystemConfig.UserCssHelperCode & CustomCssHelperCode & submenuFile
            WriteProjectFile(Path.Combine(ProjectDir, CssDir & "custom-style.css"), CustomCssHelperCode)
        Catch ex As Exception
            SetPublishLog(ex.StackTrace)
        End Try


        Try
            ' The theme stylesheet is copied only when absent, so a published copy is kept on
            ' later publishes. A changed template CSS reaches the project only after the published
            ' file is deleted.
            If Not My.Computer.FileSystem.FileExists(Path.Combine(ProjectDir, CssDir & customCssFileName)) Then
                My.Computer.FileSystem.CopyFile(SystemConfig.TemplateInfo.CssPath, Path.Combine(ProjectDir, CssDir & customCssFileName), True)
            End If
        Catch ex As Exception
            SetPublishLog(ex.StackTrace)
        End Try


        Dim jscode As String = My.Computer.FileSystem.ReadAllText(Path.Combine(SystemConfig.TemplateInfo.TemplatePath, "_jsincludes.txt"))

        For Each colitem As ProjectLayoutCode In ProjectLayoutCodes
            ' Layouts whose name contains "report", in any case, are neither filled nor written
            ' here.
            If Not colitem.Name.ToLower.Contains("report") Then
                colitem.Code = ReplacePseudoCode(colitem.Code, "themecssinclude", csscode, False, False)
                colitem.Code = ReplacePseudoCode(colitem.Code, "themejsinclude", jscode, False, False)
                ' Each icon-pack code maps to a font stylesheet name. Any other value leaves
                ' pagefontcss to the blanking pass.
                If SystemConfig.IconPack = "mi" Then
                    colitem.Code = ReplacePseudoCode(colitem.Code, "pagefontcss", "material-icons", False, False)
                ElseIf SystemConfig.IconPack = "sl" Then
                    colitem.Code = ReplacePseudoCode(colitem.Code, "pagefontcss", "simple-line-icons", False, False)
                ElseIf SystemConfig.IconPack = "fa" Then
                    colitem.Code = ReplacePseudoCode(colitem.Code, "pagefontcss", "font-awesome.min", False, False)
                ElseIf SystemConfig.IconPack = "dp" Then
                    colitem.Code = ReplacePseudoCode(colitem.Code, "pagefontcss", "drip-icons", False, False)
                End If

                ' This check is case-sensitive, unlike the lowercased language compare used for
                ' the date plugin.
                If SystemConfig.DefaultLanguage = "Arabic" Then
                    colitem.Code = ReplacePseudoCode(colitem.Code, "directionforarabic", " dir='rtl' lang='ar'", False, False)
                End If

                If SystemConfig.SelectedMenuStyle.SubMenuStyle.ToLower <> "dropdown" Then
                    colitem.Code = ReplacePseudoCode(colitem.Code, "submenuincludestatement", CodeViews("submenuincludestatement"), False, False)
                End If

                ' For example, NavbarVariant "Primary" with light text gives "bg-primary
                ' navbar-dark".
                Dim navbarclass As String = "bg-" & SystemConfig.TemplateInfo.NavbarVariant.ToLower
                If SystemConfig.TemplateInfo.NavbarLightText Then
                    navbarclass &= " navbar-dark"
                Else
                    navbarclass &= " navbar-light"
                End If
                colitem.Code = ReplacePseudoCode(colitem.Code, "navbarclass", navbarclass, False, False)
                If LoginRegistrationConfig.isConfigured Then
                    colitem.Code = ReplacePseudoCode(colitem.Code, "pagebodyid", CodeViews("layoutpageidwithlogin"), False, False)
                Else
                    colitem.Code = ReplacePseudoCode(colitem.Code, "pagebodyid", CodeViews("layoutpageidwithoutlogin"), False, False)
                End If

                If AppSettings.IncludePageFooter Then
                    colitem.Code = ReplacePseudoCode(colitem.Code, "includepagefooter", CodeViews("appfooter"), False, False)
                End If

                ' Login parameters are replaced before the blanking pass, which would otherwise
                ' remove their placeholders.
                ReplaceAllLoginParamenter(colitem.Code)

                colitem.Code = (regReplacePseudoCode.Replace(colitem.Code, ""))
                colitem.Code = ReplacePagePseudoIcons(colitem.Code)
                colitem.Code = ReplacePagePseudoHTMLLanguage(colitem.Code, True, True)
                ReplaceCodeMultiLines(colitem.Code)

                WriteProjectFile(ProjectDir & LayoutDir & colitem.Name, colitem.Code)
            End If
        Next

        SetPublishProjectProgree(100)
        ' These flags are set before the server starts. StartProjectPublish reads
        ' IsProjectPublished to decide whether a preview can skip the full publish.
        IsProjectPublished = True
        HasRunPreviewFiles = True


        ' The folder is given without its closing "\", which would escape the closing quote when the
        ' command line is split into arguments (as Mono does).
        If SystemConfig.ServerType = "PHP Inbuilt Server" Then
            Dim selfaddr = SystemConfig.SiteAddr
            Dim uriselfaddr = New Uri(selfaddr)
            Dim port As String = ""
            If uriselfaddr.Port > 0 Then
                port = uriselfaddr.Port
            End If
            Try
                ' A server that is still running is reused. A new one starts when there is none,
                ' when the old one has exited, or when checking it throws.
                If CmdProcess IsNot Nothing Then
                    If CmdProcess.HasExited Then
                        ' Produces a command such as cd "C:\proj" & php -S localhost:8080. The cmd
                        ' window is shown and kept open with /K, and the call does not wait.
                        RunCMD("cd """ & ProjectDir.TrimEnd("\"c) & """ & php -S localhost:" & port, True, False, True)
                    End If
                Else
                    RunCMD("cd """ & ProjectDir.TrimEnd("\"c) & """ & php -S localhost:" & port, True, False, True)
                End If
            Catch ex As Exception
                RunCMD("cd """ & ProjectDir.TrimEnd("\"c) & """ & php -S localhost:" & port, True, False, True)
            End Try
        End If

        ' This runs in the background worker: the preview tab and browser are set on the window's thread.
        Invoke(Sub() SetPreviewUrl())

        ' DeleteProjectFile ignores a missing file and any delete error.
        DeleteProjectFile(Path.Combine(ProjectDir, HelperDir & "new 1.cs"))


    End Sub

    ''' <summary>
    ''' All errors are swallowed, so the caller never learns whether the file was removed.
    ''' </summary>
    Sub DeleteProjectFile(FilePath As String)
        Try
            If File.Exists(FilePath) Then
                My.Computer.FileSystem.DeleteFile(FilePath)
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Must run on the window's thread, because it touches the tab control, the WebBrowser and the
    ''' text box. Index 2 is taken as the preview tab. On a first view, or after a full publish, it
    ''' navigates to the site root. On a repeat preview it reloads the current page completely, so
    ''' the user stays on the same page.
    ''' </summary>
    Private Sub SetPreviewUrl()
        TabControlWholePage.SelectedIndex = 2
        If PreviewWebView.Url IsNot Nothing Then
            If ReloadPreviewWeb = False Then
                PreviewWebView.Navigate(SystemConfig.SiteAddr)
            Else
                PreviewWebView.Refresh(WebBrowserRefreshOption.Completely)
            End If
            TextBoxPreviewUrl.Text = PreviewWebView.Url.ToString
        Else
            PreviewWebView.Navigate(SystemConfig.SiteAddr)
            TextBoxPreviewUrl.Text = SystemConfig.SiteAddr
        End If
    End Sub


    ''' <summary>
    ''' BackgroundWorker.ReportProgress sends the value to ProgressChanged on the window's thread.
    ''' It throws if the worker was not set to report progress, and values outside the progress
    ''' bar's range would fail in the handler.
    ''' </summary>
    Private Sub SetPublishProjectProgree(value As Integer)
        BackgroundWorkerPublish.ReportProgress(value)
    End Sub

    ''' <summary>
    ''' Each call replaces CmdProcess, which PublishProject checks to decide whether its server is
    ''' running. /K keeps cmd open only when the window is shown and permanent is set; otherwise /C
    ''' closes cmd when the command ends. When waiting, the caller stays in a loop polling HasExited
    ''' until cmd exits.
    ''' </summary>
    Public Sub RunCMD(command As String, Optional ShowWindow As Boolean = False, Optional WaitForProcessComplete As Boolean = False, Optional permanent As Boolean = False)
        ' Start the child process.
        CmdProcess = New Process()
        Dim MsdosStartInfo = New ProcessStartInfo()

        Dim windowhide As ProcessWindowStyle = ProcessWindowStyle.Hidden
        If ShowWindow Then
            windowhide = ProcessWindowStyle.Normal
        End If
        MsdosStartInfo.Arguments = " " & If(ShowWindow And permanent, "/K", "/C") & " " & command
        MsdosStartInfo.FileName = "cmd.exe"
        MsdosStartInfo.CreateNoWindow = Not ShowWindow
        MsdosStartInfo.WindowStyle = windowhide
        CmdProcess.StartInfo = MsdosStartInfo

        CmdProcess.Start()
        If WaitForProcessComplete Then
            While Not CmdProcess.HasExited
            End While
        End If
    End Sub


    ''' <summary>
    ''' Builds the cmd.exe line the same way as RunCMD, but by default shows the window and waits.
    ''' It also replaces CmdProcess.
    ''' </summary>
    Public Sub RunBATFile(batfile As String, Optional ShowWindow As Boolean = True, Optional WaitForProcessComplete As Boolean = True, Optional permanent As Boolean = False)
        ' Start the child process.
        CmdProcess = New Process()
        Dim MsdosStartInfo = New ProcessStartInfo()

        Dim windowhide As ProcessWindowStyle = ProcessWindowStyle.Hidden
        If ShowWindow Then
            windowhide = ProcessWindowStyle.Normal
        End If
        MsdosStartInfo.Arguments = " " & If(ShowWindow And permanent, "/K", "/C") & " " & batfile
        MsdosStartInfo.FileName = "cmd.exe"
        MsdosStartInfo.CreateNoWindow = Not ShowWindow
        MsdosStartInfo.WindowStyle = windowhide
        CmdProcess.StartInfo = MsdosStartInfo

        CmdProcess.Start()
        If WaitForProcessComplete Then
            While Not CmdProcess.HasExited
            End While
        End If
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' LoadPublishFiles runs first so the modal publish dialog opens with its data loaded.
        LoadPublishFiles()
        FormProjectPublish.ShowDialog()
    End Sub

    ''' <summary>
    ''' Calls are ignored while a publish is running. The code is reset and shared controller output
    ''' is cleared before UpdateCodes regenerates it, so nothing from the previous run is left over.
    ''' </summary>
    Public Sub StartProjectPublish(Optional setpreview As Boolean = False)
        If BackgroundWorkerPublish.IsBusy = False Then
            ResetProjectCodes()

            SharedControllerFunctions = ""
            ComponentModelFunctionsList.Clear()
            UpdateCodes()

            If setpreview Then
                ReloadPreviewWeb = False
                ' If the project is unpublished or its folder is gone, the user is asked.
                ' Answering No only shows the current preview URL. Answering Yes falls through to
                ' a full publish with ReloadPreviewWeb False, so the preview navigates to the site
                ' root.
                If IsProjectPublished = False Or My.Computer.FileSystem.DirectoryExists(ProjectDir) = False Then
                    Dim res = MsgBox("The Project is Not Yet Published , Do You Want To Publish the Project ?", MsgBoxStyle.YesNo)
                    If res = vbNo Then
                        MsgBox("Project Needs to be Published First !", MsgBoxStyle.Exclamation)
                        SetPreviewUrl()
                        Exit Sub
                    End If
                Else
                    ' An already published project gets a preview run, which skips the framework
                    ' copy and reloads the browser page.
                    ReloadPreviewWeb = True
                    PreviewProject = True
                    BackgroundWorkerPublish.RunWorkerAsync()
                    Exit Sub
                End If
            End If

            ' A full publish that is not a preview leaves ReloadPreviewWeb unchanged from any
            ' earlier run.
            PreviewProject = False
            BackgroundWorkerPublish.RunWorkerAsync()

        End If
    End Sub

#End Region

#Region "FORM Background Worker Project Publish"
    Private Sub BackgroundWorkerPublish_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerPublish.DoWork
        PublishProject()
    End Sub

    Private Sub BackgroundWorkerPublish_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerPublish.ProgressChanged
        ' Runs on the window's thread, so the progress bar can be set directly.
        ToolStripProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' The completion dialog appears only after a full publish that ran to its end; a publish that
    ''' stopped on an error shows the error instead. Collected logs are written once here, and the
    ''' progress bar is reset for the next run.
    ''' </summary>
    Private Sub BackgroundWorkerPublish_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerPublish.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MsgBox("The project could not be published completely." & vbCrLf & vbCrLf & e.Error.Message, MsgBoxStyle.Critical, "Project Publish")
        ElseIf Not PreviewProject Then
            FormPublishCompleted.Show()
        End If
        If PublishLogs <> "" Then
            Writelog(PublishLogs, True)
        End If


        ' PublishedFirstCompleted is set only on success and is never cleared here. The footer
        ' message and the reset progress bar run whatever the outcome.
        If e.Error Is Nothing Then PublishedFirstCompleted = True
        PublishCurrentFilePath.Text = ""
        FlashFooterMsg(If(e.Error Is Nothing, "Project Publish Completed", "Project Publish Failed"))

        ToolStripProgressBar1.Value = 0
    End Sub
#End Region

End Class
