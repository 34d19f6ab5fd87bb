Imports System.Web.Services.Protocols
Imports Selvoro.Solritor.Web.MembershipProviderService
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The two ASMX services, called as their clients call them.</summary>
Public Class ServiceTests

    <Fact>
    Public Sub CreateUserReportsItsStatusAndCanBeLookedUp()
        Dim name As String = Unique("lookup")
        Dim user As MembershipUser = NewUser(name)
        ' The key comes back through the SOAP proxy as a Guid, and that same value finds the user
        ' again below.
        Assert.IsType(Of Guid)(user.ProviderUserKey)

        Dim status As MembershipCreateStatus
        ' Same name, different email: the service answers with a status instead of throwing, and
        ' the name clash is what it reports.
        Membership.CreateUser(Members, App, name, "secret1", "other@example.org", "q", "a", True, Nothing, status)
        Assert.Equal(MembershipCreateStatus.DuplicateUserName, status)

        Assert.Equal(name & "@example.org", Membership.GetUserByUsername(Members, App, name, False).Email)
        Assert.Equal(name, Membership.GetUserByUserKey(Members, App, user.ProviderUserKey, False).UserName)
        Assert.Equal(name, Membership.GetUserNameByEmail(Members, App, name & "@example.org"))
    End Sub

    <Fact>
    Public Sub ListsAndSearchesUsersPageByPage()
        Dim prefix As String = Unique("search")
        For Each suffix As String In New String() {"a", "b", "c"}
            NewUser(prefix & suffix)
        Next
        Dim total As Integer

        ' The % is a wildcard in the name pattern, and pages count from 0. With the matches a, b
        ' and c and a page size of 2, page 0 holds a and b and page 1 holds only c, while total
        ' counts all three matches.
        Dim secondPage As MembershipUser() = Membership.FindUsersByName(Members, App, prefix & "%", 1, 2, total)
        Assert.Equal(3, total)
        Assert.Equal(prefix & "c", secondPage.Single().UserName)
        Assert.Equal(2, Membership.GetAllUsers(Members, App, 0, 2, total).Length)
        ' Other tests add users to the same application, so only a lower bound is sure.
        Assert.True(total >= 3)
        ' Each email is the user name followed by @example.org, so this pattern matches only the b
        ' user.
        Assert.Equal(prefix & "b", Membership.FindUsersByEmail(Members, App, prefix & "b@%", 0, 10, total).Single().UserName)
        ' The three users just created are expected to count as online.
        Assert.True(Membership.GetNumberOfUsersOnline(Members, App) >= 3)
    End Sub

    <Fact>
    Public Sub CredentialsChangeAndAreChecked()
        Dim name As String = Unique("login")
        NewUser(name, "first1")
        Assert.True(Membership.ValidateUser(Members, App, name, "first1"))
        Assert.False(Membership.ValidateUser(Members, App, name, "wrong1"))

        ' A wrong old password returns False and leaves the first password in place, as the next
        ' call shows.
        Assert.False(Membership.ChangePassword(Members, App, name, "wrong1", "second2"))
        Assert.True(Membership.ChangePassword(Members, App, name, "first1", "second2"))
        Assert.False(Membership.ValidateUser(Members, App, name, "first1"))
        Assert.True(Membership.ValidateUser(Members, App, name, "second2"))

        Assert.True(Membership.ChangePasswordQuestionAndAnswer(Members, App, name, "second2", "Pet?", "cat"))
        Assert.Equal("Pet?", Membership.GetUserByUsername(Members, App, name, False).PasswordQuestion)
        ' With the answer set just before, the stored password comes back as it was typed.
        Assert.Equal("second2", Membership.GetPassword(Members, App, name, "cat"))

        Dim newPassword As String = Membership.ResetPassword(Members, App, name, "cat")
        Assert.True(Membership.ValidateUser(Members, App, name, newPassword))
        ' The user was never locked out, yet unlocking still reports True.
        Assert.True(Membership.UnlockUser(Members, App, name))
    End Sub

    <Fact>
    Public Sub UpdatedUserIsStoredAndDeletedUserIsGone()
        Dim name As String = Unique("update")
        Dim user As MembershipUser = NewUser(name)
        user.Email = "changed@example.org"
        user.Comment = "a note"
        user.IsApproved = False
        ' The whole user object goes back through the proxy, and email, comment and approval all
        ' persist.
        Membership.UpdateUser(Members, App, user)

        Dim stored As MembershipUser = Membership.GetUserByUsername(Members, App, name, False)
        Assert.Equal("changed@example.org", stored.Email)
        Assert.Equal("a note", stored.Comment)
        Assert.False(stored.IsApproved)

        Assert.True(Membership.DeleteUser(Members, App, name, True))
        Assert.Null(Membership.GetUserByUsername(Members, App, name, False))
        ' Deleting a user that is already gone returns False rather than throwing.
        Assert.False(Membership.DeleteUser(Members, App, name, True))
    End Sub

    <Fact>
    Public Sub ProviderSettingsComeFromTheServiceConfiguration()
        Dim settings As ProviderSetting() = Membership.GetProviderSettings("PortalMembership", "/Portal")
        ' Setting names arrive in lower case and values as Object, so the length is converted with
        ' CInt while the flag compares as a Boolean.
        Assert.Equal(7, CInt(Setting(settings, "minrequiredpasswordlength")))
        Assert.Equal(True, Setting(settings, "requiresuniqueemail"))
        Assert.Equal("/Portal", Setting(settings, "applicationname"))

        Assert.Equal("/Portal", Setting(Roles.GetProviderSettings("PortalRoles", "/Portal"), "applicationname"))

        ' A call that names another application leaves the provider on its own for the next call.
        Membership.GetProviderSettings(Members, "/Portal")
        ' Passing Nothing asks for the provider's own application, here App.
        Assert.Equal(App, Setting(Membership.GetProviderSettings(Members, Nothing), "applicationname"))
        Roles.GetProviderSettings(RoleStore, "/Portal")
        Assert.Equal(App, Setting(Roles.GetProviderSettings(RoleStore, Nothing), "applicationname"))
    End Sub

    <Fact>
    Public Sub ServiceFallsBackToTheDefaultProviderAndKeepsAnUnnamedApplication()
        ' An unknown provider name yields the default provider's settings, whose minimum length is
        ' 5, yet the application named in the call is still applied.
        Dim settings As ProviderSetting() = Membership.GetProviderSettings("NoSuchProvider", "/Portal")
        Assert.Equal(5, CInt(Setting(settings, "minrequiredpasswordlength")))
        Assert.Equal("/Portal", Setting(settings, "applicationname"))

        ' With no application named, PortalRoles keeps its configured /Portal.
        Assert.Equal("/Portal", Setting(Roles.GetProviderSettings("PortalRoles", Nothing), "applicationname"))
    End Sub

    <Fact>
    Public Sub RolesAreCreatedAndDeletedButNotWhilePopulated()
        Dim role As String = NewRole("role")
        Assert.True(Roles.RoleExists(RoleStore, App, role))
        Assert.Contains(role, Roles.GetAllRoles(RoleStore, App))
        Assert.True(Roles.DeleteRole(RoleStore, App, role, True))
        Assert.False(Roles.RoleExists(RoleStore, App, role))

        Dim populated As String = NewRole("role", Unique("member"))
        ' The service refuses to delete a role that still has a member when throwOnPopulatedRole
        ' is True. The refusal reaches the proxy as a SoapException, and the role stays.
        Assert.Throws(Of SoapException)(Function() Roles.DeleteRole(RoleStore, App, populated, True))
        Assert.True(Roles.RoleExists(RoleStore, App, populated))
    End Sub

    <Fact>
    Public Sub UsersJoinAndLeaveRoles()
        Dim ann As String = Unique("ann")
        Dim bob As String = Unique("bob")
        Dim role As String = NewRole("team", ann, bob)

        Assert.True(Roles.IsUserInRole(RoleStore, App, ann, role))
        Assert.Equal(New String() {role}, Roles.GetRolesForUser(RoleStore, App, ann))
        ' The arrays are compared in order. The expected lists assume names sorted alphabetically,
        ' which the ann and bob prefixes settle whatever random suffix follows.
        Assert.Equal(New String() {ann, bob}, Roles.GetUsersInRole(RoleStore, App, role))
        ' The bob% pattern limits the search inside the role to the second member.
        Assert.Equal(New String() {bob}, Roles.FindUsersInRole(RoleStore, App, role, "bob%"))

        ' Removing one user leaves the role and its other member in place.
        Roles.RemoveUsersFromRoles(RoleStore, App, New String() {ann}, New String() {role})
        Assert.False(Roles.IsUserInRole(RoleStore, App, ann, role))
        Assert.Equal(New String() {bob}, Roles.GetUsersInRole(RoleStore, App, role))
    End Sub
End Class
