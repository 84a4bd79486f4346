' Holds the settings of one button as a serializable object whose properties are edited in a
' property grid, with the grid's categories, descriptions, converters and editors taken from the
' attributes. The constructor gives a default caption and seeds the link from the page currently
' selected on the home form. Changing the link afterwards clears the filter and sort fields chosen
' for it.
Imports System.ComponentModel

<Serializable>
Public Class ButtonComponent
    Sub New()
        Text = "Button"
        ' Any failure reading the selected page is ignored, leaving _link at its empty initializer
        ' value, which runs before this body even though the field is declared below it.
        Try
            ' Writes the backing field directly, so the setter's reset of FilterBy and OrderyBy
            ' does not run here.
            _link = FormHome.PageCombobox.Text.ToLower
        Catch ex As Exception

        End Try
    End Sub
    Private _link As String = ""
    <Category("01. Page Records"), Description("The Link to Open when clicked"), DisplayName("PageLink"), TypeConverter(GetType(AllActionPageList))>
    Public Property LinkPath As String
        Get
            Return _link
        End Get
        Set(ByVal value As String)
            _link = value
            ' Filter and sort fields are picked for a particular linked page, so every assignment
            ' empties both, even one that repeats the current link.
            FilterBy = ""
            OrderyBy = ""
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) hides this and the other record settings from the grid, but they remain
    ''' ordinary properties that code can still set.
    ''' </summary>
    <Category("01. Page Records"), Browsable(False), TypeConverter(GetType(CurrentPageFieldsList)), Description("Filter results by table field")>
    Public Property FilterBy As String = ""

    <Category("01. Page Records"), Browsable(False), Description("Filter results by table field value. You can enter simple text or bind to current page data. eg data.user_id"), TypeConverter(GetType(ActiveDesignPageFieldValueList))>
    Public Property FilterValue As String = ""

    <Category("01. Page Records"), Browsable(False), Description("Filter results by table field value. You can enter simple text or bind to current page data. eg data.user_id"), TypeConverter(GetType(ActiveDesignPageFieldValueList))>
    Public Property RecordID As String = ""

    <Category("01. Page Records"), Browsable(False), TypeConverter(GetType(CurrentPageFieldsList)), Description("The Page Title")>
    Public Property OrderyBy As String = ""

    <Category("01. Page Records"), Browsable(False), TypeConverter(GetType(ActivePageRecordOrderTypeList)), Description("The Page Title")>
    Public Property OrderType As String = "DESC"


    <Category("02. Design"), Description("Button Text")>
    Public Property Text As String = ""

    <Category("02. Design"), Description("Button Icon"), Editor(GetType(IconPickerEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property Icon As String = ""

    <Category("02. Design"), Description("Button Class")>
    Public Property ButtonClass As String = "btn-primary"

    <Category("02. Design"), Description("How to open the button page"), TypeConverter(GetType(OpenPageLinkList))>
    Public Property OpenLinkAs As String = "Navigation"

    <Browsable(False)>
    Public Property IncludeIfAddbutton As Boolean = False

End Class
