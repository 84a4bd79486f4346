' Presents a view page's settings in a property grid. Most properties are pass-throughs to the
' ActionPageViewType given to the constructor, so a grid edit changes that parent object directly.
' Attributes set each property's grid group, visibility and custom editor or converter. Button
' texts, mail settings and table design flags are stored in this object instead. The button texts
' are seeded from application settings when the object is built.
Imports System.ComponentModel

<Serializable> Public Class ActionPageTableViewTemplate

    ''' <summary>
    ''' The one shared target of every forwarding property; it is set only in the constructor.
    ''' </summary>
    Private Parent As ActionPageViewType

    ''' <summary>
    ''' There is no null check, so passing Nothing makes each forwarding property throw on its first
    ''' get or set.
    ''' </summary>
    Sub New(parent As ActionPageViewType)
        Me.Parent = parent
    End Sub

    ''' <summary>
    ''' The numeric prefixes on category names keep the groups in the intended order, because the
    ''' categorized grid view sorts categories alphabetically.
    ''' </summary>
    <Category("01. Page Design")>
    <Description("Use Ajax Navigation")>
    <Browsable(True)>
    Public Property AjaxPage As Boolean
        Get
            Return Parent.AjaxPage
        End Get
        Set(ByVal value As Boolean)
            Parent.AjaxPage = value
        End Set
    End Property

    <Category("01. Page Design")>
    <Description("Page Document Title")>
    <Browsable(True)>
    Public Property PageTitle As String
        Get
            Return Parent.PageTitle
        End Get
        Set(ByVal value As String)
            Parent.PageTitle = value
        End Set
    End Property
    <Category("01. Page Design")>
    <Description("How To Display The Page Record Data [ Tabular | Custom]")>
    <Browsable(True)>
    Public Property DisplayType As ViewPageDisplayStyle
        Get
            Return Parent.DisplayType
        End Get
        Set(ByVal value As ViewPageDisplayStyle)
            Parent.DisplayType = value
        End Set
    End Property


    ''' <summary>
    ''' JoinTableEditor opens from the grid's ellipsis button, and the setter hands the resulting
    ''' list to the parent as a whole.
    ''' </summary>
    <Category("02. Default Query Configuration"),
     Description("Join One More Table"),
     Browsable(True),
     Editor(GetType(JoinTableEditor), GetType(Drawing.Design.UITypeEditor)),
     DisplayName("Join Tables")>
    Public Property Join As List(Of JoinTableModel)
        Get
            Return Parent.Join
        End Get
        Set(ByVal value As List(Of JoinTableModel))
            Parent.Join = value
        End Set
    End Property

    ''' <summary>
    ''' The PHP statement is kept as plain text, edited through ModelActionEditor and forwarded to
    ''' the parent unchanged.
    ''' </summary>
    <Description("Php Statment to Execute After  Record View"),
        Category("02. Record Events"), DisplayName("Action After View")>
    <Editor(GetType(ModelActionEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property ActionAfterView As String
        Get
            Return Parent.ActionAfterView
        End Get
        Set(value As String)
            Parent.ActionAfterView = value
        End Set
    End Property


    <Description("Php Statment to Execute Before Record View"),
    Category("02. Record Events"), DisplayName("Action Before View")>
    <Editor(GetType(ModelActionEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property ActionBeforeView As String
        Get
            Return Parent.ActionBeforeView
        End Get
        Set(value As String)
            Parent.ActionBeforeView = value
        End Set
    End Property


    ''' <summary>
    ''' Without a Browsable attribute this property still shows in the grid, since public properties
    ''' are browsable by default.
    ''' </summary>
    <Description("Include Edit Record Button On The Page"),
     Category("03. Page Components")>
    Public Property EditButton As Boolean
        Get
            Return Parent.EditButton
        End Get
        Set(value As Boolean)
            Parent.EditButton = value
        End Set
    End Property
    <Description("Include Delete Record Button On The Page"),
   Category("03. Page Components")>
    Public Property DeleteButton As Boolean
        Get
            Return Parent.DeleteButton
        End Get
        Set(value As Boolean)
            Parent.DeleteButton = value
        End Set
    End Property
    ''' <summary>
    ''' This initializer runs when the object is constructed and reads the application settings
    ''' through the default FormHome instance. The value stays in this object, so the parent does
    ''' not see text changed here.
    ''' </summary>
    <Description("Edit Button text"),
        Category("03. Page Components"), Browsable(True)>
    Public Property EditButtonText As String = My.Forms.FormHome.AppSettings.ViewPageEditButtonText

    <Description("Use modal to display the edit form"),
        Category("03. Page Components")>
    Public Property ModalEdit As Boolean
        Get
            Return Parent.ModalEdit
        End Get
        Set(value As Boolean)
            Parent.ModalEdit = value
        End Set
    End Property
    ''' <summary>
    ''' This value is stored locally and seeded at construction, the same way as the edit button
    ''' text.
    ''' </summary>
    <Description("Edit Button text"),
        Category("03. Page Components"), Browsable(True)>
    Public Property DeleteButtonText As String = My.Forms.FormHome.AppSettings.ViewPageDeleteButtonText


    <Description("Include Export Components on the page"),
        Category("03. Page Components")>
    Public Property ExportButton As Boolean
        Get
            Return Parent.ExportButton
        End Get
        Set(value As Boolean)
            Parent.ExportButton = value
        End Set
    End Property
    ''' <summary>
    ''' Reading and writing go through the parent, so the ExportSettingsEditor works on the parent's
    ''' export settings object.
    ''' </summary>
    <Category("03. Page Components"),
        Editor(GetType(ExportSettingsEditor), GetType(Drawing.Design.UITypeEditor)), Browsable(True)>
    Public Property ExportSetting As ExportSetting
        Get
            Return Parent.ExportSetting
        End Get
        Set(value As ExportSetting)
            Parent.ExportSetting = value
        End Set
    End Property

    ''' <summary>
    ''' This is seeded from application settings at construction and, unlike ExportButton, is not
    ''' forwarded to the parent.
    ''' </summary>
    <Category("03. Page Components"), Browsable(True)>
    Public Property ExportButtonText As String = My.Forms.FormHome.AppSettings.ViewPageExportButtonText
    ''' <summary>
    ''' Browsable(False) hides this property from the grid, so its editor is never offered there,
    ''' but code can still read and write it through the parent.
    ''' </summary>
    <Category("03. Page Components"),
       Editor(GetType(LoadIndicatorEditor), GetType(Drawing.Design.UITypeEditor)),
       DisplayName("Load Indicator Settings"),
       Description("Pagination Control Settings"),
       Browsable(False)>
    Public Property PaginationSettings As PaginationSettings
        Get
            Return Parent.PaginationSettings
        End Get
        Set(value As PaginationSettings)
            Parent.PaginationSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Each instance creates its own mail settings object, independent of the parent, and the
    ''' MailAction setter can replace it.
    ''' </summary>
    Private _mailsetting As New SendActionMailSettings

    <Editor(GetType(SendMailActionEditor), GetType(Drawing.Design.UITypeEditor)),
        DisplayName("Mail Action Settings"),
        Category("02. Record Events")>
    Public Property MailAction As SendActionMailSettings
        Get
            Return _mailsetting
        End Get
        Set(value As SendActionMailSettings)
            _mailsetting = value
        End Set
    End Property
    ''' <summary>
    ''' The border style is kept as a string, and TableBorderStyleListConverter supplies the choices
    ''' the grid offers. It starts as "None".
    ''' </summary>
    <Category("04. Table Design")>
    <Description("Table Border Style")>
    <Browsable(True)>
    <TypeConverter(GetType(TableBorderStyleListConverter))>
    Public Property TableBorderStyle As String = "None"
    ''' <summary>
    ''' This and the following table flags are held locally, start as True and are never passed to
    ''' the parent.
    ''' </summary>
    <Category("04. Table Design")>
    <Description("Table Striped")>
    <Browsable(True)>
    Public Property TableStriped As Boolean = True
    <Category("04. Table Design")>
    <Description("Table Hoverable")>
    <Browsable(True)>
    Public Property TableHoverable As Boolean = True
    <Category("04. Table Design")>
    <Description("Table Responsive")>
    <Browsable(True)>
    Public Property TableResponsive As Boolean = True
End Class
