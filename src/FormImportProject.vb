Imports System.IO
Imports MySql.Data.MySqlClient
''' <summary>
''' Dialog that imports a project: it pre-fills name, folder, site address and database details from
''' ProjectObject, which must be assigned before the form loads, and on success writes the edited
''' values back into that same object. Typing a project name rewrites the folder box, and a folder
''' change can rewrite the localhost site address, so the three boxes update in a chain. Database
''' box values are copied into the shared FormHome.SystemConfig before any connection is built,
''' because connections take that config's ConnectionString. The import button sets DialogResult to
''' OK only when the folder check and the database choice both pass; otherwise the dialog stays
''' open.
''' </summary>
Public Class FormImportProject
    Public ProjectObject As ProjectObjects
    ''' <summary>
    ''' Becomes True only after a database list with rows has been loaded, and from then on stops
    ''' the list from being fetched again.
    ''' </summary>
    Dim hasloadedDB As Boolean = False
    ''' <summary>
    ''' This ends with exactly one backslash: "C:\xampp\htdocs\\" becomes "C:\xampp\htdocs\".
    ''' </summary>
    Dim SiteLoc As String = FormHome.AppSettings.ProjectDefaultDirectory.Trim().Trim("\") + "\"
    ''' <summary>
    ''' Holds the connection from the latest list fetch, so the error handler can close it.
    ''' </summary>
    Dim ActiveDB As iDB
    ''' <summary>
    ''' Starts from the application default, but Load replaces it with the project's own type, which
    ''' then picks both the iDB class and the visible settings box.
    ''' </summary>
    Dim SelectedDatabase As DBType = FormHome.AppSettings.Database
    Dim dbconstr As String = ""

    Private Sub FormImportProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtDatabaseName.Text = ProjectObject.SystemConfig.DatabaseName
        TxtDbPaasword.Text = ProjectObject.SystemConfig.DatabaseUserPassword
        TxtDBServer.Text = ProjectObject.SystemConfig.DatabaseServer
        TxtDbUsername.Text = ProjectObject.SystemConfig.DatabaseUserName
        TxtPort.Text = ProjectObject.SystemConfig.DatabasePort
        TxtProjectName.Text = ProjectObject.ProjectName
        TxtSiteAddr.Text = ProjectObject.SiteAddr
        ' Set after the project name because that box's TextChanged handler rewrites the location
        ' from SiteLoc; assigning it last keeps the project's saved folder.
        TxtProjectLocation.Text = ProjectObject.ProjectDir
        ' For SQLite the file path is held in DatabaseName, so both boxes start from the same
        ' value.
        TxtSqliteFile.Text = ProjectObject.SystemConfig.DatabaseName

        SelectedDatabase = ProjectObject.SystemConfig.DatabaseType


        If SelectedDatabase = DBType.SQLITE Then
            BoxDB.Visible = False
            BoxSqlite.Visible = True
        Else
            BoxDB.Visible = True
            BoxSqlite.Visible = False
        End If


    End Sub

    Private Sub TxtProjectName_TextChanged(sender As Object, e As EventArgs) Handles TxtProjectName.TextChanged
        SetProjectDir()
    End Sub

    Public Sub SetProjectDir()
        ' Only spaces are removed and the name is lowercased, so "My Shop" gives
        ' "<SiteLoc>myshop".
        Dim projname As String = TxtProjectName.Text.Trim().ToLower().Replace(" ", "")
        ' Every edit of the name also fires the location handler, which may rewrite the site
        ' address.
        TxtProjectLocation.Text = SiteLoc + projname
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If FormHome.FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' The chosen folder replaces SiteLoc for the rest of the dialog, so later name edits
            ' build on it.
            SiteLoc = FormHome.FolderBrowserDialog1.SelectedPath + "\"
            SetProjectDir()

        End If
    End Sub

    ''' <summary>
    ''' Changes the site address only while it is empty or still a localhost address, so any other
    ''' typed address is kept.
    ''' </summary>
    Private Sub TxtProjectLocation_TextChanged() Handles TxtProjectLocation.TextChanged
        Dim projloc As String = TxtProjectLocation.Text.Trim().Trim("\")
        Dim siteaddr As String = TxtSiteAddr.Text
        If siteaddr.StartsWith("http://localhost/") Or siteaddr = "" Then
            Dim w As String = IO.Path.GetFileName(projloc)
            If w = "htdocs" Or w = "www" Then
                w = ""
            End If
            TxtSiteAddr.Text = "http://localhost/" & w
        End If


    End Sub

    Public Function GetSelectedDatabase() As iDB
        ' Box values are stored first, so the connection string read next is taken after the
        ' current settings are saved.
        SetDatabaseConnectionDetails()
        Dim constr As String = FormHome.SystemConfig.ConnectionString
        Dim db As iDB
        If SelectedDatabase = DBType.POSTGRES Then
            db = New PostgreDB(constr)
        ElseIf SelectedDatabase = DBType.SQLITE Then
            db = New SqliteDB(constr)
        ElseIf SelectedDatabase = DBType.MSSQL Then
            db = New MSSqlDB(constr)
        Else : db = New MySqlDB(constr)
        End If
        ' The object is returned unconnected; callers call Connect and Close themselves.
        Return db
    End Function
    ''' <summary>
    ''' Writes to the shared FormHome.SystemConfig, not ProjectObject; nothing here undoes these
    ''' values if the dialog is cancelled.
    ''' </summary>
    Public Sub SetDatabaseConnectionDetails()

        FormHome.SystemConfig.DatabaseType = SelectedDatabase
        FormHome.SystemConfig.DatabaseName = TxtDatabaseName.Text
        FormHome.SystemConfig.DatabaseServer = TxtDBServer.Text
        FormHome.SystemConfig.DatabaseUserName = TxtDbUsername.Text
        FormHome.SystemConfig.DatabaseUserPassword = TxtDbPaasword.Text
        FormHome.SystemConfig.DatabasePort = TxtPort.Text
    End Sub
    ''' <summary>
    ''' This runs on MouseClick. The list is fetched only once per dialog. If no rows come back,
    ''' hasloadedDB stays False so a later click tries again. Any exception is shown in a message box.
    ''' </summary>
    Private Sub TxtDatabaseName_GotFocus(sender As Object, e As EventArgs) Handles TxtDatabaseName.MouseClick, TxtDatabaseName.DropDown
        Try
            If hasloadedDB = True Then
                Exit Sub
            End If
            ' With no server entered nothing is fetched and no message is shown.
            If TxtDBServer.Text <> "" Then
                ' The list and text are cleared before connecting, so a failed fetch leaves the
                ' box empty.
                Me.TxtDatabaseName.Items.Clear()
                Me.TxtDatabaseName.Text = ""
                Me.Cursor = Cursors.AppStarting
                ActiveDB = GetSelectedDatabase()
                ActiveDB.Connect()
                Dim r = ActiveDB.ShowDatabases()
                ' A Nothing reader adds no items and leaves hasloadedDB False.
                If Not r Is Nothing Then
                    If r.HasRows Then
                        Do While r.Read()
                            ' Skips information_schema in any letter case.
                            If r.GetString(0).ToLower() <> "information_schema" Then
                                Me.TxtDatabaseName.Items.Add(r.GetString(0))
                            End If
                        Loop
                        hasloadedDB = True
                        ' Opens the list right away so the fetched names are visible without
                        ' another click.
                        Me.TxtDatabaseName.DroppedDown = True
                    Else
                        MsgBox("No Database Found")
                    End If

                End If
                ' Reached for both empty and filled results, so the connection is closed either
                ' way when no exception occurs.
                ActiveDB.Close()
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
            If ActiveDB IsNot Nothing Then
                ActiveDB.Close()
            End If
        End Try

    End Sub
    Private Sub ButtonImportProject_Click(sender As Object, e As EventArgs) Handles ButtonImportProject.Click
        If TxtProjectName.Text.Trim() = "" Then
            MsgBox("Please Enter Project Name", MsgBoxStyle.Information, "Missing Project Name")
            TxtProjectName.Focus()
            Exit Sub
        End If
        Dim overwrite As Boolean = False
        'check if folder already exit
        If CheckProjectDirExit() = False Then
            overwrite = True
        Else
            ' Answering No leaves overwrite False, and both branches below then do nothing, so the
            ' dialog simply stays open.
            Dim msg = MsgBox($"'{TxtProjectLocation.Text}' Already exist. Would like to overwrite its content with the new project when published?", MsgBoxStyle.YesNo, "Folder already exist")
            If msg = vbYes Then
                overwrite = True
            End If
        End If

        ' Stored before either branch so the ConnectionString copied into ProjectObject reflects
        ' the boxes as they are now.
        SetDatabaseConnectionDetails()

        If SelectedDatabase = DBType.SQLITE Then
            If overwrite = True Then
                ' Resolves, copies or creates the SQLite file and may rewrite TxtSqliteFile.
                Dim db = ConnectSqliteDB(TxtSqliteFile.Text)
                ' An empty result means no file was chosen or creation was declined or failed, so
                ' DialogResult is left unset.
                If db <> "" Then
                    ProjectObject.SystemConfig.DatabaseType = SelectedDatabase
                    ProjectObject.ProjectName = TxtProjectName.Text
                    ' Trailing slashes are stripped and one backslash is added, so
                    ' "C:\sites\myshop" gives "C:\sites\myshop\".
                    ProjectObject.ProjectDir = TxtProjectLocation.Text.TrimEnd("/"c).TrimEnd("\"c) & "\"
                    ProjectObject.SystemConfig.PromptOnDirectoryChange = False
                    ProjectObject.SystemConfig.SystemLocation = ProjectObject.ProjectDir
                    ' Gets the resolved file path, which may differ from what was typed, for
                    ' example a relative name made absolute or a copy in the project's db folder.
                    ProjectObject.SystemConfig.DatabaseFile = db
                    ProjectObject.SystemConfig.SystemLocation = FormHome.ProjectDir
                    ProjectObject.ProjectDatabaseConnectionString = FormHome.SystemConfig.ConnectionString
                    ProjectObject.SystemConfig.SiteAddr = TxtSiteAddr.Text
                    Me.DialogResult = vbOK
                End If
            End If
        Else

            ' Non-SQLite imports need a database name; only an empty name produces a message.
            If TxtDatabaseName.Text <> "" Then
                If overwrite = True Then
                    ProjectObject.SystemConfig.DatabaseName = TxtDatabaseName.Text
                    ProjectObject.SystemConfig.DatabaseServer = TxtDBServer.Text
                    ProjectObject.SystemConfig.DatabaseUserName = TxtDbUsername.Text
                    ProjectObject.SystemConfig.DatabaseUserPassword = TxtDbPaasword.Text
                    ProjectObject.SystemConfig.DatabasePort = TxtPort.Text
                    ProjectObject.SystemConfig.DatabasePort = TxtPort.Text
                    ProjectObject.ProjectName = TxtProjectName.Text
                    ProjectObject.ProjectDir = TxtProjectLocation.Text.TrimEnd("/"c).TrimEnd("\"c) & "\"
                    ProjectObject.ProjectDatabaseConnectionString = FormHome.SystemConfig.ConnectionString
                    ProjectObject.SystemConfig.SiteAddr = TxtSiteAddr.Text
                    ' Assigning DialogResult closes the form when it was shown modally and hands
                    ' OK back to the caller.
                    Me.DialogResult = vbOK
                End If
            Else
                MsgBox("Please Select a Database", MsgBoxStyle.Information, "No Database Selected")
            End If
        End If
    End Sub
    ''' <summary>
    ''' True only for an existing directory at the typed location; a file at that path counts as not
    ''' existing.
    ''' </summary>
    Public Function CheckProjectDirExit() As Boolean
        Return My.Computer.FileSystem.DirectoryExists(TxtProjectLocation.Text)
    End Function
    ''' <summary>
    ''' Returns "" when no path is given, the user declines to create the file, or creating it fails. Otherwise it
    ''' returns whatever TxtSqliteFile holds at the end.
    ''' </summary>
    Private Function ConnectSqliteDB(dbpath As String) As String
        Try
            ' Backslashes only, so the StartsWith test against the project folder can match.
            dbpath = dbpath.Replace("/", "\")

            If dbpath = "" Then
                MsgBox("Please Select Existing Database File or Enter New Name to Create it")
                TxtSqliteFile.Focus()
                Return ""
            End If

            ' Rooted paths keep their text in the box; only relative ones are rewritten there.
            If Not System.IO.Path.IsPathRooted(dbpath) Then
                ' A relative path is taken relative to the project directory
                Dim baseDirectory As String = TxtProjectLocation.Text
                If System.IO.Path.HasExtension(dbpath) Then
                    ' A name with an extension is kept as is, so "data.db" becomes "<project
                    ' folder>\data.db".
                    dbpath = System.IO.Path.Combine(baseDirectory, dbpath)
                Else
                    ' A bare name gets ".sqlite", so "shop" becomes "<project
                    ' folder>\shop.sqlite".
                    dbpath = System.IO.Path.Combine(baseDirectory, dbpath & ".sqlite")
                End If
                TxtSqliteFile.Text = dbpath
            End If

            If IO.File.Exists(dbpath) Then
                Dim w As String = TxtProjectLocation.Text.Replace("/", "\")
                ' The comparison is case-sensitive, so "C:\Sites\x" does not count as inside
                ' "c:\sites".
                If Not dbpath.StartsWith(w) Then
                    ' Database file is not in the project directory
                    Dim result As MsgBoxResult = MsgBox("The database is not in the project directory. Would you like to copy it to the project directory?", MsgBoxStyle.YesNo, "Copy DB to Project Directory")
                    If result = MsgBoxResult.Yes Then
                        ' User chose to copy the database file to the project directory
                        Try
                            'copy the sqlite file to the projectdir/db
                            If Not Directory.Exists(Path.Combine(w, "db")) Then
                                My.Computer.FileSystem.CreateDirectory(Path.Combine(w, "db"))
                            End If
                            ' Project "C:\sites\myshop" and file "D:\data\shop.sqlite" give
                            ' "C:\sites\myshop\db\shop.sqlite".
                            Dim newfile As String = Path.Combine(w, "db/" & Path.GetFileName(dbpath)).Replace("/", "\")
                            ' An existing file of that name in the db folder is not overwritten;
                            ' the box is pointed at it anyway.
                            If Not File.Exists(newfile) Then
                                My.Computer.FileSystem.CopyFile(dbpath, newfile)
                            End If
                            Me.TxtSqliteFile.Text = newfile
                        Catch e As Exception
                            ' After a failed copy the box keeps its earlier value, and that value
                            ' is still returned.
                            MsgBox(e.Message)
                        End Try
                    Else
                        ' Declining the copy keeps the file at its outside path.
                        Me.TxtSqliteFile.Text = dbpath
                    End If
                Else
                    Me.TxtSqliteFile.Text = dbpath
                End If

            Else
                'The db file does not exit
                Dim result As MsgBoxResult = MsgBox("The sqlite database does not exit, Would you like to create it ?", MsgBoxStyle.YesNo, "New Sqlite Database")

                If result = MsgBoxResult.Yes Then

                    Try 'create it and return it
                        ' Missing parent folders are created before the file.
                        Dim dir = Path.GetDirectoryName(dbpath)
                        If Not Directory.Exists(dir) Then
                            ' CreateDirectory also creates any missing parent folders.
                            My.Computer.FileSystem.CreateDirectory(dir)
                        End If
                        ' The file is created before the box is updated, so a failure here leaves
                        ' the box unchanged and returns "".
                        SqliteDB.CreateFile(dbpath)
                        Me.TxtSqliteFile.Text = dbpath
                        MsgBox("New Database created: [" & dbpath & "]", MsgBoxStyle.Information)
                    Catch e As Exception

                        MsgBox(e.Message)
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
        ' The box is the result, so every success path above ends by writing the final path into
        ' it.
        Return Me.TxtSqliteFile.Text
    End Function


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Cancel leaves ProjectObject untouched, though FormHome.SystemConfig may already hold
        ' values copied from the boxes.
        Me.DialogResult = vbCancel
    End Sub

End Class
