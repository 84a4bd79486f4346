' These classes are property-grid views over one field's display settings, each shaped for a
' different display style: check button, text, custom code, or none. Each wraps a parent object
' passed to its constructor and forwards most properties to it by late binding, so grid edits
' write straight into the parent and every view over that parent reads the same values. A few
' settings are kept on the view object itself rather than the parent: the check value, the
' master-detail relation and the inline edit options. The numeric prefixes on Category names set
' the order of the groups in the grid, and Editor and TypeConverter attributes attach the picker
' types to individual properties.
Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' View for a field rendered as a check button in a list; all display settings forward to the
''' parent except CheckValue, which this object holds itself.
''' </summary>
<Serializable>
Public Class FieldDisplayListTagCheckButtonProp

    ''' <summary>
    ''' Typed as Object, so every member access through it is late bound and resolved at run time; a
    ''' parent lacking a named member fails only when that property is read or written, not at
    ''' compile time.
    ''' </summary>
    Private Parent As Object
    ''' <summary>
    ''' Stores the parent with no null check, so a Nothing parent makes the first forwarded property
    ''' access throw.
    ''' </summary>
    Sub New(ByVal ParentClass As Object)
        Me.Parent = ParentClass
    End Sub
    ''' <summary>
    ''' Reads and writes the parent's DisplayType, so switching style here changes the same value
    ''' every other view over this parent reports.
    ''' </summary>
    <Category("01. Display"), Description("How to render the field record with html view. you can use custom display and provide your own custom view")>
    Property DisplayType As FieldDisplayStyle
        Get
            Return Me.Parent.DisplayType
        End Get
        Set(value As FieldDisplayStyle)
            Me.Parent.DisplayType = value
        End Set
    End Property

    ''' <summary>
    ''' The singular grid name maps to the parent's plural FieldFooterExpressions member; renaming
    ''' either side must keep that mapping.
    ''' </summary>
    <Category("01. Display")>
    <Editor(GetType(RecordFooterExpressionEditor), GetType(UITypeEditor))>
    <Description("PHP Expression that iterate through records and output a value")>
    Property FieldFooterExpression As RecordFooterExpression
        Get
            Return Me.Parent.FieldFooterExpressions
        End Get
        Set(value As RecordFooterExpression)
            Me.Parent.FieldFooterExpressions = value
        End Set
    End Property

    ''' <summary>
    ''' The grid name FieldHeaderIcon maps to the parent's HeaderIcon member.
    ''' </summary>
    <Editor(GetType(IconPickerEditor), GetType(UITypeEditor))>
    <Category("01. Display"), Description("Header icon [if page display style is Table]")>
    Property FieldHeaderIcon As String
        Get
            Return Me.Parent.HeaderIcon
        End Get
        Set(value As String)
            Me.Parent.HeaderIcon = value
        End Set
    End Property

    ''' <summary>
    ''' DisplayName shows this as ColumnWidthOrClass in the grid while code and the parent still use
    ''' ColumnWidth; the text, such as 100px or --col-sm-4--, is passed through unparsed here.
    ''' </summary>
    <Category("01. Display"), Description("Set the column width or class for the field Example (100px , 30% , --col-sm-4--, --fit--)"), DisplayName("ColumnWidthOrClass")>
    Property ColumnWidth As String
        Get
            Return Me.Parent.ColumnWidth
        End Get
        Set(value As String)
            Me.Parent.ColumnWidth = value
        End Set
    End Property


    <Category("01. Display"), DisplayName("Display Label"), Description("The Display label for the field")>
    Property Display As String
        Get
            Return Me.Parent.Display
        End Get
        Set(value As String)
            Me.Parent.Display = value
        End Set
    End Property

    <Category("01. Display"), DisplayName("Sortable"), Description("Sort table record according to the field value in asceding or descending order")>
    Property Sortable As Boolean
        Get
            Return Me.Parent.Sortable
        End Get
        Set(value As Boolean)
            Me.Parent.Sortable = value
        End Set
    End Property

#Region "Check Props"
    ''' <summary>
    ''' Stored on this view with default "true", not on the parent, so a fresh instance over the
    ''' same parent starts again from "true".
    ''' </summary>
    <Category("02. Check Properties"), Description("Value which indicate that the checkbox is checked eg. (1, true, yes ...)")>
    Property CheckValue As String = "true"
#End Region

End Class

''' <summary>
''' View for a field rendered as text in a list, adding a master-detail relation, a page link,
''' record formatting and inline edit settings.
''' </summary>
<Serializable>
Public Class FieldDisplayListTagTextProp

    ''' <summary>
    ''' Late bound like the other views; the constructor below also reaches through it to MeProp.
    ''' </summary>
    Private Parent As Object

    Sub New(ByVal ParentClass As Object)
        Me.Parent = ParentClass
        ' Built eagerly from the parent's MeProp.FieldTable.Name and MeProp.FieldName, so the
        ' parent must already expose MeProp with a FieldTable when this view is created, or the
        ' constructor throws. The relation is made once here and is not rebuilt if the parent's
        ' table or field changes later.
        Me.RecordDetailRelation = New RecordDetailRelation(Me.Parent.MeProp.FieldTable.Name, Me.Parent.MeProp.FieldName)
    End Sub

    <Category("01. Display"), Description("How to render the field record with html view. you can use custom display and provide your own custom view")>
    Property DisplayType As FieldDisplayStyle
        Get
            Return Me.Parent.DisplayType
        End Get
        Set(value As FieldDisplayStyle)
            Me.Parent.DisplayType = value
        End Set
    End Property

    ''' <summary>
    ''' Auto-property kept on this view rather than forwarded, so the relation set through
    ''' PageDetailRelationEditor lives with this object.
    ''' </summary>
    <Browsable(True)>
    <Editor(GetType(PageDetailRelationEditor), GetType(UITypeEditor))>
    <Category("02 Master Detail Relation")>
    <DisplayName("Master Detail Relation Page")>
    <Description("Set Master Detail Relationship For The Field Record")>
    Property RecordDetailRelation As RecordDetailRelation

    <Category("01. Display"), DisplayName("Sortable"), Description("Sort table record according To the field value In asceding Or descending order")>
    Property Sortable As Boolean
        Get
            Return Me.Parent.Sortable
        End Get
        Set(value As Boolean)
            Me.Parent.Sortable = value
        End Set
    End Property


    ''' <summary>
    ''' Free text forwarded to the parent's PageLink; it may carry a query string such as order_by
    ''' and order_type.
    ''' </summary>
    <Category("01. Display")>
    <TypeConverter(GetType(LinkActionList))>
    <DisplayName("Field Link"), Description("Link the current field view To a page.  you can Set your custom page example : products?order_by=datefield&order_type=desc")>
    Property PageLink As String
        Get
            Return Me.Parent.PageLink
        End Get
        Set(value As String)
            Me.Parent.PageLink = value
        End Set
    End Property

    ''' <summary>
    ''' The grid name FormatRecordField maps to the parent's RecordFilter member; the custom and
    ''' none views use the same mapping, so all three edit one stored value.
    ''' </summary>
    <Category("01. Display"), Description("PHP statements to format record field before display ")>
    <TypeConverter(GetType(RecordFormatList))>
    Property FormatRecordField As String
        Get
            Return Me.Parent.RecordFilter
        End Get
        Set(value As String)
            Me.Parent.RecordFilter = value
        End Set
    End Property

    <Category("01. Display")>
    <Editor(GetType(RecordFooterExpressionEditor), GetType(UITypeEditor))>
    <Description("PHP Expression that iterate through records and output a value")>
    Property FieldFooterExpression As RecordFooterExpression
        Get
            Return Me.Parent.FieldFooterExpressions
        End Get
        Set(value As RecordFooterExpression)
            Me.Parent.FieldFooterExpressions = value
        End Set
    End Property

    <Editor(GetType(IconPickerEditor), GetType(UITypeEditor))>
    <Category("01. Display"), Description("Header icon [if page display style is Table]")>
    Property FieldHeaderIcon As String
        Get
            Return Me.Parent.HeaderIcon
        End Get
        Set(value As String)
            Me.Parent.HeaderIcon = value
        End Set
    End Property

    <Category("01. Display"), Description("Set the column width or class for the field Example (100px , 30% , --col-sm-4--, , --fit--)"), DisplayName("ColumnWidthOrClass")>
    Property ColumnWidth As String
        Get
            Return Me.Parent.ColumnWidth
        End Get
        Set(value As String)
            Me.Parent.ColumnWidth = value
        End Set
    End Property


    <Category("01. Display"), DisplayName("Display Label"), Description("The Display title label for the field")>
    Property Display As String
        Get
            Return Me.Parent.Display
        End Get
        Set(value As String)
            Me.Parent.Display = value
        End Set
    End Property

#Region "Inline Edit"
    ''' <summary>
    ''' All inline edit settings are auto-properties held on this view with their defaults; none of
    ''' them is forwarded to the parent.
    ''' </summary>
    <Category("04. Inline Edit"), Description("Enable inline edit on this field")>
    Property InlineEdit As Boolean = True

    ''' <summary>
    ''' Defaults to the "--FromEditPage--" marker rather than a concrete control type.
    ''' </summary>
    <TypeConverter(GetType(EditFieldControlTypeList))>
    <Category("04. Inline Edit"), Description("Enable inline edit on this field")>
    Property EditFieldControlType As String = "--FromEditPage--"

    <Category("04. Inline Edit"), Description("Use Popover container for inline edit on this field")>
    Property UsePopoverDisplay As Boolean = True
    ''' <summary>
    ''' Per its description, this applies only when UsePopoverDisplay is True; nothing in this class
    ''' enforces that pairing.
    ''' </summary>
    <TypeConverter(GetType(InlineEditPlacementList))>
    <Category("04. Inline Edit"), Description("Position of of the Popover container. This only appies when UsePopoverDisplay=True")>
    Property Placement As String = "left"

    <TypeConverter(GetType(InlineEditActivateModeList))>
    <Category("04. Inline Edit"), Description("Event use to activate inline edit on a page field")>
    Property ActivateMode As String = "click"

    <TypeConverter(GetType(InlineEditShowButtonsList))>
    <Category("04. Inline Edit"), Description("Inline edit action button position. if set to false, buttons will not be display and will requires user to press the 'Enter Key' before value is saved")>
    Property ShowButtons As String = "left"
#End Region

End Class

''' <summary>
''' View for a field rendered by user code: CustomCode is forwarded to the parent's CustomCode
''' member and edited through CustomCodeEditor, and every property here forwards to the parent.
''' </summary>
<Serializable>
Public Class FieldDisplayListTagCustomProp

    ''' <summary>
    ''' Same late-bound parent reference as the other views; this class keeps no state of its own.
    ''' </summary>
    Private Parent As Object
    Sub New(ByVal ParentClass As Object)
        Me.Parent = ParentClass
    End Sub

    <Category("01. Display"), Description("How to render the field record with html view. you can use custom display and provide your own custom view")>
    Property DisplayType As FieldDisplayStyle
        Get
            Return Me.Parent.DisplayType
        End Get
        Set(value As FieldDisplayStyle)
            Me.Parent.DisplayType = value
        End Set
    End Property


    <Category("01. Display"), DisplayName("Sortable"), Description("Sort table record according to the field value in asceding or descending order")>
    Property Sortable As Boolean
        Get
            Return Me.Parent.Sortable
        End Get
        Set(value As Boolean)
            Me.Parent.Sortable = value
        End Set
    End Property


    ''' <summary>
    ''' The code text is held by the parent, so switching DisplayType away and back through any view
    ''' keeps it.
    ''' </summary>
    <Editor(GetType(CustomCodeEditor), GetType(UITypeEditor))>
    <Category("01. Display"), Description("Edit Your own custom view code")>
    Property CustomCode As String
        Get
            Return Me.Parent.CustomCode
        End Get
        Set(value As String)
            Me.Parent.CustomCode = value
        End Set
    End Property

    <TypeConverter(GetType(RecordFormatList))>
    <Category("01. Display"), Description("PHP statements to format record field before display ")>
    Property FormatRecordField As String
        Get
            Return Me.Parent.RecordFilter
        End Get
        Set(value As String)
            Me.Parent.RecordFilter = value
        End Set
    End Property

    <Category("01. Display")>
    <Editor(GetType(RecordFooterExpressionEditor), GetType(UITypeEditor))>
    <Description("PHP Expression that iterate through records and output a value")>
    Property FieldFooterExpression As RecordFooterExpression
        Get
            Return Me.Parent.FieldFooterExpressions
        End Get
        Set(value As RecordFooterExpression)
            Me.Parent.FieldFooterExpressions = value
        End Set
    End Property

    <Editor(GetType(IconPickerEditor), GetType(UITypeEditor))>
    <Category("01. Display"), Description("Header icon [if page display style is Table]")>
    Property FieldHeaderIcon As String
        Get
            Return Me.Parent.HeaderIcon
        End Get
        Set(value As String)
            Me.Parent.HeaderIcon = value
        End Set
    End Property

    <Category("01. Display"), Description("Set the column width or class for the field Example (100px , 30% , --col-sm-4--, --fit--)"), DisplayName("ColumnWidthOrClass")>
    Property ColumnWidth As String
        Get
            Return Me.Parent.ColumnWidth
        End Get
        Set(value As String)
            Me.Parent.ColumnWidth = value
        End Set
    End Property


    <Category("01. Display"), DisplayName("Display Label"), Description("The Display title label for the field")>
    Property Display As String
        Get
            Return Me.Parent.Display
        End Get
        Set(value As String)
            Me.Parent.Display = value
        End Set
    End Property

End Class

''' <summary>
''' Smallest view, with only DisplayType and record formatting, both forwarded to the parent; it
''' holds no own state and exposes no label, width or icon settings.
''' </summary>
<Serializable>
Public Class FieldDisplayNoneTagCustomProp

    Private Parent As Object
    Sub New(ByVal ParentClass As Object)
        Me.Parent = ParentClass
    End Sub

    ''' <summary>
    ''' Every view exposes DisplayType, so the style can be changed back from this view as well.
    ''' </summary>
    <Category("01. Display"), Description("How to render the field record with html view. you can use custom display and provide your own custom view")>
    Property DisplayType As FieldDisplayStyle
        Get
            Return Me.Parent.DisplayType
        End Get
        Set(value As FieldDisplayStyle)
            Me.Parent.DisplayType = value
        End Set
    End Property


    ''' <summary>
    ''' Edits the same parent RecordFilter value as the text and custom views.
    ''' </summary>
    <TypeConverter(GetType(RecordFormatList))>
    <Category("01. Display"), Description("PHP statements to format record field before display ")>
    Property FormatRecordField As String
        Get
            Return Me.Parent.RecordFilter
        End Get
        Set(value As String)
            Me.Parent.RecordFilter = value
        End Set
    End Property

End Class
