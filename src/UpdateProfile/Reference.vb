' Client for the remote SOAP RPC operation upData, which sends four strings to a fixed endpoint
' and gets one string back. The blocking upData returns the string directly. upDataAsync returns
' at once, and the base class later calls OnupDataOperationCompleted, which raises upDataCompleted
' with an upDataCompletedEventArgs holding the reply or the error. The constructor, Url setter and
' UseDefaultCredentials setter share useDefaultCredentialsSetExplicitly to decide whether
' credentials set automatically for a localhost high-port endpoint should be cleared when the URL
' changes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace UpdateProfile
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="updateProfileBinding", [Namespace]:="urn:updateProfile")>  _
    Public Class updateProfile
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Built on the first async call and reused afterwards.
        ''' </summary>
        Private upDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True means the credential setting is fixed. False means the Url setter may reset it when
        ''' leaving a local endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Routed through the shadowed Url setter. With no port given the URL means port 80, so
            ' the local test is false and only the Else branch runs.
            Me.Url = "http://localhost/dallavio/nusoap/server/updateProfile.php"
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Follows the setter call, which has just made the flag true, so the automatic
                ' value is recorded as not explicit.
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
                ' Clears credentials only on a move from a local, automatically credentialed URL
                ' to a non-local one. For example, localhost:8080 to a remote server clears them,
                ' while a remote-to-remote change leaves them alone.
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
                ' Marks the value as explicit even when it is unchanged.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event upDataCompleted As upDataCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:updateProfile#upData", RequestNamespace:="urn:updateProfile", ResponseNamespace:="urn:updateProfile")>  _
        Public Function upData(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Four arguments go out in parameter order. Element 0 of the reply is the returned
            ' string, and failures surface as exceptions from the base class.
            Dim results() As Object = Me.Invoke("upData", New Object() {str1, str2, str3, str4})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub upDataAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String)
            Me.upDataAsync(str1, str2, str3, str4, Nothing)
        End Sub
        
        Public Overloads Sub upDataAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String, ByVal userState As Object)
            ' Reuses one callback delegate across async calls.
            If (Me.upDataOperationCompleted Is Nothing) Then
                Me.upDataOperationCompleted = AddressOf Me.OnupDataOperationCompleted
            End If
            ' The userState given here comes back in the event arguments and is the key
            ' CancelAsync uses.
            Me.InvokeAsync("upData", New Object() {str1, str2, str3, str4}, Me.upDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnupDataOperationCompleted(ByVal arg As Object)
            ' No event arguments are built when no handler is attached to upDataCompleted.
            If (Not (Me.upDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent upDataCompleted(Me, New upDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Null or empty input gives false, and text that is not an absolute URI makes the Uri
        ''' constructor throw. Otherwise the result is true only for host localhost, in any case, on
        ''' port 1024 or above.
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
    Public Class upDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws for a failed or cancelled call, so the reply array is only read after
                ' success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
