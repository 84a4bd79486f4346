''' <summary>
''' Lets the user view and change the stored database connection settings, showing either the SQLite
''' file box or the server box depending on the configured database type. On load, the values are
''' copied from FormHome.SystemConfig into the fields. The button writes them back, then calls
''' FormHome.SyncDataBase and refreshes the connected-database label. Opening the database-name list
''' fills it from the server through the connection given by FormHome.GetSelectedDatabase.
''' </summary>
Public Class FormChangeDataBaseConnection
    ''' <summary>
    ''' Set only after a listing that returned rows, so later clicks or drop-downs do not query the
    ''' server again while the form is open.
    ''' </summary>
    Dim hasloadedDB As Boolean = False
    Dim ActiveDB As iDB
    Private Sub FormChangeDataBaseConnection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FormHome.SystemConfig.DatabaseType = DBType.SQLITE Then
            BoxDB.Visible = False
            BoxSqlite.Visible = True
            TxtSqliteFile.Text = FormHome.SystemConfig.DatabaseFile
        Else
            BoxDB.Visible = True
            BoxSqlite.Visible = False
            TxtDatabaseName.Text = FormHome.SystemConfig.DatabaseName
            TxtDBServer.Text = FormHome.SystemConfig.DatabaseServer
            TxtDbUsername.Text = FormHome.SystemConfig.DatabaseUserName
            TxtDbPaasword.Text = FormHome.SystemConfig.DatabaseUserPassword
            TxtPort.Text = FormHome.SystemConfig.DatabasePort
        End If


    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If FormHome.SystemConfig.DatabaseType = DBType.SQLITE Then
            If TxtSqliteFile.Text <> "" Then
                Dim dbParam As String = FormNewProject.ConnectSqliteDB(TxtSqliteFile.Text)
                ' An empty text box or an empty result from ConnectSqliteDB leaves the stored file
                ' unchanged.
                If dbParam <> "" Then
                    FormHome.SystemConfig.DatabaseFile = dbParam
                End If
            End If
        Else
            FormHome.SystemConfig.DatabaseName = TxtDatabaseName.Text
            FormHome.SystemConfig.DatabaseServer = TxtDBServer.Text
            FormHome.SystemConfig.DatabaseUserName = TxtDbUsername.Text
            FormHome.SystemConfig.DatabaseUserPassword = TxtDbPaasword.Text
            FormHome.SystemConfig.DatabasePort = TxtPort.Text
        End If
        FormHome.SyncDataBase()
        ' The label shows DatabaseName even in SQLite mode, where this form never changes that
        ' value.
        FormHome.ConnectedDatabaseLabel.Text = FormHome.SystemConfig.DatabaseName
    End Sub

    Private Sub TxtDatabaseName_GotFocus(sender As Object, e As EventArgs) Handles TxtDatabaseName.MouseClick, TxtDatabaseName.DropDown
        Try
            ' Without a server name, nothing is queried.
            If hasloadedDB = False And TxtDBServer.Text <> "" Then
                TxtDatabaseName.Items.Clear()
                TxtDatabaseName.Text = ""
                Me.Cursor = Cursors.AppStarting
                ActiveDB = FormHome.GetSelectedDatabase()
                ActiveDB.Connect()
                Dim dbReader = ActiveDB.ShowDatabases()
                If dbReader IsNot Nothing Then
                    If dbReader.HasRows Then
                        While dbReader.Read
                            ' Column 0 of each row is taken as a database name, and
                            ' information_schema is skipped in any letter case.
                            If dbReader.GetString(0).ToLower <> "information_schema" Then
                                TxtDatabaseName.Items.Add(dbReader.GetString(0))
                            End If
                        End While
                        hasloadedDB = True
                        TxtDatabaseName.DroppedDown = True
                    Else
                        ' hasloadedDB stays False here, so the next click tries again.
                        MsgBox("No Database Found")
                    End If
                End If
                ActiveDB.Close()
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' Restores the cursor and closes the connection if one was obtained before the
            ' failure.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
            If ActiveDB IsNot Nothing Then
                ActiveDB.Close()
            End If
        End Try


    End Sub


End Class
