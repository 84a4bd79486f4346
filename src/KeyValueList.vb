' Holds the design-time settings for a page component embedded in another page, edited through a
' property grid as the attributes show. PageComponent parses a "table/page" link and finds the
' matching ActionPage among the home form's active tables. When the link is not empty, it then
' builds one settings object each for list, view, edit and add modes, passing itself to each.
' Those four objects read the ActionPage through their parent and route WrapperClass to it, so
' every mode edits one shared wrapper class value. FieldValueBind, RecordFooterExpression and
' LabelValue are small serializable value holders.
Imports System.ComponentModel
Imports System.Drawing.Design

<Serializable>
Public Class ListPageComponent
    ''' <summary>
    ''' Back-reference to the owning component, used for ActPage, TableName and the shared
    ''' WrapperClass.
    ''' </summary>
    Private Parent As PageComponent
    Private _subpage As String = ""
    ''' <summary>
    ''' Needs parent.ActPage to be set already, because PageLimit and Pagination are seeded from the
    ''' page's list settings. PageComponent assigns ActPage before it creates this object.
    ''' </summary>
    Public Sub New(parent As PageComponent)
        Me.Parent = parent
        ' RecordLimit is stored as text, so the "10" default below only lasts until this line
        ' overwrites it.
        PageLimit = CStr(parent.ActPage.ListPageProperty.RecordLimit)
        Pagination = parent.ActPage.ListPageProperty.Pagination

    End Sub
    Private _CustomHtml As String = ""
    Private _Customview As String = "Default"


    <TypeConverter(GetType(ActivePageFieldsList))>
    <Category("01. Page Records"), Description("Filter results by table field")>
    Public Property FilterBy As String = ""

    <TypeConverter(GetType(ActiveDesignPageFieldValueList))>
    <Category("01. Page Records"), Description("Filter results by table field value. You can enter simple text or bind to current page data.")>
    Public Property FilterValue As String = ""


    <TypeConverter(GetType(ActivePageFieldsList))>
    <Category("01. Page Records"), Description("The Page Title")>
    Public Property OrderyBy As String = ""

    <TypeConverter(GetType(ActivePageRecordOrderTypeList))>
    <Category("01. Page Records"), Description("The Page Title")>
    Public Property OrderType As String = "DESC"

    <Category("01. Page Records"), Description("Maximum number of record to loads")>
    Public Property PageLimit As String = CStr(10)

    <TypeConverter(GetType(WrapperClassListConverter))>
    <Category("02. Page Design"), Description("The Css Class use to wrap the page." & vbCrLf & "You can combine multiple classes example card bg-primary text-white")>
    Public Property WrapperClass As String
        Get
            ' No local storage: reads and writes go to the parent's field, so a change made here
            ' also shows in the view, edit and add components.
            Return Parent.WrapperClass
        End Get
        Set(value As String)
            Parent.WrapperClass = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False here but to True in the edit and add components.
    ''' </summary>
    Public Property ResetGrids As Boolean = False


    <Category("02. Page Design"), Description("The Page Title")>
    Public Property ShowHeader As Boolean = True

    <Category("02. Page Design"), Description("The Page Title")>
    Public Property ShowFooter As Boolean = True

    <Category("02. Page Design"), Description("Include Pagination")>
    Public Property Pagination As Boolean = False
End Class


<Serializable>
Public Class ViewPageComponent

    Private Parent As PageComponent
    Public Sub New(parent As PageComponent)
        Me.Parent = parent
    End Sub


    Private _CustomHtml As String = ""
    Private _Customview As String = "Default"
    Private RecID As String = ""

    ''' <summary>
    ''' The getter derives a value lazily whenever the stored ID is empty, and keeps the result so
    ''' later reads return it directly.
    ''' </summary>
    <TypeConverter(GetType(ActiveDesignPageFieldValueList))>
    <Category("01. Page Records"), Description("Page Record ID to display You can enter simple text or bind to current page data.")>
    Public Property RecordID As String
        Get
            If RecID = "" Then
                ' The type check ignores case, so "Edit" and "VIEW" both get the "$page_id"
                ' default.
                If Me.Parent.ActPage.Type.ToLower() = "edit" Or Me.Parent.ActPage.Type.ToLower() = "view" Then
                    RecID = "$page_id"
                End If

                ' Even after the default above is set, the first entry of the home form's bindable
                ' value list that contains the table name, ignoring case, replaces it. For
                ' example, with table "users", an entry containing "Users" wins over "$page_id".
                ' If nothing matches and the page type is neither edit nor view, "" is returned
                ' and the scan runs again on the next read.
                For Each d As String In My.Forms.FormHome.ActiveDesignPageFieldValueList
                    If d.ToLower().Contains(Parent.TableName.ToLower()) Then
                        RecID = d
                        Exit For
                    End If
                Next
            End If


            Return RecID
        End Get
        Set(value As String)
            ' Setting "" clears the stored ID, so the next read derives it again.
            RecID = value
        End Set
    End Property

    <Category("02. Page Design"), Description("Set Page Title")>
    Public Property HeaderTitle As String = ""

    <Editor(GetType(IconPickerEditor), GetType(UITypeEditor))>
    <Category("02. Page Design"), Browsable(False)>
    Public Property TitleIcon As String = ""

    <TypeConverter(GetType(WrapperClassListConverter))>
    <Category("02. Page Design"), Description("The Css Class use to wrap the page." & vbCrLf & "You can combine multiple classes example card bg-primary text-white")>
    Public Property WrapperClass As String
        Get
            Return Parent.WrapperClass
        End Get
        Set(value As String)
            Parent.WrapperClass = value
        End Set
    End Property

    Public Property ResetGrids As Boolean = False

    Public Property ShowHeader As Boolean = True
    Public Property ShowFooter As Boolean = True
End Class

<Serializable>
Public Class EditPageComponent
    Private Parent As PageComponent
    Private _subpage As String = ""
    Public Sub New(parent As PageComponent)
        Me.Parent = parent

    End Sub
    Private _CustomHtml As String = ""
    Private _Customview As String = "Default"


    <TypeConverter(GetType(ActiveDesignPageFieldValueList))>
    <Category("01. Page Records"), Description("Page Record ID to display You can enter simple text or bind to current page data.")>
    Public Property RecordID As String = ""


    <Editor(GetType(IconPickerEditor), GetType(UITypeEditor))>
    <Category("02. Page Design"), Browsable(False)>
    Public Property TitleIcon As String = ""

    <TypeConverter(GetType(WrapperClassListConverter))>
    <Category("02. Page Design"), Description("The Css Class use to wrap the page." & vbCrLf & "You can combine multiple classes example card bg-primary text-white")>
    Public Property WrapperClass As String
        Get
            Return Parent.WrapperClass
        End Get
        Set(value As String)
            Parent.WrapperClass = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the list and view components, this defaults to True.
    ''' </summary>
    Public Property ResetGrids As Boolean = True
    <Category("02. Page Design"), Description("")>
    Public Property ShowHeader As Boolean = True
End Class


<Serializable>
Public Class FieldValueBind

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Pairs a form field name with the page value bound to it. An empty value means no binding has
    ''' been chosen yet.
    ''' </summary>
    Public Sub New(fname As String, value As String)
        Me.FieldName = fname
        Me.Value = value
    End Sub

    <Browsable(False)>
    Public Property FieldName As String = ""

    <DisplayName("Bind Value")>
    <TypeConverter(GetType(ActiveDesignPageFieldValueList))>
    Public Property Value As String = ""

    ''' <summary>
    ''' Returning the field name makes each list entry show its field rather than its type name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return FieldName
    End Function
End Class

<Serializable>
Public Class AddPageComponent
    Private Parent As PageComponent
    Public Sub New(parent As PageComponent)
        Me.Parent = parent
        ' Starts with exactly one unbound entry per form field of the active page, in the page's
        ' field order, so the grid lists every field ready for binding.
        FieldDataBind = New List(Of FieldValueBind)()
        For Each f As ActionFormField In parent.ActPage.FormFields
            FieldDataBind.Add(New FieldValueBind(f.FieldName, ""))
        Next
    End Sub


    <Category("01. Page Design"), Description("")>
    Public Property ShowHeader As Boolean = True

    <Editor(GetType(IconPickerEditor), GetType(UITypeEditor))>
    <Category("02. Page Design"), Browsable(False)>
    Public Property TitleIcon As String = ""


    <TypeConverter(GetType(WrapperClassListConverter))>
    <Category("01. Page Design"), Description("The Css Class use to wrap the page." & vbCrLf & "You can combine multiple classes example card bg-primary text-white")>
    Public Property WrapperClass As String
        Get
            Return Parent.WrapperClass
        End Get
        Set(value As String)
            Parent.WrapperClass = value
        End Set
    End Property

    Public Property ResetGrids As Boolean = True

    <Category("02. DataBind"), Description("Bind page data to a field control"), DisplayName("Field Value Data Bind")>
    Public Property FieldDataBind As List(Of FieldValueBind)

End Class

<Serializable>
Public Class PageComponent
    Private _subpage As String = ""
    Private _CustomHtml As String = ""
    Private _Customview As String = "Default"
    Private _compname As String = ""

    ''' <summary>
    ''' An empty argument skips all setup, leaving ActPage, the links and all four mode components
    ''' as Nothing.
    ''' </summary>
    Public Sub New(msubpage As String)
        If msubpage <> "" Then
            _subpage = msubpage.ToLower()
            ' Lower-cased and trimmed, so "Users/Active " becomes "users/active", giving TableName
            ' "users" and PageName "active". SubPage keeps the lower-cased text untrimmed.
            Link = msubpage.ToLower().Trim()

            ' The link must contain a "/", otherwise parts(1) is out of range. Anything after a
            ' second slash is ignored by the name split.
            Dim parts As String() = Link.Split("/"c)
            TableName = parts(0)
            PageName = parts(1)

            ' Both the table and the page are matched ignoring case, and the first match of each
            ' is taken. The table lookup assumes a matching table exists, because its ActionPages
            ' is read directly.
            ActPage = My.Forms.FormHome.ActiveTables.Where(Function(d) d.Name.ToLower() = TableName.ToLower()).FirstOrDefault() _
                       .ActionPages.Where(Function(f) f.Name.ToLower() = PageName.ToLower()).FirstOrDefault()
            ' These must be created after ActPage is assigned, since the list and add constructors
            ' read it straight away.
            ListComponent = New ListPageComponent(Me)
            ViewComponent = New ViewPageComponent(Me)
            EditComponent = New EditPageComponent(Me)
            AddComponent = New AddPageComponent(Me)
        End If

    End Sub


    Public Property ActPage As ActionPage

    Public Property ListComponent As ListPageComponent

    Public Property ViewComponent As ViewPageComponent

    Public Property EditComponent As EditPageComponent

    Public Property AddComponent As AddPageComponent

    <Description("The Link of the page to be display." & vbCrLf & "Example 'users/status/active?orderby=userid'")>
    Public Property Link As String

    <Browsable(False)>
    Public Property PageName As String

    <Browsable(False)>
    Public Property TableName As String

    <Browsable(False)>
    Public Property CustomHtml As String
        Get
            Return _CustomHtml
        End Get
        Set(value As String)
            _CustomHtml = value
        End Set
    End Property

    <Browsable(False)>
    Public Property IsDetail As Boolean = False

    <Browsable(False)>
    Public Property SubPage As String
        Get
            Return _subpage
        End Get
        Set(value As String)
            _subpage = value
        End Set
    End Property

    ''' <summary>
    ''' A public field, initialised from the home form's current wrapper class when the instance is
    ''' created, before the constructor body runs. Later changes on the form do not reach existing
    ''' components.
    ''' </summary>
    Public WrapperClass As String = My.Forms.FormHome.WrapperClass

End Class

<Serializable>
Public Class RecordFooterExpression
    Public Property VariableName As String = ""
    Public Property Expression As String = ""
    ''' <summary>
    ''' Defaults to an empty table header cell. ToString returns this markup, so the expression
    ''' shows as its rendered output.
    ''' </summary>
    Public Property DisplayOutput As String = "<th></th>"

    Public Overrides Function ToString() As String
        Return DisplayOutput
    End Function
End Class

<Serializable>
Public Class LabelValue
    ''' <summary>
    ''' Tag is optional and defaults to "".
    ''' </summary>
    Public Sub New(mlabel As String, mvalue As String, Optional mtag As String = "")
        Label = mlabel
        Value = mvalue
        Tag = mtag
    End Sub
    Public Property Label As String = ""
    Public Property Value As String = ""
    Public Property Tag As String = ""

End Class
