Imports System.Text.RegularExpressions

Partial Public Class FormHome
    Inherits System.Windows.Forms.Form


    Friend WithEvents ProjectMsgStatus As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' TimerFlashMsg clears the footer text on its first tick after FlashFooterMsg starts it, so
    ''' each message stays visible for one timer interval.
    ''' </summary>
    Friend WithEvents TimerFlashMsg As System.Windows.Forms.Timer

    ''' <summary>
    ''' Fills CodeViews from the theme's XML file under SystemComponentDirectory. The file is read
    ''' as plain text and cut up with a regex rather than parsed as XML. Each SYSCOMP element's body
    ''' is stored under its id, which is the key later lookups such as
    ''' CodeViews("useractionmanageconditionsingle") use.
    ''' </summary>
    Private Sub SetProjectViewStructure(Optional themename As String = "material")

        ' Clearing first means a reload replaces the previous theme's snippets instead of adding
        ' to them.
        CodeViews.Clear()
        Try
            ' Group 1 takes everything between "<SYSCOMP" and the first ">". Group 2 takes the
            ' body up to the nearest closing tag, because the quantifiers are lazy. Singleline
            ' lets "." cross line breaks, so bodies that span several lines still match.
            Dim codematch As MatchCollection = Regex.Matches(My.Computer.FileSystem.ReadAllText((SystemComponentDirectory & themename & ".xml")), "<SYSCOMP(.*?)>(.*?)</SYSCOMP>", RegexOptions.Singleline)
            Dim compid As String = ""
            Dim compcode As String = ""
            For Each match As Match In codematch

                ' For an opening tag like <SYSCOMP id="card">, group 1 is ` id="card"`. Removing
                ' "id=" and the quotes and then trimming leaves `card` as the key.
                compid = match.Groups(1).Value.Replace("id=", "").Replace("""", "").Trim()
                compcode = match.Groups(2).Value
                CodeViews.Add(compcode, compid)
            Next
        Catch ex As Exception
            ' Any snippets added before a failure stay in CodeViews; only the message is shown.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' There is no Try here, so a missing iconlist.xml or a malformed entry raises to the caller.
    ''' For each icon, the markup for the currently selected icon pack is stored under the icon's
    ''' id, and then the picker browser loads that pack's sample page.
    ''' </summary>
    Private Sub SetProjectIconStructure()
        CodeIcons.Clear()
        Dim IconList As String = (SystemSampleCodesDirectory & "iconlist.xml")
        Dim iconDoc As New Xml.XmlDocument()
        iconDoc.Load(IconList)
        ' Each child of the first "icons" element is cast to XmlElement. Every child therefore has
        ' to be an element; comments or text nodes there would fail the cast.
        For Each n As Xml.XmlElement In iconDoc.GetElementsByTagName("icons")(0).ChildNodes
            ' Each icon needs a child element named after SystemConfig.IconPack.
            ' GetElementsByTagName(...)(0) returns Nothing when that child is absent, and reading
            ' InnerXml on it then throws.
            CodeIcons.Add(n.GetElementsByTagName(SystemConfig.IconPack)(0).InnerXml, n.GetAttribute("id"))
        Next
        ' The preview page is found by naming convention: samplehtml\<IconPack>-icons.html under
        ' the sample codes directory.
        Dim icomfile As String = (SystemSampleCodesDirectory & "samplehtml\" & SystemConfig.IconPack & "-icons.html")
        FormPickIcon.WebBrowser1.Navigate(icomfile)
    End Sub

    ''' <summary>
    ''' Loads the controller code snippets from "&lt;themename&gt;.xml" into CodeActions, keyed by
    ''' each element's id attribute. BuildUserRecordManagement and the AddComponentModel functions
    ''' later fetch their templates by these ids.
    ''' </summary>
    Private Sub SetProjectActionStructure(Optional themename As String = "pageactionsdetails")
        Try
            CodeActions.Clear()
            Dim Actfile As String = (SystemSampleCodesDirectory & themename & ".xml")
            Dim actDoc As New Xml.XmlDocument()
            actDoc.Load(Actfile)
            ' Only the direct children of the first "controllerscodes" element are read. InnerText
            ' keeps their text with XML entities decoded, so a snippet's markup has to be stored
            ' as text, for example escaped, to survive.
            For Each n As Xml.XmlElement In actDoc.GetElementsByTagName("controllerscodes")(0).ChildNodes
                CodeActions.Add(n.InnerText, n.GetAttribute("id"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same loading pattern as the action snippets, filling CodeSys from the children of the first
    ''' "syscodes" element.
    ''' </summary>
    Private Sub SetProjectCodeSysStructure(Optional themename As String = "syscodes")
        Try
            CodeSys.Clear()
            Dim Actfile As String = (SystemSampleCodesDirectory & themename & ".xml")
            Dim SysCodesDoc As New Xml.XmlDocument()
            SysCodesDoc.Load(Actfile)
            For Each n As Xml.XmlElement In SysCodesDoc.GetElementsByTagName("syscodes")(0).ChildNodes
                CodeSys.Add(n.InnerText, n.GetAttribute("id"))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Function SanitizeString(str As String) As String
        ' Removes every character that is not an ASCII letter, digit or underscore. For example,
        ' "Order Items-2" becomes "OrderItems2". A name made only of other characters comes back
        ' empty.
        str = Regex.Replace(str, "[^a-zA-Z0-9_]", "")
        Return str
    End Function
    Private Sub FlashFooterMsg(msg As String)
        Me.ProjectMsgStatus.Text = msg
        ' The message is cleared by the timer tick, not here.
        Me.TimerFlashMsg.Enabled = True
        Me.TimerFlashMsg.Start()
    End Sub
    Private Sub TimerFlashMsg_Tick(sender As Object, e As EventArgs) Handles TimerFlashMsg.Tick
        Me.ProjectMsgStatus.Text = ""
        ' Disabling and stopping on the first tick makes the timer act as a one-shot.
        Me.TimerFlashMsg.Enabled = False
        Me.TimerFlashMsg.Stop()
    End Sub
    ''' <summary>
    ''' Returns an empty string unless login is configured and the table has a user id record field.
    ''' Output is produced only for list and view pages when roles are off and the table does not
    ''' already list only the user's own records. In that case it fills the
    ''' "useractionmanageconditionsingle" view snippet with the user id field and record type.
    ''' </summary>
    Public Function BuildActionBtnGroupVisibility(page As ActionPage) As String
        Dim out As String = ""
        If LoginRegistrationConfig.isConfigured And page.Table.UserIDRecordField <> "" Then


            If LoginRegistrationConfig.RolePermType = RolePermType.None And (page.Type.ToLower() = "list" Or page.Type.ToLower() = "view") And page.Table.ListUserRecordsOnly = False Then

                ' The fallback is written onto the table object itself, so later calls, including
                ' BuildUserRecordManagement, see the filled value.
                If page.Table.UserIDRecordFieldUserRecType = "" Then
                    'if the field type of the user id has not been set in the database config, then use the user id field in the project configuratio
                    page.Table.UserIDRecordFieldUserRecType = LoginRegistrationConfig.UserIDField
                End If

                out = CodeViews("useractionmanageconditionsingle")
                ' The table prefix is stripped here, so a field like "orders.user_id" is inserted
                ' as "user_id".
                Dim useridfieldvalue As String = GetFieldNameFromDBFieild(page.Table.UserIDRecordField)
                ' hasattr False makes this a plain text swap of every "__useridfield" token.
                out = ReplacePseudoCode(out, "useridfield", useridfieldvalue, False)
                out = ReplacePseudoCode(out, "recfield", page.Table.UserIDRecordFieldUserRecType, False)
            End If

        End If
        Return out
    End Function
    Public Function GetFieldNameFromDBFieild(FieldCompleteName As String) As String
        ' Everything after the first dot is kept: "orders.user_id" gives "user_id", and
        ' "db.orders.user_id" gives "orders.user_id". A name with no dot comes back unchanged.
        If FieldCompleteName.Contains(".") Then
            FieldCompleteName = FieldCompleteName.Substring(FieldCompleteName.IndexOf(".") + 1)
        End If
        Return FieldCompleteName
    End Function
    ''' <summary>
    ''' Builds the controller code that limits records to the current user, optionally wrapped in a
    ''' role check. The result is empty unless login is configured and the table has a user id
    ''' record field. It is also empty for list pages when roles are off and the table lists all
    ''' records. View pages are still handled in that configuration.
    ''' </summary>
    Public Function BuildUserRecordManagement(page As ActionPage) As String
        Dim out As String = ""
        Dim out0 As String = ""
        If LoginRegistrationConfig.isConfigured And page.Table.UserIDRecordField <> "" Then
            Dim allowedRoles As String = ""

            If Not (LoginRegistrationConfig.RolePermType = RolePermType.None And (page.Type.ToLower() = "list") And page.Table.ListUserRecordsOnly = False) Then
                'only renders this block is user records permission based on roles has been setup
                'else get roles from page definitions (that is, manage roles at page level instead of at the user record level in user table)

                If LoginRegistrationConfig.RolePermType = RolePermType.None Then
                    'if just users selected no need for roles rendering but render current user
                Else

                    'here roles are enabled (both for records and manually selected by page), so choose the pages that have been set and their roles
                    For Each rc In page.Table.RecordAccessRoles
                        ' The role flag checked depends on the page type: list and view use List,
                        ' edit uses Edit, and delete uses Delete. Any other page type collects no
                        ' roles and gets the plain snippet.
                        If (page.Type.ToLower() = "list" Or page.Type.ToLower() = "view") And rc.List Then
                            allowedRoles &= "'" & rc.Role & "', "
                        ElseIf page.Type.ToLower() = "edit" And rc.Edit Then
                            allowedRoles &= "'" & rc.Role & "', "
                        ElseIf page.Type.ToLower() = "delete" And rc.Delete Then
                            allowedRoles &= "'" & rc.Role & "', "
                        End If
                    Next

                    ' Example: with roles Admin and Editor, the text is "'Admin', 'Editor', ".
                    ' Trim drops the trailing space, Trim(",") drops the last comma, and ToLower
                    ' gives "'admin', 'editor'".
                    allowedRoles = allowedRoles.Trim().Trim(",").ToLower()
                End If

                If page.Table.UserIDRecordFieldUserRecType = "" Then
                    'if the field type of the user id has not been set in the database config, then use the user id field in the project configuratio
                    page.Table.UserIDRecordFieldUserRecType = LoginRegistrationConfig.UserIDField
                End If
                ' Like the record type above, this fallback is stored on the table so it persists
                ' for later generation steps.
                If page.Table.UserIDRecordFieldAssignUserRecType = "" Then
                    'if the field type of the user id has not been set in the database config, then use the user id field in the project configuratio
                    page.Table.UserIDRecordFieldAssignUserRecType = LoginRegistrationConfig.UserIDField
                End If

                out = CodeActions("userecordmanagement")

                ' Unlike BuildActionBtnGroupVisibility, the full field name is inserted here,
                ' table prefix included.
                out = ReplacePseudoCode(out, "useridfield", page.Table.UserIDRecordField, False)
                out = ReplacePseudoCode(out, "userrectype", page.Table.UserIDRecordFieldUserRecType, False)



                ' With roles, the plain snippet is placed inside the roles snippet by replacing
                ' its "__userecordmanagement" token. Without roles, the plain snippet is returned
                ' as is.
                If allowedRoles <> "" Then
                    out0 = CodeActions("userecordmanagementwithroles")
                    out0 = ReplacePseudoCode(out0, "allowedroles", allowedRoles, False)
                    out0 = ReplacePseudoCode(out0, "userecordmanagement", out, False)
                Else
                    out0 = out
                End If
            End If
        End If

        Return out0
    End Function

    Private Sub ToolStripButtonExportProject_Click(sender As Object, e As EventArgs) Handles ToolStripButtonExportProject.Click
        'Export Project
        StartProjectSave() 'saving the current project structure
        ' The export dialog opens only if the save attempt leaves the project marked as saved at
        ' least once.
        If IsProjectSavedFirstTime Then
            FormExportProject.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Returns False without a message for a blank path. Otherwise it snapshots the current project
    ''' through SetProjectObjects and serializes it in binary. FileMode.Create overwrites an
    ''' existing file. The saved flags and the stored path change only after serialization succeeds;
    ''' on an exception the message is shown and False is returned.
    ''' </summary>
    Private Function SaveProjectObject(savepath As String) As Boolean
        Try
            If Not String.IsNullOrWhiteSpace(savepath) Then
                Dim ProjectToSave As New ProjectObjects()
                ProjectToSave.SetProjectObjects()
                ' FileShare.None keeps other handles off the file while it is written.
                Using fs As New IO.FileStream(savepath, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                    Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                    formatter.Serialize(fs, ProjectToSave)
                    fs.Close()
                End Using
                IsProjectSavedFirstTime = True
                IsProjectSaved = True
                ProjectObjectFilePath = savepath
                FlashFooterMsg("Project Saved Successfully")
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Opens a saved project file and replaces the form's project state with it. If tables are
    ''' loaded, the user must confirm disconnecting. A never-saved project offers Save, where Cancel
    ''' or a failed save aborts and No discards it. A project saved before is re-saved silently to
    ''' its current path.
    ''' </summary>
    Private Function OpenProjectObject(filepath As String) As Boolean
        Try

            If ActiveTables.Count > 0 Then

                If MsgBox("Are Your Sure You Want to Disconnect The Current Project", vbYesNoCancel) = vbYes Then
                    If Not IsProjectSavedFirstTime Then
                        Dim saveAnswer As MsgBoxResult = MsgBox("Do You Want To Save Project ?", vbYesNoCancel, "Save Project")
                        If saveAnswer = vbCancel Then Return False
                        If saveAnswer = vbYes Then
                            If Me.DailogSaveProject.ShowDialog() = DialogResult.OK Then
                                If Not SaveProjectObject(Me.DailogSaveProject.FileName) Then Return False
                            Else
                                Return False
                            End If
                        End If
                    Else
                        If Not SaveProjectObject(Me.ProjectObjectFilePath) Then Return False
                    End If
                    ' The current tables and menus are cleared before the new file is read. If
                    ' anything later fails or the import dialog is cancelled, the form is left
                    ' with these lists empty.
                    ActiveTables.Clear()
                    ProjectMenuCollection.Clear()

                Else
                    Return False
                End If

            End If

            Using fs As New IO.FileStream(filepath, IO.FileMode.Open)
                ' Types in the stream are resolved through ProjectFileBinder while the project
                ' graph is rebuilt.
                Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = New ProjectFileBinder}
                Me.ProjectObject = CType(formatter.Deserialize(fs), ProjectObjects)
                fs.Close()

            End Using
            ' A file saved by a different app version forces all files to be overwritten on the
            ' next publish.
            If ProjectObject.SystemConfig.ProjectVersion <> AppVersion Then
                OverWriteAllFilesOnPublish = True
            End If
            ' The component root is restored before SetCodeStructures runs, since the code
            ' structures are set right after.
            If Not System.IO.Directory.Exists(AppComponentRootDir) Then
                SetAppComponentRootDir()
            End If
            SetCodeStructures()

            If Not IO.File.Exists(ProjectObject.SystemConfig.SelectedMenuStyle.Html) Then
                ' Rebuilds the menu name from the stored path. For example,
                ' "menus\topnav\html.php" loses "html.php" to become "menus\topnav\". Trimming the
                ' slashes gives "menus\topnav", and GetFileNameWithoutExtension then yields
                ' "topnav".
                Dim menuname As String = IO.Path.GetFileNameWithoutExtension(ProjectObject.SystemConfig.SelectedMenuStyle.Html.Replace("html.php", "").Trim("\").Trim("/"))
                ProjectObject.SystemConfig.SelectedMenuStyle.SetMenu(menuname)
            End If

            ' When the saved theme folder is gone, the project falls back to the bootswatches
            ' templates with the app's default theme.
            If Not IO.Directory.Exists(ProjectObject.SystemConfig.TemplateInfo.TemplatePath) Then
                Dim rootpath As String = (SystemTemplateDirectory & "templates\bootswatches")
                ProjectObject.SystemConfig.TemplateInfo = New TemplateDirInfo(rootpath, rootpath & "\themes\" & AppSettings.DefaultAppTheme)
            End If

            ' If the project folder no longer exists, the import dialog is given the loaded
            ' object. Any result other than OK abandons the open.
            If Not IO.Directory.Exists(ProjectObject.ProjectDir) Then
                FormImportProject.ProjectObject = ProjectObject
                If FormImportProject.ShowDialog() <> DialogResult.OK Then
                    Return False
                End If
            End If

            ' From here the form's live state is taken over from the file's object, so later edits
            ' act on the loaded lists.
            Me.ProjectLayouts = ProjectObject.ProjectLayouts
            Me.ProjectName = ProjectObject.ProjectName
            Me.ProjectDir = ProjectObject.ProjectDir
            Me.LoginRegistrationConfig = ProjectObject.LoginRegistrationConfig
            Me.ActiveTables = ProjectObject.ActiveTables
            Me.ProjectUsersRoles = ProjectObject.ProjectUsersRoles
            Me.SystemConfig = ProjectObject.SystemConfig
            'load language based on the default language

            AppLanguagePhrases = CodeLang(SystemConfig.DefaultLanguage)


            'lang stuff
            SetDefaultLanguagePhrases() 'this is to reduce the default lang pharses to an existing size
            'lang stuff

            If SystemConfig.PublishProjectFilesList Is Nothing Then
                ' Files saved without these settings get defaults, so the code that uses them does
                ' not see Nothing.
                SystemConfig.PublishProjectFilesList = New List(Of ProjectFilePublish)
            End If

            If SystemConfig.DefaultPage Is Nothing Then SystemConfig.DefaultPage = "Home"
            If SystemConfig.PageEnconding Is Nothing Then SystemConfig.PageEnconding = "UTF-8"
            If SystemConfig.DatabaseCharSet Is Nothing Then SystemConfig.DatabaseCharSet = "utf8"

            Me.ProjectMenuCollection = ProjectObject.ProjectMenuCollection
            ' A file without dashboard pages gets the same single Home page, with its header
            ' section, that ConnectProject creates.
            If ProjectObject.DashboardPages Is Nothing Then
                'no dashboard pages, but a basic page and its sections created automatically
                Me.DashboardPages = New List(Of DashboardPage)
                Me.DashboardPages.Add(New DashboardPage("Home"))
                For Each dbpg As DashboardPage In Me.DashboardPages
                    AddNewPageSections(dbpg)
                Next
            Else
                Me.DashboardPages = ProjectObject.DashboardPages
            End If
            ' The index page sections are taken as stored, with no default when they are missing.
            Me.IndexPageSections = ProjectObject.indexPageSections
            ' A freshly opened project counts as saved, but it is marked as not yet published in
            ' this session.
            IsProjectSavedFirstTime = True
            IsProjectSaved = True
            IsProjectPublished = False
            Me.ProjectObjectFilePath = filepath

            Me.ConnectedDatabaseLabel.Text = SystemConfig.DatabaseName
            ' The tree is rebuilt from the loaded tables. When the file has no tables,
            ' UpdateDatabaseTreeView disables the project controls and says so.
            UpdateDatabaseTreeView()
            Me.TabControlWholePage.SelectTab(0)
            ActionsAfterProjectloads()
            FlashFooterMsg("Project Opened Successfully")

            Me.Text = AppTitle & " - " & ProjectName & " [" & ProjectDir & "]"

            Return True

        Catch ex As Exception
            ' Any exception anywhere in the open sequence ends here with the compatibility
            ' message, and False is returned.
            MsgBox(String.Format("Unable to open project file. Please make sure you are opening a project designed with the latest version of {0} ({1})", AppName, AppVersion) & vbCrLf & vbCrLf &
                   ex.Message & vbCrLf + vbCrLf & "Application Cannot Continue",
                   MsgBoxStyle.Critical, "Project File Not Compatible")
        End Try
        Return False
    End Function

    Public Sub Writelog(txt As String, Optional append As Boolean = True)
        Try
            ' Each entry is one line: the current date and time, a tab, the text, and CRLF. With
            ' append False the log file is overwritten. Write errors are swallowed, so logging
            ' never interrupts the caller.
            My.Computer.FileSystem.WriteAllText(IO.Path.Combine(AppComponentRootDir, "LastProjectPublishLogs.txt"), Date.Now & vbTab & txt & vbCrLf, append)
        Catch ex As Exception

        End Try
    End Sub

    Public Function FormatClassName(tbname As String) As String
        Dim className As String = AppFunc.SanitizeStringVariable(tbname, "_")
        ' Only the first character is uppercased and the rest are lowercased, so "OrderItems"
        ' becomes "Orderitems". An empty sanitised name makes Substring(0, 1) throw
        ' ArgumentOutOfRangeException.
        className = className.Substring(0, 1).ToUpper() & className.Substring(1).ToLower() 'first letter of table is always uppercased
        Return className
    End Function
    ''' <summary>
    ''' Fills the "__sqltextquery" and "__sqlqueryparam" tokens of a PHP template. Text that
    ''' mentions $sqltext is treated as ready-made PHP. Anything else is parsed into a query string
    ''' and a parameter array.
    ''' </summary>
    Public Sub SetQueryParams(ByRef Code As String, SqlQueryText As String)
        If SqlQueryText.Contains("$sqltext") Then
            ' Unless the text both contains ";" and ends with "}", outer semicolons are trimmed
            ' and exactly one is appended. For example, `$sqltext = "SELECT 1"` gets a closing
            ' ";", while a block ending in "}" is inserted verbatim.
            If (Not SqlQueryText.Contains(";")) Or Not SqlQueryText.Trim().EndsWith("}") Then
                Code = ReplacePseudoCode(Code, "sqltextquery", SqlQueryText.Trim().Trim(";") & ";", False)
            Else
                Code = ReplacePseudoCode(Code, "sqltextquery", SqlQueryText, False)
            End If
            If Not SqlQueryText.Contains("$queryparams") Then
                ' Text that defines $sqltext but not $queryparams gets an explicit null parameter
                ' assignment.
                Code = ReplacePseudoCode(Code, "sqlqueryparam", "$queryparams = null;", False)
            End If

        Else
            ' Example: `SELECT * FROM t WHERE id = ?, array($id)` parses into the text "SELECT *
            ' FROM t WHERE id = ?" and the params "$id". The template then receives `$sqltext =
            ' "SELECT * FROM t WHERE id = ?";` and `$queryparams = array($id);`.
            Dim parsedquery As SqlQuery = ParseSqlQuery(SqlQueryText)
            Dim SqlText As String = parsedquery.Text
            Dim Params As String = ""
            ' Only text that starts with "select" is wrapped in double quotes. Text already
            ' starting with a quote, or a PHP expression, is inserted as written.
            If SqlText.ToLower().Trim().StartsWith("select") Then
                SqlText = """" & SqlText & """"
            End If
            If parsedquery.Params <> "" Then
                Params = "array(" & parsedquery.Params & ")"
            Else
                Params = "null"
            End If
            Code = ReplacePseudoCode(Code, "sqltextquery", String.Format("$sqltext = {0};", SqlText), False)
            Code = ReplacePseudoCode(Code, "sqlqueryparam", String.Format("$queryparams = {0};", Params), False)
        End If
    End Sub
    Public Function IsSqlQuery(Val As String) As Boolean
        If Val <> "" Then
            ' Leading and trailing spaces, then double quotes, are trimmed before the
            ' case-insensitive "select" test. Text containing $sqltext counts as a query whatever
            ' it starts with. Nothing compares equal to "" in Visual Basic, so Nothing returns
            ' False.
            If Val.Trim().Trim(Chr(34)).ToLower().StartsWith("select") Or Val.Contains("$sqltext") Then
                Return True
            End If
        End If
        Return False
    End Function
    Public Function ParseSqlQuery(SqlText As String) As SqlQuery

        ' Only SELECT-style text without $sqltext is split. Every other input comes back whole,
        ' with empty params.
        If IsSqlQuery(SqlText) Then
            If Not SqlText.Contains("$sqltext") Then
                ' Group 1 is greedy, so the split happens at the last ", array(". Group 3 runs to
                ' the last ")", which lets nested parentheses inside the array survive.
                Dim rx As New Regex("(.*)([,]+[\s]*array)[\s]*[\(](.*)[\)]+", RegexOptions.Singleline)
                If rx.IsMatch(SqlText) Then


                    Dim querytext As String = rx.Matches(SqlText)(0).Groups(1).Value
                    Dim Params As String = rx.Matches(SqlText)(0).Groups(3).Value
                    Return New SqlQuery(querytext, Params)
                Else
                    Return New SqlQuery(SqlText, "")
                End If
            Else
                Return New SqlQuery(SqlText, "")
            End If

        Else
            Return New SqlQuery(SqlText, "")
        End If
    End Function

    Public Function CheckIfFunctionExitInSharedController(FuncName As String) As Boolean
        ' Matches "function <name>" only when no word character follows. A request for "get_count"
        ' is therefore not satisfied by an existing "get_count_2". Regex.Escape keeps any special
        ' characters in the name literal.
        Return Regex.IsMatch(SharedControllerFunctions, "function " & Regex.Escape(FuncName) & "(?!\w)")
    End Function

    ''' <summary>
    ''' Registers a record-count function under a unique name and writes that name back into the
    ''' component, which is passed ByRef. The same name with the same SQL reuses the existing entry.
    ''' The same name with different SQL gets a numbered suffix. The PHP function is appended only
    ''' if SharedControllerFunctions does not already define it.
    ''' </summary>
    Public Sub AddComponentModelCountFunction(ByRef recount As RecordCountComponent)
        Dim fname As String = recount.Name
        Dim sqltext As String = recount.Sql

        If Me.ComponentModelFunctionsList.Exists(Function(m) m.Key = fname And m.Value = sqltext) Then
            recount.Name = fname
        ElseIf Me.ComponentModelFunctionsList.Exists(Function(m) m.Key = fname) Then
            ' The suffix counts every registered key that starts with the name. Example: with
            ' "total" and "total_2" registered, a new "total" query gives a count of 2, plus 1, so
            ' the function is named "total_3".
            Dim countdup As Integer = Me.ComponentModelFunctionsList.FindAll(Function(m) m.Key.StartsWith(fname)).Count
            countdup += 1
            fname = fname & "_" & countdup
            Me.ComponentModelFunctionsList.Add(New KeyValuePair(Of String, String)(fname, recount.Sql))
            recount.Name = fname
            If Not CheckIfFunctionExitInSharedController(fname) Then
                Dim CustomFunc As String = CodeActions("custom_class_function_custom_query_value")
                'replace function name
                CustomFunc = ReplacePseudoCode(CustomFunc, "funcname", fname, False)
                SetQueryParams(CustomFunc, recount.Sql)
                Me.SharedControllerFunctions &= CustomFunc
            End If


        Else
            Me.ComponentModelFunctionsList.Add(New KeyValuePair(Of String, String)(fname, recount.Sql))
            If Not CheckIfFunctionExitInSharedController(fname) Then
                Dim CustomFunc As String = CodeActions("custom_class_function_custom_query_value")
                'replace function name
                CustomFunc = ReplacePseudoCode(CustomFunc, "funcname", fname, False)
                SetQueryParams(CustomFunc, recount.Sql)
                Me.SharedControllerFunctions &= CustomFunc
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends the value-exists check only once per function name. It does not register in
    ''' ComponentModelFunctionsList and returns the name unchanged.
    ''' </summary>
    Public Function AddComponentModelCheckValueExitFunction(funcname As String, fieldname As String, tablename As String) As String
        If Not CheckIfFunctionExitInSharedController(funcname) Then

            Dim CustomFunc As String = CodeActions("custom_class_function_querycheckvalueexist")
            'replace function name
            CustomFunc = ReplacePseudoCode(CustomFunc, "funcname", funcname, False)
            CustomFunc = ReplacePseudoCode(CustomFunc, "fieldname", fieldname, False)
            CustomFunc = ReplacePseudoCode(CustomFunc, "tablename", tablename, False)

            Me.SharedControllerFunctions &= CustomFunc
        End If
        Return funcname
    End Function
    ''' <summary>
    ''' Uses the same naming rules as the count function, but returns the possibly suffixed name.
    ''' Callers must use the returned name in generated code.
    ''' </summary>
    Public Function AddComponentModelSqlQueryFunction(funcname As String, SqlQuery As String, Optional arglist As String = "") As String
        Dim fname As String = funcname
        Dim sqltext As String = SqlQuery
        If Not Me.ComponentModelFunctionsList.Exists(Function(m) m.Key = fname And m.Value = sqltext) Then
            If Me.ComponentModelFunctionsList.Exists(Function(m) m.Key = fname) Then
                Dim countdup As Integer = Me.ComponentModelFunctionsList.FindAll(Function(m) m.Key.StartsWith(fname)).Count
                countdup += 1
                fname = fname & "_" & countdup
                Me.ComponentModelFunctionsList.Add(New KeyValuePair(Of String, String)(fname, sqltext))
            Else
                Me.ComponentModelFunctionsList.Add(New KeyValuePair(Of String, String)(fname, sqltext)) 'the function at the controller
            End If
        End If
        If Not CheckIfFunctionExitInSharedController(fname) Then
            Dim CustomFunc As String = CodeActions("custom_class_function_custom_query_array")
            ' A query that uses $search_text switches to the parameterised template, and its
            ' argument defaults to null so the function can be called without a search term.
            If sqltext.Contains("$search_text") Then
                CustomFunc = CodeActions("withparam_custom_class_function_custom_query_array")
                CustomFunc = ReplacePseudoCode(CustomFunc, "funcarglist", "$search_text = null", False)
                CustomFunc = ReplacePseudoCode(CustomFunc, "paramname", "$search_text", False)
            Else
                CustomFunc = ReplacePseudoCode(CustomFunc, "funcarglist", arglist, False)
            End If

            'replace function name
            CustomFunc = ReplacePseudoCode(CustomFunc, "funcname", fname, False)
            ' The template's query tokens are filled last, after the name and arguments.
            SetQueryParams(CustomFunc, SqlQuery)
            Me.SharedControllerFunctions &= CustomFunc
        End If
        Return fname
    End Function

    ''' <summary>
    ''' Same registration and naming as the array variant, but emits a single-value function. Here
    ''' the argument list is filled after the query tokens.
    ''' </summary>
    Public Function AddComponentModelSqlQueryValueFunction(funcname As String, SqlQuery As String, Optional arglist As String = "") As String
        Dim fname As String = funcname
        Dim sqltext As String = SqlQuery
        If Not Me.ComponentModelFunctionsList.Exists(Function(m) m.Key = fname And m.Value = sqltext) Then
            If Me.ComponentModelFunctionsList.Exists(Function(m) m.Key = fname) Then
                Dim countdup As Integer = Me.ComponentModelFunctionsList.FindAll(Function(m) m.Key.StartsWith(fname)).Count
                countdup += 1
                fname = fname & "_" & countdup
                Me.ComponentModelFunctionsList.Add(New KeyValuePair(Of String, String)(fname, sqltext))
            Else
                Me.ComponentModelFunctionsList.Add(New KeyValuePair(Of String, String)(fname, sqltext))
            End If

        End If

        If Not CheckIfFunctionExitInSharedController(fname) Then
            Dim CustomFunc As String = CodeActions("custom_class_function_custom_query_value")
            'replace function name
            CustomFunc = ReplacePseudoCode(CustomFunc, "funcname", fname, False)
            SetQueryParams(CustomFunc, SqlQuery)
            If SqlQuery.Contains("$search_text") Then
                ' Unlike the array variant, $search_text is added with no default value.
                CustomFunc = ReplacePseudoCode(CustomFunc, "funcarglist", "$search_text", False)
            Else
                CustomFunc = ReplacePseudoCode(CustomFunc, "funcarglist", arglist, False)
            End If

            Me.SharedControllerFunctions &= CustomFunc
        End If
        Return fname
    End Function

    Public Function AddComponentModelChartFunction(chart As ChartComponent) As List(Of String)
        Dim fieldlist As New List(Of String)
        ' When a function with the chart's name already exists, nothing is emitted and an empty
        ' list is returned.
        If Not CheckIfFunctionExitInSharedController(chart.ChartName) Then
            Dim CustomFunc As String = CodeActions("custom_class_function_custom_query_chart")
            Dim scriptdataset As String = ""
            Dim num As Integer = 1
            For Each dta As ChartDataset In chart.DataSet

                Dim CustomFuncDataset As String = CodeActions("custom_class_function_custom_query_chart_dataset_values")
                Dim lblkey As String = dta.LabelField
                Dim valkey As String = dta.ValueField
                SetQueryParams(CustomFuncDataset, dta.SqlQuery)
                ' Each dataset's tokens are numbered from 1 in the order of chart.DataSet, so the
                ' datasets' generated variables stay distinct.
                CustomFuncDataset = ReplacePseudoCode(CustomFuncDataset, "num", num, False)
                CustomFuncDataset = ReplacePseudoCode(CustomFuncDataset, "chartlabelkey", lblkey, False)
                CustomFuncDataset = ReplacePseudoCode(CustomFuncDataset, "chartvaluekey", valkey, False)

                scriptdataset &= CustomFuncDataset
                num += 1
                Dim sqlparams As String = ParseSqlQuery(dta.SqlQuery).Params
                If sqlparams.Contains("$") Then
                    Dim paramlist As List(Of String) = sqlparams.Replace("array(", "").Trim().Trim(")").Split(",").ToList()
                    For Each param As String In paramlist
                        ' Superglobals are skipped because they need no initialisation. Plain
                        ' $variables are collected so the function can read them by name.
                        If param.Trim().StartsWith("$") And Not param.Trim().StartsWith("$_GET") And Not param.Trim().StartsWith("$_POST") And Not param.Trim().StartsWith("$_REQUEST") Then
                            If Not fieldlist.Contains(param.Trim().Replace("$", "")) Then
                                fieldlist.Add(param.Trim().Replace("$", ""))
                            End If
                        End If
                    Next
                End If
            Next
            Dim varinit As New List(Of String)
            For Each field As String In fieldlist
                varinit.Add("$" & field & " = get_value('" & field & "');")
            Next
            'replace function name
            CustomFunc = ReplacePseudoCode(CustomFunc, "funcname", chart.ChartName, False)
            CustomFunc = ReplacePseudoCode(CustomFunc, "allvarinit", String.Join(vbCrLf, varinit.ToArray()), False)
            CustomFunc = ReplacePseudoCode(CustomFunc, "datasetvalues", scriptdataset, False)
            Me.SharedControllerFunctions &= CustomFunc
        End If
        Return fieldlist
    End Function

    ''' <summary>
    ''' Tokens are written as "__name". With hasattr, an attribute such as `__hidden=""` becomes
    ''' `hidden` when the value is empty, or `hidden="x"` when it is "x". Without hasattr, every
    ''' "__name" occurrence becomes the value, and replacequote also consumes a following `=""`. A
    ''' token that begins a longer token's name also rewrites the start of that longer token.
    ''' </summary>
    Public Function ReplacePseudoCode(code As String, pcode As String, Optional pvalue As String = "", Optional hasattr As Boolean = True, Optional replacequote As Boolean = False) As String
        If code IsNot Nothing Then
            If Not hasattr Then
                If replacequote Then
                    code = code.Replace("__" & pcode & "=""""", pvalue)
                Else
                    code = code.Replace("__" & pcode, pvalue)
                End If

            Else
                If pvalue = "" Then
                    code = code.Replace("__" & pcode & "=""""", pcode)
                Else
                    code = code.Replace("__" & pcode & "=""""", pcode & "=""" & pvalue & """")
                End If

            End If
        Else

            ' A Nothing template is only logged, and Nothing is returned to the caller.
            Writelog(pvalue & pcode & code)
        End If
        Return code
    End Function
End Class
