' Describes an available template by its template path and CSS path, with navbar options. The
' display name comes from the CSS file name.
Imports System.IO
Imports System.ComponentModel

<Serializable>
Public Class TemplateDirInfo
    Private _name As String = ""
    Private _templatepath As String = ""
    Private _csspath As String = ""

    Sub New(ByVal templatepath As String, ByVal csspath As String)
        Me._templatepath = templatepath
        Me._csspath = csspath
        ' Only the last extension is removed, so "cosmo.css" gives the name "cosmo".
        Me._name = Path.GetFileNameWithoutExtension(csspath)
    End Sub

    <[ReadOnly](True)>
    Public Property Name() As String
        Get
            ' The stored value is kept as it was set, but reads return it in proper case, so
            ' "cosmo" is shown as "Cosmo".
            Return StrConv(_name, VbStrConv.ProperCase)
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property NavbarVariant As String = "Dark"
    Public Property NavbarLightText As Boolean = True

    <Browsable(False)>
    Public Property CssPath() As String
        Get
            Return _csspath
        End Get
        Set(ByVal value As String)
            _csspath = value
        End Set
    End Property

    <Browsable(False)>
    Public Property TemplatePath() As String
        Get
            Return _templatepath
        End Get
        Set(ByVal value As String)
            _templatepath = value
        End Set
    End Property

End Class
