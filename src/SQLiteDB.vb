Imports System.Data.SQLite
Imports System.Text.RegularExpressions

Public Class SqliteDB
    Implements iDB
    ''' <summary>
    ''' Read by Connect and by every method that opens its own short-lived connection.
    ''' </summary>
    Public ConnectionString As String = ""
    Private DBConnection As SQLiteConnection
    Private DBCommand As SQLiteCommand

    Public Sub New(constr As String)
        ConnectionString = constr
    End Sub
    ''' <summary>
    ''' fpath is untyped, so it arrives as Object; any error is shown in a message box and then
    ''' swallowed.
    ''' </summary>
    Shared Sub CreateFile(fpath)
        Try
            SQLiteConnection.CreateFile(fpath)
        Catch ex As Exception
            MsgBox("No connection established please make sure that the sqlite file is readable and accessible" & vbNewLine & vbNewLine & "Error Message:" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Could Not Load Database")
        End Try
    End Sub
    ''' <summary>
    ''' If opening fails, DBConnection still holds the unopened connection and the caller gets no
    ''' exception.
    ''' </summary>
    Public Sub Connect() Implements iDB.Connect
        Try
            DBConnection = New SQLiteConnection(ConnectionString)
            DBConnection.Open()
        Catch ex As Exception
            MsgBox("No connection established please make sure that the sqlite file is readable and accessible" & vbNewLine & vbNewLine & "Error Message:" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Could Not Load Database")
        End Try
    End Sub
    ''' <summary>
    ''' Any exception is ignored, including the one raised when Connect was never called and
    ''' DBConnection is Nothing.
    ''' </summary>
    Public Sub Close() Implements iDB.Close
        Try
            DBConnection.Close()
        Catch ex As Exception

        End Try
    End Sub
    Public Function CreateDatabase(dbname As String) As Object Implements iDB.CreateDatabase
        Dim sql As String = "CREATE DATABASE " & dbname
        Return New SQLiteCommand(sql, DBConnection).ExecuteNonQuery
    End Function

    Public Function ShowDatabases() As Object Implements iDB.ShowDatabases
        Dim sql As String = "SHOW databases"
        Return New SQLiteCommand(sql, DBConnection).ExecuteReader
    End Function

    ''' <summary>
    ''' sqlite_sequence is SQLite's internal table for AUTOINCREMENT counters. The returned reader
    ''' stays open on the shared connection until the caller closes it.
    ''' </summary>
    Public Function ShowDataBaseTables() As Object Implements iDB.ShowDataBaseTables
        Dim sql As String = "SELECT name,type FROM sqlite_master where (type='table' or type='view') AND (name <> 'sqlite_sequence')"
        Return New SQLiteCommand(sql, DBConnection).ExecuteReader
    End Function

    ''' <summary>
    ''' Names are wrapped in backticks and FieldType is appended as given, e.g.
    ''' ("users","age","INT") gives "ALTER TABLE `users` ADD `age` INT;".
    ''' </summary>
    Public Function AddColumn(TableName As String, Fieldname As String, FieldType As String) As Object Implements iDB.AddColumn
        Dim sql As String = "ALTER TABLE `" & TableName & "` ADD `" & Fieldname & "` " & FieldType & ";"
        Return New SQLiteCommand(sql, DBConnection).ExecuteNonQuery
    End Function

    ''' <summary>
    ''' SQLite's ALTER TABLE has no MODIFY, so the table is rebuilt as the database sync does it:
    ''' renamed to old_, created again from its stored CREATE statement with the column's definition
    ''' replaced by FieldType, filled from old_ and old_ dropped; then its indexes and triggers,
    ''' dropped with old_, are created again. legacy_alter_table keeps the rename from pointing other tables' foreign keys
    ''' at old_.
    ''' </summary>
    Public Function ModifyColumn(TableName As String, Fieldname As String, FieldType As String) As Object Implements iDB.ModifyColumn
        ' "type <> 'table'" is 0 for the table row and 1 for the others, so the CREATE TABLE sorts
        ' first. "sql IS NOT NULL" drops automatic indexes, which have no statement. For an
        ' unknown table the list stays empty and Statements(0) throws.
        Dim SchemaCommand As New SQLiteCommand("SELECT sql FROM sqlite_master WHERE tbl_name = @name AND sql IS NOT NULL ORDER BY type <> 'table'", DBConnection)
        SchemaCommand.Parameters.AddWithValue("@name", TableName)
        Dim Statements As New List(Of String)
        Using R As SQLiteDataReader = SchemaCommand.ExecuteReader
            While R.Read
                Statements.Add(R("sql").ToString)
            End While
        End Using
        ' The column's definition runs from its name to the next comma or closing bracket outside
        ' brackets, e.g. "password VARCHAR(50) NOT NULL".
        Dim ColumnDefinition As New Regex("(?<=[(,]\s*)[`""\[]?" & Regex.Escape(Fieldname) & "[`""\]]?(?=[\s,)])([^,()]|\([^()]*\))*", RegexOptions.IgnoreCase)
        ' Only the first match is replaced. "$" is doubled because the replacement string treats
        ' "$" as a substitution marker. With "CREATE TABLE users (id INTEGER, password VARCHAR(50)
        ' NOT NULL)", password and TEXT, the result is "... (id INTEGER, `password` TEXT)".
        Statements(0) = ColumnDefinition.Replace(Statements(0), "`" & Fieldname.Replace("$", "$$") & "` " & FieldType.Replace("$", "$$"), 1)
        Dim sql As String = "PRAGMA foreign_keys=off;PRAGMA legacy_alter_table=on;BEGIN TRANSACTION;ALTER TABLE `" & TableName & "` RENAME TO `old_" & TableName & "`;" &
            Statements(0) & ";INSERT INTO `" & TableName & "` SELECT * FROM `old_" & TableName & "`;DROP TABLE `old_" & TableName & "`;" &
            String.Join(";", Statements.Skip(1)) & ";COMMIT;PRAGMA legacy_alter_table=off;PRAGMA foreign_keys=on;"
        Return New SQLiteCommand(sql, DBConnection).ExecuteNonQuery
    End Function


    Public Function GetUniqueKey(tablename As String, fieldname As String) As String
        Dim UniqueKeyName As String = ""
        Dim sql As String = "pragma index_list(" & tablename & ")"
        Dim R As SQLiteDataReader = New SQLiteCommand(sql, DBConnection).ExecuteReader
        If R.HasRows Then
            While R.Read
                Dim name As String = R("name").ToString
                Dim unique As String = R("unique").ToString
                If name <> "" And unique = "1" Then
                    ' The outer reader still holds the shared connection, so a separate connection
                    ' reads each index's columns.
                    Dim IndexConnection As SQLiteConnection
                    IndexConnection = New SQLiteConnection(ConnectionString)
                    IndexConnection.Open()
                    Dim FieldsSql As String = "pragma index_info(" & name & ")"
                    Dim Rt As SQLiteDataReader = New SQLiteCommand(FieldsSql, IndexConnection).ExecuteReader
                    If Rt.HasRows Then
                        While Rt.Read
                            Dim Keycolumn As String = Rt("name").ToString
                            If Keycolumn = fieldname Then
                                UniqueKeyName = "uni"
                            End If
                        End While
                    End If
                    Rt.Close()
                    IndexConnection.Close()
                End If
            End While
        End If
        R.Close()
        Return UniqueKeyName
    End Function

    Public Function ExplainTablesFields(Table As DBTable) As List(Of TableField) Implements iDB.ExplainTablesFields
        Dim sql As String = "pragma table_info(`" & Table.Name & "`)"
        Dim t As SQLiteDataReader = New SQLiteCommand(sql, DBConnection).ExecuteReader
        Dim Fields As New List(Of TableField)
        If t.HasRows Then
            While t.Read
                Dim fieldname As String = t("name").ToString.ToLower
                If Not (AppConst.DBExcludeFields.Contains(fieldname)) Then
                    Dim key As String = ""
                    Dim PrimaryKeyFieldValue As String = t("pk").ToString
                    Dim Extras As String = ""
                    Dim FieldName2 As String = t("name").ToString
                    Dim FieldType As String = t("type").ToString
                    ' Upper-cases the type and shortens INTEGER to INT, e.g. "integer" becomes
                    ' "INT", while "bigint" becomes "BIGINT".
                    FieldType = FieldType.ToUpper.Replace("INTEGER", "INT")
                    Dim deflt As String = t("dflt_value").ToString

                    ' pk holds the column's 1-based position in the primary key. Only position 1
                    ' is marked PRI, so in a composite key the second and later columns go to
                    ' GetUniqueKey instead.
                    If PrimaryKeyFieldValue = "1" Then
                        key = "PRI"
                        ' An integer primary key is treated as auto-incrementing.
                        If FieldType.ToLower.Contains("int") Then
                            Extras = "auto_increment"
                        End If
                    Else
                        key = GetUniqueKey(Table.Name, FieldName2)
                    End If

                    Dim F As New TableField(FieldName2, FieldType, Table, deflt, Extras, key)
                    ' notnull is "1" for NOT NULL columns.
                    If t("notnull").ToString = "1" Then
                        F.Null = False
                    Else
                        F.Null = True
                    End If

                    Fields.Add(F)
                Else
                    ' Excluded columns are recorded as "Table--field" instead of being returned.
                    FormHome.LoginRegistrationConfig.EvvaNexPseudoFields.Add(Table.Name & "--" & fieldname)
                End If
            End While
        End If
        t.Close()
        Return Fields
    End Function

    ''' <summary>
    ''' Runs on the shared connection; the caller must close the reader before another reader is
    ''' needed on it.
    ''' </summary>
    Public Function ExecuteReader(CommandText As String) As Object Implements iDB.ExecuteReader
        Return New SQLiteCommand(CommandText, DBConnection).ExecuteReader
    End Function

    ''' <summary>
    ''' The view name is passed as a parameter; the reader's sql column holds the view's CREATE VIEW
    ''' statement.
    ''' </summary>
    Public Function ShowDBViewQuery(Viewname As String) As Object Implements iDB.ShowDBViewQuery
        Dim ViewCommand As New SQLiteCommand("SELECT sql FROM sqlite_master WHERE type = 'view' AND name = @name", DBConnection)
        ViewCommand.Parameters.AddWithValue("@name", Viewname)
        Return ViewCommand.ExecuteReader
    End Function

    Public Function CreateDBViewQuery(Viewname As String, sql As String) As Object Implements iDB.CreateDBViewQuery
        Dim IndexConnection As SQLiteConnection
        IndexConnection = New SQLiteConnection(ConnectionString)
        IndexConnection.Open()
        ' The view name is inserted unquoted. Dropping first lets an existing view be replaced by
        ' the new query.
        Dim q As String = "DROP VIEW IF EXISTS " & Viewname & ";" & "CREATE VIEW " & Viewname & " AS " & sql
        Dim r As Integer
        Try
            r = New SQLiteCommand(q, IndexConnection).ExecuteNonQuery
        Finally
            IndexConnection.Close()
        End Try
        Return r
    End Function

    Public Function DropDatabseView(ViewName As String) As Object Implements iDB.DropDatabseView
        Dim IndexConnection As SQLiteConnection
        IndexConnection = New SQLiteConnection(ConnectionString)
        IndexConnection.Open()
        Dim q As String = "Drop View " & ViewName
        Dim r As Integer
        Try
            r = New SQLiteCommand(q, IndexConnection).ExecuteNonQuery
        Finally
            IndexConnection.Close()
        End Try
        Return r
    End Function

    ''' <summary>
    ''' The connection is closed in Finally, so an SQL error still reaches the caller without
    ''' leaving it open.
    ''' </summary>
    Public Function ExecuteNonReader(CommandText As String) As Object Implements iDB.ExecuteNonReader
        Dim IndexConnection As SQLiteConnection
        IndexConnection = New SQLiteConnection(ConnectionString)
        IndexConnection.Open()
        Dim r As Integer
        Try
            r = New SQLiteCommand(CommandText, IndexConnection).ExecuteNonQuery
        Finally
            IndexConnection.Close()
        End Try
        Return r
    End Function

    ''' <summary>
    ''' Collects the named column of every row as strings; a query with no rows yields an empty
    ''' list.
    ''' </summary>
    Public Function ListTableFieldValue(CommandText As String, field As String) As List(Of String) Implements iDB.ListTableFieldValue
        Dim IndexConnection As SQLiteConnection
        IndexConnection = New SQLiteConnection(ConnectionString)
        IndexConnection.Open()
        Dim r As SQLiteDataReader = Nothing
        Dim records As New List(Of String)
        Try
            r = New SQLiteCommand(CommandText, IndexConnection).ExecuteReader
            If r.HasRows Then
                Do While r.Read
                    records.Add(r(field).ToString)
                Loop
                r.Close()
                IndexConnection.Close()
                Return records
            Else
                IndexConnection.Close()
                Return records
            End If
        Finally
            ' Runs after either Return as well as on error, so the reader and connection are
            ' closed a second time, which does not fail.
            If r IsNot Nothing Then r.Close()
            IndexConnection.Close()
        End Try
    End Function
End Class
