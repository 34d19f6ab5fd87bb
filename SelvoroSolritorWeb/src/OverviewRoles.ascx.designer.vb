Option Strict On
Option Explicit On


Partial Public Class OverviewRoles

    '''<summary>
    '''ApplicationName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ApplicationName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CacheRolesInCookie control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CacheRolesInCookie As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CookieName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CookieName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CookiePath control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CookiePath As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CookieProtectionValue control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CookieProtectionValue As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CookieRequireSSL control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CookieRequireSSL As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CookieSlidingExpiration control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CookieSlidingExpiration As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CookieTimeout control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CookieTimeout As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CreatePersistentCookie control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CreatePersistentCookie As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Domain control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Domain As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Enabled control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Enabled As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MaxCachedResults control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MaxCachedResults As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Description control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Description As Global.System.Web.UI.WebControls.Label
End Class
