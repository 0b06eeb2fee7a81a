Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ChatRequest
    
    ''' <summary>
    ''' Accepts a visitor's chat request for this operator.
    ''' Reply: "1" accepted, otherwise a message to show.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="chatRequestBinding", [Namespace]:="urn:chatRequest")>  _
    Public Class chatRequest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private requestOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials; after that the Url setter leaves
        ''' credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/chatRequest.php"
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
        
        Public Event requestCompleted As requestCompletedEventHandler
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="sid">Visitor session id.</param>
        ''' <param name="adminid">Accepting operator's login (oName).</param>
        ''' <param name="opname">Operator's display name.</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:chatRequest#request", RequestNamespace:="urn:chatRequest", ResponseNamespace:="urn:chatRequest")>  _
        Public Function request(ByVal mid As String, ByVal sid As String, ByVal adminid As String, ByVal opname As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("request", New Object() {mid, sid, adminid, opname})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub requestAsync(ByVal mid As String, ByVal sid As String, ByVal adminid As String, ByVal opname As String)
            Me.requestAsync(mid, sid, adminid, opname, Nothing)
        End Sub
        
        Public Overloads Sub requestAsync(ByVal mid As String, ByVal sid As String, ByVal adminid As String, ByVal opname As String, ByVal userState As Object)
            If (Me.requestOperationCompleted Is Nothing) Then
                Me.requestOperationCompleted = AddressOf Me.OnrequestOperationCompleted
            End If
            Me.InvokeAsync("request", New Object() {mid, sid, adminid, opname}, Me.requestOperationCompleted, userState)
        End Sub
        
        Private Sub OnrequestOperationCompleted(ByVal arg As Object)
            If (Not (Me.requestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent requestCompleted(Me, New requestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
End Namespace
