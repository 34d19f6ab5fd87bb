Option Strict On
Option Explicit On


Partial Public Class DefaultMaster

    '''<summary>
    '''MasterHead control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MasterHead As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''MasterPageForm control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MasterPageForm As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''HomePageLink control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HomePageLink As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''HeaderImage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HeaderImage As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Overview1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Overview1 As Global.Selvoro.Solritor.Web.Overview

    '''<summary>
    '''MainContent control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents MainContent As Global.System.Web.UI.WebControls.ContentPlaceHolder
End Class
