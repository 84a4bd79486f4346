' Describes a container component made of several pages that can be shown as tabs, with settings
' that also cover wizard, modal and accordion layouts. TabPageComponent holds the shared
' navigation and header settings and owns the list of TabPage objects. Each TabPage keeps a
' reference back to that parent along with its own list of dashboard components placed on it.
Imports System.Drawing.Design
Imports System.ComponentModel

<Serializable>
Public Class TabPageComponent
    Private _pages As New List(Of TabPage)
    <TypeConverter(GetType(TabPageNavType)), Description("How the navbar will be displayed"), Browsable(True)> Public Property NavType As String = "nav-tabs"
    <TypeConverter(GetType(TabOrientationType)), Description("Display Tab page in vertical or horizontal "), Browsable(True)> Public Property TabOrientation As String = "Horizontal"
    ''' <summary>
    ''' Assigning a new list replaces it wholesale, and the Parent of each page is not updated here,
    ''' so pages in the list should already point at this component.
    ''' </summary>
    <Browsable(False)> Public Property Pages() As List(Of TabPage)
        Get
            Return _pages
        End Get
        Set(ByVal value As List(Of TabPage))
            _pages = value
        End Set
    End Property

    <Browsable(False)> Public Property DisplayAs As String = "TabPage"

    <Browsable(False), DisplayName("PlaceInCard")> Public Property Card As Boolean = True
    <Browsable(False)> Public Property Justfied As Boolean = False
    <Browsable(True), Description("Display style of the wizard nav bar"), TypeConverter(GetType(WizardStyleList))> Public Property WizardStyle As String = "Dots"
    <Browsable(True)> Public Property HeaderTitle As String = ""
    <Browsable(True)> Public Property HeaderSubTitle As String = ""
    <Browsable(True)> Public Property ThemeColor As Color = Color.RoyalBlue
End Class

<Serializable>
Public Class TabPage
    Private _submitonnext As String = "Submit Step Form"
    ''' <summary>
    ''' A page can only be created with its owning component. It starts with an empty component
    ''' list, so Components is not Nothing on a new page.
    ''' </summary>
    Public Sub New(parentComponent As TabPageComponent)
        Parent = parentComponent
        Components = New List(Of DashboardComponents)

    End Sub
    <Browsable(False)>
    Public Property Parent As TabPageComponent
    <Browsable(True), DisplayName("Button Text")>
    Public Property ModalButtonText As String = "Open Modal"
    <Browsable(True), DisplayName("ButtonClass")>
    Public Property ModalButtonClass As String = "btn btn-primary"
    ''' <summary>
    ''' DisplayName separates the grid label from the property: this one appears as Header Title,
    ''' and ButtonSubText and ButtonIcon likewise appear as header settings, so search code by
    ''' property name rather than by the label shown.
    ''' </summary>
    <Browsable(True), DisplayName("Header Title")>
    Public Property ButtonText As String = ""
    <Browsable(True), DisplayName("Header SubTitle")>
    Public Property ButtonSubText As String = ""
    <Browsable(True), DisplayName("Header Icon"), Description("Select An icon from icon list"), Editor(GetType(IconPickerEditor), GetType(UITypeEditor))>
    Public Property ButtonIcon As String = ""
    <Browsable(False)>
    Public Property NextButtonText As String = ""
    <Browsable(False)>
    Public Property PreviousButtonText As String = ""
    ''' <summary>
    ''' Backed by an explicit field whose default is Submit Step Form. The setter stores any value
    ''' without checking it against the list offered by the converter.
    ''' </summary>
    <Browsable(True), DisplayName("On Submit Step Form"), Description("Move to next step / Submit the step form data / submit all forms to page."), TypeConverter(GetType(SubmitFormStepList))>
    Public Property SubmitOnNext As String
        Get
            Return _submitonnext
        End Get
        Set(value As String)
            _submitonnext = value
        End Set
    End Property
    <Browsable(False), Description("The page that will handle all the forms fields."), TypeConverter(GetType(AllFormPageList))>
    Public Property SubmitToPage As String = ""
    <Browsable(True), DisplayName("WrapperClass")>
    Public Property AccordionWrapperClass As String = "card"
    <Browsable(True), DisplayName("OpenByDefault")>
    Public Property OpenByDefault As Boolean = True

    <Browsable(True), DisplayName("ModalSize"), TypeConverter(GetType(ModalSizeList))>
    Public Property ModalSizeOrWidth As String = "lg"

    <Browsable(False)>
    Public Property ModalCancelButtonText As String = "Cancel"
    <Browsable(False)>
    Public Property ModalOkayButtonText As String = "Okay"
    <Browsable(True), DisplayName("Show Backdrop")>
    Public Property ModalBackdrop As Boolean = True
    <Browsable(False)>
    Public Property Components As List(Of DashboardComponents)
End Class
