' Base for user controls that rebind when another control reports a change, and that show status
' messages in a literal appended to their children. NotifyUpdate goes through the page to each
' reachable control's Update, which raises OnUpdate; each handler skips the sender's own control,
' clears its prompt and calls Rebind.
Imports System.Web.UI

Public MustInherit Class BaseUserControl
    Inherits System.Web.UI.UserControl
    Implements IBaseUserControl


    Public Event OnUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Implements IBaseUserControl.OnUpdate

    Public Sub NotifyUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Implements IBaseUserControl.NotifyUpdate
        Page.NeedUpdate(sender, e)
    End Sub

    Public Overloads ReadOnly Property Page() As Selvoro.Solritor.Web.BasePage Implements IBaseUserControl.Page
        Get
            ' CType throws when the hosting page is not a BasePage, so NotifyUpdate needs a
            ' BasePage host.
            Return CType(MyBase.Page, BasePage)
        End Get
    End Property

    Public Sub Update(ByVal sender As Object, ByVal e As System.EventArgs) Implements IBaseUserControl.Update
        RaiseEvent OnUpdate(sender, e)
    End Sub

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Appended on each load so the prompt renders after the control's own children.
        Me.Controls.Add(PromptControl)
    End Sub

    Public Sub RaiseError(ByVal ex As Exception) Implements IBaseUserControl.RaiseError
        ' PromptControl is one of these children and is hidden too; Prompt below shows it again,
        ' so only the error message remains.
        For Each c As Control In Me.Controls
            c.Visible = False
        Next
        Prompt("An unexpected error happened during the operation!", UserControlPromptTypes.Error)
    End Sub

    Public Function GetParentBaseUserControl(ByVal control As Control) As IBaseUserControl Implements IBaseUserControl.GetParentBaseUserControl
        Dim ctl As Control = control
        ' A control directly inside this one, or this control itself, belongs here.
        If ctl.NamingContainer Is Me OrElse ctl Is Me Then Return Me
        While ctl IsNot Nothing
            ' Tests the naming container rather than ctl itself, so a BaseUserControl passed in
            ' maps to the control that encloses it.
            If TypeOf ctl.NamingContainer Is BaseUserControl Then
                Return CType(ctl.NamingContainer, BaseUserControl)
            End If
            ctl = ctl.NamingContainer
        End While
        Return Nothing
    End Function

    Protected PromptControl As New LiteralControl
    Public Sub Prompt(ByVal message As String, ByVal promptType As UserControlPromptTypes) Implements IBaseUserControl.Prompt
        Dim img As String = "/Images/"
        Dim css As String = ""
        Select Case promptType
            Case UserControlPromptTypes.Alert
                img &= "alert.gif"
                css = "alertPrompt"
            Case UserControlPromptTypes.Error
                img &= "error.gif"
                css = "errorPrompt"
            ' An unlisted prompt type leaves img as "/Images/" and css empty.
            Case UserControlPromptTypes.Info, UserControlPromptTypes.Successful
                img &= "success.gif"
                css = "successPrompt"
        End Select
        PromptControl.Text = "<div class=""" & css & """><img src=""" & img & """ />" & message & "</div>"
        PromptControl.Visible = True
    End Sub

    Private Sub Page_OnUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.OnUpdate
        If sender Is Nothing OrElse Not TypeOf sender Is Control Then
            Return
        End If
        ' The control that sent the update keeps its prompt and data; other receivers clear and
        ' rebind.
        If GetParentBaseUserControl(CType(sender, Control)) Is Me Then
            Return
        End If
        PromptControl.Text = ""
        PromptControl.Visible = False
        Rebind()
    End Sub

    Public MustOverride Sub Rebind() Implements IBaseUserControl.Rebind
End Class
