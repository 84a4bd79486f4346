' Fills the placeholders of the generated PHP project's controller, configuration and access-level
' templates from the designer's settings, mostly through repeated ReplacePseudoCode calls on
' form-level string fields. SetProjectSystemController rewrites ProjectSystemControllerCode and
' ProjectSystemSecureControllerCode, SetProjectConfig and SetProjectAuditLog rewrite
' ProjectConfigCode, and SetProjectAccessLevel rewrites ResourceAccessLevelCode, each reading and
' replacing its field in place. Smaller fragments come from CodeActions and CodeSys, are filled
' first and then spliced into the larger template. Optional sections are either filled or cleared
' by a literal Replace of their __name marker or by the shared regReplacePseudoCode pattern, so
' clearing must come after filling. SetMenuListArray renders a menu tree recursively as nested
' array(...) text.
Imports System.Text.RegularExpressions

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    Private Sub SetProjectSystemController()
        ' Builds a quoted, comma-separated list of the pages that skip authentication. For
        ' example, {"index", "login"} becomes "'index', 'login', ", and the trims below reduce it
        ' to "'index', 'login'". An empty list leaves an empty string.
        Dim openPages As String = ""
        For Each pagename As String In LoginRegistrationConfig.ExcludeAuthList
            openPages &= String.Format("'{0}', ", pagename)
        Next
        openPages = openPages.Trim().Trim(",")

        Dim allfileuploadsettings As String = ""
        ' File-upload settings are concatenated with no separator. Matches of regReplacePseudoCode
        ' are then stripped from the joined text. With no settings, the placeholder is still
        ' filled, but with an empty string.
        If AllFormFilesSettings.Count > 0 Then
            allfileuploadsettings = String.Join("", AllFormFilesSettings)
            allfileuploadsettings = regReplacePseudoCode.Replace(allfileuploadsettings, "")
        End If

        Dim auditlogcode As String = ""
        ' The audit-log fragment is built only when audit logging is on. Otherwise it stays empty,
        ' and the auditlogcode placeholder further down is filled with nothing.
        If SystemConfig.EnableAuditLog Then
            auditlogcode = CodeActions("auditlogcode")
            auditlogcode = ReplacePseudoCode(auditlogcode, "loglocation", SystemConfig.LogScheme.LogLocation.ToLower, False, False)
            auditlogcode = ReplacePseudoCode(auditlogcode, "logtablename", SystemConfig.LogScheme.DataBaseTableName, False, False)
            auditlogcode = ReplacePseudoCode(auditlogcode, "logfilename", SystemConfig.LogScheme.LogFileName, False, False)
            auditlogcode = ReplacePseudoCode(auditlogcode, "logfilecontent", SystemConfig.LogScheme.LogFileContent, False, False)

            ' A comma list such as x,y is turned into "x","y": outer quotes are trimmed first so
            ' they are not doubled, then each comma becomes a closing quote, a comma and an
            ' opening quote. When no receiver is set, this placeholder is left for the final regex
            ' strip.
            If SystemConfig.LogScheme.LogMailReceiver <> "" Then
                Dim mails = String.Format("""{0}""", SystemConfig.LogScheme.LogMailReceiver.Trim().Trim("""").Replace(",", ""","""))
                auditlogcode = ReplacePseudoCode(auditlogcode, "logmailreceiver", mails, False, False)
            End If
            auditlogcode = ReplacePseudoCode(auditlogcode, "logmailtitle", SystemConfig.LogScheme.LogMailTitle, False, False)
            auditlogcode = ReplacePseudoCode(auditlogcode, "logmailbody", SystemConfig.LogScheme.LogMailBody, False, False)

            Dim data As New List(Of String)
            ' Each log feature becomes a five-tab-indented key => value line. An empty Value
            ' becomes the literal null, while any other Value is inserted unquoted, as written.
            ' The lines are joined with a comma and a line break, so the last entry has no
            ' trailing comma.
            For Each field As LogPageFeature In SystemConfig.LogScheme.LogTableFeatures
                If field.Value = "" Then
                    data.Add(String.Format("{0}'{1}' => null", vbTab & vbTab & vbTab & vbTab & vbTab, field.Name))
                Else
                    data.Add(String.Format("{0}'{1}' => {2}", vbTab & vbTab & vbTab & vbTab & vbTab, field.Name, field.Value))
                End If
            Next
            Dim datastr = String.Join("," & vbCrLf, data)
            ' With login configured, the user id is resolved at runtime through get_active_user on
            ' the configured id field. Without login, null is inserted instead.
            If LoginRegistrationConfig.isConfigured Then
                auditlogcode = ReplacePseudoCode(auditlogcode, "loguserid", String.Format("get_active_user('{0}')", LoginRegistrationConfig.UserIDField), False, False)
            Else
                auditlogcode = ReplacePseudoCode(auditlogcode, "loguserid", "null", False, False)
            End If
            auditlogcode = ReplacePseudoCode(auditlogcode, "allmodeldata", datastr, False, False)


            ' Runs after every known placeholder in the fragment has had its chance to be filled.
            ' That way only what is still unmatched is removed before the fragment is spliced into
            ' the controller.
            auditlogcode = regReplacePseudoCode.Replace(auditlogcode, "")
        End If

        ProjectSystemControllerCode = ReplacePseudoCode(ProjectSystemControllerCode, "allfileuploadsettings", allfileuploadsettings, False, False)
        ProjectSystemControllerCode = ReplacePseudoCode(ProjectSystemControllerCode, "auditlogcode", auditlogcode, False, False)

        ' The open-page list goes into the secure controller, while the upload, audit and CSRF
        ' pieces go into the plain system controller.
        ProjectSystemSecureControllerCode = ReplacePseudoCode(ProjectSystemSecureControllerCode, "allpageexclude", openPages, False, False)
        ProjectSystemControllerCode = ReplacePseudoCode(ProjectSystemControllerCode, "csrfcheckstatment", CodeActions("csrfcheckstatment"), False, False)

        'set project page access manager code filter
        If LoginRegistrationConfig.isConfigured And (LoginRegistrationConfig.RolePermType = RolePermType.Dynamic Or LoginRegistrationConfig.RolePermType = RolePermType.Statics) Then
            ' The page access manager is wired in only when login is configured with Dynamic or
            ' Statics roles. Otherwise its marker is removed literally, so no role checks are
            ' emitted.
            ProjectSystemSecureControllerCode = ReplacePseudoCode(ProjectSystemSecureControllerCode, "initpageaccessmanager", CodeActions("initpageaccessmanager"), False, False)
        Else
            ProjectSystemSecureControllerCode = ProjectSystemSecureControllerCode.Replace("__initpageaccessmanager", "")
        End If

        ' Same condition as the block above. It chooses whether the controller status comes from
        ' the page-access-manager fragment or from the login-only fragment.
        If LoginRegistrationConfig.isConfigured And (LoginRegistrationConfig.RolePermType = RolePermType.Dynamic Or LoginRegistrationConfig.RolePermType = RolePermType.Statics) Then
            ProjectSystemSecureControllerCode = ReplacePseudoCode(ProjectSystemSecureControllerCode, "controllerstatus", CodeActions("pageaccessmanagercontrollerstatus"), False, False)
        Else
            ProjectSystemSecureControllerCode = ReplacePseudoCode(ProjectSystemSecureControllerCode, "controllerstatus", CodeActions("logincontrollerstatus"), False, False)
        End If
    End Sub

    Private Sub SetProjectConfig()

        ' developmentmode is the lowercase negation of PublishToProduction, so publishing to
        ' production writes "false".
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "developmentmode", (Not SystemConfig.PublishToProduction).ToString.ToLower, False, False)

        ' Cloudinary settings are inserted only when both the API key and the cloud name are set.
        ' Otherwise the cloudinaryconfig marker is removed at the end of this method.
        If SystemConfig.CloudinarySettings.ApiKey <> "" And SystemConfig.CloudinarySettings.CloudName <> "" Then
            Dim cloudinaryConfigCode As String = CodeSys("cloudinaryconfig")
            cloudinaryConfigCode = ReplacePseudoCode(cloudinaryConfigCode, "cloudinarycloudname", SystemConfig.CloudinarySettings.CloudName, False, False)
            cloudinaryConfigCode = ReplacePseudoCode(cloudinaryConfigCode, "cloudinaryapikey", SystemConfig.CloudinarySettings.ApiKey, False, False)
            cloudinaryConfigCode = ReplacePseudoCode(cloudinaryConfigCode, "cloudinaryappsecret", SystemConfig.CloudinarySettings.AppSecret, False, False)
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "cloudinaryconfig", cloudinaryConfigCode, False, False)
        End If

        ' SMTP is enabled only when both host and username are non-empty. The individual SMTP
        ' values below are filled either way.
        If SystemConfig.EmailSettings.SMTPHost <> "" And SystemConfig.EmailSettings.SMTPUsername <> "" Then
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "usesmtp", "true", False, False)
        Else
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "usesmtp", "false", False, False)
        End If

        Dim themecolor = SystemConfig.MetaThemeColor
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "smtpusername", SystemConfig.EmailSettings.SMTPUsername, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "smtppassword", SystemConfig.EmailSettings.SMTPPassword, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "smtphost", SystemConfig.EmailSettings.SMTPHost, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "smtpport", SystemConfig.EmailSettings.SMTPPort, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "defaultemailaccountname", SystemConfig.EmailSettings.FromName, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "defaultemail", SystemConfig.EmailSettings.Email, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "appdefaulttimezone", AppSettings.PHPDateDefaultTimeZone, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "sitename", ProjectName, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "defaultpage", SystemConfig.DefaultPage, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "defaultlanguage", SystemConfig.DefaultLanguage.ToLower, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "appid", SystemConfig.AppID, False, False)
        ' The colour is written as a six-digit upper-case hex string, for example R=255, G=128,
        ' B=0 gives "#FF8000". Alpha is dropped.
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "themecolor", String.Format("#{0:X2}{1:X2}{2:X2}", themecolor.R, themecolor.G, themecolor.B), False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "metaauthor", SystemConfig.MetaSiteAuthor, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "metadescription", SystemConfig.MetaDescription, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "metakeywords", SystemConfig.MetaKeyWords, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "maxrecordlimit", AppSettings.QueryLimit, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "metaviewport", SystemConfig.MetaViewPort, False, False)

        ' For MSSQL with a port, the host becomes "server,port", for example "dbsrv,1433". Every
        ' other case uses the bare server name, and the port still fills dbport separately.
        If SystemConfig.DatabaseType = DBType.MSSQL And SystemConfig.DatabasePort <> "" Then
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbhost", String.Format("{0},{1}", SystemConfig.DatabaseServer, SystemConfig.DatabasePort), False, False)
        Else
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbhost", SystemConfig.DatabaseServer, False, False)
        End If

        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbuser", SystemConfig.DatabaseUserName, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbpassword", SystemConfig.DatabaseUserPassword, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbname", SystemConfig.DatabaseName, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "pageenconding", SystemConfig.PageEnconding, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbcharset", SystemConfig.DatabaseCharSet, False, False)
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbport", SystemConfig.DatabasePort, False, False)

        ' Maps the database type to the driver name the template expects. A type not listed here
        ' leaves the dbtype placeholder unfilled.
        If SystemConfig.DatabaseType = DBType.MSSQL Then
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbtype", "sqlsrv", False, False)
        ElseIf SystemConfig.DatabaseType = DBType.MYSQL Then
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbtype", "mysql", False, False)
        ElseIf SystemConfig.DatabaseType = DBType.POSTGRES Then
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbtype", "pgsql", False, False)
        ElseIf SystemConfig.DatabaseType = DBType.SQLITE Then
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "dbtype", "sqlite", False, False)
        End If


        ' If an image copy throws, the error is logged, that placeholder gets the default name,
        ' and generation carries on.
        Try
            ' A missing or empty favicon path falls back to favicon.png. Otherwise the file is
            ' copied into the project image folder, overwriting any earlier copy, with its
            ' extension kept: "icon.ico" is published as "favicon.ico".
            If SystemConfig.Favicon = "" Or My.Computer.FileSystem.FileExists(SystemConfig.Favicon) = False Then
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "sitefavicon", "favicon.png", False, False)
            Else
                Dim ext = IO.Path.GetExtension(SystemConfig.Favicon)
                My.Computer.FileSystem.CopyFile(SystemConfig.Favicon, ProjectDir & ImGDir & "favicon" & ext, True)
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "sitefavicon", "favicon" & ext, False, False)
            End If
        Catch ex As Exception
            SetPublishLog(ex.ToString)
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "sitefavicon", "favicon.png", False, False)
        End Try

        Try

            ' Same fallback and copy rule as the favicon, using logo.png and a "logo" file name.
            If SystemConfig.SiteLogo = "" Or My.Computer.FileSystem.FileExists(SystemConfig.SiteLogo) = False Then
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "sitelogo", "logo.png", False, False)
            Else
                Dim ext = IO.Path.GetExtension(SystemConfig.SiteLogo)
                My.Computer.FileSystem.CopyFile(SystemConfig.SiteLogo, ProjectDir & ImGDir & "logo" & ext, True)
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "sitelogo", "logo" & ext, False, False)
            End If
        Catch ex As Exception
            SetPublishLog(ex.ToString)
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "sitelogo", "logo.png", False, False)
        End Try

        ' With login configured, the user-field fragments are inserted. The role, photo and email
        ' fragments are inserted only when a role mode or those fields are set.
        If LoginRegistrationConfig.isConfigured Then
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "userdefinedid", CodeSys("userdefinedid"), False, False)
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "userdefinedusername", CodeSys("userdefinedusername"), False, False)
            If LoginRegistrationConfig.RolePermType <> RolePermType.None Then
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "userdefinedrole", CodeSys("userdefinedrole"), False, False)
            End If
            If LoginRegistrationConfig.PhotoField <> "" Then
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "userdefinedphoto", CodeSys("userdefinedphoto"), False, False)
            End If
            If LoginRegistrationConfig.EmailField <> "" Then
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "userdefinedemail", CodeSys("userdefinedemail"), False, False)
            End If
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "useridfield", LoginRegistrationConfig.UserIDField, False, False)
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "usernamefield", LoginRegistrationConfig.UserNameField, False, False)
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "useremailfield", LoginRegistrationConfig.EmailField, False, False)
            ' Dynamic role mode reads the role from the role-permission tables' user role id.
            ' Every other mode uses the plain RoleField.
            If LoginRegistrationConfig.RolePermType = RolePermType.Dynamic Then
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "userrolefield", LoginRegistrationConfig.RolePermTables.UserRoleID, False, False)
            Else
                ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "userrolefield", LoginRegistrationConfig.RoleField, False, False)
            End If
            ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "userphotofield", LoginRegistrationConfig.PhotoField, False, False)
        End If

        ' Must follow the conditional fills above. These literal removals clear whichever optional
        ' markers were not filled, including the Cloudinary marker when its settings are
        ' incomplete.
        ProjectConfigCode = ProjectConfigCode.Replace("__userdefinedid", "")
        ProjectConfigCode = ProjectConfigCode.Replace("__userdefinedusername", "")
        ProjectConfigCode = ProjectConfigCode.Replace("__userdefinedrole", "")
        ProjectConfigCode = ProjectConfigCode.Replace("__userdefinedemail", "")
        ProjectConfigCode = ProjectConfigCode.Replace("__userdefinedphoto", "")
        ProjectConfigCode = ProjectConfigCode.Replace("__cloudinaryconfig", "")
    End Sub


    Private Sub SetProjectAuditLog()
        ' Repeats the development-mode fill and the user-id marker removal from SetProjectConfig
        ' on the same string.
        ProjectConfigCode = ReplacePseudoCode(ProjectConfigCode, "developmentmode", (Not SystemConfig.PublishToProduction).ToString.ToLower, False, False)
        ProjectConfigCode = ProjectConfigCode.Replace("__userdefinedid", "")
    End Sub

    Private Sub SetProjectAccessLevel()
        ' Three modes. With no login or no role permissions, the static manager gets '*' as its
        ' permission list. Dynamic mode points the dynamic manager at the configured role and
        ' permission tables. Static mode builds a literal permission array per role.
        If Not LoginRegistrationConfig.isConfigured Or LoginRegistrationConfig.RolePermType = RolePermType.None Then
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "classfunctions", CodeActions("staticpageaccessmanager"), False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "rolepermissions", "'*'", False, False)
        ElseIf LoginRegistrationConfig.RolePermType = RolePermType.Dynamic Then
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "classfunctions", CodeActions("dynamicpageaccessmanager"), False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "rolepermtablename", LoginRegistrationConfig.RolePermTables.RolePermissionTable, False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "roletablename", LoginRegistrationConfig.RolePermTables.RoleTable, False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "roletableid", LoginRegistrationConfig.RolePermTables.RoleID, False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "rolepermpagename", LoginRegistrationConfig.RolePermTables.PermissionPageName, False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "rolepermactionname", LoginRegistrationConfig.RolePermTables.PermissionActionName, False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "roletablename", LoginRegistrationConfig.RolePermTables.RoleTable, False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "rolename", LoginRegistrationConfig.RolePermTables.RoleName, False, False)
        Else
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "classfunctions", CodeActions("staticpageaccessmanager"), False, False)

            Dim AllRole As String = ""

            ' For each role, only tables with at least one granted action produce a
            ' permissionsyntax entry. A role with no grants still emits a rolepermission entry,
            ' but with empty permissions.
            For Each userrole As Role In ProjectUsersRoles
                Dim AllPermissionAction As String = ""
                Dim rolepermission As String = CodeSys("rolepermissionsyntax")
                For Each mtable As DBTable In ActiveTables
                    Dim AllPageAction As String = ""
                    Dim permissionsyntax As String = CodeSys("permissionsyntax")

                    For Each permission As TablePermissions In userrole.Permissions
                        ' Only granted permissions for this exact table name count. Granting
                        ' "edit" also grants 'editfield', so list plus edit on one table yields
                        ' "'list','edit', 'editfield'" after the trailing comma is trimmed.
                        If permission.Permision And permission.PageName = mtable.Name Then
                            If permission.PageAction.ToLower = "edit" Then
                                AllPageAction &= "'" & permission.PageAction & "', 'editfield',"
                            Else
                                AllPageAction &= "'" & permission.PageAction & "',"
                            End If
                        End If
                    Next

                    If AllPageAction <> "" Then
                        AllPageAction = AllPageAction.Trim().Trim(",")

                        permissionsyntax = ReplacePseudoCode(permissionsyntax, "tablename", mtable.Name, False, False)
                        permissionsyntax = ReplacePseudoCode(permissionsyntax, "pageactions", AllPageAction, False, False)

                        AllPermissionAction &= permissionsyntax & vbNewLine
                    End If


                Next

                ' Drops a trailing comma left by the joined table entries before they go into the
                ' role's template.
                AllPermissionAction = AllPermissionAction.Trim().Trim(",")

                rolepermission = ReplacePseudoCode(rolepermission, "roleid", userrole.RoleID, False, False)
                rolepermission = ReplacePseudoCode(rolepermission, "permissions", AllPermissionAction, False, False)

                AllRole &= rolepermission
            Next
            ' Wraps all roles in an array(...) literal. The whole text is lowercased, role ids and
            ' table names included.
            AllRole = "array(" & vbNewLine & vbTab & vbTab & vbTab & AllRole.Trim().Trim(",").ToLower & vbNewLine & vbTab & vbTab & ")"
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "rolepermissions", AllRole, False, False)
            ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "userrolefield", LoginRegistrationConfig.RoleField, False, False)
        End If


        ' Runs after every branch. In static mode the RoleField value has already filled this
        ' placeholder, so this call affects only templates that still contain it.
        ResourceAccessLevelCode = ReplacePseudoCode(ResourceAccessLevelCode, "userrolefield", LoginRegistrationConfig.RolePermTables.UserRoleID, False, False)
        ResourceAccessLevelCode = regReplacePseudoCode.Replace(ResourceAccessLevelCode, "")
        ' Runs after the regex strip, so text written as _!!_ in the templates ends up as a double
        ' underscore without having been exposed to that pattern.
        ResourceAccessLevelCode = ResourceAccessLevelCode.Replace("_!!_", "__")
    End Sub


    Private Sub SetProjectIndexCode()

    End Sub

    ''' <summary>
    ''' Each menu item is rendered through SetLink with the menuarrayconstruct template. Its
    ''' children are first rendered by a recursive call and passed in as subcode, so the nesting
    ''' depth of the output follows the menu tree.
    ''' </summary>
    Public Function SetMenuListArray(menulist As List(Of ProjectMenu)) As String
        Dim htmlcode As String = ""
        For Each menu As ProjectMenu In menulist
            htmlcode &= ""
            Dim subcode As String = ""
            If menu.submenu.Count > 0 Then
                subcode = SetMenuListArray(menu.submenu)
            End If
            ' A nested call already returns a closed array(...) block, so this trim only matters
            ' when subcode is empty or ends in a comma.
            subcode = subcode.Trim.Trim(",")
            htmlcode &= SetLink(menu.path, menu.label, menu.icon, menu.target, subcode, "menuarrayconstruct")
        Next

        ' Trailing commas from the last item are trimmed before wrapping. An empty list still
        ' produces an empty array( ) block rather than an empty string.
        htmlcode = "array(" & vbNewLine & vbTab & vbTab & htmlcode.Trim().Trim(",") & vbNewLine & vbTab & ")"
        Return htmlcode
    End Function

End Class
