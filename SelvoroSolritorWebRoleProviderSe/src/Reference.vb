' Defines the data and callback types for getting provider settings asynchronously from a SOAP web
' service. ProviderSetting pairs a name with an untyped value and is serialized as XML in the
' declared namespace. When a call finishes, a handler matching the delegate receives completion
' args whose Result returns the first slot of the raw results array as a ProviderSetting array.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.832"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
Public Class ProviderSetting
    
    Inherits Object
    
    Private nameField As String
    
    ''' <summary>
    ''' Held as Object, so callers must cast it to whatever type the setting carries.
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

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetProviderSettingsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Error, cancellation and user state go to the base class; the results array is kept for
    ''' Result.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As ProviderSetting()
        Get
            ' Throws first if the call failed or was cancelled, so a failed call's results are
            ' never read.
            Me.RaiseExceptionIfNecessary
            ' Only slot zero is read, and the cast throws if it holds another type.
            Return CType(Me.results(0),ProviderSetting())
        End Get
    End Property
End Class

''' <summary>
''' Handlers take this shape to receive the completion args.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
Public Delegate Sub GetProviderSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSettingsCompletedEventArgs)
