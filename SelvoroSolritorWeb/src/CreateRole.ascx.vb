' A user control that creates one role through the configured ASP.NET Roles provider. The typed
' name is trimmed and must be non-empty and not already exist; the result is reported with Prompt,
' listeners are told through NotifyUpdate, and an OnUpdate event clears the box.
Option Strict On
Option Explicit On

Public Class CreateRole
    Inherits BaseUserControl

    Protected Sub btnCreateRole_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim RoleName As String = txtRoleName.Text.Trim()
        If RoleName.Length = 0 Then
            Prompt("Please eneter a valid role name!", UserControlPromptTypes.Error)
            Return
        End If

        Try
            ' The existence check comes first so a duplicate gets an alert instead of reaching
            ' CreateRole; because the name is trimmed, " Admin " and "Admin" count as the same
            ' role.
            If System.Web.Security.Roles.RoleExists(RoleName) Then
                Prompt("Role name already exists!", UserControlPromptTypes.Alert)
                Return
            End If
            System.Web.Security.Roles.CreateRole(RoleName)
            Prompt("Role: " & RoleName & " created successfully!", UserControlPromptTypes.Successful)
            NotifyUpdate(sender, e)
            txtRoleName.Text = ""
        Catch ex As Exception
            RaiseError(ex)
        End Try
    End Sub
    Public Overrides Sub Rebind()
        txtRoleName.Text = ""
    End Sub

    Private Sub Page_OnUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.OnUpdate
        Rebind()
    End Sub
End Class
