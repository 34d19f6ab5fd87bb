' Client-side SOAP proxy that sends user-account operations and provider-setting queries to a
' remote web service; every operation takes a provider name and an application name first. Each
' blocking method passes its arguments to Invoke and unpacks the returned object array, where
' element 0 is the return value and element 1, if present, is the ByRef output. Every operation
' except GetProviderSettings also has a pair of Async overloads. These call InvokeAsync with a
' SendOrPostCallback that is created once and cached, and its handler raises the matching
' Completed event. The endpoint comes from application settings. A private flag links the Url and
' UseDefaultCredentials properties, so a localhost endpoint gets default credentials until the
' caller sets them or the endpoint moves to a non-local host.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MembershipProviderService
    
    ''' <summary>
    ''' Binds to the SOAP binding named MembershipProviderSoap. Each operation's SoapDocumentMethod
    ''' attribute supplies its SOAP action and namespaces. With Literal use and Wrapped parameter
    ''' style, the arguments are written as child elements named after the VB parameters, inside a
    ''' wrapper element named after the operation. Renaming a parameter therefore changes the XML
    ''' the service receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MembershipProviderSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class MembershipProvider
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for ChangePasswordAsync. It starts as Nothing, is built on the first
        ''' asynchronous call and is then reused, so later calls allocate no new delegate. Each of
        ''' the other ...OperationCompleted fields follows the same rule for its own operation.
        ''' </summary>
        Private ChangePasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ChangePasswordQuestionAndAnswerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FindUsersByEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FindUsersByNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNumberOfUsersOnlineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserByUserKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserByUsernameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserNameByEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResetPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnlockUserOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for UpdateUserAsync. Its handler differs from the others because it
        ''' passes no Results array on to the event.
        ''' </summary>
        Private UpdateUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidateUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProviderSettingNamesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProviderSettingValuesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credential behaviour counts as chosen, either because the caller assigned
        ''' UseDefaultCredentials or because the constructor found a non-local endpoint. While it is
        ''' False, the Url setter may switch default credentials off when the endpoint leaves a
        ''' local host. Once it is True, that automatic reset never happens again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Creates the proxy against the configured endpoint and decides whether to grant default
        ''' credentials implicitly. It does this only for a localhost endpoint on port 1024 or
        ''' higher.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowing Url property below, so that property's
            ' credential check runs before the base value is stored.
            Me.Url = Global.Selvoro.Solritor.Web.My.MySettings.Default.Selvoro_Solritor_Web_MembershipProviderService_MembershipProvider
            ' A localhost endpoint with a port of 1024 or more gets the process's default
            ' credentials, but the grant is not recorded as a caller choice. Example: localhost on
            ' port 4321 takes this branch. Plain localhost with no port uses port 80 for http and
            ' falls to the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above. The shadowing UseDefaultCredentials setter has
                ' just set the flag to True, and clearing it here keeps the grant implicit so a
                ' later Url change can withdraw it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other endpoint leaves the base credentials untouched and locks the flag, so
                ' no later Url assignment alters credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that changing the endpoint can withdraw credentials that were
        ''' granted only because the previous endpoint was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL is local, the caller never set
                ' credentials, and the new URL is not local. Example: a proxy built for localhost
                ' on port 5000 that is then pointed at a remote host on port 80 loses default
                ' credentials. Pointing it at localhost on port 6000 keeps them. The old URL is
                ' read from MyBase.Url, so this test must run before the base value is replaced.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly, bypassing the shadowing property, so the flag stays
                    ' False and the change is not recorded as the caller's choice. A later move
                    ' back to a local URL does not turn the credentials on again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored last, only after the comparison with the previous URL has finished. If
                ' parsing the new URL throws, the old endpoint stays in place.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment, even of the current value, marks the
        ''' credential choice as explicit and stops the Url setter from overriding it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base value. The constructor depends on this order because it
                ' clears the flag again right after its own implicit assignment.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when ChangePasswordAsync finishes. VB backs each event with a hidden field named
        ''' after the event plus "Event", which the completion handlers test for Nothing. The other
        ''' Completed events follow the same pattern.
        ''' </summary>
        Public Event ChangePasswordCompleted As ChangePasswordCompletedEventHandler
        
        Public Event ChangePasswordQuestionAndAnswerCompleted As ChangePasswordQuestionAndAnswerCompletedEventHandler
        
        Public Event CreateUserCompleted As CreateUserCompletedEventHandler
        
        Public Event DeleteUserCompleted As DeleteUserCompletedEventHandler
        
        Public Event FindUsersByEmailCompleted As FindUsersByEmailCompletedEventHandler
        
        Public Event FindUsersByNameCompleted As FindUsersByNameCompletedEventHandler
        
        Public Event GetAllUsersCompleted As GetAllUsersCompletedEventHandler
        
        Public Event GetNumberOfUsersOnlineCompleted As GetNumberOfUsersOnlineCompletedEventHandler
        
        Public Event GetPasswordCompleted As GetPasswordCompletedEventHandler
        
        Public Event GetUserByUserKeyCompleted As GetUserByUserKeyCompletedEventHandler
        
        Public Event GetUserByUsernameCompleted As GetUserByUsernameCompletedEventHandler
        
        Public Event GetUserNameByEmailCompleted As GetUserNameByEmailCompletedEventHandler
        
        Public Event ResetPasswordCompleted As ResetPasswordCompletedEventHandler
        
        Public Event UnlockUserCompleted As UnlockUserCompletedEventHandler
        
        ''' <summary>
        ''' The handler raises this event with a plain AsyncCompletedEventArgs, so subscribers get
        ''' only the error, the cancellation flag and the user state.
        ''' </summary>
        Public Event UpdateUserCompleted As UpdateUserCompletedEventHandler
        
        Public Event ValidateUserCompleted As ValidateUserCompletedEventHandler
        
        Public Event GetProviderSettingNamesCompleted As GetProviderSettingNamesCompletedEventHandler
        
        Public Event GetProviderSettingValuesCompleted As GetProviderSettingValuesCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. Invoke serializes the five arguments in order, waits for the reply and
        ''' returns an object array. A SOAP fault is thrown from Invoke as a SoapException before
        ''' any result is read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ChangePassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ChangePassword(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
            Dim results() As Object = Me.Invoke("ChangePassword", New Object() {providerName, applicationName, username, oldPassword, newPassword})
            ' Element 0 of the reply is the Boolean outcome of the operation, unboxed here.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. The base class tracks pending
        ''' asynchronous calls by their userState, so overlapping calls on one proxy need distinct
        ''' state objects. Two outstanding calls made through this overload would share the same
        ''' Nothing state.
        ''' </summary>
        Public Overloads Sub ChangePasswordAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String)
            Me.ChangePasswordAsync(providerName, applicationName, username, oldPassword, newPassword, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. The userState given here comes back in the completion
        ''' event and is also the key CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub ChangePasswordAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String, ByVal userState As Object)
            ' Builds the callback only on first use, so every later call reuses the same delegate.
            If (Me.ChangePasswordOperationCompleted Is Nothing) Then
                Me.ChangePasswordOperationCompleted = AddressOf Me.OnChangePasswordOperationCompleted
            End If
            ' Sends the same argument array as the blocking method. When the call ends, the base
            ' class calls the cached callback with an InvokeCompletedEventArgs, using the
            ' synchronization context that was current when the call started.
            Me.InvokeAsync("ChangePassword", New Object() {providerName, applicationName, username, oldPassword, newPassword}, Me.ChangePasswordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per asynchronous call, whether it succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnChangePasswordOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field, so no event-args object is built when nobody
            ' has subscribed.
            If (Not (Me.ChangePasswordCompletedEvent) Is Nothing) Then
                ' The Object argument is the InvokeCompletedEventArgs supplied by the base class,
                ' so the cast matches what InvokeAsync delivers.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array together with Error, Cancelled and UserState. The
                ' array holds server values only when the call neither failed nor was cancelled.
                RaiseEvent ChangePasswordCompleted(Me, New ChangePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking pattern with six arguments. The current password is sent alongside the new
        ''' question and answer, and element 0 of the reply is the Boolean outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ChangePasswordQuestionAndAnswer", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ChangePasswordQuestionAndAnswer(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal newPasswordQuestion As String, ByVal newPasswordAnswer As String) As Boolean
            Dim results() As Object = Me.Invoke("ChangePasswordQuestionAndAnswer", New Object() {providerName, applicationName, username, password, newPasswordQuestion, newPasswordAnswer})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Nothing-state overload. It has the same restriction on overlapping calls as
        ''' ChangePasswordAsync.
        ''' </summary>
        Public Overloads Sub ChangePasswordQuestionAndAnswerAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal newPasswordQuestion As String, ByVal newPasswordAnswer As String)
            Me.ChangePasswordQuestionAndAnswerAsync(providerName, applicationName, username, password, newPasswordQuestion, newPasswordAnswer, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Boolean outcome arrives later inside the completion event's Results, not as a return
        ''' value.
        ''' </summary>
        Public Overloads Sub ChangePasswordQuestionAndAnswerAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal newPasswordQuestion As String, ByVal newPasswordAnswer As String, ByVal userState As Object)
            If (Me.ChangePasswordQuestionAndAnswerOperationCompleted Is Nothing) Then
                Me.ChangePasswordQuestionAndAnswerOperationCompleted = AddressOf Me.OnChangePasswordQuestionAndAnswerOperationCompleted
            End If
            Me.InvokeAsync("ChangePasswordQuestionAndAnswer", New Object() {providerName, applicationName, username, password, newPasswordQuestion, newPasswordAnswer}, Me.ChangePasswordQuestionAndAnswerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ChangePasswordQuestionAndAnswerCompleted only when a handler is attached, and
        ''' wraps the raw results in that event's args type.
        ''' </summary>
        Private Sub OnChangePasswordQuestionAndAnswerOperationCompleted(ByVal arg As Object)
            If (Not (Me.ChangePasswordQuestionAndAnswerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ChangePasswordQuestionAndAnswerCompleted(Me, New ChangePasswordQuestionAndAnswerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The status parameter is ByRef. Its current value is sent as the tenth request element
        ''' and is replaced by element 1 of the reply. Element 0 is the created user, which the cast
        ''' leaves as Nothing if the reply carries none. providerUserKey is typed Object, so it is
        ''' serialized with its runtime type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateUser(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal email As String, ByVal passwordQuestion As String, ByVal passwordAnswer As String, ByVal isApproved As Boolean, ByVal providerUserKey As Object, ByRef status As MembershipCreateStatus) As MembershipUser
            Dim results() As Object = Me.Invoke("CreateUser", New Object() {providerName, applicationName, username, password, email, passwordQuestion, passwordAnswer, isApproved, providerUserKey, status})
            ' Assigned before the user is cast, so status already holds the server's value even if
            ' converting element 0 throws.
            status = CType(results(1),MembershipCreateStatus)
            Return CType(results(0),MembershipUser)
        End Function
        
        ''' <summary>
        ''' Here status is taken ByVal, because an asynchronous call cannot write back into the
        ''' caller's variable. The server's status returns inside the Results array handed to the
        ''' completion event.
        ''' </summary>
        Public Overloads Sub CreateUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal email As String, ByVal passwordQuestion As String, ByVal passwordAnswer As String, ByVal isApproved As Boolean, ByVal providerUserKey As Object, ByVal status As MembershipCreateStatus)
            Me.CreateUserAsync(providerName, applicationName, username, password, email, passwordQuestion, passwordAnswer, isApproved, providerUserKey, status, Nothing)
        End Sub
        
        Public Overloads Sub CreateUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal email As String, ByVal passwordQuestion As String, ByVal passwordAnswer As String, ByVal isApproved As Boolean, ByVal providerUserKey As Object, ByVal status As MembershipCreateStatus, ByVal userState As Object)
            If (Me.CreateUserOperationCompleted Is Nothing) Then
                Me.CreateUserOperationCompleted = AddressOf Me.OnCreateUserOperationCompleted
            End If
            ' The request array has the same ten elements in the same order as the blocking
            ' CreateUser, so both paths produce the same request.
            Me.InvokeAsync("CreateUser", New Object() {providerName, applicationName, username, password, email, passwordQuestion, passwordAnswer, isApproved, providerUserKey, status}, Me.CreateUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The Results array passed on holds both the created user and the status reported by the
        ''' server.
        ''' </summary>
        Private Sub OnCreateUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateUserCompleted(Me, New CreateUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the user name and the deleteAllRelatedData flag as plain elements. Element 0 of
        ''' the reply is the Boolean outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteUser(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal deleteAllRelatedData As Boolean) As Boolean
            Dim results() As Object = Me.Invoke("DeleteUser", New Object() {providerName, applicationName, username, deleteAllRelatedData})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal deleteAllRelatedData As Boolean)
            Me.DeleteUserAsync(providerName, applicationName, username, deleteAllRelatedData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy callback and InvokeAsync pattern. The Boolean outcome is carried in the
        ''' event's Results.
        ''' </summary>
        Public Overloads Sub DeleteUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal deleteAllRelatedData As Boolean, ByVal userState As Object)
            If (Me.DeleteUserOperationCompleted Is Nothing) Then
                Me.DeleteUserOperationCompleted = AddressOf Me.OnDeleteUserOperationCompleted
            End If
            Me.InvokeAsync("DeleteUser", New Object() {providerName, applicationName, username, deleteAllRelatedData}, Me.DeleteUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteUserCompleted(Me, New DeleteUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Paged search. pageIndex and pageSize go to the server unchanged. totalRecords is sent
        ''' and then overwritten from element 1 of the reply, so afterwards it holds the server's
        ''' count. Element 0 is the returned page as a MembershipUser array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FindUsersByEmail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FindUsersByEmail(ByVal providerName As String, ByVal applicationName As String, ByVal emailToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUser()
            Dim results() As Object = Me.Invoke("FindUsersByEmail", New Object() {providerName, applicationName, emailToMatch, pageIndex, pageSize, totalRecords})
            totalRecords = CType(results(1),Integer)
            Return CType(results(0),MembershipUser())
        End Function
        
        ''' <summary>
        ''' totalRecords is ByVal here, so the caller's variable is never updated. The count comes
        ''' back inside the completion event's Results together with the page.
        ''' </summary>
        Public Overloads Sub FindUsersByEmailAsync(ByVal providerName As String, ByVal applicationName As String, ByVal emailToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByVal totalRecords As Integer)
            Me.FindUsersByEmailAsync(providerName, applicationName, emailToMatch, pageIndex, pageSize, totalRecords, Nothing)
        End Sub
        
        Public Overloads Sub FindUsersByEmailAsync(ByVal providerName As String, ByVal applicationName As String, ByVal emailToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByVal totalRecords As Integer, ByVal userState As Object)
            If (Me.FindUsersByEmailOperationCompleted Is Nothing) Then
                Me.FindUsersByEmailOperationCompleted = AddressOf Me.OnFindUsersByEmailOperationCompleted
            End If
            Me.InvokeAsync("FindUsersByEmail", New Object() {providerName, applicationName, emailToMatch, pageIndex, pageSize, totalRecords}, Me.FindUsersByEmailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Results carries both the user array and the server's total count for the event args.
        ''' </summary>
        Private Sub OnFindUsersByEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.FindUsersByEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FindUsersByEmailCompleted(Me, New FindUsersByEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same paged shape as FindUsersByEmail, but matches on usernameToMatch. totalRecords is
        ''' sent and then replaced from element 1 of the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FindUsersByName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FindUsersByName(ByVal providerName As String, ByVal applicationName As String, ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUser()
            Dim results() As Object = Me.Invoke("FindUsersByName", New Object() {providerName, applicationName, usernameToMatch, pageIndex, pageSize, totalRecords})
            totalRecords = CType(results(1),Integer)
            Return CType(results(0),MembershipUser())
        End Function
        
        ''' <summary>
        ''' Nothing-state overload. The returned count is available only through the completion
        ''' event.
        ''' </summary>
        Public Overloads Sub FindUsersByNameAsync(ByVal providerName As String, ByVal applicationName As String, ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByVal totalRecords As Integer)
            Me.FindUsersByNameAsync(providerName, applicationName, usernameToMatch, pageIndex, pageSize, totalRecords, Nothing)
        End Sub
        
        Public Overloads Sub FindUsersByNameAsync(ByVal providerName As String, ByVal applicationName As String, ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByVal totalRecords As Integer, ByVal userState As Object)
            If (Me.FindUsersByNameOperationCompleted Is Nothing) Then
                Me.FindUsersByNameOperationCompleted = AddressOf Me.OnFindUsersByNameOperationCompleted
            End If
            Me.InvokeAsync("FindUsersByName", New Object() {providerName, applicationName, usernameToMatch, pageIndex, pageSize, totalRecords}, Me.FindUsersByNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnFindUsersByNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.FindUsersByNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FindUsersByNameCompleted(Me, New FindUsersByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unfiltered paged listing. It is the same as the Find methods except that no match string
        ''' is sent. totalRecords is refreshed from element 1 and the page comes from element 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAllUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllUsers(ByVal providerName As String, ByVal applicationName As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As MembershipUser()
            Dim results() As Object = Me.Invoke("GetAllUsers", New Object() {providerName, applicationName, pageIndex, pageSize, totalRecords})
            totalRecords = CType(results(1),Integer)
            Return CType(results(0),MembershipUser())
        End Function
        
        Public Overloads Sub GetAllUsersAsync(ByVal providerName As String, ByVal applicationName As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByVal totalRecords As Integer)
            Me.GetAllUsersAsync(providerName, applicationName, pageIndex, pageSize, totalRecords, Nothing)
        End Sub
        
        ''' <summary>
        ''' The request array omits any match string, mirroring the blocking GetAllUsers.
        ''' </summary>
        Public Overloads Sub GetAllUsersAsync(ByVal providerName As String, ByVal applicationName As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByVal totalRecords As Integer, ByVal userState As Object)
            If (Me.GetAllUsersOperationCompleted Is Nothing) Then
                Me.GetAllUsersOperationCompleted = AddressOf Me.OnGetAllUsersOperationCompleted
            End If
            Me.InvokeAsync("GetAllUsers", New Object() {providerName, applicationName, pageIndex, pageSize, totalRecords}, Me.GetAllUsersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllUsersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllUsersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllUsersCompleted(Me, New GetAllUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only the provider and application names are sent. Element 0 of the reply is unboxed
        ''' straight to Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetNumberOfUsersOnline", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNumberOfUsersOnline(ByVal providerName As String, ByVal applicationName As String) As Integer
            Dim results() As Object = Me.Invoke("GetNumberOfUsersOnline", New Object() {providerName, applicationName})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetNumberOfUsersOnlineAsync(ByVal providerName As String, ByVal applicationName As String)
            Me.GetNumberOfUsersOnlineAsync(providerName, applicationName, Nothing)
        End Sub
        
        ''' <summary>
        ''' The count arrives in the completion event's Results. There is no return value on this
        ''' path.
        ''' </summary>
        Public Overloads Sub GetNumberOfUsersOnlineAsync(ByVal providerName As String, ByVal applicationName As String, ByVal userState As Object)
            If (Me.GetNumberOfUsersOnlineOperationCompleted Is Nothing) Then
                Me.GetNumberOfUsersOnlineOperationCompleted = AddressOf Me.OnGetNumberOfUsersOnlineOperationCompleted
            End If
            Me.InvokeAsync("GetNumberOfUsersOnline", New Object() {providerName, applicationName}, Me.GetNumberOfUsersOnlineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNumberOfUsersOnlineOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNumberOfUsersOnlineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNumberOfUsersOnlineCompleted(Me, New GetNumberOfUsersOnlineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the user name with the answer string. Element 0 is cast to String, and a Nothing
        ''' element stays Nothing rather than becoming an empty string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPassword(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal answer As String) As String
            Dim results() As Object = Me.Invoke("GetPassword", New Object() {providerName, applicationName, username, answer})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetPasswordAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal answer As String)
            Me.GetPasswordAsync(providerName, applicationName, username, answer, Nothing)
        End Sub
        
        ''' <summary>
        ''' The password string is delivered through GetPasswordCompleted's Results once the call
        ''' ends.
        ''' </summary>
        Public Overloads Sub GetPasswordAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal answer As String, ByVal userState As Object)
            If (Me.GetPasswordOperationCompleted Is Nothing) Then
                Me.GetPasswordOperationCompleted = AddressOf Me.OnGetPasswordOperationCompleted
            End If
            Me.InvokeAsync("GetPassword", New Object() {providerName, applicationName, username, answer}, Me.GetPasswordOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPasswordCompleted(Me, New GetPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' providerUserKey is typed Object, so it is serialized with its runtime type. userIsOnline
        ''' is passed through as a Boolean element. Element 0 is cast to MembershipUser and is
        ''' Nothing when the reply holds no user.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUserByUserKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserByUserKey(ByVal providerName As String, ByVal applicationName As String, ByVal providerUserKey As Object, ByVal userIsOnline As Boolean) As MembershipUser
            Dim results() As Object = Me.Invoke("GetUserByUserKey", New Object() {providerName, applicationName, providerUserKey, userIsOnline})
            Return CType(results(0),MembershipUser)
        End Function
        
        Public Overloads Sub GetUserByUserKeyAsync(ByVal providerName As String, ByVal applicationName As String, ByVal providerUserKey As Object, ByVal userIsOnline As Boolean)
            Me.GetUserByUserKeyAsync(providerName, applicationName, providerUserKey, userIsOnline, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same argument order as the blocking lookup. The user object arrives in the completion
        ''' event.
        ''' </summary>
        Public Overloads Sub GetUserByUserKeyAsync(ByVal providerName As String, ByVal applicationName As String, ByVal providerUserKey As Object, ByVal userIsOnline As Boolean, ByVal userState As Object)
            If (Me.GetUserByUserKeyOperationCompleted Is Nothing) Then
                Me.GetUserByUserKeyOperationCompleted = AddressOf Me.OnGetUserByUserKeyOperationCompleted
            End If
            Me.InvokeAsync("GetUserByUserKey", New Object() {providerName, applicationName, providerUserKey, userIsOnline}, Me.GetUserByUserKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserByUserKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserByUserKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserByUserKeyCompleted(Me, New GetUserByUserKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up a user by name instead of by key. The userIsOnline flag and the
        ''' Nothing-when-absent cast behave the same as in GetUserByUserKey.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUserByUsername", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserByUsername(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal userIsOnline As Boolean) As MembershipUser
            Dim results() As Object = Me.Invoke("GetUserByUsername", New Object() {providerName, applicationName, username, userIsOnline})
            Return CType(results(0),MembershipUser)
        End Function
        
        Public Overloads Sub GetUserByUsernameAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal userIsOnline As Boolean)
            Me.GetUserByUsernameAsync(providerName, applicationName, username, userIsOnline, Nothing)
        End Sub
        
        ''' <summary>
        ''' The user object is delivered through GetUserByUsernameCompleted once the reply arrives.
        ''' </summary>
        Public Overloads Sub GetUserByUsernameAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal userIsOnline As Boolean, ByVal userState As Object)
            If (Me.GetUserByUsernameOperationCompleted Is Nothing) Then
                Me.GetUserByUsernameOperationCompleted = AddressOf Me.OnGetUserByUsernameOperationCompleted
            End If
            Me.InvokeAsync("GetUserByUsername", New Object() {providerName, applicationName, username, userIsOnline}, Me.GetUserByUsernameOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserByUsernameOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserByUsernameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserByUsernameCompleted(Me, New GetUserByUsernameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only the email after the provider and application names. Element 0 is cast to
        ''' String and stays Nothing if the reply carries no name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUserNameByEmail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserNameByEmail(ByVal providerName As String, ByVal applicationName As String, ByVal email As String) As String
            Dim results() As Object = Me.Invoke("GetUserNameByEmail", New Object() {providerName, applicationName, email})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetUserNameByEmailAsync(ByVal providerName As String, ByVal applicationName As String, ByVal email As String)
            Me.GetUserNameByEmailAsync(providerName, applicationName, email, Nothing)
        End Sub
        
        Public Overloads Sub GetUserNameByEmailAsync(ByVal providerName As String, ByVal applicationName As String, ByVal email As String, ByVal userState As Object)
            If (Me.GetUserNameByEmailOperationCompleted Is Nothing) Then
                Me.GetUserNameByEmailOperationCompleted = AddressOf Me.OnGetUserNameByEmailOperationCompleted
            End If
            Me.InvokeAsync("GetUserNameByEmail", New Object() {providerName, applicationName, email}, Me.GetUserNameByEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserNameByEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserNameByEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserNameByEmailCompleted(Me, New GetUserNameByEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the user name and the answer. Element 0 of the reply is returned as a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ResetPassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResetPassword(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal answer As String) As String
            Dim results() As Object = Me.Invoke("ResetPassword", New Object() {providerName, applicationName, username, answer})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ResetPasswordAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal answer As String)
            Me.ResetPasswordAsync(providerName, applicationName, username, answer, Nothing)
        End Sub
        
        ''' <summary>
        ''' The String result reaches subscribers through ResetPasswordCompleted's Results.
        ''' </summary>
        Public Overloads Sub ResetPasswordAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal answer As String, ByVal userState As Object)
            If (Me.ResetPasswordOperationCompleted Is Nothing) Then
                Me.ResetPasswordOperationCompleted = AddressOf Me.OnResetPasswordOperationCompleted
            End If
            Me.InvokeAsync("ResetPassword", New Object() {providerName, applicationName, username, answer}, Me.ResetPasswordOperationCompleted, userState)
        End Sub
        
        Private Sub OnResetPasswordOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResetPasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ResetPasswordCompleted(Me, New ResetPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter is spelled userName here, unlike username elsewhere. With Wrapped style
        ''' that spelling becomes the request element name, so it must match what the service
        ''' expects. Element 0 is the Boolean outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UnlockUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnlockUser(ByVal providerName As String, ByVal applicationName As String, ByVal userName As String) As Boolean
            Dim results() As Object = Me.Invoke("UnlockUser", New Object() {providerName, applicationName, userName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UnlockUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal userName As String)
            Me.UnlockUserAsync(providerName, applicationName, userName, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same three-element request as the blocking UnlockUser, completed through
        ''' UnlockUserCompleted.
        ''' </summary>
        Public Overloads Sub UnlockUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal userName As String, ByVal userState As Object)
            If (Me.UnlockUserOperationCompleted Is Nothing) Then
                Me.UnlockUserOperationCompleted = AddressOf Me.OnUnlockUserOperationCompleted
            End If
            Me.InvokeAsync("UnlockUser", New Object() {providerName, applicationName, userName}, Me.UnlockUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnlockUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnlockUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UnlockUserCompleted(Me, New UnlockUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub, so the array returned by Invoke is discarded. Success shows only as the absence
        ''' of an exception, because a fault is thrown from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateUser(ByVal providerName As String, ByVal applicationName As String, ByVal user As MembershipUser)
            Me.Invoke("UpdateUser", New Object() {providerName, applicationName, user})
        End Sub
        
        Public Overloads Sub UpdateUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal user As MembershipUser)
            Me.UpdateUserAsync(providerName, applicationName, user, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the whole MembershipUser object. Completion is reported without a result.
        ''' </summary>
        Public Overloads Sub UpdateUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal user As MembershipUser, ByVal userState As Object)
            If (Me.UpdateUserOperationCompleted Is Nothing) Then
                Me.UpdateUserOperationCompleted = AddressOf Me.OnUpdateUserOperationCompleted
            End If
            Me.InvokeAsync("UpdateUser", New Object() {providerName, applicationName, user}, Me.UpdateUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses the plain AsyncCompletedEventArgs because there is no server value to pass
                ' on. Subscribers see only Error, Cancelled and UserState.
                RaiseEvent UpdateUserCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the user name and password. Element 0 of the reply is the Boolean result of the
        ''' check.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ValidateUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateUser(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String) As Boolean
            Dim results() As Object = Me.Invoke("ValidateUser", New Object() {providerName, applicationName, username, password})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ValidateUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String)
            Me.ValidateUserAsync(providerName, applicationName, username, password, Nothing)
        End Sub
        
        ''' <summary>
        ''' The Boolean result arrives in ValidateUserCompleted's Results, so callers must check
        ''' Error and Cancelled before reading it.
        ''' </summary>
        Public Overloads Sub ValidateUserAsync(ByVal providerName As String, ByVal applicationName As String, ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.ValidateUserOperationCompleted Is Nothing) Then
                Me.ValidateUserOperationCompleted = AddressOf Me.OnValidateUserOperationCompleted
            End If
            Me.InvokeAsync("ValidateUser", New Object() {providerName, applicationName, username, password}, Me.ValidateUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidateUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidateUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidateUserCompleted(Me, New ValidateUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call only. Element 0 of the reply is cast to a ProviderSetting array built by
        ''' the XmlSerializer from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProviderSettings", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProviderSettings(ByVal providerName As String, ByVal applicationName As String) As ProviderSetting()
            Dim results() As Object = Me.Invoke("GetProviderSettings", New Object() {providerName, applicationName})
            Return CType(results(0),ProviderSetting())
        End Function
        
        ''' <summary>
        ''' Returns element 0 as a String array, requested separately from the setting values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProviderSettingNames", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProviderSettingNames(ByVal providerName As String, ByVal applicationName As String) As String()
            Dim results() As Object = Me.Invoke("GetProviderSettingNames", New Object() {providerName, applicationName})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetProviderSettingNamesAsync(ByVal providerName As String, ByVal applicationName As String)
            Me.GetProviderSettingNamesAsync(providerName, applicationName, Nothing)
        End Sub
        
        ''' <summary>
        ''' The names array reaches subscribers through GetProviderSettingNamesCompleted's Results.
        ''' </summary>
        Public Overloads Sub GetProviderSettingNamesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal userState As Object)
            If (Me.GetProviderSettingNamesOperationCompleted Is Nothing) Then
                Me.GetProviderSettingNamesOperationCompleted = AddressOf Me.OnGetProviderSettingNamesOperationCompleted
            End If
            Me.InvokeAsync("GetProviderSettingNames", New Object() {providerName, applicationName}, Me.GetProviderSettingNamesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProviderSettingNamesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProviderSettingNamesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProviderSettingNamesCompleted(Me, New GetProviderSettingNamesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors GetProviderSettingNames but requests the values operation. It is a separate
        ''' round trip with its own String array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProviderSettingValues", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProviderSettingValues(ByVal providerName As String, ByVal applicationName As String) As String()
            Dim results() As Object = Me.Invoke("GetProviderSettingValues", New Object() {providerName, applicationName})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetProviderSettingValuesAsync(ByVal providerName As String, ByVal applicationName As String)
            Me.GetProviderSettingValuesAsync(providerName, applicationName, Nothing)
        End Sub
        
        ''' <summary>
        ''' The values array is delivered through GetProviderSettingValuesCompleted once the call
        ''' ends.
        ''' </summary>
        Public Overloads Sub GetProviderSettingValuesAsync(ByVal providerName As String, ByVal applicationName As String, ByVal userState As Object)
            If (Me.GetProviderSettingValuesOperationCompleted Is Nothing) Then
                Me.GetProviderSettingValuesOperationCompleted = AddressOf Me.OnGetProviderSettingValuesOperationCompleted
            End If
            Me.InvokeAsync("GetProviderSettingValues", New Object() {providerName, applicationName}, Me.GetProviderSettingValuesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProviderSettingValuesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProviderSettingValuesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProviderSettingValuesCompleted(Me, New GetProviderSettingValuesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Exposes the base cancellation. It can cancel only a pending call that was started with
        ''' the same userState object. A cancelled call still reaches its completion handler, which
        ''' then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL counts as not local and never reaches the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes the System.Uri constructor throw
            ' UriFormatException. The exception propagates to the constructor or to the Url setter
            ' before the base Url changes.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Without an explicit port, Uri.Port gives the scheme's default, such as 80 for http
            ' or 443 for https, so such endpoints are never treated as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
