Partial Public Class UserGetPassword

    '''<summary>
    '''txtPasswordAnswer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPasswordAnswer As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnGetPassword control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGetPassword As Global.System.Web.UI.WebControls.Button
End Class
