Imports Microsoft.VisualBasic

''' <summary>
''' Holds the data fields of a framework membership user as settable properties, so that a plain
''' object can carry them and be turned back into the framework type on request.
''' </summary>
Public Interface IMembershipUser
    Property Comment() As String
    Property CreationDate() As DateTime
    Property Email() As String
    Property IsApproved() As Boolean
    Property IsLockedOut() As Boolean
    Property IsOnline() As Boolean
    Property LastActivityDate() As DateTime
    Property LastLockoutDate() As DateTime
    Property LastLoginDate() As DateTime
    Property LastPasswordChangedDate() As DateTime
    Property PasswordQuestion() As String
    Property ProviderName() As String
    Property ProviderUserKey() As Object
    Property UserName() As String

    ''' <summary>
    ''' Builds a framework MembershipUser from the values held; the web service's UpdateUser calls
    ''' it before handing the user to the provider.
    ''' </summary>
    Function GetDefaultMembershipUser() As System.Web.Security.MembershipUser

End Interface

''' <summary>
''' A name paired with a value; both web services report provider configuration as a list of these.
''' </summary>
Public Interface IProviderSetting
    Property Name() As String
    Property Value() As Object

End Interface
