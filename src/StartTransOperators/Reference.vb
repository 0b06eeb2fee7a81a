' Wraps the remote startTransOperators SOAP operation, which accepts eleven strings and returns
' one. Construction sets the endpoint from settings. A caller either waits on startTransOperators
' or calls startTransOperatorsAsync and handles startTransOperatorsCompleted. The asynchronous
' route passes through one callback that every call on the instance shares, and calls are told
' apart by userState, which CancelAsync also uses.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace StartTransOperators
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="startTransOperatorsSoap", [Namespace]:="http://service.mivarix.example/startTransOperators.wsdl")>  _
    Partial Public Class startTransOperators
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Built on demand by the first asynchronous call and kept for reuse.
        ''' </summary>
        Private startTransOperatorsOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Set from application settings; assign Url afterwards to use a different service
            ' address.
            Me.Url = Global.mivaRix.My.MySettings.Default.mivaRix_StartTransOperators_startTransOperators
        End Sub
        
        '''<remarks/>
        Public Event startTransOperatorsCompleted As startTransOperatorsCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://service.mivarix.example/startTransOperators.wsdl", ResponseNamespace:="http://service.mivarix.example/startTransOperators.wsdl")>  _
        Public Function startTransOperators(ByVal id As String, ByVal sid As String, ByVal vid As String, ByVal ip As String, ByVal cy As String, ByVal pd As String, ByVal cr As String, ByVal name As String, ByVal email As String, ByVal serial As String, ByVal un As String) As <System.Xml.Serialization.SoapElementAttribute("startTransOperators")> String
            ' Values are sent by position against this method's SOAP signature, so the array order
            ' must track the parameter list; the thread waits here until the reply arrives or an
            ' exception is thrown.
            Dim results() As Object = Me.Invoke("startTransOperators", New Object() {id, sid, vid, ip, cy, pd, cr, name, email, serial, un})
            ' Index 0 is the return value; if the service returns null, the caller gets Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub startTransOperatorsAsync(ByVal id As String, ByVal sid As String, ByVal vid As String, ByVal ip As String, ByVal cy As String, ByVal pd As String, ByVal cr As String, ByVal name As String, ByVal email As String, ByVal serial As String, ByVal un As String)
            ' Starts the call with Nothing as userState, so it cannot later be cancelled on its
            ' own.
            Me.startTransOperatorsAsync(id, sid, vid, ip, cy, pd, cr, name, email, serial, un, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub startTransOperatorsAsync(ByVal id As String, ByVal sid As String, ByVal vid As String, ByVal ip As String, ByVal cy As String, ByVal pd As String, ByVal cr As String, ByVal name As String, ByVal email As String, ByVal serial As String, ByVal un As String, ByVal userState As Object)
            If (Me.startTransOperatorsOperationCompleted Is Nothing) Then
                Me.startTransOperatorsOperationCompleted = AddressOf Me.OnstartTransOperatorsOperationCompleted
            End If
            ' Returns before the reply; reusing a non-null userState that is still pending is
            ' rejected by the base class.
            Me.InvokeAsync("startTransOperators", New Object() {id, sid, vid, ip, cy, pd, cr, name, email, serial, un}, Me.startTransOperatorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnstartTransOperatorsOperationCompleted(ByVal arg As Object)
            ' The callback's argument is the base class's InvokeCompletedEventArgs, typed as
            ' Object.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Failure and cancellation are reported in the event arguments; a call with no
            ' subscriber finishes silently.
            RaiseEvent startTransOperatorsCompleted(Me, New startTransOperatorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub startTransOperatorsCompletedEventHandler(ByVal sender As Object, ByVal e As startTransOperatorsCompletedEventArgs)
End Namespace
