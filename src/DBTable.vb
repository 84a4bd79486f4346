' Holds the code-generator settings for one database table or view, with two small settings
' classes that are edited in a property grid. The DBTable constructor builds a default set of
' action pages from the object type. UpdateCustomFields runs a table's custom SQL to rebuild its
' Fields and adds any new columns to those pages. GeneratePage keeps FormHome.ProjectMenuList in
' step with the table, and Clone makes an independent deep copy through a binary serialization
' round trip. PaginationSettings and ImportCSVDataSettings take most of their defaults from
' FormHome.AppSettings when each object is created.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
<Serializable()> _
Public Class DBTable

    Implements ICloneable


    ''' <summary>
    ''' Backing value for GeneratePage. It is assigned directly here, so construction does not touch
    ''' the project menu.
    ''' </summary>
    Private _include As Boolean = True
    Private _displayname As String = ""
    ''' <summary>
    ''' Makes a deep copy by serializing the whole object graph into memory and reading it back.
    ''' Every type the graph reaches, such as ActionPage and TableField, must be serializable.
    ''' </summary>
    Function Clone() As Object Implements System.ICloneable.Clone
        Dim stream As New MemoryStream()
        Dim formatter = New BinaryFormatter()
        formatter.Serialize(stream, Me)
        ' The stream is at its end after Serialize, so it must be rewound before Deserialize can
        ' read the bytes back.
        stream.Seek(0, SeekOrigin.Begin)
        Return formatter.Deserialize(stream)
    End Function


    Public Sub New(tname As String, Optional ttype As String = "base table")
        ' With an empty name the body is skipped. Name, Type and the display name keep their
        ' initial values, and ActionPages stays as the empty list from its initializer.
        If tname = "" Then Return
        ' A name with any character other than a letter, digit or underscore, such as
        ' "order-items", only triggers a warning. The table is still built.
        If System.Text.RegularExpressions.Regex.IsMatch(tname, "[^a-zA-Z0-9_]") Then
            MsgBox("Table [" & tname & "] contains invalid character. only alphanumeric And underscore characters are allowed." & vbNewLine & vbNewLine & "You should rename the database table As this might cause the application To fail While loading" & vbNewLine & vbNewLine & "", MsgBoxStyle.Exclamation, "Invalid EvvaNex Database Table Name")
        End If
        ActionPages = New List(Of ActionPage)
        Name = tname
        _Type = ttype

        _displayname = AppFunc.MakeTextReadable(Name)
        ActionPages.Add(New ActionPage("List", "list", Me))
        ' Every table gets a List page. The default "base table" contains "table", so it gets
        ' List, View, Add, Edit and Delete. "customview" gets only List, and "view" gets List and
        ' View.
        If ttype.ToLower() <> "customview" Then
            _ActionPages.Add(New ActionPage("View", "view", Me))
        End If
        If ttype.ToLower.Contains("table") Then
            ActionPages.Add(New ActionPage("Add", "add", Me))
            ActionPages.Add(New ActionPage("Edit", "edit", Me))
            ActionPages.Add(New ActionPage("Delete", "delete", Me))
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds Fields from the columns returned by CustomSqlText, then adds any column not already
    ''' present to the List, View and Edit pages. Existing page fields are never removed. Add pages
    ''' are not touched. Any error is shown in a message box instead of being thrown.
    ''' </summary>
    Public Sub UpdateCustomFields()
        Try
            If CustomSqlText <> "" Then
                'run custom query
                Dim db As iDB = FormHome.GetSelectedDatabase()
                db.Connect()
                ' The reader is late-bound as Object, so FieldCount, GetName and GetDataTypeName
                ' are resolved at run time on whatever the selected database returns.
                Dim dr As Object = Nothing
                Try
                dr = db.ExecuteReader(FormHome.ParseSqlQuery(CustomSqlText).GetQueryable())
                Dim ColCount As Integer = dr.FieldCount
                ' Fields is replaced only after the query succeeds. If the query fails, the
                ' previous list stays in place.
                Fields = New List(Of TableField)

                For index = 0 To ColCount - 1
                    Dim fieldname As String = dr.GetName(index)
                    ' New fields carry only the column name and the database type name. Their
                    ' remaining TableField arguments are empty strings.
                    Dim fieldtype As String = dr.GetDataTypeName(index)
                    Dim newfield As New TableField(fieldname, fieldtype, Me, "", "", "")

                    Fields.Add(newfield)
                Next
                Finally
                    ' Runs even when reading fails, so the reader is disposed and the connection
                    ' closed before the page update or the error message.
                    If TypeOf dr Is IDisposable Then DirectCast(dr, IDisposable).Dispose()
                    db.Close()
                End Try
                For Each actionpage In ActionPages
                    For Each tablefield In Fields
                        If actionpage.Type.ToLower = "list" Then
                            ' Page fields are matched by exact, case-sensitive FieldName, so
                            ' running this again adds only columns that are new.
                            If actionpage.ListFields.FindIndex(Function(d) d.FieldName = tablefield.FieldName) < 0 Then actionpage.ListFields.Add(New ActionListField(tablefield.FieldName, Me, actionpage, False, ""))
                        ElseIf actionpage.Type.ToLower = "view" Then
                            If actionpage.ViewFields.FindIndex(Function(d) d.FieldName = tablefield.FieldName) < 0 Then actionpage.ViewFields.Add(New ActionViewField(tablefield.FieldName, Me, actionpage, False, ""))
                        ElseIf actionpage.Type.ToLower = "edit" Then
                            If actionpage.FormFields.FindIndex(Function(d) d.FieldName = tablefield.FieldName) < 0 Then actionpage.FormFields.Add(New ActionFormField(tablefield.FieldName, tablefield.DataType, Me, tablefield.DefaultValue, tablefield.ExtraFieldInfo))
                        End If
                    Next
                Next
            Else
                ' With no custom SQL the field list is emptied, while the page field lists are
                ' left as they are.
                Fields.Clear()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    <Browsable(False)> Public Property HasPrimaryKey As Boolean
    <Browsable(False)> Public Property CustomSqlText As String = ""
    <Browsable(False)> Public Property CustomSqlParams As String = ""
    <Category("01. General"), [ReadOnly](True), Description("Default Value")> Public Property Name As String = ""
    <Category("01. General"), [ReadOnly](True), Description("Default Value")> Public Property Type As String = "table"

    ''' <summary>
    ''' These timestamp, soft-delete and record-owner settings are stored here. No code in this
    ''' class reads them.
    ''' </summary>
    Public Property EnbleTimeStamp As Boolean = False
    Public Property TimeStampCreatedFieldName As String = "date_created"
    Public Property TimeStampUpdatedFieldName As String = "date_updated"
    Public Property EnbleSoftDelete As Boolean = False
    Public Property DeletedFieldName As String = "is_deleted"
    Public Property TimeStampDeletedFieldName As String = "date_deleted"
    Public Property DeletedFieldValue As String = "1"
    Public Property UserIDRecordField As String = ""
    Public Property UserIDRecordFieldUserRecType As String = ""
    Public Property UserIDRecordAssignField As String = ""
    Public Property UserIDRecordFieldAssignUserRecType As String = ""
    Public Property ListUserRecordsOnly As Boolean = True
    Public Property RecordAccessRoles As List(Of RecordRoleAccess) = New List(Of RecordRoleAccess)
    ''' <summary>
    ''' Setting this property also changes the shared project menu. False removes the entry whose
    ''' path equals the sanitized table name, compared case-insensitively. True adds a new entry
    ''' labelled with DisplayLabel.
    ''' </summary>
    <Category("01. General"), DisplayName("Generate Page"), Description("Default Value"), Browsable(False)> Public Property GeneratePage As Boolean
        Get
            Return _include
        End Get
        Set(value As Boolean)
            If value = False Then
                ' The path is built from Name with AppFunc.SanitizeStringVariable and "_", the
                ' same call used when an entry is added.
                Dim menutoremove = FormHome.ProjectMenuList.FirstOrDefault(Function(e) e.path.ToLower = AppFunc.SanitizeStringVariable(Name, "_").ToLower)
                FormHome.ProjectMenuList.Remove(menutoremove)

            Else
                FormHome.ProjectMenuList.Add(New ProjectMenu(AppFunc.SanitizeStringVariable(Name, "_"), DisplayLabel))
            End If
            _include = value

        End Set
    End Property

    <Category("01. General"), Description("Default Value"), Browsable(False)> Public Property PrimaryKey As String = ""
    <Category("01. General"), Description("Default Value"), Browsable(False)> Public Property DisplayLabel As String
        Get
            Return _displayname
        End Get
        Set(value As String)
            ' A blank or whitespace-only label falls back to the readable form of Name, so the
            ' label never stays empty when Name is set.
            If String.IsNullOrWhiteSpace(value) Then
                _displayname = AppFunc.MakeTextReadable(Name)
            Else
                _displayname = value
            End If
        End Set
    End Property
    <Category("01. General"), Description("Default Value"), Browsable(False)> Public Property Fields As List(Of TableField) = New List(Of TableField)
    <Category("02. Page Properties"), Description("Default Value"), Browsable(False)> Public Property ActionPages As List(Of ActionPage) = New List(Of ActionPage)
End Class
''' <summary>
''' Pagination and load-indicator options for a generated list page.
''' </summary>
<Serializable()> Public Class PaginationSettings
    ''' <summary>
    ''' These defaults are read from FormHome.AppSettings when the object is constructed, so
    ''' AppSettings must already be available at that point.
    ''' </summary>
    <Browsable(False)> Public Property PageStyle As String = FormHome.AppSettings.PaginationStyle
    <Browsable(False)> Public Property RecordCount As Boolean = True
    <Browsable(False)> Public Property JumpList As Boolean = True
    <Browsable(False)> Public Property LimitCount As Boolean = True
    <Browsable(False)> Public Property LinkRangeLimit As Integer = 5

    <Browsable(False)> Public Property LoadmoreButtonText As String = FormHome.AppSettings.LoadMoreButtonText
    <Browsable(False)> Public Property LoadmoreCompletedText As String = FormHome.AppSettings.LoadCompletedText
    <Browsable(False)> Public Property InfinteScrollOffset As Integer = 20

    <TypeConverter(GetType(LoadIndicatorTypeList))>
    <DisplayName("IndicatorType"), Description("Load indicator style")>
    Public Property LoadIndicatorType As String = FormHome.AppSettings.LoadIndicatorType
    <DisplayName("IndicatorColor"), Description("Color of the indicator")>
    Public Property LoadIndicatorColor As Color = FormHome.AppSettings.LoadIndicatorColor
    <TypeConverter(GetType(CssFontSizeList))>
    <DisplayName("IndicatorSize"), Description("Default Value")>
    Public Property LoadIndicatorSize As String = FormHome.AppSettings.LoadIndicatorSize
    <TypeConverter(GetType(LoadIndicatorPositionList))>
    <DisplayName("IndicatorPosition"), Description("Postion of the indicator")>
    Public Property LoadIndicatorPosition As String = FormHome.AppSettings.LoadIndicatorPosition
    <TypeConverter(GetType(StringConverter))>
    <DisplayName("IndicatorText"), Description("Indicator text while loading")>
    Public Property LoadIndicatorText As String = FormHome.AppSettings.LoadIndicatorText
    ''' <summary>
    ''' Gives the summary shown for the object in a property grid, for example "Style: " followed by
    ''' the PageStyle value.
    ''' </summary>
    Public Overrides Function toString() As String
        Return "Style: " & PageStyle
    End Function
End Class
''' <summary>
''' Options for importing JSON or CSV data into a table.
''' </summary>
<Serializable()> Public Class ImportCSVDataSettings
    <Category("01 JSON Import"), Description("Enable the import of json file"), DisplayName("EnableJSONImport")> Public Property JsonEnabled As Boolean = FormHome.AppSettings.JsonDataImport
    <Category("02 CSV Import"), Description("Enable the import of CSV"), DisplayName("EnableCSVImport")> Public Property Enabled As Boolean = FormHome.AppSettings.CSVDataImport
    <Category("02 CSV Import")> Public Property SeparatorChar As String = ","
    ''' <summary>
    ''' The default quote character is the double quote, Chr(34).
    ''' </summary>
    <Category("02 CSV Import")> Public Property QuoteChar As String = Chr(34)
    ''' <summary>
    ''' Holds the target field names in column order, written as one comma-separated string.
    ''' </summary>
    <Category("02 CSV Import"), Description("Columns Corresponding fields separated by comma")> Public Property Fields As String = ""
    <Description("Save File Uploaded file")> Public Property SaveFile As Boolean = False
    <Description("Use transactional query to abort query execution on INSERT error")> Public Property UseTransactional As Boolean = False
    Public Overrides Function toString() As String
        ' Booleans are joined as text, for example "CSV : True ; Json : False".
        Return "CSV : " & Enabled & " ; Json : " & JsonEnabled
    End Function
End Class
