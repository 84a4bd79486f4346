''' <summary>
''' Wraps designer fields in objects for a property grid. FormTagRadioProperties and
''' FormTagCheckboxProperties forward most properties to the ActionFormField given to their
''' constructor, so a grid edit changes that field directly. Only the display style, and for
''' checkboxes the checked and unchecked labels and values and the checked flag, stay in the
''' wrapper. FieldDisplayListTagProp holds the display settings for one list column, seeded from an
''' ActionListField. Some of its setters copy values to a view-page field and call FormHome, so they
''' rely on FormHome's active table and field being set. DataTableHeader is a plain serializable bag
''' of column options.
''' </summary>
<Serializable>
Public Class FormTagRadioProperties
    ''' <summary>
    ''' Shared target of every forwarding property, assigned only in the constructor; each
    ''' forwarding getter and setter dereferences it, so it must not be Nothing.
    ''' </summary>
    Dim Parent As ActionFormField
    ''' <summary>
    ''' Kept in the wrapper rather than on Parent, so it starts as "Custom Inline" for each new
    ''' wrapper, whatever the field holds.
    ''' </summary>
    Private _DisplayAs As String = "Custom Inline"
    Sub New(ByVal _parent As ActionFormField)
        Parent = _parent
    End Sub
    ''' <summary>
    ''' Grid edits through SqlDataSourceEditor land directly in Parent.DataSource; there is no local
    ''' copy to keep in sync.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(SqlDataSourceEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    System.ComponentModel.DisplayName("Options List Data Source"), _
    System.ComponentModel.Category("1. Control Properties"), _
    System.ComponentModel.Description("Set Datasource For The Control")> _
    Public Property OptionListDataSource() As String
        Get
            Return Parent.DataSource
        End Get
        Set(value As String)
            Parent.DataSource = value
        End Set
    End Property
    <System.ComponentModel.Category("2. Validation")> _
    Public Property Required() As Boolean
        Get
            Return Parent.Required
        End Get
        Set(value As Boolean)
            Parent.Required = value
        End Set
    End Property
    ''' <summary>
    ''' The RadiobuttonDisplayStyleList converter supplies the grid's choices, but the setter stores
    ''' any string without checking it.
    ''' </summary>
    <System.ComponentModel.Category("1. Control Properties"), _
    System.ComponentModel.TypeConverterAttribute(GetType(RadiobuttonDisplayStyleList)), _
    System.ComponentModel.Description("Display style of the radio control")> _
    Public Property DisplayAs() As String
        Get
            Return _DisplayAs
        End Get
        Set(value As String)
            _DisplayAs = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    System.ComponentModel.Category("1. Control Properties"), _
    System.ComponentModel.Description("Set Descriptive Message About The Field Data")> _
    Public Property HelpBlock() As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"),
    System.ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle() As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"), System.ComponentModel.Description("Disabled Control")>
    Public Property Disabled() As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"), System.ComponentModel.Description("Field Header Title | Labels")>
    Public Property DisplayTitle() As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes Parent.DefaultValue as is, unlike the checkbox OptionValue, which
    ''' substitutes "true" for an empty value.
    ''' </summary>
    <System.ComponentModel.Category("1. Control Properties"), System.ComponentModel.Description("Default Checked Option Value"), System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBind))>
    Public Property DefaultCheckedValue() As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    ''' <summary>
    ''' With no Category attribute, the grid puts this property in its default group rather than
    ''' under "1. Control Properties".
    ''' </summary>
    <System.ComponentModel.Description("Field Width"), System.ComponentModel.TypeConverterAttribute(GetType(GridColumnList))>
    Public Property FieldWidth() As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(value As String)
            Parent.FieldWidth = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(EventJSEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents() As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(value As String)
            Parent.ClientEvents = value
        End Set
    End Property
End Class
''' <summary>
''' Checkbox counterpart of the radio wrapper. Some setters here also notify FormHome after storing
''' the value, and several values live only in the private fields declared at the end of the class.
''' </summary>
<Serializable>
Public Class FormTagCheckboxProperties
    Sub New(ByVal _parent As ActionFormField)
        Parent = _parent
    End Sub
    <System.ComponentModel.Editor(GetType(SqlDataSourceEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    System.ComponentModel.DisplayName("Options List Data Source"), _
    System.ComponentModel.Category("1. Control Properties"), _
    System.ComponentModel.Description("Set Datasource For The Control"), _
    System.ComponentModel.Browsable(True)> _
    Public Property OptionListDataSource() As String
        Get
            Return Parent.DataSource
        End Get
        Set(value As String)
            Parent.DataSource = value
            ' Runs only after Parent.DataSource holds the new value, so
            ' FormHome.SetCheckboxFieldProperties sees the updated source.
            FormHome.SetCheckboxFieldProperties()
        End Set
    End Property
    <System.ComponentModel.Category("2. Validation")> _
    Public Property Required() As Boolean
        Get
            Return Parent.Required
        End Get
        Set(value As Boolean)
            Parent.Required = value
        End Set
    End Property
    ''' <summary>
    ''' There is no field of its own here; the value is kept in Parent.MaxLength.
    ''' </summary>
    <System.ComponentModel.Category("2. Validation"), System.ComponentModel.Browsable(True)>
    Public Property MaxSelect() As Integer
        Get
            Return Parent.MaxLength
        End Get
        Set(value As Integer)
            Parent.MaxLength = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"), _
    System.ComponentModel.TypeConverterAttribute(GetType(CheckboxDisplayStyleList)), _
    System.ComponentModel.Description("Display style of the check control")> _
    Public Property DisplayAs() As String
        Get
            ' _displayas is declared at the end of the class with the default "Custom Inline".
            Return _displayas
        End Get
        Set(value As String)
            _displayas = value
            ' The display style is stored first, then FormHome.SetFieldTagProperties is called
            ' with the new value already in place.
            FormHome.SetFieldTagProperties()
        End Set
    End Property
    ''' <summary>
    ''' This label and the three properties after it live only in the wrapper and never touch
    ''' Parent. Their defaults are "True", "true", "False" and "false".
    ''' </summary>
    <System.ComponentModel.Browsable(True)>
    Public Property CheckedLabel() As String
        Get
            Return _CheckedLabel
        End Get
        Set(value As String)
            _CheckedLabel = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)>
    Public Property CheckedValue() As String
        Get
            Return _Checkedvalue
        End Get
        Set(value As String)
            _Checkedvalue = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)>
    Public Property UnCheckedLabel() As String
        Get
            Return _UnCheckedLabel
        End Get
        Set(value As String)
            _UnCheckedLabel = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)>
    Public Property UnCheckedValue() As String
        Get
            Return _UnCheckedValue
        End Get
        Set(value As String)
            _UnCheckedValue = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    System.ComponentModel.Category("1. Control Properties"),
        System.ComponentModel.Browsable(True),
        System.ComponentModel.Description("Set Descriptive Message About The Field Data")> _
    Public Property HelpBlock() As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"), System.ComponentModel.Browsable(True),
    System.ComponentModel.Description("Field Header Title | Labels")>
    Public Property StartWithFieldSetTitle() As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"), System.ComponentModel.Browsable(True),
        System.ComponentModel.Description("Display Label")>
    Public Property DisplayTitle() As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"),
        System.ComponentModel.Description("Option Value (If Single)"),
        System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBind)),
        System.ComponentModel.Browsable(True)>
    Public Property OptionValue() As String
        Get
            ' An empty Parent.DefaultValue reads back as "true", and Nothing compares equal to ""
            ' in VB, so it does too. For example, "" gives "true" and "yes" gives "yes". Setting
            ' "" still stores "" on Parent.
            Dim defvalue As String
            If Parent.DefaultValue = "" Then
                defvalue = "true"
            Else
                defvalue = Parent.DefaultValue
            End If
            Return defvalue
        End Get
        Set(value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"), System.ComponentModel.Browsable(True),
        System.ComponentModel.Description("Option Label (If Single)")>
    Public Property OptionLabel() As String
        Get
            ' Reads and writes Parent.OptionLabel directly, the label counterpart of OptionValue.
            Return Parent.OptionLabel
        End Get
        Set(value As String)
            Parent.OptionLabel = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"),
    System.ComponentModel.Browsable(True),
         System.ComponentModel.Description("Set If The Control is Checked By Default When Single")>
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(value As Boolean)
            If value = True And OptionValue = "" Then
                OptionValue = "true"
            End If
            ' VB names are case-insensitive, so _Checked here is the _checked field declared
            ' below. The flag is stored only in the wrapper, and Parent is left unchanged.
            _Checked = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties"), System.ComponentModel.Browsable(True),
        System.ComponentModel.Description("Disabled Control")>
    Public Property Disabled() As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the GridColumnList converter like the radio wrapper, with its width kept in
    ''' Parent.FieldWidth.
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.Description("Field Width"), System.ComponentModel.TypeConverterAttribute(GetType(GridColumnList))>
    Public Property FieldWidth() As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(value As String)
            Parent.FieldWidth = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(EventJSEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents() As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(value As String)
            Parent.ClientEvents = value
        End Set
    End Property
    ''' <summary>
    ''' State held only by this wrapper. It starts as unchecked, with the checked pair as
    ''' "True"/"true" and the unchecked pair as "False"/"false".
    ''' </summary>
    Dim _checked As Boolean = False
    Dim Parent As ActionFormField
    Private _displayas As String = "Custom Inline"
    Private _CheckedLabel As String = "True"
    Private _CheckedValue As String = "true"
    Private _UnCheckedLabel As String = "False"
    Private _UnCheckedValue As String = "false"
End Class
''' <summary>
''' Every property defaults to Nothing except headerSort, which starts as False. Field names are
''' kept lower camel case as written.
''' </summary>
<Serializable>
Public Class DataTableHeader
    Public Property title As String
    Public Property titleFormatter As String
    Public Property field As String
    Public Property editor As String
    Public Property align As String
    Public Property headerSort As Boolean = False
    Public Property formatter As String
    Public Property formatterParams As String
    Public Property cellClick As String
End Class
''' <summary>
''' Display settings for a single list column, tied to the ActionListField kept in MeProp.
''' Sub-property objects for each display style receive this instance.
''' </summary>
<Serializable>
Public Class FieldDisplayListTagProp


    ''' <summary>
    ''' Seeds defaults from the field. Its PageLink assignments go through the PageLink setter
    ''' below, so they are checked against FormHome.ActTable and may show a message box. The later
    ''' checks win: a field named "email_phone" ends with "--CurrentFieldTelTo--", because the phone
    ''' check runs after the email check.
    ''' </summary>
    Sub New(ByVal [field] As ActionListField)
        Me.Display = MakeTextReadable(field.FieldName)

        MeProp = [field]
        ' In VB a Nothing alias also compares equal to "", so the field name is used then. For
        ' example, alias "cnt" yields <span><?php echo $data['cnt']; ?></span>.
        If [field].FieldAlias <> "" Then
            CustomCode = " <span><?php echo $data['" & [field].FieldAlias & "']; ?></span>"
        Else
            CustomCode = " <span><?php echo $data['" & [field].FieldName & "']; ?></span>"
        End If
        ' The table type is compared in lower case, so "CustomView" and "customview" both skip the
        ' record-detail link.
        If [field].AcPage.Table.Type.ToLower <> "customview" Then

            If ([field].PrimaryKey = True) Then
                Me.PageLink = "--CurrentRecordDetail--"
            End If

        End If

        If ([field].FieldName.ToLower.Contains("email")) Then
            Me.PageLink = "--CurrentFieldMailTo--"
        End If

        If ([field].FieldName.ToLower.Contains("phone")) Then
            Me.PageLink = "--CurrentFieldTelTo--"
        End If

        ' Default image resize of 50 by 50, used until the user changes ImageResizeDimesion.
        ImageResizeDimesion = New Size(50, 50)
        ' Each style object receives Me, so edits made through it act on this column's settings.
        Me.PlainTextProperties = New FieldDisplayListTagTextProp(Me)
        Me.ImageTagProperties = New FieldDisplayListTagImageProp(Me)
        Me.CustomTagProperties = New FieldDisplayListTagCustomProp(Me)
        Me.NoneTagProperties = New FieldDisplayNoneTagCustomProp(Me)
        Me.StarRatingTagProperties = New FieldDisplayListTagStarRatingProp(Me)
        Me.ProgressBarTagProperties = New FieldDisplayListTagProgressBarProp(Me)
        Me.CheckButtonTagProperties = New FieldDisplayListTagCheckButtonProp(Me)
        ' Created here so the footer expression editor never starts from Nothing.
        FieldFooterExpressions = New RecordFooterExpression()
    End Sub
    Dim _clickaction As String = ""
    Dim _customtag As String = ""
    ''' <summary>
    ''' Backing field for DisplayType; a new column shows as plain text.
    ''' </summary>
    Dim _listtag As FieldDisplayStyle = FieldDisplayStyle.PlainText
    Public PageType As String = ""
    Public MeProp As ActionListField

    Dim _recordfilter As String = ""
    Dim _headericon As String = ""

    Public Property PlainTextProperties() As FieldDisplayListTagTextProp
    Public Property ImageTagProperties() As FieldDisplayListTagImageProp
    Public Property CustomTagProperties() As FieldDisplayListTagCustomProp
    Public Property NoneTagProperties() As FieldDisplayNoneTagCustomProp
    Public Property StarRatingTagProperties() As FieldDisplayListTagStarRatingProp
    Public Property ProgressBarTagProperties() As FieldDisplayListTagProgressBarProp
    Public Property CheckButtonTagProperties() As FieldDisplayListTagCheckButtonProp
    ''' <summary>
    ''' The setter stores the value first. It then mirrors the value to the field with the same
    ''' FieldName on the page named "view", with the page name matched case-insensitively and the
    ''' field name case-sensitively. Custom is not mirrored. Any exception is swallowed, so if
    ''' AcPage or Table is missing, the local value is kept without a mirror. For example, setting
    ''' Image on "photo" also sets the view page's "photo" field. The active-field refresh then runs
    ''' every time.
    ''' </summary>
    Public Property DisplayType As FieldDisplayStyle
        Get
            Return _listtag
        End Get

        Set(value As FieldDisplayStyle)
            _listtag = value
            Try


                If value <> FieldDisplayStyle.Custom Then

                    Dim viewpage = MeProp.AcPage.Table.ActionPages.FirstOrDefault(Function(d) d.Name.ToLower = "view")
                    If viewpage IsNot Nothing Then
                        Dim ff = viewpage.ViewFields.FirstOrDefault(Function(d) d.FieldName = MeProp.FieldName)
                        If ff IsNot Nothing Then
                            ff.ViewTagProperty.DisplayType = value
                        End If
                    End If

                End If
            Catch ex As Exception
            End Try

            FormHome.setActiveActionFieldProperties()




        End Set
    End Property
    ''' <summary>
    ''' Validates the link against FormHome.ActTable, the active table, not MeProp's own table.
    ''' </summary>
    <System.ComponentModel.TypeConverterAttribute(GetType(LinkActionList)), _
       System.ComponentModel.Category("02. Field Record Links To!"), _
       System.ComponentModel.DisplayName("Field Link"), _
       System.ComponentModel.Description("Data Type")> _
    Public Property PageLink As String
        Get
            Return _clickaction
        End Get

        Set(value As String)
            ' Outside customview tables, only the entry at index 1 of LinkActionTypeList is
            ' checked. If the field's table has no primary key, the link is cleared to "" after
            ' the warning; any other value is accepted.
            If FormHome.ActTable.Type.ToLower <> "customview" Then
                If value = FormHome.LinkActionTypeList.ElementAt(1) And MeProp.FieldTable.HasPrimaryKey = False Then
                    MsgBox("Please select a field as the primary before you can set link to view record", , "Primary Key field not defined")
                    _clickaction = ""
                    Exit Property
                Else
                    _clickaction = value
                End If
            Else
                ' On a customview table, any non-empty value from LinkActionTypeList is refused
                ' and the previous link is kept, not cleared. Values outside the list, or an empty
                ' string, are stored.
                If FormHome.LinkActionTypeList.Contains(value) And value <> "" Then
                    MsgBox("Cannnot set " & value & " on a CustomView Type")
                    Exit Property
                Else
                    _clickaction = value
                End If

            End If

        End Set

    End Property
    Public Property ColumnWidth As String = ""
    <System.ComponentModel.DisplayName("Display Label"), System.ComponentModel.Description("Display Label")>
    Public Property Display() As String = ""
    <System.ComponentModel.Category("02. Image Properties"), _
        System.ComponentModel.DisplayName("Sortable"), System.ComponentModel.Description("Data Type")> _
    Public Property Sortable() As Boolean = False
    <System.ComponentModel.Category("03. Image Properties"), _
      System.ComponentModel.Description("Set Image Size. This will resize the image using image resize lib for optimization")> _
    Public Property ImageResizeDimesion As Size
    ''' <summary>
    ''' Unlike DisplayType, this writes to FormHome.ActActionViewField, the currently active view
    ''' field, with no name lookup and no Try. A Nothing active field therefore raises after the
    ''' local value is already stored.
    ''' </summary>
    <System.ComponentModel.Category("02. Edit Page"), System.ComponentModel.Description("Default Value")>
    Public Property RecordFilter() As String
        Get
            Return _recordfilter
        End Get
        Set(value As String)
            _recordfilter = value
            FormHome.ActActionViewField.ViewTagProperty.RecordFilter = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True), System.ComponentModel.Editor(GetType(RecordFooterExpressionEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property FieldFooterExpressions As RecordFooterExpression

    ''' <summary>
    ''' Follows the same pattern as RecordFilter: it is stored locally and then copied to the active
    ''' view field's ViewTagProperty.
    ''' </summary>
    Public Property HeaderIcon As String
        Get
            Return _headericon
        End Get
        Set(value As String)
            _headericon = value
            FormHome.ActActionViewField.ViewTagProperty.HeaderIcon = value
        End Set
    End Property
    ''' <summary>
    ''' The "" default is always overwritten by the constructor with a PHP span that echoes the
    ''' field's alias or name.
    ''' </summary>
    <System.ComponentModel.Description("Edit  Field Component View"), System.ComponentModel.DisplayName("CustomView")>
    Public Property CustomCode() As String = ""
End Class
