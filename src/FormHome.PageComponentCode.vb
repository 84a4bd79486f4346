' Holds the application-wide shared state for generating PHP projects: name-keyed template
' collections, option lists, output folder paths, plugin flags and placeholder regexes. The
' generation methods take a template from CodeViews or CodeActions, fill named placeholders
' through ReplacePseudoCode, and then strip any leftover double-underscore tokens with
' regReplacePseudoCode. SetPageComponent builds a whole page from its sections.
' SetPageSectionComponent builds a single section and uses SetPageColumnComponent for each of its
' columns. generateClassCode assembles a table's controller class from its action pages. The
' template collections must be filled before any of these run, because a missing key throws
' instead of returning an empty template.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.File
Imports FastColoredTextBoxNS
Imports Newtonsoft.Json
Imports System.Text.RegularExpressions
Imports Npgsql
Imports EvvaNex.DatabaseTypes
Imports EvvaNex.Properties
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Partial Public Class FormHome
    Inherits Form

#Region "Declarations"

    Public Shared AppVersion As String = "2.7.3"
    Public Shared AppName As String = "EvvaNex Classic"
    ''' <summary>
    ''' Built once from AppVersion when the shared fields are initialised. Shared initialisers run
    ''' in the order they are written, so AppVersion must come first. Changing AppVersion later does
    ''' not update this title, which stays as the title text followed by 2.7.3.
    ''' </summary>
    Public Shared AppTitle As String = "EvvaNex Studio Classic Edition.  Version " & AppVersion
    Public Shared VelsalorKey As String = "<app-key-placeholder>"
    Public Shared AppComponentRootDir As String = "C:\Users\Developer\Documents\Visual Studio 2019\Projects\EvvaNex\EvvaNex\Components\"

    ''' <summary>
    ''' One editor instance shared by every FormHome, because it is Shared rather than a per-form
    ''' member.
    ''' </summary>
    Public Shared FCWrbox1 As FastColoredTextBox

    'Is the project pblished
    Public Shared IsProjectPublished As Boolean = False
    ''' <summary>
    ''' These flags are plain shared Booleans. Nothing in this file sets them, so they keep their
    ''' False defaults until other code changes them.
    ''' </summary>
    Public Shared IsProjectSavedFirstTime As Boolean = False
    Public Shared IsProjectSaved As Boolean = False

    Public Shared CombineAllClass As Boolean = True 'use to setup to generate PHP code into one file or multi folders and files style
    Public Shared WrapperClass As String = ""

    ''' <summary>
    ''' Empty until a project has been saved or opened, so code that reads it must handle the empty
    ''' string.
    ''' </summary>
    Public Shared ProjectObjectFilePath As String = ""

    Public Shared SystemComponentDirectory As String = ""
    Public Shared SystemSampleCodesDirectory As String = ""
    Public Shared SystemFrameworkDirectory As String = ""
    Public Shared SystemFramework_libDirectory As String = ""
    Public Shared SystemTemplateDirectory As String = ""


    'This property stores all the projecct layouts codez
    Public Shared ProjectLayouts As New List(Of CodeLayout)

    'create a new project object
    Public Shared ProjectName As String = ""
    Public Shared ProjectDir As String = ""
    Public Shared LoginRegistrationConfig As New ProjectLoginRegistrationConfiguration
    Public Shared ProjectUsersRoles As New List(Of Role)
    Public Shared ActiveTables As New List(Of DBTable)
    Public Shared ProjectMenuList As New List(Of ProjectMenu)
    Public Shared ProjectMenuCollection As New List(Of ProjectMenuObject)
    Public Shared DashboardPages As New List(Of DashboardPage)
    Public Shared IndexPageSections As New List(Of PageSectionsComponents)
    Public Shared AllPageMenuList As New List(Of LabelValue)
    Public Shared FilesToAdd As New List(Of LabelValue)

    Public Shared OverWriteAllFilesOnPublish As Boolean = False
    ''' <summary>
    ''' Theme identifiers kept as plain lowercase strings with underscores. A new theme must be
    ''' spelled exactly as the editor expects, since nothing here checks the names.
    ''' </summary>
    Public Shared EditorThemes As String() = {"ambiance", "chaos", "chrome", "clouds", "clouds_midnight",
                                            "cobalt", "crimson_editor", "dawn", "dreamweaver", "eclipse",
                                            "github", "gob", "gruvbox", "idle_fingers", "iplastic",
                                            "katzenmilch", "kr_theme", "kuroir", "merbivore", "merbivore_soft",
                                            "mono_industrial", "monokai", "pastel_on_dark", "solarized_dark", "solarized_light",
                                            "sqlserver", "terminal", "textmate", "tomorrow", "tomorrow_night",
                                            "tomorrow_night_blue", "tomorrow_night_bright", "tomorrow_night_eighties", "twilight", "vibrant_inkxcode"}
    ''' <summary>
    ''' Each entry joins a display name and a two-letter code with a hyphen, for example
    ''' "French-fr". Splitting on the last hyphen therefore gives the language code.
    ''' </summary>
    Public Shared AllSupportedLang As New List(Of String) From {"English-en", "French-fr", "German-de", "Spanish-es", "Hindi-hi",
                    "Arabic-ar", "Italian-it", "Chinese-zh", "Portuguese-pt", "Russian-ru"}
    ''' <summary>
    ''' Stored without a leading dot, so any filter or path built from it must add the dot itself.
    ''' </summary>
    Public Shared ProjectFileExtention As String = "ppm"
    ''' <summary>
    ''' Unlike the Shared arrays around it, this list and the other non-Shared option lists are
    ''' instance members, so each FormHome has its own copy.
    ''' </summary>
    Public ChartTypeList() As String = {"Bar Chart", "Pie Chart", "Line Chart", "PolarArea Chart", "Doughnut Chart", "Radar Chart"}

    Public Shared PageEnterAnimateNames() As String = {"bounce", "flash", "pulse", "rubberBand", "shake", "headShake", "swing", "tada", "wobble", "jello",
        "bounceIn", "bounceInDown", "bounceInLeft", "bounceInRight", "bounceInUp", "fadeIn", "fadeInDown", "fadeInDownBig", "fadeInLeft", "fadeInLeftBig",
                                                      "fadeInRight", "fadeInRightBig", "fadeInUp", "fadeInUpBig", "flipInX", "flipInY", "lightSpeedIn", "rotateIn", "rotateInDownLeft", "rotateInDownRight",
                                                      "rotateInUpLeft", "rotateInUpRight", "hinge", "jackInTheBox", "rollIn", "zoomIn", "zoomInDown", "zoomInLeft", "zoomInRight", "zoomInUp", "zoomOutUp", "slideInDown", "slideInLeft",
                                                      "slideInRight", "slideInUp"}
    Public Shared PageLeaveAnimateNames() As String = {"bounceOutLeft", "bounceOutRight", "bounceOutDown", "bounceOutUp", "bounceOut", "fadeOutUp", "fadeOutUpBig",
                                                      "rotateOut", "rotateOutDownLeft", "rotateOutDownRight", "rotateOutUpLeft", "rotateOutUpRight", "flipOutX", "flipOutY", "lightSpeedOut",
                                                      "rollOut", "zoomOut", "zoomOutDown", "zoomOutLeft", "zoomOutRight", "slideOutDown", "slideOutLeft", "slideOutRight", "slideOutUp",
                                                      "fadeOut", "fadeOutDown", "fadeOutDownBig", "fadeOutLeft", "fadeOutLeftBig", "fadeOutRight", "fadeOutRightBig"}
    ''' <summary>
    ''' The leading empty string is a real first choice, so index 0 means no visual class rather
    ''' than "primary".
    ''' </summary>
    Public CssVisualClassList() As String = {"", "primary", "secondary", "dark", "light", "white", "info", "danger", "success", "warning"}
    Public Shared PageContainerLayoutList() As String = {"", "Fixed", "Fluid"}
    Public Shared TableBorderStyleList() As String = {"None", "Horizontal", "Both"}
    Public UploadFileNameFormatList() As String = {"RandomString", "TimeStamp", "Date", "OriginalFilename", "DirectoryFileSequence"}
    Public AppLicationFunctionList() As String = {"", "--USER_ID--", "--USER_NAME--", "--USER_PHOTO--", "--USER_ROLE--", "--format_date('Y-m-d H:i:s')--", "--time()--", "--datetime_now()--", "--date_now()--", "--time_now()--", "--set_url('path')--", "--random_num(10)--",
                                                "--random_str(12)--", "--random_color()--"}
    ''' <summary>
    ''' The two entries are display labels, and the existing comment links each to the file-name
    ''' format it corresponds to.
    ''' </summary>
    Public FileNameSaveTypeList() As String = {"FullPath", "Relative Path"} ''FullPath={DirectoryFileSequence}, RelativePath={ComponentFilename}
    Public OptionControlDisplayStyleList() As String = {"Simple", "Button", "DropDown"}
    Public Shared SelectedColorList() As String = {"RandomSingleColor", "RandomDifferentColor", "NoColor", "ChooseColor..."}
    Public PageComponentDisplayType() As String = {"Default", "Modal"}
    Public ActionButtonDisplayStyleList() As String = {"Icons", "Dropdown"}
    Public UploadFileDirectoryList() As String = {"uploads/photos", "uploads/files"}
    ''' <summary>
    ''' The last entry is a PHP expression and is written out as-is. In the generated page it yields
    ''' the danger card when $rec_count is 0 and the success card otherwise.
    ''' </summary>
    Public RecordcountDisplayStyleList() As String = {"card bg-light text-dark", "card bg-primary card-white", "card bg-secondary text-white",
                                                        "card bg-dark text-white", "card bg-success text-white", "card bg-danger text-white", "card bg-warning text-white",
                                                        "alert alert-primary", "alert alert-secondary", "alert alert-info", "alert alert-warning", "alert alert-danger", "alert alert-success",
                                                        "alert alert-light", "alert alert-dark", "<?php echo ($rec_count==0 ? 'card bg-danger text-white' : 'card bg-success text-white'); ?>"}
    Public Shared QuickControleOptionDatasourc As New List(Of String)
    Public Shared FilterComponentWrapperClass As String = "card mb-3"
    Public MenuStyleList() As String = {"Nav Tab", "Nav Pill"}
    Public MenuPositionList() As String = {"Left", "Right", "Top", "Bottom"}
    ''' <summary>
    ''' Both key names are fixed strings. Changing either one changes every lookup that uses it.
    ''' </summary>
    Public Shared ProjectKeyName As String = "AppDev-2020"
    Public Shared ProjectLicenseKeyName As String = "AppDev-2018"
    Public GridColumnList() As String = {"", "col", "col-sm-1", "col-sm-2", "col-sm-3", "col-sm-4", "col-sm-5", "col-sm-6", "col-sm-7", "col-sm-8", "col-sm-9", "col-sm-10",
                                                "col-sm-11", "col-sm-12", "col-md-1", "col-md-2", "col-md-3", "col-md-4", "col-md-5", "col-md-6", "col-md-7", "col-md-8",
                                                "col-md-9", "col-md-10", "col-md-11", "col-md-12"}

    Public Shared FormControlTypeList() As String = {"Textbox", "Textarea", "Select", "Radio", "Checkbox", "File"}
    Public Shared FormTextboxTypeList() As String = {"Text", "Number", "Email", "Password", "Tel", "Range", "Date", "Time", "Datetime", "Url", "Hidden"}
    Public Shared FormValidationList() As String = {"", "alpha", "alpha_dash", "alpha_num", "alpha_spaces", "credit_card", "phone_number"}
    Public Shared FileUploadExtensionList() As String = {"*", "jpg,png,gif,jpeg", "docx,doc,xls,xlsx,xml,csv,pdf,xps", "zip,gzip,rar,7z", "mp3,mp4,wav,avi,mpg,mpeg"}
    Public Shared ActionPageList As New List(Of String)
    Public Shared DynamicMenuFilterPageFields As New List(Of String)
    Public Shared MenuLinkTarget() As String = {"_self", "_parent", "_blank", "_top"}
    Public Shared LinkActionTypeList() As String = {"", "--CurrentRecordDetail--", "--CurrentFieldCategory--", "--CurrentFieldFile--", "--CurrentFieldValueSearch--", "--CurrentFieldMailTo--", "--CurrentFieldTelTo--"}
    Public Shared SearchConditionList() As String = {"=", "LIKE", "NOT LIKE", "!="}
    Public Shared SearchConditionOperatorList() As String = {"=", "%...", "%...%", "...%"}
    Public Shared SharedControllerFunctions As String = ""
    Public Shared ComponentModelFunctionsList As New List(Of KeyValuePair(Of String, String))
    ''' <summary>
    ''' Starts with a single "1" entry, so even a new project offers one sort position before any
    ''' are added.
    ''' </summary>
    Public Shared SqlSortOrderPosition As New List(Of String) From {"1"}
    Public Shared SqlOrderTypeList As New List(Of String) From {"", "ASC", "DESC"}
    Public Shared SqlAggrFuncList As New List(Of String) From {"", "COUNT", "SUM", "AVG", "MAX", "MIN"}
    Public Shared SearchOperatorList As New List(Of String) From {"=", "%LIKE", "LIKE%", "%LIKE%"}

    Public Shared PageHeaderClass As String = "bg-light p-3 mb-3"
    Public FormDisplayTypeList() As String = {"Tabular Form", "Vertical Form", "Horizontal Form", "Inline Form"}
    Public ViewDisplayTypeList() As String = {"Tabular View", "Vertical View", "Horizontal View"}

    'our global system objects
    Public Shared ProjectObject As New ProjectObjects

    Public Shared ActEditProp As String = ""
    ''' <summary>
    ''' Placeholder table with an empty name, so code that reads ActTable before a table is selected
    ''' gets an object rather than Nothing.
    ''' </summary>
    Public Shared ActTable As New DBTable("", "base table")

    Public Shared ActActionFieldIndex As Integer = 0
    Public Shared ActActionFieldName As String = ""
    Public Shared ActActionPageIndex As Integer = 0
    ''' <summary>
    ''' One dialog of each kind is shared by every caller. A file dialog keeps its FileName after it
    ''' closes, so the last chosen path is kept between uses.
    ''' </summary>
    Public Shared DailogSaveProject As New SaveFileDialog
    Public Shared DailogOpenProject As New OpenFileDialog
    Public Shared AllMasterDetailPages As New List(Of LabelValue)

    'defign some coding colors
    Public Shared MaroonStyle As TextStyle = New TextStyle(Brushes.Maroon, Nothing, FontStyle.Regular)
    ''' <summary>
    ''' Text styles for the code editor: a foreground brush, no background brush (Nothing), regular
    ''' weight.
    ''' </summary>
    Public Shared BlueStyle As TextStyle = New TextStyle(Brushes.Blue, Nothing, FontStyle.Regular)

    Public Shared HtmlDocParser As New WebBrowser
    'declare database tree object
    Public Shared DbTreeviewSelectedTableType As String = ""

    Public Shared AppJsCode As String = ""
    Public Shared AppCssCode As String = ""
    Public Shared AppHeaderCode As String = ""
    Public Shared AppFooterCode As String = ""

    Public Shared HtmlHelperCode As String = ""
    Public Shared PaginationHelperCode As String = ""
    Public Shared MenuHelperCode As String = ""

    Public Shared ProjectLayoutCodes As New List(Of ProjectLayoutCode)

    Public Shared MenuStylesList As New List(Of String)
    Public Shared FormDesignList As New List(Of String)

    Public Shared UserCssHelperCode As String = ""
    Public Shared CustomCssHelperCode As String = ""
    Public Shared CustomJsHelperCode As String = ""
    Public Shared CustomJsJqueryCode As String = ""


    Public Shared PageScriptName As String = "page-scripts.js"
    Public Shared PluginsInitName As String = "plugins-init.js"

    Public Shared ResourceAccessLevelCode As String = ""
    Public Shared ProjectConfigCode As String = ""
    Public Shared ProjectSystemControllerCode As String = ""
    Public Shared ProjectSystemSecureControllerCode As String = ""
    Public Shared MasterDetailControllerCode As String = ""

    Public Shared IncludeImagePreviewPlugin As Boolean = False
    Public Shared IncludeFormWizardPlugin As Boolean = False
    Public Shared IncludeRangeSliderPlugin As Boolean = False
    Public Shared Includehtmleditor As Boolean = False
    Public Shared IncludeInfiniteScroll As Boolean = False
    Public Shared Includedateplugin As Boolean = False
    Public Shared Includeselectizeditor As Boolean = False
    Public Shared Includechartplugin As Boolean = False
    Public Shared Includefileuploadplugin As Boolean = False
    Public Shared Includeeasypiechart As Boolean = False
    Public Shared IncludeInlineEditPlugin As Boolean = False
    Public Shared IncludeMomentJSPlugin As Boolean = False
    Public Shared IncludeInputMaskPlugin As Boolean = False
    Public Shared IncludeDatatTablePlugin As Boolean = False

    Public Shared AppDir As String = "app/"
    ''' <summary>
    ''' Each folder path is built by joining strings onto AppDir or AssetsDir. For example, ModelDir
    ''' is "app/models/" and LayoutDir is "app/views/layouts/". The parent declaration must stay
    ''' above each derived one, because shared initialisers run top to bottom. Every value ends in
    ''' "/", so a file name can be appended directly.
    ''' </summary>
    Public Shared ModelDir As String = AppDir & "models/"
    Public Shared ControllerDir As String = AppDir & "controllers/"
    Public Shared ViewDir As String = AppDir & "views/"
    Public Shared LayoutDir As String = ViewDir & "layouts/"
    Public Shared ViewPagesDir As String = ViewDir & "partials/"
    Public Shared LibsDir As String = "libs/"
    Public Shared SystemDir As String = "system/"
    Public Shared HelperDir As String = "helpers/"
    Public Shared AssetsDir As String = "assets/"
    Public Shared ImGDir As String = AssetsDir & "images/"
    Public Shared CssDir As String = AssetsDir & "css/"
    Public Shared JsDir As String = AssetsDir & "js/"

    Public Shared HomeControllerGetModelStatements As String = ""

    ''' <summary>
    ''' Removes whatever placeholders are left after substitution. The first alternative matches a
    ''' token such as __title=" (a name, "=", one or two quote or backslash characters and an
    ''' optional space) so that an unfilled attribute disappears with its opening quote. The second
    ''' matches a bare token such as __sectiontitle. IgnoreCase makes __Title match too.
    ''' </summary>
    Public Shared regReplacePseudoCode As New Regex("(__[a-zA-Z0-9]+=[\""""]{1,2}[\s]{0,1})|(__[a-zA-Z0-9]+)", RegexOptions.IgnoreCase)
    ''' <summary>
    ''' The greedy (.*) together with the fact that "." does not cross line breaks means each match
    ''' stays on one line. Two markers on the same line are taken as a single match, from the first
    ''' opening marker to the last closing one.
    ''' </summary>
    Public Shared regReplacePseudoIcon As New Regex("(vradicon\[(.*)\]vradicon)", RegexOptions.Multiline)
    ''' <summary>
    ''' Needs exactly four digits. "[html-lang-0012]" matches with group 1 = "0012", but
    ''' "[html-lang-12]" is not matched.
    ''' </summary>
    Public Shared regReplacePseudoHtmlLang As New Regex("\[html-lang-(\d{4})\]", RegexOptions.Multiline)
    ''' <summary>
    ''' Group 1 is the whole bracketed token and group 2 is its four digits, so a replacement can
    ''' use the full marker or only the number.
    ''' </summary>
    Public Shared regReplacePseudoStringLang As New Regex("(\[string-lang-(\d{4})\])", RegexOptions.Multiline)

    Public Shared EvvaNexSiteAddr As String = "http://www.appbuilder.example/"
    Public Shared AppLicencePath As String = ""
    Public Shared TrialDaysRem As Integer = 30, TrialMaxPeriod = 30

    Public Shared AllClientEventsScripts As String = ""
    Public Shared PHPServerRunning As Boolean = False
    Public Shared CloseApp As Boolean = False

    Public Shared CurrentButtonLinkInDesignPage As String = ""

    ''' <summary>
    ''' Serialisation leaves out properties whose value is null and writes indented JSON, so saved
    ''' files stay readable and omit unset members.
    ''' </summary>
    Public Shared JsonSettings As New JsonSerializerSettings With {
           .NullValueHandling = NullValueHandling.Ignore,
           .Formatting = Formatting.Indented}
    Public Shared AppThemeList As New List(Of String)

    ''' <summary>
    ''' WebClient does not support concurrent operations. This single shared instance can therefore
    ''' run only one request at a time.
    ''' </summary>
    Public Shared wc As New Net.WebClient
    Shared FCTxtbox As New FastColoredTextBox
    Public Shared AllAlterCommand As String = ""
    Public Shared AllCreateTableCommand As String = ""
    Public Shared AllDropTableCommand As String = ""
    Public Shared AllDropTableFieldCommand As String = ""
    Public Shared RenameAllDropTableCommand As String = ""
    Public Shared AllRenameFieldCommand As String = ""
    ''' <summary>
    ''' Hashtable lookups return Nothing for a missing key. The Collection fields below instead
    ''' throw ArgumentException when indexed with a key that is not there.
    ''' </summary>
    Public Shared CodeLang As New Hashtable
    Public Shared DefaultLanguagePhrases As New Hashtable
    Public Shared CodeViews As New Collection
    Public Shared CodeIcons As New Collection
    Public Shared CodeActions As New Collection
    Public Shared CodeSys As New Collection
    Public Shared CodeClientEvents As New List(Of LabelValue)
    Public Shared CodeServerEvents As New List(Of LabelValue)
    ''' <summary>
    ''' Passing False to UTF8Encoding means no byte order mark is written, which matters for PHP
    ''' files where leading bytes would appear before the output.
    ''' </summary>
    Public Shared utf8withoutbom As New System.Text.UTF8Encoding(False)

    'filter php componentCollection list
    Public Shared PHPCompApiFilterList As New List(Of LabelValue)
    Public Shared PHPFilterTagsList As New List(Of LabelValue)

    Public Shared UseHomeFixedLayout As Boolean = True
    Public Shared AllFormFilesSettings As New List(Of String)
    Public Shared AllLangKeys As New List(Of LabelValue)
    Public Shared PreviewProject As Boolean = False

    Public Shared PublishLogs As String = ""

    Public Shared HasRunPreviewFiles As Boolean = False
    Public Shared ReloadPreviewWeb As Boolean = False

    Public Shared PublishedFirstCompleted As Boolean = False

    Public Shared ActiveEditingPage As String = ""

    Public Shared SelectedTreeIndex As Integer = 0
    Public Shared SelectedComp As String = ""
    Public Shared TreeNodeClick As Boolean = False
    Public Shared SelectedParentIndex As Integer = 0
    Public Shared ChartNum As Integer = 1
    Public ActivePageFieldsList As New List(Of String)
    Public ActiveDesignPageFieldsList As New List(Of String)
    Public ActiveDesignPageFieldValueList As New List(Of String)


    Public Shared currentbrowser As String = "microsoft-edge:"

#End Region

    Public Sub New()
        InitializeComponent()
        ' Turns on user painting, a transparent back colour, and double buffering with all
        ' painting done in WM_PAINT, so the form redraws without flicker.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

#Region "Home Screen Controls"


    ''' <summary>
    ''' Handles both the menu item and the toolbar button. The project is opened only when the
    ''' dialog returns OK, and Cancel does nothing.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles OpenProjectToolStripMenuItem.Click, ToolStripButtonOpenProject.Click
        If DailogOpenProject.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            OpenProjectObject(DailogOpenProject.FileName)
        End If
    End Sub


#End Region


#Region "Functions"

    ''' <summary>
    ''' Builds a table's controller class. It picks the base class from the login configuration,
    ''' joins the ControllerCode of the table's action pages, fills the soft-delete statement and
    ''' then fills the class-level names.
    ''' </summary>
    Private Function generateClassCode(ByVal dbtb As DBTable) As String

        ' The base class is "SecureController" whenever login or registration is configured, and
        ' "BaseController" otherwise.
        Dim classtype As String = "BaseController"
        If LoginRegistrationConfig.isConfigured Then
            classtype = "SecureController"
        End If

        ' CodeActions is a Collection, so a missing "class_pagename" key throws here instead of
        ' giving an empty template.
        Dim classCode As String = CodeActions("class_pagename")
        Dim allpagesfxns As String = ""
        For Each Ap As ActionPage In dbtb.ActionPages
            ' Pages named userregister, accountedit or accountview are left out, compared without
            ' regard to case through ToLower. Each page's Name must not be Nothing, or ToLower
            ' throws. Each included page adds its controller code plus a line break.
            If Ap.Name.ToLower <> "userregister" And Ap.Name.ToLower <> "accountedit" And Ap.Name.ToLower <> "accountview" Then
                allpagesfxns += Ap.ControllerCode & vbNewLine
            End If
        Next
        ' With soft delete on, the statement template gets the field name and value, for example a
        ' field "deleted" and value "1". With it off, the placeholder is still filled with an
        ' empty string so no token is left behind.
        If dbtb.EnbleSoftDelete Then
            Dim softDeleteStatement As String = CodeActions("softdeletestatement")
            softDeleteStatement = ReplacePseudoCode(softDeleteStatement, "deletefieldname", dbtb.DeletedFieldName, False, False)
            softDeleteStatement = ReplacePseudoCode(softDeleteStatement, "deletevalue", dbtb.DeletedFieldValue, False, False)
            classCode = ReplacePseudoCode(classCode, "softdeletestatement", softDeleteStatement, False, False)
        Else
            classCode = ReplacePseudoCode(classCode, "softdeletestatement", "", False, False)
        End If
        ' pagename, tablename and controllertype are filled after the page functions are inserted.
        ' Those calls therefore work on a string that already contains every page's controller
        ' code.
        classCode = ReplacePseudoCode(classCode, "allclassfunctions", allpagesfxns, False, False)
        ' The class name goes through FormatClassName, while tablename gets the raw table name. A
        ' table "orders" thus gives the formatted class name and the literal "orders".
        classCode = ReplacePseudoCode(classCode, "pagename", FormatClassName(dbtb.Name), False, False)
        classCode = ReplacePseudoCode(classCode, "tablename", dbtb.Name, False, False)
        classCode = ReplacePseudoCode(classCode, "controllertype", classtype, False, False)
        Return classCode
    End Function
#End Region


    ''' <summary>
    ''' Renders every section of a page in order and joins the results. A failure is caught and
    ''' logged, and the caller still gets a string.
    ''' </summary>
    Public Function SetPageComponent(AcPageComp As List(Of PageSectionsComponents)) As String

        Dim pageComp As String = ""
        ''..loop through the section
        Try
            For Each secs As PageSectionsComponents In AcPageComp
                'create the page containers
                Dim sectionCnt As String = ""
                sectionCnt = CodeViews("section_component")
                ' Only the section whose ID is exactly "header" is passed through
                ' SetComponentShowCondition with "show_header". The match is case-sensitive, so
                ' "Header" is not treated as the header.
                If secs.ID = "header" Then sectionCnt = SetComponentShowCondition(sectionCnt, "show_header")

                Dim sectionCmp As String = ""

                'section cmp
                sectionCnt = ReplacePseudoCode(sectionCnt, "sectioncontainer", secs.ContainerClass, False, False)
                sectionCnt = ReplacePseudoCode(sectionCnt, "sectionclass", secs.SectionClass, False, False)
                sectionCnt = ReplacePseudoCode(sectionCnt, "rowclass", secs.RowClass, False, False)
                ' Comparing with "" is also True for Nothing in VB, so a missing title skips this
                ' block. The sectiontitle placeholder is then left for the final regex pass to
                ' remove.
                If secs.SectionHeaderTitle <> "" Then
                    Dim sectionTitle As String = CodeViews("section_component_title")
                    sectionTitle = ReplacePseudoCode(sectionTitle, "sectiontitle", secs.SectionHeaderTitle, False, False)
                    sectionCnt = ReplacePseudoCode(sectionCnt, "sectiontitle", sectionTitle, False, False)
                End If

                sectionCnt = ReplacePseudoCode(sectionCnt, "gutterclass", secs.ColumnsGutterWidth, False, False)

                'the col components
                For Each ac As SectionsColumnsComponents In secs.Components
                    Dim colCmp As String = ""
                    colCmp = CodeViews("section_component_grid")
                    ' For a form column the filter-form template goes into allcomponentslist
                    ' first. The later allcomponentslist substitution then works on a string that
                    ' already contains that form template.
                    If ac.HasForm Then
                        colCmp = ReplacePseudoCode(colCmp, "allcomponentslist", CodeViews("pageformfilter"), False, False)
                        colCmp = ReplacePseudoCode(colCmp, "formbuttontext", ac.FormSubmitButton, False, False)
                    End If
                    If ac.ResetGrids Then
                        colCmp = ReplacePseudoCode(colCmp, "compgrid", "comp-grid", False, False)
                    End If
                    ' An empty or Nothing width falls back to "col-md-12", the full twelve-column
                    ' width.
                    If ac.ColumnWidth = "" Then
                        colCmp = ReplacePseudoCode(colCmp, "gridwidth", "col-md-12", False, False)
                    Else
                        colCmp = ReplacePseudoCode(colCmp, "gridwidth", ac.ColumnWidth, False, False)
                    End If

                    Dim colcomps As String = ""
                    ' rowIndex is 1-based and restarts for each column. A column holding three
                    ' components passes 1, 2 and 3 to SetAllPageContent.
                    Dim rowIndex As Integer = 1
                    For Each dbc As DashboardComponents In ac.Components
                        colcomps += SetAllPageContent(dbc, rowIndex, ac.HasForm)
                        rowIndex += 1
                    Next
                    colCmp = ReplacePseudoCode(colCmp, "allcomponentslist", colcomps, False, False)
                    sectionCmp += colCmp
                Next
                sectionCnt = ReplacePseudoCode(sectionCnt, "gridcomponents", sectionCmp, False, False)

                pageComp += sectionCnt
            Next

            ' Runs once on the combined page, after all sections are joined, to strip every
            ' placeholder still left unfilled.
            pageComp = regReplacePseudoCode.Replace(pageComp, "")

        Catch exp As Exception
            ' Only the stack trace is logged. The returned string then holds the sections
            ' completed before the failure, without the placeholder-stripping pass.
            SetPublishLog("Setpagecomponents" & exp.StackTrace)
        End Try
        Return pageComp
    End Function
    ''' <summary>
    ''' Renders a single section for separate use. Unlike SetPageComponent, it applies no header
    ''' show condition and fills no sectionclass placeholder, and it builds each column through
    ''' SetPageColumnComponent.
    ''' </summary>
    Public Function SetPageSectionComponent(ByVal section As PageSectionsComponents) As String

        Dim pageComp As String = ""
        ''..loop through the section
        Try
            'create the page containers
            Dim sectionCnt As String = ""
            sectionCnt = CodeViews("section_component")
            Dim sectionCmp As String = ""
            sectionCnt = ReplacePseudoCode(sectionCnt, "rowclass", section.RowClass, False, False)
            sectionCnt = ReplacePseudoCode(sectionCnt, "sectioncontainer", section.ContainerClass, False, False)
            If section.SectionHeaderTitle <> "" Then
                Dim sectionTitle As String = CodeViews("section_component_title")
                sectionTitle = ReplacePseudoCode(sectionTitle, "sectiontitle", section.SectionHeaderTitle, False, False)
                sectionCnt = ReplacePseudoCode(sectionCnt, "sectiontitle", sectionTitle, False, False)
            End If

            sectionCnt = ReplacePseudoCode(sectionCnt, "gutterclass", section.ColumnsGutterWidth, False, False)

            'the col components
            For Each ac As SectionsColumnsComponents In section.Components
                ' Any exception from SetPageColumnComponent is caught by this method's Try block.
                ' In that case an empty string is returned, because pageComp is only assigned
                ' after all columns succeed.
                sectionCmp += SetPageColumnComponent(ac)
            Next
            sectionCnt = ReplacePseudoCode(sectionCnt, "gridcomponents", sectionCmp, False, False)
            pageComp += sectionCnt
            ' Leftover placeholders are stripped here, after the columns are joined, because
            ' SetPageColumnComponent leaves its own unfilled tokens in place.
            pageComp = regReplacePseudoCode.Replace(pageComp, "")
        Catch exp As Exception
            SetPublishLog("Setpagecomponents" & exp.StackTrace)
        End Try
        Return pageComp
    End Function

    ''' <summary>
    ''' Renders one grid column and its components, following the same steps as the column loop in
    ''' SetPageComponent. It has no Try block, so exceptions go to the caller. It also does no
    ''' placeholder stripping, so callers must apply regReplacePseudoCode to the result.
    ''' </summary>
    Public Function SetPageColumnComponent(ByVal column As SectionsColumnsComponents) As String

        Dim colCmp As String = ""
        colCmp = CodeViews("section_component_grid")
        If column.HasForm Then
            colCmp = ReplacePseudoCode(colCmp, "allcomponentslist", CodeViews("pageformfilter"), False, False)
            colCmp = ReplacePseudoCode(colCmp, "formbuttontext", column.FormSubmitButton, False, False)
        End If
        If column.ResetGrids Then
            colCmp = ReplacePseudoCode(colCmp, "compgrid", "comp-grid", False, False)
        End If
        ' Treats Nothing the same as an empty width, so either one becomes "col-md-12".
        If column.ColumnWidth = "" Then
            colCmp = ReplacePseudoCode(colCmp, "gridwidth", "col-md-12", False, False)
        Else
            colCmp = ReplacePseudoCode(colCmp, "gridwidth", column.ColumnWidth, False, False)
        End If
        Dim colcomps As String = ""
        Dim rowIndex As Integer = 1
        ' Each component is rendered by SetAllPageContent with its 1-based position in this column
        ' and the column's HasForm flag. The results are joined in list order.
        For Each dbc As DashboardComponents In column.Components
            colcomps += SetAllPageContent(dbc, rowIndex, column.HasForm)
            rowIndex += 1
        Next
        colCmp = ReplacePseudoCode(colCmp, "allcomponentslist", colcomps, False, False)

        Return colCmp
    End Function

End Class
