''' <summary>
''' Gathers a project's directories, name, layouts, roles, menus, tables, system settings and page
''' definitions into one serializable object with public fields. Each list field starts as a new
''' empty list, so a fresh instance can be filled item by item. SetProjectObjects fills most fields
''' from FormHome's shared state, so it must run before this object reflects the current project.
''' </summary>
<Serializable>
Public Class ProjectObjects
    Public SystemSampleCodesDirectory As String = ""
    Public SystemFrameworkDirectory As String = ""
    Public ProjectLayouts As New List(Of CodeLayout)
    Public ProjectName As String = ""
    Public ProjectDir As String = ""
    ''' <summary>
    ''' SetProjectObjects does not touch ProjectDefaultPage, SiteAddr,
    ''' ProjectDatabaseConnectionString or DashboardPageSections, so they keep their initial values
    ''' or whatever a caller set.
    ''' </summary>
    Public ProjectDefaultPage As String = "home"
    Public LoginRegistrationConfig As New ProjectLoginRegistrationConfiguration
    Public SiteAddr As String = ""
    Public ProjectUsersRoles As New List(Of Role)
    Public ProjectDatabaseConnectionString As String = ""
    Public ProjectMenuCollection As New List(Of ProjectMenuObject)
    ''' <summary>
    ''' No initializer, so this stays Nothing until SetProjectObjects runs.
    ''' </summary>
    Public SystemConfig As SystemConfigurationSettings
    Public ActiveTables As New List(Of DBTable)
    Public DashboardPageSections As New List(Of PageSectionsComponents)
    Public indexPageSections As New List(Of PageSectionsComponents)
    Public DashboardPages As New List(Of DashboardPage)

    ''' <summary>
    ''' These assignments share FormHome's lists and objects rather than copying them, so edits on
    ''' either side show on both.
    ''' </summary>
    Sub SetProjectObjects()
        ' Assignments run field by field; if FormHome holds Nothing for a list, the matching field
        ' becomes Nothing and loses its empty-list initializer.
        SystemSampleCodesDirectory = FormHome.SystemSampleCodesDirectory
        SystemFrameworkDirectory = FormHome.SystemFrameworkDirectory
        ProjectLayouts = FormHome.ProjectLayouts
        ProjectName = FormHome.ProjectName
        ProjectDir = FormHome.ProjectDir
        LoginRegistrationConfig = FormHome.LoginRegistrationConfig
        ProjectUsersRoles = FormHome.ProjectUsersRoles
        SystemConfig = FormHome.SystemConfig
        ActiveTables = FormHome.ActiveTables
        ProjectMenuCollection = FormHome.ProjectMenuCollection
        indexPageSections = FormHome.IndexPageSections
        DashboardPages = FormHome.DashboardPages
    End Sub

End Class
