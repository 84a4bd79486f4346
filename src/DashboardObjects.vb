Imports System.ComponentModel

''' <summary>
''' A page is the top of a nesting that runs page, then its PageSectionsComponents, then their
''' SectionsColumnsComponents, then the DashboardComponents inside each column.
''' </summary>
<Serializable>
Public Class DashboardPage
    ''' <summary>
    ''' PageSection is not created here, so it is Nothing until a caller assigns a list.
    ''' </summary>
    Public Sub New(pagename As String)
        Me.Name = pagename
        ' Roles start as an empty list, so callers can add to PageUserRoles straight away, unlike
        ' PageSection.
        PageUserRoles = New List(Of String)
    End Sub

    ''' <summary>
    ''' Browsable(False) keeps this list out of a PropertyGrid, so it is not edited from the grid.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    Public Property PageSection As List(Of PageSectionsComponents)

    Public Property Name As String = ""

    Public Property PageUserRoles As List(Of String)

    ''' <summary>
    ''' A new page links to "home", the same value ProjectObjects starts with as its default page.
    ''' </summary>
    Public Property LinkedPage As String = "home"
End Class

''' <summary>
''' A section holds the columns of one row plus the class strings for its section, container and
''' row.
''' </summary>
<Serializable>
Public Class PageSectionsComponents

    <ComponentModel.Browsable(False)>
    Public Property Components As New List(Of SectionsColumnsComponents)

    Public Property SectionHeaderTitle As String = ""

    <Description("Set Section Classes. You can set multiple classes. Bootrap 4 utilities")>
    <ComponentModel.TypeConverter(GetType(UtilitiesClassList))>
    Public Property SectionClass As String = ""

    ''' <summary>
    ''' The type converters on these String properties feed choices to the property grid, while the
    ''' stored value stays a plain string.
    ''' </summary>
    <TypeConverter(GetType(PageContainerLayoutListConverter))>
    <Description("Bootstrap Container Layout Style eg Full Width or Center Page")>
    Public Property ContainerClass As String = "container"

    <Description("The distant between columns")>
    <ComponentModel.Browsable(False)>
    Public Property ColumnsGutterWidth As String = ""

    <ComponentModel.Browsable(False)>
    Public Property CompType As String = ""

    <ComponentModel.TypeConverter(GetType(SectionRowClassList))>
    <Description("Additional classes to row class")>
    Public Property RowClass As String = ""


    <ComponentModel.Browsable(False)>
    Public Property ID As String = ""

    ''' <summary>
    ''' This always replaces the "container" initializer, so the app setting decides the default
    ''' container class.
    ''' </summary>
    Sub New()
        ' Reading FormHome.AppSettings here means that object must exist before any section is
        ' created with New.
        ContainerClass = FormHome.AppSettings.PageSectionContainerClass
    End Sub
End Class


''' <summary>
''' One column of a section: its width class, form options and the dashboard components placed in
''' it.
''' </summary>
<Serializable>
Public Class SectionsColumnsComponents


    ''' <summary>
    ''' DisplayName makes the grid show ColumnWidthClass while code keeps using ColumnWidth.
    ''' </summary>
    <TypeConverter(GetType(GridColumnList)), ComponentModel.DisplayName("ColumnWidthClass")>
    Public Property ColumnWidth As String = ""


    <Description("Reset Column width responsive when place in a modal or popover container")>
    Public Property ResetGrids As Boolean = True

    <ComponentModel.Browsable(False), ComponentModel.DisplayName("Has Form"), Description("Place fields components in a form for group filters on the page records")>
    Public Property HasForm As Boolean = False

    <ComponentModel.Browsable(False), ComponentModel.DisplayName("Form Submit Button Text"), Description("Text for the form submit button")>
    Public Property FormSubmitButton As String = "Filter"

    <ComponentModel.Browsable(False)>
    Public Property Components As New List(Of DashboardComponents)

    <ComponentModel.Browsable(False)>
    Public Property ID As String = ""
End Class

''' <summary>
''' Pairs an arbitrary component object with a type string, plus an optional tag and page path.
''' </summary>
<Serializable>
Public Class DashboardComponents
    ''' <summary>
    ''' Component is untyped, and CompType is the only thing on this object that says what it holds.
    ''' </summary>
    Sub New(comp As Object, type As String)
        Me.Component = comp
        Me.CompType = type
    End Sub

    Public Property ActPagePath As String = ""
    Public Property Component As Object
    ''' <summary>
    ''' CompType has no initializer, but the only constructor always assigns it, so it holds
    ''' whatever the caller passed, Nothing included.
    ''' </summary>
    Public Property CompType As String
    Public Property CompTag As String = ""
End Class

<Serializable>
Public Class RecordCountComponent

    ''' <summary>
    ''' Table orders gives the text SELECT COUNT(*) AS num FROM orders, which goes to SqlQuery with
    ''' an empty second argument; Sql keeps that object's ToString result.
    ''' </summary>
    Sub New(tablename As String, ftitle As String)
        ' The count is returned under the column alias num.
        Me.Sql = New SqlQuery("SELECT COUNT(*) AS num FROM " & tablename, "").ToString
        ' Assigning through the Title property also derives Name, so the two stay in step from
        ' construction.
        Me.Title = ftitle
        ' The link keeps literal double quotes, so table orders gives "orders/" with the quotes
        ' included.
        _link = """" & tablename & "/"""
    End Sub

    ''' <summary>
    ''' Title and Name share these fields: the Title setter writes both _title and _name, while the
    ''' Name setter writes only _name.
    ''' </summary>
    Private _title As String = ""
    Private _name As String = ""
    Private _link As String = ""
    Private _style As String = ""
    ''' <summary>
    ''' XCData.Value gives back the wrapped text unchanged, so the default icon is exactly this
    ''' literal string.
    ''' </summary>
    Private _icon As String = New System.Xml.Linq.XCData("vradicon[extension]vradicon").Value

    <Category("01. Component")>
    Public Property Title As String
        Get
            Return Me._title
        End Get
        Set(value As String)
            Me._title = value
            ' Order matters: setting Title after Name replaces any custom Name. If SanitizeString
            ' returned Sales, Name would become getcount_sales.
            Dim s = FormHome.SanitizeString(value)
            ' Name is "getcount_" followed by the sanitized title, lowercased.
            _name = "getcount_" & s
            _name = _name.ToLower
        End Set
    End Property

    <Category("01. Component"), Editor(GetType(SqlEditor), GetType(Drawing.Design.UITypeEditor)), Description("The sql statement for fetching the record count or progress data")>
    Public Property Sql As String

    ''' <summary>
    ''' ValuePrefix, ValueSuffix and Description have no initializer, so they are Nothing until set.
    ''' </summary>
    <Category("01. Component"), Description("Aditional characters in front of the record value example (%, #, $)")>
    Public Property ValuePrefix As String

    <Category("01. Component"), Description("Aditional characters at the end of the record value example (%, #, $)")>
    Public Property ValueSuffix As String

    <Category("01. Component"), TypeConverter(GetType(PageEnterAnimationListConverter)), Description("How the component will be animated when rendered")>
    Public Property AnimateClass As String = "zoomIn"

    <Category("01. Progress"), Description("How the progress bar will be display e.g ()")>
    Public Property ProgressBar As Boolean = False

    <Category("01. Progress"), Description("Set the max value so the progress bar will display relative to the record value")>
    Public Property ProgressMaxValue As Double = 100

    <Category("01. Progress"), TypeConverter(GetType(BGStyleList))>
    Public Property ProgressBarClass As String = "bg-light text-dark"

    <Category("01. Component"), TypeConverter(GetType(RecordcountDisplayStyleList)), Description("Visual display style of the component")>
    Public Property DisplayStyleClass As String = "card bg-light text-dark"

    <Category("01. Component")>
    Public Property Link As String
        Get
            Return _link
        End Get
        Set(value As String)
            ' The setter stores the value as given, so a replaced link does not get the quotes the
            ' constructor added.
            _link = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid because it is normally derived from Title.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            ' Writing Name directly leaves Title untouched, and the next Title assignment
            ' overwrites it.
            _name = value
        End Set
    End Property

    <Category("01. Component"), Description("Select icon for the component"),
    Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Icon As String
        Get
            Return _icon
        End Get
        Set(value As String)
            ' The icon string is stored as given; the XCData default only holds until this runs.
            _icon = value
        End Set
    End Property

    <Category("01. Component"), DisplayName("Short Description")>
    Public Property Description As String
End Class

''' <summary>
''' Holds one block of custom code, edited through CustomHtmlEditor in the grid.
''' </summary>
<Serializable()>
Public Class CustomHtmlComponent
    Sub New()
        ' Each new component starts from the shared template in FormHome.CodeViews.
        Me.CustomCode = CStr(FormHome.CodeViews("customcomponentviewcode"))
    End Sub
    ''' <summary>
    ''' The empty initializer runs first and is then replaced by the template in the constructor.
    ''' </summary>
    Private _code As String = ""

    <Editor(GetType(CustomHtmlEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property CustomCode As String
        Get
            Return _code
        End Get
        Set(value As String)
            _code = value
        End Set
    End Property
End Class

''' <summary>
''' A heading element: its text, tag, class and a hidden name.
''' </summary>
<Serializable()>
Public Class HeaderElementComponent
    Sub New(Optional name As String = "")
        Me.Name = name
    End Sub

    <Editor(GetType(CustomHtmlEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property Text As String = ""

    <TypeConverter(GetType(HeaderElementListConverter)), ComponentModel.Description("Add custom header element as title, from h1-h6")>
    Public Property Tag As String = "h4"

    <ComponentModel.Browsable(False)>
    Public Property Name As String = ""

    Public Property CssClass As String = ""
End Class
