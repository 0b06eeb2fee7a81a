' Proxy for the remote sendnow SOAP operation, which takes eleven strings and returns one string.
' The endpoint comes from application settings in the constructor. sendnow blocks for the reply.
' sendnowAsync hands the same argument array to the base class, and when the reply or an error
' comes back, sendnowCompleted is raised through a callback kept in a field and shared by all
' calls on the instance.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SendOperatorMail
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="sendnowSoap", [Namespace]:="http://service.mivarix.example/sendnow.wsdl")>  _
    Partial Public Class sendnow
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created once, on the first sendnowAsync call.
        ''' </summary>
        Private sendnowOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = Global.mivaRix.My.MySettings.Default.mivaRix_SendOperatorMail_sendnow
        End Sub
        
        '''<remarks/>
        Public Event sendnowCompleted As sendnowCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://service.mivarix.example/sendnow.wsdl", ResponseNamespace:="http://service.mivarix.example/sendnow.wsdl")>  _
        Public Function sendnow(ByVal name As String, ByVal sid As String, ByVal vid As String, ByVal stype As String, ByVal dt As String, ByVal cby As String, ByVal sour As String, ByVal mess As String, ByVal sType1 As String, ByVal createcustomer As String, ByVal attch As String) As <System.Xml.Serialization.SoapElementAttribute("sendnow")> String
            ' Arguments must stay in signature order, including the separate stype and sType1
            ' values, because the base class serializes them by position; SOAP faults and network
            ' errors are thrown from this call.
            Dim results() As Object = Me.Invoke("sendnow", New Object() {name, sid, vid, stype, dt, cby, sour, mess, sType1, createcustomer, attch})
            ' The first result element is the returned string; a null reply gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub sendnowAsync(ByVal name As String, ByVal sid As String, ByVal vid As String, ByVal stype As String, ByVal dt As String, ByVal cby As String, ByVal sour As String, ByVal mess As String, ByVal sType1 As String, ByVal createcustomer As String, ByVal attch As String)
            ' No userState is supplied, so CancelAsync has nothing to match this call by.
            Me.sendnowAsync(name, sid, vid, stype, dt, cby, sour, mess, sType1, createcustomer, attch, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub sendnowAsync(ByVal name As String, ByVal sid As String, ByVal vid As String, ByVal stype As String, ByVal dt As String, ByVal cby As String, ByVal sour As String, ByVal mess As String, ByVal sType1 As String, ByVal createcustomer As String, ByVal attch As String, ByVal userState As Object)
            If (Me.sendnowOperationCompleted Is Nothing) Then
                Me.sendnowOperationCompleted = AddressOf Me.OnsendnowOperationCompleted
            End If
            ' Queues the request and returns; results come back through sendnowOperationCompleted
            ' on the synchronization context captured at this point.
            Me.InvokeAsync("sendnow", New Object() {name, sid, vid, stype, dt, cby, sour, mess, sType1, createcustomer, attch}, Me.sendnowOperationCompleted, userState)
        End Sub
        
        Private Sub OnsendnowOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cast back from Object, then forwarded with the error and cancel flags intact;
            ' nothing is thrown here.
            RaiseEvent sendnowCompleted(Me, New sendnowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Only a pending call started with an equal userState is cancelled.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub sendnowCompletedEventHandler(ByVal sender As Object, ByVal e As sendnowCompletedEventArgs)
End Namespace
