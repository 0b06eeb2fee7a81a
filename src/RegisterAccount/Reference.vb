' Proxy for the remote register SOAP operation, which accepts twelve strings and answers with one
' string. The constructor reads the service address from settings. register sends the request and
' waits, while registerAsync sends it without waiting and later raises registerCompleted. The
' completion callback is created once per instance and shared by all pending asynchronous calls,
' which are told apart only by their userState.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RegisterAccount
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="registerSoap", [Namespace]:="http://service.mivarix.example/register.wsdl")>  _
    Partial Public Class register
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Lazily assigned in registerAsync; holding it avoids building a new delegate for each
        ''' call.
        ''' </summary>
        Private registerOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = Global.mivaRix.My.MySettings.Default.mivaRix_RegisterAccount_register
        End Sub
        
        '''<remarks/>
        Public Event registerCompleted As registerCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://service.mivarix.example/register.wsdl", ResponseNamespace:="http://service.mivarix.example/register.wsdl")>  _
        Public Function register(ByVal compts As String, ByVal loc As String, ByVal country As String, ByVal pwd As String, ByVal un As String, ByVal em As String, ByVal fn As String, ByVal ln As String, ByVal ip As String, ByVal cr As String, ByVal loc3 As String, ByVal cs As String) As <System.Xml.Serialization.SoapElementAttribute("register")> String
            ' Twelve values are packed in the same order as the parameters, since the base class
            ' binds them by position to this method's SOAP signature; a change in order would send
            ' each value under another parameter's name.
            Dim results() As Object = Me.Invoke("register", New Object() {compts, loc, country, pwd, un, em, fn, ln, ip, cr, loc3, cs})
            ' Only the return value is read; a null reply passes through as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub registerAsync(ByVal compts As String, ByVal loc As String, ByVal country As String, ByVal pwd As String, ByVal un As String, ByVal em As String, ByVal fn As String, ByVal ln As String, ByVal ip As String, ByVal cr As String, ByVal loc3 As String, ByVal cs As String)
            Me.registerAsync(compts, loc, country, pwd, un, em, fn, ln, ip, cr, loc3, cs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub registerAsync(ByVal compts As String, ByVal loc As String, ByVal country As String, ByVal pwd As String, ByVal un As String, ByVal em As String, ByVal fn As String, ByVal ln As String, ByVal ip As String, ByVal cr As String, ByVal loc3 As String, ByVal cs As String, ByVal userState As Object)
            If (Me.registerOperationCompleted Is Nothing) Then
                ' Every asynchronous call on this instance reports through
                ' OnregisterOperationCompleted.
                Me.registerOperationCompleted = AddressOf Me.OnregisterOperationCompleted
            End If
            ' Returns immediately. A problem with starting the call, such as a reused non-null
            ' userState, is thrown here, while failures of the remote call itself arrive later in
            ' the event.
            Me.InvokeAsync("register", New Object() {compts, loc, country, pwd, un, em, fn, ln, ip, cr, loc3, cs}, Me.registerOperationCompleted, userState)
        End Sub
        
        Private Sub OnregisterOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent registerCompleted(Me, New registerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Publicly reachable wrapper for the base cancellation; it matches by userState, so
            ' only a call started with the same object is stopped.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub registerCompletedEventHandler(ByVal sender As Object, ByVal e As registerCompletedEventArgs)
End Namespace
