Imports System.Web.Security

Partial Public Class UserGetPassword
    Inherits BaseUserControl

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

    Protected Sub btnGetPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetPassword.Click
        Try
            ' The retrieval setting is checked before any lookup, so when retrieval is disabled
            ' the user is never fetched.
            If Not Membership.EnablePasswordRetrieval Then
                Prompt("The provider settinge does not allow to retrieve password!", UserControlPromptTypes.Alert)
                Exit Sub
            End If
            Dim user As MembershipUser = Membership.GetUser(RequestedUsername)
            Dim pass As String
            ' An empty answer box selects the overload without an answer. Otherwise the typed
            ' answer is passed unchanged for the provider to verify.
            If Me.txtPasswordAnswer.Text.Length = 0 Then
                pass = user.GetPassword()
            Else
                pass = user.GetPassword(Me.txtPasswordAnswer.Text)
            End If
            ' The password is HTML-encoded because the message carries markup.
            Prompt("Password is: " & Server.HtmlEncode(pass), UserControlPromptTypes.Successful)
        Catch ex As Exception
            ' Provider failures such as a wrong answer or an unknown user arrive here as
            ' exceptions and go to RaiseError instead of a prompt.
            RaiseError(ex)
        End Try
    End Sub
End Class
