''' <summary>
''' Backend contract for connecting, listing databases, tables and views, describing table fields,
''' creating and dropping views, adding or changing columns and running arbitrary SQL. Most results
''' are typed Object, so callers cast them to the backend's reader type or affected-row count.
''' </summary>
Public Interface iDB
    Function CreateDatabase(DBName As String) As Object
    Sub Connect()
    Sub Close()
    Function ShowDatabases() As Object
    Function ShowDBViewQuery(viename As String) As Object
    Function CreateDBViewQuery(viename As String, sql As String) As Object
    Function DropDatabseView(ViewName As String) As Object
    Function ShowDataBaseTables() As Object
    Function ExplainTablesFields(Table As DBTable) As List(Of TableField)
    Function ExecuteReader(Command As String) As Object
    Function ExecuteNonReader(Command As String) As Object
    Function AddColumn(TableName As String, FieldName As String, FieldType As String) As Object
    Function ModifyColumn(TableName As String, FieldName As String, FieldType As String) As Object
    Function ListTableFieldValue(CommandText As String, FieldName As String) As List(Of String)
End Interface
