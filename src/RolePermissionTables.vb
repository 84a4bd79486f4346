''' <summary>
''' Holds the table and column names that role and permission storage is addressed by, as string
''' properties over private fields. The constructor seeds every name with a default, so a caller
''' only overrides the names that differ. Setters store any value as given, Nothing included, with
''' no check. Being Serializable, an instance and its names can travel through formatters that
''' honour that attribute.
''' </summary>
<Serializable>
Public Class RolePermissionTables
    ''' <summary>
    ''' These fields hold names, not row data, and stay Nothing only until the constructor's setter
    ''' calls run.
    ''' </summary>
    Private _RoleTable As String
    Private _RoleID As String
    Private _RoleName As String
    Private _RolePermissionTable As String
    Private _PermissionID As String
    Private _PermissionPageName As String
    Private _PermissionActionName As String
    Private _UserRoleID As String


    Public Property RoleTable As String
        Get
            Return _RoleTable
        End Get
        Set(ByVal value As String)
            _RoleTable = value
        End Set
    End Property

    ''' <summary>
    ''' Despite the name, this holds a column name such as role_id, not the identifier of any role.
    ''' </summary>
    Public Property RoleID As String
        Get
            Return _RoleID
        End Get
        Set(ByVal value As String)
            _RoleID = value
        End Set
    End Property

    Public Property RoleName As String
        Get
            Return _RoleName
        End Get
        Set(ByVal value As String)
            _RoleName = value
        End Set
    End Property

    Public Property RolePermissionTable As String
        Get
            Return _RolePermissionTable
        End Get
        Set(ByVal value As String)
            _RolePermissionTable = value
        End Set
    End Property

    Public Property PermissionID As String
        Get
            Return _PermissionID
        End Get
        Set(ByVal value As String)
            _PermissionID = value
        End Set
    End Property

    Public Property PermissionPageName As String
        Get
            Return _PermissionPageName
        End Get
        Set(ByVal value As String)
            _PermissionPageName = value
        End Set
    End Property

    Public Property PermissionActionName As String
        Get
            Return _PermissionActionName
        End Get
        Set(ByVal value As String)
            _PermissionActionName = value
        End Set
    End Property

    ''' <summary>
    ''' Its default is user_role_id, but the code does not tie this name to either table.
    ''' </summary>
    Public Property UserRoleID As String
        Get
            Return _UserRoleID
        End Get
        Set(ByVal value As String)
            _UserRoleID = value
        End Set
    End Property

    ''' <summary>
    ''' Fills every name with its default, so none is Nothing after construction. For example, the
    ''' role table defaults to "roles" and its key column to "role_id". The permission table
    ''' defaults to "role_permissions", with page and action columns "page_name" and "action_name".
    ''' </summary>
    Public Sub New()
        ' Defaults go through the property setters rather than the fields, so logic added to a
        ' setter also runs here.
        RoleTable = "roles"
        RoleID = "role_id"
        RoleName = "role_name"
        RolePermissionTable = "role_permissions"
        PermissionID = "permission_id"
        PermissionPageName = "page_name"
        PermissionActionName = "action_name"
        UserRoleID = "user_role_id"
    End Sub

End Class
