' Defines the data types used to exchange provider settings with the membership service.
' ProviderSetting carries one name and value pair, which is serialized as XML in the service's
' namespace. GetProviderSettingsCompletedEventArgs delivers the outcome of an asynchronous
' settings request to a handler of the matching delegate type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MembershipProviderService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.832"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ProviderSetting
        
        Private nameField As String
        
        ''' <summary>
        ''' Typed Object, so the service may send any serializable value. MembershipProvider turns
        ''' it into text with CStr before storing it.
        ''' </summary>
        Private valueField As Object
        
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
    ''' The signature a handler needs in order to receive a completed settings request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetProviderSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSettingsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProviderSettingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly creates these. The results array holds
        ''' the raw return values of the finished call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ProviderSetting()
            Get
                ' Throws if the request failed or was cancelled, so callers should check Error or
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' The settings array is the first element of results, and the cast expects exactly
                ' a ProviderSetting array.
                Return CType(Me.results(0),ProviderSetting())
            End Get
        End Property
    End Class
End Namespace
