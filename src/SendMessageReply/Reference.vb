' Defines SOAP client proxies for three remote operations, plus the event-argument classes that
' carry their asynchronous outcomes. A call can block through Invoke, which returns the first
' response value as a string. It can also run in the background through InvokeAsync; a cached
' private callback then wraps the outcome in a matching CompletedEventArgs and raises the proxy's
' public event. Each proxy keeps a flag recording whether a caller chose UseDefaultCredentials.
' The Url setter uses that flag to switch off credentials that were enabled automatically for a
' local endpoint once the Url moves elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SendMessageReply
    
    ''' <summary>
    ''' Completion arguments whose Result exposes the first response value as a string, while the
    ''' base class keeps the error, the cancellation flag and the caller's state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class addReplyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw response values in the order the server returned them; only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly builds these, passing the completion data
        ''' straight through without copying or checking it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed (a TargetInvocationException wrapping Error) or was
                ' cancelled (InvalidOperationException), so the index below is reached only after
                ' a successful call.
                Me.RaiseExceptionIfNecessary
                ' Option Strict is Off, so this conversion follows Visual Basic runtime rules; a
                ' Nothing element simply yields Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

Namespace SendOperatorMail
    
    ''' <summary>
    ''' Proxy for the sendnow operation under urn:sendmessage. One instance holds the endpoint, the
    ''' credential choice and the cached completion callback, so it can be reused across calls.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="sendmessageBinding", [Namespace]:="urn:sendmessage")>  _
    Public Class sendmessage
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first asynchronous call and reused, so every InvokeAsync gets the same
        ''' delegate rather than a new one per call.
        ''' </summary>
        Private sendnowOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were turned on automatically for a local endpoint.
        ''' True once a caller assigns UseDefaultCredentials, or when the constructor's endpoint was
        ''' not local, and the Url setter then leaves credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter; since the flag is still False here, that
            ' setter would clear credentials only if the previous base Url were a local high-port
            ' host.
            Me.Url = "http://www.chat-console.example/console/server/sendmessage.php"
            ' A localhost endpoint on port 1024 or higher gets the process's default credentials.
            ' The flag is reset to False afterwards because the UseDefaultCredentials setter just
            ' set it to True, and this choice counts as automatic.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other endpoint counts as explicitly configured, so later Url changes never
                ' alter credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that leaving a local endpoint undoes automatic credentials.
        ''' Example: built with localhost on port 8080, the flag is False. Setting a remote host
        ''' turns UseDefaultCredentials off, while moving to localhost on port 9000 keeps it on.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three must hold: the old Url is local, no caller chose credentials, and the
                ' new Url is not local. MyBase is written directly so the flag stays False.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the test, because the test needs the old base Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any caller assignment, even of the current value, sets the flag, so the Url setter stops
        ''' overriding the choice.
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
        ''' Raised once for each finished sendnowAsync call that reaches the completion callback;
        ''' handlers read Result, Error or Cancelled from the event arguments.
        ''' </summary>
        Public Event sendnowCompleted As sendnowCompletedEventHandler
        
        ''' <summary>
        ''' RPC-style SOAP call. The action and the request and response namespaces go into the
        ''' message as written here, and the return value is read from the part named return.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:sendmessage#sendnow", RequestNamespace:="urn:sendmessage", ResponseNamespace:="urn:sendmessage")>  _
        Public Function sendnow(ByVal mid As String, ByVal op_name As String, ByVal to_op_name As String, ByVal subject As String, ByVal message As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Blocks until the server replies. The array order sets the parameter order in the
            ' SOAP body, and a SOAP fault or transport error surfaces as an exception from Invoke.
            Dim results() As Object = Me.Invoke("sendnow", New Object() {mid, op_name, to_op_name, subject, message})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub sendnowAsync(ByVal mid As String, ByVal op_name As String, ByVal to_op_name As String, ByVal subject As String, ByVal message As String)
            ' Convenience overload with Nothing as user state, so handlers cannot tell overlapping
            ' calls apart by UserState.
            Me.sendnowAsync(mid, op_name, to_op_name, subject, message, Nothing)
        End Sub
        
        Public Overloads Sub sendnowAsync(ByVal mid As String, ByVal op_name As String, ByVal to_op_name As String, ByVal subject As String, ByVal message As String, ByVal userState As Object)
            If (Me.sendnowOperationCompleted Is Nothing) Then
                Me.sendnowOperationCompleted = AddressOf Me.OnsendnowOperationCompleted
            End If
            ' Returns at once; the outcome arrives later through OnsendnowOperationCompleted. The
            ' same userState is what CancelAsync uses to pick the call to cancel.
            Me.InvokeAsync("sendnow", New Object() {mid, op_name, to_op_name, subject, message}, Me.sendnowOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Run by the base class when the call ends; arg is an InvokeCompletedEventArgs holding
        ''' results, error, cancellation and user state.
        ''' </summary>
        Private Sub OnsendnowOperationCompleted(ByVal arg As Object)
            ' sendnowCompletedEvent is the hidden backing field Visual Basic creates for the
            ' event. With no handler attached, the outcome, including any error, is not reported
            ' anywhere.
            If (Not (Me.sendnowCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendnowCompleted(Me, New sendnowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call started with the same userState; its completion
        ''' then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw, so a bad value
            ' fails inside the Url setter before it is stored.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Completion arguments for sendnow; Result throws for a failed or cancelled call, otherwise it
    ''' returns the first response value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class sendnowCompletedEventArgs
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
End Namespace

Namespace StartTransOperators
    
    ''' <summary>
    ''' Proxy for startTransOperators under urn:startTransOP. Its constructor, Url,
    ''' UseDefaultCredentials, CancelAsync and local-host check work as in sendmessage; only the
    ''' endpoint and the operation differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="startTransOPBinding", [Namespace]:="urn:startTransOP")>  _
    Public Class startTransOP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private startTransOperatorsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Same constructor logic as sendmessage; only a localhost endpoint on port 1024 or
            ' above would enable default credentials.
            Me.Url = "http://www.chat-console.example/console/server/startTransOperators.php"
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
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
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
        ''' Raised when a startTransOperatorsAsync call finishes and a handler is attached.
        ''' </summary>
        Public Event startTransOperatorsCompleted As startTransOperatorsCompletedEventHandler
        
        ''' <summary>
        ''' The six strings are sent positionally in the order listed; reordering the arguments
        ''' changes which value the server gets for each part.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:startTransOP#startTransOperators", RequestNamespace:="urn:startTransOP", ResponseNamespace:="urn:startTransOP")>  _
        Public Function startTransOperators(ByVal mid As String, ByVal op_name As String, ByVal to_op_name As String, ByVal dep As String, ByVal sid As String, ByVal newsiteurl As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("startTransOperators", New Object() {mid, op_name, to_op_name, dep, sid, newsiteurl})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub startTransOperatorsAsync(ByVal mid As String, ByVal op_name As String, ByVal to_op_name As String, ByVal dep As String, ByVal sid As String, ByVal newsiteurl As String)
            Me.startTransOperatorsAsync(mid, op_name, to_op_name, dep, sid, newsiteurl, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares one lazily created callback across calls; the user state passed here is the key
        ''' CancelAsync matches.
        ''' </summary>
        Public Overloads Sub startTransOperatorsAsync(ByVal mid As String, ByVal op_name As String, ByVal to_op_name As String, ByVal dep As String, ByVal sid As String, ByVal newsiteurl As String, ByVal userState As Object)
            If (Me.startTransOperatorsOperationCompleted Is Nothing) Then
                Me.startTransOperatorsOperationCompleted = AddressOf Me.OnstartTransOperatorsOperationCompleted
            End If
            Me.InvokeAsync("startTransOperators", New Object() {mid, op_name, to_op_name, dep, sid, newsiteurl}, Me.startTransOperatorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnstartTransOperatorsOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field first, so without subscribers no event arguments
            ' are built.
            If (Not (Me.startTransOperatorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent startTransOperatorsCompleted(Me, New startTransOperatorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Same shape as the other completion classes: Result throws for a failed or cancelled call and
    ''' otherwise converts the first response value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class startTransOperatorsCompletedEventArgs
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
End Namespace

Namespace UpdateProfileImage
    
    ''' <summary>
    ''' Proxy for updateImage. Its endpoint, credential flag, asynchronous callback and cancellation
    ''' behave as in the other two proxies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="updateOPBinding", [Namespace]:="urn:updateOP")>  _
    Public Class updateOP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private updateImageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = "http://www.chat-console.example/console/server/update-profile-image.php"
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
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event updateImageCompleted As updateImageCompletedEventHandler
        
        ''' <summary>
        ''' The action and namespaces here use urn:update, not the binding's urn:updateOP; the SOAP
        ''' body is built from these attribute values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:update#updateImage", RequestNamespace:="urn:update", ResponseNamespace:="urn:update")>  _
        Public Function updateImage(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Sends str1, str2 and str3 positionally and blocks for the reply, of which only the
            ' first value is returned.
            Dim results() As Object = Me.Invoke("updateImage", New Object() {str1, str2, str3})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub updateImageAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String)
            Me.updateImageAsync(str1, str2, str3, Nothing)
        End Sub
        
        Public Overloads Sub updateImageAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal userState As Object)
            If (Me.updateImageOperationCompleted Is Nothing) Then
                Me.updateImageOperationCompleted = AddressOf Me.OnupdateImageOperationCompleted
            End If
            ' Non-blocking; the outcome comes back through OnupdateImageOperationCompleted, and
            ' nothing is returned here.
            Me.InvokeAsync("updateImage", New Object() {str1, str2, str3}, Me.updateImageOperationCompleted, userState)
        End Sub
        
        Private Sub OnupdateImageOperationCompleted(ByVal arg As Object)
            ' Without an attached handler, the finished call, including any error, produces no
            ' notification.
            If (Not (Me.updateImageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateImageCompleted(Me, New updateImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' A localhost host on port 1024 or higher counts as local here, the same rule the
            ' other two proxies apply.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Completion arguments for updateImage; reading Result rethrows a failure or cancellation
    ''' before touching the results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class updateImageCompletedEventArgs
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
End Namespace
