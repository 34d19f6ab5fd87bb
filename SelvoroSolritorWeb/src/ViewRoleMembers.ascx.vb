Imports System.Web.Security

Partial Public Class ViewRoleMembers
    Inherits BaseUserControl

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Binding only on the first request keeps the list and its selection in view state across
        ' postbacks, so the search button sees the role the user picked.
        If Not IsPostBack Then
            Rebind()
        End If
    End Sub

    Private Sub Page_OnUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.OnUpdate
        ' Rebinds whenever OnUpdate is raised, refreshing the role list.
        Rebind()
    End Sub

    Public Overloads Overrides Sub Rebind()
        Try
            ' Clearing before binding drops the previous items and, with them, the current
            ' selection.
            Me.drpRoles.Items.Clear()
            Me.drpRoles.DataSource = Roles.GetAllRoles()
            Me.drpRoles.DataBind()
        Catch ex As Exception
            RaiseError(ex)
        End Try
    End Sub

    Protected Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' When no roles are listed, SelectedItem is Nothing, and the resulting exception goes
            ' to RaiseError.
            Dim users() As String = Roles.GetUsersInRole(Me.drpRoles.SelectedItem.Text)
            If users.Length > 0 Then
                Me.rptUsers.DataSource = users
                Me.rptUsers.DataBind()
                Me.rptUsers.Visible = True
            Else
                Prompt("No user found!", UserControlPromptTypes.Alert)
                ' Hiding the repeater keeps the results of an earlier search from showing under
                ' the alert.
                Me.rptUsers.Visible = False
            End If
        Catch ex As Exception
            RaiseError(ex)
        End Try
    End Sub
End Class
