Imports System.Web.Security

Partial Public Class ViewRoles
    Inherits BaseUserControl

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Rebind()
        End If
    End Sub

    Protected Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs)
        ' Acts only when the sender is a control whose ID is btnDelete, and reads that button's
        ' CommandArgument as the name of the role to remove.
        If TypeOf sender Is System.Web.UI.Control AndAlso DirectCast(sender, System.Web.UI.Control).ID = "btnDelete" Then
            Dim role As String = DirectCast(sender, System.Web.UI.WebControls.ImageButton).CommandArgument
            Try
                ' A role is deleted only when no user belongs to it. Otherwise an alert is shown
                ' and the role stays.
                If Roles.GetUsersInRole(role).Length = 0 Then
                    Roles.DeleteRole(role)
                    Prompt("Role " & role & " deleted successfuly!", UserControlPromptTypes.Successful)
                    ' NotifyUpdate is called only after a successful delete, not when deletion is
                    ' refused.
                    NotifyUpdate(sender, e)
                Else
                    ' The message carries a line-break tag, so it depends on the prompt rendering
                    ' markup.
                    Prompt("Role " & role & " couldn't be deleted.<br />It has one or more user(s)!", UserControlPromptTypes.Alert)
                End If
            Catch ex As Exception
                RaiseError(ex)
            End Try
        End If
    End Sub

    Private Sub Page_OnUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.OnUpdate
        Rebind()
    End Sub

    Public Overloads Overrides Sub Rebind()
        Try
            ' Roles.GetAllRoles returns plain role names, so each repeater item is bound to a
            ' string.
            Me.rptRoles.DataSource = Roles.GetAllRoles()
            Me.rptRoles.DataBind()
        Catch ex As Exception
            RaiseError(ex)
        End Try
    End Sub

    Protected Shared Function GetUsersCount(ByVal roleName As String) As Integer
        ' Counts members by fetching the role's whole user list, which means one provider query
        ' for every call.
        Return Roles.GetUsersInRole(roleName).Length
    End Function
End Class
