' Describes one database column as an input field of generated add and edit pages. The constructor
' reads the column's data type, default value, extra info and name to choose a control tag, a
' textbox type, a blob flag and whether the field appears on each page. It also creates one
' property bag per control kind and passes the field to each. Several setters act on shared
' FormHome state: DefaultValue refreshes the active field's properties, UseHtmlEditor rewrites the
' active list and view display code, and AddPage and EditPage may stop for a message box. Clone
' returns a deep copy made by binary serialization, so every object reached from the field must be
' serializable.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
<Serializable()>
Public Class ActionFormField : Implements ICloneable

    ''' <summary>
    ''' Writes the whole object graph to an in-memory stream and reads it back, so the DBTable and
    ''' every property bag are copied too, not shared with the source. Serialize throws if any
    ''' object reached from the field is not marked serializable.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim stream As IO.MemoryStream = New IO.MemoryStream()
        Dim formatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        formatter.Serialize(stream, Me)
        ' Serialize leaves the stream positioned at its end, so it must be rewound before
        ' Deserialize can read the data back.
        stream.Seek(0, IO.SeekOrigin.Begin)
        Return formatter.Deserialize(stream)
    End Function

    Private _validationmin As Integer = 0
    Private _validationmax As Integer = 64000

    Private _placeholdercaption As String = ""
    Private _icon As String = ""
    Private _displaylabel As String = ""
    Private _disabled As Boolean = False
    Private _readonly As Boolean = False
    Private _validationrequired As Boolean = False
    Private _name As String = ""
    Private _field As String = ""
    Private _optionlabel As String = ""
    Private _datatype As String = ""
    Private _fieldtb As DBTable
    Private _formtag As String = ""
    Private _fieldsettitle As String = ""
    Private _checkduplicateondbtable As Boolean = False
    Private _defaultvalue As String = ""
    Private _fieldinfo As String = ""
    Private _datasource As String = ""
    Private _includeadd As Boolean = True
    Private _includeedit As Boolean = True
    Private _includepasswordconfirm As Boolean = True
    Private _userhtmleditor As Boolean = False


    ''' <summary>
    ''' Each control kind keeps its own settings bag, all created in the constructor, so changing
    ''' FormTag later does not discard what was set for another kind.
    ''' </summary>
    Private _formtextboxprop As FormTagTextboxProperties
    Private _formtextboxpasswordprop As FormTagTextboxPasswordProperties
    Private _formtextboxhiddenprop As FormTagTextboxHiddenProperties
    Private _formselectprop As FormTagSelectProperties
    Private _formradioprop As FormTagRadioProperties
    Private _formcheckprop As FormTagCheckboxProperties
    Private _formtextareaprop As FormTagTexareaProperties
    Private _formfileprop As FormTagFileProperties
    Private _noneprop As NoneProperties
    Private _formtextboxdateprop As FormTagDateTimeProperties
    ''' <summary>
    ''' The constructor sets the text bag's TextboxType rather than this field, so this value stays
    ''' "Text" until the TextboxType property is assigned.
    ''' </summary>
    Private _textboxtype As String = "Text"

    ''' <summary>
    ''' fieldtb and datatype are dereferenced straight away, so neither may be Nothing. defaultvalue
    ''' and FieldInfo default to empty strings, which match none of the keyword checks.
    ''' </summary>
    Public Sub New(ByVal fieldname As String, ByVal datatype As String, ByVal fieldtb As DBTable, Optional ByVal defaultvalue As String = "", Optional ByVal FieldInfo As String = "")
        LookUpTable = ""
        LookUpFieldValue = ""
        LookUpFieldLabel = ""
        LookUpOrderBy = ""
        LookUpOrderType = "ASC"
        LookUpDependentField = ""
        LookUpDependentMatchField = ""
        IsBlobDBField = False
        ' Required is copied from the application setting once, at construction, so a later change
        ' to that setting does not reach existing fields.
        Required = FormHome.AppSettings.FormFieldValidationRequired
        ValidationType = ""
        MinLength = ""
        MaxLength = ""
        MinValue = ""
        MaxValue = ""
        ValueStep = ""
        RegExp = ""
        FieldWidth = ""
        OptionDisplayStyle = "Button"
        PasswordConfirmation = True
        HelpBlock = ""
        ClientEvents = ""
        _field = fieldname
        _datatype = datatype.ToLower
        _defaultvalue = defaultvalue
        _fieldinfo = FieldInfo
        _fieldtb = fieldtb
        _includeedit = True
        _includeadd = True

        ' A timestamp default, or an owning table whose Type lacks "table" (for example "VIEW"),
        ' removes the field from both pages. Or is not short-circuiting, so _fieldtb.Type is read
        ' even when the first test already holds.
        If defaultvalue.ToLower.Contains("current_timestamp") Or Not _fieldtb.Type.ToLower.Contains("table") Then
            _includeadd = False
            _includeedit = False
        End If
        If _fieldinfo.ToLower.Contains("auto_increment") Then
            _includeadd = False
            _includeedit = False
        End If
        _formtextboxprop = New FormTagTextboxProperties(Me)
        _formtextboxpasswordprop = New FormTagTextboxPasswordProperties(Me)
        _formtextboxhiddenprop = New FormTagTextboxHiddenProperties(Me)
        _formtextboxdateprop = New FormTagDateTimeProperties(Me)
        _formselectprop = New FormTagSelectProperties(Me)
        _formradioprop = New FormTagRadioProperties(Me)
        _formcheckprop = New FormTagCheckboxProperties(Me)
        _formtextareaprop = New FormTagTexareaProperties(Me)
        _formfileprop = New FormTagFileProperties(Me)
        _noneprop = New NoneProperties(Me)
        TextBoxNumberProperties = New FormTagTextboxNumberProperties(Me)
        TextBoxOtherProperties = New FormTagTextboxOtherProperties(Me)
        ' Any type containing one of these words gets textbox type 1 with a step of 0.1. For
        ' "decimal(10,2)" on a column named "price", none of the branches below match, so the
        ' numeric setting stays.
        If _datatype.Contains("float") Or _datatype.Contains("decimal") Or _datatype.Contains("double") Or _datatype.Contains("single") Or _datatype.Contains("real") Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(1)
            TextBoxNumberProperties.ValueStep = "0.1"
        End If
        ' Entries are compared with the whole lowercased type, not as substrings, so
        ' "varbinary(max)" does not match "varbinary" and is not treated as a blob.
        Dim blobarray = New List(Of String) From {
            "blob", 'Mysql
            "tinyblob", 'Mysql
            "mediumblob", 'Mysql
            "longblob", 'Mysql
            "bytea", 'PostgreSQL
            "varbinary" 'Ms SQL & Sqlite
        }
        ' Only the first matching branch applies, and data type tests come before name tests. A
        ' column "password_hash" of type "int" therefore gets textbox type 1, not the password
        ' type. "int" as a substring also matches types such as "bigint" or "tinyint".
        If _datatype.Contains("int") Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(1)
        ElseIf _datatype.Contains("text") Then
            FormTag = FormHome.FormControlTypeList(1)
        ElseIf blobarray.Contains(_datatype.ToLower) Then
            FormTag = FormHome.FormControlTypeList(5)
            IsBlobDBField = True
        ElseIf _datatype.ToLower = "date" Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(6)
        ElseIf _datatype.ToLower = "datetime" Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(8)
        ElseIf _datatype.ToLower = "time" Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(7)
        ElseIf fieldname.ToLower.Contains("password") Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(3)

        ElseIf fieldname.ToLower.Contains("photo") Or fieldname.ToLower.Contains("image") Or fieldname.ToLower.Contains("img") Then
            FormTag = FormHome.FormControlTypeList(5)
            _formfileprop.AllowedFileExtentions = FormHome.FileUploadExtensionList(1)
        ElseIf fieldname.ToLower.Contains("file") Or fieldname.ToLower.Contains("attach") Then
            FormTag = FormHome.FormControlTypeList(5)
        ElseIf fieldname.ToLower.Contains("gender") Or fieldname.ToLower.Contains("sex") Then
            FormTag = FormHome.FormControlTypeList(3)
            ' DataSource holds one option per line, so this gives two options for control type 3.
            DataSource = "Male" & vbNewLine & "Female"
        ElseIf fieldname.ToLower.Contains("date") Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(8)
        ElseIf fieldname.ToLower.Contains("time") Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(7)
        ElseIf fieldname.ToLower.Contains("email") Then
            _formtextboxprop.TextboxType = FormHome.FormTextboxTypeList(2)
        ElseIf _datatype.StartsWith("varchar") Then
            Dim rdigit As New Regex("\d+")
            Dim match = rdigit.Match(_datatype)
            If match.Success Then
                If CInt(match.Value) > 300 Then
                    FormTag = FormHome.FormControlTypeList(1)
                End If
            End If
        End If
        ' The label is derived from the column name after every other default is set.
        _displaylabel = AppFunc.MakeTextReadable(_field)

    End Sub
    ''' <summary>
    ''' Lookup settings start empty, with sort order "ASC", so no lookup is configured by default.
    ''' </summary>
    Public Property LookUpTable As String
    Public Property LookUpFieldValue As String
    Public Property LookUpFieldLabel As String
    Public Property LookUpOrderBy As String
    Public Property LookUpOrderType As String
    Public Property LookUpDependentField As String
    Public Property LookUpDependentMatchField As String
    <Browsable(False)>
    Public Property IsBlobDBField As Boolean
    <Category("02. Table")>
    <Browsable(False)>
    <[ReadOnly](True)>
    <Description("Default Value")>
    Public Property FieldTable() As DBTable
        Get
            Return _fieldtb
        End Get
        Set(ByVal value As DBTable)
            _fieldtb = value
        End Set
    End Property
    <Category("02. Edit Page")>
    <Description("Default Value")>
    Public Property TextBoxProperties() As FormTagTextboxProperties
        Get
            Return _formtextboxprop
        End Get
        Set(ByVal value As FormTagTextboxProperties)
            _formtextboxprop = value
        End Set
    End Property
    Public Property Required As Boolean
    Public Property ValidationType As String
    Public Property MinLength As String
    Public Property MaxLength As String
    Public Property MinValue As String
    Public Property MaxValue As String
    Public Property ValueStep As String
    Public Property RegExp As String
    Public Property FieldWidth As String
    Public Property NoneProperties() As NoneProperties
        Get
            Return _noneprop
        End Get
        Set(ByVal value As NoneProperties)
            _noneprop = value
        End Set
    End Property
    Public Property TextBoxPasswordProperties() As FormTagTextboxPasswordProperties
        Get
            Return _formtextboxpasswordprop
        End Get
        Set(ByVal value As FormTagTextboxPasswordProperties)
            _formtextboxpasswordprop = value
        End Set
    End Property
    Public Property TextBoxOtherProperties As FormTagTextboxOtherProperties
    Public Property TextBoxNumberProperties As FormTagTextboxNumberProperties
    Public Property TextBoxDateProperties() As FormTagDateTimeProperties
        Get
            Return _formtextboxdateprop
        End Get
        Set(ByVal value As FormTagDateTimeProperties)
            _formtextboxdateprop = value
        End Set
    End Property
    Public Property TextBoxHiddenProperties() As FormTagTextboxHiddenProperties
        Get
            Return _formtextboxhiddenprop
        End Get
        Set(ByVal value As FormTagTextboxHiddenProperties)
            _formtextboxhiddenprop = value
        End Set
    End Property

    Public Property DisplayLabel As String
        Get
            Return _displaylabel
        End Get
        Set(value As String)
            _displaylabel = value
        End Set
    End Property

    Public Property OptionDisplayStyle As String

    Public Property InputIcon As String
        Get
            Return _icon
        End Get
        Set(value As String)
            _icon = value
        End Set
    End Property
    ''' <summary>
    ''' Only the date, time and datetime types (list entries 6, 7 and 8) set an icon. Any other type
    ''' leaves the previous icon, so switching from date to text keeps the date icon.
    ''' </summary>
    Public Property TextboxType As String
        Get
            Return _textboxtype
        End Get
        Set(value As String)
            _textboxtype = value
            If _textboxtype = FormHome.FormTextboxTypeList(6) Then
                InputIcon = "vradicon[date_range]vradicon"
            ElseIf _textboxtype = FormHome.FormTextboxTypeList(8) Then
                InputIcon = "vradicon[date_range]vradicon"
            ElseIf _textboxtype = FormHome.FormTextboxTypeList(7) Then
                InputIcon = "vradicon[access_time]vradicon"
            End If
        End Set
    End Property
    Public Property DefaultValue As String
        Get
            Return _defaultvalue
        End Get
        Set(value As String)
            _defaultvalue = value
            ' The stored value is updated before FormHome is notified, so the refresh reads the
            ' new value. The constructor writes _defaultvalue directly, so no notification fires
            ' during construction.
            FormHome.setActiveActionFieldProperties()
        End Set
    End Property

    Public Property OptionLabel() As String
        Get
            Return _optionlabel
        End Get
        Set(ByVal value As String)
            _optionlabel = value
        End Set
    End Property
    ''' <summary>
    ''' An empty caption yields a phrase chosen by the raw _formtag, not by the FormTag getter, so
    ''' an unset tag uses the input phrase with {FieldDisplayLabel} replaced by the current label.
    ''' </summary>
    Public Property Placeholder As String
        Get
            If _placeholdercaption = "" Then
                If _formtag = "File" Then
                    Return FormHome.GetPhraseText("PROMPT_inputfile_placeholder")
                ElseIf _formtag = "Select" Then
                    Return FormHome.GetPhraseText("PROMPT_select_placeholder")
                Else
                    Return FormHome.GetPhraseText("PROMPT_input_placeholder").Replace("{FieldDisplayLabel}", DisplayLabel)
                End If
            Else
                Return _placeholdercaption
            End If
        End Get
        Set(ByVal value As String)
            _placeholdercaption = value
        End Set
    End Property
    Public Property SelectProperties() As FormTagSelectProperties
        Get
            Return _formselectprop
        End Get
        Set(ByVal value As FormTagSelectProperties)
            _formselectprop = value
        End Set
    End Property
    Public Property RadioProperties() As FormTagRadioProperties
        Get
            Return _formradioprop
        End Get
        Set(ByVal value As FormTagRadioProperties)
            _formradioprop = value
        End Set
    End Property
    Public Property CheckboxProperties() As FormTagCheckboxProperties
        Get
            Return _formcheckprop
        End Get
        Set(ByVal value As FormTagCheckboxProperties)
            _formcheckprop = value
        End Set
    End Property
    Public Property FileProperties() As FormTagFileProperties
        Get
            Return _formfileprop
        End Get
        Set(ByVal value As FormTagFileProperties)
            _formfileprop = value
        End Set
    End Property
    Public Property TextareaProperties() As FormTagTexareaProperties
        Get
            Return _formtextareaprop
        End Get
        Set(ByVal value As FormTagTexareaProperties)
            _formtextareaprop = value
        End Set
    End Property


    <Category("00. Database")>
    <[ReadOnly](True)>
    <Description("Field Name")>
    Public Property FieldName As String
        Get
            Return _field
        End Get
        Set(value As String)
            _field = value
        End Set
    End Property
    <Category("00. Database")>
    <[ReadOnly](True)>
    <Description("Data Type")>
    Public Property DataType As String
        Get
            Return _datatype
        End Get
        Set(value As String)
            _datatype = value
        End Set
    End Property
    Public Property FieldsetTitle As String
        Get
            Return _fieldsettitle
        End Get
        Set(value As String)
            _fieldsettitle = value
        End Set
    End Property
    <Category("00. Database")>
    <[ReadOnly](True)>
    <Description("Data Type")>
    Public Property ExtraFieldInfo As String
        Get
            Return _fieldinfo
        End Get
        Set(value As String)
            _fieldinfo = value
        End Set
    End Property
    ''' <summary>
    ''' Compares the table's primary key name with this field's name, ignoring case.
    ''' </summary>
    Public ReadOnly Property PrimaryKey As Boolean
        Get
            Return FieldTable.PrimaryKey.ToLower = FieldName.ToLower
        End Get
    End Property
    Public Property CheckDuplicate As Boolean
        Get
            Return _checkduplicateondbtable
        End Get
        Set(ByVal value As Boolean)
            _checkduplicateondbtable = value
        End Set
    End Property
    ''' <summary>
    ''' An empty stored tag reads as the first entry of FormControlTypeList, so this getter never
    ''' returns an empty string even though _formtag can be empty.
    ''' </summary>
    Public Property FormTag As String
        Get
            Dim value As String
            If _formtag = "" Then
                value = CStr(FormHome.FormControlTypeList.GetValue(0))
            Else
                value = _formtag
            End If
            Return value

        End Get
        Set(value As String)
            _formtag = value
        End Set
    End Property
    ''' <summary>
    ''' A field whose table Type lacks "table" shows a message and is forced to False. For
    ''' auto_increment or current_timestamp in the extra info, setting True asks for confirmation,
    ''' and No stores False. Setting False is stored without a prompt. The timestamp test reads
    ''' _fieldinfo, while the constructor tested the default value.
    ''' </summary>
    Public Property AddPage As Boolean
        Get
            Return _includeadd
        End Get
        Set(ByVal value As Boolean)
            If _fieldtb.Type.ToLower.Contains("table") Then
                If _fieldinfo.ToLower.Contains("auto_increment") And value = True Then
                    Dim res = MsgBox("Are You Sure You Want To Add Field With Auto Increment ", vbYesNo)
                    If res = vbNo Then
                        _includeadd = False
                    Else
                        _includeadd = value
                    End If
                ElseIf _fieldinfo.ToLower.Contains("current_timestamp") And value = True Then
                    Dim res = MsgBox("Are You Sure You Want To Add Field With Auto Update With Current Time Stamp ", vbYesNo)
                    If res = vbNo Then
                        _includeadd = False
                    Else
                        _includeadd = value
                    End If
                Else
                    _includeadd = value
                End If
            Else
                MsgBox("Cannot Add Or Edit Database View And Custom View ")
                _includeadd = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Follows the same rules as AddPage, with edit wording, and writes _includeedit.
    ''' </summary>
    Public Property EditPage As Boolean
        Get
            Return _includeedit
        End Get
        Set(ByVal value As Boolean)
            If _fieldtb.Type.ToLower.Contains("table") Then
                If _fieldinfo.ToLower.Contains("auto_increment") And value = True Then
                    Dim res = MsgBox("Are You Sure You Want To Edit Field With Auto Increment ", vbYesNo)
                    If res = vbNo Then
                        _includeedit = False
                    Else
                        _includeedit = value
                    End If
                ElseIf _fieldinfo.ToLower.Contains("current_timestamp") And value = True Then
                    Dim res = MsgBox("Are You Sure You Want To Edit Field With Auto Update With Current Time Stamp ", vbYesNo)
                    If res = vbNo Then
                        _includeedit = False
                    Else
                        _includeedit = value
                    End If
                Else
                    _includeedit = value
                End If
            Else
                MsgBox("Cannot Add Or Edit Database View And Custom View ")
                _includeedit = False
            End If
        End Set
    End Property
    Public Property Disabled As Boolean
        Get
            Return _disabled
        End Get
        Set(ByVal value As Boolean)
            _disabled = value
        End Set
    End Property
    Public Property Read_Only As Boolean
        Get
            Return _readonly
        End Get
        Set(ByVal value As Boolean)
            _readonly = value
        End Set
    End Property
    ''' <summary>
    ''' Turning this on fills the "htmlbindfield" template with this field's name and installs it as
    ''' custom display code on FormHome's active list field and active view field. A side that is
    ''' already Custom keeps its own code. Turning it off changes only the flag.
    ''' </summary>
    Public Property UseHtmlEditor As Boolean
        Get
            Return _userhtmleditor
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                Dim htmlbindfield As String = CStr(FormHome.CodeViews("htmlbindfield"))
                Dim replacedhtmlbindfield = htmlbindfield.Replace("__fieldname", FieldName)

                If FormHome.ActActionListField.ListTagProperty.DisplayType <> FieldDisplayStyle.Custom Then
                    FormHome.ActActionListField.ListTagProperty.DisplayType = FieldDisplayStyle.Custom
                    FormHome.ActActionListField.ListTagProperty.CustomCode = replacedhtmlbindfield
                End If
                If FormHome.ActActionViewField.ViewTagProperty.DisplayType <> FieldDisplayStyle.Custom Then
                    FormHome.ActActionViewField.ViewTagProperty.DisplayType = FieldDisplayStyle.Custom
                    FormHome.ActActionViewField.ViewTagProperty.CustomCode = replacedhtmlbindfield
                End If

            End If
            _userhtmleditor = value
        End Set
    End Property
    Public Property DataSource As String
        Get
            Return _datasource
        End Get
        Set(ByVal value As String)
            _datasource = value
        End Set
    End Property
    <Category("03. List Page")>
    <Description("Data Type")>
    Public Property PasswordConfirmation As Boolean
    Public Property HelpBlock As String

    Public Property ClientEvents As String

End Class
