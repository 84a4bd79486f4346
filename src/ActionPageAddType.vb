' Holds the settings for a page that adds records, edited in a property grid and grouped by the
' Category attributes. The page title is stored on the parent ActionPage, and many other defaults
' are read from FormHome.AppSettings when the object is built. Choosing a MasterForm sets a chain
' of effects: it switches the layout to DynamicTableRow, which calls
' FormHome.SetActiveActionProperties(True), and it picks a MasterField. The MasterField setter
' then sets that form field's FormTag to "None". Mail settings are kept in a separate
' SendActionMailSettings object.
Imports System.ComponentModel

<Serializable>
Public Class ActionPageAddType
    ''' <summary>
    ''' The owning page; PageTitle, MasterForm and MasterField all read or change it, so it must be
    ''' set by the constructor before any of them are used.
    ''' </summary>
    Private Parent As ActionPage
    Sub New(ByVal ActPage As ActionPage)
        Parent = ActPage
        ' Writes the backing field instead of the FormLayoutType property, so building the object
        ' does not call FormHome.SetActiveActionProperties; this replaces the Horizontal
        ' initializer below.
        formtype = FormHome.AppSettings.FormLayout
    End Sub

    <Category("01. Page Design"),
    Description("Page Document Title")>
    <Browsable(True)>
    Public Property PageTitle As String
        Get
            ' There is no backing field, so this object and the parent page always show the same
            ' title.
            Return Parent.PageTitle
        End Get
        Set(ByVal value As String)
            Parent.PageTitle = value
        End Set
    End Property
    <Description("Text for the submit action button")>
    <Category("01. Page Design")>
    Public Property SubmitButtonText As String = FormHome.AppSettings.AddPageSubmitButtonText

    <Description("Enable captcha validation on form submit")>
    <Category("01. Page Design")>
    Public Property EnableCaptchaValidation As Boolean = FormHome.AppSettings.EnableCaptchaValidation
    ''' <summary>
    ''' It has no Category attribute, so the grid lists it apart from the "01. Page Design" group.
    ''' </summary>
    Public Property EnableAutoCompleteFields As Boolean = FormHome.AppSettings.FormAutoComplete

    Private parentform As String = ""
    <TypeConverter(GetType(AddActionPageListConverter))>
    <Category("01. Page Design")>
    <Description("This form will be embeded in the master form. The records will be saved in their respective tables")>
    Public Property MasterForm As String
        Get
            Return parentform
        End Get
        Set(ByVal value As String)
            parentform = value
            ' A non-empty master form forces the DynamicTableRow layout, which also runs the
            ' FormLayoutType setter. It then picks the first form field whose name contains the
            ' master's table name in lower case. For example, table "Orders" gives "orders", and
            ' "orders_id" matches. The field name is lower-cased first, so "Orders_ID" also matches. If
            ' nothing matches, MasterField keeps its earlier value.
            If value <> "" Then
                Me.FormLayoutType = FormLayoutType.DynamicTableRow
                Dim tbl As String = FormHome.GetActionPageByLink(parentform).Table.Name.ToLower
                For Each Field In Parent.FormFields
                    If Field.FieldName.ToLower.Contains(tbl) Then
                        Me.MasterField = Field.FieldName
                        Exit For
                    End If
                Next
            Else
                ' Clearing the master form clears MasterField through its setter, but it leaves
                ' the DynamicTableRow layout as it was.
                Me.MasterField = ""
            End If

        End Set
    End Property
    Private parentformfield As String = ""

    <TypeConverter(GetType(AddActionPageFormFieldListConverter))>
    <Browsable(True)>
    <Category("01. Page Design"),
     Description("The master field will be set after saving the master record")>
    Public Property MasterField As String
        Get
            Return parentformfield
        End Get
        Set(ByVal value As String)
            parentformfield = value
            ' The match is exact and case-sensitive, unlike the lower-cased Contains match in
            ' MasterForm, and only the first field with that name is found. A field chosen earlier
            ' keeps its "None" tag when another field is picked.
            Dim fld As ActionFormField = Parent.FormFields.FirstOrDefault(Function(x) x.FieldName = value)
            If fld IsNot Nothing Then
                fld.FormTag = "None"
            End If
        End Set
    End Property

    Private formtype As FormLayoutType = FormLayoutType.Horizontal
    <Browsable(True)>
    <Category("01. Page Design"),
     Description("Bootstrap Container Layout Style eg Full Width or Center Page")>
    Public Property FormLayoutType As FormLayoutType
        Get
            Return formtype
        End Get
        Set(value As FormLayoutType)
            formtype = value
            ' Every layout change refreshes the active action properties, including the change
            ' made by the MasterForm setter.
            FormHome.SetActiveActionProperties(True)
        End Set
    End Property
    ''' <summary>
    ''' These two are hidden from the grid; they keep the default bounds of 1 to 10 rows unless code
    ''' sets them.
    ''' </summary>
    <Browsable(False)>
    <Category("01. Page Design"),
     Description("Set the maximum number of table rows for tabular form layout")>
    Public Property FormLayoutMaxTableRow As Integer = 10
    <Browsable(False)>
    <Category("01. Page Design"),
     Description("Set the min number of table rows for the tabular form layout")>
    Public Property FormLayoutMinTableRow As Integer = 1

    <TypeConverter(GetType(ActionPageListConverter))>
    <DisplayName("Redirect To After Add")>
    <Category("02. Record Events"),
     Description("Page To Go To After Add")>
    Public Property RedirectToAfterAdd As String = ""
    <Category("02. General"),
     Description("Flash Message After Adding New Record")>
    Public Property MessageAfterAdd As String = FormHome.AppSettings.MessageAfterAdd
    <Editor(GetType(ModelActionEditor), GetType(Drawing.Design.UITypeEditor))>
    <DisplayName("Action After Add")>
    <Category("02. Record Events"),
     Description("Php Statment to Execute After Adding New Record")>
    Public Property ActionAfterAdd As String = ""

    <Editor(GetType(ModelActionEditor), GetType(Drawing.Design.UITypeEditor))>
    <DisplayName("Action Before Add")>
    <Category("02. Record Events"),
     Description("Php Statment to Execute Before Adding New Record")>
    Public Property ActionBeforeAdd As String = ""

    <DisplayName("ServerSideValidation")>
    <Category("02. General"),
     Description("Server Side Validation")>
    Public Property ServerSideValidation As Boolean = True

    <Editor(GetType(LoadIndicatorEditor), GetType(Drawing.Design.UITypeEditor))>
    <DisplayName("Load Indicator Settings")>
    <Category("03. Page Components"),
     Description("Pagination Control Settings")>
    Public Property PaginationSettings As New PaginationSettings

    ''' <summary>
    ''' Each instance starts with its own mail settings object; the setter replaces the whole
    ''' reference rather than copying values.
    ''' </summary>
    Private _mailsetting As New SendActionMailSettings

    <Editor(GetType(SendMailActionEditor), GetType(Drawing.Design.UITypeEditor))>
    <DisplayName("Mail Action Settings")>
    <Category("02. Record Events")>
    Public Property MailAction As SendActionMailSettings
        Get
            Return _mailsetting
        End Get
        Set(value As SendActionMailSettings)
            _mailsetting = value
        End Set
    End Property

End Class
