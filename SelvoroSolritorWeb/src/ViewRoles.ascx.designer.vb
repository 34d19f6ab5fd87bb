Partial Public Class ViewRoles

    '''<summary>
    '''rptRoles control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptRoles As Global.System.Web.UI.WebControls.Repeater
End Class
