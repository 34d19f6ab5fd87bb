Imports System
Imports System.Collections.Generic
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Security
Imports Microsoft.VisualBasic

''' <summary>
''' Each web method takes a provider name and an application name first, resolves a provider through
''' GetProvider, and forwards its remaining arguments unchanged. Users coming back from the provider
''' are copied into the local MembershipUser class, which has settable properties and a
''' parameterless constructor. UpdateUser converts such a user back into the framework type.
''' </summary>
<System.Web.Services.WebService(Namespace:="http://tempuri.org/")> _
<System.Web.Services.WebServiceBinding(ConformsTo:=WsiProfiles.BasicProfile1_1)> _
Public Class MembershipProvider
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Picks the configured provider with the given name when one exists, otherwise the default
    ''' provider. An unknown name falls back silently, so a call naming an unconfigured provider
    ''' such as "Admin" runs against Membership.Provider rather than failing.
    ''' </summary>
    Private Function GetProvider(ByVal providerName As String, ByVal applicationName As String) As System.Web.Security.MembershipProvider
        Dim provider As System.Web.Security.MembershipProvider

        If Not providerName Is Nothing AndAlso Not Membership.Providers(providerName) Is Nothing Then
            provider = Membership.Providers(providerName)
        Else
            provider = Membership.Provider
        End If

        ' Only Nothing keeps the shared instance. Any other string, even one equal to the current
        ' application name, builds a fresh provider on every call, which costs a configuration
        ' read and an initialization per request.
        If Not applicationName Is Nothing Then
            ' A provider of its own, made from the same configuration, serves the application asked
            ' for, so the shared one never changes application under other requests.
            provider = CType(ProvidersHelper.InstantiateProvider(CType(WebConfigurationManager.GetSection("system.web/membership"), MembershipSection).Providers(provider.Name), GetType(System.Web.Security.MembershipProvider)), System.Web.Security.MembershipProvider)
            ' This is set after instantiation and on the new instance only, so it affects just the
            ' provider returned to this call.
            provider.ApplicationName = applicationName
        End If

        Return provider
    End Function

    ''' <summary>
    ''' A Nothing collection yields an empty list rather than Nothing, so the three search methods
    ''' always return a list. Users are copied in the provider's enumeration order, each into a
    ''' detached local MembershipUser.
    ''' </summary>
    Private Function BuildUserCollection(ByVal collection As MembershipUserCollection) As List(Of MembershipUser)
        Dim userCollection As New List(Of MembershipUser)
        If Not collection Is Nothing Then
            Dim user As System.Web.Security.MembershipUser

            For Each user In collection
                userCollection.Add(New MembershipUser(user))
            Next
        End If
        Return userCollection
    End Function

    <WebMethod()> _
    Public Function ChangePassword(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Return GetProvider(providerName, applicationName).ChangePassword(username, oldPassword, newPassword)
    End Function

    <WebMethod()> _
    Public Function ChangePasswordQuestionAndAnswer(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal newPasswordQuestion As String, ByVal newPasswordAnswer As String) As Boolean
        Return GetProvider(providerName, applicationName).ChangePasswordQuestionAndAnswer(username, password, newPasswordQuestion, newPasswordAnswer)
    End Function

    ''' <summary>
    ''' The provider fills status through the ByRef parameter. When it returns no user, this method
    ''' returns Nothing as well, and the caller learns the reason from status alone.
    ''' </summary>
    <WebMethod()> _
    Public Function CreateUser(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal email As String, ByVal passwordQuestion As String, ByVal passwordAnswer As String, ByVal isApproved As Boolean, ByVal providerUserKey As Object, ByRef status As System.Web.Security.MembershipCreateStatus) As MembershipUser
        Dim user As System.Web.Security.MembershipUser = GetProvider(providerName, applicationName).CreateUser(username, password, email, passwordQuestion, passwordAnswer, isApproved, providerUserKey, status)
        If user Is Nothing Then Return Nothing
        Return New MembershipUser(user)
    End Function

    <WebMethod()> _
    Public Function DeleteUser(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal deleteAllRelatedData As Boolean) As Boolean
        Return GetProvider(providerName, applicationName).DeleteUser(username, deleteAllRelatedData)
    End Function

    ''' <summary>
    ''' pageIndex and pageSize pass straight to the provider, which sets totalRecords through the
    ''' ByRef parameter. The returned list holds only the requested page, while totalRecords counts
    ''' every match.
    ''' </summary>
    <WebMethod()> _
    Public Function FindUsersByEmail(ByVal providerName As String, ByVal applicationName As String, ByVal emailToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As List(Of MembershipUser)
        Return BuildUserCollection(GetProvider(providerName, applicationName).FindUsersByEmail(emailToMatch, pageIndex, pageSize, totalRecords))
    End Function

    <WebMethod()> _
    Public Function FindUsersByName(ByVal providerName As String, ByVal applicationName As String, ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As List(Of MembershipUser)
        Return BuildUserCollection(GetProvider(providerName, applicationName).FindUsersByName(usernameToMatch, pageIndex, pageSize, totalRecords))
    End Function

    ''' <summary>
    ''' Paging works as in FindUsersByEmail: for example, pageIndex 2 with pageSize 10 asks the
    ''' provider for the third block of ten users.
    ''' </summary>
    <WebMethod()> _
    Public Function GetAllUsers(ByVal providerName As String, ByVal applicationName As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As List(Of MembershipUser)
        Return BuildUserCollection(GetProvider(providerName, applicationName).GetAllUsers(pageIndex, pageSize, totalRecords))
    End Function

    <WebMethod()> _
    Public Function GetNumberOfUsersOnline(ByVal providerName As String, ByVal applicationName As String) As Integer
        Return GetProvider(providerName, applicationName).GetNumberOfUsersOnline()
    End Function

    ''' <summary>
    ''' The provider decides whether retrieval is allowed and whether answer must match; this method
    ''' adds no checks of its own.
    ''' </summary>
    <WebMethod()> _
    Public Function GetPassword(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal answer As String) As String
        Return GetProvider(providerName, applicationName).GetPassword(username, answer)
    End Function

    ''' <summary>
    ''' This method and GetUserByUsername stand for the two GetUser overloads under separate names,
    ''' since each web method needs a name of its own. Nothing from the provider is passed back as
    ''' Nothing rather than wrapped.
    ''' </summary>
    <WebMethod()> _
    Public Function GetUserByUserKey(ByVal providerName As String, ByVal applicationName As String, ByVal providerUserKey As Object, ByVal userIsOnline As Boolean) As MembershipUser
        Dim user As System.Web.Security.MembershipUser = GetProvider(providerName, applicationName).GetUser(providerUserKey, userIsOnline)
        If user Is Nothing Then Return Nothing
        Return New MembershipUser(user)
    End Function

    <WebMethod()> _
    Public Function GetUserByUsername(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal userIsOnline As Boolean) As MembershipUser
        Dim user As System.Web.Security.MembershipUser = GetProvider(providerName, applicationName).GetUser(username, userIsOnline)
        If user Is Nothing Then Return Nothing
        Return New MembershipUser(user)
    End Function

    <WebMethod()> _
    Public Function GetUserNameByEmail(ByVal providerName As String, ByVal applicationName As String, ByVal email As String) As String
        Return GetProvider(providerName, applicationName).GetUserNameByEmail(email)
    End Function

    ''' <summary>
    ''' The value returned is whatever the provider's ResetPassword yields, passed back unchanged to
    ''' the remote caller.
    ''' </summary>
    <WebMethod()> _
    Public Function ResetPassword(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal answer As String) As String
        Return GetProvider(providerName, applicationName).ResetPassword(username, answer)
    End Function

    <WebMethod()> _
    Public Function UnlockUser(ByVal providerName As String, ByVal applicationName As String, ByVal userName As String) As Boolean
        Return GetProvider(providerName, applicationName).UnlockUser(userName)
    End Function

    ''' <summary>
    ''' The received user is rebuilt into a framework user field by field before the update, so only
    ''' the properties the local class carries reach the provider. A Nothing user fails on the
    ''' GetDefaultMembershipUser call.
    ''' </summary>
    <WebMethod()> _
    Public Sub UpdateUser(ByVal providerName As String, ByVal applicationName As String, ByVal user As MembershipUser)
        GetProvider(providerName, applicationName).UpdateUser(user.GetDefaultMembershipUser)
    End Sub

    <WebMethod()> _
    Public Function ValidateUser(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String) As Boolean
        Return GetProvider(providerName, applicationName).ValidateUser(username, password)
    End Function

    ''' <summary>
    ''' Reports configuration values of the resolved provider as name/value pairs; enum and numeric
    ''' values go in boxed as Object.
    ''' </summary>
    <WebMethod()> _
    Public Function GetProviderSettings(ByVal providerName As String, ByVal applicationName As String) As ProviderSettingCollection
        Dim settingCollection As New ProviderSettingCollection

        ' With evaluates GetProvider once, so every value below is read from one instance. When
        ' applicationName is given, that is the fresh instance, and applicationname reports the
        ' requested application.
        With GetProvider(providerName, applicationName)
            settingCollection.Add(New ProviderSetting("enablepasswordreset", .EnablePasswordReset))
            settingCollection.Add(New ProviderSetting("enablepasswordretrieval", .EnablePasswordRetrieval))
            settingCollection.Add(New ProviderSetting("maxinvalidpasswordattempts", .MaxInvalidPasswordAttempts))
            settingCollection.Add(New ProviderSetting("minRequirednonalphanumericcharacters", .MinRequiredNonAlphanumericCharacters))
            settingCollection.Add(New ProviderSetting("minrequiredpasswordlength", .MinRequiredPasswordLength))
            settingCollection.Add(New ProviderSetting("passwordattemptwindow", .PasswordAttemptWindow))
            settingCollection.Add(New ProviderSetting("passwordformat", .PasswordFormat))
            settingCollection.Add(New ProviderSetting("enablepasswordreset", .EnablePasswordReset))
            settingCollection.Add(New ProviderSetting("passwordstrengthregularexpression", .PasswordStrengthRegularExpression))
            settingCollection.Add(New ProviderSetting("requiresquestionandanswer", .RequiresQuestionAndAnswer))
            settingCollection.Add(New ProviderSetting("requiresuniqueemail", .RequiresUniqueEmail))
            settingCollection.Add(New ProviderSetting("applicationname", .ApplicationName))
        End With

        Return settingCollection
    End Function

End Class
