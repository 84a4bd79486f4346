' Holds the designer settings that control how one view field is displayed, and builds the
' HTML/PHP snippet used when that field is rendered with a custom layout. FieldDisplayViewTagProp
' owns the real state. Its constructor sets a default label and snippet, then creates one settings
' object per display style and passes itself to each as the parent. The image, star-rating and
' progress-bar objects shown here forward most properties to that parent, so an edit made through
' any of them changes the same shared values. Each keeps only its style-specific settings locally.
Imports System.ComponentModel

''' <summary>
''' The owning settings object for one ActionViewField. Every per-style wrapper reads and writes its
''' shared values, so a label, link or width set through one wrapper is what all the others show.
''' </summary>
<Serializable()> Public Class FieldDisplayViewTagProp

    Public PageType As String = ""
    ''' <summary>
    ''' The field these settings belong to. Its alias or name becomes the PHP array key. Its page's
    ''' list display type picks the custom template, and its table's primary-key state gates
    ''' PageLink, so it must be set before DisplayType or PageLink is assigned.
    ''' </summary>
    Public MeProp As ActionViewField
    Private _PlainTextProperties As FieldDisplayListTagTextProp
    Private _ImageTagProperties As FieldDisplayListTagImageProp
    Private _CustomTagProperties As FieldDisplayListTagCustomProp
    Private _NoneTagProperties As FieldDisplayNoneTagCustomProp
    Private _StarRatingTagProperties As FieldDisplayListTagStarRatingProp
    Private _ProgressBarTagProperties As FieldDisplayListTagProgressBarProp
    Private _CheckButtonTagProperties As FieldDisplayListTagCheckButtonProp
    ''' <summary>
    ''' Display is set before CustomCode because the default snippet embeds the label text. The
    ''' snippet is built once here, so later changes to Display or the alias do not update it.
    ''' </summary>
    Public Sub New(ByVal field As ActionViewField)
        Display = AppFunc.MakeTextReadable(field.FieldName)
        MeProp = field
        ' The alias wins over the field name as the PHP key. For example, alias "total" yields
        ' $data['total'], and with no alias the raw field name is used.
        If field.FieldAlias <> "" Then
            CustomCode = "<div>" + Display + " : <strong><?php echo $data['" + field.FieldAlias + "']; ?></strong></div>"
        Else

            CustomCode = "<div>" + Display + " : <strong><?php echo $data['" + field.FieldName + "']; ?></strong></div>"
        End If
        ' The wrappers are created last and given Me rather than copies of the values, so they
        ' read the label and snippet set above live. These assignments use the property setters,
        ' not DisplayType, so setActiveActionFieldProperties is not called during construction.
        PlainTextProperties = New FieldDisplayListTagTextProp(Me)
        ImageTagProperties = New FieldDisplayListTagImageProp(Me)
        CustomTagProperties = New FieldDisplayListTagCustomProp(Me)
        NoneTagProperties = New FieldDisplayNoneTagCustomProp(Me)
        StarRatingTagProperties = New FieldDisplayListTagStarRatingProp(Me)
        ProgressBarTagProperties = New FieldDisplayListTagProgressBarProp(Me)
        CheckButtonTagProperties = New FieldDisplayListTagCheckButtonProp(Me)
    End Sub
    Public Property PlainTextProperties As FieldDisplayListTagTextProp
        Set(ByVal value As FieldDisplayListTagTextProp)
            _PlainTextProperties = value
        End Set
        Get
            Return _PlainTextProperties
        End Get
    End Property
    Public Property ImageTagProperties As FieldDisplayListTagImageProp
        Set(ByVal value As FieldDisplayListTagImageProp)
            _ImageTagProperties = value
        End Set
        Get
            Return _ImageTagProperties
        End Get
    End Property
    Public Property CustomTagProperties As FieldDisplayListTagCustomProp
        Set(ByVal value As FieldDisplayListTagCustomProp)
            _CustomTagProperties = value
        End Set
        Get
            Return _CustomTagProperties
        End Get
    End Property
    Public Property NoneTagProperties As FieldDisplayNoneTagCustomProp
        Set(ByVal value As FieldDisplayNoneTagCustomProp)
            _NoneTagProperties = value
        End Set
        Get
            Return _NoneTagProperties
        End Get
    End Property
    Public Property StarRatingTagProperties As FieldDisplayListTagStarRatingProp
        Set(ByVal value As FieldDisplayListTagStarRatingProp)
            _StarRatingTagProperties = value
        End Set
        Get
            Return _StarRatingTagProperties
        End Get
    End Property
    Public Property ProgressBarTagProperties As FieldDisplayListTagProgressBarProp
        Set(ByVal value As FieldDisplayListTagProgressBarProp)
            _ProgressBarTagProperties = value
        End Set
        Get
            Return _ProgressBarTagProperties
        End Get
    End Property
    Public Property CheckButtonTagProperties As FieldDisplayListTagCheckButtonProp
        Set(ByVal value As FieldDisplayListTagCheckButtonProp)
            _CheckButtonTagProperties = value
        End Set
        Get
            Return _CheckButtonTagProperties
        End Get
    End Property
    ''' <summary>
    ''' The backing field starts at PlainText. It is written directly here, so the default never
    ''' triggers the Custom regeneration in the setter below.
    ''' </summary>
    Private _viewtag As FieldDisplayStyle = FieldDisplayStyle.PlainText
    ''' <summary>
    ''' Only assigning Custom rebuilds CustomCode. Switching to any other style leaves the previous
    ''' CustomCode in place. Assigning Custom again discards any hand edits to CustomCode and
    ''' rebuilds it from the template.
    ''' </summary>
    Public Property DisplayType As FieldDisplayStyle
        Set(ByVal value As FieldDisplayStyle)
            _viewtag = value
            If value = FieldDisplayStyle.Custom Then
                ' The table template is the default. The custom-group template replaces it only
                ' when the owning list page uses the Grid display style.
                Dim tmpfile As String = FormHome.CodeViews("view_group_table")
                If MeProp.AcPage.ListPageProperty.DisplayType = ListPageDisplayStyle.Grid Then
                    tmpfile = FormHome.CodeViews("view_group_custom")
                End If
                Dim fieldalias As String = ""
                If MeProp.FieldAlias <> "" Then
                    fieldalias = MeProp.FieldAlias
                Else
                    fieldalias = MeProp.FieldName
                End If
                ' The placeholders are filled in this order: value, name, label, icon. The label
                ' and icon are taken as they are at this moment, so setting HeaderIcon after
                ' choosing Custom does not reach the generated code.
                tmpfile = FormHome.ReplacePseudoCode(tmpfile, "fieldvalue", "<?php echo $data['" + fieldalias + "']; ?>", False, False)
                tmpfile = FormHome.ReplacePseudoCode(tmpfile, "fieldname", fieldalias, False, False)
                tmpfile = FormHome.ReplacePseudoCode(tmpfile, "fieldlabel", Display, False, False)
                tmpfile = FormHome.ReplacePseudoCode(tmpfile, "headericon", HeaderIcon, False, False)
                CustomCode = tmpfile
            End If
            ' Runs on every assignment, whatever the style, and only after CustomCode has been
            ' regenerated, so it sees the new snippet.
            FormHome.setActiveActionFieldProperties()
        End Set
        Get
            Return _viewtag
        End Get
    End Property
    ''' <summary>
    ''' This is shared by every wrapper's Sortable property, so toggling it in one style view
    ''' toggles it in all.
    ''' </summary>
    Public Property Sortable As Boolean = False

    Private _clickaction As String = ""
    ''' <summary>
    ''' The value is either an entry from FormHome.LinkActionTypeList or free text such as a page
    ''' path with query string. The setter checks list entries against the active table type.
    ''' </summary>
    <TypeConverter(GetType(LinkActionList))>
    <CategoryAttribute("Field Design"),
    Description("02. Field Links To!")>
    Public Property PageLink As String
        Set(ByVal value As String)
            ' The table type is compared in lower case, so "CustomView" and "customview" take the
            ' same branch.
            If FormHome.ActTable.Type.ToLower <> "customview" Then
                ' For ordinary tables, only the second list entry needs a primary key. When the
                ' field's table has none, the link is cleared rather than left at its old value,
                ' and the setter exits early.
                If value = FormHome.LinkActionTypeList.ElementAt(1) And MeProp.FieldTable.HasPrimaryKey = False Then
                    MsgBox("Please select a field as the primary before you can set link to view record", Title:="Primary Key field not defined")
                    _clickaction = ""
                    Exit Property
                End If
                _clickaction = value
            Else
                ' For customview tables, any non-empty value from the action list is refused, and
                ' the previous link is kept unchanged. An empty string or free text that is not in
                ' the list is still stored.
                If FormHome.LinkActionTypeList.Contains(value) And value <> "" Then
                    MsgBox("Cannnot set " + value + " on a CustomView Type")
                Else
                    _clickaction = value
                End If
            End If
        End Set
        Get
            Return _clickaction
        End Get
    End Property

    ''' <summary>
    ''' Set by the constructor and by DisplayType when Custom is chosen. It can also be edited
    ''' directly, and nothing checks it.
    ''' </summary>
    Private _CustomCode As String = ""
    <CategoryAttribute("Field Design"),
    DescriptionAttribute("Data Type")>
    Public Property CustomCode As String
        Set(ByVal value As String)
            _CustomCode = value
        End Set
        Get
            Return _CustomCode
        End Get
    End Property
    ''' <summary>
    ''' The label text embedded into CustomCode when that snippet is built. Changing it afterwards
    ''' alters only the label, not any snippet already generated.
    ''' </summary>
    Private _Display As String = ""
    <CategoryAttribute("02. Image Properties"),
    DisplayNameAttribute("Display Label"),
    DescriptionAttribute("Data Type")>
    Public Property Display As String
        Set(ByVal value As String)
            _Display = value
        End Set
        Get
            Return _Display
        End Get
    End Property
    ''' <summary>
    ''' Defaults to 400 by 400. It is read back through the image wrapper's ImageResizeDimesion.
    ''' </summary>
    Private _ImageResizeDimesion As New Size(400, 400)
    <CategoryAttribute("03. Image Properties"),
       DescriptionAttribute("Data Type")>
    Public Property ImageResizeDimesion As Size
        Set(ByVal value As Size)
            _ImageResizeDimesion = value
        End Set
        Get
            Return _ImageResizeDimesion
        End Get
    End Property
    ''' <summary>
    ''' A free-form string with no validation. It is stored exactly as typed through any wrapper's
    ''' ColumnWidthOrClass property.
    ''' </summary>
    Private _ColumnWidth As String = ""
    Public Property ColumnWidth As String
        Set(ByVal value As String)
            _ColumnWidth = value
        End Set
        Get
            Return _ColumnWidth
        End Get
    End Property


    ''' <summary>
    ''' Exposed to the user as FormatRecordField on the image wrapper, so that name and this one
    ''' refer to the same stored text.
    ''' </summary>
    Private _RecordFilter As String = ""
    <CategoryAttribute("02. Edit Page"),
     DescriptionAttribute("Default Value")>
    Public Property RecordFilter As String
        Set(ByVal value As String)
            _RecordFilter = value
        End Set
        Get
            Return _RecordFilter
        End Get
    End Property
    ''' <summary>
    ''' Each owner creates its own expression object. It is hidden from the property grid and edited
    ''' only through the wrappers, all of which return this same instance.
    ''' </summary>
    Private _FieldFooterExpressions As New RecordFooterExpression
    <Browsable(False)>
    Public Property FieldFooterExpressions As RecordFooterExpression
        Set(ByVal value As RecordFooterExpression)
            _FieldFooterExpressions = value
        End Set
        Get
            Return _FieldFooterExpressions
        End Get
    End Property
    ''' <summary>
    ''' Fills the headericon placeholder when a Custom snippet is generated.
    ''' </summary>
    Private _HeaderIcon As String = ""
    Public Property HeaderIcon As String
        Set(ByVal value As String)
            _HeaderIcon = value
        End Set
        Get
            Return _HeaderIcon
        End Get
    End Property
End Class
''' <summary>
''' Image-style settings shown in the property grid. Everything except MaxImages is forwarded to the
''' owning FieldDisplayViewTagProp.
''' </summary>
<Serializable()> Public Class FieldDisplayListTagImageProp

    ''' <summary>
    ''' Typed as Object, so every Parent member access is late-bound. A parent without the named
    ''' property fails at run time, not at compile time.
    ''' </summary>
    Private Parent As Object
    Public Sub New(ByVal ParentClass As Object)
        Parent = ParentClass
    End Sub
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("How to render the field record with html view. you can use custom display and provide your own custom view")>
    Public Property DisplayType As FieldDisplayStyle
        Set(ByVal value As FieldDisplayStyle)
            ' This goes through the owner's DisplayType setter, so choosing Custom here
            ' regenerates the owner's CustomCode and refreshes the active field properties.
            Parent.DisplayType = value
        End Set
        Get
            Return Parent.DisplayType
        End Get
    End Property
    <CategoryAttribute("01. Display")>
    <TypeConverter(GetType(LinkActionList))>
    <DisplayName("Field Link"),
         Description("Link the current field view to a page.  you can set your custom page example : products?order_by=datefield&order_type=desc")>
    Public Property PageLink As String
        Set(ByVal value As String)
            ' Subject to the owner's PageLink rules, so a value set here can be refused or cleared
            ' depending on the table type and primary key.
            Parent.PageLink = value
        End Set
        Get
            Return Parent.PageLink
        End Get
    End Property
    <CategoryAttribute("01. Display")>
    <TypeConverter(GetType(RecordFormatList))>
    <Description("PHP statements to format record field before display ")>
    Public Property FormatRecordField As String
        Set(ByVal value As String)
            ' Reads and writes the owner's RecordFilter under a different display name.
            Parent.RecordFilter = value
        End Set
        Get
            Return Parent.RecordFilter
        End Get
    End Property

    <CategoryAttribute("01. Display"),
         Editor(GetType(RecordFooterExpressionEditor), GetType(System.Drawing.Design.UITypeEditor)),
         Description("PHP Expression that iterate through records and output a value")>
    Public Property FieldFooterExpression As RecordFooterExpression
        Set(ByVal value As RecordFooterExpression)
            ' Replaces the owner's shared expression object, which the star-rating and
            ' progress-bar wrappers also return.
            Parent.FieldFooterExpressions = value
        End Set
        Get
            Return Parent.FieldFooterExpressions
        End Get
    End Property
    <CategoryAttribute("01. Display"),
    Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor)),
    Description("Header icon [if page display style is Table]")>
    Public Property FieldHeaderIcon As String
        Set(ByVal value As String)
            Parent.HeaderIcon = value
        End Set
        Get
            Return Parent.HeaderIcon
        End Get
    End Property
    <CategoryAttribute("01. Display"),
         Description("Set the column width or class for the field Example (100px , 30% , --col-sm-4--, --fit--)"),
         DisplayName("ColumnWidthOrClass")>
    Public Property ColumnWidth As String
        Set(ByVal value As String)
            Parent.ColumnWidth = value
        End Set
        Get
            Return Parent.ColumnWidth
        End Get
    End Property
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("The Display label for the field"),
     DisplayName("Display Label")>
    Public Property Display As String
        Set(ByVal value As String)
            Parent.Display = value
        End Set
        Get
            Return Parent.Display
        End Get
    End Property
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("Sort table record according to the field value in asceding or descending order"),
     DisplayName("Sortable")>
    Public Property Sortable As Boolean
        Set(ByVal value As Boolean)
            Parent.Sortable = value
        End Set
        Get
            Return Parent.Sortable
        End Get
    End Property
    <CategoryAttribute("02. Image Properties"),
         Description("Scale | Resize Image Dimension")>
    Public Property ImageResizeDimesion As Size
        Set(ByVal value As Size)
            Parent.ImageResizeDimesion = value
        End Set
        Get
            ' The late-bound read returns an Object. A Nothing result falls back to an empty Size,
            ' and anything else is unboxed with CType.
            Dim c = Parent.ImageResizeDimesion
            If c Is Nothing Then Return New Size
            Return CType(c, Size)
        End Get
    End Property
    ''' <summary>
    ''' Kept on this wrapper, not on the owner, so only the image style carries it. It is a string
    ''' defaulting to "1", and its description treats empty as "display all".
    ''' </summary>
    Private _MaxImages As String = "1"
    <CategoryAttribute("02. Image Properties"),
         Description("Maximum number of images to display if multiple images. Leave empty to display all")>
    Public Property MaxImages As String
        Set(ByVal value As String)
            _MaxImages = value
        End Set
        Get
            Return _MaxImages
        End Get
    End Property
End Class
''' <summary>
''' Star-rating style settings. The shared display properties forward to the owner as in the image
''' wrapper, but there is no PageLink or FormatRecordField here, so those values can only be changed
''' through the other wrappers or the owner.
''' </summary>
<Serializable()> Public Class FieldDisplayListTagStarRatingProp

    Private Parent As Object
    Public Sub New(ByVal ParentClass As Object)
        Parent = ParentClass
    End Sub
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("How to render the field record with html view. you can use custom display and provide your own custom view")>
    Public Property DisplayType As FieldDisplayStyle
        Set(ByVal value As FieldDisplayStyle)
            ' Goes through the owner's DisplayType setter, with the same Custom regeneration and
            ' refresh call.
            Parent.DisplayType = value
        End Set
        Get
            Return Parent.DisplayType
        End Get
    End Property
    <CategoryAttribute("01. Display"),
         Editor(GetType(RecordFooterExpressionEditor), GetType(System.Drawing.Design.UITypeEditor)),
         Description("PHP Expression that iterate through records and output a value")>
    Public Property FieldFooterExpression As RecordFooterExpression
        Set(ByVal value As RecordFooterExpression)
            Parent.FieldFooterExpressions = value
        End Set
        Get
            Return Parent.FieldFooterExpressions
        End Get
    End Property
    <CategoryAttribute("01. Display"),
    Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor)),
    Description("Header icon [if page display style is Table]")>
    Public Property FieldHeaderIcon As String
        Set(ByVal value As String)
            Parent.HeaderIcon = value
        End Set
        Get
            Return Parent.HeaderIcon
        End Get
    End Property
    <CategoryAttribute("01. Display"),
         Description("Set the column width or class for the field Example (100px , 30% , --col-sm-4--, --fit--)"),
         DisplayName("ColumnWidthOrClass")>
    Public Property ColumnWidth As String
        Set(ByVal value As String)
            Parent.ColumnWidth = value
        End Set
        Get
            Return Parent.ColumnWidth
        End Get
    End Property
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("The Display label for the field"),
     DisplayName("Display Label")>
    Public Property Display As String
        Set(ByVal value As String)
            Parent.Display = value
        End Set
        Get
            Return Parent.Display
        End Get
    End Property
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("Sort table record according to the field value in asceding or descending order"),
     DisplayName("Sortable")>
    Public Property Sortable As Boolean
        Set(ByVal value As Boolean)
            Parent.Sortable = value
        End Set
        Get
            Return Parent.Sortable
        End Get
    End Property
    ''' <summary>
    ''' A local setting stored as a string, defaulting to "5", and not shared with the owner or the
    ''' other wrappers.
    ''' </summary>
    Private _NumberOfStars As String = "5"
    <CategoryAttribute("02. Star Properties"),
         Description("Maximum number of images to display if multiple images. Leave empty to display all")>
    Public Property NumberOfStars As String
        Set(ByVal value As String)
            _NumberOfStars = value
        End Set
        Get
            Return _NumberOfStars
        End Get
    End Property
End Class
''' <summary>
''' Progress-bar style settings. The shared display properties forward to the owner, and the range
''' and styling options are kept on this object.
''' </summary>
<Serializable()> Public Class FieldDisplayListTagProgressBarProp

    Private Parent As Object
    Public Sub New(ByVal ParentClass As Object)
        Parent = ParentClass
    End Sub
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("How to render the field record with html view. you can use custom display and provide your own custom view")>
    Public Property DisplayType As FieldDisplayStyle
        Set(ByVal value As FieldDisplayStyle)
            ' Goes through the owner's DisplayType setter, so choosing Custom here also rebuilds
            ' the owner's snippet.
            Parent.DisplayType = value
        End Set
        Get
            Return Parent.DisplayType
        End Get
    End Property
    <CategoryAttribute("01. Display"),
         Editor(GetType(RecordFooterExpressionEditor), GetType(System.Drawing.Design.UITypeEditor)),
         Description("PHP Expression that iterate through records and output a value")>
    Public Property FieldFooterExpression As RecordFooterExpression
        Set(ByVal value As RecordFooterExpression)
            Parent.FieldFooterExpressions = value
        End Set
        Get
            Return Parent.FieldFooterExpressions
        End Get
    End Property
    <CategoryAttribute("01. Display"),
    Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor)),
    Description("Header icon [if page display style is Table]")>
    Public Property FieldHeaderIcon As String
        Set(ByVal value As String)
            Parent.HeaderIcon = value
        End Set
        Get
            Return Parent.HeaderIcon
        End Get
    End Property
    <CategoryAttribute("01. Display"),
         Description("Set the column width or class for the field Example (100px , 30% , --col-sm-4--, --fit--)"),
         DisplayName("ColumnWidthOrClass")>
    Public Property ColumnWidth As String
        Set(ByVal value As String)
            Parent.ColumnWidth = value
        End Set
        Get
            Return Parent.ColumnWidth
        End Get
    End Property
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("The Display label for the field"),
     DisplayName("Display Label")>
    Public Property Display As String
        Set(ByVal value As String)
            Parent.Display = value
        End Set
        Get
            Return Parent.Display
        End Get
    End Property
    <CategoryAttribute("01. Display"),
     DescriptionAttribute("Sort table record according to the field value in asceding or descending order"),
     DisplayName("Sortable")>
    Public Property Sortable As Boolean
        Set(ByVal value As Boolean)
            Parent.Sortable = value
        End Set
        Get
            Return Parent.Sortable
        End Get
    End Property
    ''' <summary>
    ''' Stored as a string, defaulting to "100". Per its description, it is the value the bar's
    ''' percentage is measured against. Nothing here checks that it is numeric or non-zero.
    ''' </summary>
    Private _MaxValue As String = "100"
    <CategoryAttribute("02. Progress Bar Properties"),
         Description("Maximum value in which in the percentage of the progress bar is calculated")>
    Public Property MaxValue As String
        Set(ByVal value As String)
            _MaxValue = value
        End Set
        Get
            Return _MaxValue
        End Get
    End Property
    ''' <summary>
    ''' Holds the whole class attribute as one space-separated string. Replacing it replaces all
    ''' three default classes, not just one of them.
    ''' </summary>
    Private _ProgressBarClass As String = "progress-bar progress-bar-striped progress-bar-primary" 'default class for bootstrap
    <CategoryAttribute("02. Progress Bar Properties"),
         Description("Progress bar display style. (check Bootstrap class)")>
    Public Property ProgressBarClass As String
        Set(ByVal value As String)
            _ProgressBarClass = value
        End Set
        Get
            Return _ProgressBarClass
        End Get
    End Property
End Class
