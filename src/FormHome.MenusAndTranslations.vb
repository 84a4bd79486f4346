' Builds the text of generated web pages by taking template snippets from CodeSys, CodeViews and
' CodeActions and passing each through a chain of ReplacePseudoCode calls, where every result
' feeds the next call. The results build up in shared form-level state such as MenuHelperCode,
' AppHeaderCode, AllMasterDetailPages and AllLangKeys. SetProjectMenu assembles the menu arrays
' and header markup, and picks secured or unsecured snippets by whether login is configured.
' UpdateCodes resets the plugin flags and accumulators, seeds the language keys, then calls
' GenerateCode for each page to be generated. The translation helpers register each sanitized
' phrase once and return either a language lookup or the literal phrase, depending on
' EnableMultiLanguage.
Imports System.Text.RegularExpressions

Partial Public Class FormHome
    Inherits Form

    ''' <summary>
    ''' Snippet collections keyed by placeholder name. Looking up a key that is absent throws an
    ''' ArgumentException instead of returning Nothing.
    ''' </summary>
    'Public CodeViews As Collection,
    '    CodeActions As Collection,
    '    CodeSys As Collection

    Private Sub SetProjectMenu()
        ' Any exception in these steps jumps to the Catch, which skips every later step, so
        ' AppHeaderCode and MenuHelperCode can be left only partly filled.
        Try
            Dim MenuListArrayInit, MenuListArrayHtml As String
            MenuListArrayHtml = ""
            ' One "menulistarray" snippet is built per menu and appended in collection order;
            ' menus with an empty MenuList or with Include off add nothing, and VB's And evaluates
            ' both conditions either way.
            For Each MenuObj As ProjectMenuObject In ProjectMenuCollection
                If MenuObj.MenuList.Count > 0 And MenuObj.Include Then
                    Dim MenuListArray As String = SetMenuListArray(MenuObj.MenuList)

                    MenuListArrayInit = CodeSys("menulistarray")
                    MenuListArrayInit = ReplacePseudoCode(MenuListArrayInit, "menuarray", MenuListArray, False, False)
                    ' The menu name is the sanitized key lowercased, the same form later used to
                    ' build the "menuincludestatement…" placeholder names, so the two must stay in
                    ' step.
                    MenuListArrayInit = ReplacePseudoCode(MenuListArrayInit, "menuname", SanitizeStringVariable(MenuObj.Key, "").ToLower, False, False)
                    MenuListArrayHtml &= MenuListArrayInit
                End If
            Next
            ' Every match of regReplacePseudoCode is stripped from the combined menu arrays before
            ' they go into MenuHelperCode; the page menu list built below is not passed through
            ' this regex.
            MenuListArrayHtml = regReplacePseudoCode.Replace(MenuListArrayHtml, "")
            MenuHelperCode = ReplacePseudoCode(MenuHelperCode, "allmenulist", MenuListArrayHtml, False, False)

            Dim PageMenuListArrayHtml As String = ""
            For Each LabVal As LabelValue In AllPageMenuList
                Dim MenuListArrayInita As String
                MenuListArrayInita = CodeSys("menulistarray")
                ' Value is wrapped as array text, so a Value of 'a','b' yields array('a','b');
                ' Label is used as the name as given, without sanitizing.
                MenuListArrayInita = ReplacePseudoCode(MenuListArrayInita, "menuarray", String.Format("array({0})", LabVal.Value), False, False)
                MenuListArrayInita = ReplacePseudoCode(MenuListArrayInita, "menuname", LabVal.Label, False, False)
                PageMenuListArrayHtml &= MenuListArrayInita
            Next
            MenuHelperCode = ReplacePseudoCode(MenuHelperCode, "allpagemenulist", PageMenuListArrayHtml, False, False)

            ' The style name is compared lowercased, so "Dropdown" takes this branch; any other
            ' value picks the navbar snippet and is also passed, lowercased, as the navbartype
            ' value.
            If SystemConfig.SelectedMenuStyle.SubMenuStyle.ToLower = "dropdown" Then
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "submenustylelisttag", CodeViews("submenustyledropdown"), False, False)
            Else
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "submenustylelisttag", CodeViews("submenustylenavbar"), False, False)
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "navbartype", SystemConfig.SelectedMenuStyle.SubMenuStyle.ToLower, False, False)
            End If
            Dim AppMenuHtmlCode As String
            ' Reads the menu markup from the path in SelectedMenuStyle.Html; a missing or
            ' unreadable file throws, and the Catch below then skips the rest of the header setup.
            AppMenuHtmlCode = My.Computer.FileSystem.ReadAllText(SystemConfig.SelectedMenuStyle.Html)
            If LoginRegistrationConfig.isConfigured Then
                AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "headernavbarnotlogin", CodeViews("headernavbarnotlogin"), False, False)
            End If
            If SystemConfig.InverseNavbar Then
                AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "navbartype", "inverse", False, False)
            Else
                AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "navbartype", "default", False, False)
            End If
            ' NavbarLightText True is passed as "dark" and False as "light"; the side nav mapping
            ' below follows the same pattern.
            If SystemConfig.TemplateInfo.NavbarLightText Then
                AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "navbartextcolor", "dark", False, False)
            Else
                AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "navbartextcolor", "light", False, False)
            End If
            If SystemConfig.SelectedMenuStyle.SideNavTextLight Then
                AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "sidenavbartextcolor", "dark", False, False)
            Else
                AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "sidenavbartextcolor", "light", False, False)
            End If
            ' These three style values are lowercased before substitution, so mixed-case settings
            ' such as "Left" arrive as "left".
            AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "sidenavbarbgvariant", SystemConfig.SelectedMenuStyle.SideNavBgColor.ToLower, False, False)
            AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "sidenavfixedpos", SystemConfig.SelectedMenuStyle.SideNavPosition.ToLower, False, False)
            AppMenuHtmlCode = ReplacePseudoCode(AppMenuHtmlCode, "navbarbgvariant", SystemConfig.TemplateInfo.NavbarVariant.ToLower, False, False)
            ' The fully filled menu markup is inserted into AppHeaderCode only after all of its
            ' own placeholders have been handled.
            AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "menuhtmlcontent", AppMenuHtmlCode, False, False)

            ' Both branches build the same per-menu include statements; the secured branch quotes
            ' the CSS class lists with double quotes and the unsecured one with single quotes.
            If LoginRegistrationConfig.isConfigured Then
                'secured page
                Dim MenuCode As String = CodeViews("pagemenusecured")
                For Each MenuObj As ProjectMenuObject In ProjectMenuCollection
                    If MenuObj.MenuList.Count > 0 And MenuObj.Include Then
                        Dim MenuElemCode As String

                        MenuElemCode = CodeViews("menuincludestatement")
                        MenuListArrayInit = CodeSys("arrmenuinit")
                        MenuListArrayInit = ReplacePseudoCode(MenuListArrayInit, "navbarname", SanitizeStringVariable(MenuObj.Key, "").ToLower, False, False)
                        MenuElemCode = ReplacePseudoCode(MenuElemCode, "arrmenuname", MenuListArrayInit, False, False)
                        ' The side test runs before the right/left test, so a key such as
                        ' "SideMenu" sends "menuclass" to ReplacePseudoCode twice: first with the
                        ' side classes, then with the mr-auto classes from the Else branch.
                        If MenuObj.Key.ToLower.Contains("side") Then
                            MenuElemCode = ReplacePseudoCode(MenuElemCode, "menuclass", " , ""nav navbar-nav w-100 flex-column align-self-start""", False, False)
                        End If
                        If MenuObj.Key.ToLower.Contains("right") Then
                            MenuElemCode = ReplacePseudoCode(MenuElemCode, "menuclass", " , ""navbar-nav ml-auto""", False, False)
                        Else
                            MenuElemCode = ReplacePseudoCode(MenuElemCode, "menuclass", " , ""navbar-nav mr-auto""", False, False)
                        End If
                        ' A menu type is supplied only when the style directory name contains
                        ' "collapse" and the key contains "side"; AccordionBehavior then chooses
                        ' "accordion" over "collapse".
                        If SystemConfig.SelectedMenuStyle.DirName.ToLower.Contains("collapse") And MenuObj.Key.ToLower.Contains("side") Then
                            If SystemConfig.SelectedMenuStyle.AccordionBehavior Then
                                MenuElemCode = ReplacePseudoCode(MenuElemCode, "menutype", " , ""accordion""", False, False)
                            Else
                                MenuElemCode = ReplacePseudoCode(MenuElemCode, "menutype", " , ""collapse""", False, False)
                            End If
                        End If

                        ' The target placeholder name joins "menuincludestatement" with the
                        ' sanitized, lowercased key; a key that sanitizes to "topmenu" targets
                        ' "menuincludestatementtopmenu".
                        AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "menuincludestatement" & SanitizeStringVariable(MenuObj.Key, "").ToLower, MenuElemCode, False, False)
                    End If
                Next
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "usermenuincludestatement", CodeViews("usermenuincludestatement"), False, False)
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "userprofileincludestatement", CodeViews("userprofileincludestatement"), False, False)
                ' When a photo field is configured, image snippets are used for both the small and
                ' large user icons; otherwise both get the same "usermenuicon" snippet.
                If LoginRegistrationConfig.PhotoField <> "" Then
                    AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "usermenuicon", CodeViews("usermenuimg"), False, False)
                    AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "usermenubigicon", CodeViews("usermenubigimg"), False, False)
                Else
                    AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "usermenuicon", CodeViews("usermenuicon"), False, False)
                    AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "usermenubigicon", CodeViews("usermenuicon"), False, False)
                End If
                ' The role label snippet is supplied only when some role permission type is set.
                If LoginRegistrationConfig.RolePermType <> RolePermType.None Then
                    AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "userrolelabel", CodeViews("userrolelabel"), False, False)
                End If
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "activeusernamefield", LoginRegistrationConfig.UserNameField, False, False)
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "activeuserphotofield", LoginRegistrationConfig.PhotoField, False, False)

                ' The login open and close condition snippets are supplied only in the secured
                ' branch.
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "ifloginconditionopen", CodeViews("ifloginconditionopen"), False, False)
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "ifnotloginconditionopen", CodeViews("ifnotloginconditionopen"), False, False)
                AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "ifloginconditionclose", CodeViews("ifloginconditionclose"), False, False)
            Else
                'unsecured page
                Dim MenuCode As String = CodeViews("pagemenu")
                For Each MenuObj As ProjectMenuObject In ProjectMenuCollection
                    If MenuObj.MenuList.Count > 0 And MenuObj.Include Then
                        Dim MenuElemCode As String

                        MenuElemCode = CodeViews("menuincludestatement")
                        MenuListArrayInit = CodeSys("arrmenuinit")
                        MenuListArrayInit = ReplacePseudoCode(MenuListArrayInit, "navbarname", SanitizeStringVariable(MenuObj.Key, "").ToLower, False, False)
                        MenuElemCode = ReplacePseudoCode(MenuElemCode, "arrmenuname", MenuListArrayInit, False, False)
                        If MenuObj.Key.ToLower.Contains("side") Then
                            MenuElemCode = ReplacePseudoCode(MenuElemCode, "menuclass", " , 'nav navbar-nav w-100 flex-column align-self-start'", False, False)
                        End If
                        If MenuObj.Key.ToLower.Contains("right") Then
                            MenuElemCode = ReplacePseudoCode(MenuElemCode, "menuclass", " , 'navbar-nav ml-auto'", False, False)
                        Else
                            MenuElemCode = ReplacePseudoCode(MenuElemCode, "menuclass", " , 'navbar-nav mr-auto'", False, False)
                        End If

                        If SystemConfig.SelectedMenuStyle.DirName.ToLower.Contains("collapse") And MenuObj.Key.ToLower.Contains("side") Then
                            If SystemConfig.SelectedMenuStyle.AccordionBehavior Then
                                MenuElemCode = ReplacePseudoCode(MenuElemCode, "menutype", " , ""accordion""", False, False)
                            Else
                                MenuElemCode = ReplacePseudoCode(MenuElemCode, "menutype", " , ""collapse""", False, False)
                            End If
                        End If
                        AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "menuincludestatement" & SanitizeStringVariable(MenuObj.Key, "").ToLower, MenuElemCode, False, False)
                    End If
                Next
            End If

            ' Runs in both branches, but only when no earlier step threw.
            AppHeaderCode = ReplacePseudoCode(AppHeaderCode, "headerpagelink", CodeViews("headerpagelink"), False, False)
        Catch ex As Exception
            ' Only the stack trace is logged, not the exception message, and the method returns
            ' normally.
            SetPublishLog(ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the jmname template (by default "menuarrayconstruct") with label, path, icon and
    ''' target; the result is returned by assigning to the function name.
    ''' </summary>
    Private Function SetLink(path As String, label As String, icon As String, target As String, Optional submenu As String = "", Optional jmname As String = "menuarrayconstruct") As String
        SetLink = CodeSys(jmname)
        SetLink = ReplacePseudoCode(SetLink, "label", label, False, False)
        SetLink = ReplacePseudoCode(SetLink, "path", path, False, False)
        SetLink = ReplacePseudoCode(SetLink, "icon", icon, False, False)
        SetLink = ReplacePseudoCode(SetLink, "target", target, False, False)
        ' A submenu entry is added only for non-empty text; passing array(...) yields ",", a
        ' carriage return, then 'submenu' => array(...).
        If submenu <> "" Then
            SetLink = ReplacePseudoCode(SetLink, "submenu", "," & vbCr & "'submenu' => " & submenu, False, False)
        End If
    End Function

    ''' <summary>
    ''' Returns the field name unchanged.
    ''' </summary>
    Public Function SetFieldDbName(field As String) As String
        Return field
    End Function

    Public Function SetMailAction(mail As SendActionMailSettings) As String
        SetMailAction = CodeActions("sendmailaction")
        SetMailAction = ReplacePseudoCode(SetMailAction, "mailtitle", mail.MailTitle, False, False)
        SetMailAction = ReplacePseudoCode(SetMailAction, "mailbody", mail.MailBody, False, False)
        ' The literal DEFAULT_EMAIL is inserted bare; any other recipient is wrapped in double
        ' quotes, so x becomes "x".
        If mail.ReceipientEmail = "DEFAULT_EMAIL" Then
            SetMailAction = ReplacePseudoCode(SetMailAction, "email", mail.ReceipientEmail, False, False)
        Else
            SetMailAction = ReplacePseudoCode(SetMailAction, "email", """" & mail.ReceipientEmail & """", False, False)
        End If
    End Function

    Public Sub BuildMasterDetailPages(MasterDetail As RecordDetailRelation)
        ' Pages are keyed by master and detail table, so masters "orders" and details "items" give
        ' "orders/items-pages.php"; a key already in AllMasterDetailPages makes the call a no-op.
        Dim PageName As String = String.Format("{0}/{1}-pages.php", MasterDetail.MasterTable, MasterDetail.DetailTable)
        If Not AllMasterDetailPages.Exists(Function(d) d.Label = PageName) Then
            Dim UserRoleCondition, UserRoleCondition_DetailView, RolePageAccessCondition As String
            UserRoleCondition = ""
            UserRoleCondition_DetailView = ""

            Dim Ctr As Integer = 0
            ' Only detail pages with Include set become tabs, and Ctr counts only these, so the
            ' first included page is the active one.
            Dim allshowpagetab As List(Of MasterDetailPage) = MasterDetail.DetailPage.FindAll(Function(d) d.Include)
            RolePageAccessCondition = ""
            For Each DetailPage As MasterDetailPage In allshowpagetab
                Dim MasterDetailPageCode, MasterDetailNavItem, PageTabId, DetailPageContent As String

                MasterDetailPageCode = CodeViews("masterdetailpage")
                MasterDetailNavItem = CodeViews("masterdetailnavitem")
                ' The tab id keeps the page name's case, while the link paths below use it
                ' lowercased.
                PageTabId = String.Format("{0}_{1}_{2}", MasterDetail.MasterTable, MasterDetail.DetailTable, DetailPage.PageName)

                DetailPageContent = CodeViews("masterdetailpagecontent")
                Dim DetailPageVal = MasterDetail.DetailTable & "/" & DetailPage.PageName
                ' If no action page matches, or its type is not list, add, view or edit,
                ' PageFullPath stays "" and an empty link is substituted.
                Dim ActionPage = GetActionPageByLink(DetailPageVal)
                Dim PageFullPath As String = ""
                If ActionPage IsNot Nothing Then
                    ' With DetailTable "items", page "List" and field "order_id", a list page
                    ' links to items/list/order_id/$field_value; add pages pass the field as a
                    ' query parameter, and view and edit pages append only $field_value.
                    If ActionPage.Type.ToLower = "list" Then
                        PageFullPath = String.Format("{0}/{1}/{2}/$field_value", MasterDetail.DetailTable, DetailPage.PageName.ToLower, MasterDetail.DetailFieldName)
                    ElseIf ActionPage.Type.ToLower = "add" Then
                        PageFullPath = String.Format("{0}/{1}/?{2}=$field_value", MasterDetail.DetailTable, DetailPage.PageName.ToLower, MasterDetail.DetailFieldName)
                    ElseIf ActionPage.Type.ToLower = "view" Or ActionPage.Type.ToLower = "edit" Then
                        PageFullPath = String.Format("{0}/{1}/$field_value", MasterDetail.DetailTable, DetailPage.PageName.ToLower)
                    End If
                End If

                ' Only the first tab is marked: its pane gets "active show" and its nav item
                ' "active".
                If Ctr = 0 Then
                    MasterDetailPageCode = ReplacePseudoCode(MasterDetailPageCode, "active", "active show", False, False)
                    MasterDetailNavItem = ReplacePseudoCode(MasterDetailNavItem, "active", "active", False, False)
                End If
                DetailPageContent = ReplacePseudoCode(DetailPageContent, "pagelink", PageFullPath, False, False)

                ' Only props with both a non-empty label and a non-empty value are kept, yet only
                ' the label is written: labels "id" and "name" give ", array('id' =>
                ' get_value('id'),'name' => get_value('name'))".
                Dim FieldProp As List(Of LabelValue) = DetailPage.PageFieldsProps.FindAll(Function(d) d.Label <> "" And d.Value <> "")
                If FieldProp.Count > 0 Then
                    DetailPageContent = ReplacePseudoCode(DetailPageContent, "arrpageprops", String.Format(", array({0})", String.Join(",", (From c As LabelValue In FieldProp Select $"'{c.Label}' => get_value('{c.Label}')").ToList)), False, False)
                End If
                MasterDetailPageCode = ReplacePseudoCode(MasterDetailPageCode, "pageid", PageTabId, False, False)
                MasterDetailPageCode = ReplacePseudoCode(MasterDetailPageCode, "pagecontent", DetailPageContent, False, False)

                MasterDetailNavItem = ReplacePseudoCode(MasterDetailNavItem, "pageid", PageTabId, False, False)
                MasterDetailNavItem = ReplacePseudoCode(MasterDetailNavItem, "pagetabtitle", DetailPage.TabTitle, False, False)

                ' With login and role permissions both set, the pane and the nav item are each
                ' wrapped in their own "rolepagecondition" keyed by the lowercased page name, and
                ' a path access rule is collected; otherwise both are appended unwrapped and
                ' RolePageAccessCondition stays "".
                If LoginRegistrationConfig.isConfigured And LoginRegistrationConfig.RolePermType <> RolePermType.None Then
                    Dim UserRoleCond As String = CodeViews("rolepagecondition")
                    UserRoleCond = ReplacePseudoCode(UserRoleCond, "pagetype", DetailPage.PageName.ToLower, False, False)
                    UserRoleCond = ReplacePseudoCode(UserRoleCond, "btncode", MasterDetailPageCode, False, False)
                    UserRoleCondition &= UserRoleCond

                    UserRoleCond = CodeViews("rolepagecondition")
                    UserRoleCond = ReplacePseudoCode(UserRoleCond, "pagetype", DetailPage.PageName.ToLower, False, False)
                    UserRoleCond = ReplacePseudoCode(UserRoleCond, "btncode", MasterDetailNavItem, False, False)
                    UserRoleCondition_DetailView &= UserRoleCond

                    Dim RolePageAccessCond As String = CodeViews("rolepagepathaccesscustom")
                    RolePageAccessCond = ReplacePseudoCode(RolePageAccessCond, "pagetype", DetailPage.PageName.ToLower, False, False)
                    RolePageAccessCond = ReplacePseudoCode(RolePageAccessCond, "pagepath", PageFullPath, False, False)
                    RolePageAccessCondition &= RolePageAccessCond
                Else
                    UserRoleCondition &= MasterDetailPageCode
                    UserRoleCondition_DetailView &= MasterDetailNavItem
                End If
                Ctr += 1
            Next

            Dim MasterDetailPageLayoutContent As String = CodeViews("masterdetailpagelayout")
            MasterDetailPageLayoutContent = ReplacePseudoCode(MasterDetailPageLayoutContent, "allnavitem", UserRoleCondition_DetailView, False, False)
            MasterDetailPageLayoutContent = ReplacePseudoCode(MasterDetailPageLayoutContent, "allpages", UserRoleCondition, False, False)
            MasterDetailPageLayoutContent = ReplacePseudoCode(MasterDetailPageLayoutContent, "allrolepageconditons", RolePageAccessCondition, False, False)
            ' The layout is stored with PageName as its label, which is what the duplicate check
            ' above looks up.
            Dim MasterDetailPage As New LabelValue(PageName, MasterDetailPageLayoutContent, "")
            AllMasterDetailPages.Add(MasterDetailPage)
        End If
    End Sub

    Public Function SetComponentShowCondition(Pcode As String, Varname As String) As String
        Dim showCondition As String = CodeViews("componentshowcondition")
        ' The variable name gets a leading "$", so "show_x" becomes "$show_x", and Pcode is placed
        ' between the opening and closing condition snippets.
        showCondition = ReplacePseudoCode(showCondition, "varname", "$" & Varname, False, False)
        Return showCondition & Pcode & CodeViews("componentshowconditionclose")
    End Function

    Public Sub UpdateCodes()
        ' Every accumulator is cleared or replaced with a new empty list, so results from an
        ' earlier run do not carry over into this generation.
        AllLangKeys.Clear()

        IncludeImagePreviewPlugin = False
        IncludeFormWizardPlugin = False
        IncludeRangeSliderPlugin = False
        IncludeInlineEditPlugin = False
        IncludeMomentJSPlugin = False
        IncludeInputMaskPlugin = False
        IncludeDatatTablePlugin = False
        Includehtmleditor = False
        IncludeInfiniteScroll = False
        Includedateplugin = False
        Includeselectizeditor = False
        Includechartplugin = False
        Includefileuploadplugin = False
        Includeeasypiechart = False

        AllClientEventsScripts = ""
        AllFormFilesSettings = New List(Of String)
        AllPageMenuList = New List(Of LabelValue)
        AllMasterDetailPages = New List(Of LabelValue)

        For Each phrase As AppLanguagePhrase In AppLanguagePhrases
            Dim SanLab As String = SanitizeLangLabel(phrase.Phrase)
            ' Phrases containing "{TableDisplayLabel}" are not seeded; unlike the translation
            ' helpers below, this loop adds keys without checking for duplicates.
            If Not phrase.Phrase.Contains("{TableDisplayLabel}") Then
                AllLangKeys.Add(New LabelValue(SanLab, phrase.Phrase, ""))
            End If
        Next

        For Each table As DBTable In ActiveTables
            If table.GeneratePage Then
                For Each pagetype As ActionPage In table.ActionPages
                    ' Edit pages are always generated, whatever their Generate flag; any other
                    ' page that is not generated has its model, controller and view code emptied,
                    ' so old output is not kept.
                    If pagetype.Generate Or pagetype.Name.ToLower = "edit" Then
                        GenerateCode(pagetype)
                    Else
                        pagetype.ModelCode = ""
                        pagetype.ControllerCode = ""
                        pagetype.ViewCode = ""
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Adds the sanitized phrase to AllLangKeys only once, matched by label, and returns a PHP
    ''' print_lang tag when multi-language is on, or else the raw phrase.
    ''' </summary>
    Public Function SetDefaultHtmlTranslation(Phrasekey As String, Phrase As String, Optional ElementID As String = "") As String
        Dim SanLab As String
        SanLab = SanitizeLangLabel(Phrase)
        If Not AllLangKeys.Exists(Function(d) d.Label = SanLab) Then
            AllLangKeys.Add(New LabelValue(SanLab, Phrase, ""))
        End If
        If SystemConfig.EnableMultiLanguage Then
            SetDefaultHtmlTranslation = "<?php print_lang('" & SanLab & "'); ?>"
        Else
            SetDefaultHtmlTranslation = Phrase
        End If
    End Function

    Public Function SanitizeLangLabel(LangLabel As String) As String
        If LangLabel <> "" Then
            ' After SanitizeStringVariable with "_", triple underscores and then double
            ' underscores collapse, so runs of two to four underscores end as one; the result is
            ' lowercased.
            SanitizeLangLabel = SanitizeStringVariable(LangLabel, "_").Replace("___", "_").Replace("__", "_").ToLower
        Else
            ' An empty label is returned as it is, without calling SanitizeStringVariable.
            SanitizeLangLabel = LangLabel
        End If
    End Function

    ''' <summary>
    ''' Same registration as SetDefaultHtmlTranslation, but returns a get_lang('…') PHP expression
    ''' or the phrase wrapped in double quotes, for use inside code rather than HTML.
    ''' </summary>
    Public Function SetDefaultTranslation(Phrasekey As String, Phrase As String, Optional ElementID As String = "") As String
        Dim SanLab As String
        SanLab = SanitizeLangLabel(Phrase)
        If Not AllLangKeys.Exists(Function(d) d.Label = SanLab) Then
            AllLangKeys.Add(New LabelValue(SanLab, Phrase, ""))
        End If
        If SystemConfig.EnableMultiLanguage Then
            SetDefaultTranslation = "get_lang('" & SanLab & "')"
        Else
            SetDefaultTranslation = """" & Phrase & """"
        End If
    End Function

    Private Function GetSubPageFormsControllerCall(MasterPage As ActionPage) As String
        ' The master path is "<table>/<page>" and is compared case-insensitively with each page's
        ' AddPageProperty.MasterForm.
        Dim SubPagePath As String = $"{MasterPage.Table.Name}/{MasterPage.Name}"
        GetSubPageFormsControllerCall = ""
        For Each dbt As DBTable In ActiveTables
            ' FirstOrDefault takes at most one matching page per table, so each table adds at most
            ' one controller call, in ActiveTables order.
            Dim sbtm As ActionPage = dbt.ActionPages.FirstOrDefault(Function(d) d.AddPageProperty.MasterForm.ToLower = SubPagePath.ToLower)
            If sbtm IsNot Nothing Then
                Dim controllercode As String = CodeActions("initdetailformcontrollerstatement")
                controllercode = ReplacePseudoCode(controllercode, "pagename", FormatClassName(sbtm.Table.Name), False, False)
                ' The controller name is the formatted class name lowercased plus "_controller",
                ' while the subtable name is the raw table name lowercased.
                controllercode = ReplacePseudoCode(controllercode, "controllername", FormatClassName(sbtm.Table.Name).ToLower & "_controller", False, False)
                controllercode = ReplacePseudoCode(controllercode, "subtablename", sbtm.Table.Name.ToLower, False, False)
                GetSubPageFormsControllerCall &= controllercode
            End If
        Next
    End Function

End Class
