Imports Npgsql
Imports System.Text.RegularExpressions
''' <summary>
''' PostgreSQL version of iDB. Schema and DDL calls use the shared connection opened by Connect.
''' View create and drop, ExecuteNonReader and ListTableFieldValue each open their own connection.
''' Tables and views are those of the schemas on the search path.
''' </summary>
Public Class PostgreDB
    Implements iDB
    Public ConnectionString As String = ""
    Private DBConnection As NpgsqlConnection
    Public Sub New(Constr As String)
        ConnectionString = Constr

    End Sub
    ''' <summary>
    ''' With no database named (as when the databases are listed), the server's "postgres"
    ''' database is used.
    ''' </summary>
    Private Function PgConnectionString() As String
        Dim b As New NpgsqlConnectionStringBuilder(ConnectionString)
        If String.IsNullOrEmpty(b.Database) Then b.Database = "postgres"
        Return b.ConnectionString
    End Function
    ''' <summary>
    ''' Double-quotes a name with any quote doubled, e.g. a"b becomes "a""b".
    ''' </summary>
    Private Shared Function Quote(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function
    Public Sub Connect() Implements iDB.Connect
        Try
            DBConnection = New NpgsqlConnection(PgConnectionString())
            DBConnection.Open()
        Catch ex As Exception
            MsgBox("No Connection Established Please make Sure That your PostgreSQL Server is Started" & vbCrLf & vbCrLf & "Error Message:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Could Not Load Database")
        End Try

    End Sub
    Public Sub Close() Implements iDB.Close
        Try
            DBConnection.Close()
        Catch ex As Exception

        End Try

    End Sub
    Public Function CreateDatabase(dbname As String) Implements iDB.CreateDatabase
        ' Quoted, so the database keeps the name's letter case.
        Dim cmd As New NpgsqlCommand("CREATE DATABASE " & Quote(dbname), DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function AddColumn(TableName As String, Fieldname As String, FieldType As String) Implements iDB.AddColumn
        ' Callers give MySQL type text; PostgreSQL has no DATETIME, so it becomes TIMESTAMP.
        FieldType = Regex.Replace(FieldType, "^\s*DATETIME\b", "TIMESTAMP", RegexOptions.IgnoreCase)
        Dim query As String = "ALTER TABLE " & Quote(TableName) & " ADD COLUMN " & Quote(Fieldname) & " " & FieldType & ";"
        Dim cmd As New NpgsqlCommand(query, DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function ModifyColumn(TableName As String, Fieldname As String, FieldType As String) Implements iDB.ModifyColumn
        ' FieldType is a type optionally followed by NULL or NOT NULL, e.g. "VARCHAR(255) NULL";
        ' PostgreSQL changes the type and the nullability in separate clauses.
        Dim m As Match = Regex.Match(FieldType, "^(.*?)\s*(NOT\s+NULL|NULL)?\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Dim col As String = " ALTER COLUMN " & Quote(Fieldname)
        Dim query As String = "ALTER TABLE " & Quote(TableName) & col & " TYPE " & m.Groups(1).Value
        If m.Groups(2).Success Then
            query &= "," & col & If(m.Groups(2).Value.ToUpper.StartsWith("NOT"), " SET NOT NULL", " DROP NOT NULL")
        End If
        Dim cmd As New NpgsqlCommand(query & ";", DBConnection)
        Return cmd.ExecuteNonQuery()

    End Function
    Public Function ShowDatabases() Implements iDB.ShowDatabases
        Try
            ' Templates (template0, template1) are left out.
            Dim sql As String = "SELECT datname FROM pg_catalog.pg_database WHERE NOT datistemplate ORDER BY datname"
            Dim cmd As New NpgsqlCommand(sql, DBConnection)
            Return cmd.ExecuteReader
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function ShowDataBaseTables() Implements iDB.ShowDataBaseTables
        ' TABLE_TYPE is 'BASE TABLE' or 'VIEW', the same shape as MySQL's SHOW FULL TABLES.
        Dim sql As String = "SELECT table_name::text, table_type::text FROM information_schema.tables " &
            "WHERE table_schema = ANY (current_schemas(false)) AND table_type IN ('BASE TABLE', 'VIEW') ORDER BY table_name"
        Dim cmd As New NpgsqlCommand(sql, DBConnection)
        Return cmd.ExecuteReader
    End Function


    Public Function CreateDBViewQuery(Viewname As String, sql As String) Implements iDB.CreateDBViewQuery
        Using DBConnection2 As New NpgsqlConnection(PgConnectionString())
        DBConnection2.Open()
        Dim createviewsql As String = "CREATE OR REPLACE VIEW " & Viewname & " AS " & sql
        Dim cmd As New NpgsqlCommand(createviewsql, DBConnection2)
        Dim r As Integer = cmd.ExecuteNonQuery()
        Return r
        End Using
    End Function
    ''' <summary>
    ''' Columns in ordinal order with type (with its length, e.g. character varying(100)),
    ''' default, nullability, key ('PRI' or 'UNI', as MySQL's Key column) and whether the column is
    ''' serial or identity, reported as MySQL's "auto_increment". On error the message is shown and
    ''' any fields read so far are returned.
    ''' </summary>
    Public Function ExplainTablesFields(Table As DBTable) As List(Of TableField) Implements iDB.ExplainTablesFields
        Dim Fields As New List(Of TableField)
        Dim dr As NpgsqlDataReader = Nothing
        Try
            Dim query As String = "SELECT a.attname::text, format_type(a.atttypid, a.atttypmod), " &
                "COALESCE(pg_get_expr(d.adbin, d.adrelid), ''), NOT a.attnotnull, " &
                "CASE WHEN EXISTS (SELECT 1 FROM pg_catalog.pg_index i WHERE i.indrelid = a.attrelid AND i.indisprimary AND a.attnum = ANY (i.indkey)) THEN 'PRI' " &
                "WHEN EXISTS (SELECT 1 FROM pg_catalog.pg_index i WHERE i.indrelid = a.attrelid AND i.indisunique AND i.indnatts = 1 AND i.indkey[0] = a.attnum) THEN 'UNI' ELSE '' END, " &
                "(a.attidentity IN ('a', 'd') OR COALESCE(pg_get_expr(d.adbin, d.adrelid), '') LIKE 'nextval(%') " &
                "FROM pg_catalog.pg_attribute a LEFT JOIN pg_catalog.pg_attrdef d ON d.adrelid = a.attrelid AND d.adnum = a.attnum " &
                "WHERE a.attrelid = to_regclass(quote_ident(@TableName)) AND a.attnum > 0 AND NOT a.attisdropped ORDER BY a.attnum"
            Dim cmd As New NpgsqlCommand(query, DBConnection)
            cmd.Parameters.AddWithValue("@TableName", Table.Name)
            dr = cmd.ExecuteReader
            While dr.Read()
                Dim fname As String = dr.GetString(0)
                If AppConst.DBExcludeFields.Contains(fname.ToLower) = False Then
                    Dim ftype As String = dr.GetString(1)
                    ' The integer types are reported as INT, as the other back ends do.
                    If ftype = "integer" Or ftype = "bigint" Or ftype = "smallint" Then
                        ftype = "INT"
                    End If
                    Dim Extra As String = ""
                    Dim Default1 As String = dr.GetString(2)
                    If dr.GetBoolean(5) Then
                        ' A serial's nextval(...) is not a default value.
                        Extra = "auto_increment"
                        Default1 = ""
                    End If
                    ' Strips the cast around a literal, e.g. 'abc'::character varying becomes abc.
                    Default1 = Regex.Replace(Default1, "^'(.*)'::[\w\s]+$", "$1")
                    Dim tfield As New TableField(fname, ftype, Table, Default1, Extra, dr.GetString(4))
                    tfield.Null = dr.GetBoolean(3)
                    Fields.Add(tfield)
                Else
                    FormHome.LoginRegistrationConfig.EvvaNexPseudoFields.Add(Table.Name & "--" & fname.ToLower)
                End If
            End While
        Catch e As Exception
            MsgBox(e.Message)
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return Fields

    End Function


    Public Function ExecuteReader(CommandText As String) Implements iDB.ExecuteReader
        ' The reader holds the shared connection, which allows only one open reader at a time.
        Return New NpgsqlCommand(CommandText, DBConnection).ExecuteReader()
    End Function
    ''' <summary>
    ''' Columns as MySQL's SHOW CREATE VIEW: the view name, then its CREATE VIEW text.
    ''' </summary>
    Public Function ShowDBViewQuery(Viewname As String) Implements iDB.ShowDBViewQuery
        Dim cmd As New NpgsqlCommand("SELECT viewname::text, 'CREATE VIEW ' || quote_ident(viewname) || ' AS ' || definition FROM pg_catalog.pg_views " &
            "WHERE viewname = @name AND schemaname = ANY (current_schemas(false))", DBConnection)
        cmd.Parameters.AddWithValue("@name", Viewname)
        Return cmd.ExecuteReader()
    End Function
    Public Function DropDatabseView(ViewName As String) Implements iDB.DropDatabseView
        Using DBConnection2 As New NpgsqlConnection(PgConnectionString())
        DBConnection2.Open()
        Dim cmd As New NpgsqlCommand("DROP VIEW " & ViewName, DBConnection2)
        Dim r As Integer = cmd.ExecuteNonQuery()
        Return r
        End Using
    End Function
    Public Function ExecuteNonReader(CommandText As String) Implements iDB.ExecuteNonReader
        Using DBConnection2 As New NpgsqlConnection(PgConnectionString())
        DBConnection2.Open()
        Dim cmd As New NpgsqlCommand(CommandText, DBConnection2)
        Dim r As Integer = cmd.ExecuteNonQuery()
        Return r
        End Using
    End Function
    Public Function ListTableFieldValue(CommandText As String, field As String) As List(Of String) Implements iDB.ListTableFieldValue

        Using Dbconnection2 As New NpgsqlConnection(PgConnectionString())
        Dbconnection2.Open()
        Dim cmd As New NpgsqlCommand(CommandText, Dbconnection2)
        Dim dr As NpgsqlDataReader = cmd.ExecuteReader
        Dim values As New List(Of String)
        ' A NULL value becomes an empty string. No rows gives an empty list.
        While dr.Read()
            values.Add(dr(field).ToString())
        End While
        Return values
        End Using
    End Function
End Class
