' Acts as a SOAP client for a web service with five operations that each take and return a string,
' and offers every operation both as a blocking call and as an event-based asynchronous call.
' Blocking methods pass their arguments to the base Invoke and cast the first reply value to
' String. Asynchronous methods pass the same arguments to InvokeAsync with a per-operation
' callback, which is created on first use and kept in a field. When a call finishes, that callback
' wraps the completion data in a typed event-args class and raises the matching Completed event,
' whose Result property rethrows any failure before returning the string. The class also records
' whether UseDefaultCredentials was chosen by the caller, so that moving Url off a localhost
' service can switch automatically enabled credentials back off.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace iScopeWebService

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="iScopeWebServiceSoap", [Namespace]:="http://iScopeWebService.com/")>  _
Partial Public Class iScopeWebService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each of these five callback fields is filled on the first asynchronous call of its operation
    ''' and is reused afterwards, so later calls do not build a new delegate.
    ''' </summary>
    Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
    
    Private RegisterOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SendEmailOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UsageDataOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetCloudConnectionStringOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once the caller, or the constructor for a non-local Url, has settled the credentials
    ''' setting; while it is False, the Url setter may turn default credentials off.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' The address comes from application settings and goes through the shadowing Url property
        ' below, so its setter logic runs before any credentials are set.
        Me.Url = Global.iScopeWebService.My.MySettings.Default.iScope_iScopeWebService_iScopeWebService
        ' For host localhost on port 1024 or higher, default credentials are switched on. The flag
        ' is then reset to False, because the UseDefaultCredentials setter has just made it True;
        ' this marks the choice as automatic rather than made by the caller.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' Any other address marks the setting as explicit, so later Url changes leave
            ' UseDefaultCredentials alone.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base property so that assigning a new address can undo credentials that were
    ''' enabled automatically.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' Default credentials are dropped only when all three conditions hold: the current
            ' address is local, the setting was not chosen explicitly, and the new address is not
            ' local. Example: the current host is localhost on port 8080 with the setting
            ' automatic, and the new host is a remote server on port 80, so credentials turn off.
            ' A new value of localhost on port 5000 leaves them on.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly, so the explicit flag stays False.
                MyBase.UseDefaultCredentials = false
            End If
            ' The check above must read MyBase.Url before this line replaces it.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property so that any assignment by a caller is recorded as explicit.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' From here on, the Url setter no longer changes the credentials setting.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    '''<remarks/>
    Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
    
    '''<remarks/>
    Public Event RegisterCompleted As RegisterCompletedEventHandler
    
    '''<remarks/>
    Public Event SendEmailCompleted As SendEmailCompletedEventHandler
    
    '''<remarks/>
    Public Event UsageDataCompleted As UsageDataCompletedEventHandler
    
    '''<remarks/>
    Public Event GetCloudConnectionStringCompleted As GetCloudConnectionStringCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://iScopeWebService.com/HelloWorld", RequestNamespace:="http://iScopeWebService.com/", ResponseNamespace:="http://iScopeWebService.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function HelloWorld() As String
        ' Invoke sends the named operation with an empty argument array and returns the reply
        ' values, whose first element is the string result. A failed call surfaces here as an
        ' exception.
        Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub HelloWorldAsync()
        Me.HelloWorldAsync(Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
        ' The delegate is built once and then cached in its field.
        If (Me.HelloWorldOperationCompleted Is Nothing) Then
            Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
        End If
        ' userState comes back unchanged in the completion event args, and it is the key that
        ' CancelAsync uses to find this call.
        Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The base class calls this when an InvokeAsync call finishes; arg is the
    ''' InvokeCompletedEventArgs that it produced.
    ''' </summary>
    Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
        ' HelloWorldCompletedEvent is the hidden delegate behind the event; when no handler is
        ' attached, no args object is built.
        If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged, so a failure reaches
            ' the handler through e.Error or when it reads e.Result.
            RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://iScopeWebService.com/Register", RequestNamespace:="http://iScopeWebService.com/", ResponseNamespace:="http://iScopeWebService.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Register(ByVal RegisterString As String) As String
        ' The single string is sent as the operation's one parameter, and the first reply value is
        ' returned.
        Dim results() As Object = Me.Invoke("Register", New Object() {RegisterString})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub RegisterAsync(ByVal RegisterString As String)
        Me.RegisterAsync(RegisterString, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub RegisterAsync(ByVal RegisterString As String, ByVal userState As Object)
        ' Uses the same lazy delegate caching as HelloWorldAsync.
        If (Me.RegisterOperationCompleted Is Nothing) Then
            Me.RegisterOperationCompleted = AddressOf Me.OnRegisterOperationCompleted
        End If
        Me.InvokeAsync("Register", New Object() {RegisterString}, Me.RegisterOperationCompleted, userState)
    End Sub
    
    Private Sub OnRegisterOperationCompleted(ByVal arg As Object)
        ' When no handler is subscribed, the finished call is dropped.
        If (Not (Me.RegisterCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RegisterCompleted(Me, New RegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://iScopeWebService.com/SendEmail", RequestNamespace:="http://iScopeWebService.com/", ResponseNamespace:="http://iScopeWebService.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function SendEmail(ByVal EmailString As String) As String
        ' A failed call throws here, in the same way as HelloWorld.
        Dim results() As Object = Me.Invoke("SendEmail", New Object() {EmailString})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub SendEmailAsync(ByVal EmailString As String)
        Me.SendEmailAsync(EmailString, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub SendEmailAsync(ByVal EmailString As String, ByVal userState As Object)
        If (Me.SendEmailOperationCompleted Is Nothing) Then
            Me.SendEmailOperationCompleted = AddressOf Me.OnSendEmailOperationCompleted
        End If
        ' userState identifies this call for CancelAsync and is returned in
        ' SendEmailCompletedEventArgs.
        Me.InvokeAsync("SendEmail", New Object() {EmailString}, Me.SendEmailOperationCompleted, userState)
    End Sub
    
    Private Sub OnSendEmailOperationCompleted(ByVal arg As Object)
        ' When no handler is subscribed, the finished call is dropped.
        If (Not (Me.SendEmailCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SendEmailCompleted(Me, New SendEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://iScopeWebService.com/UsageData", RequestNamespace:="http://iScopeWebService.com/", ResponseNamespace:="http://iScopeWebService.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UsageData(ByVal UsageString As String) As String
        ' Sends UsageString as the sole parameter and casts the first reply value to String.
        Dim results() As Object = Me.Invoke("UsageData", New Object() {UsageString})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UsageDataAsync(ByVal UsageString As String)
        Me.UsageDataAsync(UsageString, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UsageDataAsync(ByVal UsageString As String, ByVal userState As Object)
        If (Me.UsageDataOperationCompleted Is Nothing) Then
            Me.UsageDataOperationCompleted = AddressOf Me.OnUsageDataOperationCompleted
        End If
        ' userState identifies this call for CancelAsync and is returned in
        ' UsageDataCompletedEventArgs.
        Me.InvokeAsync("UsageData", New Object() {UsageString}, Me.UsageDataOperationCompleted, userState)
    End Sub
    
    Private Sub OnUsageDataOperationCompleted(ByVal arg As Object)
        ' When no handler is subscribed, the finished call is dropped.
        If (Not (Me.UsageDataCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UsageDataCompleted(Me, New UsageDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://iScopeWebService.com/GetCloudConnectionString", RequestNamespace:="http://iScopeWebService.com/", ResponseNamespace:="http://iScopeWebService.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetCloudConnectionString(ByVal RegisterString As String) As String
        ' This operation's parameter is also named RegisterString; in the wrapped literal request,
        ' the parameter name becomes the element name that the service reads.
        Dim results() As Object = Me.Invoke("GetCloudConnectionString", New Object() {RegisterString})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetCloudConnectionStringAsync(ByVal RegisterString As String)
        Me.GetCloudConnectionStringAsync(RegisterString, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetCloudConnectionStringAsync(ByVal RegisterString As String, ByVal userState As Object)
        If (Me.GetCloudConnectionStringOperationCompleted Is Nothing) Then
            Me.GetCloudConnectionStringOperationCompleted = AddressOf Me.OnGetCloudConnectionStringOperationCompleted
        End If
        ' userState identifies this call for CancelAsync and is returned in
        ' GetCloudConnectionStringCompletedEventArgs.
        Me.InvokeAsync("GetCloudConnectionString", New Object() {RegisterString}, Me.GetCloudConnectionStringOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetCloudConnectionStringOperationCompleted(ByVal arg As Object)
        ' When no handler is subscribed, the finished call is dropped.
        If (Not (Me.GetCloudConnectionStringCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetCloudConnectionStringCompleted(Me, New GetCloudConnectionStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Cancels the pending asynchronous call whose userState matches; its Completed event then
        ' reports Cancelled as True.
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides whether an address points at a local server: the host must be localhost in any
    ''' letter case, with a port of 1024 or higher.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing and String.Empty return False without being parsed.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A non-empty string that is not an absolute URI makes the Uri constructor throw
        ' UriFormatException, which reaches the constructor or the Url setter that called this.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class HelloWorldCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the reply values of the finished call; only element 0 is read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly, such as the proxy's completion callback, can build
    ''' these args.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws when the call failed, wrapping Error in a TargetInvocationException, or
            ' InvalidOperationException when it was cancelled; Result therefore yields a value
            ' only after a successful call.
            Me.RaiseExceptionIfNecessary
            ' On success, element 0 is the string reply.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub RegisterCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class RegisterCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the reply values; only element 0 is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Has the same contract as HelloWorldCompletedEventArgs.Result: failure or
            ' cancellation throws instead of returning.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub SendEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendEmailCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class SendEmailCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the reply values; only element 0 is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws for a failed or cancelled call before the results are touched.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub UsageDataCompletedEventHandler(ByVal sender As Object, ByVal e As UsageDataCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class UsageDataCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the reply values; only element 0 is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws for a failed or cancelled call before the results are touched.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
Public Delegate Sub GetCloudConnectionStringCompletedEventHandler(ByVal sender As Object, ByVal e As GetCloudConnectionStringCompletedEventArgs)

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class GetCloudConnectionStringCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the reply values; only element 0 is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As String
        Get
            ' Throws for a failed or cancelled call before the results are touched.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class
End Namespace
