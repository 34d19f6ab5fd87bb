' A two-phase user registration control. First the form is validated and the account is created
' through Membership. On success the inputs lock and a repeater of all roles appears, so the
' checked roles can be given to the new user. SetRegistrationFormStatus switches between the
' phases, and Rebind clears the inputs and returns to the first phase.
Option Strict On
Option Explicit On

Imports System.Web.Security
Imports System.Web.UI.WebControls

Public Class CreateUser
    Inherits BaseUserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Rebind()
        End If
    End Sub
    Protected Sub btnCreateUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreateUser.Click
        ' The checks run in order and stop at the first failure; the password pair is compared
        ' exactly as typed, so two empty boxes pass this step.
        If txtUsername.Text.Trim().Length = 0 Then
            Prompt("Please enter a valid Username", UserControlPromptTypes.Error)
            Return
        ElseIf Not txtPassword.Text = txtPassword1.Text Then
            Prompt("The Password and Confirm Password must match!", UserControlPromptTypes.Error)
            Return
        ElseIf txtEmail.Text.Trim().Length = 0 Then
            Prompt("Please enter a valid Email", UserControlPromptTypes.Error)
            Return
        End If
        Dim Status As MembershipCreateStatus
        Try
            ' A failed creation is reported through the Status out value rather than an exception,
            ' and any non-success value is shown by its enum name.
            Membership.CreateUser(txtUsername.Text, txtPassword.Text, txtEmail.Text, txtSecQuestion.Text, txtSecAnswer.Text, chkApproved.Checked, Status)
            Select Case Status
                Case MembershipCreateStatus.Success
                    Prompt("User created successfuly!", UserControlPromptTypes.Successful)
                    ' txtUsername stays filled and is only disabled, because btnAddRoles_Click
                    ' reads the new user's name from it.
                    rptRoles.DataSource = Roles.GetAllRoles
                    rptRoles.DataBind()
                    SetRegistrationFormStatus(False)
                    NotifyUpdate(sender, e)
                Case Else
                    Prompt(Status.ToString, UserControlPromptTypes.Alert)
            End Select
        Catch ex As Exception
            RaiseError(ex)
        End Try

    End Sub
    Public Overrides Sub Rebind()
        txtEmail.Text = ""
        txtPassword.Text = ""
        txtPassword1.Text = ""
        txtSecAnswer.Text = ""
        txtSecQuestion.Text = ""
        txtUsername.Text = ""
        chkApproved.Checked = False
        SetRegistrationFormStatus(True)
    End Sub
    Private Sub SetRegistrationFormStatus(ByVal activate As Boolean)
        btnCreateUser.Enabled = activate
        txtEmail.Enabled = activate
        txtPassword.Enabled = activate
        txtPassword1.Enabled = activate
        txtSecAnswer.Enabled = activate
        txtSecQuestion.Enabled = activate
        txtUsername.Enabled = activate
        chkApproved.Enabled = activate

        rptRoles.Visible = Not activate
        btnAddRoles.Visible = Not activate
    End Sub
    Protected Sub btnAddRoles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddRoles.Click
        Try
            Dim RolesToAdd As String = ""
            For Each item As RepeaterItem In rptRoles.Items
                Dim CurrentChk As CheckBox = CType(item.FindControl("chkRole"), CheckBox)
                If CurrentChk.Checked Then
                    RolesToAdd &= CurrentChk.Text & ";"
                End If
            Next
            If RolesToAdd.Length > 0 Then
                ' Checked role names are joined as "A;B;" and the trailing ";" is removed, so
                ' "Admin;Editor;" becomes the array {Admin, Editor}.
                RolesToAdd = RolesToAdd.Remove(RolesToAdd.Length - 1, 1)
                Roles.AddUserToRoles(txtUsername.Text, RolesToAdd.Split(";"c))
                Prompt("Roles assigned successfuly!", UserControlPromptTypes.Successful)
            Else
                Prompt("Any role didn't assign to the user!", UserControlPromptTypes.Alert)
            End If
            ' This returns to the entry phase whether or not any role was chosen, without clearing
            ' the fields.
            SetRegistrationFormStatus(True)
            NotifyUpdate(sender, e)
        Catch ex As Exception
            RaiseError(ex)
        End Try
    End Sub
End Class
