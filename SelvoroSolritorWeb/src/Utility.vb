' Converts any object to text, and maps Nothing to an empty string instead of throwing.
Option Strict On
Option Explicit On

Public Class Utility

    Public Shared Function GetString(ByVal obj As Object) As String
        If obj Is Nothing Then
            Return ""
        Else
            Return obj.ToString()
        End If
    End Function

End Class
