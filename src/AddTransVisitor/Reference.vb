' Calls the remote addNow operation, which takes twenty strings and returns one string. The
' constructor takes the endpoint from application settings. addNow blocks until the reply, while
' addNowAsync queues the same request and reports through the addNowCompleted event. All
' asynchronous calls on an instance share one lazily created callback, and CancelAsync drops a
' pending call by the userState it was started with.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AddTransVisitor
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="addNowSoap", [Namespace]:="http://service.mivarix.example/addNow.wsdl")>  _
    Partial Public Class addNow
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Built on the first asynchronous call and reused afterwards, so every reply on this
        ''' instance passes through OnaddNowOperationCompleted.
        ''' </summary>
        Private addNowOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Changing Url after construction redirects later calls.
            Me.Url = Global.mivaRix.My.MySettings.Default.mivaRix_AddTransVisitor_addNow
        End Sub
        
        '''<remarks/>
        Public Event addNowCompleted As addNowCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://service.mivarix.example/addNow.wsdl", ResponseNamespace:="http://service.mivarix.example/addNow.wsdl")>  _
        Public Function addNow(ByVal formtype As String, ByVal vid As String, ByVal sc As String, ByVal cre As String, ByVal vn As String, ByVal vm As String, ByVal ip As String, ByVal vcy As String, ByVal sw As String, ByVal vos As String, ByVal ckey As String, ByVal vccr As String, ByVal vcc As String, ByVal vci As String, ByVal vcrp As String, ByVal vlo As String, ByVal slog As String, ByVal vut As String, ByVal tz As String, ByVal bs As String) As <System.Xml.Serialization.SoapElementAttribute("addNow")> String
            ' The base class finds this method's SOAP metadata by the name "addNow" and serializes
            ' the array by position, so the order must match the parameter list; faults and
            ' transport errors are thrown here.
            Dim results() As Object = Me.Invoke("addNow", New Object() {formtype, vid, sc, cre, vn, vm, ip, vcy, sw, vos, ckey, vccr, vcc, vci, vcrp, vlo, slog, vut, tz, bs})
            ' Element 0 holds the return value; a null reply yields Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addNowAsync(ByVal formtype As String, ByVal vid As String, ByVal sc As String, ByVal cre As String, ByVal vn As String, ByVal vm As String, ByVal ip As String, ByVal vcy As String, ByVal sw As String, ByVal vos As String, ByVal ckey As String, ByVal vccr As String, ByVal vcc As String, ByVal vci As String, ByVal vcrp As String, ByVal vlo As String, ByVal slog As String, ByVal vut As String, ByVal tz As String, ByVal bs As String)
            Me.addNowAsync(formtype, vid, sc, cre, vn, vm, ip, vcy, sw, vos, ckey, vccr, vcc, vci, vcrp, vlo, slog, vut, tz, bs, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addNowAsync(ByVal formtype As String, ByVal vid As String, ByVal sc As String, ByVal cre As String, ByVal vn As String, ByVal vm As String, ByVal ip As String, ByVal vcy As String, ByVal sw As String, ByVal vos As String, ByVal ckey As String, ByVal vccr As String, ByVal vcc As String, ByVal vci As String, ByVal vcrp As String, ByVal vlo As String, ByVal slog As String, ByVal vut As String, ByVal tz As String, ByVal bs As String, ByVal userState As Object)
            If (Me.addNowOperationCompleted Is Nothing) Then
                Me.addNowOperationCompleted = AddressOf Me.OnaddNowOperationCompleted
            End If
            ' Returns at once; the base class rejects a non-null userState that is already tied to
            ' a pending call.
            Me.InvokeAsync("addNow", New Object() {formtype, vid, sc, cre, vn, vm, ip, vcy, sw, vos, ckey, vccr, vcc, vci, vcrp, vlo, slog, vut, tz, bs}, Me.addNowOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddNowOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded, not thrown, so failures reach callers only
            ' through the event; with no handler attached they are lost.
            RaiseEvent addNowCompleted(Me, New addNowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Makes the base cancel callable from outside. Only the call started with this same
            ' userState is affected, so calls started through the shorter overload, which passes
            ' Nothing, cannot be singled out.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub addNowCompletedEventHandler(ByVal sender As Object, ByVal e As addNowCompletedEventArgs)
End Namespace
