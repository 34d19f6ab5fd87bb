Imports System.Web.Security

Partial Public Class Providers
    Inherits BaseUserControl

    ''' <summary>
    ''' Binds every configured membership provider with its application name as both text and value,
    ''' then selects the item equal to Membership.ApplicationName, which reads the default
    ''' provider's application name.
    ''' </summary>
    Private Sub PrepareMembershipProvider()
        With Me.drpMembershipProviders
            ' Clearing is required because both lists are refilled on every request, and items
            ' restored from view state would otherwise be doubled.
            .Items.Clear()
            .DataSource = Membership.Providers
            .DataTextField = "ApplicationName"
            .DataValueField = "ApplicationName"
            .DataBind()
            .SelectedValue = Membership.ApplicationName
        End With
    End Sub

    ''' <summary>
    ''' Builds the same kind of list for role providers by hand, selecting inside the loop whichever
    ''' item matches Roles.ApplicationName.
    ''' </summary>
    Private Sub PrepareRoleProvider()
        Me.drpRoleProviders.Items.Clear()
        For Each prov As RoleProvider In Roles.Providers
            Me.drpRoleProviders.Items.Add(prov.ApplicationName)
            If Roles.ApplicationName = prov.ApplicationName Then
                Me.drpRoleProviders.SelectedValue = prov.ApplicationName
            End If
        Next
    End Sub

    Protected Sub drpRoleProviders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drpRoleProviders.SelectedIndexChanged
        ' Text and value hold the same application name, so reading Text here gives what
        ' SelectedValue gives for the membership list.
        Roles.ApplicationName = Me.drpRoleProviders.SelectedItem.Text
        NotifyUpdate(sender, e)
    End Sub
    Private Sub drpMembershipProviders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drpMembershipProviders.SelectedIndexChanged
        Membership.ApplicationName = Me.drpMembershipProviders.SelectedValue
        NotifyUpdate(sender, e)
    End Sub

    Public Overloads Overrides Sub Rebind()
    End Sub

    ''' <summary>
    ''' PreRender runs after postback change events, so the lists rebuilt here already show the
    ''' application name just set.
    ''' </summary>
    Private Sub Page_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreRender
        PrepareRoleProvider()
        PrepareMembershipProvider()
    End Sub

End Class
