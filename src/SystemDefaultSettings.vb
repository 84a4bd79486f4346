' Holds the default options applied to newly generated projects, as one serializable object whose
' public properties are edited in a property grid. Each Category attribute places a property in a
' numbered section, and the number prefixes make the sections sort in order. Editor and
' TypeConverter attributes tell the grid to show a folder browser or a drop-down list for a
' property instead of a plain text box. Several text defaults are read from FormHome.GetPhraseText
' when an instance is constructed, so FormHome must be usable at that moment.
Imports System.ComponentModel

<Serializable()>
Public Class SystemDefaultSettings
    ''' <summary>
    ''' FolderNameEditor makes the grid open a folder-browse dialog for this value, so a user picks
    ''' a directory rather than typing a path by hand.
    ''' </summary>
    <Category("01. New Project"),
    Editor(GetType(System.Windows.Forms.Design.FolderNameEditor), GetType(System.Drawing.Design.UITypeEditor)), Description("Default the projects directory Location")>
    Public Property ProjectDefaultDirectory As String = "C:\xampp\htdocs"
    ''' <summary>
    ''' This is the only property with an explicit backing field, because its getter replaces an
    ''' empty value with a fallback.
    ''' </summary>
    <Category("01. New Project"), Description("Default project site address")>
    Public Property DefaultSiteAddress As String
        Get
            If String.IsNullOrEmpty(siteaddress) Then
                Return "http://localhost/"
            Else
                Return siteaddress
            End If
        End Get
        Set(value As String)
            ' The value is stored exactly as given, including "" or Nothing; the fallback is
            ' applied only when the value is read.
            siteaddress = value
        End Set
    End Property

    ''' <summary>
    ''' Starts with the same value the getter falls back to, so a new instance reads the same before
    ''' and after any assignment of an empty string.
    ''' </summary>
    Private siteaddress As String = "http://localhost/"
    ''' <summary>
    ''' The empty default means no time zone is chosen; PHPDateDefaultTimeZoneList supplies the list
    ''' of choices shown in the grid.
    ''' </summary>
    <Category("01. New Project"), TypeConverter(GetType(PHPDateDefaultTimeZoneList))>
    Public Property PHPDateDefaultTimeZone As String = ""
    <Category("01. New Project"), Description("Select which icon should be default icon (Material icon, FontAwesome, Simple Line Icon)"), TypeConverter(GetType(IconPackList))>
    Public Property DefaultIconPack As String = "FontAwesome Icons"
    ''' <summary>
    ''' The value is a DBType enum member, while DatabaseTypeList controls how the choices appear in
    ''' the grid.
    ''' </summary>
    <Category("02. Default Database Settings"), TypeConverter(GetType(DatabaseTypeList))>
    Public Property Database As DBType = DBType.MYSQL
    <Category("02. Default Database Settings")>
    Public Property DatabaseHost As String = "localhost"
    <Category("02. Default Database Settings")>
    Public Property DatabaseUsername As String = "root"
    <Category("02. Default Database Settings")>
    Public Property DatabasePassword As String = ""
    ''' <summary>
    ''' The port is kept as a string, so an empty value is valid here and no numeric check is made
    ''' in this class.
    ''' </summary>
    <Category("02. Default Database Settings")>
    Public Property DatabasePort As String = ""
    <Category("03. General Settings")>
    Public Property DefaultLanguage As String = "English"
    <Category("03. General Settings"), TypeConverter(GetType(AppMenuStyleList))>
    Public Property MenuStyle As String = "Fixed Top"
    <Category("03. General Settings"), TypeConverter(GetType(AppThemesList))>
    Public Property DefaultAppTheme As String = "pulse-blue.css"
    <Category("03. General Settings"), Description("Set Form Field Validation Required")>
    Public Property FormFieldValidationRequired As Boolean = True
    <Category("03. General Settings"), Description("Enable Cross Site Request Forgery Security Feature for Each Form Page")>
    Public Property EnableCrossCSRFCheck As Boolean = True
    <Category("03. General Settings"), Description("Prevent cross-site scripting (XXS) attacks by ")>
    Public Property EnableXXSFilter As Boolean = True
    <Category("03. General Settings"), Description("Include Page Footer")>
    Public Property IncludePageFooter As Boolean = True
    <Category("03. General Settings"), TypeConverter(GetType(PageContainerLayoutListConverter)), Description("Bootstrap Container Layout Style eg Full Width or Center Page")>
    Public Property PageSectionContainerClass As String = "container"
    <Category("03. General Settings")>
    Public Property QueryLimit As Integer = 20
    ''' <summary>
    ''' Auto-property initializers run once for each new instance, so this text reflects the phrases
    ''' available at construction and does not follow later phrase changes.
    ''' </summary>
    <Category("03. General Settings")>
    Public Property AddPageSubmitButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_submit")
    <Category("03. General Settings")>
    Public Property EnableCaptchaValidation As Boolean = False
    ''' <summary>
    ''' Without a Category attribute, the property grid lists this property under its default Misc
    ''' section instead of General Settings.
    ''' </summary>
    Public Property FormAutoComplete As Boolean = True
    <Category("03. General Settings")>
    Public Property EditPageSubmitButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_update")
    <Category("04. Page Settings")>
    Public Property AjaxPage As Boolean = False
    <Category("04. Page Settings")>
    Public Property ListPageDisplayType As ListPageDisplayStyle = ListPageDisplayStyle.TabularList
    <Category("04. Page Settings"), TypeConverter(GetType(ActionButtonDisplayStyleList))>
    Public Property ActionButtonDisplayStyle As String = "Icons"
    <Category("04. Page Settings")>
    Public Property ActionButtonInFront As Boolean = False
    <Category("04. Page Settings")>
    Public Property ExportButton As Boolean = True
    <Category("04. Page Settings")>
    Public Property ExportButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_export")
    <Category("04. Page Settings")>
    Public Property ViewPageExportButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_export")
    <Category("04. Page Settings")>
    Public Property JsonDataImport As Boolean = False
    <Category("04. Page Settings")>
    Public Property CSVDataImport As Boolean = False

    ''' <summary>
    ''' One flag per report or export format. The "04." prefix keeps this section next to the other
    ''' 04 sections when the grid sorts them.
    ''' </summary>
    <Category("04. Page Report")>
    Public Property WORD As Boolean = True
    <Category("04. Page Report")>
    Public Property EXCEL As Boolean = True
    <Category("04. Page Report")>
    Public Property IMAGE As Boolean = True
    <Category("04. Page Report")>
    Public Property CSV As Boolean = True
    <Category("04. Page Report")>
    Public Property PDF As Boolean = True
    <Category("04. Page Report")>
    Public Property PRINT As Boolean = True

    ''' <summary>
    ''' The grid groups properties by their Category value rather than by declaration order, so this
    ''' property and the ones after it appear under Page Settings again, not Page Report.
    ''' </summary>
    <Category("04. Page Settings")>
    Public Property ImportButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_import_data")
    <Category("04. Page Settings")>
    Public Property ListSequence As Boolean = True
    <Category("04. Page Settings")>
    Public Property ListCheckBox As Boolean = True
    <Category("04. Page Settings")>
    Public Property EmptyRecordMessage As String = My.Forms.FormHome.GetPhraseText("PROMPT_record_not_found")
    <Category("04. Page Settings")>
    Public Property PromptMessageBeforeDelete As String = My.Forms.FormHome.GetPhraseText("PROMPT_delete_record")
    ''' <summary>
    ''' The property stores a DeleteConfirmDialog enum member; PromptDisplayStyleListConverter
    ''' controls how the options appear in the grid.
    ''' </summary>
    <Category("04. Page Settings"), TypeConverter(GetType(PromptDisplayStyleListConverter))>
    Public Property PromptDisplayStyle As DeleteConfirmDialog = DeleteConfirmDialog.ModalConfirmDialog
    <Category("04. Page Settings")>
    Public Property MessageAfterDelete As String = My.Forms.FormHome.GetPhraseText("PROMPT_record_deleted")
    <Category("04. Page Settings")>
    Public Property MessageAfterUpdate As String = My.Forms.FormHome.GetPhraseText("PROMPT_record_updated")
    <Category("04. Page Settings")>
    Public Property MessageAfterAdd As String = My.Forms.FormHome.GetPhraseText("PROMPT_record_added")
    <Category("04. Page Settings")>
    Public Property FormLayout As FormLayoutType = FormLayoutType.Horizontal
    <Category("04. Page Settings")>
    Public Property EditButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_edit")
    <Category("04. Page Settings")>
    Public Property ViewButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_view")
    <Category("04. Page Settings")>
    Public Property DeleteButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_delete")
    <Category("04. Page Settings")>
    Public Property ViewPageEditButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_edit")
    <Category("04. Page Settings")>
    Public Property ViewPageDeleteButtonText As String = My.Forms.FormHome.GetPhraseText("BTN_delete")
    <Category("04. Page Settings")>
    Public Property DragAndDropMsg As String = My.Forms.FormHome.GetPhraseText("TXT_draganddropmsg")
    <Category("04. Page Settings")>
    Public Property ModalEdit As Boolean = False
    ''' <summary>
    ''' Unlike ModalEdit and ModalView, which are on/off flags, ModalAdd is a string picked from
    ''' OpenPageLinkList, with "Navigation" as the default choice.
    ''' </summary>
    <Category("04. Page Settings"), TypeConverter(GetType(OpenPageLinkList))>
    Public Property ModalAdd As String = "Navigation"
    <Category("04. Page Settings")>
    Public Property ModalView As Boolean = False

    <Category("04. Page Inline Edit Settings"), Description("Enable inline edit on all pages")>
    Public Property InlineEdit As Boolean = True
    <Category("04. Page Inline Edit Settings"), Description("Use Popover container for inline edit on all page fields")>
    Public Property UsePopoverDisplay As Boolean = True
    <Category("04. Page Inline Edit Settings"), TypeConverter(GetType(InlineEditPlacementList)), Description("Position of of the Popover container. This only appies when UsePopoverDisplay=True")>
    Public Property Placement As String = "bottom"
    <Category("04. Page Inline Edit Settings"), TypeConverter(GetType(InlineEditShowButtonsList)), Description("Inline edit action button position. if set to false, buttons will not be display and will requires user to press the 'Enter Key' before value is saved")>
    Public Property ShowButtons As String = "left"
    <Category("04. Page Inline Edit Settings"), TypeConverter(GetType(InlineEditActivateModeList)), Description("Event use to activate inline edit on a page field")>
    Public Property ActivateMode As String = "click"
    ''' <summary>
    ''' "--FromEditPage--" is a list entry rather than a control name. Its description says the
    ''' field then uses the control configured on the Edit Page.
    ''' </summary>
    <Category("04. Page Inline Edit Settings"), TypeConverter(GetType(EditFieldControlTypeList)), Description("Control type use for the edit. All configuration applied to a field in the Edit Page will also be applied to inline edit field")>
    Public Property EditFieldControlType As String = "--FromEditPage--"

    ''' <summary>
    ''' The border style is a string from TableBorderStyleListConverter, while the other table
    ''' options below are independent on/off flags.
    ''' </summary>
    <Category("04. Table Settings"), TypeConverter(GetType(TableBorderStyleListConverter))>
    Public Property TableBorderStyles As String = "Horizontal"
    <Category("04. Table Settings")>
    Public Property TableStriped As Boolean = True
    <Category("04. Table Settings")>
    Public Property TableCompact As Boolean = True
    <Category("04. Table Settings")>
    Public Property TableHoverable As Boolean = False
    <Category("04. Table Settings")>
    Public Property TableDark As Boolean = False
    ''' <summary>
    ''' Both header variants draw from the same CssVisualClassList. The text variant defaults to
    ''' empty, meaning no text class is chosen.
    ''' </summary>
    <Category("04. Table Settings"), TypeConverter(GetType(CssVisualClassList))>
    Public Property TableHeaderBackgroundVariant As String = "light"
    <Category("04. Table Settings"), TypeConverter(GetType(CssVisualClassList))>
    Public Property TableHeaderTextVariant As String = ""

    ''' <summary>
    ''' Every property in the Pagination section is marked Browsable(False), so the grid hides the
    ''' whole section while the values stay on the object with their defaults.
    ''' </summary>
    <Category("05. Pagination Settings"), Description("Load indicator style"), TypeConverter(GetType(PaginationStyleList)), Browsable(False)>
    Public Property PaginationStyle As String = "NumericPrevNext"
    <Category("05. Pagination Settings"), Description("Load More Button Text"), Browsable(False)>
    Public Property LoadMoreButtonText As String = "Load More..."
    <Category("05. Pagination Settings"), Description("Message to display when all record has finish loading"), Browsable(False)>
    Public Property LoadCompletedText As String = "No More Record"
    <Category("05. Pagination Settings"), Description("Load indicator style"), TypeConverter(GetType(LoadIndicatorTypeList)), Browsable(False)>
    Public Property LoadIndicatorType As String = "clip-loader"
    ''' <summary>
    ''' This is the only property typed as System.Drawing.Color rather than a string, so it holds a
    ''' color value, not CSS text.
    ''' </summary>
    <Category("05. Pagination Settings"), Description("Color of the indicator"), Browsable(False)>
    Public Property LoadIndicatorColor As Color = Color.Gray
    ''' <summary>
    ''' The size is a CSS length string picked from CssFontSizeList, such as the default "20px", not
    ''' a number of pixels.
    ''' </summary>
    <Category("05. Pagination Settings"), Description("Default Value"), TypeConverter(GetType(CssFontSizeList)), Browsable(False)>
    Public Property LoadIndicatorSize As String = "20px"
    <Category("05. Pagination Settings"), Description("Postion of the indicator"), TypeConverter(GetType(LoadIndicatorPositionList)), Browsable(False)>
    Public Property LoadIndicatorPosition As String = "static-center"
    <Category("05. Pagination Settings"), Description("Indicator text while loading"), Browsable(False)>
    Public Property LoadIndicatorText As String = "Loading..."
End Class
