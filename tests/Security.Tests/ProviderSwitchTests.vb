Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The Providers screen. Choosing an application changes the site's providers for the rest of
''' its run, so test.sh runs this (Phase=Last) after every other test.
''' </summary>
<Trait("Phase", "Last")>
Public Class ProviderSwitchTests

    <Fact>
    Public Sub ProvidersSwitchTheApplicationAndTheOtherScreensRebind()
        Dim page As New WebForm("Default.aspx")
        For Each list As String In New String() {"drpMembershipProviders", "drpRoleProviders"}
            ' Takes the markup of one select, from the id ending in the list's name to its first
            ' closing tag; Singleline lets the lazy match run across lines.
            Dim options As String = Regex.Match(page.Html, "id=""[^""]*" & list & """>(.*?)</select>", RegexOptions.Singleline).Value
            Assert.Contains("<option selected=""selected"" value=""/Security"">/Security</option>", options)
            Assert.Contains("<option value=""/Portal"">/Portal</option>", options)
        Next
        NewUser(Unique("portal"), "portal77", "/Portal")
        Dim portalUsers As Integer
        ' A page size of 1 is enough, since only the total count of /Portal users is needed, taken
        ' after the new one is added.
        Membership.GetAllUsers(Members, "/Portal", 0, 1, portalUsers)

        ' After switching, the overview must show the /Portal application and its user count
        ' instead of those of /Security.
        page.Change("Providers1$drpMembershipProviders", "/Portal")
        Assert.Equal("Application Name: /Portal", page.Text("OverviewUsers1_ApplicationName"))
        Assert.Equal("Users Count: " & portalUsers, page.Text("Overview1_UsersCount"))

        page.Change("Providers1$drpRoleProviders", "/Portal")
        Assert.Equal("Application Name: /Portal", page.Text("OverviewRoles1_ApplicationName"))
        Assert.Equal("Roles Count: " & Roles.GetAllRoles(RoleStore, "/Portal").Length, page.Text("Overview1_RolesCount"))
    End Sub
End Class
