' One permission entry for a page and action, allowed by default, with the name of its view file
' derived from the action.
Imports System.ComponentModel

<Serializable>
Public Class TablePermissions
    Private _PageName As String = ""
    Private _PageAction As String = ""
    Private _Permision As Boolean = True
    ''' <summary>
    ''' ReadOnly only blocks editing in the property grid; code can still set the value.
    ''' </summary>
    <ComponentModel.ReadOnly(True)>
    Public Property PageAction As String
        Get
            Return _PageAction
        End Get
        Set(ByVal value As String)
            _PageAction = value
        End Set
    End Property
    Public Property PageName As String
        Get
            Return _PageName
        End Get
        Set(ByVal value As String)
            _PageName = value
        End Set
    End Property
    Public Property Permision As Boolean
        Get
            Return _Permision
        End Get
        Set(ByVal value As Boolean)
            _Permision = value
        End Set
    End Property

    Private _PageViewFile As String = ""

    <Browsable(False)>
    Public Property PageViewFile As String
        Get
            Return _PageViewFile
        End Get
        Set(ByVal value As String)
            _PageViewFile = value
        End Set
    End Property

    Public Sub New(ByVal Page As String, ByVal Action As String, Optional ByVal Perm As Boolean = True)
        PageName = Page
        PageAction = Action
        Permision = Perm
        ' The action is lower-cased and ".php" is appended, so "Edit" gives "edit.php". This runs
        ' only at construction, so a later change to PageAction does not update PageViewFile.
        PageViewFile = PageAction.ToLower & ".php"
    End Sub
End Class
