Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The admin site in use, over HTTP, against the running service.</summary>
Public Class SiteTests

    ''' <summary>
    ''' Reads one overview label, takes its first run of digits and converts it: "Roles Count: 12"
    ''' gives 12. A label with no digits gives an empty match, and CInt of that throws.
    ''' </summary>
    Private Shared Function Count(ByVal page As WebForm, ByVal label As String) As Integer
        Return CInt(Regex.Match(page.Text("Overview1_" & label), "\d+").Value)
    End Function

    ''' <summary>
    ''' Builds the message box markup the site renders: Prompt("alert", "Done") gives a div of class
    ''' alertPrompt holding the alert.gif image and then the text. Callers pass the text verbatim,
    ''' with the site's own spelling.
    ''' </summary>
    Private Shared Function Prompt(ByVal style As String, ByVal message As String) As String
        Return "<div class=""" & style & "Prompt""><img src=""/Images/" & style & ".gif"" />" & message & "</div>"
    End Function

    <Fact>
    Public Sub OverviewCountsWhatTheServiceStores()
        ' Counts are read from a page loaded before, and one loaded after, adding one role and one
        ' user. Test parallelization is off for the assembly, so no other test changes them in
        ' between, and each count must rise by exactly one.
        Dim before As New WebForm("Default.aspx")
        NewRole("overview")
        NewUser(Unique("overview"))
        Dim after As New WebForm("Default.aspx")
        Assert.Equal(Count(before, "RolesCount") + 1, Count(after, "RolesCount"))
        Assert.Equal(Count(before, "UsersCount") + 1, Count(after, "UsersCount"))
        ' The user just created is expected to count among those online.
        Assert.Equal(Count(before, "OnlineUsersCount") + 1, Count(after, "OnlineUsersCount"))
    End Sub

    <Fact>
    Public Sub MembershipSettingsComeFromTheService()
        Dim page As New WebForm("Default.aspx")
        ' These are the settings of the service's provider for /Security, read through the site.
        Assert.Equal("Minimum Required Password Length: 5", page.Text("OverviewUsers1_MinRequiredPasswordLength"))
        Assert.Equal("Maximum Invalid Password Attempts: 5", page.Text("OverviewUsers1_MaxInvalidPasswordAttempts"))
        Assert.Equal("Enable Password Retrieval: True", page.Text("OverviewUsers1_EnablePasswordRetrieval"))
        Assert.Equal("Password Format: Clear", page.Text("OverviewUsers1_PasswordFormat"))
    End Sub

    <Fact>
    Public Sub RoleSettingsComeFromTheService()
        Dim page As New WebForm("Default.aspx")
        Assert.Equal("Application Name: /Security", page.Text("OverviewRoles1_ApplicationName"))
        Assert.Equal("Enabled: True", page.Text("OverviewRoles1_Enabled"))
    End Sub

    <Fact>
    Public Sub CreateRoleAddsRolesAndRefusesEmptyOrExistingNames()
        Dim page As New WebForm("Default.aspx")
        Dim rolesBefore As Integer = Count(page, "RolesCount")
        Dim created As New List(Of String)
        ' Two roles are created on the same page, so the second postback checks that the form
        ' still works after the first; each click must show its own success message.
        For i As Integer = 1 To 2
            created.Add(Unique("newrole"))
            page.SetValue("CreateRole1$txtRoleName", created.Last())
            page.Click("CreateRole1$btnCreateRole")
            Assert.Contains(Prompt("success", "Role: " & created.Last() & " created successfully!"), page.Html)
        Next
        For Each role As String In created
            Assert.True(Roles.RoleExists(RoleStore, App, role))
            ' Each new role must also be offered as an option in the page's role lists after the
            ' postback.
            Assert.Contains("<option value=""" & role & """>", page.Html)
        Next
        ' The overview on the same page is refreshed too.
        Assert.Equal(rolesBefore + 2, Count(page, "RolesCount"))

        ' A name of spaces only is refused as an error, and an existing name as an alert.
        page.SetValue("CreateRole1$txtRoleName", "   ")
        page.Click("CreateRole1$btnCreateRole")
        Assert.Contains(Prompt("error", "Please eneter a valid role name!"), page.Html)
        page.SetValue("CreateRole1$txtRoleName", created.First())
        page.Click("CreateRole1$btnCreateRole")
        Assert.Contains(Prompt("alert", "Role name already exists!"), page.Html)
    End Sub

    <Fact>
    Public Sub ViewRolesCountsMembersAndDeletesOnlyEmptyRoles()
        Dim emptyRole As String = NewRole("role")
        Dim fullRole As String = NewRole("role", Unique("member"))
        Dim page As New WebForm("Default.aspx")
        ' Unique names hold only letters and hex digits, so they go into these patterns without
        ' escaping. The cell after the name is the member count, 1 and 0 here.
        Assert.Matches("<td>" & fullRole & "</td>\s*<td>1</td>", page.Html)
        Assert.Matches("<td>" & emptyRole & "</td>\s*<td>0</td>", page.Html)

        ' Deletes through the button in the row that holds the role's name; the row must vanish
        ' from the refreshed grid.
        page.ClickInRow(emptyRole, "btnDelete")
        Assert.Contains(Prompt("success", "Role " & emptyRole & " deleted successfuly!"), page.Html)
        Assert.False(Roles.RoleExists(RoleStore, App, emptyRole))
        Assert.DoesNotContain("<td>" & emptyRole & "</td>", page.Html)

        ' A role with a member is refused with an alert and kept at the service.
        page.ClickInRow(fullRole, "btnDelete")
        Assert.Contains(Prompt("alert", "Role " & fullRole & " couldn't be deleted.<br />It has one or more user(s)!"), page.Html)
        Assert.True(Roles.RoleExists(RoleStore, App, fullRole))
    End Sub

    <Fact>
    Public Sub ViewRoleMembersListsTheUsersOfARole()
        Dim ann As String = Unique("ann")
        Dim bob As String = Unique("bob")
        Dim role As String = NewRole("team", ann, bob)
        Dim emptyRole As String = NewRole("team")
        Dim page As New WebForm("Default.aspx")

        ' Picking a role and searching lists its members as list items.
        page.SetValue("ViewRoleMembers1$drpRoles", role)
        page.Click("ViewRoleMembers1$btnSearch")
        Assert.Contains("<li>" & ann & "</li>", page.Html)
        Assert.Contains("<li>" & bob & "</li>", page.Html)

        ' An empty role shows an alert instead, and the earlier members are no longer listed.
        page.SetValue("ViewRoleMembers1$drpRoles", emptyRole)
        page.Click("ViewRoleMembers1$btnSearch")
        Assert.Contains(Prompt("alert", "No user found!"), page.Html)
        Assert.DoesNotContain("<li>" & ann & "</li>", page.Html)
    End Sub

    <Fact>
    Public Sub CreateUserValidatesCreatesAndAssignsRoles()
        Dim first As String = NewRole("choice")
        Dim second As String = NewRole("choice")
        Dim name As String = Unique("newuser")
        Dim page As New WebForm("Default.aspx")
        page.SetValue("CreateUser1$txtUsername", name)
        page.SetValue("CreateUser1$txtPassword", "secret1")
        page.SetValue("CreateUser1$txtPassword1", "secret2")
        page.SetValue("CreateUser1$txtEmail", name & "@example.org")
        page.Check("CreateUser1$chkApproved", True)
        ' The confirmation differs, so the site refuses with an error. Had it created the user
        ' anyway, the next click would report DuplicateUserName instead of success.
        page.Click("CreateUser1$btnCreateUser")
        Assert.Contains(Prompt("error", "The Password and Confirm Password must match!"), page.Html)

        page.SetValue("CreateUser1$txtPassword", "secret1")
        page.SetValue("CreateUser1$txtPassword1", "secret1")
        page.Click("CreateUser1$btnCreateUser")
        Assert.Contains(Prompt("success", "User created successfuly!"), page.Html)
        Assert.True(Membership.ValidateUser(Members, App, name, "secret1"))

        ' Roles are ticked by their labels on the same page after the user exists, then assigned
        ' in one click.
        page.CheckLabelled(first, True)
        page.CheckLabelled(second, True)
        page.Click("CreateUser1$btnAddRoles")
        Assert.Contains(Prompt("success", "Roles assigned successfuly!"), page.Html)
        ' GetRolesForUser is expected in alphabetical order, hence the sorted expectation compared
        ' element by element.
        Assert.Equal({first, second}.OrderBy(Function(r) r), Roles.GetRolesForUser(RoleStore, App, name))

        ' A fresh page tries the same name again, and the status name from the service appears as
        ' the alert's text.
        Dim again As New WebForm("Default.aspx")
        again.SetValue("CreateUser1$txtUsername", name)
        again.SetValue("CreateUser1$txtPassword", "secret1")
        again.SetValue("CreateUser1$txtPassword1", "secret1")
        again.SetValue("CreateUser1$txtEmail", name & "@example.org")
        again.Click("CreateUser1$btnCreateUser")
        Assert.Contains(Prompt("alert", "DuplicateUserName"), again.Html)
    End Sub

    <Fact>
    Public Sub ViewUsersSearchesByNameAndRoleAndDeletes()
        Dim prefix As String = Unique("search")
        NewUser(prefix & "ann")
        NewUser(prefix & "bob")
        Dim role As String = NewRole("team", prefix & "ann")
        Dim page As New WebForm("Default.aspx")

        page.SetValue("ViewUsers1$txtUsername", prefix)
        page.Click("ViewUsers1$btnSearch")
        ' The name box matches by prefix, so both users are found, and each name links to its
        ' detail page.
        Assert.Contains(Prompt("success", "2 user found!"), page.Html)
        Assert.Contains(">" & prefix & "bob<", page.Html)
        Assert.Contains("href='User.aspx?username=" & prefix & "ann'", page.Html)

        ' Turning on the role filter posts back and renders one checkbox per role. The regex finds
        ' the name of the checkbox whose label is this role, and Groups(1) holds that name.
        page.Change("ViewUsers1$chkActivateRoles", "on")
        page.Check(Regex.Match(page.Html, "name=""([^""]*\$chkRole)"" /><span id=""[^""]*"">" & role & "<").Groups(1).Value, True)
        page.Click("ViewUsers1$btnSearch")
        ' With the role filter, only ann, the role's member, remains.
        Assert.Contains(Prompt("success", "1 user found!"), page.Html)
        Assert.DoesNotContain(">" & prefix & "bob<", page.Html)

        ' Nothing unticks the filter again. A name that no user has gives the no-user message,
        ' shown in the success style.
        page.Change("ViewUsers1$chkActivateRoles", Nothing)
        page.SetValue("ViewUsers1$txtUsername", Unique("nobody"))
        page.Click("ViewUsers1$btnSearch")
        Assert.Contains(Prompt("success", "No user found!"), page.Html)

        ' Searching again lists both users, so the delete button can be found in bob's row; the
        ' list is then refreshed to the one user left.
        page.SetValue("ViewUsers1$txtUsername", prefix)
        page.Click("ViewUsers1$btnSearch")
        page.ClickInRow(prefix & "bob", "btnDelete")
        Assert.Null(Membership.GetUserByUsername(Members, App, prefix & "bob", False))
        Assert.Contains(Prompt("success", "1 user found!"), page.Html)
        Assert.DoesNotContain(">" & prefix & "bob<", page.Html)
    End Sub

    <Fact>
    Public Sub ViewUserDetailSavesApprovalEmailCommentAndRoles()
        Dim name As String = Unique("detail")
        NewUser(name)
        Dim droppedRole As String = NewRole("role", name)
        Dim addedRole As String = NewRole("role")
        ' The detail page takes the user from the query string and fills the email box with the
        ' stored address.
        Dim page As New WebForm("User.aspx?username=" & name)
        Assert.Contains("value=""" & name & "@example.org""", page.Html)

        page.SetValue("ViewUserDetail1$txtEmail", "new" & name & "@example.org")
        page.SetValue("ViewUserDetail1$txtComment", "moved to sales")
        ' Email, comment, approval and both role changes are saved by one click, which reports the
        ' user and the roles separately in one message.
        page.Check("ViewUserDetail1$chkIsApproved", False)
        page.CheckLabelled(droppedRole, False)
        page.CheckLabelled(addedRole, True)
        page.Click("ViewUserDetail1$btnUpdateUser")
        Assert.Contains(Prompt("success", "User " & name & " has updated successfuly!<br />Roles for user " & name & " has updated successfuly!"), page.Html)

        Dim stored = Membership.GetUserByUsername(Members, App, name, False)
        Assert.Equal("new" & name & "@example.org", stored.Email)
        Assert.Equal("moved to sales", stored.Comment)
        Assert.False(stored.IsApproved)
        Assert.Equal(New String() {addedRole}, Roles.GetRolesForUser(RoleStore, App, name))

        ' A fresh load shows the saved comment and the approval box rendered without a checked
        ' attribute.
        Dim again As New WebForm("User.aspx?username=" & name)
        Assert.Contains("value=""moved to sales""", again.Html)
        Assert.DoesNotMatch("id=""[^""]*chkIsApproved""[^>]*checked", again.Html)
    End Sub

    <Fact>
    Public Sub UserChangePasswordNeedsTheOldPassword()
        Dim name As String = Unique("password")
        NewUser(name, "first1")
        Dim page As New WebForm("User.aspx?username=" & name)
        ' The wrong old password is tried first and then the right one, on the same page. Only the
        ' last message is checked, so a failed attempt must not block the next.
        For Each old As String In New String() {"wrong1", "first1"}
            page.SetValue("UserChangePassword1$txtOldPassword", old)
            page.SetValue("UserChangePassword1$txtNewPassword", "second2")
            page.SetValue("UserChangePassword1$txtNewPassword1", "second2")
            page.Click("UserChangePassword1$btnChangePassword")
        Next
        Assert.Contains(Prompt("success", "Password has been changed successfuly!"), page.Html)
        Assert.True(Membership.ValidateUser(Members, App, name, "second2"))

        ' A wrong old password is now refused with an alert, and the password stays second2.
        page.SetValue("UserChangePassword1$txtOldPassword", "wrong1")
        page.SetValue("UserChangePassword1$txtNewPassword", "third33")
        page.SetValue("UserChangePassword1$txtNewPassword1", "third33")
        page.Click("UserChangePassword1$btnChangePassword")
        Assert.Contains(Prompt("alert", "Old Password is not correct!"), page.Html)
        Assert.True(Membership.ValidateUser(Members, App, name, "second2"))
    End Sub

    <Fact>
    Public Sub UserChangePasswordQuestionStoresTheNewQuestion()
        Dim name As String = Unique("question")
        NewUser(name, "first1")
        Dim page As New WebForm("User.aspx?username=" & name)
        page.SetValue("UserChangePasswordQuestion1$txtCurrentPassword", "first1")
        page.SetValue("UserChangePasswordQuestion1$txtPasswordQuestion", "First school?")
        page.SetValue("UserChangePasswordQuestion1$txtPasswordAnswer", "Elm Street")
        page.Click("UserChangePasswordQuestion1$btnChangePasswordQuestion")
        ' The message text is matched as the site spells it.
        Assert.Contains(Prompt("success", "Password Question and Answer has beedn changed successfuly!"), page.Html)
        Assert.Equal("First school?", Membership.GetUserByUsername(Members, App, name, False).PasswordQuestion)
    End Sub

    <Fact>
    Public Sub UserGetPasswordShowsTheStoredPassword()
        Dim name As String = Unique("getpass")
        ' The password holds <, > and &, so the page must show it HTML-encoded: kept<42>& becomes
        ' kept&lt;42&gt;&amp;.
        NewUser(name, "kept<42>&")
        Dim page As New WebForm("User.aspx?username=" & name)
        page.Click("UserGetPassword1$btnGetPassword")
        Assert.Contains(Prompt("success", "Password is: kept&lt;42&gt;&amp;"), page.Html)
    End Sub

    <Fact>
    Public Sub UserResetPasswordSetsANewPassword()
        Dim name As String = Unique("reset")
        NewUser(name, "first1")
        Dim page As New WebForm("User.aspx?username=" & name)
        page.Click("UserResetPassword1$btnResetPassword")
        ' The generated password is cut from the message up to the closing div and HTML-decoded,
        ' matching the encoding the get-password message uses, so a generated < or & still
        ' validates.
        Dim newPassword As String = System.Net.WebUtility.HtmlDecode(Regex.Match(page.Html, "Password has been set to: (.*?)</div>").Groups(1).Value)
        Assert.NotEmpty(newPassword)
        Assert.True(Membership.ValidateUser(Members, App, name, newPassword))
        Assert.False(Membership.ValidateUser(Members, App, name, "first1"))
    End Sub
End Class
