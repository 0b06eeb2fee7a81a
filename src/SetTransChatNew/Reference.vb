' Client for the remote SOAP RPC operation setTransChat, which takes two strings and returns one
' string from a fixed endpoint. setTransChat blocks until the reply arrives. setTransChatAsync
' starts the call in the background, and the base class later calls
' OnsetTransChatOperationCompleted, which raises setTransChatCompleted with a
' setTransChatCompletedEventArgs. The Url and UseDefaultCredentials wrappers share a flag so that
' credentials enabled automatically for a localhost endpoint on a high port are disabled again
' when the endpoint moves off it, unless the caller chose them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SetTransChatNew
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="setTransOPBinding", [Namespace]:="urn:setTransOP")>  _
    Public Class setTransOP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private setTransChatOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set to false only by the constructor after automatic enabling. Any use of the
        ''' UseDefaultCredentials setter makes it true for good.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The default address implies port 80, so the local test that follows is false, and
            ' credentials are left at the base default with the flag set to true.
            Me.Url = "http://localhost/dallavio/nusoap/server/setTransChatNew.php"
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter also sets the flag to true, so the next line has to come
                ' after it.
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
                ' The old URL is read from MyBase before the new value is stored, so the check
                ' compares where the client was with where it is going. Local-to-remote with
                ' automatic credentials clears them, and every other case keeps them.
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
                ' Writes through to the base class and marks the value as the caller's, so the Url
                ' setter stops touching it.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event setTransChatCompleted As setTransChatCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:setTransOP#setTransChat", RequestNamespace:="urn:setTransOP", ResponseNamespace:="urn:setTransOP")>  _
        Public Function setTransChat(ByVal str1 As String, ByVal str2 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The base class maps the two arguments in order to the operation's parameters and
            ' throws on a transport or SOAP fault. Element 0 of the reply is the returned string.
            Dim results() As Object = Me.Invoke("setTransChat", New Object() {str1, str2})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub setTransChatAsync(ByVal str1 As String, ByVal str2 As String)
            Me.setTransChatAsync(str1, str2, Nothing)
        End Sub
        
        Public Overloads Sub setTransChatAsync(ByVal str1 As String, ByVal str2 As String, ByVal userState As Object)
            ' The delegate is created lazily once and reused for every later async call on this
            ' instance.
            If (Me.setTransChatOperationCompleted Is Nothing) Then
                Me.setTransChatOperationCompleted = AddressOf Me.OnsetTransChatOperationCompleted
            End If
            Me.InvokeAsync("setTransChat", New Object() {str1, str2}, Me.setTransChatOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetTransChatOperationCompleted(ByVal arg As Object)
            ' Checks the event's hidden delegate field so no event arguments are built when nobody
            ' listens.
            If (Not (Me.setTransChatCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent setTransChatCompleted(Me, New setTransChatCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels a pending call started with the same userState
        ''' object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both parts must hold: port 1024 or above, and host localhost in any case. For
            ' example, localhost:1023 is not local but localhost:1024 is.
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
    Public Class setTransChatCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend keeps construction inside this assembly. The raw reply array is kept so Result
        ''' can unpack it later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows a failure or reports cancellation before the array is indexed.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
