Imports System.Collections.Specialized
Imports System.Web.Security
Imports Xunit

''' <summary>The admin site's providers, initialised as its web.config does.</summary>
Public Class ClientProviderTests

    ''' <summary>
    ''' Pairs up alternating keys and values: Config("a", "1", "b", "2") gives a=1 and b=2. An odd
    ''' count of arguments throws IndexOutOfRangeException on the last pair. A repeated key is added
    ''' again, so NameValueCollection reads it back as both values joined by a comma.
    ''' </summary>
    Private Shared Function Config(ParamArray pairs() As String) As NameValueCollection
        Dim values As New NameValueCollection
        For i As Integer = 0 To pairs.Length - 1 Step 2
            values.Add(pairs(i), pairs(i + 1))
        Next
        Return values
    End Function

    <Fact>
    Public Sub MembershipProviderTakesTheServiceSettingsAndForwards()
        Dim provider As New Selvoro.Solritor.Web.MembershipProvider
        ' The local entry asks for a minimum length of 1 and names no application, yet the
        ' provider reports 7 and /Portal, the service's PortalMembership settings. So a local
        ' minimum length gives way to the remote one, and a missing applicationName is taken from
        ' the service.
        provider.Initialize("PortalClient", Config("remoteProviderName", "PortalMembership", "minRequiredPasswordLength", "1"))
        Assert.Equal(7, provider.MinRequiredPasswordLength)
        Assert.Equal("/Portal", provider.ApplicationName)
        Assert.True(provider.RequiresUniqueEmail)
        Assert.Equal(MembershipPasswordFormat.Clear, provider.PasswordFormat)

        Dim name As String = Unique("client")
        Dim status As MembershipCreateStatus
        provider.CreateUser(name, "portal77", name & "@example.org", "q", "a", True, Nothing, status)
        Assert.Equal(MembershipCreateStatus.Success, status)
        ' The second call changes only the email, so with unique emails required the expected
        ' status is DuplicateUserName rather than DuplicateEmail.
        provider.CreateUser(name, "portal77", "other" & name & "@example.org", "q", "a", True, Nothing, status)
        Assert.Equal(MembershipCreateStatus.DuplicateUserName, status)

        Assert.True(provider.ValidateUser(name, "portal77"))
        Dim user As System.Web.Security.MembershipUser = provider.GetUser(name, False)
        ' The user reports the local name it was read through, not PortalMembership.
        Assert.Equal("PortalClient", user.ProviderName)
        Assert.Equal(name, provider.GetUser(user.ProviderUserKey, False).UserName)

        Dim configured As New Selvoro.Solritor.Web.MembershipProvider
        ' An applicationName set locally is kept over the service's /Portal, while the password
        ' length still comes from the service.
        configured.Initialize("OtherClient", Config("remoteProviderName", "PortalMembership", "applicationName", "/Other"))
        Assert.Equal("/Other", configured.ApplicationName)
        Assert.Equal(7, configured.MinRequiredPasswordLength)
    End Sub

    <Fact>
    Public Sub RoleProviderTakesTheServiceSettingsAndForwards()
        Dim provider As New Selvoro.Solritor.Web.RoleProvider
        provider.Initialize("PortalRolesClient", Config("remoteProviderName", "PortalRoles", "applicationName", "/Local"))
        Assert.Equal("/Local", provider.ApplicationName)

        Dim role As String = Unique("clientrole")
        provider.CreateRole(role)
        ' No membership user named someone is created; the role is given to the bare name.
        provider.AddUsersToRoles(New String() {"someone"}, New String() {role})
        Assert.True(provider.IsUserInRole("someone", role))
        ' Checked at the service through its own proxy, the role sits under PortalRoles in /Local,
        ' the application set on the client.
        Assert.True(Roles.RoleExists("PortalRoles", "/Local", role))
    End Sub

    <Fact>
    Public Sub ProvidersRefuseAnEntryWithoutRemoteProviderName()
        ' Assert.Throws matches the exact type, so the provider must throw System.Exception
        ' itself, with this exact wording. The second check shows that an empty value is refused
        ' like a missing one.
        Dim missing As Exception = Assert.Throws(Of Exception)(Sub() Call New Selvoro.Solritor.Web.MembershipProvider().Initialize("NoRemote", Config("minRequiredPasswordLength", "1")))
        Assert.Equal("remoteProviderName attribute did not set!", missing.Message)
        Dim empty As Exception = Assert.Throws(Of Exception)(Sub() Call New Selvoro.Solritor.Web.RoleProvider().Initialize("EmptyRemote", Config("remoteProviderName", "")))
        Assert.Equal("remoteProviderName attribute did not set!", empty.Message)
    End Sub
End Class
