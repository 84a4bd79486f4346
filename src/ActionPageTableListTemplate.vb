' Holds the settings of a list page for editing in a property grid, where attributes set each
' property's category, label, visibility and editor. Many properties are thin wrappers that read
' and write the matching member on the parent ActionPageListType, so the parent holds those
' values. Properties with initializers start from FormHome.AppSettings when the instance is
' created and then keep their own values. The inline-edit properties keep a local value and,
' whenever set, copy it onto the PlainTextProperties of every field in the parent's ListFields.
' The constructor needs a parent whose Parent.Table.Type is present, and it uses that type to
' decide whether CSV and JSON import start disabled.
Imports System.ComponentModel

<Serializable>
Public Class ActionPageTableListTemplate
    ''' <summary>
    ''' Backing object for every forwarding property; it is assigned only in the constructor, so a
    ''' Nothing parent makes each forwarding getter or setter throw NullReferenceException.
    ''' </summary>
    Private _parent As ActionPageListType
    ''' <summary>
    ''' Backing value for DeleteButton; it starts True, so new list pages include the delete button
    ''' until it is turned off.
    ''' </summary>
    Private _delbutton As Boolean = True

    ''' <summary>
    ''' Field initializers, including the AppSettings defaults below, run before this body. The body
    ''' then reads parent.Parent.Table.Type, so a missing Parent, Table or Type throws here.
    ''' </summary>
    Sub New(ByVal parent As ActionPageListType)
        Me._parent = parent
        ' ImportCSVData has no initializer, so it is created here; each template gets its own
        ' settings object.
        Me.ImportCSVData = New ImportCSVDataSettings()
        ' The test is a lower-cased substring match: a Type of "BASE TABLE" contains "table" and
        ' keeps the import defaults, while "VIEW" has both CSV and JSON import turned off.
        If Not Me._parent.Parent.Table.Type.ToLower.Contains("table") Then
            ImportCSVData.Enabled = False
            ImportCSVData.JsonEnabled = False
        End If
    End Sub


    ''' <summary>
    ''' Reads and writes the parent's AjaxPage directly; nothing is stored on this object.
    ''' </summary>
    <Category("01. Page Design"), Description("Use Ajax Navigation"), Browsable(True)>
    Public Property AjaxPage As Boolean
        Get
            Return _parent.AjaxPage
        End Get
        Set(ByVal value As Boolean)
            ' Turning Ajax navigation on also forces edit, view and add into modals. Turning it
            ' off leaves the three modal settings as they were.
            If value = True Then
                Me.ModalEdit = True
                Me.ModalView = True
                ' ModalAdd is a String, so this assignment stores the text "True" through VB's
                ' Boolean-to-String conversion.
                Me.ModalAdd = True
            End If
            _parent.AjaxPage = value
        End Set
    End Property
    <Category("01. Page Design"), Description("Page Document Title"), Browsable(True)>
    Public Property PageTitle As String
        Get
            Return _parent.PageTitle
        End Get
        Set(ByVal value As String)
            _parent.PageTitle = value
        End Set
    End Property
    <Category("01. Page Design"), Description("How To Display The Page Record Data [ Tabular | Custom]"), Browsable(True)>
    Public Property DisplayType As ListPageDisplayStyle
        Get
            Return _parent.DisplayType
        End Get
        Set(ByVal value As ListPageDisplayStyle)
            _parent.DisplayType = value
        End Set
    End Property


    ''' <summary>
    ''' Hidden from the grid (Browsable False) but still a stored property, so it keeps its
    ''' "sm-gutters" default unless code changes it.
    ''' </summary>
    <Category("01. Page Design"), DisplayName("Grid Row Class"), Description("The css class for the grid row"), Browsable(False), TypeConverter(GetType(SectionRowClassList))>
    Public Property CompRowClass As String = "sm-gutters"

    <Category("01. Page Design"), DisplayName("Grid Column Class"), Description("The css class for the grid component"), Browsable(True), TypeConverter(GetType(GridColumnList))>
    Public Property CompColClass As String = "col-sm-4"

    <Category("01. Page Design"), DisplayName("Grid Wrapper Class"), Description("The css class use to wrap the grid component." & vbCrLf & "Example card"), Browsable(False)>
    Public Property CompWrapperClass As String = "bg-light p-2 mb-3 animated bounceIn"

    ''' <summary>
    ''' Hidden from the grid; the inline label style stays at DisplayStyle.Inline unless set in
    ''' code.
    ''' </summary>
    <Category("01. Page Design"), Description("Display field label inline with their values"), Browsable(False), DisplayName("Inline Display Label")>
    Public Property FieldHeaderInlineDisplay As DisplayStyle = DisplayStyle.Inline
    <Category("01. Page Design"), Description("Message To Display If No Record Is Found"), Browsable(True)>
    Public Property EmptyRecordMessage As String
        Get
            Return _parent.EmptyRecordMessage
        End Get
        Set(ByVal value As String)
            _parent.EmptyRecordMessage = value
        End Set
    End Property

    ''' <summary>
    ''' The join list belongs to the parent; the JoinTableEditor works on whatever list the parent's
    ''' Join property returns.
    ''' </summary>
    <Category("02. Default Query Configuration"), Description("Join One More Table"), DisplayName("Join Tables"), Editor(GetType(JoinTableEditor), GetType(Drawing.Design.UITypeEditor)), Browsable(True)>
    Public Property Join As List(Of JoinTableModel)
        Get
            Return _parent.Join
        End Get
        Set(ByVal value As List(Of JoinTableModel))
            _parent.Join = value
        End Set
    End Property

    ''' <summary>
    ''' Holds raw SQL where-clause text on the parent, for example status='active'; nothing here
    ''' checks or escapes it.
    ''' </summary>
    <Category("02. Default Query Configuration"), Description("Sql Where Statment eg. status='active'"), DisplayName("Where"), Editor(GetType(FilterFieldEditor), GetType(Drawing.Design.UITypeEditor)), Browsable(True)>
    Public Property Filters As String
        Get
            Return _parent.Filters
        End Get
        Set(ByVal value As String)
            _parent.Filters = value
        End Set
    End Property
    <Category("02. Default Query Configuration"), Description("Sql Having Statment eg. sum_of_product > As String =20 "), DisplayName("Having"), Editor(GetType(HavingFieldEditor), GetType(Drawing.Design.UITypeEditor)), Browsable(True)>
    Public Property Having As String
        Get
            Return _parent.Having
        End Get
        Set(ByVal value As String)
            _parent.Having = value
        End Set
    End Property
    <Category("02. Default Query Configuration"), Description("Sql Order By Fields Statment"), DisplayName("Order By"), Editor(GetType(OrderByFieldEditor), GetType(Drawing.Design.UITypeEditor)), Browsable(True)>
    Public Property OrderField As String
        Get
            Return _parent.OrderField
        End Get
        Set(ByVal value As String)
            _parent.OrderField = value
        End Set
    End Property
    ''' <summary>
    ''' Forwarded to the parent with no range check, so zero or negative values pass through
    ''' unchanged.
    ''' </summary>
    <Category("02. Default Query Configuration"), Description("Sql Limit Count Statment"), Browsable(True)>
    Public Property RecordLimit As Integer
        Get
            Return _parent.RecordLimit
        End Get
        Set(ByVal value As Integer)
            _parent.RecordLimit = value
        End Set
    End Property

    ''' <summary>
    ''' These six fields copy the global inline-edit defaults once, at creation. Later changes to
    ''' AppSettings do not reach an existing template, and list fields are only overwritten when one
    ''' of the setters below runs.
    ''' </summary>
    Private inedit As Boolean = FormHome.AppSettings.InlineEdit
    Private efct As String = FormHome.AppSettings.EditFieldControlType
    Private upd As Boolean = FormHome.AppSettings.UsePopoverDisplay
    Private acm As String = FormHome.AppSettings.ActivateMode
    Private sb As String = FormHome.AppSettings.ShowButtons
    Private plc As String = FormHome.AppSettings.Placement

    ''' <summary>
    ''' Each setter in this group first writes the value onto every list field, then stores it
    ''' locally. The getter returns only the local copy, so a field edited on its own later can
    ''' differ from what this property shows.
    ''' </summary>
    <Category("02. Inline Edit"), Description("Enable inline edit on this page.")>
    Public Property InlineEdit As Boolean
        Set(value As Boolean)
            ' An empty ListFields changes only the local value; a Nothing ListFields throws before
            ' the local value is stored.
            For Each f In _parent.Parent.ListFields
                f.ListTagProperty.PlainTextProperties.InlineEdit = value
            Next
            inedit = value
        End Set
        Get
            Return inedit
        End Get
    End Property

    ''' <summary>
    ''' A value set here replaces the per-field control type on all list fields, wiping any
    ''' field-specific choice.
    ''' </summary>
    <Category("02. Inline Edit"), Description("Control type use for the edit. All configuration applied to a field in the Edit Page will also be applied to inline edit field. This will be apply to all fields in the page"), TypeConverter(GetType(EditFieldControlTypeList))>
    Public Property EditFieldControlType As String
        Set(value As String)
            For Each f In _parent.Parent.ListFields
                f.ListTagProperty.PlainTextProperties.EditFieldControlType = value
            Next
            efct = value
        End Set
        Get
            ' VB string equality treats Nothing as "", so both an empty and an unset value become
            ' "--FromEditPage--". The getter saves that marker locally but does not copy it to the
            ' fields.
            If efct = "" Then efct = "--FromEditPage--"
            Return efct
        End Get
    End Property

    <Category("02. Inline Edit"), Description("Use Popover container for inline edit on this field Or Use Inline container. This will be apply to all fields in the page")>
    Public Property UsePopoverDisplay As Boolean
        Set(value As Boolean)
            For Each f In _parent.Parent.ListFields
                f.ListTagProperty.PlainTextProperties.UsePopoverDisplay = value
            Next
            upd = value
        End Set
        Get
            Return upd
        End Get
    End Property

    ''' <summary>
    ''' Stored and copied to the fields even when UsePopoverDisplay is False; the two properties are
    ''' not checked against each other.
    ''' </summary>
    <Category("02. Inline Edit"), Description("Position of of the Popover container. This only appies when UsePopoverDisplay=True. This will be apply to all fields in the page"), TypeConverter(GetType(InlineEditPlacementList))>
    Public Property Placement As String
        Set(value As String)
            For Each f In _parent.Parent.ListFields
                f.ListTagProperty.PlainTextProperties.Placement = value
            Next
            plc = value
        End Set
        Get
            Return plc
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as the other inline-edit setters: the value goes to every field's
    ''' PlainTextProperties first, then to acm.
    ''' </summary>
    <Category("02. Inline Edit"), Description("Event use to activate inline edit on a page field. This will be apply to all fields in the page"), TypeConverter(GetType(InlineEditActivateModeList))>
    Public Property ActivateMode As String
        Get
            Return acm
        End Get
        Set(value As String)
            For Each f In _parent.Parent.ListFields
                f.ListTagProperty.PlainTextProperties.ActivateMode = value
            Next
            acm = value
        End Set
    End Property

    ''' <summary>
    ''' A string, not a Boolean, so the allowed values come from InlineEditShowButtonsList rather
    ''' than True/False.
    ''' </summary>
    <Category("02. Inline Edit"), Description("Inline edit action button position. if set to false, buttons will not be display and will requires user to press the 'Enter Key' before value is saved. This will be apply to all fields in the page"), TypeConverter(GetType(InlineEditShowButtonsList))>
    Public Property ShowButtons As String
        Get
            Return sb
        End Get
        Set(value As String)
            For Each f In _parent.Parent.ListFields
                f.ListTagProperty.PlainTextProperties.ShowButtons = value
            Next
            sb = value
        End Set
    End Property

    ''' <summary>
    ''' The grid properties from here on keep their own values and start from AppSettings, so
    ''' changing them does not affect the parent.
    ''' </summary>
    <Category("03. Page Components"), Description("Display style for (edit,view,delete) button for th Record "), Browsable(True), TypeConverter(GetType(ActionButtonDisplayStyleList))>
    Public Property ActionButtonDisplayStyle As String = FormHome.AppSettings.ActionButtonDisplayStyle


    <Category("03. Page Components"), Description("Action Button Position in Front"), Browsable(True)>
    Public Property ActionButtonInFront As Boolean = FormHome.AppSettings.ActionButtonInFront

    ''' <summary>
    ''' Kept as a String and hidden from the grid, unlike the Boolean ModalEdit and ModalView. It is
    ''' still set by the AjaxPage setter.
    ''' </summary>
    <Category("05. Page Modal"), Browsable(False)>
    Public Property ModalAdd As String = FormHome.AppSettings.ModalAdd
    <Category("05. Page Modal"), Browsable(True)>
    Public Property ModalEdit As Boolean = FormHome.AppSettings.ModalEdit
    <Category("05. Page Modal"), Browsable(True)>
    Public Property ModalView As Boolean = FormHome.AppSettings.ModalView


    ''' <summary>
    ''' Works like an auto-property through _delbutton; the getter and setter add no logic.
    ''' </summary>
    <Category("03. Page Components"), Description("Include Delete Record Button On The Page"), Browsable(True)>
    Public Property DeleteButton As Boolean
        Get
            Return _delbutton
        End Get
        Set(value As Boolean)
            _delbutton = value
        End Set
    End Property
    ''' <summary>
    ''' Edit and view buttons default to on and do not depend on AppSettings, unlike the button
    ''' texts below.
    ''' </summary>
    <Category("03. Page Components"), Description("Include Edit Record Button On The Page"), Browsable(True)> Public Property EditButton As Boolean = True
    <Category("03. Page Components"), Description("Include View Record Button On The Page"), Browsable(True)> Public Property ViewButton As Boolean = True

    <Category("03. Page Components"), Browsable(True)>
    Public Property EditButtonText As String = FormHome.AppSettings.EditButtonText

    <Category("03. Page Components"), Browsable(True)>
    Public Property ViewButtonText As String = FormHome.AppSettings.ViewButtonText
    <Category("03. Page Components"), Browsable(True)>
    Public Property DeleteButtonText As String = FormHome.AppSettings.DeleteButtonText


    ''' <summary>
    ''' Only the flag and the ExportSetting object are stored on the parent; ExportButtonText is
    ''' held here.
    ''' </summary>
    <Category("03. Page Components"), Description("Include Export Components on the page"), Browsable(True)>
    Public Property ExportButton As Boolean
        Get
            Return _parent.ExportButton
        End Get
        Set(ByVal value As Boolean)
            _parent.ExportButton = value
        End Set
    End Property

    <Category("03. Page Components"), Browsable(True), Editor(GetType(ExportSettingsEditor), GetType(Drawing.Design.UITypeEditor))> Public Property ExportSetting As ExportSetting
        Get
            Return _parent.ExportSetting
        End Get
        Set(ByVal value As ExportSetting)
            _parent.ExportSetting = value
        End Set
    End Property
    <Category("03. Page Components"), Browsable(True)>
    Public Property ExportButtonText As String = FormHome.AppSettings.ExportButtonText

    ''' <summary>
    ''' Created and possibly disabled in the constructor. Replacing it later through the editor
    ''' skips the table-type check.
    ''' </summary>
    <Category("03. Page Components"), DisplayName("ImportDataSettings"), Description("Settings for importing CSV file into the database table"), Browsable(True), Editor(GetType(ImportCSVDataSettingsEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property ImportCSVData As ImportCSVDataSettings

    <Category("03. Page Components"), Browsable(True)>
    Public Property ImportButtonText As String = FormHome.AppSettings.ImportButtonText


    ''' <summary>
    ''' Record numbering, the checkbox column and pagination all forward to the parent, so changes
    ''' to them are shared by anything else that reads the parent.
    ''' </summary>
    <Category("03. Page Components"), Description("Include Record Numbering on The Page"), Browsable(True)>
    Public Property ListSequence As Boolean
        Get
            Return _parent.ListSequence
        End Get
        Set(ByVal value As Boolean)
            _parent.ListSequence = value
        End Set
    End Property

    <Category("03. Page Components"), Description("Include Checkbox for multiple Records Operations"), Browsable(True)>
    Public Property IncludeCheckbox As Boolean
        Get
            Return _parent.IncludeCheckbox
        End Get
        Set(ByVal value As Boolean)
            _parent.IncludeCheckbox = value
        End Set
    End Property

    <Category("03. Page Components"), Description("Include Pagination on the Page"), Browsable(True)>
    Public Property Pagination As Boolean
        Get
            Return _parent.Pagination
        End Get
        Set(ByVal value As Boolean)
            _parent.Pagination = value
        End Set
    End Property

    ''' <summary>
    ''' The PaginationSettingEditor edits the object that the parent holds; this wrapper keeps no
    ''' copy.
    ''' </summary>
    <Category("03. Page Components"), Description("Pagination Control Settings"), Browsable(True), Editor(GetType(PaginationSettingEditor), GetType(Drawing.Design.UITypeEditor))> Public Property PaginationSettings As PaginationSettings
        Get
            Return _parent.PaginationSettings
        End Get
        Set(ByVal value As PaginationSettings)
            _parent.PaginationSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Stores PHP statement text on the parent for the step after records are selected; it is kept
    ''' as plain text and not checked here.
    ''' </summary>
    <Category("04. Record Events"), DisplayName("Action After List"), Description("Php Statment to Execute After Selecting Page Records"), Editor(GetType(ModelActionEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property ActionAfterList As String
        Get
            Return _parent.ActionAfterList
        End Get
        Set(ByVal value As String)
            _parent.ActionAfterList = value
        End Set
    End Property

    ''' <summary>
    ''' Same as ActionAfterList, but for the step before records are selected.
    ''' </summary>
    <Category("04. Record Events"), DisplayName("Action Before List"), Description("Php Statment to Execute Before Selecting Page Records"), Editor(GetType(ModelActionEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property ActionBeforeList As String
        Get
            Return _parent.ActionBeforeList
        End Get
        Set(ByVal value As String)
            _parent.ActionBeforeList = value
        End Set
    End Property

    ''' <summary>
    ''' Table look defaults to the AppSettings table styles when the template is created; later
    ''' edits apply only to this page.
    ''' </summary>
    <Category("04. Table Design"), Description("Table Border Style"), TypeConverter(GetType(TableBorderStyleListConverter)), Browsable(True)>
    Public Property TableBorderStyle As String = FormHome.AppSettings.TableBorderStyles

    <Category("04. Table Design"), Description("Table Striped"), Browsable(True)>
    Public Property TableStriped As Boolean = FormHome.AppSettings.TableStriped
    <Category("04. Table Design"), Description("User Dark Theme on Table"), Browsable(True)>
    Public Property TableDark As Boolean = FormHome.AppSettings.TableDark

    <Category("04. Table Design"), Description("Table With Small Padded Cells"), Browsable(True)>
    Public Property TableCompact As Boolean = FormHome.AppSettings.TableCompact

    <Category("04. Table Design"), Description("Table Header Background Color"), TypeConverter(GetType(CssVisualClassList)), Browsable(True)>
    Public Property TableHeaderBackground As String = FormHome.AppSettings.TableHeaderBackgroundVariant

    <Category("04. Table Design"), Description("Table Header Text Color"), TypeConverter(GetType(CssVisualClassList)), Browsable(True)>
    Public Property TableHeaderTextColor As String = FormHome.AppSettings.TableHeaderTextVariant

    <Category("04. Table Design"), Description("Table Hoverable"), Browsable(True)>
    Public Property TableHoverable As Boolean = FormHome.AppSettings.TableHoverable
    ''' <summary>
    ''' Responsive tables and left cell alignment are fixed defaults rather than values from
    ''' AppSettings.
    ''' </summary>
    <Category("04. Table Design"), Description("Table Responsive"), Browsable(True)>
    Public Property TableResponsive As Boolean = True

    <Category("04. Table Design"), Description("Table cell alignment"), Browsable(True)>
    Public Property TableCellAlignment As TextAlignment = TextAlignment.Left
End Class
