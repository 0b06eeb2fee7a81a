' Wraps one remote SOAP RPC operation, sendChat, which posts five strings to a fixed endpoint and
' returns one string. Callers can block on sendChat, or call sendChatAsync and handle
' sendChatCompleted. On the async path the base class calls OnsendChatOperationCompleted, which
' wraps the outcome in a sendChatCompletedEventArgs whose Result rethrows any failure. The Url and
' UseDefaultCredentials wrappers share useDefaultCredentialsSetExplicitly, so credentials switched
' on automatically for a localhost endpoint are switched off again when the URL moves elsewhere,
' while a caller's own choice is kept.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SendChatMessage
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="sendChatMessageBinding", [Namespace]:="urn:sendChatMessage")>  _
    Public Class sendChatMessage
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private sendChatOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while UseDefaultCredentials still holds the constructor's automatic value;
        ''' only then may the Url setter clear it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This goes through the shadowed Url setter. The address has no port, so it uses HTTP
            ' port 80, IsLocalFileSystemWebService returns false, and the Else branch runs.
            Me.Url = "http://localhost/dallavio/nusoap/server/sendChatMessage.php"
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The shadowed setter on the previous line has just set the flag to true, so this
                ' reset must come after it to mark the value as automatic.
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
                ' Credentials are cleared only when all three hold: the old URL is localhost on
                ' port 1024 or above, the value was automatic, and the new URL is not local. For
                ' example, localhost:8080 to a remote host clears them, but localhost:8080 to
                ' localhost:9090 leaves them.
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
                ' Any assignment, even of the current value, hands the choice to the caller, so
                ' later Url changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event sendChatCompleted As sendChatCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:sendChatMessage#sendChat", RequestNamespace:="urn:sendChatMessage", ResponseNamespace:="urn:sendChatMessage")>  _
        Public Function sendChat(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String, ByVal str5 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are passed in the operation's parameter order. The base class sends the
            ' request and throws if the call fails, and element 0 of the reply array is the return
            ' value.
            Dim results() As Object = Me.Invoke("sendChat", New Object() {str1, str2, str3, str4, str5})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub sendChatAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String, ByVal str5 As String)
            Me.sendChatAsync(str1, str2, str3, str4, str5, Nothing)
        End Sub
        
        Public Overloads Sub sendChatAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String, ByVal str5 As String, ByVal userState As Object)
            If (Me.sendChatOperationCompleted Is Nothing) Then
                Me.sendChatOperationCompleted = AddressOf Me.OnsendChatOperationCompleted
            End If
            Me.InvokeAsync("sendChat", New Object() {str1, str2, str3, str4, str5}, Me.sendChatOperationCompleted, userState)
        End Sub
        
        Private Sub OnsendChatOperationCompleted(ByVal arg As Object)
            ' sendChatCompletedEvent is the hidden delegate field behind the event, so nothing is
            ' built when no handler is attached.
            If (Not (Me.sendChatCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendChatCompleted(Me, New sendChatCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns true only for host localhost, in any letter case, on port 1024 or above:
        ''' localhost:8080 gives true, while localhost on the default port 80 gives false. Null or
        ''' empty input gives false, and a string that is not an absolute URI makes the Uri
        ''' constructor throw.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class sendChatCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, so results is read only after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
