' Pushes an update notification from one user control to the page's BaseUserControl instances by
' walking the control tree depth first.
Imports System.Web.UI

Public Class BasePage
    Inherits Page
    Implements Selvoro.Solritor.Web.IBasePage

    Public Sub NeedUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Implements IBasePage.NeedUpdate
        For Each c As Control In Me.Controls
            ' A BaseUserControl gets the update and its children are not searched, so a
            ' BaseUserControl nested inside another is never reached.
            If TypeOf c Is BaseUserControl Then
                CType(c, BaseUserControl).Update(sender, e)
            Else
                RaiseChildsUpdateEvent(c, sender, e)
            End If
        Next
    End Sub

    Private Sub RaiseChildsUpdateEvent(ByVal parentControl As Control, ByVal sender As Object, ByVal e As System.EventArgs)
        ' Applies the same check as NeedUpdate recursively below one control.
        For Each c As Control In parentControl.Controls
            If TypeOf c Is BaseUserControl Then
                CType(c, BaseUserControl).Update(sender, e)
            Else
                RaiseChildsUpdateEvent(c, sender, e)
            End If
        Next
    End Sub
End Class
