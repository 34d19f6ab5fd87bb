Imports System.Web.Security

Partial Public Class UserChangePassword
    Inherits BaseUserControl

    ''' <summary>
    ''' Returns the username from the query string, or an empty string when the parameter is absent,
    ''' and is read again on each access.
    ''' </summary>
    Public ReadOnly Property RequestedUsername() As String
        Get
            If Request.QueryString("username") IsNot Nothing Then
                Return Request.QueryString("username")
            End If
            Return ""
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Public Overloads Overrides Sub Rebind()
    End Sub

    Protected Sub btnChangePassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePassword.Click
        ' Checks run in order, first an empty new password and then a mismatch with the
        ' confirmation box, and the provider is called only when both pass. The length test has no
        ' Trim, so a password made of spaces gets through here.
        If Me.txtNewPassword.Text.Length = 0 Then
            Prompt("New Password could not be empty!", UserControlPromptTypes.Alert)
        ElseIf Me.txtNewPassword.Text <> Me.txtNewPassword1.Text Then
            Prompt("New Password and Confirm New Password is not the same!", UserControlPromptTypes.Alert)
        Else
            Try
                Dim user As MembershipUser = Membership.GetUser(RequestedUsername)
                ' A False result is reported as a wrong old password. For an unknown user GetUser
                ' returns Nothing, and the exception from calling ChangePassword on it goes to
                ' RaiseError like any other.
                If user.ChangePassword(Me.txtOldPassword.Text, Me.txtNewPassword.Text) Then
                    Prompt("Password has been changed successfuly!", UserControlPromptTypes.Successful)
                Else
                    Prompt("Old Password is not correct!", UserControlPromptTypes.Alert)
                End If
            Catch ex As Exception
                RaiseError(ex)
            End Try
        End If
    End Sub
End Class
