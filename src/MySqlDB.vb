' Implements iDB for MySQL through MySql.Data. Connect opens one shared connection, which the
' database, table, column and reader methods use. Readers returned on it must be closed before the
' next shared command, because MySQL allows one open reader per connection. View DDL, non-query
' execution and value listing open their own connection inside Using blocks, so those connections
' are disposed even when a command throws. Identifiers are quoted with backticks only in the
' column-altering methods and ExplainTablesFields.
Imports MySql.Data.MySqlClient
Public Class MySqlDB
    Implements iDB
    Public ConnectionString As String = ""
    Private DBConnection As MySqlConnection
    Private DBCommand As MySqlCommand
    Public Sub New(Constr As String)
        ConnectionString = Constr

    End Sub
    Public Sub Connect() Implements iDB.Connect
        Try
            ' If Open fails, the unopened connection stays in DBConnection and the failure is
            ' reported only by the message box below.
            DBConnection = New MySqlConnection(ConnectionString)
            DBConnection.Open()
        Catch ex As Exception
            MsgBox("No Connection Established Please make Sure That your MySQL Server is Started" & vbCrLf & vbCrLf & "Error Message:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Could Not Load Database")
        End Try

    End Sub
    Public Sub Close() Implements iDB.Close
        Try
            ' Errors are swallowed, including the case where Connect was never called.
            DBConnection.Close()
        Catch ex As Exception

        End Try

    End Sub
    Public Function CreateDatabase(dbname As String) Implements iDB.CreateDatabase
        ' The name is inserted without quoting, so it must already be a valid identifier.
        Dim query As String = "CREATE DATABASE " & dbname
        Dim cmd As MySqlCommand = New MySqlCommand(query, DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function AddColumn(TableName As String, Fieldname As String, FieldType As String) Implements iDB.AddColumn
        ' Backticks inside names are doubled, so a`b becomes `a``b`; FieldType is inserted raw.
        Dim query As String = "ALTER TABLE `" & TableName.Replace("`", "``") & "` ADD `" & Fieldname.Replace("`", "``") & "` " & FieldType & ";"
        Dim cmd As MySqlCommand = New MySqlCommand(query, DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function ModifyColumn(TableName As String, Fieldname As String, FieldType As String) Implements iDB.ModifyColumn
        ' MODIFY replaces the whole column definition, so attributes such as NOT NULL or DEFAULT
        ' are kept only if FieldType repeats them.
        Dim query As String = "ALTER TABLE `" & TableName.Replace("`", "``") & "` MODIFY `" & Fieldname.Replace("`", "``") & "` " & FieldType & ";"
        Dim cmd As MySqlCommand = New MySqlCommand(query, DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function ShowDatabases() Implements iDB.ShowDatabases
        Try
            ' Unlike the SQL Server version, this also lists system schemas such as
            ' information_schema and mysql; on any error the result is Nothing.
            Dim sql As String = "SHOW databases"
            Dim cmd As New MySqlCommand(sql, DBConnection)
            Return cmd.ExecuteReader
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function ShowDataBaseTables() Implements iDB.ShowDataBaseTables

        ' Returns the table name and a Table_type of "BASE TABLE" or "VIEW", the same two-column
        ' shape as the SQL Server query.
        Dim sql As String = "SHOW FULL TABLES"
        Dim cmd As New MySqlCommand(sql, DBConnection)
        Return cmd.ExecuteReader
    End Function


    Public Function CreateDBViewQuery(Viewname As String, sql As String) Implements iDB.CreateDBViewQuery
        ' Using disposes the connection if ExecuteNonQuery throws; the explicit Close before
        ' returning is harmless.
        Using DBConnection2 As New MySqlConnection(ConnectionString)
        DBConnection2.Open()
        ' Viewname and sql are inserted verbatim; an existing view with the same name is replaced.
        Dim createviewsql As String = "CREATE  OR REPLACE VIEW " & Viewname & " AS " & sql
        Dim cmd As New MySqlCommand(createviewsql, DBConnection2)
        Dim r As Integer = cmd.ExecuteNonQuery()
        DBConnection2.Close()
        Return r
        End Using
    End Function
    Public Function ExplainTablesFields(Table As DBTable) As List(Of TableField) Implements iDB.ExplainTablesFields
        ' EXPLAIN on a table returns the columns Field, Type, Null, Key, Default and Extra, so
        ' index 4 is Default.
        Dim sql As String = "EXPLAIN `" & Table.Name.Replace("`", "``") & "`"
        Dim cmd As New MySqlCommand(sql, DBConnection)
        Using dr As MySqlDataReader = cmd.ExecuteReader
        Dim Fields As New List(Of TableField)
        If dr.HasRows Then

            While dr.Read()
                ' The name is lowercased only for the exclusion check and the pseudo-field entry,
                ' so DBExcludeFields entries must be lowercase; the TableField keeps the original
                ' case.
                Dim fname As String = dr.GetString("Field").ToLower()
                If AppConst.DBExcludeFields.Contains(fname) = False Then
                    ' A NULL default comes through GetValue(4) as DBNull, which ToString turns
                    ' into an empty string.
                    Dim tfield As New TableField(dr.GetString("Field"), dr.GetString("Type"), Table, dr.GetValue(4).ToString(), dr.GetString("Extra"), dr.GetString("Key"))
                    ' EXPLAIN reports "YES" or "NO" here, so any other text also counts as not
                    ' nullable.
                    If dr.GetString("NUll").ToLower = "yes" Then
                        tfield.Null = True
                    Else
                        tfield.Null = False
                    End If
                    Fields.Add(tfield)
                Else
                    FormHome.LoginRegistrationConfig.EvvaNexPseudoFields.Add(Table.Name & "--" & fname)
                End If
            End While
        End If
        Return Fields
        End Using
    End Function


    Public Function ExecuteReader(CommandText As String) Implements iDB.ExecuteReader
        ' The reader is open on the shared connection, and the caller must close it before issuing
        ' another command there.
        Return New MySqlCommand(CommandText, DBConnection).ExecuteReader()
    End Function
    Public Function ShowDBViewQuery(Viewname As String) Implements iDB.ShowDBViewQuery
        ' Returns the columns View and Create View; the name is inserted without quoting.
        Return New MySqlCommand("SHOW CREATE VIEW " & Viewname, DBConnection).ExecuteReader()
    End Function
    Public Function DropDatabseView(ViewName As String) Implements iDB.DropDatabseView
        Using DBConnection2 As New MySqlConnection(ConnectionString)
        DBConnection2.Open()
        Dim commandstring As String = "Drop View " & ViewName
        Dim cmd As MySqlCommand = New MySqlCommand(commandstring, DBConnection2)
        Dim r As Integer = cmd.ExecuteNonQuery()
        DBConnection2.Close()
        Return r
        End Using
    End Function
    Public Function ExecuteNonReader(CommandText As String) Implements iDB.ExecuteNonReader
        Using DBConnection2 As New MySqlConnection(ConnectionString)
        DBConnection2.Open()
        Dim cmd As MySqlCommand = New MySqlCommand(CommandText, DBConnection2)
        ' Returns the affected-row count reported by the server.
        Dim r As Integer = cmd.ExecuteNonQuery()
        DBConnection2.Close()
        Return r
        End Using
    End Function
    Public Function ListTableFieldValue(CommandText As String, field As String) As List(Of String) Implements iDB.ListTableFieldValue

        Using Dbconnection2 As New MySqlConnection(ConnectionString)
        Dbconnection2.Open()
        Dim cmd As MySqlCommand = New MySqlCommand(CommandText, Dbconnection2)
        ' Values are read by column name, and DBNull becomes an empty string; the nested Using
        ' blocks dispose the reader before its connection.
        Using dr As MySqlDataReader = cmd.ExecuteReader
        Dim values As New List(Of String)
        If dr.HasRows Then

            While dr.Read()
                values.Add(dr(field).ToString())
            End While

        End If
        Dbconnection2.Close()
        Return values
        End Using
        End Using
    End Function
End Class
