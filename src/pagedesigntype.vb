' Holds the design settings for three kinds of generated action page: a list page, an edit page
' and a view page. Each class takes its owning ActionPage in the constructor and forwards
' PageTitle to it, so the title lives once on the parent and every page-type object of that parent
' reads and writes the same value. Most fields copy their starting values from
' FormHome.AppSettings when an object is constructed, so a new page starts from the current
' application defaults, and later changes to those defaults do not alter objects that already
' exist. Assigning DisplayType on the list or view class also calls back into FormHome to refresh
' the designer. The attributes on the edit and view classes control how a property grid groups,
' labels and edits each setting.
Imports System.ComponentModel

''' <summary>
''' List-page settings. It builds its own table template, pagination, export and join objects in the
''' constructor, so none of those is Nothing after construction unless a caller later assigns
''' Nothing.
''' </summary>
<Serializable()> Public Class ActionPageListType
    Private _tabletamplate As ActionPageTableListTemplate

    ''' <summary>
    ''' There is no backing field. Get and set go straight to Parent, so Parent must be assigned
    ''' before this property is used; while Parent is Nothing, both accessors throw a
    ''' NullReferenceException.
    ''' </summary>
    Property PageTitle As String
        Get
            Return Parent.PageTitle
        End Get
        Set(value As String)
            Parent.PageTitle = value
        End Set
    End Property
    ''' <summary>
    ''' The display type is stored as a String but exposed as ListPageDisplayStyle, so every get and
    ''' set goes through an implicit conversion between the two.
    ''' </summary>
    Private _displaytype As String = FormHome.AppSettings.ListPageDisplayType
    Property DisplayType As ListPageDisplayStyle
        Get
            Return _displaytype
        End Get
        Set(value As ListPageDisplayStyle)
            _displaytype = value
            FormHome.ActActionPage.ListFields.ForEach(Function(d) d.ListTagProperty.CustomCode = "")
            ' The setter does more than store the value. Each assignment, even of the value
            ' already held, also runs FormHome.UpdateListActionPageDisplayTypeOption, so setting
            ' DisplayType from code outside the designer still triggers that FormHome update.
            FormHome.UpdateListActionPageDisplayTypeOption()
        End Set
    End Property
    ''' <summary>
    ''' The field is public and can be reassigned after construction. PageTitle then follows the new
    ''' parent at once, because it reads through this field on every access.
    ''' </summary>
    Public Parent As ActionPage
    Private _EmptyRecordMessage As String = FormHome.AppSettings.EmptyRecordMessage
    Public Property EmptyRecordMessage As String
        Get
            Return _EmptyRecordMessage
        End Get
        Set(value As String)
            _EmptyRecordMessage = value
        End Set
    End Property
    Private _tb As DBTable
    ''' <summary>
    ''' This field has no initializer. It is Nothing until the constructor's last step assigns an
    ''' empty list.
    ''' </summary>
    Private _join As List(Of JoinTableModel)

    Property Join As List(Of JoinTableModel)
        Get
            Return _join
        End Get
        Set(value As List(Of JoinTableModel))
            _join = value
        End Set
    End Property
    Private _AjaxPage As Boolean = FormHome.AppSettings.AjaxPage
    Property AjaxPage As Boolean
        Get
            Return _AjaxPage
        End Get
        Set(value As Boolean)
            _AjaxPage = value
        End Set
    End Property
    Private _ExportButton As Boolean = FormHome.AppSettings.ExportButton
    Property ExportButton As Boolean
        Get
            Return _ExportButton
        End Get
        Set(value As Boolean)
            _ExportButton = value
        End Set
    End Property
    Private _ExportSetting As ExportSetting
    Property ExportSetting As ExportSetting
        Get
            Return _ExportSetting
        End Get
        Set(value As ExportSetting)
            _ExportSetting = value
        End Set
    End Property

    ''' <summary>
    ''' Filters, Having and OrderField start as empty strings rather than Nothing, so code that
    ''' reads them can concatenate or test their length without a null check.
    ''' </summary>
    Private _Filters As String = ""
    Property Filters As String
        Get
            Return _Filters
        End Get
        Set(value As String)
            _Filters = value
        End Set
    End Property
    Private _Having As String = ""
    Property Having As String
        Get
            Return _Having
        End Get
        Set(value As String)
            _Having = value
        End Set
    End Property
    Private _OrderField As String = ""
    Property OrderField As String
        Get
            Return _OrderField
        End Get
        Set(value As String)
            _OrderField = value
        End Set
    End Property
    ''' <summary>
    ''' The starting value comes from AppSettings.QueryLimit. The setter accepts any integer,
    ''' including zero or a negative number, without a range check.
    ''' </summary>
    Private _RecordLimit As Integer = FormHome.AppSettings.QueryLimit
    Property RecordLimit As Integer
        Get
            Return _RecordLimit
        End Get
        Set(value As Integer)
            _RecordLimit = value
        End Set
    End Property
    Private _ListSequence As Boolean = FormHome.AppSettings.ListSequence
    Property ListSequence As Boolean
        Get
            Return _ListSequence
        End Get
        Set(value As Boolean)
            _ListSequence = value
        End Set
    End Property

    Private _IncludeCheckbox As Boolean = FormHome.AppSettings.ListCheckBox
    Property IncludeCheckbox As Boolean
        Get
            Return _IncludeCheckbox
        End Get
        Set(value As Boolean)
            _IncludeCheckbox = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike most settings in this class, Pagination defaults to True in every case instead of
    ''' reading AppSettings.
    ''' </summary>
    Private _Pagination As Boolean = True
    Property Pagination As Boolean
        Get
            Return _Pagination
        End Get
        Set(value As Boolean)
            _Pagination = value
        End Set
    End Property
    Private _pagesettings As PaginationSettings

    Property PaginationSettings As PaginationSettings
        Get
            Return _pagesettings
        End Get
        Set(value As PaginationSettings)
            _pagesettings = value
        End Set
    End Property

    ''' <summary>
    ''' The four before/after hooks (list and search) all start empty, so an unset hook is an empty
    ''' string, not Nothing.
    ''' </summary>
    Private _ActionAfterList As String = ""

    Property ActionAfterList As String
        Get
            Return _ActionAfterList
        End Get
        Set(value As String)
            _ActionAfterList = value
        End Set
    End Property
    Private _ActionBeforeList As String = ""

    Property ActionBeforeList As String
        Get
            Return _ActionBeforeList
        End Get
        Set(value As String)
            _ActionBeforeList = value
        End Set
    End Property
    Private _ActionBeforeSearch As String = ""

    Property ActionBeforeSearch As String
        Get
            Return _ActionBeforeSearch
        End Get
        Set(value As String)
            _ActionBeforeSearch = value
        End Set
    End Property
    Private _ActionAfterSearch As String = ""

    Property ActionAfterSearch As String
        Get
            Return _ActionAfterSearch
        End Get
        Set(value As String)
            _ActionAfterSearch = value
        End Set
    End Property
    ''' <summary>
    ''' Order matters here. Parent must be set first because the next line reads Parent.Table. The
    ''' table template receives Me while the object is still being built: pagination and export
    ''' settings already exist at that moment, but _join is still Nothing until the following line
    ''' runs.
    ''' </summary>
    Sub New(ActPage As ActionPage)
        Parent = ActPage
        _tb = Parent.Table
        _pagesettings = New PaginationSettings
        Me.ExportSetting = New ExportSetting
        _tabletamplate = New ActionPageTableListTemplate(Me)
        _join = New List(Of JoinTableModel)
    End Sub
    ''' <summary>
    ''' The template can be replaced wholesale. The replacement is whatever the caller supplies; the
    ''' setter does not rebuild it against this instance.
    ''' </summary>
    Property TableTemplateOptions As ActionPageTableListTemplate
        Get
            Return _tabletamplate
        End Get
        Set(value As ActionPageTableListTemplate)
            _tabletamplate = value
        End Set
    End Property
End Class

''' <summary>
''' Edit-page settings. Each property carries attributes that set its category, label, description
''' or custom editor in a property grid. The parent is private here, so it can only be set through
''' the constructor.
''' </summary>
<Serializable()> Public Class ActionPageEditType
    Private Parent As ActionPage

    ''' <summary>
    ''' Category names start with a number so the grid's alphabetical category sort shows them in
    ''' that numbered order. This property shares the "01. Page Design" group with the three
    ''' settings that follow.
    ''' </summary>
    <Category("01. Page Design")>
    <Description("Page Document Title")>
    <Browsable(True)>
    Property PageTitle As String
        Get
            Return Parent.PageTitle
        End Get
        Set(value As String)
            Parent.PageTitle = value
        End Set
    End Property

    Private _SubmitButtonText As String = FormHome.AppSettings.EditPageSubmitButtonText

    <Category("01. Page Design")>
    <Description("Text for the submit action button")>
    Property SubmitButtonText As String
        Get
            Return _SubmitButtonText
        End Get
        Set(value As String)
            _SubmitButtonText = value
        End Set
    End Property

    Private _EnableCaptchaValidation As Boolean = FormHome.AppSettings.EnableCaptchaValidation

    <Category("01. Page Design")>
    <Description("Enable captcha validation on form submit")>
    Property EnableCaptchaValidation As Boolean
        Get
            Return _EnableCaptchaValidation
        End Get
        Set(value As Boolean)
            _EnableCaptchaValidation = value
        End Set
    End Property
    Private _EnableAutoCompleteFields As Boolean = FormHome.AppSettings.FormAutoComplete

    <Category("01. Page Design")>
    <Description("Enable Autocomplete on form fields")>
    Property EnableAutoCompleteFields As Boolean
        Get
            Return _EnableAutoCompleteFields
        End Get
        Set(value As Boolean)
            _EnableAutoCompleteFields = value
        End Set
    End Property
    ''' <summary>
    ''' This property has no Category attribute, so a property grid files it under its default Misc
    ''' group rather than with the other page design settings.
    ''' </summary>
    Private _FormLayoutType As FormLayoutType = FormHome.AppSettings.FormLayout

    <Browsable(True)>
    <Description("Bootstrap Container Layout Style eg Full Width or Center Page")>
    Property FormLayoutType As FormLayoutType
        Get
            Return _FormLayoutType
        End Get
        Set(value As FormLayoutType)
            _FormLayoutType = value
        End Set
    End Property

    Private _RedirectToAfterUpdate As String = ""

    ''' <summary>
    ''' ActionPageListConverter supplies the value list the grid offers for this property. The empty
    ''' default means no redirect target has been chosen.
    ''' </summary>
    <Category("02. Record Events")>
    <TypeConverterAttribute(GetType(ActionPageListConverter)), DisplayName("Redirect To After Update")>
    <Description("Page To Go To After Record Update")>
    Property RedirectToAfterUpdate As String
        Get
            Return _RedirectToAfterUpdate
        End Get
        Set(value As String)
            _RedirectToAfterUpdate = value
        End Set
    End Property
    Private _ActionAfterUpdate As String = ""
    ''' <summary>
    ''' The before and after update hooks hold statement text edited through ModelActionEditor. Both
    ''' default to empty strings.
    ''' </summary>
    <Category("02. Record Events")>
    <Editor(GetType(ModelActionEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Action After Update")>
    <Description("Php Statment to Execute After Updating Record")>
    Property ActionAfterUpdate As String
        Get
            Return _ActionAfterUpdate
        End Get
        Set(value As String)
            _ActionAfterUpdate = value
        End Set
    End Property
    Private _ActionBeforeUpdate As String = ""
    <Category("02. Record Events")>
    <Editor(GetType(ModelActionEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Action Before Update")>
    <Description("Php Statment to Execute Before Updating Record")>
    Property ActionBeforeUpdate As String
        Get
            Return _ActionBeforeUpdate
        End Get
        Set(value As String)
            _ActionBeforeUpdate = value
        End Set
    End Property
    ''' <summary>
    ''' The category is "02. General", which shares the 02 prefix with "02. Record Events". The grid
    ''' therefore shows two separate groups that both begin with 02.
    ''' </summary>
    Private _MessageAfterUpdate As String = FormHome.AppSettings.MessageAfterUpdate
    <Category("02. General")>
    <Description("Flash Message After Updating Record")>
    Property MessageAfterUpdate As String
        Get
            Return _MessageAfterUpdate
        End Get
        Set(value As String)
            _MessageAfterUpdate = value
        End Set
    End Property
    ''' <summary>
    ''' Server-side validation is on by default. This does not come from AppSettings.
    ''' </summary>
    Private _ServerSideValidation As Boolean = True
    <DisplayName("ServerSideValidation")>
    <Description("Server Side Validation")>
    Property ServerSideValidation As Boolean
        Get
            Return _ServerSideValidation
        End Get
        Set(value As Boolean)
            _ServerSideValidation = value
        End Set
    End Property

    ''' <summary>
    ''' The grid shows this property as "Load Indicator Settings" and edits it through
    ''' LoadIndicatorEditor, even though the description speaks of pagination.
    ''' </summary>
    Private _PaginationSettings As New PaginationSettings
    <Editor(GetType(LoadIndicatorEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Load Indicator Settings")>
    <Category("03. Page Components")>
    <Description("Pagination Control Settings")>
    Property PaginationSettings As PaginationSettings
        Get
            Return _PaginationSettings
        End Get
        Set(value As PaginationSettings)
            _PaginationSettings = value
        End Set
    End Property
    ''' <summary>
    ''' Mail settings are created by the field initializer, so MailAction is never Nothing on a
    ''' newly constructed object.
    ''' </summary>
    Private _mailsetting As New SendActionMailSettings

    <Editor(GetType(SendMailActionEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Mail Action Settings")>
    <Category("02. Record Events")>
    Property MailAction As SendActionMailSettings
        Get
            Return _mailsetting
        End Get
        Set(value As SendActionMailSettings)
            _mailsetting = value
        End Set
    End Property
    ''' <summary>
    ''' The constructor only records the parent. Every other field gets its value from an
    ''' initializer, and those initializers run before this body.
    ''' </summary>
    Sub New(ActPage As ActionPage)
        Parent = ActPage
    End Sub
End Class
''' <summary>
''' View-page settings. The display type starts as Tabular in every case rather than reading
''' AppSettings. The constructor finishes by building a table view template bound to this instance.
''' </summary>
<Serializable()> Public Class ActionPageViewType
    Private _displaytype As ViewPageDisplayStyle = ViewPageDisplayStyle.Tabular
    Private Parent As ActionPage
    Private _AjaxPage As Boolean = FormHome.AppSettings.AjaxPage

    Property AjaxPage As Boolean
        Get
            Return _AjaxPage
        End Get
        Set(value As Boolean)
            _AjaxPage = value
        End Set
    End Property
    Property PageTitle As String
        Get
            Return Parent.PageTitle
        End Get
        Set(value As String)
            Parent.PageTitle = value
        End Set
    End Property
    <Browsable(True)>
    Property DisplayType As ViewPageDisplayStyle
        Get
            Return _displaytype
        End Get
        Set(value As ViewPageDisplayStyle)
            _displaytype = value
            ' As with the list page, each assignment also runs a FormHome refresh, here
            ' UpdateViewActionPageDisplayTypeOption.
            FormHome.UpdateViewActionPageDisplayTypeOption()
        End Set
    End Property
    ''' <summary>
    ''' In this class the join list is created by the field initializer, so it already exists before
    ''' the constructor body runs.
    ''' </summary>
    Private _Join As New List(Of JoinTableModel)
    <Browsable(True)>
    Property Join As List(Of JoinTableModel)
        Get
            Return _Join
        End Get
        Set(value As List(Of JoinTableModel))
            _Join = value
        End Set
    End Property

    Private _ActionAfterView As String = ""
    <Category("02. Record Events")>
    <Editor(GetType(ModelActionEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Action After View")>
    <Description("Default Value")>
    Property ActionAfterView As String
        Get
            Return _ActionAfterView
        End Get
        Set(value As String)
            _ActionAfterView = value
        End Set
    End Property

    ''' <summary>
    ''' The before and after view hooks are edited with ModelActionEditor and default to empty
    ''' strings.
    ''' </summary>
    Private _ActionBeforeView As String = ""
    <Category("02. Record Events")>
    <Editor(GetType(ModelActionEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Action Before View")>
    <Description("Default Value")>
    Property ActionBeforeView As String
        Get
            Return _ActionBeforeView
        End Get
        Set(value As String)
            _ActionBeforeView = value
        End Set
    End Property
    Private _EditButton As Boolean = True
    <Category("03. Page Components")>
    <Description("Include Edit Record Button On The Page")>
    Property EditButton As Boolean
        Get
            Return _EditButton
        End Get
        Set(value As Boolean)
            _EditButton = value
        End Set
    End Property
    Private _DeleteButton As Boolean = True
    <Category("03. Page Components")>
    <Description("Include Delete Record Button On The Page")>
    Property DeleteButton As Boolean
        Get
            Return _DeleteButton
        End Get
        Set(value As Boolean)
            _DeleteButton = value
        End Set
    End Property
    ''' <summary>
    ''' ModalEdit has no attributes, so a property grid lists it under Misc. It defaults to False.
    ''' </summary>
    Private _ModalEdit As Boolean = False

    Property ModalEdit As Boolean
        Get
            Return _ModalEdit
        End Get
        Set(value As Boolean)
            _ModalEdit = value
        End Set
    End Property
    Private _ExportButton As Boolean = FormHome.AppSettings.ExportButton
    <Category("03. Page Components")>
    <Description("Include Export Button On The Page")>
    Property ExportButton As Boolean
        Get
            Return _ExportButton
        End Get
        Set(value As Boolean)
            _ExportButton = value
        End Set
    End Property
    ''' <summary>
    ''' This field is Nothing until the constructor assigns a new ExportSetting.
    ''' </summary>
    Private _ExportSetting As ExportSetting
    <Browsable(True)>
    Property ExportSetting As ExportSetting
        Get
            Return _ExportSetting
        End Get
        Set(value As ExportSetting)
            _ExportSetting = value
        End Set
    End Property

    ''' <summary>
    ''' CustomHtml is hidden from the property grid, so it can only be set by code, never by a user
    ''' in the grid. It starts as an empty string.
    ''' </summary>
    Private _CustomHtml As String = ""
    <Browsable(False)>
    Property CustomHtml As String
        Get
            Return _CustomHtml
        End Get
        Set(value As String)
            _CustomHtml = value
        End Set
    End Property

    ''' <summary>
    ''' The view template is hidden from the grid and is created in the constructor with a reference
    ''' to this object.
    ''' </summary>
    Private _TableTemplateProperty As ActionPageTableViewTemplate
    <Browsable(False)>
    Property TableTemplateProperty As ActionPageTableViewTemplate
        Get
            Return _TableTemplateProperty
        End Get
        Set(value As ActionPageTableViewTemplate)
            _TableTemplateProperty = value
        End Set
    End Property

    Private _PaginationSettings As New PaginationSettings
    <Editor(GetType(LoadIndicatorEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Load Indicator Settings")>
    <Category("03. Page Components")>
    <Description("Pagination Control Settings")>
    Property PaginationSettings As PaginationSettings
        Get
            Return _PaginationSettings
        End Get
        Set(value As PaginationSettings)
            _PaginationSettings = value
        End Set
    End Property

    ''' <summary>
    ''' The constructor assigns a new PaginationSettings, which replaces the instance the field
    ''' initializer already made. The table view template is created last, so when it receives Me,
    ''' ExportSetting, PaginationSettings and Parent are already set.
    ''' </summary>
    Public Sub New(ActPage As ActionPage)
        Parent = ActPage
        Me.ExportSetting = New ExportSetting
        Me.PaginationSettings = New PaginationSettings
        TableTemplateProperty = New ActionPageTableViewTemplate(Me)
    End Sub

End Class
