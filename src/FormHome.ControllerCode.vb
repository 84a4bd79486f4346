' Builds the Vue page templates and the PHP controller files of a generated web project by filling
' named placeholders in code templates taken from CodeViews and CodeActions. SetPageVueTemplate
' renders one page's template. It also writes the API filter commands gathered in
' PHPCompApiFilterList into that page's ControllerCode, which SaveAllControllerCode reads for the
' register and account pages. SaveAllControllerCode assembles the index, account and
' password-manager code from LoginRegistrationConfig. It then writes the master-detail, per-table,
' shared, index and home controllers. The shared placeholder passes come from
' ReplaceAllLoginParamenter, ReplacePagePseudoHTMLLanguage, ReplaceCodeMultiLines and the
' regReplacePseudoCode strip.
Imports System.Text.RegularExpressions

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by SetPageVueTemplate before its components are rendered, so it holds the page most
    ''' recently passed there.
    ''' </summary>
    Public CurrentWorkingActionPage As ActionPage

    'for designer purpose
    Public Sub SetBrowsableProperty(Of T)(ByVal strPropertyName As String,
                                         ByVal bIsBrowsable As Boolean)
        Try
            ' If no property has this name, the collection indexer returns Nothing and reading
            ' Attributes throws; the catch below reports it. The attribute instance comes from
            ' TypeDescriptor and is changed in place, so the change applies to the property for
            ' type T rather than to one object.
            Dim oBrowseableAttribute = DirectCast(System.ComponentModel.TypeDescriptor.GetProperties(GetType(T))(strPropertyName).Attributes(GetType(System.ComponentModel.BrowsableAttribute)), System.ComponentModel.BrowsableAttribute)
            ' The private field "Browsable" is tried first, matched case-insensitively, and the
            ' backing field is the fallback. If neither exists, the result is Nothing and SetValue
            ' throws into the catch.
            Dim oBrowseableField = If(oBrowseableAttribute.GetType().GetField("Browsable", System.Reflection.BindingFlags.IgnoreCase Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic),
                                      oBrowseableAttribute.GetType().GetField("<Browsable>k__BackingField", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)) ' Mono keeps the value in the property's backing field
            oBrowseableField.SetValue(oBrowseableAttribute, bIsBrowsable)
        Catch ex As Exception
            ' Errors are only shown in a message box and not rethrown, so the caller cannot tell
            ' whether the attribute changed.
            MsgBox(ex.Message + " : Error Caused By SetBrowsableProperty")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the page template with every placeholder resolved. On an exception it logs and
    ''' returns what pagecode held: an empty string if the failure came before the final strip, or
    ''' the built template if it came after.
    ''' </summary>
    Public Function SetPageVueTemplate(AcPageComp As ActionPage) As String
        Dim pagecode As String = ""
        Try
            ' Both shared lists are cleared first, so the filter entries joined at the end belong
            ' to this page only and not to a page built earlier.
            PHPCompApiFilterList.Clear()
            PHPFilterTagsList.Clear()
            CurrentWorkingActionPage = AcPageComp

            Dim vuetemplete As String = CodeViews("pagecomponenttemplate")

            ' Ajax list pages get " ajax-page" in the ajaxpageclass slot. With PageStyle
            ' "InifinteScroll" the slot becomes " ajax-page infinite-scroll". Each value carries
            ' its own leading space.
            If AcPageComp.Type.ToLower() = "list" And AcPageComp.ListPageProperty.AjaxPage Then
                Dim classstring = " ajax-page"
                If AcPageComp.ListPageProperty.PaginationSettings.PageStyle = "InifinteScroll" Then classstring = classstring & " infinite-scroll"
                vuetemplete = ReplacePseudoCode(vuetemplete, "ajaxpageclass", classstring, False, False)
            End If


            ' View pages only ever get " ajax-page"; the infinite-scroll class applies to list
            ' pages alone.
            If AcPageComp.Type.ToLower() = "view" And AcPageComp.ViewPageProperty.AjaxPage Then
                vuetemplete = ReplacePseudoCode(vuetemplete, "ajaxpageclass", " ajax-page", False, False)
            End If


            ' List pages map TabularList to "table" and Grid to "grid". Any other list style
            ' leaves displaytype unfilled, and the strip below turns it into nothing.
            If AcPageComp.Type.ToLower() = "list" And AcPageComp.ListPageProperty.DisplayType = ListPageDisplayStyle.TabularList Then
                vuetemplete = ReplacePseudoCode(vuetemplete, "displaytype", "table", False, False)
            ElseIf AcPageComp.Type.ToLower() = "list" And AcPageComp.ListPageProperty.DisplayType = ListPageDisplayStyle.Grid Then
                vuetemplete = ReplacePseudoCode(vuetemplete, "displaytype", "grid", False, False)
            End If

            ' View pages map Tabular to "table" and Custom to "custom". Other view styles leave
            ' the slot for the strip, as list pages do.
            If AcPageComp.Type.ToLower() = "view" And AcPageComp.ViewPageProperty.DisplayType = ViewPageDisplayStyle.Tabular Then
                vuetemplete = ReplacePseudoCode(vuetemplete, "displaytype", "table", False, False)
            ElseIf AcPageComp.Type.ToLower() = "view" And AcPageComp.ViewPageProperty.DisplayType = ViewPageDisplayStyle.Custom Then
                vuetemplete = ReplacePseudoCode(vuetemplete, "displaytype", "custom", False, False)
            End If
            ' The page type is lowercased, so a Type of "List" fills pagetype with "list".
            vuetemplete = ReplacePseudoCode(vuetemplete, "pagetype", AcPageComp.Type.ToLower(), False, False)

            ' The component markup is inserted after the page-level replacements, so placeholders
            ' inside it are not filled by them. Any that regReplacePseudoCode matches are removed
            ' by the next line.
            vuetemplete = ReplacePseudoCode(vuetemplete, "componenttemplate", SetPageComponent(AcPageComp.ViewComponents), False, False)
            pagecode = regReplacePseudoCode.Replace(vuetemplete, "")
            ' Filter values are concatenated in the list's enumeration order with no separator.
            ' When the list is empty the result is "", and the marker below is simply removed.
            Dim compfilterstring = ""
            If PHPCompApiFilterList.Count > 0 Then
                For Each pf In PHPCompApiFilterList
                    compfilterstring &= pf.Value
                Next
            End If
            ' The marker "//page filter command" is replaced only where it still exists. Once
            ' replaced, a later call for the same page finds no marker and leaves ControllerCode
            ' unchanged.
            AcPageComp.ControllerCode = AcPageComp.ControllerCode.Replace("//page filter command", compfilterstring)
            'changing apifilter if necessary

        Catch ex As Exception
            ' Only the stack trace is logged, under the "Setpagecomponents" prefix, and the
            ' exception is not rethrown.
            SetPublishLog("Setpagecomponents" & ex.StackTrace)
        End Try
        Return pagecode
    End Function

    ''' <summary>
    ''' Removes whitespace-only lines in place through ByRef. In multiline mode \s+ can span several
    ''' blank lines, and [\r\n]* takes the breaks that follow. For example, "a\r\n   \r\n\r\nb"
    ''' becomes "a\r\nb".
    ''' </summary>
    Public Sub ReplaceCodeMultiLines(ByRef code As String)
        ' Define the regular expression pattern
        Dim pattern As String = "^\s+$[\r\n]*"
        ' Replace empty lines with the replacement string
        code = Regex.Replace(code, pattern, String.Empty, RegexOptions.Multiline)
    End Sub

    ''' <summary>
    ''' Builds and writes every controller file. Login-specific code is assembled only when login is
    ''' configured. The index code keeps its leftover placeholders until after SharedController is
    ''' written, and the index and home files are written last.
    ''' </summary>
    Private Sub SaveAllControllerCode()
        ' "BaseController" is the default parent, and "SecureController" is used once login is
        ' configured. The chosen name fills the controllertype slot in the account, master-detail,
        ' per-table, index and home code.
        Dim controllertype = "BaseController"
        'add evvanex authencation class 

        If LoginRegistrationConfig.isConfigured Then controllertype = "SecureController"

        Dim passwordmanagercontroller = ""
        Dim indexclasscode = ""
        Dim accountclasscode = ""
        If LoginRegistrationConfig.isConfigured Then
            ' The password-reset functions are read as a file from the sample-code directory, not
            ' from CodeActions. A missing file throws out of this method, since there is no Try
            ' here.
            passwordmanagercontroller = My.Computer.FileSystem.ReadAllText(SystemSampleCodesDirectory & "passwordresetfunctions.php")
            accountclasscode = CodeActions("account_class_controller")
            indexclasscode = CodeActions("index_class_controller")
            ' logintable is Nothing when no active table has the configured name; the account-page
            ' lookups below guard against that with ?. and the soft-delete check tests it.
            Dim logintable = ActiveTables.FirstOrDefault(Function(e) e.Name = LoginRegistrationConfig.LoginTable)
            ' Everything in this block runs only when users may register. That covers the
            ' email-change handling of the account code, so with registration off those slots are
            ' left for the strip.
            If LoginRegistrationConfig.AllowUserToRegister Then
                ''register
                indexclasscode = ReplacePseudoCode(indexclasscode, "registerfunction", LoginRegistrationConfig.RegisterActionPage.ControllerCode, False, False)
                'password reset is enable in class task code
                If LoginRegistrationConfig.PasswordReset And LoginRegistrationConfig.PasswordResetInterval <> "" Then
                    ' The reset statements are added only when reset is enabled and an interval is
                    ' given. The interval is trimmed before it is inserted.
                    Dim passresetterterm As String = CodeActions("passwordresetregisterstatement")
                    passresetterterm = ReplacePseudoCode(passresetterterm, "passwordresetinterval", LoginRegistrationConfig.PasswordResetInterval.Trim, False, False)
                    indexclasscode = ReplacePseudoCode(indexclasscode, "passwordresetregisterstatement", passresetterterm, False, False)
                    Dim checkpasswordexpirestatement As String = CodeActions("passwordresetloginstatement")
                    indexclasscode = ReplacePseudoCode(indexclasscode, "checkpasswordexpire", checkpasswordexpirestatement, False, False)
                End If
                ' With verification on, the login check is added and an email change resets the
                ' status. The fragment ",'email_status'=>'not verified'" has a leading comma so it
                ' continues a list already present in the template.
                If LoginRegistrationConfig.EnableEmailVerification Then
                    Dim emailverifyfunc As String = CodeActions("emailverificationfunctions")
                    indexclasscode = ReplacePseudoCode(indexclasscode, "emailverificationfunctions", emailverifyfunc, False, False)

                    indexclasscode = ReplacePseudoCode(indexclasscode, "checkemailverification", CodeActions("logincheckemailstatusstatement"), False, False)

                    ''change the email to not verified
                    accountclasscode = ReplacePseudoCode(accountclasscode, "changeemailactionafter", CodeActions("emailchange_verify"), False, False)
                    accountclasscode = ReplacePseudoCode(accountclasscode, "setemailstatusafter", ",'email_status'=>'not verified'", False, False)
                Else
                    ' Without verification, the email-change slot gets the no-verify snippet and
                    ' setemailstatusafter stays for the strip.
                    accountclasscode = ReplacePseudoCode(accountclasscode, "changeemailactionafter", CodeActions("emailchange_no_verify"), False, False)
                End If

                'check account activated 
                If LoginRegistrationConfig.AdminApproveAccount Then
                    ' The account-activation check is inserted only when an administrator must
                    ' approve accounts.
                    Dim checkaccountactivated As String = CodeActions("checkaccountactivated")
                    indexclasscode = ReplacePseudoCode(indexclasscode, "checkaccountactivated", checkaccountactivated, False, False)
                End If
            End If
            ' This lookup runs even when registration is off, so RegisterActionPage must exist
            ' whenever login is configured. With no matching field, the default hashing below is
            ' used.
            Dim passwordfield = LoginRegistrationConfig.RegisterActionPage.FormFields.FirstOrDefault(Function(d) d.FieldName = LoginRegistrationConfig.PasswordField)
            ' "PHP_Default" and "No Hashing" choose fixed snippets. Any other PasswordHashing
            ' value is inserted verbatim into the hashfunction slot of both the index and the
            ' password-manager code. No matching password field falls back to the default
            ' snippets.
            If passwordfield IsNot Nothing Then
                'set password hashing
                If passwordfield.TextBoxPasswordProperties.PasswordHashing = "PHP_Default" Then
                    indexclasscode = ReplacePseudoCode(indexclasscode, "passwordverifystatement", CodeActions("passwordverifydefault"), False, False)
                    passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "passwordverifystatement", CodeActions("pmanager_passwordhashstatement"), False, False)
                ElseIf passwordfield.TextBoxPasswordProperties.PasswordHashing = "No Hashing" Then 'no hash
                    indexclasscode = ReplacePseudoCode(indexclasscode, "passwordverifystatement", CodeActions("passwordverifynohashing"), False, False)
                    passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "passwordverifystatement", CodeActions("pmanager_passwordnohashstatement"), False, False)
                Else
                    'php simple hashing
                    indexclasscode = ReplacePseudoCode(indexclasscode, "passwordverifystatement", CodeActions("passwordverifysimplehashing"), False, False)
                    indexclasscode = ReplacePseudoCode(indexclasscode, "hashfunction", passwordfield.TextBoxPasswordProperties.PasswordHashing, False, False)
                    passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "passwordverifystatement", CodeActions("pmanager_passwordsimplehashstatement"), False, False)
                    passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "hashfunction", passwordfield.TextBoxPasswordProperties.PasswordHashing, False, False)
                End If
            Else
                indexclasscode = ReplacePseudoCode(indexclasscode, "passwordverifystatement", CodeActions("passwordverifydefault"), False, False)
                passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "passwordverifystatement", CodeActions("pmanager_passwordhashstatement"), False, False)
            End If


            ' The password manager always gets an interval, and "3 months" is used when none is
            ' configured. The index code received the interval only in the reset branch above.
            If LoginRegistrationConfig.PasswordResetInterval <> "" Then
                passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "passwordresetinterval", LoginRegistrationConfig.PasswordResetInterval.Trim, False, False)
            Else
                passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "passwordresetinterval", "3 months", False, False)
            End If
            passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "csrfcheckstatment", CodeActions("csrfcheckstatment"), False, False) 'check csrkf

            ' References to "accountedit.php" in the edit page's code are rewritten to "edit.php"
            ' before insertion. With no login table or no such page, editaccountfunction is left
            ' for the strip.
            Dim AccountEditPage = logintable?.ActionPages.FirstOrDefault(Function(f) f.Name.ToLower = "accountedit")
            If AccountEditPage IsNot Nothing Then
                Dim eremovd = AccountEditPage.ControllerCode
                eremovd = eremovd.Replace("accountedit.php", "edit.php")
                accountclasscode = ReplacePseudoCode(accountclasscode, "editaccountfunction", eremovd, False, False)
            End If

            Dim AccountViewPage = logintable?.ActionPages.FirstOrDefault(Function(f) f.Name.ToLower = "accountview")
            If AccountViewPage IsNot Nothing Then
                accountclasscode = ReplacePseudoCode(accountclasscode, "viewaccountfunction", AccountViewPage.ControllerCode, False, False)
            End If

            ' Starts from the default auth statement. "Username Or Email" swaps in the second
            ' template, and "Email Only" points its usernamefield slot at the email field; both
            ' require a non-empty EmailField.
            Dim codeauth As String = CodeActions("login_auth_method_statement")
            ' The email-only swap edits codeauth before it is inserted into authmethodstatement. Done later, the
            ' usernamefield replacement would fill that slot with the username field
            ' instead.
            If LoginRegistrationConfig.AuthMethod = "Username Or Email" And LoginRegistrationConfig.EmailField <> "" Then
                codeauth = CodeActions("login_auth_method_statement2")
            ElseIf LoginRegistrationConfig.AuthMethod = "Email Only" And LoginRegistrationConfig.EmailField <> "" Then
                codeauth = ReplacePseudoCode(codeauth, "usernamefield", LoginRegistrationConfig.EmailField, False, False)
            End If

            ' The soft-delete statement is built once, filled with the login table's delete field
            ' and value, and the same text goes into the account, index and password-manager code.
            If logintable IsNot Nothing AndAlso logintable.EnbleSoftDelete Then
                Dim sodelstatement As String = CodeActions("softdeletestatement")
                sodelstatement = ReplacePseudoCode(sodelstatement, "deletefieldname", logintable.DeletedFieldName, False, False)
                sodelstatement = ReplacePseudoCode(sodelstatement, "deletevalue", logintable.DeletedFieldValue, False, False)
                accountclasscode = ReplacePseudoCode(accountclasscode, "softdeletestatement", sodelstatement, False, False)
                indexclasscode = ReplacePseudoCode(indexclasscode, "softdeletestatement", sodelstatement, False, False)
                passwordmanagercontroller = ReplacePseudoCode(passwordmanagercontroller, "softdeletestatement", sodelstatement, False, False)
            Else
                accountclasscode = ReplacePseudoCode(accountclasscode, "softdeletestatement", "", False, False)
                accountclasscode = ReplacePseudoCode(accountclasscode, "softdeletestatement", "", False, False)
                accountclasscode = ReplacePseudoCode(accountclasscode, "softdeletestatement", "", False, False)
            End If

            ' The auth statement is inserted before the field placeholders below are filled, so
            ' placeholders inside it are replaced too. Moving it after those replacements would leave them
            ' unfilled.
            indexclasscode = ReplacePseudoCode(indexclasscode, "authmethodstatement", codeauth, False, False)
            indexclasscode = ReplacePseudoCode(indexclasscode, "emailfield", LoginRegistrationConfig.EmailField, False, False)
            indexclasscode = ReplacePseudoCode(indexclasscode, "usernamefield", LoginRegistrationConfig.UserNameField, False, False)
            indexclasscode = ReplacePseudoCode(indexclasscode, "userphotofield", LoginRegistrationConfig.PhotoField, False, False)
            indexclasscode = ReplacePseudoCode(indexclasscode, "passwordfield", LoginRegistrationConfig.PasswordField, False, False)
            indexclasscode = ReplacePseudoCode(indexclasscode, "tablename", LoginRegistrationConfig.LoginTable, False, False)
            indexclasscode = ReplacePseudoCode(indexclasscode, "defaultpage", SystemConfig.DefaultPage, False, False)
            indexclasscode = ReplacePseudoCode(indexclasscode, "useridfield", LoginRegistrationConfig.UserIDField, False, False)
            ' The CSRF snippet is inserted after the index field passes, so field placeholders
            ' inside it are filled only by ReplaceAllLoginParamenter further down.
            indexclasscode = ReplacePseudoCode(indexclasscode, "csrfcheckstatment", CodeActions("csrfcheckstatment"), False, False) 'check csrkf
            ' Each login or logout hook is added only when its text is non-blank. The text goes
            ' unchanged into the snippet's statement slot. The logout hooks reuse the
            ' "actionbeforelogin" and "actionafterlogin" snippets with different target slots.
            If LoginRegistrationConfig.ActionBeforeLogin.Trim <> "" Then
                Dim thfn As String = CodeActions("actionbeforelogin")
                thfn = ReplacePseudoCode(thfn, "statement", LoginRegistrationConfig.ActionBeforeLogin, False, False)
                indexclasscode = ReplacePseudoCode(indexclasscode, "actionbeforeexecution", thfn, False, False)
            End If

            If LoginRegistrationConfig.ActionAfterLogin.Trim <> "" Then
                Dim thfn As String = CodeActions("actionafterlogin")
                thfn = ReplacePseudoCode(thfn, "statement", LoginRegistrationConfig.ActionAfterLogin, False, False)
                indexclasscode = ReplacePseudoCode(indexclasscode, "actionafterexecution", thfn, False, False)
            End If

            If LoginRegistrationConfig.ActionBeforeLogout.Trim <> "" Then
                Dim thfn As String = CodeActions("actionbeforelogin")
                thfn = ReplacePseudoCode(thfn, "statement", LoginRegistrationConfig.ActionBeforeLogout, False, False)
                indexclasscode = ReplacePseudoCode(indexclasscode, "logoutactionbeforeexecution", thfn, False, False)
            End If

            If LoginRegistrationConfig.ActionAfterLogout.Trim <> "" Then
                Dim thfn As String = CodeActions("actionafterlogin")
                thfn = ReplacePseudoCode(thfn, "statement", LoginRegistrationConfig.ActionAfterLogout, False, False)
                indexclasscode = ReplacePseudoCode(indexclasscode, "logoutactionafterexecution", thfn, False, False)
            End If

            'replace for the account class
            accountclasscode = ReplacePseudoCode(accountclasscode, "emailfield", LoginRegistrationConfig.EmailField, False, False)
            accountclasscode = ReplacePseudoCode(accountclasscode, "usernamefield", LoginRegistrationConfig.UserNameField, False, False)
            accountclasscode = ReplacePseudoCode(accountclasscode, "userphotofield", LoginRegistrationConfig.PhotoField, False, False)
            accountclasscode = ReplacePseudoCode(accountclasscode, "passwordfield", LoginRegistrationConfig.PasswordField, False, False)
            accountclasscode = ReplacePseudoCode(accountclasscode, "csrfcheckstatment", CodeActions("csrfcheckstatment"), False, False) 'check csrkf
            accountclasscode = ReplacePseudoCode(accountclasscode, "tablename", LoginRegistrationConfig.LoginTable, False, False)
            accountclasscode = ReplacePseudoCode(accountclasscode, "defaultpage", SystemConfig.DefaultPage, False, False)
            accountclasscode = ReplacePseudoCode(accountclasscode, "useridfield", LoginRegistrationConfig.UserIDField, False, False)

            'check audilog
            If SystemConfig.EnableAuditLog Then
                ' Login and logout success entries require LogUserLogins, and failed-login entries
                ' require both flags. Email-change and account-view entries are added whenever the
                ' audit log is on. Their failure entries need LogFailedRequest.
                Dim logscheme = SystemConfig.LogScheme
                Dim logsuccessstatement As String = CodeActions("logactionsuccess")
                If logscheme.LogUserLogins Then
                    logsuccessstatement = ReplacePseudoCode(logsuccessstatement, "logaction", "userlogin", False, False)
                    indexclasscode = ReplacePseudoCode(indexclasscode, "indexauditlogsuccess", logsuccessstatement, False, False)
                    ' The snippet is reloaded before each use because the previous fill consumed
                    ' its logaction slot, and reusing the filled text would log the wrong action.
                    logsuccessstatement = CodeActions("logactionsuccess")
                    logsuccessstatement = ReplacePseudoCode(logsuccessstatement, "logaction", "userlogout", False, False)
                    indexclasscode = ReplacePseudoCode(indexclasscode, "indexauditlogoutsuccess", logsuccessstatement, False, False)
                    If logscheme.LogFailedRequest Then
                        Dim logfailedstatement As String = CodeActions("logactionfailed")
                        logfailedstatement = ReplacePseudoCode(logfailedstatement, "logaction", "userlogin", False, False)
                        indexclasscode = ReplacePseudoCode(indexclasscode, "indexauditlogfailed", logfailedstatement, False, False)
                    End If
                End If

                logsuccessstatement = CodeActions("logactionsuccess")
                logsuccessstatement = ReplacePseudoCode(logsuccessstatement, "logaction", "emailchange", False, False)
                accountclasscode = ReplacePseudoCode(accountclasscode, "accountauditlogemailsuccess", logsuccessstatement, False, False)

                logsuccessstatement = CodeActions("logactionsuccess")
                logsuccessstatement = ReplacePseudoCode(logsuccessstatement, "logaction", "accountview", False, False)
                accountclasscode = ReplacePseudoCode(accountclasscode, "accountauditlogsuccess", logsuccessstatement, False, False)
                If logscheme.LogFailedRequest Then
                    Dim logfailedstatement As String = CodeActions("logactionfailed")
                    logfailedstatement = ReplacePseudoCode(logfailedstatement, "logaction", "emailchange", False, False)
                    accountclasscode = ReplacePseudoCode(accountclasscode, "accountauditlogemailfailed", logfailedstatement, False, False)
                    logfailedstatement = CodeActions("logactionfailed")
                    logfailedstatement = ReplacePseudoCode(logfailedstatement, "logaction", "accountview", False, False)
                    accountclasscode = ReplacePseudoCode(accountclasscode, "accountauditlogfailed", logfailedstatement, False, False)
                End If
            End If

            accountclasscode = ReplacePseudoCode(accountclasscode, "controllertype", controllertype, False, False)
            ' This fills useridfield with the login table's primary key. Index and account code
            ' already had useridfield set from UserIDField above, so here only the
            ' password manager code gets the primary key.
            ReplaceAllLoginParamenter(accountclasscode)
            ReplaceAllLoginParamenter(indexclasscode)
            ReplaceAllLoginParamenter(passwordmanagercontroller)
            ' Index code is not stripped here. Its leftover placeholders are removed after SharedController is written, once
            ' the language function is inserted.
            accountclasscode = regReplacePseudoCode.Replace(accountclasscode, "")
            passwordmanagercontroller = regReplacePseudoCode.Replace(passwordmanagercontroller, "")
            accountclasscode = ReplacePagePseudoHTMLLanguage(accountclasscode, False, True)
            accountclasscode = accountclasscode.Replace("_!!_", "__")
            passwordmanagercontroller = ReplacePagePseudoHTMLLanguage(passwordmanagercontroller, False, True)
            passwordmanagercontroller = passwordmanagercontroller.Replace("_!!_", "__")
            ReplaceCodeMultiLines(accountclasscode)
            ReplaceCodeMultiLines(passwordmanagercontroller)
        Else
            ' Without login only the index code is produced. The account and password-manager
            ' strings stay "", so their files below contain just the "<?php" line.
            indexclasscode = CodeActions("index_no_login_class_controller")
        End If
        ' MasterDetailControllerCode is written as built elsewhere, with only controllertype
        ' filled here.
        MasterDetailControllerCode = ReplacePseudoCode(MasterDetailControllerCode, "controllertype", controllertype, False, False)
        WriteProjectFile(ProjectDir & ControllerDir & "MasterdetailController.php", MasterDetailControllerCode)
        WriteProjectFile(ProjectDir & ControllerDir & "AccountController.php", "<?php " & vbNewLine & accountclasscode)
        WriteProjectFile(ProjectDir & ControllerDir & "PasswordmanagerController.php", "<?php " & vbNewLine & passwordmanagercontroller)

        'added multi lang setter
        If SystemConfig.EnableMultiLanguage Then
            ' The language setter goes into the index code while its placeholders are still
            ' intact, which is why the index strip waits until later.
            indexclasscode = ReplacePseudoCode(indexclasscode, "setlanguagefunction", CodeActions("setlanguagefunction"), False, False)
        End If


        'save home class controller
        Dim homeclasscontroller As String = CodeActions("dashboard_class_controller")
        ' A single include is used when there are at most one dashboard page, no login, or no role
        ' permissions. Otherwise each non-home page gets a role-guarded include; for example,
        ' roles "Admin" and "Editor" become 'admin', 'editor'.
        If DashboardPages.Count <= 1 Or Not LoginRegistrationConfig.isConfigured Or LoginRegistrationConfig.RolePermType = RolePermType.None Then 'set single dashboard
            homeclasscontroller = ReplacePseudoCode(homeclasscontroller, "dashboardincludeviewstatements", CodeActions("dashboardincludeviewstatement"), False, False)
        Else
            'set other dashboard
            Dim allinclude = ""
            For Each dcp In DashboardPages
                ' The home page is skipped in the loop; its closing include is appended last, after
                ' the loop. Page names are lowercased.
                If dcp.Name.ToLower <> "home" Then
                    Dim dinc As String = CodeActions("dashboardincludeviewstatementsmultiple")
                    dinc = ReplacePseudoCode(dinc, "pagename", dcp.Name.ToLower, False, False)
                    dinc = ReplacePseudoCode(dinc, "pageroles", String.Join(", ", dcp.PageUserRoles.Select(Function(r) "'" & r.ToLower & "'")), False, False)
                    allinclude &= dinc
                End If
            Next
            allinclude &= CodeActions("dashboardincludeviewstatementhomeends")
            homeclasscontroller = ReplacePseudoCode(homeclasscontroller, "dashboardincludeviewstatements", allinclude, False, False)
        End If

        'save class code
        Dim classcode = ""
        ' Each active table produces one controller named FormatClassName(name) plus
        ' "Controller.php". A failed write is logged and the loop goes on to the next table.
        For Each clas In ActiveTables
            classcode = generateClassCode(clas)
            'replace the base controller
            classcode = ReplacePseudoCode(classcode, "controllertype", controllertype, False, False)
            'don't replace the language at this point
            classcode = ReplacePagePseudoHTMLLanguage(classcode, False, True)
            classcode = classcode.Replace("_!!_", "__")
            ReplaceCodeMultiLines(classcode)
            Try
                WriteProjectFile(ProjectDir & ControllerDir & FormatClassName(clas.Name) & "Controller.php", "<?php " & vbNewLine & classcode)
            Catch ex As Exception
                SetPublishLog(ex.StackTrace)
            End Try
        Next

        ' Leftover index placeholders are removed now that the language setter has been inserted.
        indexclasscode = regReplacePseudoCode.Replace(indexclasscode, "") 'replace all system copy

        'general replacement
        indexclasscode = ReplacePseudoCode(indexclasscode, "controllertype", controllertype, False, False)
        homeclasscontroller = ReplacePseudoCode(homeclasscontroller, "controllertype", controllertype, False, False)

        'save the shared controller
        Dim sharedclasscontroller As String = CodeActions("components_class_controller")
        ' When SharedControllerFunctions is empty, the allclassfunctions slot is simply stripped
        ' on the next line.
        If Not SharedControllerFunctions = "" Then
            sharedclasscontroller = ReplacePseudoCode(sharedclasscontroller, "allclassfunctions", SharedControllerFunctions, False, False)
        End If
        sharedclasscontroller = regReplacePseudoCode.Replace(sharedclasscontroller, "")
        Try
            WriteProjectFile(ProjectDir & ControllerDir & "SharedController.php", "<?php " & vbNewLine & sharedclasscontroller)
        Catch ex As Exception
            SetPublishLog(ex.StackTrace)
        End Try

        ' Language tags in the index and home code are replaced only after SharedController is
        ' written, and both files are written last.
        indexclasscode = ReplacePagePseudoHTMLLanguage(indexclasscode, False, True)
        indexclasscode = indexclasscode.Replace("_!!_", "__")
        ReplaceCodeMultiLines(indexclasscode)
        homeclasscontroller = ReplacePagePseudoHTMLLanguage(homeclasscontroller, False, True)
        homeclasscontroller = homeclasscontroller.Replace("_!!_", "__")
        WriteProjectFile(ProjectDir & ControllerDir & "IndexController.php", "<?php " & vbNewLine & indexclasscode)
        WriteProjectFile(ProjectDir & ControllerDir & "HomeController.php", "<?php " & vbNewLine & homeclasscontroller)

    End Sub

    ''' <summary>
    ''' Fills the login-field placeholders in the caller's string through ByRef, and does nothing
    ''' when login is not configured. Any exception is swallowed, so replacements already made stay
    ''' in place.
    ''' </summary>
    Private Sub ReplaceAllLoginParamenter(ByRef co As String)
        Try
            If LoginRegistrationConfig.isConfigured Then
                co = ReplacePseudoCode(co, "defaultpage", SystemConfig.DefaultPage, False, False)
                co = ReplacePseudoCode(co, "emailfield", LoginRegistrationConfig.EmailField, False, False)
                co = ReplacePseudoCode(co, "passwordfield", LoginRegistrationConfig.PasswordField, False, False)
                co = ReplacePseudoCode(co, "tablename", LoginRegistrationConfig.LoginTable, False, False)
                co = ReplacePseudoCode(co, "usernamefield", LoginRegistrationConfig.UserNameField, False, False)
                co = ReplacePseudoCode(co, "userphotofield", LoginRegistrationConfig.PhotoField, False, False)
                ' useridfield receives the login table's primary key. If no active table has the
                ' login table's name, First throws and the empty catch leaves this slot unfilled
                ' while the earlier fields are kept.
                co = ReplacePseudoCode(co, "useridfield", ActiveTables.First(Function(d) d.Name = LoginRegistrationConfig.LoginTable).PrimaryKey, False, False)
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Underscores are dropped from the page name before formatting. For example, ("orders",
    ''' "view_item") becomes FormatClassName("orders") &amp; FormatClassName("viewitem") &amp;
    ''' "Component".
    ''' </summary>
    Public Function GetVueComponentName(tbname As String, pagename As String) As String
        pagename = pagename.Replace("_", "")
        Return FormatClassName(tbname) & FormatClassName(pagename) & "Component"
    End Function

    ''' <summary>
    ''' The table part is only sanitised, while the page part is also proper-cased by StrConv. If
    ''' sanitising leaves "viewitem" unchanged, "view_item" contributes "Viewitem".
    ''' </summary>
    Public Function GetVueComponentID(tbname As String, pagename As String) As String
        pagename = pagename.Replace("_", "")
        Return AppFunc.SanitizeStringVariable(tbname, "") & StrConv(AppFunc.SanitizeStringVariable(pagename, ""), VbStrConv.ProperCase)
    End Function

    ''' <summary>
    ''' Both names are lowercased, so table "Orders" with page "View" gives "orders/view".
    ''' </summary>
    Public Function GetPageApiPath(page As ActionPage) As String
        Return page.Table.Name.ToLower & "/" & page.Name.ToLower
    End Function

    ''' <summary>
    ''' Each language key found by regReplacePseudoHtmlLang is looked up by CodeID, and every
    ''' "[html-lang-key]" occurrence is replaced with its translation. Unknown keys stay in the
    ''' text. A repeated key does no harm because its first replacement already removed every copy.
    ''' </summary>
    Public Function ReplacePagePseudoHTMLLanguage(page As String, Optional ishtml As Boolean = True, Optional inquote As Boolean = True) As String
        Try
            ' The match collection is bound to the original input string, so reassigning page
            ' inside the loop does not change which matches are visited.
            For Each langMatch As Match In regReplacePseudoHtmlLang.Matches(page)
                Dim langkey = langMatch.Groups(1).Value
                Dim phrase = AppLanguagePhrases.FirstOrDefault(Function(f) f.CodeID = langkey)
                If phrase IsNot Nothing Then
                    Dim translation = ""
                    If ishtml Then
                        translation = SetDefaultHtmlTranslation("", phrase.Phrase, "")
                    Else
                        translation = SetDefaultTranslation("", phrase.Phrase, "")
                        ' Surrounding double quotes are trimmed only for non-HTML text with
                        ' inquote False. Every call shown here passes inquote True, so quotes are
                        ' kept.
                        If inquote = False Then translation = translation.Trim(Chr(34))
                    End If
                    Dim replaceValue = "[html-lang-" & langkey & "]"
                    page = page.Replace(replaceValue, translation)
                End If
            Next
        Catch ex As Exception
            ' On an exception the message is logged and the page is returned with the replacements
            ' made so far.
            Writelog(ex.Message, True)
        End Try
        Return page
    End Function


End Class
