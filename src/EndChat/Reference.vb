Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace EndChat
    
    ''' <summary>
    ''' Ends a chat with a visitor.
    ''' Reply: "1" done, otherwise a message to show.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="endChatBinding", [Namespace]:="urn:endChat")>  _
    Public Class endChat
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private removeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials; after that the Url setter leaves
        ''' credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/endChat.php"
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
        
        Public Event removeCompleted As removeCompletedEventHandler
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="sid">Visitor session id.</param>
        ''' <param name="adminid">Operator's login (oName).</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:endChat#remove", RequestNamespace:="urn:endChat", ResponseNamespace:="urn:endChat")>  _
        Public Function remove(ByVal mid As String, ByVal sid As String, ByVal adminid As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("remove", New Object() {mid, sid, adminid})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub removeAsync(ByVal mid As String, ByVal sid As String, ByVal adminid As String)
            Me.removeAsync(mid, sid, adminid, Nothing)
        End Sub
        
        Public Overloads Sub removeAsync(ByVal mid As String, ByVal sid As String, ByVal adminid As String, ByVal userState As Object)
            If (Me.removeOperationCompleted Is Nothing) Then
                Me.removeOperationCompleted = AddressOf Me.OnremoveOperationCompleted
            End If
            Me.InvokeAsync("remove", New Object() {mid, sid, adminid}, Me.removeOperationCompleted, userState)
        End Sub
        
        Private Sub OnremoveOperationCompleted(ByVal arg As Object)
            If (Not (Me.removeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent removeCompleted(Me, New removeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
