' Describes one page of a project: its name and type are fixed when it is built, while its enter
' animation, its inclusion flag and its wrapper CSS class stay editable. The TypeConverter
' attributes attach the named list converters to the animation and wrapper properties.
Imports System.ComponentModel

<Serializable>
Public Class MainPageComponent
    Sub New(PageName As String, PageType As String)
        _PageName = PageName
        _PageType = PageType
    End Sub
    Private _PageName As String = ""
    Private _PageType As String = ""

    Public ReadOnly Property PageName As String
        Get
            Return _PageName
        End Get
    End Property

    Public ReadOnly Property PageType As String
        Get
            Return _PageType
        End Get
    End Property

    <TypeConverter(GetType(PageEnterAnimationListConverter)), Description("Page Animation Class")>
    Public Property PageEnterAnimation As String = "fadeIn"
    Public Property IncludePage As Boolean = True

    ''' <summary>
    ''' The default is read from FormHome.WrapperClass as each instance is constructed, so later
    ''' changes to that value affect only components created afterwards.
    ''' </summary>
    <TypeConverter(GetType(WrapperClassListConverter)), Description("The Css Class use to wrap the page." & vbCrLf & "You can Combine Multiple classes Example card bg-primary text-white")>
    Public Property WrapperClass As String = FormHome.WrapperClass
End Class
