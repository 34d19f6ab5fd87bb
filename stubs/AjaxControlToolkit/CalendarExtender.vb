' Stand-in for the AJAX Control Toolkit, which no package registry here serves: the one control
' that the admin site's date picker declares, with the properties its markup sets. It renders
' nothing, so the date box stays a plain text box.
Public Class CalendarExtender
    Inherits System.Web.UI.Control

    Public Property TargetControlID As String
    Public Property PopupButtonID As String
    Public Property Format As String
End Class
