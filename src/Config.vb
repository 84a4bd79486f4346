' Holds the project-wide settings edited through a property grid: site details, meta tags, files,
' database connection and audit-log setup. The attributes only decide how the grid shows each
' property (hidden, read-only, grouped, or given a custom editor); they do not change the stored
' values. Some properties keep no value of their own and read and write shared state on FormHome
' instead, so editing them changes the current project itself. ConnectionString is rebuilt on each
' read from the Database* properties. AuditTrailLog supplies default log columns and message
' templates built from $-placeholders, and each LogPageFeature pairs a column with the expression
' that fills it.
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.IO

<Serializable>
Public Class SystemConfigurationSettings

    ''' <summary>
    ''' The constructor body runs after the property initializers, so the values set here win. For
    ''' example, AppID's "" initializer is replaced by AppFunc.md5 of the current tick count, so two
    ''' instances made at different moments get different IDs. ProjectVersion records
    ''' FormHome.AppVersion as it was when the object was created.
    ''' </summary>
    Public Sub New()
        _AppID = AppFunc.md5(DateTime.Now.Ticks.ToString())
        _PublishProjectFilesList = New List(Of ProjectFilePublish)()
        _ProjectVersion = FormHome.AppVersion
        _DefaultPage = "Home"
    End Sub

    <Browsable(False)>
    Public Property ProjectVersion As String = ""
    <DisplayName("Default Home Page")>
    <Description("Page to redirect user after login")>
    Public Property DefaultPage As String = "Home"

    <Browsable(False)>
    Public Property PublishProjectFilesList As List(Of ProjectFilePublish)

    <Editor(GetType(EmailSettingsEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property EmailSettings As New EmailConfigurationSettings()
    <Category("01. System Info")>
    <Description("Publish application with production settings")>
    Public Property PublishToProduction As Boolean = False
    <Browsable(False)>
    Public Property CloudinarySettings As New CloudinaryConfigurationSettings()
    <Browsable(False)>
    Public Property SelectedMenuStyle As New MenuStyle()
    <Browsable(False)>
    Public Property UserCssHelperCode As String = ""
    <Browsable(False)>
    Public Property UserJsHelperCode As String = ""

    <Category("01. System Info")>
    <Description("The Name of your System")>
    Public Property SiteName As String
        Get
            Return FormHome.ProjectName
        End Get
        Set(value As String)
            FormHome.ProjectName = value
        End Set
    End Property

    Dim _siteaddr As String = ""
    <Category("01. System Info")>
    <Description("The Site Address")>
    Public Property SiteAddr As String
        Get
            If _siteaddr = "" Then
                Return "http://localhost/" & Path.GetFileName(FormHome.ProjectDir)
            Else
                Return _siteaddr
            End If

        End Get
        Set(value As String)
            _siteaddr = value
        End Set
    End Property
    <TypeConverter(GetType(ServerTypeList))>
    Public Property ServerType As String = "Apache Web Server"

    <Category("01. System Info")>
    <Description("The Site APP ID")>
    <[ReadOnly](True)>
    Public Property AppID As String = ""
    <Browsable(False)>
    Public Property PromptOnDirectoryChange As Boolean = True
    <Category("01. System Info")>
    <DisplayName("Project Directory")>
    <Description("The Computed Web Address of the System")>
    Public Property SystemLocation As String
        Get
            Return FormHome.ProjectDir
        End Get
        Set(value As String)
            If My.Computer.FileSystem.DirectoryExists(value) Then
                ' The dialog appears only when the target folder already exists. Answering No
                ' leaves ProjectDir and the published flag unchanged.
                If PromptOnDirectoryChange Then
                    If MsgBox("The Folder Already Exits Would Like to Overwrite Its' Content When Project Is Published", vbYesNo) = vbYes Then
                        FormHome.ProjectDir = value
                        FormHome.IsProjectPublished = False
                    End If
                Else
                    FormHome.ProjectDir = value
                    FormHome.IsProjectPublished = False
                End If
            Else
                FormHome.ProjectDir = value
                FormHome.IsProjectPublished = False
            End If
            ' The flag is set back to True after every assignment, whether or not it was accepted.
            ' A caller that sets PromptOnDirectoryChange to False therefore skips the dialog for
            ' the next assignment only.
            PromptOnDirectoryChange = True
        End Set
    End Property

    <Editor(GetType(FilteredImageFileNameEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <DisplayName("Project Favicon")>
    <Category("03. System Files")>
    <Description("Select your project logo")>
    Public Property Favicon As String = ""
    <Editor(GetType(FilteredImageFileNameEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <DisplayName("Project Logo")>
    <Category("03. System Files")>
    <Description("Select your project logo")>
    Public Property SiteLogo As String = ""

    <Category("02. Meta Information")>
    <DesignOnly(True)>
    <Description("Your Site Keywords")>
    Public Property MetaKeyWords As String = ""
    <Category("02. Meta Information")>
    <Description("The Developer of the Site")>
    Public Property MetaSiteAuthor As String = ""
    <Category("02. Meta Information")>
    <Description("Site Description")>
    Public Property MetaDescription As String = ""
    <Category("02. Meta Information")>
    <Description("Mobile Responsive Behavior")>
    Public Property MetaViewPort As String = "width=device-width, initial-scale=1.0"

    <Browsable(False)>
    Public Property ProjectLanguage As String = "English"
    Public Property DatabaseCharSet As String = "utf8"
    Public Property PageEnconding As String = "UTF-8"
    <Category("02. Meta Information")>
    <Description("Just For Mobile Theme Color")>
    Public Property MetaThemeColor As Drawing.Color
    ''' <summary>
    ''' Built anew on each read, and the parts are joined as given. Every DBType other than SQLITE
    ''' and MSSQL takes the Server=/Database= form, and only MYSQL adds SslMode=None.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property ConnectionString As String
        Get
            Dim connStr As String = ""
            If DatabaseType = DBType.SQLITE Then
                ' Uses DatabaseFile exactly as it was set, not the relative DatabaseName made from
                ' it.
                connStr = $"Data Source={DatabaseFile};Version=3"
            ElseIf DatabaseType = DBType.MSSQL Then

                ' An empty port is left out of the string. For MSSQL a port is joined to the
                ' server with a comma, so server "srv" and port "1433" give "Data
                ' Source=srv,1433;…".
                If DatabasePort = "" Then
                    connStr = "Data Source=" & DatabaseServer & ";User ID=" & DatabaseUserName & "; Password=" & DatabaseUserPassword & ";Initial Catalog=" & DatabaseName
                Else
                    connStr = "Data Source=" & DatabaseServer & "," & DatabasePort & ";User ID=" & DatabaseUserName & "; Password=" & DatabaseUserPassword & ";Initial Catalog=" & DatabaseName
                End If
            Else
                Dim mysqlTLS = ""
                If DatabaseType = DBType.MYSQL Then
                    mysqlTLS = ";SslMode=None"
                End If

                If DatabasePort = "" Then
                    connStr = "Server=" & DatabaseServer & mysqlTLS & ";User ID=" & DatabaseUserName & "; Password=" & DatabaseUserPassword & ";Database=" & DatabaseName
                Else
                    connStr = "Server=" & DatabaseServer & mysqlTLS & ";Port=" & DatabasePort & ";User ID=" & DatabaseUserName & "; Password=" & DatabaseUserPassword & "; Database=" & DatabaseName
                End If
            End If

            Return connStr
        End Get
    End Property

    <Browsable(False)>
    Public Property InverseNavbar As Boolean = False
    ''' <summary>
    ''' Backing field for DatabaseFile. It holds the full path as assigned, while DatabaseName gets
    ''' the trimmed relative form.
    ''' </summary>
    Dim dbfile As String = ""
    <Category("03. DataBase Connection")>
    <Browsable(False)>
    Public Property DatabaseFile As String
        Get
            Return dbfile
        End Get
        Set(value As String)
            dbfile = value
            ' Keeps only the path relative to the project folder, with forward slashes. For
            ' example, with SystemLocation "C:\web\shop", the value "C:\web\shop\db\data.sqlite"
            ' becomes "db/data.sqlite". Setting this property always overwrites DatabaseName.
            ' Separators are compared as "/", since the file path may be written with the other one.
            DatabaseName = dbfile.Replace("\", "/").Replace(SystemLocation.Replace("\", "/"), "").Trim("/"c)
        End Set
    End Property
    <Category("03. DataBase Connection")>
    <Browsable(False)>
    Public Property DatabaseServer As String = ""
    <Category("03. DataBase Connection")>
    <Browsable(False)>
    Public Property DatabasePort As String = ""
    <Category("03. DataBase Connection")>
    <Browsable(False)>
    Public Property DatabaseUserName As String = ""
    <Category("03. DataBase Connection")>
    <Browsable(False)>
    Public Property DatabaseUserPassword As String = ""
    <Category("03. DataBase Connection")>
    <Browsable(False)>
    Public Property DatabaseName As String = ""
    <Category("03. DataBase Connection")>
    <Browsable(False)>
    Public Property DatabaseType As DBType = DBType.MYSQL
    <Browsable(False)>
    Public Property IconPack As String = "mi"
    <Browsable(False)>
    Public Property Framework As String = "Boostrap-4"
    <Browsable(False)>
    Public Property AllowUserChangeLanguage As Boolean = True
    Public Property EnableMultiLanguage As String = False
    Public Property DefaultLanguage As String = "English"
    <Browsable(False)>
    Public Property TemplateInfo As TemplateDirInfo
    Public Property EnableAuditLog As Boolean = False

    ''' <summary>
    ''' Starts with the defaults from the AuditTrailLog constructor: eleven log columns and the
    ''' message templates.
    ''' </summary>
    <Browsable(False)>
    Public Property LogScheme As New AuditTrailLog
End Class

<Serializable>
Public Class AuditTrailLog
    Implements ICloneable

    ''' <summary>
    ''' Every value set here is text with placeholders or expressions for later substitution, not
    ''' final output. With VB's doubled quotes, LogFileName holds date('Y-m-d') . " - auditlog.log",
    ''' quote marks included.
    ''' </summary>
    Public Sub New()
        LogFileName = "date('Y-m-d') . "" - auditlog.log"""
        ' Replaces the empty list made by the property initializer. The eleven default columns are
        ' added in a fixed order, from Timestamp to RequestMsg.
        LogTableFeatures = New List(Of LogPageFeature)
        LogTableFeatures.Add(New LogPageFeature("Timestamp", "$timestamp", "VARCHAR"))
        LogTableFeatures.Add(New LogPageFeature("Action", "$action", "VARCHAR"))
        LogTableFeatures.Add(New LogPageFeature("TableName", "$table_name", "VARCHAR"))
        LogTableFeatures.Add(New LogPageFeature("RecordID", "$rec_id", "VARCHAR"))
        LogTableFeatures.Add(New LogPageFeature("SqlQuery", "$sql_query", "VARCHAR"))
        LogTableFeatures.Add(New LogPageFeature("UserID", "$user_id", "VARCHAR"))
        LogTableFeatures.Add(New LogPageFeature("ServerIP", "get_user_ip()", "VARCHAR"))
        LogTableFeatures.Add(New LogPageFeature("RequestUrl", "$request_url", "TEXT"))
        LogTableFeatures.Add(New LogPageFeature("RequestData", "$request_data", "TEXT"))
        LogTableFeatures.Add(New LogPageFeature("RequestCompleted", "$req_status", "VARCHAR"))
        LogTableFeatures.Add(New LogPageFeature("RequestMsg", "$message", "TEXT"))


        ' A multiline literal, so the line breaks and the leading spaces on each line are part of
        ' the text. Strings are immutable, so the file and mail templates can later be edited on
        ' their own even though both start from this one value.
        Dim LogmsgBuilder As String =
"""
                Action: $action
                TimeStamp: $timestamp
                TableName: $table_name
                RecordsID: $rec_id
                SQLQuery: $sql_query
                UserID: $user_id
                ServerIP: $server_ip
                RequestUrl: $request_url
                RequestData: $request_data
                RequestCompleted: $req_status
                RequestMsg: $message"""

        LogFileContent = LogmsgBuilder
        LogMailBody = LogmsgBuilder
        ' The stored title includes the surrounding double-quote characters, giving "New
        ' $table_name $action" with the quotes.
        LogMailTitle = """New $table_name $action"""
    End Sub

    ''' <summary>
    ''' Makes a deep copy by round-tripping through BinaryFormatter, so the clone shares no lists or
    ''' settings objects with the original. This works only if every object reachable from here is
    ''' marked Serializable; otherwise Serialize throws. Callers get an Object and must cast it back
    ''' to AuditTrailLog.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim stream As New System.IO.MemoryStream()
        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        formatter.Serialize(stream, Me)
        stream.Seek(0, System.IO.SeekOrigin.Begin)
        Clone = formatter.Deserialize(stream)
    End Function

    Public Property DataBaseTableName As String = "app_logs"
    Public Property LogFileName As String = ""
    Public Property LogFileContent As String = ""
    Public Property LogMailTitle As String = ""
    Public Property LogMailBody As String = ""
    Public Property LogMailReceiver As String = ""
    Public Property EmailSetting As New EmailConfigurationSettings()
    Public Property LogFailedRequest As Boolean = False
    Public Property LogUserLogins As Boolean = True
    Public Property LogLocation As String = "Table"

    Public Property LogTableFeatures As New List(Of LogPageFeature)
    Public Property PageLogActions As New List(Of PageLogAction)

End Class

''' <summary>
''' The only constructor takes all three values, so instances are made with their fields already
''' set. Name is the column, Value is the expression that fills it (a $-placeholder or a call such
''' as get_user_ip()), and TableType is the column's SQL type, hidden from the grid.
''' </summary>
<Serializable>
Public Class LogPageFeature
    Public Sub New(FieldName As String, FieldValue As String, FieldType As String)
        Name = FieldName
        Value = FieldValue
        TableType = FieldType
    End Sub

    Public Property Name As String = ""
    Public Property Value As String = ""
    <Browsable(False)>
    Public Property TableType As String = ""

End Class
