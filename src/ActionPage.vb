' Builds the in-memory model of one generated page for a database table, and assembles its default
' layout as a header section and a main section of nested components in the constructor. The
' constructor takes the page name, the page type and the table, and everything else (link, title,
' redirects, search target, breadcrumbs) is derived from those three. The generated controller,
' view and model code lives in string properties, and the Custom… getters fill themselves lazily
' by calling FormHome.GenerateCode on first read. The Generate and Custom setters push state back
' into FormHome menus and buttons, and Clone makes a deep copy through binary serialization.
' RecordRoleAccess is a small serializable holder of per-role list, edit and delete flags.
Imports System.ComponentModel
Imports System.IO

<Serializable()>
Public Class ActionPage
    Implements ICloneable
    ''' <summary>
    ''' Owning table; Link, PageFullPath, the file paths, titles, search and breadcrumb targets all
    ''' read Table.Name, so it must be set before any of them is used.
    ''' </summary>
    Private _table As DBTable
    Private _name As String
    Private _viewheadertitle As String
    Public Type As String = ""

    ''' <summary>
    ''' The CustomControllerCode getter copies this value once, when the custom text is still empty,
    ''' so the two start equal and diverge only after the custom text is edited.
    ''' </summary>
    Private _controllercode As String = "" ''auto generated codes
    Private _customcontrollercode As String = ""  ''custom codes
    ''' <summary>
    ''' Filled by generation; CustomViewCode seeds itself from an indented copy of this value on
    ''' first read.
    ''' </summary>
    Private _viewcode As String = ""
    Private _customviewcode As String = ""
    Private _modelcode As String = ""
    Private _customsqltext As String = ""
    Private _viewtemplate As String = ""
    Private _link As String = ""
    Private _iscustom As Boolean = False
    ''' <summary>
    ''' The constructor assigns the same value again for every page type.
    ''' </summary>
    Private _layout As String = "main_layout.php"
    ''' <summary>
    ''' Assigning the field directly skips the side effects of the Generate setter on project menus
    ''' and buttons.
    ''' </summary>
    Private _generate As Boolean = True

    ''' <summary>
    ''' All five type-specific settings objects are created for every page, whatever its Type, so
    ''' none of these properties is Nothing after construction.
    ''' </summary>
    Private _listpage As ActionPageListType
    Private _addpage As ActionPageAddType
    Private _editpage As ActionPageEditType
    Private _viewpage As ActionPageViewType
    Private _deletepage As ActionPageDeleteType

    Private _listfields As List(Of ActionListField)
    Private _viewfields As List(Of ActionViewField)
    Private _formfields As List(Of ActionFormField)


    ''vue page properties
    Private _viewcomponents As List(Of PageSectionsComponents)
    <Browsable(False)>
    Public Property isSubViewPage As Boolean = False
    Public Property CustomFieldsOptionListName As New List(Of String)

    <Browsable(False)>
    Public Property FilterQueryStatement As String = ""
    Public Property VueDataObjects As New List(Of LabelValue)

    <Description("Page Document Title")>
    <Category("01. Page Design")>
    <Browsable(False)>
    Public Property PageTitle As String = ""
    <Description("Page Document Title")>
    <Category("01. Page Design")>
    <Browsable(False)>
    Public Property PageDescription As String = ""

    <Browsable(False)> Public Property PagePHPVariables As New List(Of String)
    ''' <summary>
    ''' Name, Type and Table are assigned first because everything after reads them; _tb must not be
    ''' Nothing, and FormHome configuration and phrases must already be loaded.
    ''' </summary>
    Public Sub New(pagename As String, typename As String, _tb As DBTable)

        Name = pagename
        Type = typename
        Table = _tb

        ' For a page named "view", Link is SiteAddr followed by the table name passed through
        ' SanitizeStringVariable with "_", then "/" and "view".
        Link = FormHome.SystemConfig.SiteAddr & AppFunc.SanitizeStringVariable(Table.Name, "_") & "/" & Name
        Select Case Type.ToLower
            Case "delete"

        End Select
        ' List pages get full-width containers; the same class is applied to both the header and
        ' the main section.
        Dim containerclass = "container"
        If Type.ToLower = "list" Then
            containerclass = "container-fluid"
        End If
        _listfields = New List(Of ActionListField)
        _viewfields = New List(Of ActionViewField)
        _formfields = New List(Of ActionFormField)
        _listpage = New ActionPageListType(Me)
        _addpage = New ActionPageAddType(Me)
        _editpage = New ActionPageEditType(Me)
        _viewpage = New ActionPageViewType(Me)
        ' Unlike the other four types, the delete settings object receives no reference to this
        ' page.
        _deletepage = New ActionPageDeleteType
        ' After update and after add, the page redirects to the table's own route, its lower-cased
        ' sanitized name.
        _editpage.RedirectToAfterUpdate = AppFunc.SanitizeStringVariable(Table.Name.ToLower, "_")
        _addpage.RedirectToAfterAdd = AppFunc.SanitizeStringVariable(Table.Name.ToLower, "_")
        _viewcomponents = New List(Of PageSectionsComponents)

        ' Child pages start empty; they are not populated here.
        ChildPages = New List(Of ActionPage)

        ' For table "Customers" and page "View" this gives "customers_view", used as the ID of the
        ' header element.
        Dim elemid As String = Table.Name.ToLower & "_" & Me.Name.ToLower
        Dim title As String = ""
        ' Title choice: add uses the add phrase with {TableDisplayLabel} replaced; view and edit
        ' do the same with their own phrases, except the account pages, which use a fixed account
        ' phrase; every other type, e.g. list or delete, shows the plain DisplayLabel.
        If typename.ToLower = "add" Then
            title = FormHome.GetPhraseText("TXT_add_page_title").Replace("{TableDisplayLabel}", _tb.DisplayLabel)

        ElseIf typename.ToLower = "view" Then

            If pagename.ToLower = "accountview" Then
                title = FormHome.GetPhraseText("TXT_account_page_title")
            Else
                title = FormHome.GetPhraseText("TXT_view_page_title").Replace("{TableDisplayLabel}", _tb.DisplayLabel)
            End If
        ElseIf typename.ToLower = "edit" Then
            If pagename.ToLower = "accountedit" Then
                title = FormHome.GetPhraseText("TXT_account_page_title")
            Else
                title = FormHome.GetPhraseText("TXT_edit_page_title").Replace("{TableDisplayLabel}", _tb.DisplayLabel)
            End If
        Else
            title = _tb.DisplayLabel
        End If

        ' Unless the page is UserRegister, the same title also becomes the header element's text.
        PageTitle = title

        Dim header As New PageSectionsComponents
        header.ID = "header"
        header.SectionClass = FormHome.PageHeaderClass
        header.ContainerClass = containerclass
        Dim headercolumns As New SectionsColumnsComponents

        Dim headerelem As New HeaderElementComponent(elemid)


        headercolumns.ResetGrids = False
        ' Exact, case-sensitive name match, unlike the lower-cased comparisons elsewhere; the
        ' register page gets a title column plus a half-width column holding the login HTML from
        ' CodeViews.
        If Name = "UserRegister" Then
            headercolumns.ColumnWidth = "col"
            ''add custom page for logging in
            Dim maincolumn As New SectionsColumnsComponents
            maincolumn.ColumnWidth = "col-sm-6"
            Dim customviewlogin As New CustomHtmlComponent
            customviewlogin.CustomCode = FormHome.CodeViews("registerpagelogincomponent")

            ''add header component
            headerelem.Text = FormHome.GetPhraseText("TXT_registration_page_title")
            headerelem.CssClass = "record-title"
            Dim headercomponent As New DashboardComponents(headerelem, "Header")
            headercolumns.Components.Add(headercomponent)


            Dim loginmaincomponent As New DashboardComponents(customviewlogin, "CustomView")

            maincolumn.Components.Add(loginmaincomponent)


            ''add components
            header.Components.Add(headercolumns)
            header.Components.Add(maincolumn)
        Else
            If typename.ToLower = "list" Then
                headercolumns.ColumnWidth = "col"
            Else
                headercolumns.ColumnWidth = "col"
            End If

            ''add header component
            headerelem.Text = title
            headerelem.CssClass = "record-title"
            Select Case typename.ToLower
                Case "list"

            End Select
            Dim headercomponent As New DashboardComponents(headerelem, "Header")
            headercolumns.Components.Add(headercomponent)

            ''add components
            header.Components.Add(headercolumns)
        End If

        ' For list pages, extra header columns are appended in this order: add button, search,
        ' breadcrumbs, and the order of the Add calls is the order they appear in the header.
        If typename.ToLower = "list" Then
            ''add pagebreadcrumbs
            If Table.Type.ToLower.Contains("table") Then
                Dim crumbcolumns1 As New SectionsColumnsComponents
                crumbcolumns1.ResetGrids = False
                crumbcolumns1.ColumnWidth = "col-sm-3"
                ''add add button
                Dim addbutton As New ButtonComponent
                addbutton.Icon = "vradicon[add]vradicon"
                addbutton.ButtonClass = "btn btn-primary my-1"
                addbutton.Text = FormHome.GetPhraseText("TXT_add_page_title").Replace("{TableDisplayLabel}", _tb.DisplayLabel)
                ' Relative route, e.g. sanitized table name followed by "/add".
                addbutton.LinkPath = AppFunc.SanitizeStringVariable(Table.Name, "_") & "/add"

                ''set only modal add here
                addbutton.OpenLinkAs = FormHome.AppSettings.ModalAdd

                addbutton.IncludeIfAddbutton = True
                Dim btcomponent As New DashboardComponents(addbutton, "Button")
                crumbcolumns1.Components.Add(btcomponent)
                header.Components.Add(crumbcolumns1)
            End If
            ''hide search for custom view
            If Table.Type.ToLower <> "customview" Then
                ''add search 
                Dim searchcolumns As New SectionsColumnsComponents
                searchcolumns.ColumnWidth = "col-sm-4"
                searchcolumns.ResetGrids = False
                searchcolumns.ID = "search"
                Dim searchbar As New SearchComponent
                searchbar.Placeholder = FormHome.GetPhraseText("TXT_search")
                ' A page named "list" searches on "customers"; a page named "Archive" on table
                ' "Customers" searches on "customers/archive".
                If Name.ToLower = "list" Then
                    searchbar.SearchPage = Table.Name.ToLower
                Else
                    searchbar.SearchPage = (Table.Name & "/" & Name).ToLower
                End If
                Dim searchcomponent As New DashboardComponents(searchbar, "SearchField")
                searchcolumns.Components.Add(searchcomponent)
                header.Components.Add(searchcolumns)
            End If
            ''add search bar
            ''add page breadcrumbs
            Dim crumbcolumns As New SectionsColumnsComponents
            Dim crumbpath As New CustomHtmlComponent
            Dim crumbcomponent As New DashboardComponents(crumbpath, "CustomView")
            ' The breadcrumb HTML is a CodeViews template whose "tablename" pseudo-code is
            ' replaced by the sanitized table name.
            Dim addpageview As String = FormHome.CodeViews("pagebreadcrumbs")
            ''add pages buttons
            addpageview = FormHome.ReplacePseudoCode(addpageview, "tablename", AppFunc.SanitizeStringVariable(Table.Name, "_"), False, False)
            crumbpath.CustomCode = addpageview
            crumbcolumns.Components.Add(crumbcomponent)
            header.Components.Add(crumbcolumns)
        End If

        ViewComponents.Add(header)

        ''add main page
        Dim maincontent As New PageSectionsComponents
        maincontent.ID = "main"
        maincontent.ContainerClass = containerclass

        ViewComponents.Add(maincontent)

        ' The wrapper class depends on type: edit and add get "bg-light p-3", view gets "card",
        ' and any other type keeps the component default.
        Dim maincontentcomponent As New MainPageComponent(Table.Name, pagename)
        If typename.ToLower = "edit" Or typename.ToLower = "add" Then
            maincontentcomponent.WrapperClass = "bg-light p-3"
        ElseIf typename.ToLower = "view" Then
            maincontentcomponent.WrapperClass = "card"
        End If
        Dim maincomponent = New DashboardComponents(maincontentcomponent, "MainPage")
        Dim maincolumns As New SectionsColumnsComponents
        ' Only edit and add narrow the main column to col-md-7; other types keep the default width
        ' of SectionsColumnsComponents.
        If typename.ToLower = "edit" Or typename.ToLower = "add" Then
            maincolumns.ColumnWidth = "col-md-7"
        End If
        maincolumns.Components.Add(maincomponent)
        ' This relies on the main section having just been added above, so Last is the main
        ' section and not the header; adding another section in between would put the main column
        ' in the wrong place.
        ViewComponents.Last.Components.Add(maincolumns)

        If typename.ToLower = "add" Then
            Layout = "main_layout.php"
        ElseIf typename.ToLower = "edit" Then
            Layout = "main_layout.php"
        Else
            Layout = "main_layout.php"
        End If
    End Sub

    ''' <summary>
    ''' BinaryFormatter serializes the whole object graph reachable from this page, including Table,
    ''' ChildPages, fields and components, so the clone shares no references with the original; it
    ''' throws if any reachable type is not serializable. Fields are restored directly, so no
    ''' property setter side effects run on the copy.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        'Copy using serialization
        Dim stream As New MemoryStream
        Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        formatter.Serialize(stream, Me)
        stream.Seek(0, SeekOrigin.Begin)
        Return formatter.Deserialize(stream)
    End Function

    <Browsable(False)>
    Public ReadOnly Property PageFullPath As String
        Get
            ' A page named "list" maps to "customers/index"; any other name is appended with no
            ' separator, e.g. "Edit" gives "customersedit", and the result is lower-cased.
            Dim path As String = Table.Name
            If Name.ToLower = "list" Then
                path = path & "/index"
            Else
                path = path & Name
            End If

            Return path.ToLower

        End Get
    End Property
    <Browsable(False)>
    Public ReadOnly Property AjaxPageFilePath As String
        Get
            ' Table "Customers" and page "Edit" give "customers/ajax-edit.php".
            Return (Me.Table.Name & "/ajax-" & Me.Name & ".php").ToLower
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property PageFilePath As String
        Get
            ' Table "Customers" and page "Edit" give "customersedit.php", matching PageFullPath
            ' plus the extension.
            Return (Me.Table.Name & Me.Name & ".php").ToLower
        End Get
    End Property


    <Browsable(False)>
    Public Property PageJavascriptScript As String = ""
    <Browsable(False)>
    Public Property PageCss As String = ""
    <Browsable(False)>
    Public Property VueComponentScript As String
    <Browsable(False)>
    Public Property VueAllComponentCode As String
    <Browsable(False)>
    Public Property VueComponentCss As String = ""

    <Browsable(False)>
    Public Property ListFields As List(Of ActionListField)
        Get
            Return _listfields
        End Get
        Set(value As List(Of ActionListField))
            _listfields = value
        End Set
    End Property

    <Browsable(False)>
    Public Property ViewFields As List(Of ActionViewField)
        Get
            Return _viewfields
        End Get
        Set(value As List(Of ActionViewField))
            _viewfields = value
        End Set
    End Property

    <Browsable(False)>
    Public Property FormFields As List(Of ActionFormField)
        Get
            Return _formfields
        End Get
        Set(value As List(Of ActionFormField))
            _formfields = value
        End Set
    End Property

    <Browsable(False)>
    Public Property ViewComponents As List(Of PageSectionsComponents)
        Get
            Return _viewcomponents
        End Get
        Set(value As List(Of PageSectionsComponents))
            _viewcomponents = value
        End Set
    End Property
    <Category("01. General")>
    <Browsable(False)>
    Public Property ListPageProperty As ActionPageListType
        Get
            Return _listpage
        End Get
        Set(value As ActionPageListType)
            _listpage = value
        End Set
    End Property

    <Category("01. General")>
    <Browsable(False)>
    Public Property Layout As String
        Get
            Return _layout
        End Get
        Set(value As String)
            _layout = value
        End Set
    End Property

    <Browsable(False)>
    Public Property AddPageProperty As ActionPageAddType
        Get
            Return _addpage
        End Get
        Set(value As ActionPageAddType)
            _addpage = value
        End Set
    End Property
    <Browsable(False)>
    Public Property EditPageProperty As ActionPageEditType
        Get
            Return _editpage
        End Get
        Set(value As ActionPageEditType)
            _editpage = value
        End Set
    End Property

    <Browsable(False)>
    Public Property ViewPageProperty As ActionPageViewType
        Get
            Return _viewpage
        End Get
        Set(value As ActionPageViewType)
            _viewpage = value
        End Set
    End Property

    Public Property ChildPages As List(Of ActionPage)


    <Browsable(False)>
    Public Property DeletePageProperty As ActionPageDeleteType
        Get
            Return _deletepage
        End Get
        Set(value As ActionPageDeleteType)
            _deletepage = value
        End Set
    End Property

    ''' <summary>
    ''' The setter runs its side effects on every assignment, even when the value does not change.
    ''' </summary>
    Public Property Generate As Boolean
        Get
            Return _generate
        End Get
        Set(ByVal value As Boolean)

            ' When a list page is switched off, the first menu entry whose path starts with the
            ' table name is repointed to the add page; switching it on reverses this by finding
            ' the "/add" entry and pointing it back to the table route.
            If value = False Then
                If Type.ToLower = "list" Then
                    Dim listmenu = FormHome.ProjectMenuList.FirstOrDefault(Function(k) k.path.ToLower.StartsWith(Table.Name.ToLower))
                    If Not IsNothing(listmenu) Then
                        listmenu.path = Table.Name.ToLower & "/add"
                    End If
                End If
                ' The FormHome list-page buttons are enabled or disabled to match the new value
                ' before the field is stored.
                FormHome.SetActiveListPageButtons(Type.ToLower, False)
            Else
                If Type.ToLower = "list" Then
                    Dim addmenu = FormHome.ProjectMenuList.FirstOrDefault(Function(k) k.path.ToLower.StartsWith(Table.Name.ToLower & "/add"))
                    If Not IsNothing(addmenu) Then
                        addmenu.path = Table.Name.ToLower
                    End If
                End If
                FormHome.SetActiveListPageButtons(Type.ToLower, True)
            End If

            _generate = value
        End Set
    End Property

    ''' <summary>
    ''' The ReadOnly attribute only affects the property grid; code still assigns through the
    ''' setter, as the constructor does.
    ''' </summary>
    <[ReadOnly](True)>
    <Browsable(False)>
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    <DisplayName("Page")>
    Public ReadOnly Property DisplayTitle As String
        Get
            ' For Name "Edit" this shows "Edit Page" in the property grid.
            Return Name & " Page"
        End Get
    End Property
    <Browsable(False)>
    Public Property CustomSqlText As String
        Get
            Return _customsqltext
        End Get
        Set(value As String)
            _customsqltext = value
        End Set
    End Property
    <Browsable(False)>
    Public Property Link As String
        Get
            Return _link
        End Get
        Set(value As String)
            _link = value
        End Set
    End Property
    <Browsable(False)>
    Public Property ControllerCode As String
        Get
            Return _controllercode
        End Get
        Set(value As String)
            _controllercode = value
        End Set
    End Property
    <Browsable(False)>
    Public Property CustomControllerCode As String
        Get
            ' Reading this can trigger FormHome.GenerateCode when both the custom and generated
            ' text are empty; if generation still leaves ControllerCode empty, the custom text
            ' stays empty and the next read generates again.
            If _customcontrollercode = "" Then
                If ControllerCode = "" Then
                    FormHome.GenerateCode(Me)
                End If
                _customcontrollercode = ControllerCode
            End If
            Return _customcontrollercode
        End Get
        Set(ByVal value As String)

            _customcontrollercode = value
        End Set
    End Property
    <Browsable(False)>
    Public Property CustomViewCode As String
        Get
            ' Unlike the controller getter, this regenerates whenever the custom text is empty,
            ' without first checking ViewCode, then stores ViewCode indented by IndentXML.
            If _customviewcode = "" Then
                FormHome.GenerateCode(Me)
                _customviewcode = FormHome.IndentXML(ViewCode)

            End If
            Return _customviewcode
        End Get
        Set(value As String)
            _customviewcode = value

        End Set
    End Property
    <Browsable(False)>
    Public Property ViewCode As String
        Get
            Return _viewcode
        End Get
        Set(value As String)
            _viewcode = value

        End Set
    End Property
    <Browsable(False)>
    Public Property ModelCode As String
        Get
            Return _modelcode
        End Get
        Set(value As String)
            _modelcode = value
        End Set
    End Property
    <[ReadOnly](True)>
    <Browsable(False)>
    Public Property Table As DBTable
        Get
            Return _table
        End Get
        Set(value As DBTable)
            _table = value
        End Set
    End Property

    Public Property Custom As Boolean
        Get
            Return _iscustom
        End Get
        Set(value As Boolean)
            ' Turning Custom on is refused for Type "delete" (a case-sensitive compare) and for
            ' the accountview, accountedit and userregister pages: a message box is shown and the
            ' flag is left False.
            If value = True Then
                If Type = "delete" Then
                    MsgBox("Delete pages cannot be edited manually.", MsgBoxStyle.Information, "EvvaNex Auto Generated Pages")
                    _iscustom = False
                    Exit Property
                ElseIf Name.ToLower = "accountview" Then
                    MsgBox("User Account View page cannot be edited manually.", MsgBoxStyle.Information, "EvvaNex Auto Generated Pages")
                    _iscustom = False
                    Exit Property
                ElseIf Name.ToLower = "accountedit" Then
                    MsgBox("User Account View page cannot be edited manually.", MsgBoxStyle.Information, "EvvaNex Auto Generated Pages")
                    _iscustom = False
                    Exit Property
                ElseIf Name.ToLower = "userregister" Then
                    MsgBox("User register page cannot be edited manually.", MsgBoxStyle.Information, "EvvaNex Auto Generated Pages")
                    _iscustom = False
                    Exit Property
                Else
                    _iscustom = value
                    ' The FormHome action properties are disabled when a page becomes custom and
                    ' re-enabled when it stops being custom.
                    FormHome.SetActiveActionProperties(False)
                End If
            Else
                _iscustom = value
                FormHome.SetActiveActionProperties(True)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Per-role access flags for one record type, serializable so they are copied along with the pages.
''' </summary>
<Serializable()>
Public Class RecordRoleAccess
    Public Property Role As String = ""
    Public Property List As Boolean = False
    Public Property Edit As Boolean = False
    Public Property Delete As Boolean = False

    ''' <summary>
    ''' Me is needed because the parameter names match the property names, which VB treats as the
    ''' same identifier regardless of case.
    ''' </summary>
    Public Sub New(role As String, list As Boolean, [edit] As String, delete As Boolean)
        Me.Role = role
        Me.List = list
        Me.Edit = [edit]
        Me.Delete = delete
    End Sub
End Class
