Imports Selvoro.Solritor.Web.MembershipProviderService
Imports Xunit

''' <summary>
''' The running service through the admin site's own SOAP proxies, at the URLs of their
''' settings. Every call names the application it works in.
''' </summary>
Public Module Service
    Public Const App As String = "/Security"
    Public Const Members As String = "SecurityMembership"
    Public Const RoleStore As String = "SecurityRoles"
    Public ReadOnly Membership As New Selvoro.Solritor.Web.MembershipProviderService.MembershipProvider
    Public ReadOnly Roles As New Selvoro.Solritor.Web.RoleProviderService.RoleProvider

    Public Function Unique(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    Public Function NewUser(ByVal username As String, Optional ByVal password As String = "secret1", Optional ByVal application As String = App) As MembershipUser
        Dim status As MembershipCreateStatus
        Dim user As MembershipUser = Membership.CreateUser(Members, application, username, password, username & "@example.org", "Colour?", "blue", True, Nothing, status)
        Xunit.Assert.Equal(MembershipCreateStatus.Success, status)
        Return user
    End Function

    Public Function NewRole(ByVal prefix As String, ParamArray usernames() As String) As String
        Dim role As String = Unique(prefix)
        Roles.CreateRole(RoleStore, App, role)
        If usernames.Length > 0 Then Roles.AddUsersToRoles(RoleStore, App, usernames, New String() {role})
        Return role
    End Function

    ''' <summary>The first setting of that name, from either proxy's ProviderSetting array.</summary>
    Public Function Setting(ByVal settings As IEnumerable, ByVal name As String) As Object
        For Each item As Object In settings
            If item.Name = name Then Return item.Value
        Next
        Throw New KeyNotFoundException(name)
    End Function
End Module
