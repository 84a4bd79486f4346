' Collects the settings for a new project (name, folder, site address, icon pack, front-end
' framework, language, server type and database) and hands them to FormHome before asking it to
' connect the project. Typing a project name or browsing for a parent folder rebuilds the project
' folder, and each folder change rebuilds the site address, so edits flow from name to location to
' address. The database radio buttons choose the engine, swap the SQLite file box with the server
' box, adjust connection defaults and reset the cached database list. Connection fields are copied
' into FormHome.SystemConfig before any connection is built, because the connection string is read
' from there. Create Project validates the input, resolves an SQLite file if needed, writes the
' remaining settings and calls FormHome.ConnectProject(True).
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Public Class FormNewProject

    ''' <summary>
    ''' Parent folder for new projects, kept with one trailing backslash by Load and the folder
    ''' browser; SetProjectDir appends the project name to it.
    ''' </summary>
    Dim SiteLoc As String = ""

    ''' <summary>
    ''' True once a database list has been read. It is cleared whenever another database option is
    ''' checked, so the next click queries the new engine.
    ''' </summary>
    Dim hasloadedDB As Boolean = False
    Dim lDb As List(Of String)
    ''' <summary>
    ''' Connection used by the database list lookup; it is closed after each lookup.
    ''' </summary>
    Dim ActiveDB As iDB


    ''' <summary>
    ''' These initializers read FormHome.AppSettings once, when the form object is constructed.
    ''' SelectedDatabase is later replaced by OptionDataBaseSelected_CheckedChanged.
    ''' </summary>
    Dim SelectedDatabase As DBType = FormHome.AppSettings.Database
    ''' <summary>
    ''' Maps the long icon pack name to its two-letter code, e.g. "FontAwesome Icons" becomes "fa".
    ''' A name matching none of the four stays unchanged, and Load then checks the SimpleLine
    ''' option.
    ''' </summary>
    Dim SelectedIcon As String = FormHome.AppSettings.DefaultIconPack.Replace("Material Icons", "mi").Replace("FontAwesome Icons", "fa").Replace("SimpleLine Icons", "sl").Replace("Dripicon Icons", "dp")
    ''' <summary>
    ''' No control on this form assigns this value.
    ''' </summary>
    Dim SelectedFramework As String = "Bootstrap-4"
    ''' <summary>
    ''' Copies the on-screen connection fields into SystemConfig first, because the connection
    ''' string is read from there afterwards; reversing the two steps would build a connection from
    ''' stale values. Any engine other than PostgreSQL, SQLite or MSSQL falls through to MySQL. The
    ''' returned object is not yet connected; callers call Connect and Close themselves.
    ''' </summary>
    Public Function GetSelectedDatabase() As iDB
        SetDatabaseConnectionDetails()
        Dim connString = FormHome.SystemConfig.ConnectionString

        Dim CurrentDb As iDB
        If SelectedDatabase = DBType.POSTGRES Then
            CurrentDb = New PostgreDB(connString)
        ElseIf SelectedDatabase = DBType.SQLITE Then
            CurrentDb = New SqliteDB(connString)
        ElseIf SelectedDatabase = DBType.MSSQL Then
            CurrentDb = New MSSqlDB(connString)
        Else

            CurrentDb = New MySqlDB(connString)
        End If
        Return CurrentDb
    End Function

    ''' <summary>
    ''' Stores the text boxes as typed, with no trimming or validation; the port is kept as text.
    ''' </summary>
    Public Sub SetDatabaseConnectionDetails()
        FormHome.SystemConfig.DatabaseType = SelectedDatabase
        FormHome.SystemConfig.DatabaseName = TxtDatabaseName.Text
        FormHome.SystemConfig.DatabaseServer = TxtDBServer.Text
        FormHome.SystemConfig.DatabaseUserName = TxtDbUsername.Text
        FormHome.SystemConfig.DatabaseUserPassword = TxtDbPaasword.Text
        FormHome.SystemConfig.DatabasePort = TxtPort.Text
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub ButtonCreateProject_Click(sender As Object, e As EventArgs) Handles ButtonCreateProject.Click
        ' A name made only of spaces counts as empty.
        If Me.TxtProjectName.Text.Trim = "" Then
            MsgBox("Please Enter Project Name", vbInformation, "Missing Project Name")
            TxtProjectName.Focus()
            Exit Sub
        End If
        ' continueCreate stays False when the folder exists and the user answers No; the steps
        ' below then neither connect the project nor close the form.
        Dim continueCreate As Boolean = False
        If Not CheckProjectDirExit() Then
            continueCreate = True
        ElseIf MsgBox("'" & TxtProjectLocation.Text & "' Already exist. Would like to overwrite its content with the new project when published?", MsgBoxStyle.YesNo, "Folder already exist") = vbYes Then
            continueCreate = True
        End If

        ' Runs even when creation was declined, so after any click SystemConfig holds the form's
        ' current connection fields.
        SetDatabaseConnectionDetails()
        If SelectedDatabase = DBType.SQLITE Then
            If continueCreate Then

                ' ConnectSqliteDB returns the resolved file path, or "" after showing its own
                ' message, so an empty result just leaves the form open.
                Dim fileok = ConnectSqliteDB(TxtSqliteFile.Text)
                If fileok <> "" Then
                    FormHome.ProjectName = TxtProjectName.Text
                    ' Normalises the folder to one trailing backslash, e.g.
                    ' "C:\xampp\htdocs\shop/" loses the slash and becomes "C:\xampp\htdocs\shop\".
                    FormHome.ProjectDir = TxtProjectLocation.Text.TrimEnd("/"c).TrimEnd("\"c) + "\"
                    ' Only the SQLite branch sets PromptOnDirectoryChange, SystemLocation and
                    ' DatabaseFile; the server-database branch leaves them as they were.
                    FormHome.SystemConfig.PromptOnDirectoryChange = False
                    FormHome.SystemConfig.SystemLocation = FormHome.ProjectDir
                    FormHome.SystemConfig.DatabaseFile = fileok
                    FormHome.SystemConfig.SiteAddr = TxtSiteAddr.Text
                    FormHome.SystemConfig.IconPack = SelectedIcon
                    FormHome.SystemConfig.Framework = SelectedFramework
                    FormHome.SystemConfig.DefaultLanguage = TxtLanguage.Text
                    FormHome.SystemConfig.EnableMultiLanguage = TxtEnableMultilang.Checked
                    ' Any state other than the internal-server option being checked is recorded as
                    ' Apache.
                    If RadioInternalServer.Checked = False Then
                        FormHome.SystemConfig.ServerType = "Apache Web Server"
                    Else
                        FormHome.SystemConfig.ServerType = "PHP Inbuilt Server"
                    End If
                    ' Called only after every SystemConfig field is set; the form closes right
                    ' after.
                    FormHome.ConnectProject(True)
                    Me.Close()
                End If
            End If
        Else
            ' For server databases the only check is a non-empty database name; the name is not
            ' verified against the server here.
            If TxtDatabaseName.Text <> "" Then
                If continueCreate Then
                    FormHome.ProjectName = TxtProjectName.Text
                    FormHome.ProjectDir = TxtProjectLocation.Text.TrimEnd("/"c).TrimEnd("\"c) + "\"
                    FormHome.SystemConfig.IconPack = SelectedIcon
                    FormHome.SystemConfig.Framework = SelectedFramework
                    FormHome.SystemConfig.SiteAddr = TxtSiteAddr.Text
                    FormHome.SystemConfig.DefaultLanguage = TxtLanguage.Text
                    FormHome.SystemConfig.EnableMultiLanguage = TxtEnableMultilang.Checked
                    If RadioInternalServer.Checked = False Then
                        FormHome.SystemConfig.ServerType = "Apache Web Server"
                    Else
                        FormHome.SystemConfig.ServerType = "PHP Inbuilt Server"
                    End If
                    FormHome.ConnectProject(True)
                    Me.Close()
                End If
            Else
                MsgBox("Please Select a Database", MsgBoxStyle.Information, "No Database Selected")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tests the full location text, which already ends with the project folder name.
    ''' </summary>
    Public Function CheckProjectDirExit() As Boolean
        Return My.Computer.FileSystem.DirectoryExists(TxtProjectLocation.Text)
    End Function

    Private Sub TxtProjectName_TextChanged(sender As Object, e As EventArgs) Handles TxtProjectName.TextChanged
        SetProjectDir()

    End Sub

    Private Sub FormNewProject_Load(sender As Object, e As EventArgs) Handles Me.Load
        TxtProjectName.Text = ""

        ' Any code other than fa, mi or dp falls through to the SimpleLine option.
        If SelectedIcon = "fa" Then
            OptionIconFA.Checked = True
        ElseIf SelectedIcon = "mi" Then
            OptionIconMI.Checked = True
        ElseIf SelectedIcon = "dp" Then
            OptionIconDrip.Checked = True
        Else
            OptionIconSL.Checked = True
        End If

        ' Surrounding spaces and backslashes are removed and one backslash is added, e.g. "
        ' D:\sites\ " becomes "D:\sites\".
        SiteLoc = FormHome.AppSettings.ProjectDefaultDirectory.Trim.Trim("\") + "\"

        TxtDbUsername.Text = FormHome.AppSettings.DatabaseUsername
        TxtPort.Text = FormHome.AppSettings.DatabasePort
        TxtDbPaasword.Text = FormHome.AppSettings.DatabasePassword
        TxtDBServer.Text = FormHome.AppSettings.DatabaseHost

        ' Setting Checked to False and then True guarantees a change to True, so CheckedChanged
        ' runs even if the option was already checked in the designer. This applies the panel
        ' visibility and engine defaults. It runs after the saved connection values above, so the
        ' engine handlers adjust those values instead of being overwritten by them.
        If SelectedDatabase = DBType.MYSQL Then
            OptionMysql.Checked = False
            OptionMysql.Checked = True

        ElseIf SelectedDatabase = DBType.SQLITE Then
            OptionSqlite.Checked = False
            OptionSqlite.Checked = True
        ElseIf SelectedDatabase = DBType.MSSQL Then
            Optionmssql.Checked = False
            Optionmssql.Checked = True
        Else
            Optionpostgre.Checked = False
            Optionpostgre.Checked = True

        End If

        For Each lang As String In FormHome.CodeLang.Keys
            TxtLanguage.Items.Add(lang)
        Next
        TxtLanguage.SelectedItem = FormHome.AppSettings.DefaultLanguage

        ' This shared Control property turns off the cross-thread access check for all controls in
        ' the process, not just this form.
        CheckForIllegalCrossThreadCalls = False
        ' Assigned last so that TxtProjectLocation_TextChanged builds the site address from the
        ' final folder.
        TxtProjectLocation.Text = SiteLoc
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If FormHome.FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Replaces the parent folder and then rebuilds the location from the current project
            ' name.
            SiteLoc = FormHome.FolderBrowserDialog1.SelectedPath + "\"
            SetProjectDir()
        End If
    End Sub

    Sub SetProjectDir()

        ' Lower-cases the name and removes spaces only, e.g. "My Shop" gives "myshop" and a
        ' location of SiteLoc + "myshop"; other characters pass through. Setting the location
        ' triggers the site address rebuild.
        Dim projname As String = TxtProjectName.Text.Trim().ToLower.Replace(" ", "")
        TxtProjectLocation.Text = SiteLoc + projname

    End Sub

    ''' <summary>
    ''' This handles MouseClick, despite its name. The database list is fetched once and cached
    ''' through hasloadedDB, which is set only when rows come back, so an empty server is queried
    ''' again on every click. An empty server name skips the lookup, and any exception is shown to the user.
    ''' </summary>
    Private Sub TxtDatabaseName_GotFocus(sender As Object, e As EventArgs) Handles TxtDatabaseName.MouseClick, TxtDatabaseName.DropDown
        Try
            If hasloadedDB = False And TxtDBServer.Text <> "" Then
                ' Clears any earlier list and selection before querying, so entries do not pile up
                ' across retries.
                TxtDatabaseName.Items.Clear()
                TxtDatabaseName.Text = ""
                Me.Cursor = Cursors.AppStarting

                ' Builds the connection from the current form fields by way of SystemConfig.
                ActiveDB = GetSelectedDatabase()

                ActiveDB.Connect()
                ' The inner Finally closes the connection even when ShowDatabases or a read
                ' throws; the outer Catch then reports the error.
                Try
                Dim reader = ActiveDB.ShowDatabases()

                If reader IsNot Nothing Then
                    If reader.HasRows Then
                        While reader.Read()
                            ' The comparison is case-insensitive, so information_schema is hidden
                            ' in any casing.
                            If reader.GetString(0).ToLower <> "information_schema" Then
                                TxtDatabaseName.Items.Add(reader.GetString(0))
                            End If
                        End While
                        hasloadedDB = True
                        ' Opens the drop-down so the freshly loaded names appear without another
                        ' click.
                        TxtDatabaseName.DroppedDown = True
                    Else
                        MsgBox("No Database Found")
                    End If
                End If

                Finally
                    ActiveDB.Close()
                End Try

                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error Message:" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Error Loading Databases")
        End Try

    End Sub

    Private Sub TxtProjectLocation_TextChanged() Handles TxtProjectLocation.TextChanged
        Dim prjname As String = Path.GetFileName(TxtProjectLocation.Text.Trim().Trim("\"))
        ' A folder named exactly htdocs or www gives an empty name, so the address is the site
        ' root. The match is case-sensitive.
        If prjname = "htdocs" Or prjname = "www" Then
            prjname = ""
        End If
        Dim siteurl As String = "http://localhost/"
        If Not String.IsNullOrEmpty(FormHome.AppSettings.DefaultSiteAddress) Then
            siteurl = FormHome.AppSettings.DefaultSiteAddress.Trim.Trim("/") + "/"
        End If
        ' Every location change rewrites the address, replacing any manual edit or the value set
        ' by the server radio buttons.
        TxtSiteAddr.Text = siteurl + prjname
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TxtDatabaseName.SelectedIndexChanged

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        MsgBox("Please make sure that project folder is inside your apache document root." + vbCrLf + vbCrLf + "If you are using XAMPP " + vbCrLf + "c:\xampp\htdocs\yourprojectname" + vbCrLf + vbCrLf + "If you are using WAMP " + vbCrLf + "c:\wamp\www\yourprojectname", MsgBoxStyle.OkOnly, "Project Location Directory")
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        MsgBox("Please specify apache web server URL." + vbCrLf + "http://localhost/yourprojectdirname/" + vbCrLf + vbCrLf + "Please sepecify the port number if your are running with a port" + vbCrLf + "http://localhost:8080/yourprojectdirname/", MsgBoxStyle.OkOnly, "Project Site Address")
    End Sub

    Private Sub ButtonCreateNewDatabase_Click(sender As Object, e As EventArgs) Handles ButtonCreateNewDatabase.Click
        ' FormNewDatabase is used through its default instance, and DbName is read only after the
        ' dialog returns OK.
        If FormNewDatabase.ShowDialog() = DialogResult.OK Then
            Dim DbName As String = FormNewDatabase.DbName
            Try
                Me.Cursor = Cursors.AppStarting
                ' Connects with the current form fields, separately from the connection held in
                ' ActiveDB.
                Dim currentDb = GetSelectedDatabase()
                currentDb.Connect()
                Try
                    currentDb.CreateDatabase(DbName)
                    ' The new name is added and selected without touching hasloadedDB; if the list
                    ' is loaded later, it is cleared and re-read from the server.
                    TxtDatabaseName.Items.Add(DbName)
                    TxtDatabaseName.Text = DbName
                Finally
                    currentDb.Close()
                End Try
                Me.Cursor = Cursors.Default

                ' Shown only when the create and the close both succeed; any exception skips it
                ' and goes to the Catch.
                MsgBox("New Database '" & DbName & "' Created. Click on Create Project to Continue", MsgBoxStyle.Information)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox("Error Message:" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Error Creating Database")
            End Try

        End If

    End Sub

    Private Sub OptionDataBaseSelected_CheckedChanged(sender As Object, e As EventArgs) Handles OptionMysql.CheckedChanged, Optionpostgre.CheckedChanged, OptionSqlite.CheckedChanged, Optionmssql.CheckedChanged
        ' sender is typed as Object, so Checked and Text are late-bound. A radio change raises
        ' this once for the option turned off and once for the one turned on; only the latter
        ' passes this test.
        If sender.Checked Then
            ' Resetting the cache makes the next click on the database list query the newly chosen
            ' engine.
            hasloadedDB = False
            ' The engine is taken from the option's upper-cased caption, e.g. "Postgre" maps to
            ' POSTGRES; any caption not matched falls back to MySQL.
            Dim db As String = sender.Text
            db = db.ToUpper()
            If db = "SQLITE" Then
                SelectedDatabase = DBType.SQLITE
            ElseIf db = "MSSQL" Then
                SelectedDatabase = DBType.MSSQL
            ElseIf db = "POSTGRE" Then
                SelectedDatabase = DBType.POSTGRES
            Else
                SelectedDatabase = DBType.MYSQL
            End If
            ' SQLite shows a file box in place of the server fields.
            If SelectedDatabase = DBType.SQLITE Then
                BoxSqlite.Visible = True
                BoxDB.Visible = False
            Else
                BoxSqlite.Visible = False
                BoxDB.Visible = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged, so the code changes only when the user clicks an
    ''' option. The option checked in Load does not pass through here, and SelectedIcon keeps its
    ''' initial value.
    ''' </summary>
    Private Sub OptionIconMI_CheckedChanged(sender As Object, e As EventArgs) Handles OptionIconFA.Click, OptionIconMI.Click, OptionIconSL.Click, OptionIconDrip.Click
        If sender.Checked Then
            If OptionIconFA.Checked Then
                SelectedIcon = "fa"
            End If
            If OptionIconMI.Checked Then
                SelectedIcon = "mi"
            End If
            If OptionIconSL.Checked Then
                SelectedIcon = "sl"
            End If
            If OptionIconDrip.Checked Then
                SelectedIcon = "dp"
            End If
        End If

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TxtSqliteFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' This returns "" when the path is empty or the user declines to create the file; otherwise it
    ''' returns the final path. A relative name is resolved against the project folder, and
    ''' ".sqlite" is added when there is no extension: "shop" becomes "&lt;project
    ''' folder&gt;\shop.sqlite". A failed file creation returns ""; after any other caught error it still returns whatever TxtSqliteFile holds.
    ''' </summary>
    Public Function ConnectSqliteDB(dbpath As String) As String


        Try
            ' Forward slashes become backslashes so the later joins and the StartsWith test work
            ' on the same separator.
            dbpath = dbpath.Replace("/", "\")
            If dbpath = "" Then
                MsgBox("Please Select Existing Database File or Enter New Name to Create it")
                TxtSqliteFile.Focus()
                Return ""
            End If
            ' A resolved relative name is written back into the box, so the user sees the full
            ' path.
            If Not Path.IsPathRooted(dbpath) Then
                Dim rootFolder As String = TxtProjectLocation.Text
                If Path.HasExtension(dbpath) Then
                    dbpath = Path.Combine(rootFolder, dbpath)
                Else
                    dbpath = Path.Combine(rootFolder, dbpath & ".sqlite")
                End If
                TxtSqliteFile.Text = dbpath
            End If
            If File.Exists(dbpath) Then
                Dim projfolder As String = TxtProjectLocation.Text.Replace("/", "\")
                ' This is a plain, case-sensitive prefix test on the strings: a file counts as
                ' inside the project when its path begins with the location text.
                If Not dbpath.StartsWith(projfolder) Then
                    If MsgBox("The database is not in the project directory. Would you like to copy it to the project directory?", MsgBoxStyle.YesNo, "Copy DB to Project Directory") = vbYes Then

                        Try
                            If Not Directory.Exists(Path.Combine(projfolder, "db")) Then
                                My.Computer.FileSystem.CreateDirectory(Path.Combine(projfolder, "db"))
                            End If
                            ' E.g. "C:\www\shop" and "data.sqlite" give
                            ' "C:\www\shop\db\data.sqlite".
                            Dim destDb As String = Path.Combine(projfolder, "db/" & Path.GetFileName(dbpath)).Replace("/", "\")

                            ' A file already at the destination is kept and reused, not
                            ' overwritten.
                            If Not File.Exists(destDb) Then
                                My.Computer.FileSystem.CopyFile(dbpath, destDb)
                            End If
                            TxtSqliteFile.Text = destDb
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Else
                        ' Declining the copy keeps the database at its original location.
                        TxtSqliteFile.Text = dbpath
                    End If
                Else
                    TxtSqliteFile.Text = dbpath
                End If
            Else
                If MsgBox("The sqlite database does not exit, Would you like to create it ?", MsgBoxStyle.YesNo, "New Sqlite Database") = vbYes Then
                    Try
                        ' The parent folder is created first, because a relative name points into
                        ' the project folder, which may not exist yet.
                        Dim dbdir = Path.GetDirectoryName(dbpath)
                        If Not Directory.Exists(dbdir) Then
                            My.Computer.FileSystem.CreateDirectory(dbdir)
                        End If
                        SqliteDB.CreateFile(dbpath)
                        TxtSqliteFile.Text = dbpath
                        MsgBox("New Database created: [" + dbpath + "]", MsgBoxStyle.Information)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Return ""
                    End Try
                Else
                    Return ""
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
        ' Returns the box, which every branch that gets here has set to the final path.
        Return TxtSqliteFile.Text

    End Function

    Private Sub RadioWebserver_CheckedChanged(sender As Object, e As EventArgs) Handles RadioWebserver.CheckedChanged
        If RadioWebserver.Checked Then
            LabelSiteSample.Text = "http://localhost/projectdir/"
            Dim prjname As String = Path.GetFileName(TxtProjectLocation.Text.Trim().Trim("\")) & "/"
            TxtSiteAddr.Text = "http://localhost/" + prjname
        End If
    End Sub

    Private Sub RadioInternalServer_CheckedChanged(sender As Object, e As EventArgs) Handles RadioInternalServer.CheckedChanged
        If RadioInternalServer.Checked Then
            ' The internal server address is fixed to port 8005, whatever the project folder.
            LabelSiteSample.Text = "http://localhost:8005/"
            TxtSiteAddr.Text = "http://localhost:8005/"
        End If
    End Sub

    Private Sub OptionSqlite_CheckedChanged(sender As Object, e As EventArgs) Handles OptionSqlite.CheckedChanged

    End Sub

    Private Sub Optionpostgre_CheckedChanged(sender As Object, e As EventArgs) Handles Optionpostgre.CheckedChanged
        ' These defaults only fill blanks or replace the MySQL username "root"; a custom port or
        ' username is kept.
        If Optionpostgre.Checked Then
            PanelCreateDBBtn.Visible = False
        End If
        If Optionpostgre.Checked And TxtPort.Text = "" Then
            TxtPort.Text = "5432"
        End If
        If Optionpostgre.Checked And (TxtDbUsername.Text = "root" Or TxtDbUsername.Text = "") Then
            TxtDbUsername.Text = "postgres"
        End If

    End Sub

    Private Sub OptionMysql_CheckedChanged(sender As Object, e As EventArgs) Handles OptionMysql.CheckedChanged

        ' Only the PostgreSQL default port is cleared, so a port the user typed survives switching
        ' to MySQL.
        If OptionMysql.Checked And TxtPort.Text = "5432" Then
            TxtPort.Text = ""
        End If

        If OptionMysql.Checked And TxtDBServer.Text = "" Then
            TxtDBServer.Text = "localhost"
        End If

        If OptionMysql.Checked And (TxtDbUsername.Text = "postgres" Or TxtDbUsername.Text = "") Then
            TxtDbUsername.Text = "root"
        End If

        If OptionMysql.Checked Then
            ' MySQL's handler is the only one here that shows the create-database button.
            PanelCreateDBBtn.Visible = True
        End If
    End Sub
    Private Sub Optionmssql_CheckedChanged_1(sender As Object, e As EventArgs) Handles Optionmssql.CheckedChanged
        ' Unlike the other engines, MSSQL clears these fields unconditionally, discarding any
        ' typed server, user or port.
        If Optionmssql.Checked Then
            TxtDbUsername.Text = ""
            TxtDBServer.Text = ""
            TxtPort.Text = ""
            PanelCreateDBBtn.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shares the name of the list-loading handler but takes MouseEventArgs, so both run on
    ''' MouseClick; this one has an empty body.
    ''' </summary>
    Private Sub TxtDatabaseName_GotFocus(sender As Object, e As MouseEventArgs) Handles TxtDatabaseName.MouseClick

    End Sub

    Private Sub OptionIconDrip_CheckedChanged(sender As Object, e As EventArgs) Handles OptionIconDrip.CheckedChanged

    End Sub
End Class
