' Wraps a remote SOAP role-management service so the web application can create and delete roles,
' change and query role membership, and read provider settings over HTTP. Each operation has a
' blocking method that sends its arguments through the base Invoke and converts the first returned
' value. Most operations also have a pair of Async overloads that start the call through
' InvokeAsync and report back through a private completion method that raises a public Completed
' event. The completion delegates are created on first use and cached in per-operation fields. The
' constructor reads the endpoint from application settings, and the shadowed Url and
' UseDefaultCredentials properties share one flag: default credentials turned on for a localhost
' endpoint are turned off again when the URL moves elsewhere, unless a caller set them
' deliberately.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace RoleProviderService
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding that every SoapDocumentMethod below belongs to,
    ''' and DebuggerStepThrough makes the debugger step over these members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RoleProviderSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class RoleProvider
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Delegate handed to InvokeAsync for AddUsersToRoles. It stays Nothing until the first
        ''' asynchronous call and is reused for every later one. Each of the twelve callback fields
        ''' below follows the same pattern for its own operation.
        ''' </summary>
        Private AddUsersToRolesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateRoleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteRoleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FindUsersInRoleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllRolesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRolesForUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUsersInRoleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsUserInRoleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveUsersFromRolesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RoleExistsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProviderSettingNamesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProviderSettingValuesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has chosen the credential mode, or when the endpoint was not local at
        ''' construction. While it is False, the Url setter may clear default credentials on its
        ''' own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets Url through the shadowed property, then decides the credential mode from that URL.
        ''' The order matters, because the Url setter consults the flag before the branch below has
        ''' assigned it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from the settings entry. Assigning it runs the shadowed setter,
            ' which only touches credentials when the previous base URL was a local endpoint.
            Me.Url = My.MySettings.Default.Selvoro_Solritor_Web_RoleProviderService_RoleProvider
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Goes through the shadowed setter, which also sets the flag to True. The next
                ' line must come after it to put the flag back to False, marking the choice as
                ' automatic rather than the caller's.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the current credential setting counts as deliberate, so
                ' later Url changes never alter it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving away from a localhost endpoint can undo credentials
        ''' that were turned on automatically. Code holding the object as the base type bypasses
        ''' this setter.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. Example: the constructor loaded a localhost URL
                ' on port 8080 and nobody set UseDefaultCredentials, so the flag is False. Setting
                ' a URL on another host then clears default credentials. Setting another localhost
                ' URL on port 9000 keeps them, and so does any change after a caller set the
                ' credential mode.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. The change
                    ' therefore still counts as automatic, and a later return to localhost does
                    ' not turn credentials back on.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored after the credential check, because the check reads the old base URL.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment, True or False, marks the credential mode as chosen by
        ''' the caller. From then on the Url setter leaves it alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Base value first, then the flag. The constructor relies on this order when it
                ' resets the flag right after assigning.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from OnAddUsersToRolesOperationCompleted after an AddUsersToRolesAsync call
        ''' finishes. The other Completed events below pair with their operations in the same way.
        ''' </summary>
        Public Event AddUsersToRolesCompleted As AddUsersToRolesCompletedEventHandler
        
        Public Event CreateRoleCompleted As CreateRoleCompletedEventHandler
        
        Public Event DeleteRoleCompleted As DeleteRoleCompletedEventHandler
        
        Public Event FindUsersInRoleCompleted As FindUsersInRoleCompletedEventHandler
        
        Public Event GetAllRolesCompleted As GetAllRolesCompletedEventHandler
        
        Public Event GetRolesForUserCompleted As GetRolesForUserCompletedEventHandler
        
        Public Event GetUsersInRoleCompleted As GetUsersInRoleCompletedEventHandler
        
        Public Event IsUserInRoleCompleted As IsUserInRoleCompletedEventHandler
        
        Public Event RemoveUsersFromRolesCompleted As RemoveUsersFromRolesCompletedEventHandler
        
        Public Event RoleExistsCompleted As RoleExistsCompletedEventHandler
        
        Public Event GetProviderSettingNamesCompleted As GetProviderSettingNamesCompletedEventHandler
        
        Public Event GetProviderSettingValuesCompleted As GetProviderSettingValuesCompletedEventHandler
        
        ''' <summary>
        ''' The attribute fixes the SOAP action and namespaces and uses literal, wrapped messages.
        ''' The parameters become child elements of a request element named after the operation, in
        ''' declaration order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AddUsersToRoles", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddUsersToRoles(ByVal providerName As String, ByVal applicationName As String, ByVal usernames() As String, ByVal roleNames() As String)
            ' Invoke looks up this class's method by the name passed in, so the string must match
            ' the method name. The Object array must list the arguments in the same order as the
            ' method's parameters. The operation returns nothing, so the results array is ignored.
            Me.Invoke("AddUsersToRoles", New Object() {providerName, applicationName, usernames, roleNames})
        End Sub
        
        ''' <summary>
        ''' Convenience overload with no caller token: it passes Nothing as userState, so the
        ''' completion event cannot tell concurrent calls apart.
        ''' </summary>
        Public Overloads Sub AddUsersToRolesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal usernames() As String, ByVal roleNames() As String)
            Me.AddUsersToRolesAsync(providerName, applicationName, usernames, roleNames, Nothing)
        End Sub
        
        Public Overloads Sub AddUsersToRolesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal usernames() As String, ByVal roleNames() As String, ByVal userState As Object)
            ' Creates the delegate only once and reuses it for every later call. It points at the
            ' private completion method, which turns the raw callback into the public event.
            If (Me.AddUsersToRolesOperationCompleted Is Nothing) Then
                Me.AddUsersToRolesOperationCompleted = AddressOf Me.OnAddUsersToRolesOperationCompleted
            End If
            ' Returns at once. The base class sends the request and later invokes the cached
            ' delegate with an InvokeCompletedEventArgs that carries any error, the cancel state
            ' and userState.
            Me.InvokeAsync("AddUsersToRoles", New Object() {providerName, applicationName, usernames, roleNames}, Me.AddUsersToRolesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion as an untyped argument, because SendOrPostCallback takes Object.
        ''' The cast on the next lines assumes the base class always supplies
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnAddUsersToRolesOperationCompleted(ByVal arg As Object)
            ' AddUsersToRolesCompletedEvent is the hidden backing delegate Visual Basic creates
            ' for the event. When no handler is attached it is Nothing, and the cast and
            ' allocation are skipped.
            If (Not (Me.AddUsersToRolesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation has no return value, so the plain AsyncCompletedEventArgs is
                ' enough. A server fault arrives in its Error property instead of being thrown.
                RaiseEvent AddUsersToRolesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateRole", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CreateRole(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String)
            ' Sends the three arguments in parameter order. Any failure surfaces as an exception
            ' from Invoke, since there is no return value to inspect.
            Me.Invoke("CreateRole", New Object() {providerName, applicationName, roleName})
        End Sub
        
        Public Overloads Sub CreateRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String)
            ' Delegates to the full overload with a Nothing token.
            Me.CreateRoleAsync(providerName, applicationName, roleName, Nothing)
        End Sub
        
        Public Overloads Sub CreateRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal userState As Object)
            ' The same lazy caching as for AddUsersToRoles, applied to this operation's own field.
            If (Me.CreateRoleOperationCompleted Is Nothing) Then
                Me.CreateRoleOperationCompleted = AddressOf Me.OnCreateRoleOperationCompleted
            End If
            Me.InvokeAsync("CreateRole", New Object() {providerName, applicationName, roleName}, Me.CreateRoleOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateRoleOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateRoleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like AddUsersToRoles, a void operation, so no result is forwarded, only the
                ' error, the cancel flag and the token.
                RaiseEvent CreateRoleCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteRole", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteRole(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal throwOnPopulatedRole As Boolean) As Boolean
            ' The Boolean throwOnPopulatedRole travels as the fourth wrapped element. The response
            ' array holds the return value at index 0.
            Dim results() As Object = Me.Invoke("DeleteRole", New Object() {providerName, applicationName, roleName, throwOnPopulatedRole})
            ' With Option Strict Off, CType converts the boxed value at run time. If the element
            ' is Nothing, the result is False rather than an exception.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal throwOnPopulatedRole As Boolean)
            Me.DeleteRoleAsync(providerName, applicationName, roleName, throwOnPopulatedRole, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full overload keeps the caller's token, which is passed back in the event arguments
        ''' and can be given to CancelAsync.
        ''' </summary>
        Public Overloads Sub DeleteRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal throwOnPopulatedRole As Boolean, ByVal userState As Object)
            If (Me.DeleteRoleOperationCompleted Is Nothing) Then
                Me.DeleteRoleOperationCompleted = AddressOf Me.OnDeleteRoleOperationCompleted
            End If
            Me.InvokeAsync("DeleteRole", New Object() {providerName, applicationName, roleName, throwOnPopulatedRole}, Me.DeleteRoleOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteRoleOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteRoleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the void operations, this one passes the whole Results array to the typed
                ' event arguments, so a handler can read the Boolean the server returned.
                RaiseEvent DeleteRoleCompleted(Me, New DeleteRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FindUsersInRole", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FindUsersInRole(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal usernameToMatch As String) As String()
            ' The fourth argument, usernameToMatch, is sent unchanged. Any matching rules belong
            ' to the server.
            Dim results() As Object = Me.Invoke("FindUsersInRole", New Object() {providerName, applicationName, roleName, usernameToMatch})
            ' The conversion to String() succeeds when the deserialized value is a string array.
            ' If the response carries no value, the caller gets Nothing, not an empty array, so
            ' callers should test for both.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub FindUsersInRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal usernameToMatch As String)
            ' Passes Nothing as the token and otherwise forwards the four arguments in the same
            ' order.
            Me.FindUsersInRoleAsync(providerName, applicationName, roleName, usernameToMatch, Nothing)
        End Sub
        
        Public Overloads Sub FindUsersInRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal usernameToMatch As String, ByVal userState As Object)
            If (Me.FindUsersInRoleOperationCompleted Is Nothing) Then
                Me.FindUsersInRoleOperationCompleted = AddressOf Me.OnFindUsersInRoleOperationCompleted
            End If
            ' The operation name and argument order here must match the synchronous
            ' FindUsersInRole, because the base class reads that method's SOAP metadata.
            Me.InvokeAsync("FindUsersInRole", New Object() {providerName, applicationName, roleName, usernameToMatch}, Me.FindUsersInRoleOperationCompleted, userState)
        End Sub
        
        Private Sub OnFindUsersInRoleOperationCompleted(ByVal arg As Object)
            If (Not (Me.FindUsersInRoleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is handed over unconverted, and the event arguments type does
                ' the conversion.
                RaiseEvent FindUsersInRoleCompleted(Me, New FindUsersInRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllRoles", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllRoles(ByVal providerName As String, ByVal applicationName As String) As String()
            ' Only the provider and application names scope the request. There is no role or user
            ' filter.
            Dim results() As Object = Me.Invoke("GetAllRoles", New Object() {providerName, applicationName})
            ' As with the other string-array results, a missing value comes back as Nothing.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetAllRolesAsync(ByVal providerName As String, ByVal applicationName As String)
            Me.GetAllRolesAsync(providerName, applicationName, Nothing)
        End Sub
        
        Public Overloads Sub GetAllRolesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal userState As Object)
            ' Reuses the same delegate across calls, so several pending GetAllRoles requests all
            ' complete through one method and are told apart only by userState.
            If (Me.GetAllRolesOperationCompleted Is Nothing) Then
                Me.GetAllRolesOperationCompleted = AddressOf Me.OnGetAllRolesOperationCompleted
            End If
            Me.InvokeAsync("GetAllRoles", New Object() {providerName, applicationName}, Me.GetAllRolesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllRolesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllRolesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results go to the typed arguments. When Error is set, the results are not
                ' meaningful.
                RaiseEvent GetAllRolesCompleted(Me, New GetAllRolesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetRolesForUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRolesForUser(ByVal providerName As String, ByVal applicationName As String, ByVal username As String) As String()
            ' Three wrapped arguments. The username is the third element, matching the parameter
            ' order.
            Dim results() As Object = Me.Invoke("GetRolesForUser", New Object() {providerName, applicationName, username})
            ' Converts the first response value to a string array of role names.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetRolesForUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String)
            Me.GetRolesForUserAsync(providerName, applicationName, username, Nothing)
        End Sub
        
        Public Overloads Sub GetRolesForUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal userState As Object)
            If (Me.GetRolesForUserOperationCompleted Is Nothing) Then
                Me.GetRolesForUserOperationCompleted = AddressOf Me.OnGetRolesForUserOperationCompleted
            End If
            ' Same name and argument order as the synchronous call, as InvokeAsync requires.
            Me.InvokeAsync("GetRolesForUser", New Object() {providerName, applicationName, username}, Me.GetRolesForUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRolesForUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRolesForUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the completion path supplied by the base class, and only when a
                ' handler exists.
                RaiseEvent GetRolesForUserCompleted(Me, New GetRolesForUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUsersInRole", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsersInRole(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String) As String()
            ' The roleName is the only filter besides the provider and application scope.
            Dim results() As Object = Me.Invoke("GetUsersInRole", New Object() {providerName, applicationName, roleName})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetUsersInRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String)
            Me.GetUsersInRoleAsync(providerName, applicationName, roleName, Nothing)
        End Sub
        
        Public Overloads Sub GetUsersInRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal userState As Object)
            ' Lazily builds this operation's own callback, separate from every other operation's
            ' field.
            If (Me.GetUsersInRoleOperationCompleted Is Nothing) Then
                Me.GetUsersInRoleOperationCompleted = AddressOf Me.OnGetUsersInRoleOperationCompleted
            End If
            Me.InvokeAsync("GetUsersInRole", New Object() {providerName, applicationName, roleName}, Me.GetUsersInRoleOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUsersInRoleOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUsersInRoleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results through, so handlers receive the user list through the typed
                ' arguments.
                RaiseEvent GetUsersInRoleCompleted(Me, New GetUsersInRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsUserInRole", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsUserInRole(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal roleName As String) As Boolean
            ' Argument order is username then roleName, the reverse of the parameter order in
            ' FindUsersInRole. Swapping them would send each value in the other's element.
            Dim results() As Object = Me.Invoke("IsUserInRole", New Object() {providerName, applicationName, username, roleName})
            ' A Nothing result converts to False, so a response without a value reads as not in
            ' the role.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsUserInRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal roleName As String)
            Me.IsUserInRoleAsync(providerName, applicationName, username, roleName, Nothing)
        End Sub
        
        Public Overloads Sub IsUserInRoleAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal roleName As String, ByVal userState As Object)
            If (Me.IsUserInRoleOperationCompleted Is Nothing) Then
                Me.IsUserInRoleOperationCompleted = AddressOf Me.OnIsUserInRoleOperationCompleted
            End If
            ' Keeps the same username-then-roleName order as the synchronous method.
            Me.InvokeAsync("IsUserInRole", New Object() {providerName, applicationName, username, roleName}, Me.IsUserInRoleOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsUserInRoleOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsUserInRoleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carry the Boolean answer to the typed event arguments.
                RaiseEvent IsUserInRoleCompleted(Me, New IsUserInRoleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RemoveUsersFromRoles", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RemoveUsersFromRoles(ByVal providerName As String, ByVal applicationName As String, ByVal usernames() As String, ByVal roleNames() As String)
            ' Mirrors AddUsersToRoles with the same four-element argument list. The operation
            ' returns nothing, so only exceptions report failure.
            Me.Invoke("RemoveUsersFromRoles", New Object() {providerName, applicationName, usernames, roleNames})
        End Sub
        
        Public Overloads Sub RemoveUsersFromRolesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal usernames() As String, ByVal roleNames() As String)
            Me.RemoveUsersFromRolesAsync(providerName, applicationName, usernames, roleNames, Nothing)
        End Sub
        
        Public Overloads Sub RemoveUsersFromRolesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal usernames() As String, ByVal roleNames() As String, ByVal userState As Object)
            ' The same create-once caching as the other operations.
            If (Me.RemoveUsersFromRolesOperationCompleted Is Nothing) Then
                Me.RemoveUsersFromRolesOperationCompleted = AddressOf Me.OnRemoveUsersFromRolesOperationCompleted
            End If
            Me.InvokeAsync("RemoveUsersFromRoles", New Object() {providerName, applicationName, usernames, roleNames}, Me.RemoveUsersFromRolesOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveUsersFromRolesOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveUsersFromRolesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so it uses the base AsyncCompletedEventArgs with no result
                ' payload.
                RaiseEvent RemoveUsersFromRolesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RoleExists", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RoleExists(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String) As Boolean
            ' Sends three arguments and converts the first response value to Boolean. Nothing
            ' becomes False.
            Dim results() As Object = Me.Invoke("RoleExists", New Object() {providerName, applicationName, roleName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RoleExistsAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String)
            Me.RoleExistsAsync(providerName, applicationName, roleName, Nothing)
        End Sub
        
        Public Overloads Sub RoleExistsAsync(ByVal providerName As String, ByVal applicationName As String, ByVal roleName As String, ByVal userState As Object)
            If (Me.RoleExistsOperationCompleted Is Nothing) Then
                Me.RoleExistsOperationCompleted = AddressOf Me.OnRoleExistsOperationCompleted
            End If
            ' Starts the call without blocking. The answer arrives through RoleExistsCompleted.
            Me.InvokeAsync("RoleExists", New Object() {providerName, applicationName, roleName}, Me.RoleExistsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRoleExistsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RoleExistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the Boolean through the typed arguments built from Results.
                RaiseEvent RoleExistsCompleted(Me, New RoleExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only a synchronous form exists for this operation in this class, so callers block until
        ''' the array of ProviderSetting arrives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProviderSettings", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProviderSettings(ByVal providerName As String, ByVal applicationName As String) As ProviderSetting()
            Dim results() As Object = Me.Invoke("GetProviderSettings", New Object() {providerName, applicationName})
            ' Converts the first response value to the settings array. A response without a value
            ' yields Nothing.
            Return CType(results(0),ProviderSetting())
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProviderSettingNames", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProviderSettingNames(ByVal providerName As String, ByVal applicationName As String) As String()
            ' Returns only the setting names. GetProviderSettingValues below fetches the values in
            ' a separate call.
            Dim results() As Object = Me.Invoke("GetProviderSettingNames", New Object() {providerName, applicationName})
            ' Converted the same way as the other string-array results.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetProviderSettingNamesAsync(ByVal providerName As String, ByVal applicationName As String)
            Me.GetProviderSettingNamesAsync(providerName, applicationName, Nothing)
        End Sub
        
        Public Overloads Sub GetProviderSettingNamesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal userState As Object)
            ' Creates this operation's callback once and reuses it afterwards.
            If (Me.GetProviderSettingNamesOperationCompleted Is Nothing) Then
                Me.GetProviderSettingNamesOperationCompleted = AddressOf Me.OnGetProviderSettingNamesOperationCompleted
            End If
            Me.InvokeAsync("GetProviderSettingNames", New Object() {providerName, applicationName}, Me.GetProviderSettingNamesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProviderSettingNamesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProviderSettingNamesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Names are passed in Results to the typed event arguments.
                RaiseEvent GetProviderSettingNamesCompleted(Me, New GetProviderSettingNamesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProviderSettingValues", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProviderSettingValues(ByVal providerName As String, ByVal applicationName As String) As String()
            ' A second round trip for the values. Any pairing with the names from
            ' GetProviderSettingNames relies on the server returning both lists in matching order.
            Dim results() As Object = Me.Invoke("GetProviderSettingValues", New Object() {providerName, applicationName})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetProviderSettingValuesAsync(ByVal providerName As String, ByVal applicationName As String)
            Me.GetProviderSettingValuesAsync(providerName, applicationName, Nothing)
        End Sub
        
        Public Overloads Sub GetProviderSettingValuesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal userState As Object)
            ' Same lazy callback pattern as every other async operation here.
            If (Me.GetProviderSettingValuesOperationCompleted Is Nothing) Then
                Me.GetProviderSettingValuesOperationCompleted = AddressOf Me.OnGetProviderSettingValuesOperationCompleted
            End If
            Me.InvokeAsync("GetProviderSettingValues", New Object() {providerName, applicationName}, Me.GetProviderSettingValuesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProviderSettingValuesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProviderSettingValuesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Values reach handlers through the typed event arguments, wrapped from Results.
                RaiseEvent GetProviderSettingValuesCompleted(Me, New GetProviderSettingValuesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base CancelAsync only to expose it from this type. It cancels the pending
        ''' asynchronous call started with the same userState, which is why the overloads that pass
        ''' Nothing leave no token to cancel by.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty-string reference exit early, so the Uri constructor never sees
            ' them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or badly formed URL makes this constructor throw. That exception then
            ' propagates out of the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
