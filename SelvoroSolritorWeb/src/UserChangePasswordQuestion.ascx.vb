Imports System.Web.Security

Partial Public Class UserChangePasswordQuestion
    Inherits BaseUserControl


    ''' <summary>
    ''' Uses the same query-string lookup as the other user controls, and an absent parameter yields
    ''' an empty string.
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

    Protected Sub btnChangePasswordQuestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePasswordQuestion.Click
        ' Each field is trimmed only for the emptiness test, so whitespace-only entries are
        ' rejected, but the untrimmed text is what reaches the provider. Only the first empty
        ' field found is reported.
        If Me.txtCurrentPassword.Text.Trim.Length = 0 Then
            Prompt("Please enter Password!", UserControlPromptTypes.Alert)
        ElseIf Me.txtPasswordQuestion.Text.Trim.Length = 0 Then
            Prompt("Please enter Password Question!", UserControlPromptTypes.Alert)
        ElseIf Me.txtPasswordAnswer.Text.Trim.Length = 0 Then
            Prompt("Please enter Password Answer!", UserControlPromptTypes.Alert)
        Else
            Try
                Dim user As MembershipUser = Membership.GetUser(RequestedUsername)
                ' The current password authorises the change, and a False result is shown as a
                ' wrong password. Any thrown exception, including one from a Nothing user, is
                ' passed to RaiseError.
                If user.ChangePasswordQuestionAndAnswer(Me.txtCurrentPassword.Text, Me.txtPasswordQuestion.Text, Me.txtPasswordAnswer.Text) Then
                    Prompt("Password Question and Answer has beedn changed successfuly!", UserControlPromptTypes.Successful)
                Else
                    Prompt("The password is not correct!", UserControlPromptTypes.Alert)
                End If
            Catch ex As Exception
                RaiseError(ex)
            End Try
        End If
    End Sub
End Class
