' Defines four serializable page-designer components whose public properties are edited in a
' property grid, with attributes choosing each property's editor, converter, category, display
' name and visibility. On the two filter components, setting FieldName also rewrites FilterTag and
' Label from it. On DynamicMenuComponent, setting Datasource runs the SQL against the selected
' database and derives FieldName, the table, the label column, FilterPage, FilterTag and
' MenuLabel. Setting FilterPage then refreshes the shared FormHome.DynamicMenuFilterPageFields
' list and can clear FieldName again. MenuLinkPath and Name hold no state and are rebuilt from
' these values on every read.
Imports System.ComponentModel

<Serializable>
Public Class NavMenuListComponent
    Private _field As String = ""

    <System.ComponentModel.Description("Bind the control to a database table field"),
    System.ComponentModel.TypeConverter(GetType(ActiveDesignPageFieldsList)), System.ComponentModel.Category("01. Data Bind")>
    Public Property FieldName As String
        Get
            Return _field
        End Get
        Set(value As String)
            ' Every FieldName assignment overwrites FilterTag and Label, so hand edits to those
            ' two are lost if the field is chosen again. Dots in the readable text become spaces,
            ' so a table.field name reads as two words.
            FilterTag = MakeTextReadable(value).Replace(".", " ")
            Label = "Filter by " & MakeTextReadable(value).Replace(".", " ")
            _field = value
        End Set
    End Property
    <Description("Filter record based on the component current value only"), Category("01. Data Bind")>
    Public Property SingleFilter As Boolean = False
    <Editor(GetType(SqlDataSourceEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Menu Data Source"), Description("Set Datasource For The Control"), Category("01. Data Bind")>
    Public Property Datasource As String = ""
    <Description("Header Title"), Category("02. Component Design"), DisplayName("Header Title")>
    Public Property Label As String = ""
    <Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("Title to display for the current filter result"), Category("02. Component Design")>
    Public Property FilterTag As String = ""

    <Category("02. Component Design"), DisplayName("Reset Item Text")>
    Public Property ResetItemValue As String = ""
    <Browsable(False)>
    Public Property TableName As String = ""

    <TypeConverter(GetType(WrapperClassListConverter)), Description("Checkbox class to use if DisplayAsButtonGroup is False"), Category("02. Component Design")>
    Public Property WrapperClass As String = FormHome.FilterComponentWrapperClass
    <Category("02. Component Design")>
    Public Property Justify As Boolean = False
    <Category("02. Component Design")>
    Public Property MobileResponsive As Boolean = True
    <Category("02. Component Design")>
    Public Property Fixed As Boolean = True
    <Category("02. Component Design")>
    Public Property Fill As Boolean = False
    <Category("02. Component Design")>
    Public Property Vertical As Boolean = False
    <TypeConverter(GetType(TabPageNavType)), Category("02. Component Design")>
    Public Property NavType As String = "nav-pills"
    <Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property MenuIcon As String = ""
    Sub New()
        ' Datasource already defaults to an empty string, so this assignment changes nothing for a
        ' new instance.
        Datasource = ""
    End Sub
End Class

<Serializable>
Public Class SelectFieldComponent
    Private _field As String = ""
    <System.ComponentModel.Description("Bind the control to a database table field"),
    System.ComponentModel.TypeConverter(GetType(ActiveDesignPageFieldsList)), System.ComponentModel.Category("01. Data Bind")>
    Public Property FieldName As String
        Get
            Return _field
        End Get
        Set(value As String)
            ' Same derivation as NavMenuListComponent: FilterTag and Label are replaced whenever
            ' FieldName is set.
            FilterTag = MakeTextReadable(value).Replace(".", " ")
            Label = "Filter by " & MakeTextReadable(value).Replace(".", " ")
            _field = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike NavMenuListComponent, SingleFilter is hidden from the property grid here, so it keeps
    ''' its default unless set in code.
    ''' </summary>
    <Description("Filter record based on the component current value only"), System.ComponentModel.Category("01. Data Bind"), Browsable(False)>
    Public Property SingleFilter As Boolean = False
    <Editor(GetType(SqlDataSourceEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Select Data Source"), Description("Set Datasource For The Control"), Category("01. Data Bind")>
    Public Property Datasource As String = ""
    <System.ComponentModel.Description("Control title"), Category("02. Component Design")>
    Public Property Label As String = ""
    <Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("Control Placeholder Text"), Category("02. Component Design")>
    Public Property Placeholder As String = FormHome.GetPhraseText("PROMPT_select_placeholder")
    <Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("Title to display for the current filter result"), Category("02. Component Design")>
    Public Property FilterTag As String = ""
    <Browsable(False)>
    Public Property TableName As String = ""
    <Description("Class for the component parent"), Category("02. Component Design")>
    Public Property WrapperClass As String = FormHome.FilterComponentWrapperClass
    Sub New()
        Datasource = ""
    End Sub
End Class

<Serializable>
Public Class MenuComponent
    Private _name As String = ""

    <Editor(GetType(MenuItemsEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("Create And Edit Menu Items")>
    Public Property MenuItems As List(Of ProjectMenu)
    <DisplayName("Reset Item Text")>
    Public Property ResetItemValue As String = ""
    <Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property MenuHeaderTitle As String = ""
    <TypeConverter(GetType(MenuStyleList))>
    Public Property Style As String = "Nav tab"
    <Browsable(False)>
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            ' Accepts names that start with a letter, an underscore or $ and continue with those
            ' characters or digits. For example, main_menu passes, while 2menu or main-menu fails.
            If Not System.Text.RegularExpressions.Regex.IsMatch(value, "^[a-zA-Z_$][a-zA-Z_$0-9]*$") Then
                ' A rejected name only shows a message: _name keeps its old value and no exception
                ' reaches the property grid.
                MsgBox("This is not a valid variable name in php", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Invalid Variable Or Function Name")
            Else
                _name = value
                ' The tree node label is updated only after a valid name is stored.
                FormHome.UpdateCurrentTreeNodeLabel(value)
            End If
        End Set
    End Property
    <Description("Fixed Menu on page scroll")>
    Public Property Fixed As Boolean = False
    <Description("Collapse menu on mobile device")>
    Public Property MobileResponsive As Boolean = True
    <DisplayName("Vertical"), Description("Vertical Menu List")>
    Public Property Stacked As Boolean = True

    <TypeConverter(GetType(WrapperClassListConverter)), Description("The Css Class use to wrap the page." & vbCrLf & "You can Combine Multiple classes Example card bg-primary text-white")>
    Public Property WrapperClass As String = FormHome.FilterComponentWrapperClass
    Sub New()
        MenuItems = New List(Of ProjectMenu)
    End Sub
End Class

<Serializable>
Public Class DynamicMenuComponent
    ''' <summary>
    ''' This field has no initializer. The constructor sets it through the Datasource property,
    ''' whose empty-string path does no database work.
    ''' </summary>
    Private _dsource As String
    Private _name As String = ""
    ''' <summary>
    ''' Fieldlabel, TableName and fpage are filled only by the Datasource and FilterPage setters and
    ''' are not shown in the grid. Fieldlabel names the column used as the menu text.
    ''' </summary>
    Private Fieldlabel As String = ""
    Private TableName As String = ""
    Private fpage As String = ""
#Region "Properties"

    <Editor(GetType(MenuDataSourceEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Menu Datasource")>
    <Description("Sql Statement That use the First Field As The Menu Display Label")>
    Public Property Datasource As String
        Get
            Return _dsource
        End Get
        Set(value As String)
            Dim d As iDB = Nothing
            Dim re As Object = Nothing
            Try
                ' An empty value skips the query but is still stored below. The constructor relies
                ' on this so that creating the component opens no connection.
                If value <> "" Then
                    d = FormHome.GetSelectedDatabase
                    d.Connect()
                    re = d.ExecuteReader(FormHome.ParseSqlQuery(value).GetQueryable())
                    ' The first column of the result becomes the filter field.
                    FieldName = re.GetName(0)
                    TableName = getTablename(value)
                    ' For example, SELECT category, COUNT(*) num FROM products gives FieldName
                    ' category and a second column named num. Fieldlabel then falls back to
                    ' category, and the table becomes products.
                    Dim fieldtype As String = If(re.FieldCount > 1, re.GetName(1), FieldName)
                    If fieldtype = "num" Then
                        Fieldlabel = FieldName
                    Else
                        Fieldlabel = fieldtype
                    End If
                    ' FieldName must already be set here, because the FilterPage setter clears it
                    ' when the table has no such field.
                    FilterPage = TableName
                    'Create the filter tag
                    FilterTag = MakeTextReadable(TableName & " " & Fieldlabel)
                    ' This tests the SQL text for the substring " num", not the result columns. A
                    ' query containing that text anywhere gets the count badge in its label.
                    If value.Contains(" num") Then
                        MenuLabel = """$menu[" & Fieldlabel & "] <span class='badge badge-primary float-right'>$menu[num]</span>"""
                    Else
                        MenuLabel = """$menu[" & Fieldlabel & "]"""
                    End If

                    ' The connection is closed here only on success; the Catch block closes it on
                    ' failure.
                    d.Close()
                End If

            Catch ex As Exception
                ' On failure the value is still stored below. Any derived properties assigned
                ' before the error keep their new values.
                MsgBox(ex.Message)
                If re IsNot Nothing Then re.Close()
                If d IsNot Nothing Then d.Close()
            End Try
            _dsource = value

        End Set
    End Property

    <Browsable(False)>
    Public ReadOnly Property MenuLinkPath As String
        Get
            'Build the link path
            If FieldName <> "" And FilterPage <> "" Then
                Dim pg As String = FilterPage
                Dim pname As String = FilterPage & "." & FieldName
                ' A page that already contains a slash is used as given. A bare table name gets
                ' /list appended.
                If (Not FilterPage.Contains("/")) Then
                    pg &= "/list"
                End If
                Return """" & pg & "/" & pname & "/$menu[" & FieldName & String.Format("]?label=$menu[{0}]&tag={1}""", Fieldlabel, FilterTag)
            Else
                ' Without both a field and a page, the link points to "/" followed by the page
                ' alone, or to "/" when the page is empty.
                Return """/" & FilterPage & """"
            End If
        End Get
    End Property
    <TypeConverter(GetType(AllListActionPageList)), Description("The page to apply the filter to")>
    Public Property FilterPage As String
        Get
            Return fpage
        End Get
        Set(value As String)
            ' The name is stored before the lookup, so a page that matches no active table is kept
            ' unchanged.
            fpage = value
            If value <> "" Then
                ' Table names are matched case-insensitively against FormHome.ActiveTables.
                Dim pg As DBTable = FormHome.ActiveTables.FirstOrDefault(Function(d) d.Name.ToLower = value.ToLower)
                If pg IsNot Nothing Then
                    ' The list is replaced on FormHome, which is shared state. The last FilterPage
                    ' set on any instance decides its contents.
                    FormHome.DynamicMenuFilterPageFields = New List(Of String)
                    For Each fld As TableField In pg.Fields
                        FormHome.DynamicMenuFilterPageFields.Add(fld.FieldName)
                    Next
                    ' A filter field that does not belong to the chosen table is cleared, so the
                    ' link path cannot combine a page with a foreign field.
                    If Not FormHome.DynamicMenuFilterPageFields.Contains(FieldName) Then
                        FieldName = ""
                    End If
                End If
            End If

        End Set
    End Property
    <TypeConverter(GetType(DynamicMenuFilterPageFieldsList)), Description("Table field to filter"), DisplayName("Filter Field")>
    Public Property FieldName As String = ""
    <TypeConverter(GetType(AllListActionPageList)), Description("Table field to filter")>
    Public Property MenuLabel As String = ""


    <Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property FilterTag As String = ""
    <Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property MenuHeaderTitle As String = ""
    <DisplayName("Reset Item Text")>
    Public Property ResetItemValue As String = ""
    <TypeConverter(GetType(MenuStyleList))>
    Public Property Style As String = "Nav tab"
    <Browsable(False)>
    Public ReadOnly Property Name As String
        Get
            ' For example, table products and field category give products + category + _list
            ' before sanitizing with "_".
            Return SanitizeStringVariable(TableName & FieldName & "_list", "_")
        End Get
    End Property
    <Description("Fixed Menu to Page")>
    Public Property Fixed As Boolean = False
    <Description("This will cause the menu to be collapsible on mobile")>
    Public Property MobileResponsive As Boolean = True
    <DisplayName("Vertical"), Description("Vertical Menu List")>
    Public Property Stacked As Boolean = True

    <Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Icon As String = ""

    <TypeConverter(GetType(WrapperClassListConverter)), Description("The Css Class use to wrap the page." & vbCrLf & "You can Combine Multiple classes Example card bg-primary text-white")>
    Public Property WrapperClass As String = FormHome.FilterComponentWrapperClass
#End Region
    Private Function getTablename(sqltext As String) As String
        ' Takes the first non-whitespace token after the first "from" followed by whitespace,
        ' ignoring case, and sanitizes it with "_". It returns an empty string when no such token
        ' exists.
        Return SanitizeStringVariable(System.Text.RegularExpressions.Regex.Match(sqltext, "(from)\s+(?<table>\S+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Groups("table").Value, "_")
    End Function

    ''' <summary>
    ''' This goes through the Datasource setter, so _dsource becomes an empty string and no query
    ''' runs.
    ''' </summary>
    Sub New()
        'Default Menu Data Source
        Datasource = ""
    End Sub

End Class
