' Client proxy for the remote loadReport SOAP operation, which takes four strings and returns one.
' Calls go either synchronously through loadReport or queued through loadReportAsync, whose reply
' arrives on the loadReportCompleted event via a single callback kept in a field.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LoadMyReport
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="loadReportSoap", [Namespace]:="http://service.mivarix.example/loadReport.wsdl")>  _
    Partial Public Class loadReport
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Stays Nothing until the first asynchronous call, then is reused for every later one.
        ''' </summary>
        Private loadReportOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Endpoint address read from the application's settings; callers may overwrite Url
            ' before calling.
            Me.Url = Global.mivaRix.My.MySettings.Default.mivaRix_LoadMyReport_loadReport
        End Sub
        
        '''<remarks/>
        Public Event loadReportCompleted As loadReportCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://service.mivarix.example/loadReport.wsdl", ResponseNamespace:="http://service.mivarix.example/loadReport.wsdl")>  _
        Public Function loadReport(ByVal cid As String, ByVal dt As String, ByVal od As String, ByVal pd As String) As <System.Xml.Serialization.SoapElementAttribute("loadReport")> String
            ' Arguments go in the order cid, dt, od, pd, the same as the signature, because the
            ' base class serializes them by position against this method; the call blocks until
            ' the reply arrives or an exception is thrown.
            Dim results() As Object = Me.Invoke("loadReport", New Object() {cid, dt, od, pd})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub loadReportAsync(ByVal cid As String, ByVal dt As String, ByVal od As String, ByVal pd As String)
            ' Delegates with a Nothing userState, which leaves no key for CancelAsync to match.
            Me.loadReportAsync(cid, dt, od, pd, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub loadReportAsync(ByVal cid As String, ByVal dt As String, ByVal od As String, ByVal pd As String, ByVal userState As Object)
            If (Me.loadReportOperationCompleted Is Nothing) Then
                Me.loadReportOperationCompleted = AddressOf Me.OnloadReportOperationCompleted
            End If
            Me.InvokeAsync("loadReport", New Object() {cid, dt, od, pd}, Me.loadReportOperationCompleted, userState)
        End Sub
        
        Private Sub OnloadReportOperationCompleted(ByVal arg As Object)
            ' Recovers the typed completion data that the base class passes as Object.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Posted through the synchronization context captured when the call was queued; errors
            ' and cancellation travel inside the event args rather than being thrown.
            RaiseEvent loadReportCompleted(Me, New loadReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub loadReportCompletedEventHandler(ByVal sender As Object, ByVal e As loadReportCompletedEventArgs)
End Namespace
