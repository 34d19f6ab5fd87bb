' Shows and edits the membership user named by the "username" query string value. On first load,
' BindData fills the checkboxes, disabled date pickers and text boxes from the membership record,
' collects the user's roles into userRoles and binds a repeater of every defined role. The update
' button saves approval, email and comment, then replaces the user's roles with the ones checked
' in the repeater. Exceptions in both paths go to RaiseError.
Imports System.Collections.Generic
Imports System.Web.Security
Imports System.Web.UI.WebControls


Partial Class ViewUserDetail
    Inherits BaseUserControl

    ''' <summary>
    ''' Keys are the user's role names and the values are unused; it is filled in BindData before
    ''' the repeater binds, and IsUserInRole reads it.
    ''' </summary>
    Private userRoles As New Hashtable

    Public ReadOnly Property RequestedUsername() As String
        Get
            ' A missing parameter gives an empty string, which BindData treats as no user to show.
            If (Not Request.QueryString("username") Is Nothing) Then
                Return Request.QueryString("username")
            Else
                Return ""
            End If
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Binding only on the first request keeps posted-back edits, so the click handler reads
        ' what the user changed.
        If Not IsPostBack Then
            BindData()
        End If
    End Sub

    Private Sub BindData()
        Try
            dateCreation.Enabled = False
            dateLastActivity.Enabled = False
            dateLastLockOut.Enabled = False
            dateLastLogin.Enabled = False
            dateLastPasswordChange.Enabled = False

            ' A blank or whitespace-only name skips all loading and leaves the fields empty.
            If RequestedUsername.Trim.Length > 0 Then
                Dim user As System.Web.Security.MembershipUser = Membership.GetUser(RequestedUsername)
                Dim roleNames() As String = Roles.GetRolesForUser(RequestedUsername)


                For iCount As Integer = 0 To roleNames.Length - 1
                    userRoles.Add(roleNames(iCount), "")
                Next

                chkIsApproved.Checked = user.IsApproved
                chkIsLockedOut.Checked = user.IsLockedOut
                chkIsOnline.Checked = user.IsOnline


                dateCreation.SelectedDate = user.CreationDate
                dateLastActivity.SelectedDate = user.LastActivityDate
                dateLastLockOut.SelectedDate = user.LastLockoutDate
                dateLastLogin.SelectedDate = user.LastLoginDate
                dateLastPasswordChange.SelectedDate = user.LastPasswordChangedDate

                txtUsername.Text = Utility.GetString(user.UserName)
                txtPasswordQuestion.Text = Utility.GetString(user.PasswordQuestion)
                txtEmail.Text = Utility.GetString(user.Email)
                txtComment.Text = Utility.GetString(user.Comment)


                ' Lists every defined role, not only the user's; userRoles is filled first so
                ' checks made during binding see the user's roles.
                rptRoles.DataSource = System.Web.Security.Roles.GetAllRoles
                rptRoles.DataBind()
            End If
        Catch ex As Exception
            RaiseError(ex)
        End Try
    End Sub

    Protected Function IsUserInRole(ByVal roleName As String) As Boolean
        ' Exact key match against the roles loaded by BindData.
        Return userRoles.ContainsKey(roleName)
    End Function
    Public Overrides Sub Rebind()
        BindData()
    End Sub

    Protected Sub btnUpdateUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateUser.Click
        Try
            Dim message As String = ""

            Dim user As System.Web.Security.MembershipUser = Membership.GetUser(RequestedUsername)
            user.IsApproved = chkIsApproved.Checked
            user.Email = txtEmail.Text.Trim
            user.Comment = txtComment.Text.Trim
            ' Only approval, email and comment are saved; the dates, lock and online states are
            ' display-only.
            Membership.UpdateUser(user)


            message = "User " + Server.HtmlEncode(RequestedUsername) + " has updated successfuly!<br />"

            Dim selectedUserRoles As String = ""
            For Each item As RepeaterItem In rptRoles.Items
                Dim chkIsInRole As CheckBox = DirectCast(item.FindControl("chkIsInRole"), CheckBox)

                If chkIsInRole.Checked Then
                    ' The checkbox Text is used as the role name, so it must match the role
                    ' exactly.
                    selectedUserRoles += chkIsInRole.Text + ";"
                End If

            Next

            ' Removing all current roles and then adding the checked ones drops unchecked roles.
            ' For a user in A and B with A and C checked, it removes A and B, then adds A and C.
            Dim oldRoles() As String = Roles.GetRolesForUser(RequestedUsername)
            If oldRoles.Length > 0 Then
                Roles.RemoveUserFromRoles(RequestedUsername, oldRoles)
            End If

            If selectedUserRoles.Length > 0 Then
                ' Dropping the trailing ';' keeps Split from yielding an empty name, so "A;C;"
                ' becomes {"A","C"}.
                selectedUserRoles = selectedUserRoles.Remove(selectedUserRoles.Length - 1, 1)
                Roles.AddUserToRoles(RequestedUsername, selectedUserRoles.Split(";"c))
            End If

            message += "Roles for user " + Server.HtmlEncode(RequestedUsername) + " has updated successfuly!"
            Prompt(message, UserControlPromptTypes.Successful)
        Catch ex As Exception
            RaiseError(ex)
        End Try
    End Sub
End Class
