Imports System.Web.UI

''' <summary>
''' Declares no members. The membership provider class implements it alongside the framework base
''' class.
''' </summary>
Public Interface IMembershipProvider

End Interface

Public Interface IRoleProvider
    ReadOnly Property RemoteProviderName() As String

End Interface

Public Interface IBasePage
    Sub NeedUpdate(ByVal sender As Object, ByVal e As System.EventArgs)

End Interface

Public Interface IBaseUserControl
    Event OnUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
    ReadOnly Property Page() As BasePage

    Sub NotifyUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub Update(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub RaiseError(ByVal ex As Exception)
    ''' <summary>
    ''' The Control parameter is System.Web.UI.Control, brought in by the Imports above.
    ''' </summary>
    Function GetParentBaseUserControl(ByVal control As Control) As IBaseUserControl
    Sub Prompt(ByVal message As String, ByVal promptType As UserControlPromptTypes)
    Sub Rebind()

End Interface

Public Enum UserControlPromptTypes
    Alert
    ''' <summary>
    ''' The brackets are needed because Error is a Visual Basic keyword. Code still refers to it as
    ''' UserControlPromptTypes.Error.
    ''' </summary>
    [Error]
    Info
    Successful
End Enum
