' Four serializable classes hold the settings of filter components: a numeric range, a
' multi-choice list, a single-choice list and a drop-down menu. The System.ComponentModel
' attributes control how a property grid groups, describes, hides and edits each setting, through
' custom editors and converters. On every class, setting FieldName rewrites FilterTag, and on the
' first three it also rewrites Label, so custom titles must be set after FieldName or they are
' lost. The range class keeps DoubleRange and DefaultSelected in step, holding the default as
' "low,high" in double mode and as a single number otherwise. Each WrapperClass default is read
' from FormHome.FilterComponentWrapperClass when an instance is created.
Imports System.ComponentModel

''' <summary>
''' Settings for a numeric range filter, in either single-value or double-range mode. DoubleRange
''' and DefaultSelected each check the other to keep the default value in the right form for the
''' mode.
''' </summary>
<Serializable()> Public Class RangeFieldComponent
    Private _vheight As Integer = 6
    ''' <summary>
    ''' The default is a "low,high" pair because DoubleRange starts as True.
    ''' </summary>
    Private _defsel As String = "0,10"
    Private _field As String = ""
    Private _doubler As Boolean = True
    Private vmode As Boolean = False
    Private _SingleFilter As Boolean = False
    Private _SingleRangeComparator As String = "<="
    Private _MinValue As Single = 0
    Private _MaxValue As Single = 100
    Private _LabelPrefix As String = ""
    Private _LabelSufffix As String = ""
    Private _ValueStep As String = "10"
    Private _MaxInterval As String = ""
    Private _MinInterval As String = ""
    Private _Label As String = ""
    Private _ShowLabel As Boolean = True
    Private _FilterTag As String = ""
    ''' <summary>
    ''' The initializer runs once per instance, so later changes to
    ''' FormHome.FilterComponentWrapperClass do not reach instances that already exist.
    ''' </summary>
    Private _WrapperClass As String = FormHome.FilterComponentWrapperClass

    <Description("Bind the control to a database table field")>
    <TypeConverter(GetType(ActiveDesignPageFieldsList))>
    <Category("01. Data Bind")>
    Public Property FieldName() As String
        Get
            Return _field
        End Get
        Set(ByVal value As String)
            ' FilterTag and Label are overwritten before the field is stored. Any "." left in the
            ' MakeTextReadable result becomes a space, so a dotted table.field name reads as
            ' separate words, and Label gets the prefix "Filter by ".
            FilterTag = MakeTextReadable(value).Replace(".", " ")
            Label = "Filter by " & MakeTextReadable(value).Replace(".", " ")
            _field = value
        End Set
    End Property
    ''' <summary>
    ''' Browsable(False) hides this from the grid, but the value is still kept and serialized with
    ''' the object.
    ''' </summary>
    <Description("Filter record based on the component current value only")>
    <Category("01. Data Bind")>
    <Browsable(False)>
    Public Property SingleFilter() As Boolean
        Get
            Return _SingleFilter
        End Get
        Set(ByVal value As Boolean)
            _SingleFilter = value
        End Set
    End Property

    <Description("Set the control to have double range input.")>
    <Category("01. Data Bind")>
    Public Property DoubleRange() As Boolean
        Get
            Return _doubler
        End Get
        Set(ByVal value As Boolean)
            ' The flag is stored before the checks below, so the DefaultSelected setter in the
            ' Else branch sees the new mode. If this line came later, "0" would be treated as a
            ' double-mode value and turned into "0,10".
            _doubler = value
            If value = True Then
                If DefaultSelected <> "" Then
                    ' Turning double mode on writes _defsel directly, bypassing the
                    ' DefaultSelected setter. For example, "5" becomes "5,10". A value that
                    ' already contains a comma is kept, and so is a non-numeric value without a
                    ' comma.
                    If Not DefaultSelected.Contains(",") And IsNumeric(DefaultSelected) Then
                        _defsel = DefaultSelected & ",10"
                    End If
                Else
                    ' An empty default is reset to the standard pair "0,10".
                    _defsel = "0,10"
                End If
            Else
                ' Switching to single mode always discards the old default. Because _doubler is
                ' already False, the setter checks "0" as a number and stores it.
                DefaultSelected = "0"
            End If
        End Set
    End Property
    ''' <summary>
    ''' The comparator is stored as typed, with no check against the listed operators.
    ''' </summary>
    <Description("Comparator which is used to match the date. e.g =, <=, >=, !=. Please note this is only applicable to Single RangeMode")>
    <Category("01. Data Bind")>
    Public Property SingleRangeComparator() As String
        Get
            Return _SingleRangeComparator
        End Get
        Set(ByVal value As String)
            _SingleRangeComparator = value
        End Set
    End Property
    ''' <summary>
    ''' MinValue and MaxValue are stored separately and never compared, so nothing here enforces
    ''' MinValue &lt;= MaxValue.
    ''' </summary>
    <Description("Minimum value of the range")>
    <Category("01. Data Bind")>
    Public Property MinValue() As Single
        Get
            Return _MinValue
        End Get
        Set(ByVal value As Single)
            _MinValue = value
        End Set
    End Property
    <Description("Maximum value of the range")>
    <Category("01. Data Bind")>
    Public Property MaxValue() As Single
        Get
            Return _MaxValue
        End Get
        Set(ByVal value As Single)
            _MaxValue = value
        End Set
    End Property
    <Description("String character added before the the range value E.g $,@,+ ...")>
    <Category("01. Data Bind")>
    Public Property LabelPrefix() As String
        Get
            Return _LabelPrefix
        End Get
        Set(ByVal value As String)
            _LabelPrefix = value
        End Set
    End Property
    <Description("String character added before the the range value E.g %")>
    <Category("01. Data Bind")>
    Public Property LabelSufffix() As String
        Get
            Return _LabelSufffix
        End Get
        Set(ByVal value As String)
            _LabelSufffix = value
        End Set
    End Property
    ''' <summary>
    ''' ValueStep and both interval settings are kept as strings and are not parsed or range-checked
    ''' in this class.
    ''' </summary>
    <Description("Range indicator interval")>
    <Category("01. Data Bind")>
    Public Property ValueStep() As String
        Get
            Return _ValueStep
        End Get
        Set(ByVal value As String)
            _ValueStep = value
        End Set
    End Property
    ''' <summary>
    ''' An empty string is the default, meaning no maximum interval has been given.
    ''' </summary>
    <Description("Maximum interval size between the selected value. Only for double range")>
    <Category("01. Data Bind")>
    Public Property MaxInterval() As String
        Get
            Return _MaxInterval
        End Get
        Set(ByVal value As String)
            _MaxInterval = value
        End Set
    End Property
    <Description("Minimum interval size between the selected value. Only for double range")>
    <Category("01. Data Bind")>
    Public Property MinInterval() As String
        Get
            Return _MinInterval
        End Get
        Set(ByVal value As String)
            _MinInterval = value
        End Set
    End Property
    <Description("Default range value")>
    <Category("01. Data Bind")>
    Public Property DefaultSelected() As String
        Get
            Return _defsel
        End Get
        Set(ByVal value As String)
            ' In double mode, a non-empty value without a comma gets ",10" appended, so "25"
            ' becomes "25,10". A value with a comma is stored unchanged and is not checked as
            ' numeric, and an empty value is stored as empty.
            If DoubleRange = True Then
                If value <> "" Then
                    If value.Contains(",") Then
                        _defsel = value
                    Else
                        _defsel = value & ",10"
                    End If
                Else
                    _defsel = value
                End If
            Else
                ' In single mode, only values that IsNumeric accepts are stored, for example
                ' "3.5".
                If IsNumeric(value) Then
                    _defsel = value
                Else
                    ' A rejected value shows a modal message box and leaves the previous default
                    ' in place.
                    MsgBox("Value must be a number")
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' The grid shows this as "Header Title", edited with CustomCodeEditor. The FieldName setter
    ''' replaces it.
    ''' </summary>
    <Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Control title")>
    <DisplayName("Header Title")>
    <Category("02. Component Design")>
    Public Property Label() As String
        Get
            Return _Label
        End Get
        Set(ByVal value As String)
            _Label = value
        End Set
    End Property
    <Description("Show label on each marker of the range")>
    <Category("02. Component Design")>
    Public Property ShowLabel() As Boolean
        Get
            Return _ShowLabel
        End Get
        Set(ByVal value As Boolean)
            _ShowLabel = value
        End Set
    End Property

    ''' <summary>
    ''' This title is also replaced whenever FieldName is set.
    ''' </summary>
    <Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Title to display for the current filter result")>
    <Category("02. Component Design")>
    Public Property FilterTag() As String
        Get
            Return _FilterTag
        End Get
        Set(ByVal value As String)
            _FilterTag = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as free text; the default comes from FormHome when the instance is created.
    ''' </summary>
    <Description("Class for the component parent")>
    <Category("02. Component Design")>
    Public Property WrapperClass() As String
        Get
            Return _WrapperClass
        End Get
        Set(ByVal value As String)
            _WrapperClass = value
        End Set
    End Property
End Class
''' <summary>
''' Settings for a multi-choice list filter whose items come from Datasource. Its FieldName setter
''' fills FilterTag and Label the same way as the range component.
''' </summary>
<Serializable()> Public Class MultiChoiceListComponent
    Private _field As String = ""
    Private _SingleFilter As Boolean = False
    Private _Datasource As String = ""
    Private _Label As String = ""
    Private _FilterTag As String = ""
    Private _TableName As String = ""
    ''' <summary>
    ''' "Custom Inline" is the starting style. The grid offers choices from
    ''' CheckboxDisplayStyleList.
    ''' </summary>
    Private _CheckboxClass As String = "Custom Inline"
    Private _WrapperClass As String = FormHome.FilterComponentWrapperClass


    ''' <summary>
    ''' This assigns through the property to the same empty string the field initializer already
    ''' gives, so a new instance starts with no data source.
    ''' </summary>
    Public Sub New()
        Datasource = ""
    End Sub

    <Description("Bind the control to a database table field")>
    <TypeConverter(GetType(ActiveDesignPageFieldsList))>
    <Category("01. Data Bind")>
    Public Property FieldName() As String
        Get
            Return _field
        End Get
        Set(ByVal value As String)
            ' FilterTag and Label are recomputed from the new field name, discarding any earlier
            ' custom text.
            FilterTag = MakeTextReadable(value).Replace(".", " ")
            Label = "Filter by " & MakeTextReadable(value).Replace(".", " ")
            _field = value
        End Set
    End Property

    <Description("Filter record based on the component current value only")>
    <Category("01. Data Bind")>
    <Browsable(False)>
    Public Property SingleFilter() As Boolean
        Get
            Return _SingleFilter
        End Get
        Set(ByVal value As Boolean)
            _SingleFilter = value
        End Set
    End Property
    ''' <summary>
    ''' SqlDataSourceEditor edits the data source, which is stored here as a plain string.
    ''' </summary>
    <Editor(GetType(SqlDataSourceEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Set Datasource For The Control")>
    <Category("01. Data Bind")>
    Public Property Datasource() As String
        Get
            Return _Datasource
        End Get
        Set(ByVal value As String)
            _Datasource = value
        End Set
    End Property


    <Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Control title")>
    <Category("02. Component Design")>
    Public Property Label() As String
        Get
            Return _Label
        End Get
        Set(ByVal value As String)
            _Label = value
        End Set
    End Property

    ''' <summary>
    ''' With no Category or Description, the property grid lists this under its default category
    ''' with no help text.
    ''' </summary>
    <Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property FilterTag() As String
        Get
            Return _FilterTag
        End Get
        Set(ByVal value As String)
            _FilterTag = value
        End Set
    End Property


    ''' <summary>
    ''' Hidden from the grid. Nothing in this class assigns TableName, so it keeps whatever an
    ''' outside caller sets.
    ''' </summary>
    <Browsable(False)>
    Public Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal value As String)
            _TableName = value
        End Set
    End Property

    ''' <summary>
    ''' The style list comes from CheckboxDisplayStyleList.
    ''' </summary>
    <Description("Checkbox class to use if DisplayAsButtonGroup is False")>
    <Category("02. Component Design")>
    <TypeConverter(GetType(CheckboxDisplayStyleList))>
    Public Property CheckboxClass() As String
        Get
            Return _CheckboxClass
        End Get
        Set(ByVal value As String)
            _CheckboxClass = value
        End Set
    End Property


    <Description("Class for the component parent")>
    <Category("02. Component Design")>
    Public Property WrapperClass() As String
        Get
            Return _WrapperClass
        End Get
        Set(ByVal value As String)
            _WrapperClass = value
        End Set
    End Property
End Class
''' <summary>
''' Settings for a single-choice list filter. It is laid out like the multi-choice component, but
''' its style choices come from RadiobuttonDisplayStyleList, and its Label uses the plain text
''' editor.
''' </summary>
<Serializable()> Public Class SingleChoiceListComponent
    Private _field As String = ""
    Private _SingleFilter As Boolean = False
    Private _Datasource As String = ""
    Private _Label As String = ""
    Private _FilterTag As String = ""
    Private _TableName As String = ""
    Private _CheckboxClass As String = "Custom Inline"
    Private _WrapperClass As String = FormHome.FilterComponentWrapperClass


    ''' <summary>
    ''' As in the other list components, the data source starts empty.
    ''' </summary>
    Public Sub New()
        Datasource = ""
    End Sub

    <Description("Bind the control to a database table field")>
    <TypeConverter(GetType(ActiveDesignPageFieldsList))>
    <Category("01. Data Bind")>
    Public Property FieldName() As String
        Get
            Return _field
        End Get
        Set(ByVal value As String)
            ' Same derivation as the other components: the readable field name with dots turned
            ' into spaces becomes FilterTag, and "Filter by " plus that text becomes Label.
            FilterTag = MakeTextReadable(value).Replace(".", " ")
            Label = "Filter by " & MakeTextReadable(value).Replace(".", " ")
            _field = value
        End Set
    End Property
    <Description("Filter record based on the component current value only")>
    <Category("01. Data Bind")>
    <Browsable(False)>
    Public Property SingleFilter() As Boolean
        Get
            Return _SingleFilter
        End Get
        Set(ByVal value As Boolean)
            _SingleFilter = value
        End Set
    End Property
    <Editor(GetType(SqlDataSourceEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Set Datasource For The Control")>
    <Category("01. Data Bind")>
    Public Property Datasource() As String
        Get
            Return _Datasource
        End Get
        Set(ByVal value As String)
            _Datasource = value
        End Set
    End Property


    ''' <summary>
    ''' There is no custom editor attribute here, so Label is edited as plain text, unlike the other
    ''' two components.
    ''' </summary>
    <Description("Control title")>
    <Category("02. Component Design")>
    Public Property Label() As String
        Get
            Return _Label
        End Get
        Set(ByVal value As String)
            _Label = value
        End Set
    End Property
    <Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Title to display for the current filter result")>
    <Category("02. Component Design")>
    Public Property FilterTag() As String
        Get
            Return _FilterTag
        End Get
        Set(ByVal value As String)
            _FilterTag = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps TableName out of the grid even though it has a field-list converter.
    ''' </summary>
    <Description("Bind the control to a database table field")>
    <TypeConverter(GetType(ActiveDesignPageFieldsList))>
    <Category("01. Data Bind")>
    <Browsable(False)>
    Public Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal value As String)
            _TableName = value
        End Set
    End Property

    ''' <summary>
    ''' The default is the same "Custom Inline" as the multi-choice list, but the choices come from
    ''' RadiobuttonDisplayStyleList.
    ''' </summary>
    <Description("Checkbox class to use if DisplayAsButtonGroup is False")>
    <Category("02. Component Design")>
    <TypeConverter(GetType(RadiobuttonDisplayStyleList))>
    Public Property CheckboxClass() As String
        Get
            Return _CheckboxClass
        End Get
        Set(ByVal value As String)
            _CheckboxClass = value
        End Set
    End Property


    ''' <summary>
    ''' Free-text wrapper class, starting with the FormHome default.
    ''' </summary>
    <Description("Class for the component parent")>
    <Category("02. Component Design")>
    Public Property WrapperClass() As String
        Get
            Return _WrapperClass
        End Get
        Set(ByVal value As String)
            _WrapperClass = value
        End Set
    End Property
End Class
''' <summary>
''' Settings for a drop-down menu filter. It has a Comparator, button text, icons and CSS classes in
''' place of a Label, so setting FieldName only derives FilterTag.
''' </summary>
<Serializable()> Public Class DropDownMenuListComponent
    Private _field As String = ""
    Private _Datasource As String = ""
    Private _SingleFilter As Boolean = False
    ''' <summary>
    ''' Equality is the default comparator.
    ''' </summary>
    Private _Comparator As String = "="
    Private _FilterTag As String = ""
    Private _ResetItemValue As String = ""
    Private _ButtonText As String = "Drop Down"
    Private _ButtonIcon As String = ""
    Private _MenuIcon As String = ""
    ''' <summary>
    ''' The default button style is the class string "btn btn-primary", which can be changed through
    ''' ButtonClasses.
    ''' </summary>
    Private _ButtonClasses As String = "btn btn-primary"
    Private _TableName As String = ""
    Private _WrapperClass As String = FormHome.FilterComponentWrapperClass

    Public Sub New()
        Datasource = ""
    End Sub


    <Description("Bind the control to a database table field")>
    <TypeConverter(GetType(ActiveDesignPageFieldsList))>
    <Category("01. Data Bind")>
    Public Property FieldName() As String
        Get
            Return _field
        End Get
        Set(ByVal value As String)
            ' Only FilterTag is derived here, because this component has no Label property.
            FilterTag = MakeTextReadable(value).Replace(".", " ")
            _field = value
        End Set
    End Property

    <Editor(GetType(SqlDataSourceEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Set Datasource For The Control")>
    <DisplayName("Menu Data Source")>
    <Category("01. Data Bind")>
    Public Property Datasource() As String
        Get
            Return _Datasource
        End Get
        Set(ByVal value As String)
            _Datasource = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the list and range components, SingleFilter is visible in the grid here.
    ''' </summary>
    <Description("Filter record based on the component current value only")>
    <Category("01. Data Bind")>
    Public Property SingleFilter() As Boolean
        Get
            Return _SingleFilter
        End Get
        Set(ByVal value As Boolean)
            _SingleFilter = value
        End Set
    End Property
    ''' <summary>
    ''' The comparator is stored as given and not checked against the listed operators.
    ''' </summary>
    <Description("Comparator which is used to match the date. e.g =, <=, >=, !=")>
    <Category("01. Data Bind")>
    Public Property Comparator() As String
        Get
            Return _Comparator
        End Get
        Set(ByVal value As String)
            _Comparator = value
        End Set
    End Property
    <Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Title to display for the current filter result")>
    <Category("01. Data Bind")>
    Public Property FilterTag() As String
        Get
            Return _FilterTag
        End Get
        Set(ByVal value As String)
            _FilterTag = value
        End Set
    End Property
    ''' <summary>
    ''' The grid shows this as "Reset Item Text". It starts empty.
    ''' </summary>
    <DisplayName("Reset Item Text")>
    <Category("02. Component Design")>
    Public Property ResetItemValue() As String
        Get
            Return _ResetItemValue
        End Get
        Set(ByVal value As String)
            _ResetItemValue = value
        End Set
    End Property
    ''' <summary>
    ''' The default caption "Drop Down" is not changed by the FieldName setter.
    ''' </summary>
    <Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Button Text")>
    <DisplayName("Button Text")>
    <Category("02. Component Design")>
    Public Property ButtonText() As String
        Get
            Return _ButtonText
        End Get
        Set(ByVal value As String)
            _ButtonText = value
        End Set
    End Property

    ''' <summary>
    ''' IconPickerEditor chooses the icon, which is stored as a string.
    ''' </summary>
    <Editor(GetType(IconPickerEditor), GetType(Drawing.Design.UITypeEditor))>
    <Description("Button Icon")>
    <Category("02. Component Design")>
    Public Property ButtonIcon() As String
        Get
            Return _ButtonIcon
        End Get
        Set(ByVal value As String)
            _ButtonIcon = value
        End Set
    End Property
    ''' <summary>
    ''' MenuIcon uses the same icon picker but has no Category, so the grid puts it in its default
    ''' group.
    ''' </summary>
    <Editor(GetType(IconPickerEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property MenuIcon() As String
        Get
            Return _MenuIcon
        End Get
        Set(ByVal value As String)
            _MenuIcon = value
        End Set
    End Property
    ''' <summary>
    ''' The grid offers choices from CssVisualClassList, but the value is kept as a single class
    ''' string.
    ''' </summary>
    <TypeConverter(GetType(CssVisualClassList))>
    <Description("Drop Down Button Style")>
    <Category("02. Component Design")>
    Public Property ButtonClasses() As String
        Get
            Return _ButtonClasses
        End Get
        Set(ByVal value As String)
            _ButtonClasses = value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the grid, like TableName in the list components.
    ''' </summary>
    <Browsable(False)>
    Public Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal value As String)
            _TableName = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other components, which take free text, this WrapperClass gets its grid choices
    ''' from WrapperClassListConverter.
    ''' </summary>
    <TypeConverter(GetType(WrapperClassListConverter))>
    <Description("Checkbox class to use if DisplayAsButtonGroup is False")>
    <Category("02. Component Design")>
    Public Property WrapperClass() As String
        Get
            Return _WrapperClass
        End Get
        Set(ByVal value As String)
            _WrapperClass = value
        End Set
    End Property
End Class
