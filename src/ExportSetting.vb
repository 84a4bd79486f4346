' Holds two groups of serializable settings that are edited through a property grid: export
' options for a generated page's report, and the login and registration configuration for a
' project. ExportSetting seeds its format flags from FormHome.AppSettings in its constructor, so
' those app settings must exist before any instance is created. HiddenFields uses
' CheckedListBoxUITypeEditor and holds ExportHiddenField items, each pairing a field name with a
' Hidden flag. The login configuration class is mostly plain properties over private fields with
' defaults, and only PageBackground reshapes the value it is given.
Imports System.ComponentModel
Imports System.Drawing.Design


<Serializable>
Public Class ExportSetting
    ''' <summary>
    ''' The format flags are copied from the application-wide settings once, at construction, so a
    ''' later change to FormHome.AppSettings does not reach instances that already exist.
    ''' </summary>
    Sub New()
        PRINT = FormHome.AppSettings.PRINT
        PDF = FormHome.AppSettings.PDF
        EXCEL = FormHome.AppSettings.EXCEL
        WORD = FormHome.AppSettings.WORD
        CSV = FormHome.AppSettings.CSV
        ' IMAGE always starts off, whatever the app settings say, and its Browsable(False) keeps
        ' it out of the grid, so only code can turn it on.
        IMAGE = False
        Layout = "report_layout.php"
        ReportPageOrientation = PageOrientation.Portrait
        RemoveLinks = False
        RemoveListSequence = False
        PaperSize = "A4"
        ' ReportTitle and FileNameFormat default to expression text in PHP syntax, kept as plain
        ' strings here rather than evaluated.
        ReportTitle = "$page_title"
        FileNameFormat = "date('Y-m-d') . '-' . $page_title"
        ' Each instance gets its own empty list, so settings objects never share hidden-field
        ' entries.
        HiddenFields = New List(Of ExportHiddenField)
    End Sub
    ''' <summary>
    ''' Builds a comma-separated list of the enabled formats in a fixed order. For example, with
    ''' PRINT and CSV on, it builds "PRINT, CSV, ", Trim gives "PRINT, CSV,", and Trim(","c) gives
    ''' "PRINT, CSV". With no format on, it returns an empty string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim c As String = ""
        If PRINT Then
            c &= "PRINT, "
        End If
        If PDF Then
            c &= "PDF, "
        End If
        If WORD Then
            c &= "WORD, "
        End If
        If EXCEL Then
            c &= "EXCEL, "
        End If
        If CSV Then
            c &= "CSV, "
        End If
        If IMAGE Then
            c &= "IMAGE, "
        End If
        Return c.Trim.Trim(","c)
    End Function
    ''' <summary>
    ''' The numeric prefixes on the category names make the property grid, which sorts categories
    ''' alphabetically, show Report Format, then Report Design, then Report File.
    ''' </summary>
    <Category("01 Report Format"), Description("Export page table data in pdf format"), DisplayName("PRINT")>
    Public Property PRINT As Boolean
    <Category("01 Report Format"), Description("Export page table data in pdf format"), DisplayName("PDF")>
    Public Property PDF As Boolean
    <Category("01 Report Format"), Description("Export page data to Excel document"), DisplayName("EXCEL")>
    Public Property EXCEL As Boolean
    <Category("01 Report Format"), Description("Export page html to WORD Document"), DisplayName("WORD")>
    Public Property WORD As Boolean
    <Category("01 Report Format"), Description("Export page data in csv format"), DisplayName("CSV")>
    Public Property CSV As Boolean
    <Category("01 Report Format"), Description("Export age html in JPG format"), DisplayName("IMAGE"), Browsable(False)>
    Public Property IMAGE As Boolean
    <Category("02 Report Design")>
    Public Property Layout As String
    ''' <summary>
    ''' The grid opens CheckedListBoxUITypeEditor for this list instead of the default collection
    ''' editor.
    ''' </summary>
    <Editor(GetType(CheckedListBoxUITypeEditor), GetType(UITypeEditor))>
    <Category("02 Report Design")>
    Public Property HiddenFields As List(Of ExportHiddenField)
    <Category("02 Report Design")>
    Public Property ReportPageOrientation As PageOrientation
    <Category("02 Report Design")>
    Public Property RemoveLinks As Boolean
    <Category("02 Report Design")>
    Public Property RemoveListSequence As Boolean
    <Category("02 Report Design")>
    Public Property PaperSize As String
    <Category("03 Report File")>
    Public Property ReportTitle As String
    <Category("03 Report File")>
    Public Property FileNameFormat As String
End Class
<Serializable>
Public Class ExportHiddenField
    ''' <summary>
    ''' There is no parameterless constructor, so every entry must be created with a field name, and
    ''' Hidden is false unless passed.
    ''' </summary>
    Sub New(ByVal fname As String, Optional hidden As Boolean = False)
        Field = fname
        Me.Hidden = hidden
    End Sub
    ''' <summary>
    ''' Returning the field name gives the field's name as the text for this entry wherever it is
    ''' shown as a string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Field
    End Function
    ''' <summary>
    ''' Field is hidden from the grid, so only the Hidden flag can be edited there.
    ''' </summary>
    <Browsable(False)>
    Public Property Field As String = ""
    Public Property Hidden As Boolean = False
End Class
''' <summary>
''' Login and registration is on by default for password reset, remember-me, auto-login after
''' registration, user registration and captcha, and off for email verification. Table and field
''' names start empty.
''' </summary>
<Serializable> Public Class ProjectLoginRegistrationConfiguration
    Private _isconfigured As Boolean = False
    Private _usernamefield As String = ""
    Private _passwordfield As String = ""
    Private _emailfield As String = ""
    Private _passwordreset As Boolean = True
    Private _rememberme As Boolean = True
    Private _rolefield As String = ""
    Private _autologin As Boolean = True
    Private _useridfield As String = ""
    Private _logintable As String = ""
    Private _passwordfunction As String = ""
    Private _allowuserregister As Boolean = True
    Private _authmethod As String = "Username Or Email"
    Private _usecaptcha As Boolean = True
    Private _emailverification As Boolean = False
    Private _useractionmode As String = "Activate Upon Registration"
    ''' <summary>
    ''' Has no initializer, so it is Nothing until a value is assigned, unlike RolePermTables and
    ''' ExcludeAuthList, which get fresh instances.
    ''' </summary>
    Private _registeractionpage As ActionPage
    Private _hascreatedfields As Boolean = False
    Private _pagebackground As String = "background:url(assets/images/index-background.jpg)  fixed no-repeat;"
    ''' <summary>
    ''' Wrapping the markup in XCData and reading Value back returns the same text, so the default
    ''' is the HTML string exactly as written.
    ''' </summary>
    Private _welcomemsg As String = New Xml.Linq.XCData("<h1 class=""animated bounceInRight""><?php echo SITE_NAME ?></h1><p  class=""animated bounceInLeft"">Where Dreams Comes to Live.<br /> Advance Your project Developement with EVVANEX </p>").Value
    Property RegisterActionPage As ActionPage
        Get
            Return _registeractionpage
        End Get
        Set(ByVal value As ActionPage)
            _registeractionpage = value
        End Set
    End Property
    Public Property RolePermTables As RolePermissionTables = New RolePermissionTables
    Property AccountViewActionPage As ActionPage
    Property AccountEditActionPage As ActionPage
    ''' <summary>
    ''' A new list per instance keeps exclusions from being shared between configurations.
    ''' </summary>
    Property ExcludeAuthList As List(Of String) = New List(Of String)
    Public Property PhotoField As String
    Public Property FormDesignStyle As String
    ''' <summary>
    ''' Holds an interval as free text with an empty default, and this class does no parsing or
    ''' range check on it.
    ''' </summary>
    Property PasswordResetInterval As String = ""
    Property AdminApproveAccount As Boolean = False
    Public Property UserIDField As String
        Get
            Return _useridfield
        End Get
        Set(ByVal value As String)
            _useridfield = value
        End Set
    End Property
    Public Property UserNameField() As String
        Get
            Return _usernamefield
        End Get
        Set(ByVal value As String)
            _usernamefield = value
        End Set
    End Property
    Public Property AutoLoginRegistration() As Boolean
        Get
            Return _autologin
        End Get
        Set(ByVal value As Boolean)
            _autologin = value
        End Set
    End Property
    Public Property PasswordField() As String
        Get
            Return _passwordfield
        End Get
        Set(ByVal value As String)
            _passwordfield = value
        End Set
    End Property
    Public Property EmailField() As String
        Get
            Return _emailfield
        End Get
        Set(ByVal value As String)
            _emailfield = value
        End Set
    End Property
    Public Property isConfigured() As Boolean
        Get
            Return _isconfigured
        End Get
        Set(ByVal value As Boolean)
            _isconfigured = value
        End Set
    End Property
    Public Property EvvaNexPseudoFields As List(Of String) = New List(Of String)
    Public Property AuthMethod As String
        Get
            Return _authmethod
        End Get
        Set(ByVal value As String)
            _authmethod = value
        End Set
    End Property
    Public Property AllowUserToRegister() As Boolean
        Get
            Return _allowuserregister
        End Get
        Set(ByVal value As Boolean)
            _allowuserregister = value
        End Set
    End Property
    Public Property EnableEmailVerification() As Boolean
        Get
            Return _emailverification
        End Get
        Set(ByVal value As Boolean)
            _emailverification = value
        End Set
    End Property
    Public Property UseCaptchaSecurity() As Boolean
        Get
            Return _usecaptcha
        End Get
        Set(ByVal value As Boolean)
            _usecaptcha = value
        End Set
    End Property
    Public Property UserActivationMode As String
        Get
            Return _useractionmode
        End Get
        Set(ByVal value As String)
            _useractionmode = value
        End Set
    End Property
    Public Property PasswordReset As Boolean
        Get
            Return _passwordreset
        End Get
        Set(ByVal value As Boolean)
            _passwordreset = value
        End Set
    End Property
    Public Property RemeberMe As Boolean
        Get
            Return _rememberme
        End Get
        Set(ByVal value As Boolean)
            _rememberme = value
        End Set
    End Property
    Public Property RoleField As String
        Get
            Return _rolefield
        End Get
        Set(ByVal value As String)
            _rolefield = value
        End Set
    End Property
    Public Property RolePermType As RolePermType = RolePermType.None
    Public Property LoginTable As String
        Get
            Return _logintable
        End Get
        Set(ByVal value As String)
            _logintable = value
        End Set
    End Property
    Public Property PasswordFunction As String
        Get
            Return _passwordfunction
        End Get
        Set(ByVal value As String)
            _passwordfunction = value
        End Set
    End Property
    ''' <summary>
    ''' Stores either a full CSS background declaration or an image file name that is expanded into
    ''' one.
    ''' </summary>
    Public Property PageBackground As String
        Get
            Return _pagebackground
        End Get
        Set(ByVal value As String)
            ' A bare file name such as "bg.jpg" becomes "background:url(assets/images/bg.jpg)
            ' fixed no-repeat;". The check is ordinal and case-sensitive, so "Background:..." is
            ' wrapped as well. An empty string, or Nothing (which VB compares equal to ""), is
            ' stored unchanged.
            If value <> "" AndAlso Not value.StartsWith("background:", StringComparison.Ordinal) Then
                _pagebackground = "background:url(assets/images/" & value & ")  fixed no-repeat;"
            Else
                _pagebackground = value
            End If

        End Set
    End Property
    Public Property WelcomeMessage As String
        Get
            Return _welcomemsg
        End Get
        Set(ByVal value As String)
            _welcomemsg = value
        End Set
    End Property
    ''' <summary>
    ''' The login-flow actions are empty strings by default, and SecurityScheme starts as "SESSION".
    ''' </summary>
    Public Property SecurityScheme As String = "SESSION"
    Public Property ActionBeforeLogin As String = ""
    Public Property ActionAfterLogin As String = ""
    Public Property ActionBeforeLogout As String = ""
    Public Property ActionAfterLogout As String = ""
End Class
