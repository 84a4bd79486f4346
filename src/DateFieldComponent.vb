' Holds the settings of a date filter control as a serializable object edited in a property grid.
' Binding it to a field fills its label and filter tag from that field's name. The other
' properties set the selection mode, the comparison and how the value is displayed.
Imports System.ComponentModel


<Serializable>
Public Class DateFieldComponent

    Private _field As String = ""

    <Category("01. Data Bind"), Description("Bind the control to a field"), TypeConverter(GetType(ActiveDesignPageFieldsList))>
    Public Property FieldName() As String
        Get
            Return _field
        End Get
        Set(ByVal value As String)
            ' Both derived texts run the field name through AppFunc.MakeTextReadable and then turn
            ' dots into spaces, so a dotted name becomes space separated. Any label or tag typed
            ' earlier is overwritten on every assignment, so set FieldName before editing those
            ' two.
            FilterTag = AppFunc.MakeTextReadable(value).Replace(".", " ")
            Label = "Filter by " & AppFunc.MakeTextReadable(value).Replace(".", " ")
            _field = value

        End Set
    End Property

    <Category("01. Data Bind"), Browsable(False), Description("Filter record based on the component current value only")>
    Public Property SingleFilter() As Boolean = False

    <Category("01. Data Bind"), Description("Date selection mode"), TypeConverter(GetType(DateModeList))>
    Public Property DateMode As String = "Single"

    <Category("01. Data Bind"), Description("Comparator which is used to match the date. e.g =, <=, >=, !=. Please note this is only applicable to Single DateMode")>
    Public Property Comparator As String = "="

    <Category("01. Data Bind"), Description("Date format to display time control select time format"), TypeConverter(GetType(DateFormatList)), DisplayName("Selection Type")>
    Public Property DateFormat As String = "DateOnly"


    <Category("02. Component Design"), Description("Placeholder")>
    Public Property Placeholder As String = ""

    <Category("02. Component Design"), Description("Control title"), Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property Label As String = ""

    <Category("02. Component Design"), Description("Show Full Callender")>
    Public Property InlineDisplay As Boolean = False

    <Category("02. Component Design"), Description("Title to display for the current search result"), Editor(GetType(CustomCodeEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property FilterTag As String = ""

    ''' <summary>
    ''' Stored as free text with no converter, unlike DateMode and DateFormat, which are picked from
    ''' lists.
    ''' </summary>
    <Category("02. Component Design"), Description("PHP Datetime format used to format the display value")>
    Public Property FilterTagDateForm As String = "jS F, Y"

    ''' <summary>
    ''' The default is read from FormHome.FilterComponentWrapperClass once, when the object is
    ''' created, so later changes to that setting do not reach existing components.
    ''' </summary>
    <Category("02. Component Design"), Description("Wrapper class for the control")>
    Public Property WrapperClass As String = FormHome.FilterComponentWrapperClass

End Class
