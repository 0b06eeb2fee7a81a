' A SOAP client proxy for an RPC-style "pushurl" operation that sends four strings and gets back
' one string. Synchronous calls go through Invoke, while asynchronous calls go through InvokeAsync
' and come back through a callback that raises pushurlCompleted, carrying a
' pushurlCompletedEventArgs. The shadowed Url and UseDefaultCredentials properties share a flag
' that records whether credentials were chosen explicitly. That flag lets a later Url change turn
' off default credentials only when they had been switched on automatically.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebsitePushUrl
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="websitePushBinding", [Namespace]:="urn:websitePush")>  _
    Public Class websitePush
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first async call and reused by every later one.
        ''' </summary>
        Private pushurlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This URL has no port, so Uri.Port is 80, which is below 1024.
            ' IsLocalFileSystemWebService therefore returns false and the Else branch runs,
            ' marking credentials as explicitly set.
            Me.Url = "http://localhost/dallavio/nusoap/server/websitePushSend.php"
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
                ' Any assignment, even false, marks credentials as explicit, so later Url changes
                ' no longer touch them.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event pushurlCompleted As pushurlCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:websitePush#pushurl", RequestNamespace:="urn:websitePush", ResponseNamespace:="urn:websitePush")>  _
        Public Function pushurl(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The four arguments are sent as positional RPC parameters, and element 0 of the
            ' result array holds the "return" part.
            Dim results() As Object = Me.Invoke("pushurl", New Object() {str1, str2, str3, str4})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub pushurlAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String)
            Me.pushurlAsync(str1, str2, str3, str4, Nothing)
        End Sub
        
        Public Overloads Sub pushurlAsync(ByVal str1 As String, ByVal str2 As String, ByVal str3 As String, ByVal str4 As String, ByVal userState As Object)
            If (Me.pushurlOperationCompleted Is Nothing) Then
                Me.pushurlOperationCompleted = AddressOf Me.OnpushurlOperationCompleted
            End If
            Me.InvokeAsync("pushurl", New Object() {str1, str2, str3, str4}, Me.pushurlOperationCompleted, userState)
        End Sub
        
        Private Sub OnpushurlOperationCompleted(ByVal arg As Object)
            ' pushurlCompletedEvent is the event's backing field. When no handler is attached, the
            ' completion is discarded.
            If (Not (Me.pushurlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent pushurlCompleted(Me, New pushurlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' userState identifies which pending pushurlAsync call to cancel.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' A URL counts as local only when its host is localhost in any letter case and its
            ' port is 1024 or higher.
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
    Public Class pushurlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw result array from InvokeCompletedEventArgs.Results; element 0 is the
        ''' returned string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, so Result returns a value only after
                ' a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
