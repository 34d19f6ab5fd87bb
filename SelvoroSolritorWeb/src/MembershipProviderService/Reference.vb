' Defines the data a client uses to call a remote membership SOAP service: an XML-serializable
' user record, a creation-status enum, and one event-argument class plus handler delegate for each
' asynchronous operation. When an asynchronous call finishes, the code that builds the event
' arguments passes the decoded reply as an Object array, along with any exception, the cancel flag
' and the caller's state token. Handlers then read typed values from that array by position,
' through Result and, for some operations, a second property at index 1. Every typed accessor
' calls RaiseExceptionIfNecessary first, so reading the result of a failed or cancelled call
' throws rather than returning a value. The user record and the enum carry XML type attributes, so
' their names and namespace match the service's schema.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace MembershipProviderService
    
    ''' <summary>
    ''' Holds one user record as a plain property bag with no logic. XmlType puts it in the declared
    ''' XML namespace, so XmlSerializer reads and writes it there, and Serializable lets runtime
    ''' serializers copy its private fields. XmlSerializer needs a public parameterless constructor,
    ''' which the class gets implicitly; adding a constructor with parameters without also declaring
    ''' a parameterless one would break deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.832"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MembershipUser
        
        ''' <summary>
        ''' Each backing field holds exactly what its setter received, with no validation or
        ''' trimming, so Nothing and empty strings pass straight through.
        ''' </summary>
        Private commentField As String
        
        ''' <summary>
        ''' Date is a value type, so a user built without setting this field holds the default Date
        ''' value rather than Nothing; the same applies to every Date field below.
        ''' </summary>
        Private creationDateField As Date
        
        Private emailField As String
        
        ''' <summary>
        ''' Boolean flags start as False until set.
        ''' </summary>
        Private isApprovedField As Boolean
        
        Private isLockedOutField As Boolean
        
        Private isOnlineField As Boolean
        
        Private lastActivityDateField As Date
        
        Private lastLockoutDateField As Date
        
        Private lastLoginDateField As Date
        
        Private lastPasswordChangedDateField As Date
        
        Private passwordQuestionField As String
        
        Private providerNameField As String
        
        ''' <summary>
        ''' Typed as Object so any key value can be stored. XmlSerializer writes it using its
        ''' runtime type, so a key whose type the serializer does not know makes serialization fail.
        ''' </summary>
        Private providerUserKeyField As Object
        
        Private userNameField As String
        
        ''' <summary>
        ''' XmlSerializer only handles public properties that have both Get and Set, so removing a
        ''' setter drops that value from the XML a user is read from or written to.
        ''' </summary>
        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set(ByVal value As String)
                Me.commentField = value
            End Set
        End Property
        
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set(ByVal value As Date)
                Me.creationDateField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set(ByVal value As String)
                Me.emailField = value
            End Set
        End Property
        
        Public Property IsApproved() As Boolean
            Get
                Return Me.isApprovedField
            End Get
            Set(ByVal value As Boolean)
                Me.isApprovedField = value
            End Set
        End Property
        
        Public Property IsLockedOut() As Boolean
            Get
                Return Me.isLockedOutField
            End Get
            Set(ByVal value As Boolean)
                Me.isLockedOutField = value
            End Set
        End Property
        
        Public Property IsOnline() As Boolean
            Get
                Return Me.isOnlineField
            End Get
            Set(ByVal value As Boolean)
                Me.isOnlineField = value
            End Set
        End Property
        
        Public Property LastActivityDate() As Date
            Get
                Return Me.lastActivityDateField
            End Get
            Set(ByVal value As Date)
                Me.lastActivityDateField = value
            End Set
        End Property
        
        Public Property LastLockoutDate() As Date
            Get
                Return Me.lastLockoutDateField
            End Get
            Set(ByVal value As Date)
                Me.lastLockoutDateField = value
            End Set
        End Property
        
        Public Property LastLoginDate() As Date
            Get
                Return Me.lastLoginDateField
            End Get
            Set(ByVal value As Date)
                Me.lastLoginDateField = value
            End Set
        End Property
        
        Public Property LastPasswordChangedDate() As Date
            Get
                Return Me.lastPasswordChangedDateField
            End Get
            Set(ByVal value As Date)
                Me.lastPasswordChangedDateField = value
            End Set
        End Property
        
        Public Property PasswordQuestion() As String
            Get
                Return Me.passwordQuestionField
            End Get
            Set(ByVal value As String)
                Me.passwordQuestionField = value
            End Set
        End Property
        
        Public Property ProviderName() As String
            Get
                Return Me.providerNameField
            End Get
            Set(ByVal value As String)
                Me.providerNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the same object reference that was stored; a mutable key changed through it is
        ''' changed inside this user as well.
        ''' </summary>
        Public Property ProviderUserKey() As Object
            Get
                Return Me.providerUserKeyField
            End Get
            Set(ByVal value As Object)
                Me.providerUserKeyField = value
            End Set
        End Property
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set(ByVal value As String)
                Me.userNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous password-change call. DebuggerStepThrough makes the
    ''' debugger step over its members, and DesignerCategory("code") opens the class in the code
    ''' editor rather than a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ChangePasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply values by position; index 0 is the operation's return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can create these arguments; handlers only
        ''' receive them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the exception, the cancel flag and the state token and exposes
            ' them as Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is stored as given, not copied, so later changes to that array
            ' by its creator are visible here.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reads the array on each access instead of caching a typed copy.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws InvalidOperationException if the call was cancelled, or
                ' TargetInvocationException wrapping Error if it failed. A handler should
                ' therefore test Cancelled and Error before reading Result.
                Me.RaiseExceptionIfNecessary
                ' VB's CType turns a Nothing element into False. A Nothing or empty array throws
                ' NullReferenceException or IndexOutOfRangeException here.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as the password-change arguments: one Boolean reply value at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ChangePasswordQuestionAndAnswerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Stores the raw reply array; the base constructor records the error, cancel flag and
        ''' state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to False, so False alone does not tell a negative
                ' reply from a missing value.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries a created user at index 0 and a creation status at index 1, so the array must have
    ''' at least two elements for both accessors to work.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The cast keeps Nothing as Nothing, so a handler must check for a missing user, for
        ''' example when the status is not Success.
        ''' </summary>
        Public ReadOnly Property Result() As MembershipUser
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),MembershipUser)
            End Get
        End Property
        
        ''' <summary>
        ''' Reads the second reply value. With results holding {Nothing,
        ''' MembershipCreateStatus.DuplicateUserName}, Result gives Nothing and status gives
        ''' DuplicateUserName, whose underlying value is 6.
        ''' </summary>
        Public ReadOnly Property status() As MembershipCreateStatus
            Get
                Me.RaiseExceptionIfNecessary
                ' An array with only one element throws IndexOutOfRangeException here, even if
                ' Result reads fine.
                Return CType(Me.results(1),MembershipCreateStatus)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One Boolean reply value at index 0, guarded by the same error and cancel check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries a page of users at index 0 and an Integer count at index 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FindUsersByEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The array may be Nothing or empty; an element of another array type at index 0 throws
        ''' InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As MembershipUser()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),MembershipUser())
            End Get
        End Property
        
        ''' <summary>
        ''' Separate from Result, and nothing here relates it to Result's length. With results
        ''' holding {an array of 10 users, 57}, Result.Length is 10 and totalRecords is 57.
        ''' </summary>
        Public ReadOnly Property totalRecords() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element converts to 0 under VB's CType.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same two-value layout as the e-mail search arguments: a user array at index 0 and an Integer
    ''' at index 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FindUsersByNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As MembershipUser()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the stored array itself, so changes a handler makes to its elements
                ' alter what later readers of Result see.
                Return CType(Me.results(0),MembershipUser())
            End Get
        End Property
        
        Public ReadOnly Property totalRecords() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Needs at least two elements in results; index 1 is read independently of index
                ' 0.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same two-value layout: a user array at index 0 and an Integer count at index 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAllUsersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As MembershipUser()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),MembershipUser())
            End Get
        End Property
        
        Public ReadOnly Property totalRecords() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' As in the other count accessors, Nothing becomes 0 and an array with fewer than
                ' two elements throws.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One Integer reply value at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetNumberOfUsersOnlineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element becomes 0, which reads the same as a genuine count of zero.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One String reply value at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String leaves Nothing as Nothing, so handlers must allow
                ' for a missing string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One user record at index 0; the lookup key itself is not kept here, but the caller's state
    ''' token is available through UserState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUserByUserKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As MembershipUser
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing passes through the cast unchanged, so a handler must null-check before
                ' using the user.
                Return CType(Me.results(0),MembershipUser)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same single-user layout as the user-key lookup arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUserByUsernameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As MembershipUser
            Get
                Me.RaiseExceptionIfNecessary
                ' A value of another type at index 0 throws InvalidCastException on every read,
                ' not once at construction.
                Return CType(Me.results(0),MembershipUser)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One String reply value at index 0, with Nothing passed through unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUserNameByEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One String reply value at index 0; reading it after a failed call throws instead of
    ''' returning Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ResetPasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One Boolean reply value at index 0; a Nothing element reads as False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UnlockUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One Boolean reply value at index 0, following the same error-then-cast sequence as the other
    ''' Boolean results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidateUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One String array at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProviderSettingNamesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the stored array reference; it may be Nothing or empty.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as the setting-names arguments: one String array at index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProviderSettingValuesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' The check here is independent of the one in the setting-names arguments; each
                ' object holds only its own reply array.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Reports the outcome of a create-user call through the status accessor. It has 12 members
    ''' numbered implicitly from 0 in declaration order, and XmlSerializer writes the member names,
    ''' so renaming a member changes the XML text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.832"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Enum MembershipCreateStatus
        
        ''' <summary>
        ''' Value 0, which is also the default for any unset MembershipCreateStatus variable, so a
        ''' status that was never assigned reads as Success.
        ''' </summary>
        Success
        
        InvalidUserName
        
        InvalidPassword
        
        InvalidQuestion
        
        InvalidAnswer
        
        InvalidEmail
        
        ''' <summary>
        ''' Value 6 under the implicit numbering.
        ''' </summary>
        DuplicateUserName
        
        DuplicateEmail
        
        UserRejected
        
        InvalidProviderUserKey
        
        DuplicateProviderUserKey
        
        ''' <summary>
        ''' Value 11, the last member. Inserting a member above it shifts every later number, which
        ''' changes the result for code that converts integers to this enum.
        ''' </summary>
        ProviderError
    End Enum
    
    ''' <summary>
    ''' Each delegate pairs the raising object as sender with its operation's matching
    ''' event-argument type, so a handler reads typed results without casting.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub ChangePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As ChangePasswordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub ChangePasswordQuestionAndAnswerCompletedEventHandler(ByVal sender As Object, ByVal e As ChangePasswordQuestionAndAnswerCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub CreateUserCompletedEventHandler(ByVal sender As Object, ByVal e As CreateUserCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub DeleteUserCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteUserCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub FindUsersByEmailCompletedEventHandler(ByVal sender As Object, ByVal e As FindUsersByEmailCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub FindUsersByNameCompletedEventHandler(ByVal sender As Object, ByVal e As FindUsersByNameCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetAllUsersCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllUsersCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetNumberOfUsersOnlineCompletedEventHandler(ByVal sender As Object, ByVal e As GetNumberOfUsersOnlineCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As GetPasswordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetUserByUserKeyCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserByUserKeyCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetUserByUsernameCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserByUsernameCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetUserNameByEmailCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserNameByEmailCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub ResetPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As ResetPasswordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub UnlockUserCompletedEventHandler(ByVal sender As Object, ByVal e As UnlockUserCompletedEventArgs)
    
    ''' <summary>
    ''' Uses the base AsyncCompletedEventArgs, so its handlers get only Error, Cancelled and
    ''' UserState and have no Result to read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub UpdateUserCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub ValidateUserCompletedEventHandler(ByVal sender As Object, ByVal e As ValidateUserCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetProviderSettingNamesCompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSettingNamesCompletedEventArgs)
    
    ''' <summary>
    ''' Its handlers receive the setting-values arguments, whose Result is a String array read from
    ''' index 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetProviderSettingValuesCompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSettingValuesCompletedEventArgs)
End Namespace
