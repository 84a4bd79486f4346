''' <summary>
''' Exposes the editable settings of an ActionFormField for three kinds of form control (a textarea,
''' a select list and a file upload) as objects for a designer property grid. ComponentModel
''' attributes supply the categories, descriptions, editors and value lists. Each class wraps the
''' ActionFormField passed to its constructor. Most properties read and write that field directly,
''' so edits land on it, while some settings live only in the wrapper's own private fields. In the
''' select wrapper, changing any lookup property reruns a private routine that rebuilds the option
''' list's SQL data source from the table, value, label, sort, dependency and search settings.
''' </summary>
<Serializable()> _
Public Class FormTagTexareaProperties
    ''' <summary>
    ''' Set once in the constructor and never reassigned in this class; a Nothing parent makes every
    ''' forwarding property fail with a null reference on first access.
    ''' </summary>
    Private Parent As ActionFormField
    ''' <summary>
    ''' Row count kept only in this wrapper rather than on the parent field; it starts at 5 and the
    ''' setter stores any integer, zero or negative included, without a check.
    ''' </summary>
    Private _NumRows As Integer = 5

    ''' <summary>
    ''' The forwarding properties below read and write through the stored field on every access
    ''' instead of caching values in the wrapper.
    ''' </summary>
    Public Sub New(_parent As ActionFormField)
        Me.Parent = _parent
    End Sub
    ''' <summary>
    ''' The value picked through the GridColumnList converter is written straight to the parent's
    ''' FieldWidth with no further processing.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(GridColumnList))>
    <ComponentModel.Description("Field Width")>
    Public Property FieldWidth As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(value As String)
            Parent.FieldWidth = value
        End Set
    End Property

    ''' <summary>
    ''' This property, like FieldWidth and ClientEvents, has no Category attribute, so a property
    ''' grid lists it under its default Misc group.
    ''' </summary>
    <ComponentModel.Description("Number of lines in the textarea")>
    Public Property NumRows As Integer
        Get
            Return Me._NumRows
        End Get
        Set(ByVal value As Integer)
            Me._NumRows = value
        End Set
    End Property

    ''' <summary>
    ''' The FormControlDefaultValueBind converter supplies the designer's choices; whatever string
    ''' results goes to the parent's DefaultValue unchanged.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(FormControlDefaultValueBind))>
    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Initial Value For The Control. You can bind ActiveUser data to the form field")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(value As String)
            Parent.DefaultValue = value
        End Set
    End Property

    ''' <summary>
    ''' The public name Inputicon differs in case from the parent member InputIcon it maps to; the
    ''' picker editor only helps choose the string.
    ''' </summary>
    <ComponentModel.Editor(GetType(IconPickerEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Icon To Use For The Control")>
    Public Property Inputicon As String
        Get
            Return Parent.InputIcon
        End Get
        Set(value As String)
            Parent.InputIcon = value
        End Set
    End Property
    ''' <summary>
    ''' Validation settings forward to the parent; MinLength and MaxLength are strings passed
    ''' through as typed, with no numeric parsing in this class.
    ''' </summary>
    <ComponentModel.Category("2. Validation")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(value As Boolean)
            Parent.Required = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property MinLength As String
        Get
            Return Parent.MinLength
        End Get
        Set(value As String)
            Parent.MinLength = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property MaxLength As String
        Get
            Return Parent.MaxLength
        End Get
        Set(value As String)
            Parent.MaxLength = value
        End Set
    End Property
    ''' <summary>
    ''' The pattern text is stored verbatim; this class neither compiles nor tests it.
    ''' </summary>
    <ComponentModel.Category("2. Validation")>
    Public Property RegExp As String
        Get
            Return Parent.RegExp
        End Get
        Set(value As String)
            Parent.RegExp = value
        End Set
    End Property
    ''' <summary>
    ''' Maps to the parent's FieldsetTitle under a different public name; the select and file
    ''' wrappers use the same pairing.
    ''' </summary>
    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property
    ''' <summary>
    ''' CustomCodeEditor is used to edit the text, which is stored on the parent as entered.
    ''' </summary>
    <ComponentModel.Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Set Descriptive Message About The Field Data")>
    Public Property HelpBlock As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    ''' <summary>
    ''' Read_Only and Disabled are separate flags on the parent; setting one leaves the other as it
    ''' was.
    ''' </summary>
    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Makes The Control Read Only")>
    Public Property Read_Only As Boolean
        Get
            Return Parent.Read_Only
        End Get
        Set(value As Boolean)
            Parent.Read_Only = value
        End Set
    End Property

    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Disabled Control")>
    Public Property Disabled As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(value As Boolean)
            Parent.Disabled = value
        End Set
    End Property

    ''' <summary>
    ''' Only flips the parent's UseHtmlEditor flag; it has no effect on NumRows.
    ''' </summary>
    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Use WYSIWYG Editor Plugin")>
    Public Property UseHtmlEditor As Boolean
        Get
            Return Parent.UseHtmlEditor
        End Get
        Set(value As Boolean)
            Parent.UseHtmlEditor = value
        End Set
    End Property
    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Field Header Title | Labels")>
    Public Property DisplayLabel As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    <ComponentModel.Category("1. Control Properties")>
    <ComponentModel.Description("Placeholder Text For The Control")>
    Public Property Placeholder As String
        Get
            Return Parent.Placeholder
        End Get
        Set(value As String)
            Parent.Placeholder = value
        End Set
    End Property
    ''' <summary>
    ''' Only records the flag on the parent; no database lookup happens in this class.
    ''' </summary>
    <ComponentModel.Category("2. Validation")>
    <ComponentModel.Description("Check if a record exited on the database table before inserting.")>
    Public Property CheckDuplicate As Boolean
        Get
            Return Parent.CheckDuplicate
        End Get
        Set(value As Boolean)
            Parent.CheckDuplicate = value
        End Set
    End Property

    ''' <summary>
    ''' Script text edited with EventJSEditor is stored on the parent as a single string.
    ''' </summary>
    <ComponentModel.Editor(GetType(EventJSEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(value As String)
            Parent.ClientEvents = value
        End Set
    End Property
End Class
''' <summary>
''' Wraps a select list. Unlike the textarea wrapper, its lookup setters have side effects: they
''' clear related settings and regenerate OptionListDataSource, so the order in which properties are
''' assigned affects the final state.
''' </summary>
<Serializable()> _
Public Class FormTagSelectProperties
    Private Parent As ActionFormField
    Public Sub New(_parent As ActionFormField)
        Me.Parent = _parent
    End Sub
    ''' <summary>
    ''' Rebuilds the option query from the lookup settings and writes it to OptionListDataSource;
    ''' every lookup setter calls it after storing its own value. When table or value field is
    ''' missing, it only clears a data source that FormHome.IsSqlQuery recognises as SQL. Example:
    ''' table users, value id, label name, order name ASC gives the text SELECT  DISTINCT id AS
    ''' value,name AS label FROM users ORDER BY name ASC.
    ''' </summary>
    Private Sub SetOptionListDataSourceOnLookUpFieldsChange()
        Dim datasrc As String = ""
        ' In Visual Basic a Nothing string equals "", so an unset table or value field counts as
        ' empty and no query is built.
        If Me.LookUpTable <> "" And Me.LookUpFieldValue <> "" Then
            ' Text and Params are filled in below; the object's ToString result, not the raw
            ' SELECT text, becomes the data source.
            Dim qrySrc As New SqlQuery("", "")
            ' DISTINCT is always applied, so repeated value and label pairs in the lookup table
            ' appear once in the list.
            Dim dist As String = " DISTINCT "
            Dim orderBy As String = ""
            ' The sort type is appended only when a sort field exists; a type such as DESC with no
            ' sort field is ignored.
            If Me.LookUpOrderBy <> "" Then
                orderBy = " ORDER BY " & Me.LookUpOrderBy
                If Me.LookUpOrderType <> "" Then
                    orderBy &= " " & Me.LookUpOrderType
                End If
            End If

            ' The label column is optional: name becomes ,name AS label as a second column, and
            ' with no label only value is selected.
            Dim FieldLabel = Me.LookUpFieldLabel
            If FieldLabel <> "" Then
                FieldLabel = "," & FieldLabel & " AS label"
            End If
            ' Search mode is checked first; in practice it and dependent mode exclude each other
            ' because each setter switches the other off.
            If (Ajaxsearch) Then
                ' The LIKE filter runs on the label column, falling back to the value column when
                ' no label is set.
                Dim searchField As String = Me.LookUpFieldLabel
                If searchField = "" Then
                    searchField = Me.LookUpFieldValue
                End If
                ' Example: table users, value id, label name and no sort give SELECT  DISTINCT id
                ' AS value,name AS label FROM users WHERE name LIKE ? LIMIT 0,10, so at most ten
                ' rows come back per search.
                datasrc = "SELECT " & dist & Me.LookUpFieldValue & " AS value" & FieldLabel & " FROM " & Me.LookUpTable & " WHERE " & searchField & " LIKE ?" & orderBy & " LIMIT 0,10"
                ' These writes go to FormHome.ActActionFormField rather than Parent, setting that
                ' field's tag to Select and turning on its custom select option.
                FormHome.ActActionFormField.FormTag = "Select"
                FormHome.ActActionFormField.SelectProperties.UseCustomSelect = True
                ' The parameter for the ? is the quoted string %$search_text%; with % wildcards on
                ' both sides, LIKE matches the text anywhere in the column.
                qrySrc.Params = """%$search_text%"""
                qrySrc.Text = datasrc
            Else
                ' Dependent mode filters the options by another field's value, passed as the
                ' parameter $lookup_ followed by that field's name.
                If Me.LookUpDependentField <> "" Then
                    Dim depField = Me.LookUpDependentMatchField
                    Dim fieldsDT = Me.LookUpDependentField
                    datasrc = "SELECT " & dist & Me.LookUpFieldValue & " AS value" & FieldLabel & " FROM " & Me.LookUpTable
                    ' With a match column such as country_id the filter is WHERE country_id= ?;
                    ' without one it falls back to the value column, e.g. WHERE id= ?.
                    If depField <> "" And fieldsDT <> "" Then
                        datasrc &= " WHERE " & depField & "= ?"
                    Else
                        datasrc &= " WHERE " & Me.LookUpFieldValue & "= ?"
                    End If
                    ' ORDER BY is appended after the WHERE clause so the clauses stay in valid SQL
                    ' order.
                    datasrc &= orderBy
                    ' Example: dependent field country gives the parameter $lookup_country.
                    qrySrc.Params = "$lookup_" & fieldsDT
                    qrySrc.Text = datasrc
                Else
                    ' Plain mode has no WHERE clause and no parameters, only the optional label
                    ' and sort.
                    datasrc = "SELECT " & dist & Me.LookUpFieldValue & " AS value" & FieldLabel & " FROM " & Me.LookUpTable & orderBy
                    qrySrc.Text = datasrc
                End If
            End If
            datasrc = qrySrc.ToString
        End If
        ' An empty result means the lookup is incomplete; only then is a SQL data source removed,
        ' so a non-SQL option list survives edits to the lookup fields.
        If datasrc <> "" Then
            Me.OptionListDataSource = datasrc
        Else
            If FormHome.IsSqlQuery(Me.OptionListDataSource) Then
                Me.OptionListDataSource = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Changing the table resets the dependent, match, label, value and sort fields, leaving
    ''' LookUpOrderType alone. Each reset goes through its setter, so the query is rebuilt several
    ''' times. Once the value field is cleared, the later rebuilds leave no SQL source, and a
    ''' non-empty table then has its data source emptied outright.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(AllDBTableList))>
    <ComponentModel.Category("1. Datasource Look Up")>
    <ComponentModel.Description("Database table for the select data source")>
    Public Property LookUpTable() As String
        Get
            Return Parent.LookUpTable
        End Get
        Set(ByVal value As String)
            Parent.LookUpTable = value
            Me.LookUpDependentField = ""
            Me.LookUpDependentMatchField = ""
            Me.LookUpFieldLabel = ""
            Me.LookUpFieldValue = ""
            Me.LookUpOrderBy = ""
            ' Writing OptionListDataSource only for a non-empty table ends the mutual calls: that
            ' setter assigns "" to LookUpTable, which never reaches this line.
            If value <> "" Then
                Me.OptionListDataSource = ""
            End If
        End Set
    End Property
    ''' <summary>
    ''' Setting the value column usually completes a lookup, since a query is built only when both
    ''' table and value are set.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(AllDBTableLookFieldList))>
    <ComponentModel.Category("1. Datasource Look Up")>
    <ComponentModel.Description("Table field for the select option value")>
    Public Property LookUpFieldValue() As String
        Get
            Return Parent.LookUpFieldValue
        End Get
        Set(ByVal value As String)
            Parent.LookUpFieldValue = value
            SetOptionListDataSourceOnLookUpFieldsChange()
        End Set
    End Property
    ''' <summary>
    ''' Clearing the label drops the label column from the rebuilt query rather than removing the
    ''' query.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(AllDBTableLookFieldList))>
    <ComponentModel.Category("1. Datasource Look Up")>
    <ComponentModel.Description("Table field for the select option label")>
    Public Property LookUpFieldLabel() As String
        Get
            Return Parent.LookUpFieldLabel
        End Get
        Set(ByVal value As String)
            Parent.LookUpFieldLabel = value
            SetOptionListDataSourceOnLookUpFieldsChange()
        End Set
    End Property
    <ComponentModel.TypeConverter(GetType(AllDBTableLookFieldList))>
    <ComponentModel.Category("1. Datasource Look Up")>
    <ComponentModel.Description("Sort option list by field name")>
    Public Property LookUpOrderBy() As String
        Get
            Return Parent.LookUpOrderBy
        End Get
        Set(ByVal value As String)
            Parent.LookUpOrderBy = value
            SetOptionListDataSourceOnLookUpFieldsChange()
        End Set
    End Property
    ''' <summary>
    ''' Used only when LookUpOrderBy is non-empty; the chosen text is appended after the sort field
    ''' as is.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(ActivePageRecordOrderTypeList))>
    <ComponentModel.Category("1. Datasource Look Up")>
    <ComponentModel.Description("Sort type")>
    Public Property LookUpOrderType() As String
        Get
            Return Parent.LookUpOrderType
        End Get
        Set(ByVal value As String)
            Parent.LookUpOrderType = value
            SetOptionListDataSourceOnLookUpFieldsChange()
        End Set
    End Property

    ''' <summary>
    ''' A non-empty dependent field sets the Ajaxsearch backing field directly, so UseAjaxSearch's
    ''' setter and its rebuild do not run; the one rebuild at the end covers both changes.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(AllDBTableDependentLookFieldList))>
    <ComponentModel.Category("1. Datasource Look Up")>
    <ComponentModel.Description("Filter Select data source based on the value of a another field in the page")>
    Public Property LookUpDependentField() As String
        Get
            Return Parent.LookUpDependentField
        End Get
        Set(ByVal value As String)
            Parent.LookUpDependentField = value
            If value <> "" Then
                Ajaxsearch = False
            End If
            SetOptionListDataSourceOnLookUpFieldsChange()
        End Set
    End Property
    ''' <summary>
    ''' Takes effect only together with LookUpDependentField; on its own the rebuild ignores it.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(AllDBTableLookFieldList))>
    <ComponentModel.Category("1. Datasource Look Up")>
    <ComponentModel.Description("Table field use in matching dependent value")>
    Public Property LookUpDependentMatchField() As String
        Get
            Return Parent.LookUpDependentMatchField
        End Get
        Set(ByVal value As String)
            Parent.LookUpDependentMatchField = value
            SetOptionListDataSourceOnLookUpFieldsChange()
        End Set
    End Property
    ''' <summary>
    ''' Search flag held only in this wrapper, not on the parent; it starts False and drops back to
    ''' False whenever a dependent field is set.
    ''' </summary>
    Private Ajaxsearch As Boolean = False
    <ComponentModel.Category("1. Datasource Look Up")>
    Public Property UseAjaxSearch As Boolean
        Get
            Return Ajaxsearch
        End Get
        Set(value As Boolean)
            ' Turning search on clears the parent's dependent field directly, bypassing
            ' LookUpDependentField's setter; turning it off leaves that field as it was.
            If value = True Then
                Parent.LookUpDependentField = ""
            End If
            Ajaxsearch = value
            SetOptionListDataSourceOnLookUpFieldsChange()
        End Set
    End Property
    ''' <summary>
    ''' Holds either a SQL query, generated by the lookup rebuild or edited in SqlDataSourceEditor,
    ''' or other option list text; FormHome.IsSqlQuery decides which.
    ''' </summary>
    <ComponentModel.Editor(GetType(SqlDataSourceEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.DisplayName("Select Data Source")>
    <ComponentModel.Category("1. Datasource")>
    <ComponentModel.Description("Set Datasource For The Control")>
    Public Property OptionListDataSource() As String
        Get
            Return Parent.DataSource
        End Get
        Set(ByVal value As String)
            Parent.DataSource = value
            ' A non-empty value that is not SQL clears the lookup table, and through its setter
            ' the lookup columns; an empty value or a SQL query keeps them.
            If FormHome.IsSqlQuery(value) = False And value <> "" Then
                Me.LookUpTable = ""
            End If
        End Set
    End Property
  
    ''' <summary>
    ''' Category numbering differs from the textarea wrapper (Validation is 3 and Control Properties
    ''' is 2), and the numeric prefixes set the order of the groups in the grid.
    ''' </summary>
    <ComponentModel.Category("3. Validation")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(value As Boolean)
            Parent.Required = value
        End Set
    End Property
    <ComponentModel.Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Set Descriptive Message About The Field Data")>
    Public Property HelpBlock As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property

    <ComponentModel.TypeConverter(GetType(GridColumnList))>
    <ComponentModel.Description("Field Width")>
    <ComponentModel.Category("2. Control Properties")>
    Public Property FieldWidth As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(value As String)
            Parent.FieldWidth = value
        End Set
    End Property

    <ComponentModel.Editor(GetType(IconPickerEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Icon To Use For The Control")>
    Public Property Inputicon As String
        Get
            Return Parent.InputIcon
        End Get
        Set(value As String)
            Parent.InputIcon = value
        End Set
    End Property
    <ComponentModel.TypeConverter(GetType(FormControlDefaultValueBind))>
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Initial Value For The Control. You can bind ActiveUser data to the form field")>
    <ComponentModel.DisplayName("Default Selected Value")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Disabled Control")>
    Public Property Disabled As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Field Header Title | Labels")>
    Public Property DisplayLabel As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Placeholder Text For The Control")>
    Public Property Placeholder As String
        Get
            Return Parent.Placeholder
        End Get
        Set(value As String)
            Parent.Placeholder = value
        End Set
    End Property
    ''' <summary>
    ''' MultiSelect, MaxSelect and UseCustomSelect are stored only in this wrapper, not on the
    ''' parent field.
    ''' </summary>
    Private _MultiSelect As Boolean = False
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Allow multi select")>
    Public Property MultiSelect As Boolean
        Get
            Return _MultiSelect
        End Get
        Set(value As Boolean)
            _MultiSelect = value
        End Set
    End Property

    ''' <summary>
    ''' Starts at -1; the setter stores any integer without a range check and does not consult
    ''' MultiSelect.
    ''' </summary>
    Private _MaxSelect As Integer = -1
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Maximum number of item to select.")>
    Public Property MaxSelect As Integer
        Get
            Return _MaxSelect
        End Get
        Set(value As Integer)
            _MaxSelect = value
        End Set
    End Property

    ''' <summary>
    ''' Besides this setter, the search branch of the query rebuild also turns the option on,
    ''' through FormHome.ActActionFormField's select properties.
    ''' </summary>
    Private _UseCustomSelect As Boolean = False
    <ComponentModel.Category("2. Control Properties")>
    <ComponentModel.Description("Use JQuery Selectize Plugin as Select with aditional features such as: List Search, Add New Item to List...")>
    Public Property UseCustomSelect As Boolean
        Get
            Return _UseCustomSelect
        End Get
        Set(value As Boolean)
            _UseCustomSelect = value
        End Set
    End Property
    <ComponentModel.Category("3. Validation")>
    <ComponentModel.Description("Check If a Record with Same Field Value Already Exit in The Database Table Before Adding or Updating")>
    Public Property CheckDuplicate As Boolean
        Get
            Return Parent.CheckDuplicate
        End Get
        Set(value As Boolean)
            Parent.CheckDuplicate = value
        End Set
    End Property

    <ComponentModel.Editor(GetType(EventJSEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(value As String)
            Parent.ClientEvents = value
        End Set
    End Property
End Class
''' <summary>
''' Wraps a file upload. Apart from a few properties forwarded to the parent, its settings (limits,
''' storage folder, naming and image resizing) live in this object's own fields with fixed defaults.
''' </summary>
<Serializable()> _
Public Class FormTagFileProperties
    Private _multiple As Boolean = False
    Private _overwriteifexited As Boolean = False
    Private _maxfilefilesize As String = ""
    ''' <summary>
    ''' The default extension filter is the first entry of FormHome.FileUploadExtensionList, read
    ''' when the object is created; GetValue(0) needs that list to hold at least one element.
    ''' </summary>
    Private _filefilters As String = CStr(FormHome.FileUploadExtensionList.GetValue(0))
    Private Parent As ActionFormField
    Private _DragAndDrop As Boolean = True
    ''' <summary>
    ''' Field initialisers run before the constructor body, so FormHome.AppSettings must already be
    ''' available whenever a wrapper is created.
    ''' </summary>
    Private _DragAndDropMsg As String = FormHome.AppSettings.DragAndDropMsg

    Private _ControlClass As String = "upload-control"
    Private _MaxNumberOfFiles As Integer = 1
    ''' <summary>
    ''' Size limit in megabytes, default 3; being a Single, it also accepts fractions such as 0.5.
    ''' </summary>
    Private _MaxFileSize As Single = 3
    ''' <summary>
    ''' Default folder relative to the application root, with a trailing slash; the setter stores
    ''' any string without normalising it.
    ''' </summary>
    Private _UploadDirectory As String = "uploads/files/"
    Private _FileNameFormat As String = "RandomString"
    Private _ReturnFullPath As Boolean = True
    ''' <summary>
    ''' Has no initialiser, so FileNamePrefix returns Nothing until it is set.
    ''' </summary>
    Private _FileNamePrefix As String
    Private _DeleteFileOnRecordDelete As Boolean = False
    Private _DoNotUseDropZonePlugin As Boolean = False
    Public Sub New(_parent As ActionFormField)
        Parent = _parent
    End Sub
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Field Header Title | Labels")>
    Public Property DisplayLabel As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Disabled Control")>
    Public Property Disabled As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    <ComponentModel.Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Set Descriptive Message About The Field Data")>
    Public Property HelpBlock As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(value As String)
            Parent.HelpBlock = value
        End Set
    End Property

    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) hides this flag from the property grid, so it keeps its True default unless
    ''' set from code, while DragAndDropMsg beside it stays visible.
    ''' </summary>
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.DisplayName("Enable DragAndDrop")>
    <ComponentModel.Description("Enable Drag And Drop")>
    <ComponentModel.Browsable(False)>
    Public Property DragAndDrop As Boolean
        Get
            Return _DragAndDrop
        End Get
        Set(value As Boolean)
            _DragAndDrop = value
        End Set
    End Property

    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.DisplayName("DragAndDropMsg")>
    <ComponentModel.Description("Drag And Drop Message")>
    Public Property DragAndDropMsg As String
        Get
            Return _DragAndDropMsg
        End Get
        Set(value As String)
            _DragAndDropMsg = value
        End Set
    End Property

    <ComponentModel.TypeConverter(GetType(WrapperClassListConverter))>
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("CSS Classes that control the display of the upload control")>
    Public Property ControlClass As String
        Get
            Return _ControlClass
        End Get
        Set(value As String)
            _ControlClass = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by _filefilters, whose starting value comes from the extension list at creation; the
    ''' setter stores the chosen string unchanged.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(FileUploadExtentionList))>
    <ComponentModel.Category("02. Validation")>
    <ComponentModel.Description("Allow files with specified extension")>
    Public Property AllowedFileExtentions As String
        Get
            Return Me._filefilters
        End Get
        Set(value As String)
            Me._filefilters = value
        End Set
    End Property
    <ComponentModel.Category("02. Validation")>
    <ComponentModel.DisplayName("Required")>
    <ComponentModel.Description("At least one file must be uploaded")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(value As Boolean)
            Parent.Required = value
        End Set
    End Property
    <ComponentModel.Category("02. Validation")>
    <ComponentModel.DisplayName("Multiple")>
    <ComponentModel.Description("Allow multiple file upload")>
    Public Property Multiple As Boolean
        Get
            Return _multiple
        End Get
        Set(ByVal value As Boolean)
            Me._multiple = value
        End Set
    End Property
  
    ''' <summary>
    ''' Defaults to one file per record; the integer is stored without a range check.
    ''' </summary>
    <ComponentModel.Category("02. Validation")>
    <ComponentModel.Description("Maximum Number of Files per record. Leave empty for infinite number")>
    Public Property MaxNumberOfFiles As Integer
        Get
            Return Me._MaxNumberOfFiles
        End Get
        Set(ByVal value As Integer)
            Me._MaxNumberOfFiles = value
        End Set
    End Property
    <ComponentModel.Category("02. Validation")>
    <ComponentModel.DisplayName("Max File Size In MB")>
    <ComponentModel.Description("Maximum File size In [MB]")>
    Public Property MaxFileSize As Single
        Get
            Return Me._MaxFileSize
        End Get
        Set(ByVal value As Single)
            Me._MaxFileSize = value
        End Set
    End Property
    ''' <summary>
    ''' Paths chosen from UploadFileDirectoryList are stored as given, with no check that the folder
    ''' exists.
    ''' </summary>
    <ComponentModel.TypeConverter(GetType(UploadFileDirectoryList))>
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Upload Directory Relative Application Root Directory")>
    Public Property UploadDirectory As String
        Get
            Return Me._UploadDirectory
        End Get
        Set(ByVal value As String)
            Me._UploadDirectory = value
        End Set
    End Property
    <ComponentModel.TypeConverter(GetType(UploadFileNameFormatList))>
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("How to save the File with a format Name")>
    Public Property FileNameFormat As String
        Get
            Return Me._FileNameFormat
        End Get
        Set(ByVal value As String)
            Me._FileNameFormat = value
        End Set
    End Property
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Save Full Path or The Relative Path of The Uploaded File")>
    Public Property ReturnFullPath As Boolean
        Get
            Return Me._ReturnFullPath
        End Get
        Set(ByVal value As Boolean)
            Me._ReturnFullPath = value
        End Set
    End Property
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Prefix File Name With a Value")>
    Public Property FileNamePrefix As String
        Get
            Return Me._FileNamePrefix
        End Get
        Set(ByVal value As String)
            Me._FileNamePrefix = value
        End Set
    End Property
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Delete file from server when record is removed file")>
    Public Property DeleteFileOnRecordDelete As Boolean
        Get
            Return Me._DeleteFileOnRecordDelete
        End Get
        Set(ByVal value As Boolean)
            Me._DeleteFileOnRecordDelete = value
        End Set
    End Property
    <ComponentModel.Category("01. Control Properties")>
    <ComponentModel.Description("Upload files along with form data or upload files first before form data")>
    Public Property DoNotUseDropZonePlugin As Boolean
        Get
            Return Me._DoNotUseDropZonePlugin
        End Get
        Set(ByVal value As Boolean)
            Me._DoNotUseDropZonePlugin = value
        End Set
    End Property
    <ComponentModel.Editor(GetType(EventJSEditor), GetType(Drawing.Design.UITypeEditor))>
    <ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(value As String)
            Parent.ClientEvents = value
        End Set
    End Property

    ''' <summary>
    ''' Resize settings are strings, empty by default and stored without parsing; width and height
    ''' are set independently of each other.
    ''' </summary>
    Private _ResizeWidth As String = ""
    <ComponentModel.Category("05. Resize Image")>
    <ComponentModel.Description("Resize image based on the width before uploading")>
    Public Property ResizeWidth As String
        Get
            Return Me._ResizeWidth
        End Get
        Set(ByVal value As String)
            Me._ResizeWidth = value
        End Set
    End Property
    Private _ResizeHeight As String = ""
    <ComponentModel.Category("05. Resize Image")>
    <ComponentModel.Description("Resize image based on the height before uploading. ")>
    Public Property ResizeHeight As String
        Get
            Return Me._ResizeHeight
        End Get
        Set(ByVal value As String)
            Me._ResizeHeight = value
        End Set
    End Property
    ''' <summary>
    ''' Contain is the default method, with the alternatives offered by the ResizeMethodList
    ''' converter.
    ''' </summary>
    Private _ResizeMethod As String = "Contain"
    <ComponentModel.Category("05. Resize Image")>
    <ComponentModel.TypeConverter(GetType(ResizeMethodList))>
    Public Property ResizeMethod As String
        Get
            Return Me._ResizeMethod
        End Get
        Set(ByVal value As String)
            Me._ResizeMethod = value
        End Set
    End Property
    ''' <summary>
    ''' Empty by default; the choices come from the ResizeQualityList converter and are stored as
    ''' text.
    ''' </summary>
    Private _ResizeQuality As String = ""
    <ComponentModel.Category("05. Resize Image")>
    <ComponentModel.TypeConverter(GetType(ResizeQualityList))>
    Public Property ResizeQuality As String
        Get
            Return Me._ResizeQuality
        End Get
        Set(ByVal value As String)
            Me._ResizeQuality = value
        End Set
    End Property
End Class
