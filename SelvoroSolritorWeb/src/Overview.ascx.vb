' Shows three membership counts (roles, users and users online) as label text. Rebind fills them
' on the first request and again on each OnUpdate from the base control; other postbacks keep the
' labels' earlier text.
Imports System.Web.Security

Partial Public Class Overview
    Inherits BaseUserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.IsPostBack Then
            Me.Rebind()
        End If
    End Sub

    Public Overrides Sub Rebind()
        Try
            Me.RolesCount.Text = "Roles Count: " & Utility.GetString(Roles.GetAllRoles.Length)
            ' GetAllUsers builds the full user collection only to read its Count, so cost grows
            ' with the number of users.
            Me.UsersCount.Text = "Users Count: " & Utility.GetString(Membership.GetAllUsers.Count)
            Me.OnlineUsersCount.Text = "Online Users Count: " & Utility.GetString(Membership.GetNumberOfUsersOnline)
        Catch ex As Exception
            Me.RaiseError(ex)
        End Try
    End Sub

    Private Sub Page_OnUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.OnUpdate
        Me.Rebind()
    End Sub
End Class
