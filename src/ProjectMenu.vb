' One entry of a project menu with a label, link path, icon and link target; entries nest through
' submenu to form a tree.
Imports System.ComponentModel

<Serializable>
Public Class ProjectMenu
    Private _name As String = ""
    Private _label As String = ""
    Private _link As String = ""
    Private _icon As String = ""
    Private _target As String = "_self"

    Private _submenu As List(Of ProjectMenu) = New List(Of ProjectMenu)
    ''' <summary>
    ''' Leaves the strings empty, the target "_self" and the submenu an empty list, all from the
    ''' field initializers.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(ByVal name As String, ByVal label As String)
        _name = name
        _label = label
        ' The link path starts equal to the name and can be changed later through path.
        _link = _name
        _submenu = New List(Of ProjectMenu)
    End Sub
    Public Property path As String
        Get
            Return _link
        End Get
        Set(ByVal value As String)
            _link = value
        End Set
    End Property

    Public Property label As String
        Get
            Return _label
        End Get
        Set(ByVal value As String)
            _label = value
        End Set
    End Property

    <Editor(GetType(IconPickerEditor), GetType(Drawing.Design.UITypeEditor))>
    Public Property icon As String
        Get
            Return _icon
        End Get
        Set(ByVal value As String)
            _icon = value
        End Set
    End Property

    <Browsable(False)>
    Public Property target As String
        Get
            Return _target
        End Get
        Set(ByVal value As String)
            _target = value
        End Set
    End Property

    <Browsable(False)>
    Public Property submenu As List(Of ProjectMenu)
        Get

            ' Returns the stored list itself, so callers add child entries to it directly.
            Return _submenu
        End Get
        Set(ByVal value As List(Of ProjectMenu))
            _submenu = value
        End Set
    End Property

End Class
