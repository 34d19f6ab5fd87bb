' Stand-in for part of the host: Mono's own SQLite membership provider
' (System.Web.Security.SqliteMembershipProvider, not public) stores the service's users, and this
' class hands every member on to it, except GetNumberOfUsersOnline, which Mono's provider cannot
' answer (it casts SQLite's 64-bit count to Int32 and always throws InvalidCastException). That
' one counts the users whose IsOnline is set instead.
Imports System.Collections.Specialized
Imports System.Web.Security

Public Class SqliteMembershipProvider
    Inherits MembershipProvider

    Private ReadOnly _inner As MembershipProvider = CType(Activator.CreateInstance(Type.GetType("System.Web.Security.SqliteMembershipProvider, System.Web, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", True), True), MembershipProvider)

    Public Overrides Sub Initialize(ByVal name As String, ByVal config As NameValueCollection)
        MyBase.Initialize(name, New NameValueCollection(config))
        _inner.Initialize(name, config)
    End Sub

    ''' <summary>
    ''' Instead of asking the store for a count, this stub reads every user as one page of
    ''' Integer.MaxValue users and counts those whose IsOnline is true. MembershipUser.IsOnline
    ''' compares LastActivityDate with Membership.UserIsOnlineTimeWindow, so the count follows that
    ''' window. The totalRecords it fills is not used.
    ''' </summary>
    Public Overrides Function GetNumberOfUsersOnline() As Integer
        Dim totalRecords As Integer
        Dim online As Integer = 0
        For Each user As MembershipUser In _inner.GetAllUsers(0, Integer.MaxValue, totalRecords)
            If user.IsOnline Then online += 1
        Next
        Return online
    End Function

    Public Overrides Property ApplicationName() As String
        Get
            Return _inner.ApplicationName
        End Get
        Set(ByVal value As String)
            _inner.ApplicationName = value
        End Set
    End Property

    Public Overrides ReadOnly Property EnablePasswordReset() As Boolean
        Get
            Return _inner.EnablePasswordReset
        End Get
    End Property

    Public Overrides ReadOnly Property EnablePasswordRetrieval() As Boolean
        Get
            Return _inner.EnablePasswordRetrieval
        End Get
    End Property

    Public Overrides ReadOnly Property MaxInvalidPasswordAttempts() As Integer
        Get
            Return _inner.MaxInvalidPasswordAttempts
        End Get
    End Property

    Public Overrides ReadOnly Property MinRequiredNonAlphanumericCharacters() As Integer
        Get
            Return _inner.MinRequiredNonAlphanumericCharacters
        End Get
    End Property

    Public Overrides ReadOnly Property MinRequiredPasswordLength() As Integer
        Get
            Return _inner.MinRequiredPasswordLength
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordAttemptWindow() As Integer
        Get
            Return _inner.PasswordAttemptWindow
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordFormat() As MembershipPasswordFormat
        Get
            Return _inner.PasswordFormat
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordStrengthRegularExpression() As String
        Get
            Return _inner.PasswordStrengthRegularExpression
        End Get
    End Property

    Public Overrides ReadOnly Property RequiresQuestionAndAnswer() As Boolean
        Get
            Return _inner.RequiresQuestionAndAnswer
        End Get
    End Property

    Public Overrides ReadOnly Property RequiresUniqueEmail() As Boolean
        Get
            Return _inner.RequiresUniqueEmail
        End Get
    End Property

    Public Overrides Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Return _inner.ChangePassword(username, oldPassword, newPassword)
    End Function

    Public Overrides Function ChangePasswordQuestionAndAnswer(ByVal username As String, ByVal password As String, ByVal newPasswordQuestion As String, ByVal newPasswordAnswer As String) As Boolean
        Return _inner.ChangePasswordQuestionAndAnswer(username, password, newPasswordQuestion, newPasswordAnswer)
    End Function

    Public Overrides Function CreateUser(ByVal username As String, ByVal password As String, ByVal email As String, ByVal passwordQuestion As String, ByVal passwordAnswer As String, ByVal isApproved As Boolean, ByVal providerUserKey As Object, ByRef status As MembershipCreateStatus) As MembershipUser
        Return _inner.CreateUser(username, password, email, passwordQuestion, passwordAnswer, isApproved, providerUserKey, status)
    End Function

    Public Overrides Function DeleteUser(ByVal username As String, ByVal deleteAllRelatedData As Boolean) As Boolean
        Return _inner.DeleteUser(username, deleteAllRelatedData)
    End Function

    Public Overrides Function FindUsersByEmail(ByVal emailToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Return _inner.FindUsersByEmail(emailToMatch, pageIndex, pageSize, totalRecords)
    End Function

    Public Overrides Function FindUsersByName(ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Return _inner.FindUsersByName(usernameToMatch, pageIndex, pageSize, totalRecords)
    End Function

    Public Overrides Function GetAllUsers(ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Return _inner.GetAllUsers(pageIndex, pageSize, totalRecords)
    End Function

    Public Overrides Function GetPassword(ByVal username As String, ByVal answer As String) As String
        Return _inner.GetPassword(username, answer)
    End Function

    Public Overrides Function GetUser(ByVal providerUserKey As Object, ByVal userIsOnline As Boolean) As MembershipUser
        Return _inner.GetUser(providerUserKey, userIsOnline)
    End Function

    Public Overrides Function GetUser(ByVal username As String, ByVal userIsOnline As Boolean) As MembershipUser
        Return _inner.GetUser(username, userIsOnline)
    End Function

    Public Overrides Function GetUserNameByEmail(ByVal email As String) As String
        Return _inner.GetUserNameByEmail(email)
    End Function

    Public Overrides Function ResetPassword(ByVal username As String, ByVal answer As String) As String
        Return _inner.ResetPassword(username, answer)
    End Function

    Public Overrides Function UnlockUser(ByVal userName As String) As Boolean
        Return _inner.UnlockUser(userName)
    End Function

    Public Overrides Sub UpdateUser(ByVal user As MembershipUser)
        _inner.UpdateUser(user)
    End Sub

    Public Overrides Function ValidateUser(ByVal username As String, ByVal password As String) As Boolean
        Return _inner.ValidateUser(username, password)
    End Function
End Class
