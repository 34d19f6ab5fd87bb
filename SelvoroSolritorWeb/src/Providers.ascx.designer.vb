Partial Public Class Providers

    '''<summary>
    '''drpMembershipProviders control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpMembershipProviders As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''drpRoleProviders control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents drpRoleProviders As Global.System.Web.UI.WebControls.DropDownList
End Class
