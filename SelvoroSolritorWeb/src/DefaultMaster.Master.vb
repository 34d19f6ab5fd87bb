' A master page whose code-behind adds no behavior; its Load handler is empty.
Option Strict On
Option Explicit On

Public Class DefaultMaster
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
