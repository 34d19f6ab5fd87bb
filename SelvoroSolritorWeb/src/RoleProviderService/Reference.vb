Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RoleProviderService
    
    ''' <summary>
    ''' One name/value pair of provider configuration as returned by the service's
    ''' GetProviderSettings. Value is typed Object, so callers must convert it, for example with
    ''' CStr.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.832"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ProviderSetting
        
        ''' <summary>
        ''' Backing field for Name. PrepareConfigFromWebService uses Name as the config key, so if
        ''' two settings in one reply share a Name, the second one overwrites the first and the
        ''' later entry in the array wins.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Backing field for Value. The getter hands back the stored object with no conversion, so
        ''' the caller decides how to turn it into text.
        ''' </summary>
        Private valueField As Object
        
        ''' <summary>
        ''' XmlSerializer reads and writes public read/write properties. Name and Value therefore
        ''' carry the data of the SOAP reply, and removing either setter would stop that property
        ''' from being filled in when the reply is read.
        ''' </summary>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Value() As Object
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Signature of the handler raised when an asynchronous GetProviderSettings call completes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetProviderSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSettingsCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous GetProviderSettings call. Error, Cancelled and
    ''' UserState are held by the base class, and this class adds only the typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProviderSettingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The reply values taken from InvokeCompletedEventArgs.Results. Result reads only element
        ''' 0, and only after the error check.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create these arguments. MyBase.New records the
        ''' error and the cancel flag that RaiseExceptionIfNecessary tests later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ProviderSetting()
            Get
                ' Throws if the call failed or was cancelled, so a result is never read from a
                ' faulted call.
                Me.RaiseExceptionIfNecessary
                ' The settings array is held in the first element of results.
                Return CType(Me.results(0),ProviderSetting())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an asynchronous DeleteRole. OnDeleteRoleOperationCompleted builds it and passes
    ''' Results along, so the Boolean reply reaches the handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeleteRoleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed, or an InvalidOperationException when it was cancelled. A
                ' handler should check Error and Cancelled before it reads Result.
                Me.RaiseExceptionIfNecessary
                ' The reply element arrives boxed as Object, and CType unboxes it to the Boolean
                ' that the service returned for the delete.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an asynchronous FindUsersInRole. The matching user names come back as a String
    ''' array in element 0, built by OnFindUsersInRoleOperationCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FindUsersInRoleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' CType on an array casts the reference without copying it, and a Nothing element
                ' gives Nothing rather than an empty array. Handlers should allow for both.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an asynchronous GetAllRoles, filled by OnGetAllRolesOperationCompleted. It uses
    ''' the same element 0 String array pattern as FindUsersInRole.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAllRolesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an asynchronous GetRolesForUser. OnGetRolesForUserOperationCompleted builds it
    ''' from the InvokeCompletedEventArgs of that one call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetRolesForUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an asynchronous GetUsersInRole. It has the same shape as GetRolesForUser, but the
    ''' query goes from a role to its users.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUsersInRoleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an asynchronous IsUserInRole. Reading Result after a failed call throws instead of
    ''' returning False, so a fault cannot be mistaken for a user who is not in the role.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsUserInRoleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 holds the boxed Boolean answer for the single user and role pair that
                ' was sent.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an asynchronous RoleExists. As with IsUserInRole, a failed lookup throws when
    ''' Result is read instead of reporting that the role does not exist.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RoleExistsCompletedEventArgs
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
    ''' Result of an asynchronous GetProviderSettingNames. Unlike GetProviderSettings it returns
    ''' plain strings, so element 0 is cast to String() and not to ProviderSetting().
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
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an asynchronous GetProviderSettingValues. It has the same shape as
    ''' GetProviderSettingNames and casts element 0 to String().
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
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Operations with no return value use the plain AsyncCompletedEventArgs. There is no Result,
    ''' so a handler learns of a failure only through Error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub AddUsersToRolesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' CreateRole returns nothing, so its handler gets the plain arguments, and an existing role or
    ''' other fault shows up only in Error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub CreateRoleCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' DeleteRole handlers get the typed arguments so they can read the Boolean Result that the
    ''' synchronous DeleteRole also returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub DeleteRoleCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteRoleCompletedEventArgs)
    
    ''' <summary>
    ''' The handler gets FindUsersInRoleCompletedEventArgs, whose Result is the String array of
    ''' matching names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub FindUsersInRoleCompletedEventHandler(ByVal sender As Object, ByVal e As FindUsersInRoleCompletedEventArgs)
    
    ''' <summary>
    ''' The handler receives every role name through GetAllRolesCompletedEventArgs.Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetAllRolesCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllRolesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetRolesForUserCompletedEventHandler(ByVal sender As Object, ByVal e As GetRolesForUserCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetUsersInRoleCompletedEventHandler(ByVal sender As Object, ByVal e As GetUsersInRoleCompletedEventArgs)
    
    ''' <summary>
    ''' The handler reads the membership answer from IsUserInRoleCompletedEventArgs.Result, after
    ''' the error check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub IsUserInRoleCompletedEventHandler(ByVal sender As Object, ByVal e As IsUserInRoleCompletedEventArgs)
    
    ''' <summary>
    ''' RemoveUsersFromRoles returns nothing, so, like AddUsersToRoles, its handler gets only Error,
    ''' Cancelled and UserState.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub RemoveUsersFromRolesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' The handler reads RoleExistsCompletedEventArgs.Result, which throws if the call failed or
    ''' was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub RoleExistsCompletedEventHandler(ByVal sender As Object, ByVal e As RoleExistsCompletedEventArgs)
    
    ''' <summary>
    ''' The handler gets the setting names as a String array through
    ''' GetProviderSettingNamesCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetProviderSettingNamesCompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSettingNamesCompletedEventArgs)
    
    ''' <summary>
    ''' The handler gets the setting values as a String array through
    ''' GetProviderSettingValuesCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetProviderSettingValuesCompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSettingValuesCompletedEventArgs)
End Namespace
