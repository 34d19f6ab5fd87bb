' Displays the membership configuration as captioned labels: password rules, lockout settings, the
' online window, and the default provider's email rule, password format and description. Rebind
' runs on the first request and again on each OnUpdate from the base control; postbacks between
' those leave the labels with their prior text.
Imports System.Web.Security

Partial Public Class OverviewUsers
    Inherits BaseUserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.IsPostBack Then
            Me.Rebind()
        End If
    End Sub

    Public Overrides Sub Rebind()
        Try
            Me.ApplicationName.Text = "Application Name: " & Utility.GetString(Membership.ApplicationName)
            Me.EnablePasswordReset.Text = "Enable Password Reset: " & Utility.GetString(Membership.EnablePasswordReset)
            Me.EnablePasswordRetrieval.Text = "Enable Password Retrieval: " & Utility.GetString(Membership.EnablePasswordRetrieval)
            Me.HashAlgorithmType.Text = "Hash Algorithm Type: " & Utility.GetString(Membership.HashAlgorithmType)
            Me.MaxInvalidPasswordAttempts.Text = "Maximum Invalid Password Attempts: " & Utility.GetString(Membership.MaxInvalidPasswordAttempts)
            Me.MinRequiredNonAlphanumericCharacters.Text = "Minimum Required Non Alphanumeric Characters: " & Utility.GetString(Membership.MinRequiredNonAlphanumericCharacters)
            Me.MinRequiredPasswordLength.Text = "Minimum Required Password Length: " & Utility.GetString(Membership.MinRequiredPasswordLength)
            ' PasswordAttemptWindow and UserIsOnlineTimeWindow are counts of minutes, and the raw
            ' number is shown with no unit.
            Me.PasswordAttemptWindow.Text = "Password Attempt Window: " & Utility.GetString(Membership.PasswordAttemptWindow)
            Me.PasswordStrengthRegularExpression.Text = "Password Strength Regular Expression: " & Utility.GetString(Membership.PasswordStrengthRegularExpression)
            Me.RequiresQuestionAndAnswer.Text = "Requires Question And Answer: " & Utility.GetString(Membership.RequiresQuestionAndAnswer)
            Me.UserIsOnlineTimeWindow.Text = "User Is Online Time Window: " & Utility.GetString(Membership.UserIsOnlineTimeWindow)
            ' CStr on a Boolean gives "True" or "False".
            Me.RequiresUniqueEmail.Text = "Requires Unique Email: " & CStr(Membership.Provider.RequiresUniqueEmail)
            ' ToString gives the enum member name, so a hashed store shows "Password Format:
            ' Hashed".
            Me.PasswordFormat.Text = "Password Format: " & Membership.Provider.PasswordFormat.ToString()
            Me.Description.Text = "Description: " & Membership.Provider.Description
        Catch ex As Exception
            ' An exception from any of these reads skips the remaining lines and is handed to
            ' RaiseError.
            Me.RaiseError(ex)
        End Try
    End Sub

    Private Sub Page_OnUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.OnUpdate
        Me.Rebind()
    End Sub
End Class
