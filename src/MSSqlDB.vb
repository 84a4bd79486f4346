' Implements iDB for SQL Server through SqlClient. Connect opens one shared connection, which the
' schema, column and reader methods use, so Connect must run before them and Close ends it.
' Readers returned by these methods stay open on that shared connection, and SqlClient allows only
' one open reader per connection by default, so callers must close each reader before the next
' shared call. View creation, view dropping, non-query execution and value listing each open their
' own connection from ConnectionString. As a result they work even while a reader is open.
Imports System.Data.SqlClient
Public Class MSSqlDB
    Implements iDB
    Public ConnectionString As String = ""
    ''' <summary>
    ''' Nothing until Connect runs; if Open fails, it holds an unopened connection and later
    ''' commands on it throw.
    ''' </summary>
    Private DBConnection As SqlConnection
    Public Sub New(Constr As String)
        ConnectionString = Constr

    End Sub
    Public Sub Connect() Implements iDB.Connect
        Try
            DBConnection = New SqlConnection(ConnectionString)
            DBConnection.Open()
        Catch ex As Exception
            ' Failure is reported only through this message box; the caller gets no exception or
            ' return value to check.
            MsgBox("No Connection Established Please make Sure that your SQL server is started" & vbCrLf & vbCrLf & "Error Message:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Could Not Load Database")
        End Try

    End Sub
    Public Sub Close() Implements iDB.Close
        Try
            ' Errors are swallowed, including the case where Connect never ran and DBConnection is
            ' Nothing.
            DBConnection.Close()
        Catch ex As Exception

        End Try

    End Sub
    Public Function CreateDatabase(dbname As String) Implements iDB.CreateDatabase
        ' The name is inserted as written, without brackets, so it must already be a valid
        ' identifier.
        Dim query As String = "CREATE DATABASE " & dbname
        Dim cmd As SqlCommand = New SqlCommand(query, DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function AddColumn(TableName As String, Fieldname As String, FieldType As String) Implements iDB.AddColumn
        ' Names are bracket-quoted with "]" doubled, so a]b becomes [a]]b]. FieldType is inserted
        ' raw and must be a complete type, such as NVARCHAR(50) NULL.
        Dim query As String = "ALTER TABLE [" & TableName.Replace("]", "]]") & "] ADD [" & Fieldname.Replace("]", "]]") & "] " & FieldType & ";"
        Dim cmd As SqlCommand = New SqlCommand(query, DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function ModifyColumn(TableName As String, Fieldname As String, FieldType As String) Implements iDB.ModifyColumn
        ' Uses the same quoting rules as AddColumn; ALTER COLUMN replaces the column's type with
        ' FieldType.
        Dim query As String = "ALTER TABLE [" & TableName.Replace("]", "]]") & "] ALTER COLUMN [" & Fieldname.Replace("]", "]]") & "] " & FieldType & ";"
        Dim cmd As SqlCommand = New SqlCommand(query, DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function ShowDatabases() Implements iDB.ShowDatabases
        Try

            ' database_id values 1 to 4 are the system databases (master, tempdb, model, msdb), so
            ' only user databases are listed; on any error the result is Nothing.
            Dim sql As String = "SELECT * FROM sys.databases d WHERE d.database_id > 4"
            Dim cmd As New SqlCommand(sql, DBConnection)
            Return cmd.ExecuteReader
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function ShowDataBaseTables() Implements iDB.ShowDataBaseTables

        ' Returns each table and view with TABLE_TYPE "BASE TABLE" or "VIEW"; unlike
        ' ShowDatabases, errors propagate to the caller.
        Dim sql As String = "SELECT TABLE_NAME,TABLE_TYPE FROM INFORMATION_SCHEMA.TABLES"
        Dim cmd As New SqlCommand(sql, DBConnection)
        Return cmd.ExecuteReader
    End Function


    Public Function CreateDBViewQuery(Viewname As String, sql As String) Implements iDB.CreateDBViewQuery
        ' A private connection lets this run while a reader is still open on the shared one.
        Dim DBConnection2 As New SqlConnection(ConnectionString)
        DBConnection2.Open()
        Try
            ' Viewname and sql are inserted verbatim; CREATE OR ALTER replaces an existing view
            ' with the same name.
            Dim createviewsql As String = "CREATE OR ALTER VIEW " & Viewname & " AS " & sql
            Dim cmd As New SqlCommand(createviewsql, DBConnection2)
            Dim r As Integer = cmd.ExecuteNonQuery()
            DBConnection2.Close()
            Return r
        Finally
            ' Ensures the connection is closed if ExecuteNonQuery throws; closing it a second time
            ' after success does nothing.
            DBConnection2.Close()
        End Try
    End Function
    Public Function ExplainTablesFields(Table As DBTable) As List(Of TableField) Implements iDB.ExplainTablesFields
        Dim Fields As New List(Of TableField)
        Dim dr As SqlDataReader = Nothing
        Try
            ' Reader columns by index: 0 name, 1 type, 2 default, 3 max length, 4 nullable, 5
            ' KeyType ('PRI' for primary-key columns), 6 identity flag. Rows are matched on
            ' TABLE_NAME only, so tables with the same name in different schemas all contribute
            ' rows.
            Dim query As String = "SELECT c.COLUMN_NAME,c.DATA_TYPE, c.column_default, c.character_maximum_length, c.is_nullable," &
                "CASE WHEN pk.COLUMN_NAME IS NOT NULL THEN 'PRI' ELSE '' END AS KeyType," &
                "COLUMNPROPERTY(object_id(c.TABLE_NAME), c.COLUMN_NAME, 'IsIdentity') as autoinc " &
                "FROM INFORMATION_SCHEMA.COLUMNS c LEFT JOIN " &
                "(SELECT ku.TABLE_CATALOG,ku.TABLE_SCHEMA,ku.TABLE_NAME,ku.COLUMN_NAME FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS AS tc " &
                "INNER JOIN INFORMATION_SCHEMA.KEY_COLUMN_USAGE AS ku ON tc.CONSTRAINT_TYPE = 'PRIMARY KEY' " &
                "AND tc.CONSTRAINT_NAME = ku.CONSTRAINT_NAME) pk " &
                "ON  c.TABLE_CATALOG = pk.TABLE_CATALOG AND c.TABLE_SCHEMA = pk.TABLE_SCHEMA AND c.TABLE_NAME = pk.TABLE_NAME " &
                "AND c.COLUMN_NAME = pk.COLUMN_NAME WHERE c.TABLE_NAME=@TableName ORDER BY c.TABLE_SCHEMA,c.TABLE_NAME, c.ORDINAL_POSITION"
            Dim cmd As New SqlCommand(query, DBConnection)
            cmd.Parameters.AddWithValue("@TableName", Table.Name)
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                While dr.Read()
                    Dim fname As String = dr(0).ToString()
                    ' Excluded names are compared exactly as the server returns them. They are not
                    ' returned as fields; instead they are recorded as "Table--field" in the
                    ' pseudo-field list.
                    If AppConst.DBExcludeFields.Contains(fname) = False Then
                        Dim ftype As String = dr(1).ToString
                        Dim Default1 As String = dr(2).ToString
                        ' Strips the wrapper SQL Server puts around string defaults, turning
                        ' ('abc') into abc; a numeric default such as ((0)) is left unchanged.
                        Default1 = Default1.Replace("('", "").Replace("')", "")
                        Dim Extra As String = dr(6).ToString
                        ' COLUMNPROPERTY gives 1 for identity columns; this is turned into the
                        ' same "auto_increment" text that MySQL reports in EXPLAIN's Extra column.
                        If Extra = "1" Then
                            Extra = "auto_increment"
                        End If
                        Dim key As String = dr(5).ToString
                        ' Any type containing "int", such as bigint, smallint or tinyint, is
                        ' reported as INT.
                        If ftype.ToLower.Contains("int") Then
                            ftype = "INT"
                        End If
                        Dim tfield As New TableField(fname, ftype, Table, Default1, Extra, key)
                        Fields.Add(tfield)
                    Else
                        FormHome.LoginRegistrationConfig.EvvaNexPseudoFields.Add(Table.Name & "--" & fname)
                    End If
                End While

            End If
        Catch e As Exception
            ' On error the fields collected so far are still returned, after the message is shown.
            MsgBox(e.Message)
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return Fields

    End Function


    ''' <summary>
    ''' The reader is open on the shared connection, and the caller must close it.
    ''' </summary>
    Public Function ExecuteReader(CommandText As String) Implements iDB.ExecuteReader
        Dim cmd As SqlCommand = New SqlCommand(CommandText, DBConnection)
        Return cmd.ExecuteReader

    End Function
    Public Function ShowDBViewQuery(Viewname As String) Implements iDB.ShowDBViewQuery
        ' Returns one row with the columns View and Create View, the same first two columns as
        ' MySQL's SHOW CREATE VIEW. The definition is NULL when no such object exists.
        Dim cmd As New SqlCommand("SELECT @ViewName AS [View], OBJECT_DEFINITION(OBJECT_ID(@ViewName)) AS [Create View]", DBConnection)
        cmd.Parameters.AddWithValue("@ViewName", Viewname)
        Return cmd.ExecuteReader
    End Function
    Public Function DropDatabseView(ViewName As String) Implements iDB.DropDatabseView
        Dim DBConnection2 As New SqlConnection(ConnectionString)
        DBConnection2.Open()
        Try
            ' The view name is inserted as given, without quoting.
            Dim commandstring As String = "Drop View " & ViewName
            Dim cmd As SqlCommand = New SqlCommand(commandstring, DBConnection2)
            Dim r As Integer = cmd.ExecuteNonQuery()
            DBConnection2.Close()
            Return r
        Finally
            DBConnection2.Close()
        End Try
    End Function
    Public Function ExecuteNonReader(CommandText As String) Implements iDB.ExecuteNonReader
        Dim DBConnection2 As New SqlConnection(ConnectionString)
        DBConnection2.Open()
        Try
            Dim cmd As SqlCommand = New SqlCommand(CommandText, DBConnection2)
            ' Returns the affected-row count; for DDL statements SqlClient reports -1.
            Dim r As Integer = cmd.ExecuteNonQuery()
            DBConnection2.Close()
            Return r
        Finally
            DBConnection2.Close()
        End Try
    End Function
    ''' <summary>
    ''' Collects the named column from every row as text, and DBNull becomes an empty string. With
    ''' no rows the result is an empty list. The reader is ended by closing its private connection.
    ''' </summary>
    Public Function ListTableFieldValue(CommandText As String, field As String) As List(Of String) Implements iDB.ListTableFieldValue

        Dim Dbconnection2 As New SqlConnection(ConnectionString)
        Dbconnection2.Open()
        Try
            Dim cmd As SqlCommand = New SqlCommand(CommandText, Dbconnection2)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            Dim values As New List(Of String)
            If dr.HasRows Then

                While dr.Read()
                    values.Add(dr(field).ToString())
                End While
                Dbconnection2.Close()
                Return values
            Else
                Dbconnection2.Close()
                Return values
            End If
        Finally
            Dbconnection2.Close()
        End Try
    End Function
End Class
