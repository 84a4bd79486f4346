Option Strict Off
Option Explicit On

<Serializable()>
Public Class FormTagTextboxProperties
    Private Parent As ActionFormField

    Public Sub New(_parent As ActionFormField)
        Parent = _parent
    End Sub

    <System.ComponentModel.TypeConverterAttribute(GetType(TextboxTypeList))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("TextBox Control Type")>
    Public Property TextboxType As String
        Get
            Return Parent.TextboxType
        End Get
        Set(ByVal value As String)
            Parent.TextboxType = value
        End Set
    End Property

    <ComponentModel.Category("2. Validation")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(ByVal value As Boolean)
            Parent.Required = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(ValidationTypeList))>
    <System.ComponentModel.Category("2. Validation")>
    Public Property ValidationType As String
        Get
            Return Parent.ValidationType
        End Get
        Set(ByVal value As String)
            Parent.ValidationType = value
        End Set
    End Property
    Private _InputMask As String = ""
    <System.ComponentModel.Category("3. Input Maks")>
    <System.ComponentModel.TypeConverterAttribute(GetType(InputMaskList))>
    Public Property InputMask As String
        Get
            Return _InputMask
        End Get
        Set(ByVal value As String)
            _InputMask = value
        End Set
    End Property
    Private _ClearTextIfNotMatch As Boolean = True

    <System.ComponentModel.Category("3. Input Maks")>
    Public Property ClearTextIfNotMatch As Boolean
        Get
            Return _ClearTextIfNotMatch
        End Get
        Set(ByVal value As Boolean)
            _ClearTextIfNotMatch = value
        End Set
    End Property
    Private _ReverseMaskInput As Boolean = True
    <System.ComponentModel.Category("3. Input Maks")>
    <System.ComponentModel.Description("")>
    Public Property ReverseMaskInput As Boolean
        Get
            Return _ReverseMaskInput
        End Get
        Set(ByVal value As Boolean)
            _ReverseMaskInput = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property MinLength As String
        Get
            Return Parent.MinLength
        End Get
        Set(ByVal value As String)
            Parent.MinLength = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property MaxLength As String
        Get
            Return Parent.MaxLength
        End Get
        Set(ByVal value As String)
            Parent.MaxLength = value
        End Set
    End Property

    <ComponentModel.Category("2. Validation")>
    Public Property RegExp As String
        Get
            Return Parent.RegExp
        End Get
        Set(ByVal value As String)
            Parent.RegExp = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(SqlDataSourceEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.DisplayName("Auto Complete Data Source")>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Auto Suggest Datasource For The Control")>
    Public Property AutoCompleteDataSource As String
        Get
            Return Parent.DataSource
        End Get
        Set(ByVal value As String)
            Parent.DataSource = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBind))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Initial Value For The Control. You can bind ActiveUser data to the form field")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(ByVal value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Descriptive Message About The Field Data")>
    Public Property HelpBlock As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(ByVal value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public Property EnableAutoComplete As Boolean = True

    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Disabled Control")>
    Public Property Disabled As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(ByVal value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Makes The Control Read Only")>
    Public Property Read_Only As Boolean
        Get
            Return Parent.Read_Only
        End Get
        Set(ByVal value As Boolean)
            Parent.Read_Only = value
        End Set
    End Property

    <System.ComponentModel.TypeConverterAttribute(GetType(GridColumnList))>
    <System.ComponentModel.Description("Field Width")>
    Public Property FieldWidth As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(ByVal value As String)
            Parent.FieldWidth = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Icon To Use For The Control")>
    Public Property Inputicon As String
        Get
            Return Parent.InputIcon
        End Get
        Set(ByVal value As String)
            Parent.InputIcon = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(ByVal value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Field Header Title | Labels")>
    Public Property DisplayLabel As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(ByVal value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Placeholder Text For The Control")>
    Public Property Placeholder As String
        Get
            Return Parent.Placeholder
        End Get
        Set(ByVal value As String)
            Parent.Placeholder = value
        End Set
    End Property
    <System.ComponentModel.Category("2. Validation")>
    <System.ComponentModel.Description("Check If a Record with Same Field Value Already Exit in The Database Table Before Adding or Updating")>
    Public Property CheckDuplicate As Boolean
        Get
            Return Parent.CheckDuplicate
        End Get
        Set(ByVal value As Boolean)
            Parent.CheckDuplicate = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(EventJSEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(ByVal value As String)
            Parent.ClientEvents = value
        End Set
    End Property

End Class

<Serializable()>
Public Class FormTagTextboxNumberProperties
    Private Parent As ActionFormField

    Public Sub New(_parent As ActionFormField)
        Parent = _parent
    End Sub

    <System.ComponentModel.TypeConverterAttribute(GetType(TextboxTypeList))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("TextBox Control Type")>
    Public Property TextboxType As String
        Get
            Return Parent.TextboxType
        End Get
        Set(ByVal value As String)
            Parent.TextboxType = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(ByVal value As Boolean)
            Parent.Required = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property MaxValue As String
        Get
            Return Parent.MaxValue
        End Get
        Set(ByVal value As String)
            Parent.MaxValue = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property MinValue As String
        Get
            Return Parent.MinValue
        End Get
        Set(ByVal value As String)
            Parent.MinValue = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property ValueStep As String
        Get
            Return Parent.ValueStep
        End Get
        Set(ByVal value As String)
            Parent.ValueStep = value
        End Set
    End Property

    <ComponentModel.Category("2. Validation")>
    Public Property RegExp As String
        Get
            Return Parent.RegExp
        End Get
        Set(ByVal value As String)
            Parent.RegExp = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBind))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Initial Value For The Control. You can bind ActiveUser data to the form field")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(ByVal value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Descriptive Message About The Field Data")>
    Public Property HelpBlock As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(ByVal value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Disabled Control")>
    Public Property Disabled As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(ByVal value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Makes The Control Read Only")>
    Public Property Read_Only As Boolean
        Get
            Return Parent.Read_Only
        End Get
        Set(ByVal value As Boolean)
            Parent.Read_Only = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(GridColumnList))>
    <System.ComponentModel.Description("Field Width")>
    Public Property FieldWidth As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(ByVal value As String)
            Parent.FieldWidth = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Icon To Use For The Control")>
    Public Property Inputicon As String
        Get
            Return Parent.InputIcon
        End Get
        Set(ByVal value As String)
            Parent.InputIcon = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(ByVal value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Field Header Title | Labels")>
    Public Property DisplayLabel As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(ByVal value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Placeholder Text For The Control")>
    Public Property Placeholder As String
        Get
            Return Parent.Placeholder
        End Get
        Set(ByVal value As String)
            Parent.Placeholder = value
        End Set
    End Property
    <System.ComponentModel.Category("2. Validation")>
    <System.ComponentModel.Description("Check If a Record with Same Field Value Already Exit in The Database Table Before Adding or Updating")>
    Public Property CheckDuplicate As Boolean
        Get
            Return Parent.CheckDuplicate
        End Get
        Set(ByVal value As Boolean)
            Parent.CheckDuplicate = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(EventJSEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(ByVal value As String)
            Parent.ClientEvents = value
        End Set
    End Property
End Class
<Serializable()>
Public Class FormTagTextboxOtherProperties
    Private Parent As ActionFormField

    Public Sub New(_parent As ActionFormField)
        Parent = _parent
    End Sub

    <System.ComponentModel.TypeConverterAttribute(GetType(TextboxTypeList))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("TextBox Control Type")>
    Public Property TextboxType As String
        Get
            Return Parent.TextboxType
        End Get
        Set(ByVal value As String)
            Parent.TextboxType = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(ByVal value As Boolean)
            Parent.Required = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBind))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Initial Value For The Control. You can bind ActiveUser data to the form field")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(ByVal value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Descriptive Message About The Field Data")>
    Public Property HelpBlock As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(ByVal value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Disabled Control")>
    Public Property Disabled As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(ByVal value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Makes The Control Read Only")>
    Public Property Read_Only As Boolean
        Get
            Return Parent.Read_Only
        End Get
        Set(ByVal value As Boolean)
            Parent.Read_Only = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(GridColumnList))>
    <System.ComponentModel.Description("Field Width")>
    Public Property FieldWidth As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(ByVal value As String)
            Parent.FieldWidth = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Icon To Use For The Control")>
    Public Property Inputicon As String
        Get
            Return Parent.InputIcon
        End Get
        Set(ByVal value As String)
            Parent.InputIcon = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(ByVal value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Field Header Title | Labels")>
    Public Property DisplayLabel As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(ByVal value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Placeholder Text For The Control")>
    Public Property Placeholder As String
        Get
            Return Parent.Placeholder
        End Get
        Set(ByVal value As String)
            Parent.Placeholder = value
        End Set
    End Property
    <System.ComponentModel.Category("2. Validation")>
    <System.ComponentModel.Description("Check If a Record with Same Field Value Already Exit in The Database Table Before Adding or Updating")>
    Public Property CheckDuplicate As Boolean
        Get
            Return Parent.CheckDuplicate
        End Get
        Set(ByVal value As Boolean)
            Parent.CheckDuplicate = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(EventJSEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(ByVal value As String)
            Parent.ClientEvents = value
        End Set
    End Property
End Class
<Serializable()>
Public Class FormTagDateTimeProperties
    Private Parent As ActionFormField

    Public Sub New(_parent As ActionFormField)
        Parent = _parent
    End Sub

    <System.ComponentModel.TypeConverterAttribute(GetType(TextboxTypeList))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("TextBox Control Type")>
    Public Property TextboxType As String
        Get
            Return Parent.TextboxType
        End Get
        Set(ByVal value As String)
            Parent.TextboxType = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(ByVal value As Boolean)
            Parent.Required = value
        End Set
    End Property

    <ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBindDateOnly))>
    <System.ComponentModel.Description("e.g, --date_now()--, 2018-11-23,--date('Y-m-d',strtotime('-1days'))--")>
    <System.ComponentModel.DisplayName("Default Selected Date")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(ByVal value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    Private _DatePickerDisplayFormat As String = ""
    <ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.TypeConverterAttribute(GetType(DatePickerFormatList))>
    <System.ComponentModel.Description("e.g, F j, Y - H:i")>
    <System.ComponentModel.DisplayName("Date Picker Display Format")>
    Public Property DatePickerDisplayFormat As String
        Get
            Return _DatePickerDisplayFormat
        End Get
        Set(ByVal value As String)
            _DatePickerDisplayFormat = value
        End Set
    End Property

    <ComponentModel.Category("2. Validation")>
    <System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBindDateOnly))>
    <System.ComponentModel.Description("e.g 2018-11-23, --date('Y-m-d', strtotime('-7days'))--")>
    <System.ComponentModel.DisplayName("Min Date|Time")>
    Public Property MinLength As String
        Get
            Return Parent.MinLength
        End Get
        Set(ByVal value As String)
            Parent.MinLength = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    <System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBindDateOnly))>
    <System.ComponentModel.Description("e.g 2018-11-23, --date('Y-m-d', strtotime('+7days'))--")>
    <System.ComponentModel.DisplayName("Max Date|Time")>
    Public Property MaxLength As String
        Get
            Return Parent.MaxLength
        End Get
        Set(ByVal value As String)
            Parent.MaxLength = value
        End Set
    End Property


    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Descriptive Message About The Field Data")>
    Public Property HelpBlock As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(ByVal value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Disabled Control")>
    Public Property Disabled As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(ByVal value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Makes The Control Read Only")>
    Public Property Read_Only As Boolean
        Get
            Return Parent.Read_Only
        End Get
        Set(ByVal value As Boolean)
            Parent.Read_Only = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(GridColumnList))>
    <System.ComponentModel.Description("Field Width")>
    Public Property FieldWidth As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(ByVal value As String)
            Parent.FieldWidth = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Icon To Use For The Control")>
    Public Property Inputicon As String
        Get
            Return Parent.InputIcon
        End Get
        Set(ByVal value As String)
            Parent.InputIcon = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(ByVal value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Field Header Title | Labels")>
    Public Property DisplayLabel As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(ByVal value As String)
            Parent.DisplayLabel = value
        End Set
    End Property

    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Placeholder Text For The Control")>
    Public Property Placeholder As String
        Get
            Return Parent.Placeholder
        End Get
        Set(ByVal value As String)
            Parent.Placeholder = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(EventJSEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(ByVal value As String)
            Parent.ClientEvents = value
        End Set
    End Property
End Class
<Serializable()>
Public Class FormTagTextboxHiddenProperties
    Private Parent As ActionFormField
    Public Sub New(_parent As ActionFormField)
        Parent = _parent
    End Sub

    <System.ComponentModel.TypeConverterAttribute(GetType(TextboxTypeList))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("TextBox Control Type")>
    Public Property TextboxType As String
        Get
            Return Parent.TextboxType
        End Get
        Set(ByVal value As String)
            Parent.TextboxType = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBind))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Initial Value For The Control. You can bind ActiveUser data to the form field")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(ByVal value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(ByVal value As Boolean)
            Parent.Required = value
        End Set
    End Property
    <System.ComponentModel.Category("2. Validation")>
    <System.ComponentModel.Description("Check If a Record with Same Field Value Already Exit in The Database Table Before Adding or Updating")>
    Public Property CheckDuplicate As Boolean
        Get
            Return Parent.CheckDuplicate
        End Get
        Set(ByVal value As Boolean)
            Parent.CheckDuplicate = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(EventJSEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(ByVal value As String)
            Parent.ClientEvents = value
        End Set
    End Property
End Class
<Serializable()>
Public Class NoneProperties
    Private Parent As ActionFormField
    Public Sub New(_parent As ActionFormField)
        Parent = _parent
    End Sub

    <System.ComponentModel.TypeConverterAttribute(GetType(AppLicationFunctionList))>
    <System.ComponentModel.Description("Set Default Field Value at The Server Side")>
    <System.ComponentModel.DisplayName("Default Value")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(ByVal value As String)
            Parent.DefaultValue = value
        End Set
    End Property

End Class
<Serializable()>
Public Class FormTagTextboxPasswordProperties
    Private Parent As ActionFormField

    Public Sub New(_parent As ActionFormField)
        Parent = _parent
    End Sub

    <System.ComponentModel.TypeConverterAttribute(GetType(TextboxTypeList))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("TextBox Control Type")>
    Public Property TextboxType As String
        Get
            Return Parent.TextboxType
        End Get
        Set(ByVal value As String)
            Parent.TextboxType = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property Required As Boolean
        Get
            Return Parent.Required
        End Get
        Set(ByVal value As Boolean)
            Parent.Required = value
        End Set
    End Property

    Private _EnablePasswordStrength As Boolean = True
    <ComponentModel.Category("2. Validation")>
    <System.ComponentModel.DisplayName("Show Password Strength")>
    <System.ComponentModel.Description("Shows a meter that shows how strong a password is.")>
    Public Property EnablePasswordStrength As Boolean
        Get
            Return _EnablePasswordStrength
        End Get
        Set(ByVal value As Boolean)
            _EnablePasswordStrength = value
        End Set
    End Property
    Private _ShowPasswordStrengthTips As Boolean = True
    <ComponentModel.Category("2. Validation")>
    <System.ComponentModel.DisplayName("Password Strength Tips")>
    <System.ComponentModel.Description("Shows a descriptive messages that shows the password strength")>
    Public Property ShowPasswordStrengthTips As Boolean
        Get
            Return _ShowPasswordStrengthTips
        End Get
        Set(ByVal value As Boolean)
            _ShowPasswordStrengthTips = value
        End Set
    End Property
    Private _PasswordHashing As String = "PHP_Default"
    <System.ComponentModel.TypeConverterAttribute(GetType(PasswordHaslist))>
    <ComponentModel.Category("2. Validation")>
    <System.ComponentModel.Description("The algorithm used in hashing of the password. Please USE the PHP_Default as is more secured than any other.")>
    Public Property PasswordHashing As String
        Get
            Return _PasswordHashing
        End Get
        Set(ByVal value As String)
            _PasswordHashing = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(GridColumnList))>
    <System.ComponentModel.Description("Field Width")>
    Public Property FieldWidth As String
        Get
            Return Parent.FieldWidth
        End Get
        Set(ByVal value As String)
            Parent.FieldWidth = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(IconPickerEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Icon To Use For The Control")>
    Public Property Inputicon As String
        Get
            Return Parent.InputIcon
        End Get
        Set(ByVal value As String)
            Parent.InputIcon = value
        End Set
    End Property
    Private _EnablePasswordVisibility As Boolean = True

    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Toggle password visibilty")>
    Public Property EnablePasswordVisibility As Boolean
        Get
            Return _EnablePasswordVisibility
        End Get
        Set(ByVal value As Boolean)
            _EnablePasswordVisibility = value
        End Set
    End Property

    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Control In Field Set Group With The Title")>
    Public Property StartWithFieldSetTitle As String
        Get
            Return Parent.FieldsetTitle
        End Get
        Set(ByVal value As String)
            Parent.FieldsetTitle = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(CustomCodeEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Set Descriptive Message About The Field Data")>
    Public Property HelpBlock As String
        Get
            Return Parent.HelpBlock
        End Get
        Set(ByVal value As String)
            Parent.HelpBlock = value
        End Set
    End Property
    <System.ComponentModel.Category("2. Validation")>
    <System.ComponentModel.Description("Confirm Pssword")>
    Public Property PasswordConfirmation As Boolean
        Get
            Return Parent.PasswordConfirmation
        End Get
        Set(ByVal value As Boolean)
            Parent.PasswordConfirmation = value
        End Set
    End Property
    <ComponentModel.Category("2. Validation")>
    Public Property MinLength As String
        Get
            Return Parent.MinLength
        End Get
        Set(ByVal value As String)
            Parent.MinLength = value
        End Set
    End Property
    <System.ComponentModel.TypeConverterAttribute(GetType(FormControlDefaultValueBind))>
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Initial Value For The Control. You can bind ActiveUser data to the form field")>
    Public Property DefaultValue As String
        Get
            Return Parent.DefaultValue
        End Get
        Set(ByVal value As String)
            Parent.DefaultValue = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Disabled Control")>
    Public Property Disabled As Boolean
        Get
            Return Parent.Disabled
        End Get
        Set(ByVal value As Boolean)
            Parent.Disabled = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Makes The Control Read Only")>
    Public Property Read_Only As Boolean
        Get
            Return Parent.Read_Only
        End Get
        Set(ByVal value As Boolean)
            Parent.Read_Only = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Display Label")>
    Public Property DisplayLabel As String
        Get
            Return Parent.DisplayLabel
        End Get
        Set(ByVal value As String)
            Parent.DisplayLabel = value
        End Set
    End Property
    <System.ComponentModel.Category("1. Control Properties")>
    <System.ComponentModel.Description("Placeholder Text For The Control")>
    Public Property Placeholder As String
        Get
            Return Parent.Placeholder
        End Get
        Set(ByVal value As String)
            Parent.Placeholder = value
        End Set
    End Property
    <System.ComponentModel.Category("2. Validation")>
    <System.ComponentModel.Description("Check If a Record with Same Field Value Already Exit in The Database Table Before Adding or Updating")>
    Public Property CheckDuplicate As Boolean
        Get
            Return Parent.CheckDuplicate
        End Get
        Set(ByVal value As Boolean)
            Parent.CheckDuplicate = value
        End Set
    End Property
    <System.ComponentModel.Editor(GetType(EventJSEditor), GetType(System.Drawing.Design.UITypeEditor))>
    <System.ComponentModel.Description("Javascript (jquery) client events")>
    Public Property ClientEvents As String
        Get
            Return Parent.ClientEvents
        End Get
        Set(ByVal value As String)
            Parent.ClientEvents = value
        End Set
    End Property
End Class
