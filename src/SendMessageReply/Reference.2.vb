' Client for the remote addReply SOAP operation, which takes eight strings and returns a single
' string. addReply performs the call and blocks. addReplyAsync queues it, and the result later
' arrives on the addReplyCompleted event, routed through one callback field that the instance
' builds on first use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SendMessageReply
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="addReplySoap", [Namespace]:="http://service.mivarix.example/addReply.wsdl")>  _
    Partial Public Class addReply
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Shared completion callback; Nothing until addReplyAsync first runs.
        ''' </summary>
        Private addReplyOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Address taken from settings when the proxy is created; Url can be changed later to
            ' point at another endpoint.
            Me.Url = Global.mivaRix.My.MySettings.Default.mivaRix_SendMessageReply_addReply
        End Sub
        
        '''<remarks/>
        Public Event addReplyCompleted As addReplyCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://service.mivarix.example/addReply.wsdl", ResponseNamespace:="http://service.mivarix.example/addReply.wsdl")>  _
        Public Function addReply(ByVal id As String, ByVal Name As String, ByVal email As String, ByVal ip As String, ByVal subject As String, ByVal Department As String, ByVal visitorid As String, ByVal chat As String) As <System.Xml.Serialization.SoapElementAttribute("addReply")> String
            ' The name "addReply" selects this method's SOAP description in the base class, and
            ' the values are matched to it by position, so the array must list them in signature
            ' order.
            Dim results() As Object = Me.Invoke("addReply", New Object() {id, Name, email, ip, subject, Department, visitorid, chat})
            ' Element 0 is the reply string, or Nothing if the service returned null.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addReplyAsync(ByVal id As String, ByVal Name As String, ByVal email As String, ByVal ip As String, ByVal subject As String, ByVal Department As String, ByVal visitorid As String, ByVal chat As String)
            ' Passes Nothing as userState, so a call started this way cannot be cancelled
            ' individually.
            Me.addReplyAsync(id, Name, email, ip, subject, Department, visitorid, chat, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addReplyAsync(ByVal id As String, ByVal Name As String, ByVal email As String, ByVal ip As String, ByVal subject As String, ByVal Department As String, ByVal visitorid As String, ByVal chat As String, ByVal userState As Object)
            If (Me.addReplyOperationCompleted Is Nothing) Then
                Me.addReplyOperationCompleted = AddressOf Me.OnaddReplyOperationCompleted
            End If
            ' Does not wait; the outcome, including any error, is delivered later to
            ' OnaddReplyOperationCompleted.
            Me.InvokeAsync("addReply", New Object() {id, Name, email, ip, subject, Department, visitorid, chat}, Me.addReplyOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddReplyOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors and cancellation are carried in the args instead of being thrown; if nothing
            ' is subscribed, RaiseEvent does nothing.
            RaiseEvent addReplyCompleted(Me, New addReplyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub addReplyCompletedEventHandler(ByVal sender As Object, ByVal e As addReplyCompletedEventArgs)
End Namespace
