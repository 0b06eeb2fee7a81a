' SOAP client for the loadMessage service's messages operation, which can be called synchronously
' or asynchronously with a completion event. Both paths send two strings as RPC parameters and
' return the string in the first result slot. The async path goes through one cached callback,
' which wraps the framework's completion data in messagesCompletedEventArgs before raising
' messagesCompleted. The class also tracks whether UseDefaultCredentials was set by a caller.
' Moving the Url off a local high port then switches default credentials back off only when they
' were turned on automatically.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LoadOffllineMessage

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="loadMessageBinding", [Namespace]:="urn:loadMessage")>  _
    Public Class loadMessage
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private messagesOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only while default credentials were switched on by the constructor for a local
        ''' endpoint; any explicit set makes it true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            Me.Url = "http://localhost/dallavio/nusoap/server/offllineMessage.php"
            ' Example: localhost on port 8080 counts as local and gets default credentials; the
            ' default localhost URL here has no port, so port 80 applies and the Else branch runs.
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
                ' Turns default credentials off only when they were enabled automatically and the
                ' new address is no longer local; the check reads the old URL, so it must run
                ' before the base value is updated.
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

        Public Event messagesCompleted As messagesCompletedEventHandler

        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:loadMessage#messages", RequestNamespace:="urn:loadMessage", ResponseNamespace:="urn:loadMessage")>  _
        Public Function messages(ByVal str1 As String, ByVal str2 As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            Dim results() As Object = Me.Invoke("messages", New Object() {str1, str2})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub messagesAsync(ByVal str1 As String, ByVal str2 As String)
            Me.messagesAsync(str1, str2, Nothing)
        End Sub

        Public Overloads Sub messagesAsync(ByVal str1 As String, ByVal str2 As String, ByVal userState As Object)
            If (Me.messagesOperationCompleted Is Nothing) Then
                ' The delegate is created once and reused for every later async call.
                Me.messagesOperationCompleted = AddressOf Me.OnmessagesOperationCompleted
            End If
            Me.InvokeAsync("messages", New Object() {str1, str2}, Me.messagesOperationCompleted, userState)
        End Sub

        Private Sub OnmessagesOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the completion is dropped and nothing is raised.
            If (Not (Me.messagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent messagesCompleted(Me, New messagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
            ' A string that is not an absolute URI makes the Uri constructor throw rather than
            ' return false.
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
    Public Class messagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result on a failed or cancelled call throws instead of returning a
                ' value.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
