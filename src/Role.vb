''' <summary>
''' A role named by RoleID with its table permissions; the constructor replaces the initial empty
''' list with the passed list reference.
''' </summary>
<Serializable>
Public Class Role
    Public Permissions As New List(Of TablePermissions)
    Private _RoleID As String
    Public Property RoleID As String
        Get
            Return _RoleID
        End Get
        Set(ByVal value As String)
            _RoleID = value
        End Set
    End Property

    Public Sub New(ByVal RoleName As String, ByVal TablePerms As List(Of TablePermissions))
        RoleID = RoleName
        Permissions = TablePerms
    End Sub

End Class
