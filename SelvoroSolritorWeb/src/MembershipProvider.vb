' Adapts the ASP.NET membership provider contract to a remote membership service by forwarding
' each membership operation to a service proxy, with the remote provider name and application name
' placed ahead of the caller's own arguments. Initialize must run before any other call. It asks
' the service for provider settings, merges them into the configuration collection, and fixes the
' provider name and application name that every later call sends. User objects cross the boundary
' through two ConvertUser overloads, one for each direction, and BuildUserCollection turns service
' arrays into framework collections. Password policy values are read once during Initialize and
' then exposed through read-only properties.
Imports Selvoro.Solritor.Web.MembershipProviderService
Imports System.Collections.Specialized
Imports System.Configuration.Provider

''' <summary>
''' porvide Membership Service access to User management, sign-in and account management.
''' </summary>
Partial Public Class MembershipProvider
    Inherits System.Web.Security.MembershipProvider
    Implements IMembershipProvider

    ''' <summary>
    ''' Copies the public state of a framework user into a service user so UpdateUser can send it. A
    ''' null user maps to Nothing instead of an empty service object.
    ''' </summary>
    Private Function ConvertUser(ByVal user As System.Web.Security.MembershipUser) As Selvoro.Solritor.Web.MembershipProviderService.MembershipUser
        If user Is Nothing Then
            Return Nothing
        End If

        Dim serviceUser As New Selvoro.Solritor.Web.MembershipProviderService.MembershipUser
        With serviceUser
            .Comment = user.Comment
            .CreationDate = user.CreationDate
            .Email = user.Email
            .IsApproved = user.IsApproved
            .IsLockedOut = user.IsLockedOut
            .IsOnline = user.IsOnline
            .LastActivityDate = user.LastActivityDate
            .LastLockoutDate = user.LastLockoutDate
            .LastLoginDate = user.LastLoginDate
            .LastPasswordChangedDate = user.LastPasswordChangedDate
            .PasswordQuestion = user.PasswordQuestion
            .ProviderName = user.ProviderName
            .ProviderUserKey = user.ProviderUserKey
            .UserName = user.UserName
        End With

        Return serviceUser
    End Function

    ''' <summary>
    ''' Builds a framework user from a service user and stamps it with this provider's own Name
    ''' instead of the ProviderName the service reported, so the framework treats the user as
    ''' belonging to this provider. The constructor arguments are positional, so their order must
    ''' match the MembershipUser constructor exactly.
    ''' </summary>
    Private Function ConvertUser(ByVal user As Selvoro.Solritor.Web.MembershipProviderService.MembershipUser) As System.Web.Security.MembershipUser
        If user Is Nothing Then
            Return Nothing
        End If
        Return New System.Web.Security.MembershipUser(Me.Name, user.UserName, user.ProviderUserKey, user.Email, user.PasswordQuestion, user.Comment, user.IsApproved, user.IsLockedOut, user.CreationDate, user.LastLoginDate, user.LastActivityDate, user.LastPasswordChangedDate, user.LastLockoutDate)
    End Function

    ''' <summary>
    ''' Returns an empty collection rather than Nothing when the service sends no array, so the
    ''' paging methods always hand callers something they can iterate.
    ''' </summary>
    Private Function BuildUserCollection(ByVal list As Selvoro.Solritor.Web.MembershipProviderService.MembershipUser()) As System.Web.Security.MembershipUserCollection
        Dim users As New System.Web.Security.MembershipUserCollection

        If list IsNot Nothing Then
            For Each item As Selvoro.Solritor.Web.MembershipProviderService.MembershipUser In list
                users.Add(ConvertUser(item))
            Next
        End If

        Return users
    End Function

    ''' <summary>
    ''' Prepares the configuration collection before Initialize reads it. The remote provider name
    ''' is mandatory. The service address changes only when roleProviderUri is given. Any setting
    ''' the service returns overwrites a local value of the same name.
    ''' </summary>
    Private Sub PrepareConfigFromWebService(ByVal config As System.Collections.Specialized.NameValueCollection)
        ' An empty string counts as missing, so remoteProviderName="" also throws.
        If config("remoteProviderName") Is Nothing OrElse config("remoteProviderName").Length = 0 Then
            Throw New System.Exception("remoteProviderName attribute did not set!")
        End If
        ' Has to be stored before the settings request below, because RemoteProviderName supplies
        ' the name sent with that request.
        _remoteProviderName = config("remoteProviderName")

        If config("roleProviderUri") IsNot Nothing AndAlso config("roleProviderUri").Length > 0 Then
            ' Without this key, the proxy keeps the address it was created with in the
            ' constructor.
            _service.Url = config("roleProviderUri")
        End If

        ' The configured applicationname, when there is one, names the application whose
        ' settings are asked for. Without one the service answers for its own.
        Dim settings As ProviderSetting() = _service.GetProviderSettings(Me.RemoteProviderName, config("applicationname"))
        If config Is Nothing Then
            config = New NameValueCollection
        End If
        ' Service values win: an existing key is overwritten and a new key is added. CStr turns
        ' each value into text, so a service value of True arrives as "True", which the CBool
        ' reads in Initialize parse back.
        For Each item As ProviderSetting In settings
            If config(item.Name) Is Nothing Then
                config.Add(item.Name, CStr(item.Value))
            Else
                config(item.Name) = CStr(item.Value)
            End If
        Next
        ' An application name that neither config nor the service supplied defaults to "/".
        If config("applicationname") Is Nothing Then
            config.Add("applicationname", "/")
        End If
        ' An empty name is normalised as well, so applicationname="" leaves both _applicationName
        ' and config holding "/".
        If config("applicationname").Length = 0 Then
            _applicationName = "/"
            config("applicationname") = "/"
        Else
            _applicationName = config("applicationname")
        End If
    End Sub
#Region "Properties"

    ''' <summary>
    ''' If Selvoro.Solritor.Web.Security.Management.RemoteProviderService is decived serveral providers.
    ''' you can define name of each one by this property.
    ''' </summary>
    Public Property RemoteProviderName() As String
        Get
            Return _remoteProviderName
        End Get
        Set(ByVal value As String)
            ' Every forwarded call reads the backing field directly, so setting this after
            ' Initialize changes the provider name sent by all later calls.
            _remoteProviderName = value
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the name of the application that this membership provider accesses user information for.
    ''' </summary>
    Public Overrides Property ApplicationName() As String
        Get
            Return _applicationName
        End Get
        Set(ByVal value As String)
            ' Each service call passes _applicationName, so a change here takes effect on the next
            ' call. Initialize overwrites any value set before it runs.
            _applicationName = value
        End Set
    End Property

    ''' <summary>
    ''' These policy properties have no setters. They report the values fixed in Initialize from the
    ''' merged configuration.
    ''' </summary>
    Public Overrides ReadOnly Property EnablePasswordReset() As Boolean
        Get
            Return _enablePasswordReset
        End Get
    End Property

    Public Overrides ReadOnly Property EnablePasswordRetrieval() As Boolean
        Get
            Return _enablePasswordRetrieval
        End Get
    End Property

    Public Overrides ReadOnly Property MaxInvalidPasswordAttempts() As Integer
        Get
            Return _maxInvalidPasswordAttempts
        End Get
    End Property

    Public Overrides ReadOnly Property MinRequiredNonAlphanumericCharacters() As Integer
        Get
            Return _minRequiredNonalphanumericCharacters
        End Get
    End Property

    Public Overrides ReadOnly Property MinRequiredPasswordLength() As Integer
        Get
            Return _minRequiredPasswordLength
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordAttemptWindow() As Integer
        Get
            Return _passwordAttemptWindow
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordFormat() As System.Web.Security.MembershipPasswordFormat
        Get
            Return _passwordFormat
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordStrengthRegularExpression() As String
        Get
            Return _passwordStrengthRegularExpression
        End Get
    End Property

    Public Overrides ReadOnly Property RequiresQuestionAndAnswer() As Boolean
        Get
            Return _requiresQuestionAndAnswer
        End Get
    End Property

    Public Overrides ReadOnly Property RequiresUniqueEmail() As Boolean
        Get
            Return _requiresUniqueEmail
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other policy properties, this one is not an override. Its value comes from the
    ''' userisonlinetimewindow setting.
    ''' </summary>
    Public ReadOnly Property UserIsOnlineTimeWindow() As Integer
        Get
            Return _userIsOnlineTimeWindow
        End Get
    End Property

#End Region

#Region "Fields"
    ''' <summary>
    ''' Proxy to the remote membership service. It is created in the constructor, and
    ''' PrepareConfigFromWebService may point its Url elsewhere.
    ''' </summary>
    Private _service As Selvoro.Solritor.Web.MembershipProviderService.MembershipProvider
    ''' <summary>
    ''' Together with _remoteProviderName, this leads the argument list of every service call.
    ''' </summary>
    Private _applicationName As String
    Private _remoteProviderName As String
    Private _enablePasswordReset As Boolean
    Private _enablePasswordRetrieval As Boolean
    Private _maxInvalidPasswordAttempts As Integer
    Private _minRequiredNonalphanumericCharacters As Integer
    Private _minRequiredPasswordLength As Integer
    Private _passwordAttemptWindow As Integer
    ''' <summary>
    ''' Stays Clear unless the passwordformat setting names another member of the enum.
    ''' </summary>
    Private _passwordFormat As System.Web.Security.MembershipPasswordFormat
    Private _passwordStrengthRegularExpression As String
    Private _requiresQuestionAndAnswer As Boolean
    Private _requiresUniqueEmail As Boolean
    Private _userIsOnlineTimeWindow As Integer
#End Region

    Sub New()
        ' The proxy must exist before Initialize, which uses it to fetch the settings.
        _service = New Selvoro.Solritor.Web.MembershipProviderService.MembershipProvider
    End Sub
    ''' <summary>
    ''' Initializes the Selvoro.Solritor.Web.Security.Management.membershipProvider instance
    ''' </summary>
    ''' <param name="name">The friendly name of the provider</param>
    ''' <param name="config">
    ''' A collection of the name/value pairs representing the provider-specific attributes specified in the configuration for this provider.
    ''' default value for initializing this object is "class="Selvoro.Solritor.Web.membershipProvider" and other parameters can be taken from config file by using WebService's GetProviderSetting method.      
    ''' </param>
    Public Overrides Sub Initialize(ByVal name As String, ByVal config As System.Collections.Specialized.NameValueCollection)
        ' Must come first, because the reads below depend on the settings merged from the service.
        ' Where both sources define a key, the service's value is the one read.
        PrepareConfigFromWebService(config)
        ' A key missing from both config and service gives False or 0. A value such as "yes"
        ' or "ten" throws InvalidCastException.
        _enablePasswordRetrieval = CBool(If(config("enablepasswordretrieval"), "False"))
        _enablePasswordReset = CBool(If(config("enablepasswordreset"), "False"))
        _requiresQuestionAndAnswer = CBool(If(config("requiresquestionandanswer"), "False"))
        _requiresUniqueEmail = CBool(If(config("requiresuniqueemail"), "False"))
        _maxInvalidPasswordAttempts = CInt(config("maxinvalidpasswordattempts"))
        _passwordAttemptWindow = CInt(config("passwordattemptwindow"))
        _minRequiredPasswordLength = CInt(config("minrequiredpasswordlength"))
        _minRequiredNonalphanumericCharacters = CInt(config("minrequirednonalphanumericcharacters"))
        ' Remains Nothing when neither the configuration nor the service supplies a pattern.
        _passwordStrengthRegularExpression = config("passwordstrengthregularexpression")
        _userIsOnlineTimeWindow = CInt(config("userisonlinetimewindow"))

        If config("passwordformat") IsNot Nothing Then
            ' Enum.Parse is case-sensitive here. It accepts member names such as Hashed or
            ' Encrypted, or a numeric string, and an unknown name throws ArgumentException.
            _passwordFormat = CType([Enum].Parse(GetType(System.Web.Security.MembershipPasswordFormat), config("passwordformat")), System.Web.Security.MembershipPasswordFormat)
        Else
            _passwordFormat = System.Web.Security.MembershipPasswordFormat.Clear
        End If

        ' The base class receives the merged config and records the provider name, which
        ' ConvertUser later stamps on each returned user. The base class rejects a second
        ' Initialize on the same instance.
        MyBase.Initialize(name, config)
    End Sub

    ''' <summary>
    ''' Like the overrides after it, this forwards to the service and returns the service's answer
    ''' unchanged, apart from user and status conversions.
    ''' </summary>
    Public Overrides Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Return _service.ChangePassword(_remoteProviderName, _applicationName, username, oldPassword, newPassword)
    End Function

    Public Overrides Function ChangePasswordQuestionAndAnswer(ByVal username As String, ByVal password As String, ByVal newPasswordQuestion As String, ByVal newPasswordAnswer As String) As Boolean
        Return _service.ChangePasswordQuestionAndAnswer(_remoteProviderName, _applicationName, username, password, newPasswordQuestion, newPasswordAnswer)
    End Function

    Public Overrides Function CreateUser(ByVal username As String, ByVal password As String, ByVal email As String, ByVal passwordQuestion As String, ByVal passwordAnswer As String, ByVal isApproved As Boolean, ByVal providerUserKey As Object, ByRef status As System.Web.Security.MembershipCreateStatus) As System.Web.Security.MembershipUser
        ' The service defines its own MembershipCreateStatus type, filled through the proxy's
        ' ByRef argument.
        Dim serviceStatus As MembershipProviderService.MembershipCreateStatus
        Dim user As System.Web.Security.MembershipUser = ConvertUser(_service.CreateUser(_remoteProviderName, _applicationName, username, password, email, passwordQuestion, passwordAnswer, isApproved, providerUserKey, serviceStatus))
        ' Mapped by member name: the service value's text, for example DuplicateUserName, is
        ' parsed into the framework member of that name. The two enums must share names, because a
        ' name with no match throws ArgumentException.
        status = CType([Enum].Parse(GetType(System.Web.Security.MembershipCreateStatus), serviceStatus.ToString), System.Web.Security.MembershipCreateStatus)
        Return user
    End Function

    Public Overrides Function DeleteUser(ByVal username As String, ByVal deleteAllRelatedData As Boolean) As Boolean
        Return _service.DeleteUser(_remoteProviderName, _applicationName, username, deleteAllRelatedData)
    End Function

    Public Overrides Function FindUsersByEmail(ByVal emailToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As System.Web.Security.MembershipUserCollection
        ' totalRecords is passed ByRef through to the service, so the caller receives the
        ' service's count of all matches, not just the size of this page.
        Return BuildUserCollection(_service.FindUsersByEmail(_remoteProviderName, _applicationName, emailToMatch, pageIndex, pageSize, totalRecords))
    End Function

    Public Overrides Function FindUsersByName(ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As System.Web.Security.MembershipUserCollection
        Return BuildUserCollection(_service.FindUsersByName(_remoteProviderName, _applicationName, usernameToMatch, pageIndex, pageSize, totalRecords))
    End Function

    Public Overrides Function GetAllUsers(ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As System.Web.Security.MembershipUserCollection
        ' Paging arguments go to the service as given, and this class does no range checking of
        ' its own.
        Return BuildUserCollection(_service.GetAllUsers(_remoteProviderName, _applicationName, pageIndex, pageSize, totalRecords))
    End Function

    Public Overrides Function GetNumberOfUsersOnline() As Integer
        Return _service.GetNumberOfUsersOnline(_remoteProviderName, _applicationName)
    End Function

    Public Overrides Function GetPassword(ByVal username As String, ByVal answer As String) As String
        Return _service.GetPassword(_remoteProviderName, _applicationName, username, answer)
    End Function

    Public Overrides Function GetUser(ByVal providerUserKey As Object, ByVal userIsOnline As Boolean) As System.Web.Security.MembershipUser
        ' A key lookup goes to GetUserByUserKey and passes the key object through untouched. When
        ' the service returns no user, the caller gets Nothing.
        Return ConvertUser(_service.GetUserByUserKey(_remoteProviderName, _applicationName, providerUserKey, userIsOnline))
    End Function

    Public Overrides Function GetUser(ByVal username As String, ByVal userIsOnline As Boolean) As System.Web.Security.MembershipUser
        ' A name lookup goes to GetUserByUsername. userIsOnline is passed on so the service can
        ' decide whether to update activity data.
        Return ConvertUser(_service.GetUserByUsername(_remoteProviderName, _applicationName, username, userIsOnline))
    End Function

    Public Overrides Function GetUserNameByEmail(ByVal email As String) As String
        Return _service.GetUserNameByEmail(_remoteProviderName, _applicationName, email)
    End Function

    Public Overrides Function ResetPassword(ByVal username As String, ByVal answer As String) As String
        Return _service.ResetPassword(_remoteProviderName, _applicationName, username, answer)
    End Function

    Public Overrides Function UnlockUser(ByVal userName As String) As Boolean
        Return _service.UnlockUser(_remoteProviderName, _applicationName, userName)
    End Function
    Public Overrides Sub UpdateUser(ByVal user As System.Web.Security.MembershipUser)
        ' The framework user is converted to the service type first. For users built by
        ' ConvertUser, the ProviderName sent is this provider's Name.
        _service.UpdateUser(_remoteProviderName, _applicationName, ConvertUser(user))
    End Sub
    Public Overrides Function ValidateUser(ByVal username As String, ByVal password As String) As Boolean
        Return _service.ValidateUser(_remoteProviderName, _applicationName, username, password)
    End Function
End Class
