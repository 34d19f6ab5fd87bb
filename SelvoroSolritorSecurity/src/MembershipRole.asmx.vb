Imports System
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Security
Imports Microsoft.VisualBasic

''' <summary>
''' Each web method resolves a role provider through GetProvider from a provider name and an
''' application name, then forwards its arguments and returns the provider's result unchanged. Role
''' and user names travel as plain strings and string arrays, so no conversion is needed.
''' </summary>
<System.Web.Services.WebService(Namespace:="http://tempuri.org/")> _
<System.Web.Services.WebServiceBinding(ConformsTo:=WsiProfiles.BasicProfile1_1)> _
Public Class RoleProvider
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Returns the configured role provider with the given name when one exists, and the default
    ''' Roles.Provider for a Nothing or unknown name. Any non-Nothing applicationName causes a new
    ''' instance to be built from the roleManager section.
    ''' </summary>
    Private Function GetProvider(ByVal providerName As String, ByVal applicationName As String) As System.Web.Security.RoleProvider
        Dim provider As System.Web.Security.RoleProvider

        If Not providerName Is Nothing AndAlso Not Roles.Providers(providerName) Is Nothing Then
            provider = Roles.Providers(providerName)
        Else
            provider = Roles.Provider
        End If

        If Not applicationName Is Nothing Then
            ' A provider of its own, made from the same configuration, serves the application asked
            ' for, so the shared one never changes application under other requests.
            provider = CType(ProvidersHelper.InstantiateProvider(CType(WebConfigurationManager.GetSection("system.web/roleManager"), RoleManagerSection).Providers(provider.Name), GetType(System.Web.Security.RoleProvider)), System.Web.Security.RoleProvider)
            ' Set only on the newly built instance, so the shared provider keeps its own
            ' application name for other requests.
            provider.ApplicationName = applicationName
        End If

        Return provider
    End Function

    ''' <summary>
    ''' Both arrays pass through unchanged; the provider pairs every user with every role and
    ''' reports unknown names or duplicates in its own way.
    ''' </summary>
    <WebMethod()> _
    Public Sub AddUsersToRoles(ByVal providerName As String, ByVal applicationName As String, ByVal usernames() As String, ByVal roleNames As String())
        GetProvider(providerName, applicationName).AddUsersToRoles(usernames, roleNames)
    End Sub

    <WebMethod()> _
    Public Sub CreateRole(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String)
        GetProvider(providerName, applicationName).CreateRole(roleName)
    End Sub

    ''' <summary>
    ''' throwOnPopulatedRole goes straight to the provider, which decides whether a role that still
    ''' has members throws or is deleted.
    ''' </summary>
    <WebMethod()> _
    Public Function DeleteRole(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal throwOnPopulatedRole As Boolean) As Boolean
        Return GetProvider(providerName, applicationName).DeleteRole(roleName, throwOnPopulatedRole)
    End Function

    ''' <summary>
    ''' usernameToMatch is interpreted by the provider; any matching or wildcard syntax is the
    ''' provider's own.
    ''' </summary>
    <WebMethod()> _
    Public Function FindUsersInRole(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal usernameToMatch As String) As String()
        Return GetProvider(providerName, applicationName).FindUsersInRole(roleName, usernameToMatch)
    End Function

    <WebMethod()> _
    Public Function GetAllRoles(ByVal providerName As String, ByVal applicationName As String) As String()
        Return GetProvider(providerName, applicationName).GetAllRoles()
    End Function

    <WebMethod()> _
    Public Function GetRolesForUser(ByVal providerName As String, ByVal applicationName As String, ByVal username As String) As String()
        Return GetProvider(providerName, applicationName).GetRolesForUser(username)
    End Function

    <WebMethod()> _
    Public Function GetUsersInRole(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String) As String()
        Return GetProvider(providerName, applicationName).GetUsersInRole(roleName)
    End Function

    <WebMethod()> _
    Public Function IsUserInRole(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal roleName As String) As Boolean
        Return GetProvider(providerName, applicationName).IsUserInRole(username, roleName)
    End Function

    <WebMethod()> _
    Public Sub RemoveUsersFromRoles(ByVal providerName As String, ByVal applicationName As String, ByVal usernames() As String, ByVal roleNames As String())
        GetProvider(providerName, applicationName).RemoveUsersFromRoles(usernames, roleNames)
    End Sub

    <WebMethod()> _
    Public Function RoleExists(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String) As Boolean
        Return GetProvider(providerName, applicationName).RoleExists(roleName)
    End Function

    ''' <summary>
    ''' Only the application name is reported. With an applicationName argument it comes from the
    ''' fresh instance, so it echoes the requested application.
    ''' </summary>
    <WebMethod()> _
    Public Function GetProviderSettings(ByVal providerName As String, ByVal applicationName As String) As ProviderSettingCollection
        Dim settingCollection As New ProviderSettingCollection

        With GetProvider(providerName, applicationName)
            settingCollection.Add(New ProviderSetting("applicationname", .ApplicationName))
        End With

        Return settingCollection
    End Function

End Class
