' Displays the role manager's configured settings and its provider's description as captioned
' labels. Rebind fills them on the first request and again whenever the base control raises
' OnUpdate; postbacks in between keep whatever text was last set.
Imports System.Web.Security

Partial Public Class OverviewRoles
    Inherits BaseUserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.IsPostBack Then
            Me.Rebind()
        End If
    End Sub

    Public Overrides Sub Rebind()
        Try
            Me.ApplicationName.Text = "Application Name: " & Utility.GetString(Roles.ApplicationName)
            Me.CacheRolesInCookie.Text = "Cache Roles In Cookie: " & Utility.GetString(Roles.CacheRolesInCookie)
            Me.CookieName.Text = "Cookie Name: " & Utility.GetString(Roles.CookieName)
            Me.CookiePath.Text = "Cookie Path: " & Utility.GetString(Roles.CookiePath)
            Me.CookieProtectionValue.Text = "Cookie Protection Value: " & Utility.GetString(Roles.CookieProtectionValue)
            Me.CookieRequireSSL.Text = "Cookie Require SSL: " & Utility.GetString(Roles.CookieRequireSSL)
            Me.CookieSlidingExpiration.Text = "Cookie Sliding Expiration: " & Utility.GetString(Roles.CookieSlidingExpiration)
            Me.CookieTimeout.Text = "Cookie Timeout: " & Utility.GetString(Roles.CookieTimeout)
            Me.CreatePersistentCookie.Text = "Create Persistent Cookie: " & Utility.GetString(Roles.CreatePersistentCookie)
            Me.Domain.Text = "Domain: " & Utility.GetString(Roles.Domain)
            Me.Enabled.Text = "Enabled: " & Utility.GetString(Roles.Enabled)
            Me.MaxCachedResults.Text = "Max Cached Results: " & Utility.GetString(Roles.MaxCachedResults)
            ' Provider is the default role provider, and its description is appended as returned,
            ' without passing through Utility.GetString like the values above.
            Me.Description.Text = "Description: " & Roles.Provider.Description

        Catch ex As Exception
            ' A getter that throws stops the remaining assignments, so labels below it keep their
            ' earlier text, and the exception goes to RaiseError instead of leaving Rebind.
            Me.RaiseError(ex)
        End Try
    End Sub

    Private Sub Page_OnUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.OnUpdate
        Me.Rebind()
    End Sub
End Class
