' Builds the list of generated project files that publishing may write, and checks every write
' against it. LoadPublishFiles gathers controller, view, helper, style, script, layout and
' language paths and passes each to AddToPublishList, which keeps only files already on disk under
' ProjectDir and drops repeated paths. WriteProjectFile and CopyDirectory then look each target up
' in SystemConfig.PublishProjectFilesList. Unlisted targets are written; listed ones are written
' only when their Publish flag is set, and those writes are reported through ShowPublishFilePath.
' Until the list is loaded, every target counts as unlisted and is written. Smaller helpers pick
' Bootstrap classes for checkboxes and radios and format HTML attributes, log entries and the
' default language code.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports FastColoredTextBoxNS
Imports Npgsql
Imports System.Text.RegularExpressions
Imports System.Data.SQLite
Imports System.Security.Cryptography
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json.Serialization


Partial Public Class FormHome
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the three checkbox placeholder keys in fieldcontrol with Bootstrap class strings
    ''' picked by the layout name; fieldcontrol is ByRef, so the caller's string is replaced.
    ''' "Button Group" sets only the wrapper key, so the input and label keys are left as they were.
    ''' Any other name, including an empty one, falls to the plain form-check set.
    ''' </summary>
    Private Sub SetCheckBoxStyle(ByRef fieldcontrol As String, classname As String)

        If classname = "Custom Inline" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkbtnclass", "custom-control custom-checkbox custom-control-inline", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkinputclass", "custom-control-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checklabelclass", "custom-control-label", False, False)
        ElseIf classname = "Custom Vertical" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkbtnclass", "custom-control custom-checkbox", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkinputclass", "custom-control-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checklabelclass", "custom-control-label", False, False)
        ElseIf classname = "Button Group" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkbtnclass", "form-check form-check-inline btn btn-sm btn-primary option-btn", False, False)
        ElseIf classname = "Single Switch" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkbtnclass", "custom-control custom-switch custom-control-inline", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkinputclass", "custom-control-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checklabelclass", "custom-control-label", False, False)
        ElseIf classname = "Normal Inline" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkbtnclass", "form-check form-check-inline", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkinputclass", "form-check-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checklabelclass", "form-check-label", False, False)
        Else
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkbtnclass", "form-check", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checkinputclass", "form-check-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "checklabelclass", "form-check-label", False, False)
        End If

    End Sub
    ''' <summary>
    ''' Radio counterpart of SetCheckBoxStyle with the radio placeholder keys. Its "Button Group"
    ''' wrapper gets plain button classes without form-check and likewise leaves the input and label
    ''' keys untouched; "Single Switch" reuses the custom-switch classes.
    ''' </summary>
    Private Sub SetRadioButtonStyle(ByRef fieldcontrol As String, classname As String)

        If classname = "Custom Inline" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiobtnclass", "custom-control custom-radio custom-control-inline", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radioinputclass", "custom-control-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiolabelclass", "custom-control-label", False, False)
        ElseIf classname = "Custom Vertical" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiobtnclass", "custom-control custom-radio", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radioinputclass", "custom-control-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiolabelclass", "custom-control-label", False, False)
        ElseIf classname = "Button Group" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiobtnclass", "btn btn-sm btn-primary", False, False)
        ElseIf classname = "Single Switch" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiobtnclass", "custom-control custom-switch custom-control-inline", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radioinputclass", "custom-control-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiolabelclass", "custom-control-label", False, False)
        ElseIf classname = "Normal Inline" Then
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiobtnclass", "form-check form-check-inline", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radioinputclass", "form-check-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiolabelclass", "form-check-label", False, False)
        Else
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiobtnclass", "form-check", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radioinputclass", "form-check-input", False, False)
            fieldcontrol = ReplacePseudoCode(fieldcontrol, "radiolabelclass", "form-check-label", False, False)
        End If

    End Sub
    ''' <summary>
    ''' Joins an attribute name and value without escaping either: ("class", "btn") gives
    ''' class="btn", passing "'" as Quote gives class='btn', and an omitted value gives class="".
    ''' </summary>
    Public Function SetHtmlTagProp(PropName As String, Optional PropValue As String = "", Optional Quote As String = """") As String
        Return PropName & "=" & Quote & PropValue & Quote
    End Function
    ''' <summary>
    ''' Each entry is wrapped in brackets and followed by a blank line: "done" appends "[", two line
    ''' breaks, "done]" and two more line breaks.
    ''' </summary>
    Public Sub SetPublishLog(log As String)
        PublishLogs &= "[" & vbCrLf & vbCrLf & log & "]" & vbCrLf & vbCrLf
    End Sub
    Public Sub AddToPublishList(PublishFile As ProjectFilePublish)
        ' A file joins the list only when it exists under ProjectDir and no entry has the same
        ' relative Path. Any exception is swallowed and the file is simply left out.
        Try
            If My.Computer.FileSystem.FileExists(Path.Combine(ProjectDir, PublishFile.Path)) _
                AndAlso Not SystemConfig.PublishProjectFilesList.Exists(Function(d) d.Path = PublishFile.Path) Then
                SystemConfig.PublishProjectFilesList.Add(PublishFile)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Entries already in the list are skipped rather than replaced, so their Publish flags survive
    ''' a reload. An exception stops collection at that point but keeps everything added so far.
    ''' </summary>
    Public Sub LoadPublishFiles()
        Try

            If LoginRegistrationConfig.isConfigured Then
                AddToPublishList(New ProjectFilePublish("PasswordmanagerController.php", ControllerDir & "PasswordmanagerController.php", True))
                AddToPublishList(New ProjectFilePublish("AccountController.php", ControllerDir & "AccountController.php", True))

            End If

            For Each Table As DBTable In ActiveTables
                ' A table whose name formats to "Customer" yields CustomerController.php under
                ' ControllerDir.
                AddToPublishList(New ProjectFilePublish(FormatClassName(Table.Name) & "Controller.php", ControllerDir & FormatClassName(Table.Name) & "Controller.php", True))
            Next

            AddToPublishList(New ProjectFilePublish("HomeController.php", ControllerDir & "HomeController.php", True))
            AddToPublishList(New ProjectFilePublish("ReportController.php", ControllerDir & "ReportController.php", True))
            AddToPublishList(New ProjectFilePublish("IndexController.php", ControllerDir & "IndexController.php", True))
            If LoginRegistrationConfig.isConfigured Then
                ' Several entries share the name index.php; they differ only by folder, which is
                ' enough because duplicates are judged by Path alone.
                AddToPublishList(New ProjectFilePublish("index.php", ViewPagesDir & "index\index.php", True))
                AddToPublishList(New ProjectFilePublish("login.php", ViewPagesDir & "index\login.php", True))
                AddToPublishList(New ProjectFilePublish("edit.php", ViewPagesDir & "account\edit.php", True))
                AddToPublishList(New ProjectFilePublish("index.php", ViewPagesDir & "account\index.php", True))

            End If

            For Each t As DBTable In ActiveTables
                Dim DirName = SanitizeStringVariable(t.Name, "_").ToLower
                For Each p As ActionPage In t.ActionPages
                    ' Pages with empty view code get no entry. The userregister page is listed as
                    ' index\register.php instead of under its table's folder.
                    If p.ViewCode <> "" Then
                        If p.Name.ToLower = "userregister" Then
                            AddToPublishList(New ProjectFilePublish("register.php", ViewPagesDir & "index\register.php", True))
                        Else
                            AddToPublishList(New ProjectFilePublish(p.Name.ToLower & ".php", ViewPagesDir & DirName & "\" & p.Name.ToLower & ".php", True))
                        End If
                    End If
                Next
            Next

            AddToPublishList(New ProjectFilePublish("appheader.php", ViewPagesDir & "appheader.php", True))
            AddToPublishList(New ProjectFilePublish("appfooter.php", ViewPagesDir & "appfooter.php", True))
            AddToPublishList(New ProjectFilePublish("index.php", ViewPagesDir & "home\index.php", True))
            AddToPublishList(New ProjectFilePublish("config.php", "config.php", True))
            AddToPublishList(New ProjectFilePublish("Menu.php", HelperDir & "Menu.php", True))
            AddToPublishList(New ProjectFilePublish("ACL.php", LibsDir & "ACL.php", True))
            AddToPublishList(New ProjectFilePublish("custom-style.css", CssDir & "custom-style.css", True))
            'Js   

            AddToPublishList(New ProjectFilePublish(PageScriptName, JsDir & PageScriptName, True))
            AddToPublishList(New ProjectFilePublish(PluginsInitName, JsDir & PluginsInitName, True))
            AddToPublishList(New ProjectFilePublish("Html.php", HelperDir & "Html.php", True))
            AddToPublishList(New ProjectFilePublish("Pagination.php", HelperDir & "Pagination.php", True))

            ' The theme stylesheet follows the template name, so a template named "Dark" gives
            ' bootstrap-theme-dark.css.
            Dim TemplateCss = "bootstrap-theme-" & SystemConfig.TemplateInfo.Name.ToLower & ".css"
            AddToPublishList(New ProjectFilePublish(TemplateCss, CssDir & TemplateCss, True))
            For Each l As ProjectLayoutCode In ProjectLayoutCodes
                AddToPublishList(New ProjectFilePublish(l.Name, LayoutDir & l.Name, True))
            Next

            ' Sorting builds a new list ordered by Path. Anything added after this line, such as
            ' the language file, stays after the sorted entries.
            SystemConfig.PublishProjectFilesList = SystemConfig.PublishProjectFilesList.OrderBy(Function(d) d.Path).ToList

            If SystemConfig.EnableMultiLanguage Then
                ' A default language of "French" gives french.ini under languages/.
                Dim defaultlang = SystemConfig.DefaultLanguage.ToLower & ".ini"
                AddToPublishList(New ProjectFilePublish(defaultlang, "languages/" & defaultlang, True))
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Copies a folder tree recursively. It throws DirectoryNotFoundException when the source or
    ''' the destination's parent is missing. The destination itself is created if needed, so each
    ''' nested call finds its parent already present.
    ''' </summary>
    Public Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = False)
        Dim sourceDir As New IO.DirectoryInfo(SourcePath)
        Dim destDir As New IO.DirectoryInfo(DestPath)
        If sourceDir.Exists Then
            If Not destDir.Parent.Exists Then Throw New IO.DirectoryNotFoundException _
                ("Destination directory does not exist: " & destDir.Parent.FullName)
            If Not destDir.Exists Then destDir.Create()
            For Each sourceFile In sourceDir.GetFiles
                ' With Overwrite, unlisted files are replaced silently. Listed files are replaced
                ' and shown only when Publish is set, and listed files with Publish cleared are
                ' left alone. Without Overwrite, a file is copied only where none exists, so
                ' existing files are never replaced.
                If Overwrite Then
                    ' Slashes are trimmed so the joined path gets no doubled separator.
                    Dim destFile = Path.Combine(destDir.FullName.TrimEnd("/"c), sourceFile.Name.Trim("/"))
                    Dim check = SystemConfig.PublishProjectFilesList.Find(Function(d) FilePublishMatch(d, New FileInfo(destFile)))
                    If IsNothing(check) Then
                        sourceFile.CopyTo(destFile, True)
                    ElseIf check.Publish Then
                        sourceFile.CopyTo(destFile, True)
                        ShowPublishFilePath(destFile)
                    End If
                Else
                    If Not File.Exists(Path.Combine(destDir.FullName, sourceFile.Name)) Then sourceFile.CopyTo(Path.Combine(destDir.FullName, sourceFile.Name), False)
                End If
            Next
            For Each folder In sourceDir.GetDirectories
                ' Overwrite is passed down so the same rule applies at every depth.
                CopyDirectory(folder.FullName, Path.Combine(destDir.FullName, folder.Name), Overwrite)
            Next
        Else
            Throw New IO.DirectoryNotFoundException _
            ("Source directory does not exist: " & sourceDir.FullName)
        End If

    End Sub
    ''' <summary>
    ''' Returns the text after the first hyphen of the first supported-language entry that contains
    ''' the default language name, ignoring case; "French-fr" with default "french" gives "fr". An
    ''' entry with no hyphen is returned whole, since IndexOf gives -1. With no matching entry, l is
    ''' Nothing and Substring throws NullReferenceException.
    ''' </summary>
    Public Function GetDefaultLangaugeCode() As String
        Dim l = AllSupportedLang.FirstOrDefault(Function(d) d.ToLower.Contains(SystemConfig.DefaultLanguage.ToLower))
        Return l.Substring(l.IndexOf("-") + 1)
    End Function
    ''' <summary>
    ''' The status bar shows the file being written. Publishing writes from the background worker's
    ''' thread, so the label is set on the window's own thread.
    ''' </summary>
    Private Sub ShowPublishFilePath(fullpath As String)
        ' BeginInvoke queues the update and returns at once, so the writer never waits for the
        ' window. The label can briefly lag behind the file being written.
        BeginInvoke(Sub() PublishCurrentFilePath.Text = fullpath)
    End Sub

    Public Sub WriteProjectFile(fullpath As String, txt As String)
        ' Files absent from the publish list are always written and any write error is
        ' swallowed. Listed files are written only when Publish is set, and their errors
        ' propagate to the caller.
        ' The list holds paths relative to the project folder; fullpath is a whole path.
        Dim check = SystemConfig.PublishProjectFilesList.Find(Function(d) FilePublishMatch(d, New FileInfo(fullpath)))
        If IsNothing(check) Then
            Try
                My.Computer.FileSystem.WriteAllText(fullpath, txt, False, utf8withoutbom)
                ShowPublishFilePath(fullpath)
            Catch ex As Exception

            End Try

        Else
            ' A listed entry with Publish cleared is skipped with no write and no status update,
            ' so any existing file keeps its content.
            If check.Publish Then
                ' Passing False for append replaces the file's whole content rather than adding to
                ' it.
                My.Computer.FileSystem.WriteAllText(fullpath, txt, False, utf8withoutbom)
                ShowPublishFilePath(fullpath)
            End If
        End If


    End Sub
End Class
