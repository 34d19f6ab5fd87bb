Option Strict On
Option Explicit On

Imports System.Web.Security
Imports System.Collections.Specialized

''' <summary>
''' A provider Based on WebService consumption
''' </summary>
Public Class RoleProvider
    Inherits System.Web.Security.RoleProvider
    Implements IRoleProvider

#Region "Implements IRoleProvider"

    ''' <summary>
    ''' The Webservice provider
    ''' </summary>
    ''' <remarks></remarks>
    Private _service As New RoleProviderService.RoleProvider

#End Region
#Region "Overrides RoleProvider"

    ''' <summary>
    ''' Set config attribute from WebService
    ''' </summary>
    ''' <param name="config">A specialized NameValue collection</param>
    ''' <remarks></remarks>
    Private Sub PrepareConfigFromWebService(ByVal config As System.Collections.Specialized.NameValueCollection)
        'Set remote provider name
        If config("remoteProviderName") Is Nothing OrElse config("remoteProviderName").Length = 0 Then
            ' Initialize stops here when remoteProviderName is missing or empty. Every service
            ' call passes this name, and the remote side uses it to pick the provider.
            Throw New Exception("remoteProviderName attribute did not set!")
        Else
            _remoteProviderName = config("remoteProviderName")
        End If

        'Set Target Url
        If config("roleProviderUri") IsNot Nothing AndAlso config("roleProviderUri").Length > 0 Then
            ' roleProviderUri is optional. Without it, the service proxy keeps the URL it was
            ' created with.
            _service.Url = config("roleProviderUri")
        End If
        'Get Settings

        ' A configured applicationname names the application whose settings are asked for.
        Dim settings As RoleProviderService.ProviderSetting() = _service.GetProviderSettings(RemoteProviderName, config("applicationname"))

        If config Is Nothing Then
            config = New NameValueCollection
        End If
        ' A remote setting replaces any local attribute with the same key, so the web service wins
        ' over the local config.
        For Each item As RoleProviderService.ProviderSetting In settings
            If config(item.Name) Is Nothing Then
                config.Add(item.Name, CStr(item.Value))
            Else
                config(item.Name) = CStr(item.Value)
            End If
        Next

        'Validate epplicationName
        If config("applicationname") Is Nothing Then
            ' NameValueCollection lookups ignore case by default, so this also finds an
            ' "applicationName" attribute.
            config.Add("applicationname", "/")
        End If

        ' An empty name falls back to "/", and both the field and config are set so the base class
        ' and the service calls use the same name.
        If config("applicationname").Length = 0 Then
            _applicationName = "/"
            config("applicationname") = "/"
        Else
            _applicationName = config("applicationname")
        End If


    End Sub

    ''' <summary>
    ''' The name of the application
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Property ApplicationName() As String
        Get
            ' Every service call sends this value, so changing it after Initialize redirects all
            ' later queries to another application.
            Return _applicationName
        End Get
        Set(ByVal value As String)
            _applicationName = value
        End Set
    End Property

    ''' <summary>
    ''' Set only during Initialize and never changed afterwards.
    ''' </summary>
    Public ReadOnly Property RemoteProviderName() As String Implements IRoleProvider.RemoteProviderName
        Get
            Return _remoteProviderName
        End Get
    End Property
#End Region

#Region "Fields"
    Private _applicationName As String
    Private _remoteProviderName As String
#End Region

#Region "Implements RoleProvider"

    ''' <summary>
    ''' Initialize
    ''' </summary>
    ''' <param name="name"></param>
    ''' <param name="config"></param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub Initialize(ByVal name As String, ByVal config As NameValueCollection)
        ' The config must be merged with the remote settings before MyBase.Initialize, so the base
        ' class sees the final values.
        PrepareConfigFromWebService(config)
        MyBase.Initialize(name, config)
    End Sub

    ''' <summary>
    ''' This method adds the specified usernames to the specified
    ''' roles.
    ''' </summary>
    ''' <param name="usernames">
    ''' A string array of user names to be added to the specified
    ''' roles.
    ''' </param>
    ''' <param name="roleNames">
    ''' A string array of the role names to add the specified user names to.
    ''' </param>
    ''' <remarks></remarks>
    Public Overrides Sub AddUsersToRoles(ByVal usernames() As String, ByVal roleNames() As String)
        ' Each member is one synchronous web service call. A failing call surfaces as an exception
        ' to the caller, and nothing is caught or retried here.
        _service.AddUsersToRoles(_remoteProviderName, _applicationName, usernames, roleNames)
    End Sub

    ''' <summary>
    ''' This method adds a new role to the data source for the configured applicationName.
    ''' The name of the role to create.
    ''' </summary>
    ''' <param name="roleName"></param>
    ''' <remarks></remarks>
    Public Overrides Sub CreateRole(ByVal roleName As String)
        _service.CreateRole(_remoteProviderName, _applicationName, roleName)
    End Sub

    ''' <summary>
    ''' This method removes a role from the data source for the configured applicationName.
    ''' </summary>
    ''' <param name="roleName">
    ''' The name of the role to delete.
    ''' </param>
    ''' <param name="throwOnPopulatedRole">
    ''' If true, throw an exception if roleName has one or more members and do not delete roleName.
    ''' </param>
    ''' <returns>
    ''' True if the role was successfully deleted; otherwise, false.
    ''' </returns>
    ''' <remarks></remarks>
    Public Overrides Function DeleteRole(ByVal roleName As String, ByVal throwOnPopulatedRole As Boolean) As Boolean
        ' throwOnPopulatedRole is passed through unchanged, so the remote provider decides whether
        ' a role with members is refused.
        Return _service.DeleteRole(_remoteProviderName, _applicationName, roleName, throwOnPopulatedRole)
    End Function

    ''' <summary>
    ''' The method gets an array of user names in a role where the user name contains
    ''' the specified user name to match.
    ''' </summary>
    ''' <param name="roleName">
    ''' The role to search in.
    ''' </param>
    ''' <param name="usernameToMatch">
    ''' The user name to search for.
    ''' </param>
    ''' <returns>
    ''' A string array containing the names of all the users where the user name matches usernameToMatch and the user is a member of the specified role.
    ''' </returns>
    ''' <remarks></remarks>
    Public Overrides Function FindUsersInRole(ByVal roleName As String, ByVal usernameToMatch As String) As String()
        ' How usernameToMatch is matched, including any wildcards, is decided by the remote
        ' provider.
        Return _service.FindUsersInRole(_remoteProviderName, _applicationName, roleName, usernameToMatch)
    End Function

    ''' <summary>
    ''' This method retrieves a list of all the roles for the configured applicationName.
    ''' </summary>
    ''' <returns>
    ''' A string array containing the names of all the roles stored in the data source for the configured ApplicationName.
    ''' </returns>
    ''' <remarks></remarks>
    Public Overrides Function GetAllRoles() As String()
        Return _service.GetAllRoles(_remoteProviderName, _applicationName)
    End Function

    ''' <summary>
    ''' This method gets a list of the roles that a specified user is in for the configured applicationName.
    ''' </summary>
    ''' <param name="username">
    ''' The user to return a list of roles for.
    ''' </param>
    ''' <returns>
    ''' A string array containing the names of all the roles that the specified user is in for the configured applicationName.
    ''' </returns>
    ''' <remarks></remarks>
    Public Overrides Function GetRolesForUser(ByVal username As String) As String()
        Return _service.GetRolesForUser(_remoteProviderName, _applicationName, username)
    End Function

    ''' <summary>
    ''' This method gets a list of users in the specified role for the configured applicationName.
    ''' </summary>
    ''' <param name="roleName">
    ''' The name of the role to get the list of users for.
    ''' </param>
    ''' <returns>
    ''' A string array containing the names of all the users who are members of the specified role for the configured applicationName.
    ''' </returns>
    ''' <remarks></remarks>
    Public Overrides Function GetUsersInRole(ByVal roleName As String) As String()
        Return _service.GetUsersInRole(_remoteProviderName, _applicationName, roleName)
    End Function

    ''' <summary>
    ''' This method gets a value indicating whether the specified user is in the
    ''' specified role for the configured applicationName.
    ''' </summary>
    ''' <param name="username">
    ''' The user name to search for.
    ''' </param>
    ''' <param name="roleName">
    ''' The role to search in.
    ''' </param>
    ''' <returns>
    ''' true if the specified user is in the specified role for the configured  applicationName;
    ''' otherwise false.
    ''' </returns>
    ''' <remarks></remarks>
    Public Overrides Function IsUserInRole(ByVal username As String, ByVal roleName As String) As Boolean
        Return _service.IsUserInRole(_remoteProviderName, _applicationName, username, roleName)
    End Function

    ''' <summary>
    ''' This method removes the specified user names from the specified roles for the configured applicationName.
    ''' </summary>
    ''' <param name="usernames">
    ''' An array of string user names to be removed from the specified roles.
    ''' </param>
    ''' <param name="roleNames">
    ''' An array of string role names to remove the specified user names from.
    ''' </param>
    ''' <remarks></remarks>
    Public Overrides Sub RemoveUsersFromRoles(ByVal usernames() As String, ByVal roleNames() As String)
        _service.RemoveUsersFromRoles(_remoteProviderName, _applicationName, usernames, roleNames)
    End Sub

    ''' <summary>
    ''' This method gets a value indicating whether the specified role name already exists in the role data source for the configured applicationName.
    ''' </summary>
    ''' <param name="roleName">
    ''' The name of the role to search for in the data source.
    ''' </param>
    ''' <returns>
    ''' true if the role name already exists in the data source for the configured applicationName; otherwise, false.
    ''' </returns>
    ''' <remarks></remarks>
    Public Overrides Function RoleExists(ByVal roleName As String) As Boolean
        ' CreateRole checks this before creating a role, so an existing name gets an alert instead
        ' of an error.
        Return _service.RoleExists(_remoteProviderName, _applicationName, roleName)
    End Function


#End Region

End Class
