Option Strict On
Option Explicit On


Partial Public Class OverviewUsers

    '''<summary>
    '''ApplicationName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ApplicationName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''EnablePasswordReset control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents EnablePasswordReset As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''EnablePasswordRetrieval control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents EnablePasswordRetrieval As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HashAlgorithmType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HashAlgorithmType As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MaxInvalidPasswordAttempts control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MaxInvalidPasswordAttempts As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MinRequiredNonAlphanumericCharacters control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MinRequiredNonAlphanumericCharacters As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MinRequiredPasswordLength control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MinRequiredPasswordLength As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''PasswordAttemptWindow control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents PasswordAttemptWindow As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''PasswordStrengthRegularExpression control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents PasswordStrengthRegularExpression As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''RequiresQuestionAndAnswer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RequiresQuestionAndAnswer As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''UserIsOnlineTimeWindow control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UserIsOnlineTimeWindow As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''RequiresUniqueEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RequiresUniqueEmail As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''PasswordFormat control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents PasswordFormat As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Description control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Description As Global.System.Web.UI.WebControls.Label
End Class
