' A SOAP client proxy for a remote web service with four operations, each returning a Boolean.
' Three of them send a user name, password and pname, Zenvetix_setauth also sends an auth number
' and gname, and Log sends only a user name and password. Each operation has a blocking form built
' on Invoke and two asynchronous overloads built on InvokeAsync. The asynchronous forms finish
' through a cached callback that raises a typed event carrying a CompletedEventArgs subclass. The
' constructor takes the endpoint from application settings, and the Url and UseDefaultCredentials
' properties share a flag that decides whether default credentials are dropped when the URL moves
' off a localhost test endpoint.
Option Strict On
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace syvirpcd
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding and the namespace that request messages carry,
    ''' while the base class handles HTTP transport and XML serialization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SyvirpcdSoap", [Namespace]:="https://www.pcd-service.example/")>  _
    Public Class Syvirpcd
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one callback per operation, created on its first asynchronous call and reused
        ''' afterwards. SendOrPostCallback is the delegate type that the base class posts to the
        ''' caller's synchronization context when a call finishes.
        ''' </summary>
        Private Zenvetix_getcmauthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Zenvetix_setcnameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Zenvetix_setauthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is true once a caller has chosen credentials, or from the start when the
        ''' initial URL is not local. While it is false, the Url setter may turn default credentials
        ''' off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from project settings rather than from a constant in this class.
            Me.Url = Global.GalmeVel.My.MySettings.Default.GalmeVel_syvirpcd_Syvirpcd
            ' Me.UseDefaultCredentials goes through the shadowing setter, which sets the flag to
            ' true, so the next line must come after it to put the flag back to false. Swapping
            ' the two lines would leave the flag true and stop the Url setter from ever clearing
            ' credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when all three conditions hold: the current
                ' URL is local, no explicit choice was made, and the new URL is not local. Moving
                ' from localhost on port 8080 to a remote host clears them, but a caller who set
                ' UseDefaultCredentials keeps that choice.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is used here so that this automatic reset is not recorded as an
                    ' explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads MyBase.Url, so it must run before this assignment replaces
                ' the old value.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, counts as explicit and turns off the
                ' automatic reset in the Url setter.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event Zenvetix_getcmauthCompleted As Zenvetix_getcmauthCompletedEventHandler
        
        '''<remarks/>
        Public Event Zenvetix_setcnameCompleted As Zenvetix_setcnameCompletedEventHandler
        
        '''<remarks/>
        Public Event Zenvetix_setauthCompleted As Zenvetix_setauthCompletedEventHandler
        
        '''<remarks/>
        Public Event LogCompleted As LogCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.pcd-service.example/Zenvetix_getcmauth", RequestNamespace:="https://www.pcd-service.example/", ResponseNamespace:="https://www.pcd-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Zenvetix_getcmauth(ByVal uname As String, ByVal psw As String, ByVal pname As String) As Boolean
            ' Invoke blocks until the response arrives. The name passed to it must match this
            ' method's own name, because the base class looks up the SOAP attributes by that name.
            ' Only the first result is used, and Option Strict requires the explicit CType from
            ' Object to Boolean.
            Dim results() As Object = Me.Invoke("Zenvetix_getcmauth", New Object() {uname, psw, pname})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Zenvetix_getcmauthAsync(ByVal uname As String, ByVal psw As String, ByVal pname As String)
            ' The short overload passes Nothing as userState. Use the longer overload with
            ' distinct states to tell concurrent calls apart in the completion event, or to cancel
            ' a specific call.
            Me.Zenvetix_getcmauthAsync(uname, psw, pname, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Zenvetix_getcmauthAsync(ByVal uname As String, ByVal psw As String, ByVal pname As String, ByVal userState As Object)
            If (Me.Zenvetix_getcmauthOperationCompleted Is Nothing) Then
                ' The callback is created lazily, once; later calls reuse the same delegate.
                Me.Zenvetix_getcmauthOperationCompleted = AddressOf Me.OnZenvetix_getcmauthOperationCompleted
            End If
            ' This returns at once. Values are matched to the service's parameters by position, so
            ' the array must follow this method's parameter order.
            Me.InvokeAsync("Zenvetix_getcmauth", New Object() {uname, psw, pname}, Me.Zenvetix_getcmauthOperationCompleted, userState)
        End Sub
        
        Private Sub OnZenvetix_getcmauthOperationCompleted(ByVal arg As Object)
            ' The hidden field that VB generates behind the event is tested, so no args object is
            ' built when nobody has subscribed; a result that arrives then is discarded.
            If (Not (Me.Zenvetix_getcmauthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' arg is the InvokeCompletedEventArgs supplied by the base class; its parts are
                ' rewrapped into the typed args so that handlers read Result as a Boolean.
                RaiseEvent Zenvetix_getcmauthCompleted(Me, New Zenvetix_getcmauthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.pcd-service.example/Zenvetix_setcname", RequestNamespace:="https://www.pcd-service.example/", ResponseNamespace:="https://www.pcd-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Zenvetix_setcname(ByVal uname As String, ByVal psw As String, ByVal pname As String) As Boolean
            ' Same request shape as Zenvetix_getcmauth: three strings go in, and a Boolean is read
            ' from the first result.
            Dim results() As Object = Me.Invoke("Zenvetix_setcname", New Object() {uname, psw, pname})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Zenvetix_setcnameAsync(ByVal uname As String, ByVal psw As String, ByVal pname As String)
            Me.Zenvetix_setcnameAsync(uname, psw, pname, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Zenvetix_setcnameAsync(ByVal uname As String, ByVal psw As String, ByVal pname As String, ByVal userState As Object)
            If (Me.Zenvetix_setcnameOperationCompleted Is Nothing) Then
                Me.Zenvetix_setcnameOperationCompleted = AddressOf Me.OnZenvetix_setcnameOperationCompleted
            End If
            Me.InvokeAsync("Zenvetix_setcname", New Object() {uname, psw, pname}, Me.Zenvetix_setcnameOperationCompleted, userState)
        End Sub
        
        Private Sub OnZenvetix_setcnameOperationCompleted(ByVal arg As Object)
            If (Not (Me.Zenvetix_setcnameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Zenvetix_setcnameCompleted(Me, New Zenvetix_setcnameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.pcd-service.example/Zenvetix_setauth", RequestNamespace:="https://www.pcd-service.example/", ResponseNamespace:="https://www.pcd-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Zenvetix_setauth(ByVal uname As String, ByVal psw As String, ByVal pname As String, ByVal auth As Integer, ByVal gname As String) As Boolean
            ' auth goes as an Integer between pname and gname, and the values are matched by
            ' position, so reordering this array would send them into the wrong fields.
            Dim results() As Object = Me.Invoke("Zenvetix_setauth", New Object() {uname, psw, pname, auth, gname})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Zenvetix_setauthAsync(ByVal uname As String, ByVal psw As String, ByVal pname As String, ByVal auth As Integer, ByVal gname As String)
            Me.Zenvetix_setauthAsync(uname, psw, pname, auth, gname, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Zenvetix_setauthAsync(ByVal uname As String, ByVal psw As String, ByVal pname As String, ByVal auth As Integer, ByVal gname As String, ByVal userState As Object)
            If (Me.Zenvetix_setauthOperationCompleted Is Nothing) Then
                ' The callback is created lazily, as for the other operations, so repeated calls
                ' share one delegate.
                Me.Zenvetix_setauthOperationCompleted = AddressOf Me.OnZenvetix_setauthOperationCompleted
            End If
            Me.InvokeAsync("Zenvetix_setauth", New Object() {uname, psw, pname, auth, gname}, Me.Zenvetix_setauthOperationCompleted, userState)
        End Sub
        
        Private Sub OnZenvetix_setauthOperationCompleted(ByVal arg As Object)
            If (Not (Me.Zenvetix_setauthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Zenvetix_setauthCompleted(Me, New Zenvetix_setauthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.pcd-service.example/Log", RequestNamespace:="https://www.pcd-service.example/", ResponseNamespace:="https://www.pcd-service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Log(ByVal uname As String, ByVal psw As String) As Boolean
            ' Log sends only two values, and its result is read the same way as the others.
            Dim results() As Object = Me.Invoke("Log", New Object() {uname, psw})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LogAsync(ByVal uname As String, ByVal psw As String)
            Me.LogAsync(uname, psw, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LogAsync(ByVal uname As String, ByVal psw As String, ByVal userState As Object)
            If (Me.LogOperationCompleted Is Nothing) Then
                Me.LogOperationCompleted = AddressOf Me.OnLogOperationCompleted
            End If
            Me.InvokeAsync("Log", New Object() {uname, psw}, Me.LogOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogOperationCompleted(ByVal arg As Object)
            ' Like the other completion handlers, this does nothing when LogCompleted has no
            ' subscribers.
            If (Not (Me.LogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LogCompleted(Me, New LogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This only forwards to the base class. A pending call started with this userState is
            ' cancelled, and its event reports Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty URL counts as not local, so the constructor and the Url setter treat
            ' a missing endpoint as remote.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL throws UriFormatException here, and the exception
            ' surfaces from the constructor or from the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Zenvetix_getcmauthCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw result array from InvokeAsync; only its first element is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so code outside this assembly cannot create these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' RaiseExceptionIfNecessary throws when the call failed or was cancelled, so
                ' handlers should check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' On success, results(0) holds the Boolean that the service returned.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Zenvetix_setcnameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the getcmauth args class, filled from the Zenvetix_setcname completion.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Zenvetix_setauthCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' For Zenvetix_setauth the auth and gname inputs do not appear here; only the Boolean
        ''' outcome does.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled by OnLogOperationCompleted when a Log call finishes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Reading Result after a failed Log call throws rather than returning False, so a
                ' False here means the service itself answered False.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Zenvetix_getcmauthCompletedEventHandler(ByVal sender As Object, ByVal e As Zenvetix_getcmauthCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Zenvetix_setcnameCompletedEventHandler(ByVal sender As Object, ByVal e As Zenvetix_setcnameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub Zenvetix_setauthCompletedEventHandler(ByVal sender As Object, ByVal e As Zenvetix_setauthCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub LogCompletedEventHandler(ByVal sender As Object, ByVal e As LogCompletedEventArgs)
End Namespace
