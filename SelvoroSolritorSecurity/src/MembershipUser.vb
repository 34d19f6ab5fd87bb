Imports Microsoft.VisualBasic

''' <summary>
''' Holds a detached copy of a framework MembershipUser in plain settable properties. The copy
''' constructor fills it from a framework user, and GetDefaultMembershipUser builds a framework user
''' back from whatever values the properties hold at that moment.
''' </summary>
Public Class MembershipUser
    Implements Selvoro.Solritor.Security.IMembershipUser

    ''' <summary>
    ''' After the parameterless constructor these keep their type defaults: Nothing for strings and
    ''' the key, False for flags, and DateTime.MinValue for dates. They remain so until set.
    ''' </summary>
    Private _comment As String
    Private _creationDate As DateTime
    Private _email As String
    Private _isApproved As Boolean
    Private _isLockedOut As Boolean
    Private _isOnline As Boolean
    Private _lastActivityDate As DateTime
    Private _lastLockoutDate As DateTime
    Private _lastLoginDate As DateTime
    Private _lastPasswordChangedDate As DateTime
    Private _passwordQuestion As String
    Private _providerName As String
    Private _providerUserKey As Object
    Private _userName As String
    Public Property Comment() As String Implements IMembershipUser.Comment
        Get
            Return _comment
        End Get
        Set(ByVal value As String)
            _comment = value
        End Set
    End Property
    Public Property CreationDate() As DateTime Implements IMembershipUser.CreationDate
        Get
            Return _creationDate
        End Get
        Set(ByVal value As DateTime)
            _creationDate = value
        End Set
    End Property
    Public Property Email() As String Implements IMembershipUser.Email
        Get
            Return _email
        End Get
        Set(ByVal value As String)
            _email = value
        End Set
    End Property
    Public Property IsApproved() As Boolean Implements IMembershipUser.IsApproved
        Get
            Return _isApproved
        End Get
        Set(ByVal value As Boolean)
            _isApproved = value
        End Set
    End Property
    Public Property IsLockedOut() As Boolean Implements IMembershipUser.IsLockedOut
        Get
            Return _isLockedOut
        End Get
        Set(ByVal value As Boolean)
            _isLockedOut = value
        End Set
    End Property
    Public Property IsOnline() As Boolean Implements IMembershipUser.IsOnline
        Get
            Return _isOnline
        End Get
        Set(ByVal value As Boolean)
            _isOnline = value
        End Set
    End Property
    Public Property LastActivityDate() As DateTime Implements IMembershipUser.LastActivityDate
        Get
            Return _lastActivityDate
        End Get
        Set(ByVal value As DateTime)
            _lastActivityDate = value
        End Set
    End Property
    Public Property LastLockoutDate() As DateTime Implements IMembershipUser.LastLockoutDate
        Get
            Return _lastLockoutDate
        End Get
        Set(ByVal value As DateTime)
            _lastLockoutDate = value
        End Set
    End Property
    Public Property LastLoginDate() As DateTime Implements IMembershipUser.LastLoginDate
        Get
            Return _lastLoginDate
        End Get
        Set(ByVal value As DateTime)
            _lastLoginDate = value
        End Set
    End Property
    Public Property LastPasswordChangedDate() As DateTime Implements IMembershipUser.LastPasswordChangedDate
        Get
            Return _lastPasswordChangedDate
        End Get
        Set(ByVal value As DateTime)
            _lastPasswordChangedDate = value
        End Set
    End Property
    Public Property PasswordQuestion() As String Implements IMembershipUser.PasswordQuestion
        Get
            Return _passwordQuestion
        End Get
        Set(ByVal value As String)
            _passwordQuestion = value
        End Set
    End Property
    Public Property ProviderName() As String Implements IMembershipUser.ProviderName
        Get
            Return _providerName
        End Get
        Set(ByVal value As String)
            _providerName = value
        End Set
    End Property
    Public Property ProviderUserKey() As Object Implements IMembershipUser.ProviderUserKey
        Get
            Return _providerUserKey
        End Get
        Set(ByVal value As Object)
            _providerUserKey = value
        End Set
    End Property
    Public Property UserName() As String Implements IMembershipUser.UserName
        Get
            Return _userName
        End Get
        Set(ByVal value As String)
            _userName = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every field at its default; the XML serializer needs this constructor to create
    ''' instances it fills from a request, as in UpdateUser.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies each field once, so later changes to the framework user do not show up here. A
    ''' Nothing user leaves every field at its default instead of throwing.
    ''' </summary>
    Public Sub New(ByVal user As System.Web.Security.MembershipUser)
        If Not user Is Nothing Then
            With user
                _comment = .Comment
                _creationDate = .CreationDate
                _email = .Email
                _isApproved = .IsApproved
                _isLockedOut = .IsLockedOut
                _isOnline = .IsOnline
                _lastActivityDate = .LastActivityDate
                _lastLockoutDate = .LastLockoutDate
                _lastLoginDate = .LastLoginDate
                _lastPasswordChangedDate = .LastPasswordChangedDate
                _passwordQuestion = .PasswordQuestion
                _providerName = .ProviderName
                _providerUserKey = .ProviderUserKey
                _userName = .UserName
            End With
        End If
    End Sub

    ''' <summary>
    ''' The framework constructor takes its arguments in an order that differs from the property
    ''' declarations, so a new property must be placed by position. That constructor checks
    ''' ProviderName against the configured providers, so a user whose ProviderName is missing or
    ''' unknown fails here.
    ''' </summary>
    Public Function GetDefaultMembershipUser() As System.Web.Security.MembershipUser Implements IMembershipUser.GetDefaultMembershipUser
        With Me
            Return New System.Web.Security.MembershipUser(ProviderName, .UserName, .ProviderUserKey, .Email, .PasswordQuestion, .Comment, .IsApproved, .IsLockedOut, .CreationDate, .LastLoginDate, .LastActivityDate, .LastPasswordChangedDate, .LastLockoutDate)
        End With
    End Function

End Class

''' <summary>
''' A name/value pair with a parameterless constructor and settable properties, so it can be sent as
''' part of a web method result.
''' </summary>
Public Class ProviderSetting
    Implements Selvoro.Solritor.Security.IProviderSetting

    Private _name As String
    Private _value As Object
    Public Property Name() As String Implements IProviderSetting.Name
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property
    Public Property Value() As Object Implements IProviderSetting.Value
        Get
            Return _value
        End Get
        Set(ByVal value As Object)
            _value = value
        End Set
    End Property

    Public Sub New()

    End Sub
    ''' <summary>
    ''' value is stored as given, boxed if it is a value type, so Value holds Booleans, Integers,
    ''' enum values or strings alike.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal value As Object)
        _name = name
        _value = value
    End Sub

End Class

''' <summary>
''' Adds no members; it gives a List of ProviderSetting its own name for use as the return type of
''' both GetProviderSettings methods.
''' </summary>
Public Class ProviderSettingCollection
    Inherits List(Of Selvoro.Solritor.Security.ProviderSetting)

End Class
