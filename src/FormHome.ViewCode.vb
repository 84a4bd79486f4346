' Generates the PHP view pages of a project from stored templates and writes them under ProjectDir
' & ViewPagesDir. SaveAllViewCode is the driver: it builds the login, index and account pages when
' login is configured, then writes a page for every generated action page of each active table,
' then the dashboard pages and master-detail pages, and finally copies the queued extra files.
' Each template passes through the same steps in turn: fill its pseudo-code slots, expand icon
' tags with ReplacePagePseudoIcons, resolve language tags, and indent. AddToAppMenusList and
' GetSubPageForms are helpers. AddToAppMenusList registers option menus in the shared
' AllPageMenuList, and GetSubPageForms embeds the forms of child add pages into a master add page.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json


Partial Public Class FormHome
    Inherits Form

    ''' <summary>
    ''' Swaps each icon tag found in the page for its SVG from CodeIcons. Icons that are not in
    ''' CodeIcons are left as written.
    ''' </summary>
    Function ReplacePagePseudoIcons(page As String) As String
        Try


            ' The matches come from the page as it was on entry, and each replacement rebuilds the
            ' literal tag text instead of using the matched text.
            For Each g As Match In regReplacePseudoIcon.Matches(page)
                ' The part after the first "|" is the colour. With no "|", First and Last are the
                ' same string, so the colour equals the icon name and no colour is applied.
                Dim xstring = g.Groups(2).Value.Split("|")
                Dim icon = xstring.First
                Dim color = xstring.Last

                If CodeIcons.Contains(icon) Then
                    Dim iconSvg As String = CodeIcons.Item(icon)
                    Dim replaceTag = $"vradicon[{icon}]vradicon"
                    ' Example: "home|text-red" gives the tag "vradicon[home|text-red]vradicon".
                    ' Every attribute value in the SVG gets the colour as a prefix, so class="x"
                    ' becomes class="text-red x".
                    If color <> "" And color <> icon Then
                        replaceTag = $"vradicon[{icon}|{color}]vradicon"

                        iconSvg = iconSvg.Replace("=""", "=""" & color & " ")
                    End If

                    ' String.Replace changes every occurrence of the tag, so an icon that appears
                    ' several times is handled on its first match. Later matches of the same tag
                    ' find nothing left to replace.
                    page = page.Replace(replaceTag, iconSvg)
                End If
            Next
        Catch ex As Exception
            ' When an error occurs, it is only logged. The page is still returned with whatever
            ' replacements were made before the error.
            Me.Writelog(ex.Message, True)
        End Try


        Return page
    End Function

    ''' <summary>
    ''' Turns a field's option source into menu markup and registers it in AllPageMenuList under a
    ''' unique name. Identical option sets share one entry. Returns a reference string built from
    ''' the chosen menu id.
    ''' </summary>
    Function AddToAppMenusList(MenuName As String, FieldDataSource As String) As String
        If MenuName = "" Then Return ""

        Dim menuItems As Object
        ' A source wrapped in square brackets is read as a JSON array. Any other source is treated
        ' as one option per line-feed-separated line.
        If FieldDataSource.StartsWith("[") And FieldDataSource.EndsWith("]") Then
            menuItems = JsonConvert.DeserializeObject(FieldDataSource)
        Else
            menuItems = FieldDataSource.Split(vbLf).ToList()
        End If

        ' The name is sanitized before any comparison, so lookups and new entries all use the
        ' sanitized form.
        MenuName = SanitizeStringVariable(MenuName, "_")
        Dim menuString As New List(Of String)
        Dim optionValue = ""
        Dim optionLabel = ""
        Dim ix = 0
        For Each opt In menuItems
            ix += 1
            optionValue = opt.ToString.Trim
            optionLabel = optionValue

            ' An option is written "value:label". Only the first two pieces are used, so "a:b:c"
            ' gives value "a" and label "b". If one side is empty, it takes the other side's text,
            ' so ":Yes" becomes value "Yes" and label "Yes".
            If optionValue.Contains(":") Then
                Dim optA = optionValue.Split(":")
                optionLabel = optA(1)
                optionValue = optA(0)

                If optionValue <> "" And optionLabel = "" Then
                    optionLabel = optionValue
                ElseIf optionValue = "" And optionLabel <> "" Then
                    optionValue = optionLabel
                End If
            End If

            ' Blank lines, and options where both sides are empty, add nothing to the menu.
            If optionValue <> "" And optionLabel <> "" Then


                Dim menuOptionTemplate As String = CodeSys("menuoptionconstruct")

                menuOptionTemplate = ReplacePseudoCode(menuOptionTemplate, "label", optionLabel)
                menuOptionTemplate = ReplacePseudoCode(menuOptionTemplate, "value", optionValue)
                menuString.Add(menuOptionTemplate)
            End If
        Next
        Dim menuValue = String.Join("", menuString)

        Dim menuID = ""
        ' Two fields with exactly the same rendered options reuse the menu that is already stored,
        ' whatever name was asked for.
        If AllPageMenuList.Exists(New Predicate(Of LabelValue)(Function(lb As LabelValue) lb.Value = menuValue)) Then
            menuID = AllPageMenuList.FirstOrDefault(Function(lb As LabelValue) lb.Value = menuValue).Label

        ElseIf AllPageMenuList.Exists(New Predicate(Of LabelValue)(Function(lb As LabelValue) lb.Label = MenuName)) Then

            ' When the name is taken, the suffix counts every label that starts with the name.
            ' Example: "status" and "status2" already exist, so the count is 2 and the new id is
            ' "status3".
            Dim menucount = AllPageMenuList.FindAll(New Predicate(Of LabelValue)(Function(lb As LabelValue) lb.Label.StartsWith(MenuName))).Count
            Dim newMenuCount = menucount + 1
            menuID = MenuName & newMenuCount
            AllPageMenuList.Add(New LabelValue(menuID, menuValue, ""))
        Else
            AllPageMenuList.Add(New LabelValue(MenuName, menuValue, ""))
            menuID = MenuName

        End If

        ' The interpolation writes a literal "$" before the id, so the result looks like "Menu ::
        ' $status3".
        Return $"Menu :: ${menuID}"
    End Function

    ''' <summary>
    ''' Writes every view page of the project, one stage after another. Each output file has its own
    ''' error handling, so one failure is logged with SetPublishLog and the remaining files are
    ''' still written.
    ''' </summary>
    Private Sub SaveAllViewCode()

        If LoginRegistrationConfig.isConfigured Then
            Dim loginViewTheme = LoginRegistrationConfig.FormDesignStyle
            Dim fileLogin = System.IO.Path.Combine(AppComponentRootDir, "systemtemplates\loginformdesign\" + loginViewTheme + "\index.php")
            Try
                ' A missing or empty theme name falls back to the Default login design, so
                ' fileLogin always names some theme's index.php.
                If loginViewTheme = "" Or Not My.Computer.FileSystem.FileExists(fileLogin) Then
                    fileLogin = System.IO.Path.Combine(AppComponentRootDir, "systemtemplates\loginformdesign\Default\index.php")
                End If
            Catch ex As Exception

            End Try

            Try


                ' The CSS path is taken after the Default fallback above, so a missing theme uses
                ' the Default CSS. A missing main_layout.php throws here
                ' and is silently ignored.
                Dim fileloginCss = fileLogin.Replace("index.php", "css.css")
                If My.Computer.FileSystem.FileExists(fileloginCss) Then
                    Dim mainPageLayout = ProjectLayoutCodes.Find(Function(d) d.Name = "main_layout.php")
                    mainPageLayout.Code = ReplacePseudoCode(mainPageLayout.Code, "layoutcss", My.Computer.FileSystem.ReadAllText(fileloginCss))

                End If
            Catch ex As Exception

            End Try


            ' The login panel only gets the register, reset and remember-me buttons for features
            ' that are switched on. Slots for disabled features are removed at the strip step
            ' below.
            Dim pageLoginForm As String = CodeViews("loginpagepanel")
            If LoginRegistrationConfig.AllowUserToRegister Then
                pageLoginForm = ReplacePseudoCode(pageLoginForm, "userregisterbutton", CodeViews("userregisterbutton"))
            End If
            If LoginRegistrationConfig.PasswordReset Then

                pageLoginForm = ReplacePseudoCode(pageLoginForm, "passwordresetbtn", CodeViews("passwordresetbtn"))
            End If

            If LoginRegistrationConfig.RemeberMe Then

                pageLoginForm = ReplacePseudoCode(pageLoginForm, "remembermebtn", CodeViews("remembermebtn"))
            End If
            ' The username placeholder's language key depends on the login method. An email-based
            ' method also needs EmailField to be set, otherwise the plain username key is used.
            If LoginRegistrationConfig.AuthMethod = "Username Or Email" And LoginRegistrationConfig.EmailField <> "" Then
                pageLoginForm = ReplacePseudoCode(pageLoginForm, "usernameplaceholdertext", "[html-lang-0081]")
            ElseIf LoginRegistrationConfig.AuthMethod = "Email Only" And LoginRegistrationConfig.EmailField <> "" Then
                pageLoginForm = ReplacePseudoCode(pageLoginForm, "usernameplaceholdertext", "[html-lang-0080]")
            Else
                pageLoginForm = ReplacePseudoCode(pageLoginForm, "usernameplaceholdertext", "[html-lang-0079]")
            End If

            pageLoginForm = ReplacePseudoCode(pageLoginForm, "phpopentag", "<?php")
            pageLoginForm = ReplacePseudoCode(pageLoginForm, "phpclosetag", "?>")
            pageLoginForm = ReplacePagePseudoIcons(pageLoginForm)
            ' Any pseudo-code slot still unfilled is removed here. This happens before the form
            ' goes into the index and login pages, so neither page contains leftover slots.
            pageLoginForm = regReplacePseudoCode.Replace(pageLoginForm, "")

            Try


                If My.Computer.FileSystem.DirectoryExists(ProjectDir & ViewPagesDir & "index") = False Then
                    My.Computer.FileSystem.CreateDirectory(ProjectDir & ViewPagesDir & "index")
                End If
            Catch ex As Exception
                SetPublishLog(ex.StackTrace)
            End Try


            ' The index page nests two levels deep: the login form goes into the index sections,
            ' which go into the index component. Icons are expanded again at each level so that
            ' icons from either template are resolved.
            Dim pageLoginIndex = SetPageComponent(IndexPageSections)
            pageLoginIndex = pageLoginIndex.Replace("[--pageincludeview--]", pageLoginForm)
            pageLoginIndex = ReplacePagePseudoIcons(pageLoginIndex)
            Dim indexPagef As String = CodeViews("indexcomponent")
            indexPagef = indexPagef.Replace("[--pageincludeview--]", pageLoginIndex)
            indexPagef = ReplacePagePseudoIcons(indexPagef)
            indexPagef = ReplacePagePseudoHTMLLanguage(indexPagef, True, True)
            ReplaceCodeMultiLines(indexPagef)
            ' The index page has no filter tags, so the filter placeholder is removed.
            indexPagef = indexPagef.Replace("//pagefilterlistgoeshere", "")
            Try
                WriteProjectFile(ProjectDir & ViewPagesDir & "index\index.php", IndentXML(indexPagef))
            Catch ex As Exception
                SetPublishLog(ex.StackTrace)
            End Try


            ' login.php holds the same login form, wrapped in its own template, alongside
            ' index.php.
            Dim loginPageHtml As String = CodeViews("loginpagepanelwrapper")

            loginPageHtml = ReplacePseudoCode(loginPageHtml, "content", pageLoginForm)

            loginPageHtml = ReplacePagePseudoHTMLLanguage(loginPageHtml, True, True)
            Try
                WriteProjectFile(ProjectDir & ViewPagesDir & "index\login.php", IndentXML(loginPageHtml))
            Catch ex As Exception
                SetPublishLog(ex.StackTrace)
            End Try


            ' If the login table is not among the active tables, loginTable is Nothing and
            ' editPage and viewPage are Nothing as well.
            Dim loginTable = ActiveTables.FirstOrDefault(Function(d) d.Name = LoginRegistrationConfig.LoginTable)
            Dim editPage = loginTable?.ActionPages.FirstOrDefault(Function(f) f.Type = "edit")
            Dim viewPage = loginTable?.ActionPages.FirstOrDefault(Function(f) f.Type = "view")

            Try
                If Not Directory.Exists(Path.Combine(ProjectDir, ViewPagesDir, "passwordmanager")) Then
                    Directory.CreateDirectory(Path.Combine(ProjectDir, ViewPagesDir, "passwordmanager"))
                End If

                ' The password-manager pages and the index support pages are copied only when
                ' their marker file is absent. Once written, they are not regenerated on later
                ' runs.
                If Not File.Exists(Path.Combine(ProjectDir, ViewPagesDir, "passwordmanager", "index.php")) Then
                    Dim actionCoreDir = Path.Combine(SystemComponentDirectory, "systemtemplates\passwordmanager\")

                    For Each actionFile In My.Computer.FileSystem.GetFiles(actionCoreDir)
                        Dim actionCoreFile = My.Computer.FileSystem.ReadAllText(actionFile)
                        actionCoreFile = ReplacePagePseudoHTMLLanguage(actionCoreFile, True, True)
                        actionCoreFile = ReplacePagePseudoIcons(actionCoreFile)
                        Dim fi = New FileInfo(actionFile)
                        Dim writeCoreFilePath = Path.Combine(ProjectDir, ViewPagesDir, "passwordmanager\" & fi.Name)
                        WriteProjectFile(writeCoreFilePath, actionCoreFile)

                    Next
                End If

                ' verification page
                If Not File.Exists(Path.Combine(ProjectDir, ViewPagesDir, "index", "emailverification.php")) Then
                    Dim actionCoreDir = Path.Combine(SystemComponentDirectory, "systemtemplates\indexpages\")

                    For Each actionFile In My.Computer.FileSystem.GetFiles(actionCoreDir)
                        Dim actionCoreFile = My.Computer.FileSystem.ReadAllText(actionFile)
                        actionCoreFile = ReplacePagePseudoHTMLLanguage(actionCoreFile, True, True)
                        actionCoreFile = ReplacePagePseudoIcons(actionCoreFile)
                        Dim fi = New FileInfo(actionFile)
                        Dim writeCoreFilePath = Path.Combine(ProjectDir, ViewPagesDir, "index\" & fi.Name)
                        WriteProjectFile(writeCoreFilePath, actionCoreFile)

                    Next

                End If
            Catch ex As Exception
                SetPublishLog(ex.StackTrace)
            End Try


        End If

        ' Each table's pages go into a folder named after the sanitized, lower-case table name.
        ' Pages whose Generate flag is off are skipped.
        For Each _tb In ActiveTables
            Dim tableName = SanitizeStringVariable(_tb.Name, "_").ToLower()
            Dim actionPages = _tb.ActionPages.FindAll(Function(d) d.Generate)

            For Each action In actionPages
                Try
                    If My.Computer.FileSystem.DirectoryExists(ProjectDir + ViewPagesDir + tableName) = False Then
                        My.Computer.FileSystem.CreateDirectory(ProjectDir + ViewPagesDir + tableName)
                    End If
                    Dim pageContent = SetPageVueTemplate(action)
                    ' The PHP init block is chosen by page type through the template key
                    ' "phppageinit" plus the type, for example "phppageinitlist". It is put in
                    ' front of the page body.
                    Dim PHPInitViewCode As String = CodeViews("phppageinit" & action.Type.ToLower)

                    PHPInitViewCode = ReplacePseudoCode(PHPInitViewCode, "csrftokeninit", "$csrf_token = Csrf::$token;")
                    PHPInitViewCode = ReplacePseudoCode(PHPInitViewCode, "otherpageinitvariables", String.Join(vbNewLine, action.PagePHPVariables))

                    pageContent = PHPInitViewCode & pageContent
                    Dim pageViewCode = ""

                    ' Custom pages use their hand-edited view code instead of the generated code.
                    If action.Custom Then
                        pageViewCode = action.CustomViewCode
                    Else
                        pageViewCode = action.ViewCode
                    End If

                    ' AJAX list pages also get a separate ajax-<page>.php file, which holds the
                    ' record template and serves the list's search results.
                    If action.Type.ToLower = "list" And action.ListPageProperty.AjaxPage Then
                        Dim searchComponentTemplate As String = CodeViews("ajaxpagesearchcomponent")
                        ' The extract starts at "<!--record-->" and runs up to the end marker,
                        ' without including it. Example: start at 100 and end marker at 250 gives
                        ' length 150. If a marker is missing, Substring throws, the catch below
                        ' logs the error, and none of this page's files are written.
                        Dim searchComponentStartIndex = pageViewCode.IndexOf("<!--record-->")
                        Dim searchComponentLength = pageViewCode.IndexOf("<!--endrecord-->") - searchComponentStartIndex
                        Dim searchCompontentHTML = pageViewCode.Substring(searchComponentStartIndex, searchComponentLength)
                        Dim searchPageContent As String = CodeViews("searchpageajaxtemplate")
                        searchPageContent = ReplacePseudoCode(searchPageContent, "templates", searchCompontentHTML)
                        If LoginRegistrationConfig.isConfigured And LoginRegistrationConfig.RolePermType <> RolePermType.None Then
                            Dim rolePathAccSearch As String = CodeViews("rolepagepathaccess")
                            rolePathAccSearch = ReplacePseudoCode(rolePathAccSearch, "tablename", action.Table.Name)
                            searchPageContent = rolePathAccSearch & searchPageContent
                        End If

                        searchPageContent = regReplacePseudoCode.Replace(searchPageContent, "")

                        searchPageContent = ReplacePagePseudoHTMLLanguage(searchPageContent, True, True)
                        ReplaceCodeMultiLines(searchPageContent)

                        WriteProjectFile(ProjectDir & ViewPagesDir & tableName & $"\ajax-{action.Name.ToLower}.php", IndentXML(searchPageContent))

                    End If

                    pageContent = pageContent.Replace("[--pageincludeview--]", pageViewCode)
                    ' PHPFilterTagsList is read, not changed, in this loop, so every page gets the
                    ' same filter tags. An entry with a Tag is a date filter, and its Tag is used
                    ' as the date format.
                    If PHPFilterTagsList.Count > 0 Then

                        Dim plist = ""
                        For Each pageFilter In PHPFilterTagsList


                            Dim pFilterComponent As String = CodeViews("pagefiltercomponent")
                            If pageFilter.Tag <> "" Then
                                pFilterComponent = CodeViews("pagefiltercomponentdate")
                                pFilterComponent = ReplacePseudoCode(pFilterComponent, "dateformat", pageFilter.Tag)
                            End If

                            pFilterComponent = ReplacePseudoCode(pFilterComponent, "fieldname", pageFilter.Label)
                            pFilterComponent = ReplacePseudoCode(pFilterComponent, "filtertag", pageFilter.Value)
                            plist += pFilterComponent
                        Next

                        pageContent = pageContent.Replace("//pagefilterlistgoeshere", "<div class=""filter-tags mb-2"">" & plist & "</div>")
                    Else
                        pageContent = pageContent.Replace("//pagefilterlistgoeshere", "")
                    End If

                    ' With role permissions enabled, list and view pages start with a path-access
                    ' check for their table. Add, edit and other page types do not get this check.
                    If LoginRegistrationConfig.isConfigured And LoginRegistrationConfig.RolePermType <> RolePermType.None Then
                        If action.Type.ToLower = "list" Or action.Type.ToLower = "view" Then
                            Dim rolePathAccess As String = CodeViews("rolepagepathaccess")
                            rolePathAccess = ReplacePseudoCode(rolePathAccess, "tablename", _tb.Name)
                            pageContent = rolePathAccess & pageContent

                        End If
                    End If

                    pageContent = ReplacePagePseudoHTMLLanguage(pageContent, True, True)
                    ReplaceCodeMultiLines(pageContent)

                    ' The registration page and the account pages are written outside the table
                    ' folder, at fixed paths.
                    If action.Name.ToLower = "userregister" Then
                        WriteProjectFile(ProjectDir & ViewPagesDir & "index\register.php", IndentXML(pageContent))
                    ElseIf action.Name.ToLower = "accountedit" Then
                        Dim vueName = GetVueComponentName(action.Table.Name, action.Name)
                        Dim vueCmpID = GetVueComponentID(action.Table.Name, action.Name)
                        Dim vueAPIPath = GetPageApiPath(action)

                        ' The component id, component name and API path generated for the table
                        ' page are renamed to account-specific ones. The specific API path is
                        ' replaced first, then the general "table/edit" form, and finally any
                        ' remaining "/table" segment.
                        pageContent = pageContent.Replace(vueCmpID, "accountEdit")
                        pageContent = pageContent.Replace(vueName, "AccountEditComponent")
                        pageContent = pageContent.Replace(vueAPIPath, "account/edit")


                        pageContent = pageContent.Replace(SanitizeStringVariable(action.Table.Name, "_").ToLower() & "/edit", "account/edit")
                        pageContent = pageContent.Replace("/" & SanitizeStringVariable(action.Table.Name, "_").ToLower(), "/account")

                        WriteProjectFile(ProjectDir & ViewPagesDir & "account\edit.php", IndentXML(pageContent))
                    ElseIf action.Name.ToLower = "accountview" Then
                        Dim vueName = GetVueComponentName(action.Table.Name, action.Name)
                        Dim vueCmpID = GetVueComponentID(action.Table.Name, action.Name)
                        Dim vueAPIPath = GetPageApiPath(action)

                        pageContent = pageContent.Replace(vueCmpID, "accountView")
                        pageContent = pageContent.Replace(vueName, "AccountViewComponent")
                        pageContent = pageContent.Replace(vueAPIPath, "account")

                        pageContent = pageContent.Replace("/" & SanitizeStringVariable(action.Table.Name, "_").ToLower(), "/account")

                        WriteProjectFile(ProjectDir & ViewPagesDir & "account\view.php", IndentXML(pageContent))

                    Else
                        ' Delete pages produce no view file.
                        If action.Generate And action.Type.ToLower <> "delete" Then

                            If action.Type.ToLower = "add" Then
                                ' The sub-forms go where the main form's end marker is, which
                                ' places them inside the main form. The row templates are appended
                                ' after every closing form tag.
                                Dim subpageForms = GetSubPageForms(action)
                                pageContent = pageContent.Replace("<!--[main-form-end]-->", subpageForms.Label)
                                pageContent = pageContent.Replace("</form>", "</form>" & subpageForms.Value)
                                pageContent = pageContent.Replace("<!--[main-form-start]-->", "")
                            End If
                            pageContent = IndentXML(pageContent)
                            ReplaceCodeMultiLines(pageContent)
                            WriteProjectFile(ProjectDir & ViewPagesDir & tableName & "\" & action.Name.ToLower & ".php", pageContent)
                        End If
                    End If


                Catch ex As Exception
                    SetPublishLog(ex.StackTrace)
                End Try

            Next

        Next

        ' The dashboard page named "home" becomes home/index.php. Every other dashboard page is
        ' written as home/<name>.php.
        For Each _dashboard In DashboardPages
            Dim _pagecontent = SetPageComponent(_dashboard.PageSection)
            Dim _baseHome As String = CodeViews("homepage")
            _baseHome = _baseHome.Replace("[--pageincludeview--]", _pagecontent)
            _baseHome = ReplacePagePseudoIcons(_baseHome)
            _baseHome = ReplacePagePseudoHTMLLanguage(_baseHome, True, True)
            _baseHome = IndentXML(_baseHome)
            ReplaceCodeMultiLines(_baseHome)
            Try
                If _dashboard.Name.ToLower = "home" Then
                    WriteProjectFile(ProjectDir & ViewPagesDir & "home\index.php", _baseHome)
                Else
                    WriteProjectFile(ProjectDir & ViewPagesDir & "home\" & _dashboard.Name.ToLower & ".php", _baseHome)
                End If
            Catch ex As Exception
                SetPublishLog(ex.StackTrace)
            End Try

        Next

        For Each _mdp In AllMasterDetailPages
            Dim AllMDPContent = ""
            ' Label is the output path relative to ViewPagesDir and Value is the page content.
            ' Entries missing either one are skipped.
            If _mdp.Label <> "" And _mdp.Value <> "" Then
                AllMDPContent = _mdp.Value
                AllMDPContent = ReplacePagePseudoIcons(AllMDPContent)
                AllMDPContent = ReplacePagePseudoHTMLLanguage(AllMDPContent, True, True)
                AllMDPContent = regReplacePseudoCode.Replace(AllMDPContent, "")

                ReplaceCodeMultiLines(AllMDPContent)
                WriteProjectFile(ProjectDir & ViewPagesDir & _mdp.Label, IndentXML(AllMDPContent))

            End If


        Next

        ' Each entry copies Label, the source, over Value, the destination. Sources that do not
        ' exist are skipped. A failed copy stops the copies that come after it, because the Try
        ' surrounds the whole loop.
        Try
            For Each lb In FilesToAdd
                If My.Computer.FileSystem.FileExists(lb.Label) Then

                    My.Computer.FileSystem.CopyFile(lb.Label, lb.Value, True)

                End If

            Next

        Catch ex As Exception
            SetPublishLog(ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Gathers the add-page forms of every active table that names this page as its master form.
    ''' The form markup is returned as Label and the row templates as Value.
    ''' </summary>
    Private Function GetSubPageForms(MasterPage As ActionPage) As LabelValue
        Dim vpath = $"{MasterPage.Table.Name}/{MasterPage.Name}"
        Dim formHTML = ""
        Dim rowTemplate = ""
        For Each tb In ActiveTables

            ' The master is matched as "Table/Page" without regard to case. Only the first
            ' matching add page of each table is used.
            Dim AddPage = tb.ActionPages.FirstOrDefault(Function(d) d.Type = "add" And d.AddPageProperty.MasterForm.ToLower = vpath.ToLower)
            If AddPage IsNot Nothing Then
                Dim xHtml = AddPage.ViewCode
                ' The form runs from the start marker, which is included, up to the end marker,
                ' which is not.
                Dim fStartIx = xHtml.IndexOf("<!--[main-form-start]-->")
                Dim formLength = xHtml.IndexOf("<!--[main-form-end]-->") - fStartIx

                Dim formPanelCode As String = CodeViews("subformwrapper")
                formPanelCode = ReplacePseudoCode(formPanelCode, "formcomponents", xHtml.Substring(fStartIx, formLength))
                formPanelCode = ReplacePseudoCode(formPanelCode, "formtitle", AddPage.AddPageProperty.PageTitle)
                ' Field names are wrapped in the lower-cased table name so that each child table
                ' posts as its own array. Plain: name="qty" becomes name="orders[qty]". Dynamic
                ' rows: name="<?= $i ?>qty" becomes name="orders[<?= $i ?>]qty", because the lazy
                ' group stops at the first "?>".
                If AddPage.AddPageProperty.FormLayoutType = FormLayoutType.DynamicTableRow Then
                    formPanelCode = Regex.Replace(formPanelCode, "\sname=\""(.*?\?>)(.*?)\""", $" name=""{AddPage.Table.Name.ToLower()}[$1]$2""")

                Else
                    formPanelCode = Regex.Replace(formPanelCode, "\sname=\""(.*?)\""", $" name=""{AddPage.Table.Name.ToLower()}[$1]""")

                End If


                formHTML += formPanelCode

                ' The row template runs from "<template " up to the closing row-template comment.
                ' It gets the same renaming of field names as the form.
                If xHtml.Contains("</template>") Then
                    Dim rTemp = ""
                    fStartIx = xHtml.IndexOf("<template ")
                    formLength = xHtml.IndexOf("<!--[/table row template]-->") - fStartIx
                    rTemp = xHtml.Substring(fStartIx, formLength)
                    If AddPage.AddPageProperty.FormLayoutType = FormLayoutType.DynamicTableRow Then
                        rTemp = Regex.Replace(rTemp, "\sname=\""(.*?\?>)(.*?)\""", $" name=""{AddPage.Table.Name.ToLower()}[$1]$2""")

                    Else
                        rTemp = Regex.Replace(rTemp, "\sname=\""(.*?)\""", $" name=""{AddPage.Table.Name.ToLower()}[$1]""")
                    End If

                    rowTemplate += rTemp
                End If
            End If


        Next

        ' If no add page names this page as its master, both parts are empty strings, so the
        ' master page's markers are removed and nothing else is added.
        Return New LabelValue(formHTML, rowTemplate, "")

    End Function
End Class
