' Wraps one remote SOAP RPC operation, sendnow, which sends four strings to a fixed endpoint and
' returns one string. The call can be made blocking through sendnow, or in the background through
' sendnowAsync, whose outcome comes back through OnsendnowOperationCompleted as the
' sendnowCompleted event. The shadowed Url and UseDefaultCredentials properties keep the flag
' useDefaultCredentialsSetExplicitly in step. Through that flag, default credentials that were
' turned on only because the endpoint is on localhost are dropped when the endpoint changes,
' unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SendFeedback
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="sendmessageBinding", [Namespace]:="urn:sendmessage")>  _
    Public Class sendmessage
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Null until the first async call, then reused, so each async call shares one callback
        ''' delegate.
        ''' </summary>
        Private sendnowOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = "http://localhost/dallavio/nusoap/server/sendFeedback.php"
            ' The default address has no port and so means port 80, which is below 1024. The test
            ' therefore fails and only the Else branch runs, marking credentials as already
            ' settled.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the line above, because that setter turns the flag on.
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
                ' Example: if the current URL is localhost:8080 with automatic credentials and
                ' value points to a remote host, credentials are cleared before the new URL is
                ' stored. If the caller has ever set UseDefaultCredentials, the second test fails
                ' and nothing changes.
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
        
        Public Event sendnowCompleted As sendnowCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:sendmessage#sendnow", RequestNamespace:="urn:sendmessage", ResponseNamespace:="urn:sendmessage")>  _
        Public Function sendnow(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Results come back as an object array in reply order. Index 0 holds the single return
            ' value, cast loosely because Option Strict is off.
            Dim results() As Object = Me.Invoke("sendnow", New Object() {str1, str2, str3, str4})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub sendnowAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String)
            Me.sendnowAsync(str1, str2, str3, str4, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels with the call to the completion event and is the key CancelAsync uses.
        ''' The shorter overload passes Nothing.
        ''' </summary>
        Public Overloads Sub sendnowAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String, ByVal userState As Object)
            If (Me.sendnowOperationCompleted Is Nothing) Then
                Me.sendnowOperationCompleted = AddressOf Me.OnsendnowOperationCompleted
            End If
            Me.InvokeAsync("sendnow", New Object() {str1, str2, str3, str4}, Me.sendnowOperationCompleted, userState)
        End Sub
        
        Private Sub OnsendnowOperationCompleted(ByVal arg As Object)
            ' Skips the cast and event creation when no handler is attached to sendnowCompleted.
            If (Not (Me.sendnowCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here, carrying results,
                ' error, cancel flag and user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendnowCompleted(Me, New sendnowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
            ' Throws for text that is not an absolute URI, so a relative Url value fails inside
            ' the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host compare ignores case, so LOCALHOST:5000 counts as local, but localhost:80
            ' does not.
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
    Public Class sendnowCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws the stored error or reports cancellation, so Result is only read after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
