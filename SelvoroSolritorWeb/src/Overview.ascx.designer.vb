Option Strict On
Option Explicit On


Partial Public Class Overview

    '''<summary>
    '''RolesCount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RolesCount As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''UsersCount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents UsersCount As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''OnlineUsersCount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents OnlineUsersCount As Global.System.Web.UI.WebControls.Label
End Class
