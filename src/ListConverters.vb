Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Base of the property-grid drop-down lists below. The values are read on every call, so lists
''' kept on FormHome are offered as they stand; when the list is not exclusive, typed text is kept.
''' </summary>
Public MustInherit Class StringListConverter
    Inherits StringConverter

    Private ReadOnly Values As Func(Of IEnumerable(Of String))
    Private ReadOnly Exclusive As Boolean

    Protected Sub New(values As Func(Of IEnumerable(Of String)), Optional exclusive As Boolean = False)
        Me.Values = values
        Me.Exclusive = exclusive
    End Sub

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(Values.Invoke().ToArray())
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return Exclusive
    End Function
End Class

''' <summary>Pages of the active table as link paths, and the token for going back to the previous page.</summary>
Public Class ActionPageListConverter
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.ActionPageList.Concat({"--PreviousPage--"}))
    End Sub
End Class

''' <summary>Side of the field the inline-edit popover opens on.</summary>
Public Class InlineEditPlacementList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"top", "right", "bottom", "left"})
    End Sub
End Class

''' <summary>Event that starts the inline edit.</summary>
Public Class InlineEditActivateModeList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"click", "dblclick", "mouseenter"})
    End Sub
End Class

''' <summary>Where the inline-edit buttons go; "false" hides them.</summary>
Public Class InlineEditShowButtonsList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"left", "bottom", "true", "false"})
    End Sub
End Class

Public Class ActionButtonDisplayStyleList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.ActionButtonDisplayStyleList, True)
    End Sub
End Class

Public Class TableBorderStyleListConverter
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.TableBorderStyleList, True)
    End Sub
End Class

Public Class CssVisualClassList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.CssVisualClassList, True)
    End Sub
End Class

Public Class GridColumnList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.GridColumnList)
    End Sub
End Class

''' <summary>Bindable values of the design page; free text is allowed.</summary>
Public Class ActiveDesignPageFieldValueList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.ActiveDesignPageFieldValueList)
    End Sub
End Class

Public Class ActivePageRecordOrderTypeList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.SqlOrderTypeList, True)
    End Sub
End Class

Public Class OpenPageLinkList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Navigation", "Ajax Modal", "Ajax Inline", "Preloaded Inline", "Preloaded Modal"}, True)
    End Sub
End Class

''' <summary>Chart.js point styles.</summary>
Public Class ChartPointStyle
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"circle", "cross", "crossRot", "dash", "line", "rect", "rectRounded", "rectRot", "star", "triangle"})
    End Sub
End Class

Public Class ChartTypeList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.ChartTypeList, True)
    End Sub
End Class

''' <summary>Chart.js type of one dataset; empty keeps the chart's own type.</summary>
Public Class DatasetChartType
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"", "bar", "line"})
    End Sub
End Class

''' <summary>Colour choices; "ChooseColor..." opens a colour dialog in the property setters, and a literal colour may be typed.</summary>
Public Class ColorListConverter
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.SelectedColorList)
    End Sub
End Class

Public Class ServerTypeList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Apache Web Server", "PHP Inbuilt Server"}, True)
    End Sub
End Class

Public Class LoadIndicatorPositionList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"static-center"})
    End Sub
End Class

Public Class PageEnterAnimationListConverter
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.PageEnterAnimateNames)
    End Sub
End Class

Public Class RecordcountDisplayStyleList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.RecordcountDisplayStyleList)
    End Sub
End Class

Public Class HeaderElementListConverter
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"h1", "h2", "h3", "h4", "h5", "h6"}, True)
    End Sub
End Class

''' <summary>The value is written as the section's CSS container class.</summary>
Public Class PageContainerLayoutListConverter
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"container", "container-fluid"})
    End Sub
End Class

Public Class ActiveDesignPageFieldsList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.ActiveDesignPageFieldsList)
    End Sub
End Class

Public Class DateModeList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Single", "Multiple", "Range"}, True)
    End Sub
End Class

Public Class DateFormatList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"DateOnly", "TimeOnly", "DateTime"}, True)
    End Sub
End Class

''' <summary>Any other value gives plain stacked checkboxes.</summary>
Public Class CheckboxDisplayStyleList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Custom Inline", "Custom Vertical", "Button Group", "Single Switch", "Normal Inline"})
    End Sub
End Class

''' <summary>Any other value gives plain stacked radio buttons.</summary>
Public Class RadiobuttonDisplayStyleList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Custom Inline", "Custom Vertical", "Button Group", "Single Switch", "Normal Inline"})
    End Sub
End Class

Public Class TextboxTypeList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.FormTextboxTypeList, True)
    End Sub
End Class

Public Class ValidationTypeList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.FormValidationList, True)
    End Sub
End Class

''' <summary>Input mask aliases; any mask may be typed.</summary>
Public Class InputMaskList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"", "email", "ip", "url", "datetime", "numeric", "integer", "decimal", "currency"})
    End Sub
End Class

Public Class AppLicationFunctionList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.AppLicationFunctionList)
    End Sub
End Class

''' <summary>Any other value is taken as the name of the PHP hash function to call.</summary>
Public Class PasswordHaslist
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"PHP_Default", "No Hashing", "md5", "sha1"})
    End Sub
End Class

Public Class FileUploadExtentionList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.FileUploadExtensionList)
    End Sub
End Class

Public Class UploadFileDirectoryList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.UploadFileDirectoryList)
    End Sub
End Class

Public Class UploadFileNameFormatList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.UploadFileNameFormatList, True)
    End Sub
End Class

Public Class ResizeMethodList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Contain", "Crop"})
    End Sub
End Class

''' <summary>Image quality from 0 to 1; empty keeps the uploader's default.</summary>
Public Class ResizeQualityList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"", "0.6", "0.8", "1"})
    End Sub
End Class

Public Class MenuStyleList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.MenuStyleList)
    End Sub
End Class

Public Class DynamicMenuFilterPageFieldsList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.DynamicMenuFilterPageFields)
    End Sub
End Class

Public Class TabPageNavType
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"nav-tabs", "nav-pills"}, True)
    End Sub
End Class

Public Class TabOrientationType
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Horizontal", "Vertical", "Vertical End", "Horizontal End", "Horizontal Center"}, True)
    End Sub
End Class

Public Class WizardStyleList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Dots", "Arrows"})
    End Sub
End Class

Public Class SubmitFormStepList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"", "Submit Step Form", "Move Next", "Submit All Forms"}, True)
    End Sub
End Class

''' <summary>Bootstrap modal sizes; a width may be typed instead.</summary>
Public Class ModalSizeList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"sm", "lg", "xl"})
    End Sub
End Class

Public Class ActivePageFieldsList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.ActivePageFieldsList)
    End Sub
End Class

Public Class MasterDetailDisplayList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Modal", "Popover", "Inline"}, True)
    End Sub
End Class

Public Class PaginationStyleList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"NumericPrevNext", "Prevnext", "InifinteScroll", "LoadMore"}, True)
    End Sub
End Class

''' <summary>Common PHP time-zone identifiers; any other may be typed.</summary>
Public Class PHPDateDefaultTimeZoneList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"", "UTC", "Africa/Lagos", "America/New_York", "America/Chicago", "America/Denver", "America/Los_Angeles", "Asia/Dubai", "Asia/Kolkata", "Asia/Shanghai", "Asia/Tokyo", "Australia/Sydney", "Europe/Berlin", "Europe/London", "Europe/Paris"})
    End Sub
End Class

Public Class IconPackList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() {"Material Icons", "FontAwesome Icons", "SimpleLine Icons", "Dripicon Icons"}, True)
    End Sub
End Class

Public Class AppMenuStyleList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.MenuStylesList)
    End Sub
End Class

Public Class AppThemesList
    Inherits StringListConverter

    Public Sub New()
        MyBase.New(Function() FormHome.AppThemeList)
    End Sub
End Class

''' <summary>Lists the DeleteConfirmDialog values; an enum property needs the EnumConverter to turn the picked name back into the value.</summary>
Public Class PromptDisplayStyleListConverter
    Inherits EnumConverter

    Public Sub New()
        MyBase.New(GetType(DeleteConfirmDialog))
    End Sub
End Class

''' <summary>Lists the DBType values; an enum property needs the EnumConverter to turn the picked name back into the value.</summary>
Public Class DatabaseTypeList
    Inherits EnumConverter

    Public Sub New()
        MyBase.New(GetType(DBType))
    End Sub
End Class

''' <summary>
''' Drop-down list of the strings in dsource, which the callers fill (query columns, table names);
''' returns the picked string, or the old value when nothing is picked.
''' </summary>
Public Class ListboxEditor
    Inherits UITypeEditor

    Public Shared dsource As New List(Of String)

    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.DropDown
    End Function

    Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
        Dim es = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If es Is Nothing Then Return value
        Dim lb As New ListBox
        lb.Items.AddRange(dsource.ToArray())
        lb.Height = Math.Max(1, Math.Min(lb.Items.Count, 12)) * lb.ItemHeight + 4
        lb.SelectedItem = value
        AddHandler lb.Click, Sub() es.CloseDropDown()
        es.DropDownControl(lb)
        Return If(lb.SelectedItem, value)
    End Function
End Class
