Imports System.Web.Security
Imports System.Web.UI.WebControls

Partial Public Class ViewUsers
    Inherits BaseUserControl

    ''' <summary>
    ''' Rebinds the results list from the current filter controls. It is reached from the Search
    ''' button and again after each successful delete, so the list always reflects the filters on
    ''' screen.
    ''' </summary>
    Public Overrides Sub Rebind()
        Try
            ' Non-numeric drop-down values make CInt throw, and the Catch below reports it.
            Dim users As MembershipUserCollection = GetMembershipUserCollection(txtUsername.Text, txtEmail.Text, txtComment.Text, txtPasswordQuestion.Text, CInt(drpIsOnline.SelectedValue), CInt(drpIsApproved.SelectedValue), CInt(drpIsLockedOut.SelectedValue), rngCreationDate.FromDate, rngCreationDate.ToDate, rngLastLogin.FromDate, rngLastLogin.ToDate, rngLastActivity.FromDate, rngLastActivity.ToDate, rngLastLockedOut.FromDate, rngLastLockedOut.ToDate, rngLastPasswordChange.FromDate, rngLastPasswordChange.ToDate)
            ' Results are bound only when at least one user survives the filters. The prompt
            ' starts with the count, so three matches show "3 user found!".
            If users.Count > 0 Then
                rptUsers.Visible = True
                rptUsers.DataSource = users
                rptUsers.DataBind()
                Prompt(users.Count & " user found!", UserControlPromptTypes.Successful)
            Else
                rptUsers.Visible = False
                ' An empty result hides the repeater instead of binding an empty collection, and
                ' it still uses the Successful prompt type.
                Prompt("No user found!", UserControlPromptTypes.Successful)
            End If
        Catch ex As Exception
            ' Any failure from the drop-down conversions, the membership or role lookups, or
            ' binding is passed to RaiseError. The repeater keeps whatever visibility it had
            ' before the failure.
            RaiseError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the account named by the clicked button and then refreshes the list.
    ''' </summary>
    Protected Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs)
        ' Only the repeater's btnDelete is handled. Its CommandArgument carries the username.
        If TypeOf sender Is System.Web.UI.Control AndAlso CType(sender, System.Web.UI.Control).ID = "btnDelete" Then
            Dim username As String = CType(sender, System.Web.UI.WebControls.ImageButton).CommandArgument
            Try
                ' The one-argument DeleteUser also removes the user's related membership data. A
                ' False result means the provider deleted nothing.
                If Membership.DeleteUser(username) Then
                    Prompt("User " & username & " deleted successfuly!", UserControlPromptTypes.Successful)
                    ' Listeners are notified before the rebind, so they react to the delete while
                    ' this control's list still shows the old rows.
                    NotifyUpdate(sender, e)
                    ' The search reruns with the current filters, so the deleted account drops out
                    ' of the list.
                    Rebind()
                Else
                    Prompt("User " & username & " couldn't be deleted!", UserControlPromptTypes.Alert)
                End If
            Catch ex As Exception
                RaiseError(ex)
            End Try
        End If
    End Sub

    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Rebind()
    End Sub


    ''' <summary>
    ''' Shows or hides the role panel to match the check box. It fills the role list only when the
    ''' box becomes checked.
    ''' </summary>
    Protected Sub chkActivateRoles_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActivateRoles.CheckedChanged
        ' Rebinding rptRoles each time the box is ticked recreates its items, so earlier role
        ' ticks are lost.
        pnlRoles.Visible = chkActivateRoles.Checked
        If chkActivateRoles.Checked Then
            ' Each role name becomes one repeater item, which is expected to contain the chkRole
            ' and lblRoleName controls read during filtering.
            rptRoles.DataSource = Roles.GetAllRoles
            rptRoles.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Loads every membership user and filters them in memory. A user is dropped as soon as one
    ''' filter fails, and the surviving collection is returned.
    ''' </summary>
    Private Function GetMembershipUserCollection(ByVal username As String, ByVal email As String, ByVal comment As String, ByVal passwordQuestion As String, ByVal isOnline As Integer, ByVal isApproved As Integer, ByVal isLockedOut As Integer, ByVal creationDateFrom As Date, ByVal creationDateTo As Date, ByVal lastLoginFrom As Date, ByVal lastLoginTo As Date, ByVal lastActivityFrom As Date, ByVal lastActivityTo As Date, ByVal lastLockedOutFrom As Date, ByVal lastLockedOutTo As Date, ByVal lastPasswordChangeFrom As Date, ByVal lastPasswordChangeTo As Date) As MembershipUserCollection
        Dim users = Membership.GetAllUsers()
        ' Both Hashtables serve only as sets of names. Their values are always empty strings.
        Dim usersToBeRemoved As New Hashtable
        Dim selectedRoles As New Hashtable

        ' Ticked roles are read only while role filtering is active. When it is off, the role
        ' branch below never runs.
        If chkActivateRoles.Checked Then
            For Each item As RepeaterItem In rptRoles.Items
                Dim chk As CheckBox = CType(item.FindControl("chkRole"), CheckBox)
                If chk.Checked Then
                    selectedRoles.Add(CType(item.FindControl("lblRoleName"), Label).Text, "")
                End If
            Next
        End If

        For Each user As MembershipUser In users
            ' A value of 2 means "any". Otherwise it is compared with CInt of the flag, which in
            ' VB is -1 for True and 0 for False.
            If (isOnline <> 2) AndAlso CInt(user.IsOnline) <> isOnline Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf (isApproved <> 2) AndAlso CInt(user.IsApproved) <> isApproved Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf (isLockedOut <> 2) AndAlso CInt(user.IsLockedOut) <> isLockedOut Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf username.Trim.Length > 0 AndAlso user.UserName.IndexOf(username.Trim) < 0 Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf email.Trim.Length > 0 AndAlso (user.Email Is Nothing OrElse user.Email.IndexOf(email.Trim) < 0) Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf passwordQuestion.Trim.Length > 0 AndAlso (user.PasswordQuestion Is Nothing OrElse user.PasswordQuestion.IndexOf(passwordQuestion.Trim) < 0) Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf comment.Trim.Length > 0 AndAlso (user.Comment Is Nothing OrElse user.Comment.IndexOf(comment.Trim) < 0) Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf creationDateFrom > Date.MinValue AndAlso creationDateFrom > user.CreationDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf creationDateTo > Date.MinValue AndAlso creationDateTo < user.CreationDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf lastLoginFrom > Date.MinValue AndAlso lastLoginFrom > user.LastLoginDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf lastLoginTo > Date.MinValue AndAlso lastLoginTo < user.LastLoginDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf lastActivityFrom > Date.MinValue AndAlso lastActivityFrom > user.LastActivityDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf lastActivityTo > Date.MinValue AndAlso lastActivityTo < user.LastActivityDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf lastLockedOutFrom > Date.MinValue AndAlso lastLockedOutFrom > user.LastLockoutDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf lastLockedOutTo > Date.MinValue AndAlso lastLockedOutTo < user.LastLockoutDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf lastPasswordChangeFrom > Date.MinValue AndAlso lastPasswordChangeFrom > user.LastPasswordChangedDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf lastPasswordChangeTo > Date.MinValue AndAlso lastPasswordChangeTo < user.LastPasswordChangedDate Then
                usersToBeRemoved.Add(user.UserName, "")
            ElseIf chkActivateRoles.Checked Then
                ' Role lookup runs once per user, and only for users that passed every other
                ' filter.
                Dim rolesOfUser() As String = Roles.GetRolesForUser(user.UserName)
                ' The role test is an any-match. A user is kept if at least one of their roles is
                ' ticked, or if they have no roles and chkUsersWithoutRoles is checked.
                Dim found As Boolean = False

                ' If no role is ticked and chkUsersWithoutRoles is clear, the role filter removes
                ' every user.
                If rolesOfUser.Length = 0 AndAlso chkUsersWithoutRoles.Checked Then found = True

                For Each role As String In rolesOfUser
                    If selectedRoles.ContainsKey(role) Then
                        found = True
                        Exit For
                    End If
                Next

                If Not found Then
                    usersToBeRemoved.Add(user.UserName, "")
                Else
                    'Continue Loop
                End If
            Else
                'Continue Loop
            End If
        Next

        ' Removal happens after the loop because changing the collection inside the For Each over
        ' it would throw. Each user goes into usersToBeRemoved at most once, since the ElseIf
        ' chain adds on one branch only.
        For Each name As String In usersToBeRemoved.Keys
            ' Users are removed by name from the same collection that GetAllUsers returned.
            users.Remove(name)
        Next

        ' The returned collection is the filtered GetAllUsers result, which Rebind binds directly.
        Return users
    End Function



End Class
