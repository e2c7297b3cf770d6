' Client proxy that calls a SOAP web service for version lookup and user account operations,
' either as a blocking function or as an event-based asynchronous pair. A blocking call passes the
' operation name and an argument array to the base Invoke, then casts element 0 of the reply array
' to the declared type. An asynchronous call creates one callback per operation on first use and
' hands it to InvokeAsync. That callback wraps the completion data in a typed event-args class
' whose Result rethrows any failure. The Url and UseDefaultCredentials properties share a flag
' that controls credential handling when the address changes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace UpdateService1
    
    ''' <summary>
    ''' Each public operation maps to the SOAP action named in its attribute, and the same instance
    ''' can run blocking and asynchronous calls. Url and UseDefaultCredentials are shadowed here so
    ''' that the credential rule below applies when the address changes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://syravio.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks are held one per operation and stay Nothing until that operation's
        ''' first asynchronous call. The same delegate is then reused for every later call of that
        ''' kind on this instance.
        ''' </summary>
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserRegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserExistsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserFindPwdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserModiPwdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserImprovePlanOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has chosen the credential setting, or when the first address is not
        ''' local. While it stays False, the Url setter may switch default credentials off by
        ''' itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The address comes from application settings, so changing the setting changes where every
        ''' new proxy connects without touching this code.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This goes through the shadowed Url setter, so the credential rule there already
            ' applies to this first assignment.
            Me.Url = Global.ProductTesting.My.MySettings.Default.Main_UpdateService1_Service
            ' A localhost address on port 1024 or higher turns default credentials on without
            ' counting as an explicit choice.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This uses the shadowed property, whose setter marks the flag True, so the next
                ' line must follow it to clear the flag again.
                Me.UseDefaultCredentials = true
                ' With the flag False, a later move to a non-local address can undo the automatic
                ' credentials set on the line above.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local first address the flag is True from the start, so later Url
                ' changes never alter the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Reading returns the base value unchanged, and all extra logic runs on assignment.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, credentials were
                ' never set by a caller, and the new address is not local. For example, moving
                ' from localhost on port 8080 to a remote host clears default credentials, while
                ' moving from one local port to another leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the explicit flag stays False,
                    ' unlike assigning through the shadowed property.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored whether or not credentials changed, and it affects
                ' only calls started after this point.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the value already held, counts as an explicit choice and stops
        ''' the Url setter from changing credentials afterwards.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each completion event is raised from its callback once the matching asynchronous call
        ''' finishes, fails or is cancelled. Handlers read the outcome from the typed Result
        ''' property.
        ''' </summary>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        Public Event UserLoginCompleted As UserLoginCompletedEventHandler
        
        Public Event UserRegisterCompleted As UserRegisterCompletedEventHandler
        
        Public Event UserExistsCompleted As UserExistsCompletedEventHandler
        
        Public Event UserFindPwdCompleted As UserFindPwdCompletedEventHandler
        
        Public Event UserModiPwdCompleted As UserModiPwdCompletedEventHandler
        
        Public Event UserImprovePlanCompleted As UserImprovePlanCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://syravio.org/GetVersion", RequestNamespace:="http://syravio.org/", ResponseNamespace:="http://syravio.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersion() As String
            ' The argument array is empty, New Object(-1) {} being a zero-length array, because
            ' this operation takes no parameters.
            Dim results() As Object = Me.Invoke("GetVersion", New Object(-1) {})
            ' Element 0 of the reply array holds the operation's return value, and the cast to
            ' String turns it into the declared type.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as the state means this call cannot be singled out later by CancelAsync.
        ''' </summary>
        Public Overloads Sub GetVersionAsync()
            Me.GetVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetVersionAsync(ByVal userState As Object)
            ' The delegate is created only on the first asynchronous call of this kind, which
            ' avoids a new allocation on each call.
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' InvokeAsync returns at once and later calls the stored callback with the completion
            ' data. userState travels along so handlers and CancelAsync can identify this call.
            Me.InvokeAsync("GetVersion", New Object(-1) {}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this with an InvokeCompletedEventArgs boxed as Object, which holds
        ''' the reply array or the error.
        ''' </summary>
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            ' GetVersionCompletedEvent is the backing field Visual Basic creates for the event,
            ' and it is Nothing while no handler is attached. In that case the outcome, including
            ' any error, is silently dropped.
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                ' The cast succeeds because the base class always passes this type to the callback
                ' it was given.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged, so a failure only
                ' surfaces when a handler reads Result.
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://syravio.org/UserLogin", RequestNamespace:="http://syravio.org/", ResponseNamespace:="http://syravio.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserLogin(ByVal UserName As String, ByVal UserPwd As String) As Boolean
            ' Username and password are sent in this order, matching the service's parameter
            ' order. Swapping them would still send a valid request with the wrong meaning.
            Dim results() As Object = Me.Invoke("UserLogin", New Object() {UserName, UserPwd})
            ' The Boolean comes straight from the service reply, and this proxy adds no check of
            ' its own.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UserLoginAsync(ByVal UserName As String, ByVal UserPwd As String)
            Me.UserLoginAsync(UserName, UserPwd, Nothing)
        End Sub
        
        ''' <summary>
        ''' This follows the same lazy-callback pattern as GetVersionAsync, with the two credentials
        ''' placed in the argument array.
        ''' </summary>
        Public Overloads Sub UserLoginAsync(ByVal UserName As String, ByVal UserPwd As String, ByVal userState As Object)
            If (Me.UserLoginOperationCompleted Is Nothing) Then
                Me.UserLoginOperationCompleted = AddressOf Me.OnUserLoginOperationCompleted
            End If
            Me.InvokeAsync("UserLogin", New Object() {UserName, UserPwd}, Me.UserLoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The handler receives the login outcome only through UserLoginCompletedEventArgs.Result,
        ''' which throws if the call failed.
        ''' </summary>
        Private Sub OnUserLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserLoginCompleted(Me, New UserLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://syravio.org/UserRegister", RequestNamespace:="http://syravio.org/", ResponseNamespace:="http://syravio.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserRegister(ByVal UserName As String, ByVal UserPwd As String, ByVal RealName As String, ByVal Tel As String, ByVal DepInfo As String) As Boolean
            ' The five arguments are sent by position, so their order here must match the service
            ' contract exactly.
            Dim results() As Object = Me.Invoke("UserRegister", New Object() {UserName, UserPwd, RealName, Tel, DepInfo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UserRegisterAsync(ByVal UserName As String, ByVal UserPwd As String, ByVal RealName As String, ByVal Tel As String, ByVal DepInfo As String)
            Me.UserRegisterAsync(UserName, UserPwd, RealName, Tel, DepInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' State passed here is returned on the completion event's UserState, so concurrent
        ''' registrations can be told apart.
        ''' </summary>
        Public Overloads Sub UserRegisterAsync(ByVal UserName As String, ByVal UserPwd As String, ByVal RealName As String, ByVal Tel As String, ByVal DepInfo As String, ByVal userState As Object)
            If (Me.UserRegisterOperationCompleted Is Nothing) Then
                Me.UserRegisterOperationCompleted = AddressOf Me.OnUserRegisterOperationCompleted
            End If
            Me.InvokeAsync("UserRegister", New Object() {UserName, UserPwd, RealName, Tel, DepInfo}, Me.UserRegisterOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserRegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserRegisterCompleted(Me, New UserRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://syravio.org/UserExists", RequestNamespace:="http://syravio.org/", ResponseNamespace:="http://syravio.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserExists(ByVal UserName As String) As Boolean
            ' The username is the only argument, and the reply's element 0 is read as a Boolean.
            Dim results() As Object = Me.Invoke("UserExists", New Object() {UserName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UserExistsAsync(ByVal UserName As String)
            Me.UserExistsAsync(UserName, Nothing)
        End Sub
        
        Public Overloads Sub UserExistsAsync(ByVal UserName As String, ByVal userState As Object)
            If (Me.UserExistsOperationCompleted Is Nothing) Then
                Me.UserExistsOperationCompleted = AddressOf Me.OnUserExistsOperationCompleted
            End If
            ' This reuses the cached callback, so many existence checks can be pending at once,
            ' each identified by its userState.
            Me.InvokeAsync("UserExists", New Object() {UserName}, Me.UserExistsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserExistsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserExistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserExistsCompleted(Me, New UserExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://syravio.org/UserFindPwd", RequestNamespace:="http://syravio.org/", ResponseNamespace:="http://syravio.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserFindPwd(ByVal UserName As String) As String
            ' The reply's element 0 is cast to String, so a missing value arrives as Nothing
            ' rather than raising an error here.
            Dim results() As Object = Me.Invoke("UserFindPwd", New Object() {UserName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UserFindPwdAsync(ByVal UserName As String)
            Me.UserFindPwdAsync(UserName, Nothing)
        End Sub
        
        Public Overloads Sub UserFindPwdAsync(ByVal UserName As String, ByVal userState As Object)
            If (Me.UserFindPwdOperationCompleted Is Nothing) Then
                Me.UserFindPwdOperationCompleted = AddressOf Me.OnUserFindPwdOperationCompleted
            End If
            ' Completion is reported through UserFindPwdCompleted, whose Result is a String rather
            ' than a Boolean.
            Me.InvokeAsync("UserFindPwd", New Object() {UserName}, Me.UserFindPwdOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserFindPwdOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserFindPwdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserFindPwdCompleted(Me, New UserFindPwdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://syravio.org/UserModiPwd", RequestNamespace:="http://syravio.org/", ResponseNamespace:="http://syravio.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserModiPwd(ByVal UserName As String, ByVal NewPwd As String) As Boolean
            ' The username and the new password are sent in this order, and the Boolean reply
            ' comes straight from the service.
            Dim results() As Object = Me.Invoke("UserModiPwd", New Object() {UserName, NewPwd})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UserModiPwdAsync(ByVal UserName As String, ByVal NewPwd As String)
            Me.UserModiPwdAsync(UserName, NewPwd, Nothing)
        End Sub
        
        Public Overloads Sub UserModiPwdAsync(ByVal UserName As String, ByVal NewPwd As String, ByVal userState As Object)
            If (Me.UserModiPwdOperationCompleted Is Nothing) Then
                Me.UserModiPwdOperationCompleted = AddressOf Me.OnUserModiPwdOperationCompleted
            End If
            ' This follows the same asynchronous pattern as the other operations, with the
            ' two-element argument array.
            Me.InvokeAsync("UserModiPwd", New Object() {UserName, NewPwd}, Me.UserModiPwdOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserModiPwdOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserModiPwdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserModiPwdCompleted(Me, New UserModiPwdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://syravio.org/UserImprovePlan", RequestNamespace:="http://syravio.org/", ResponseNamespace:="http://syravio.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserImprovePlan(ByVal UserName As String, ByVal plan As String, ByVal Tel As String, ByVal Email As String, ByVal Contact As String) As Boolean
            ' The five values are sent by position, so their order here must match the service
            ' contract.
            Dim results() As Object = Me.Invoke("UserImprovePlan", New Object() {UserName, plan, Tel, Email, Contact})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UserImprovePlanAsync(ByVal UserName As String, ByVal plan As String, ByVal Tel As String, ByVal Email As String, ByVal Contact As String)
            Me.UserImprovePlanAsync(UserName, plan, Tel, Email, Contact, Nothing)
        End Sub
        
        Public Overloads Sub UserImprovePlanAsync(ByVal UserName As String, ByVal plan As String, ByVal Tel As String, ByVal Email As String, ByVal Contact As String, ByVal userState As Object)
            If (Me.UserImprovePlanOperationCompleted Is Nothing) Then
                Me.UserImprovePlanOperationCompleted = AddressOf Me.OnUserImprovePlanOperationCompleted
            End If
            ' The completion callback is created on first use and then reused for later calls of
            ' this operation.
            Me.InvokeAsync("UserImprovePlan", New Object() {UserName, plan, Tel, Email, Contact}, Me.UserImprovePlanOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserImprovePlanOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserImprovePlanCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserImprovePlanCompleted(Me, New UserImprovePlanCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This forwards to the base class, which cancels the pending call started with the same
        ''' userState. Its completion event then reports Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty address returns False before any parsing is tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw, and that exception
            ' reaches whoever set Url.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port reflects an explicit port or the scheme's default, so a plain http localhost
            ' address counts as port 80 and returns False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Handlers of this type receive the proxy as sender and the typed completion data for
    ''' GetVersion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub GetVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetVersionCompletedEventArgs)
    
    ''' <summary>
    ''' This class carries the reply array together with the error, cancellation and state kept by
    ''' the base class, and exposes the reply through a typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The reply array from the service, where element 0 holds the operation's return value. It
        ''' is not read directly by handlers.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend restricts creation to this assembly, in practice to the proxy's completion
        ''' callback.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' If the call failed, this throws a TargetInvocationException wrapping Error. If
                ' it was cancelled, it throws InvalidOperationException. So a handler should check
                ' Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' The array is read only after the check above, so on success element 0 is
                ' present.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers of this type receive the proxy and the login completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UserLoginCompletedEventHandler(ByVal sender As Object, ByVal e As UserLoginCompletedEventArgs)
    
    ''' <summary>
    ''' Same structure as the GetVersion args class, but Result is a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Reading Result after a failed or cancelled login throws instead of returning
                ' False.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers of this type receive the proxy and the registration completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UserRegisterCompletedEventHandler(ByVal sender As Object, ByVal e As UserRegisterCompletedEventArgs)
    
    ''' <summary>
    ''' This carries the registration outcome, and its Result throws on error or cancellation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserRegisterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Any fault during registration surfaces here, wrapped in
                ' TargetInvocationException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers of this type receive the proxy and the existence-check completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UserExistsCompletedEventHandler(ByVal sender As Object, ByVal e As UserExistsCompletedEventArgs)
    
    ''' <summary>
    ''' Its Boolean Result throws if the call failed, so False never stands in for an error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserExistsCompletedEventArgs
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
    ''' Handlers of this type receive the proxy and the password-retrieval completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UserFindPwdCompletedEventHandler(ByVal sender As Object, ByVal e As UserFindPwdCompletedEventArgs)
    
    ''' <summary>
    ''' This is the only args class with a String Result apart from GetVersion's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserFindPwdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Error and cancellation are checked before the String cast, as in the other args
                ' classes.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers of this type receive the proxy and the password-change completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UserModiPwdCompletedEventHandler(ByVal sender As Object, ByVal e As UserModiPwdCompletedEventArgs)
    
    ''' <summary>
    ''' This carries the password-change outcome as a Boolean Result guarded by the error check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserModiPwdCompletedEventArgs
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
    ''' Handlers of this type receive the proxy and the UserImprovePlan completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UserImprovePlanCompletedEventHandler(ByVal sender As Object, ByVal e As UserImprovePlanCompletedEventArgs)
    
    ''' <summary>
    ''' This carries the UserImprovePlan outcome, and its Result throws on error or cancellation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserImprovePlanCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast to Boolean only after the error and cancellation check above
                ' passes.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
