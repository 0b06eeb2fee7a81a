' Client for the remote updateImage SOAP operation, which takes two strings, uid and pid, and
' returns one string. updateImage makes the call and waits. updateImageAsync queues it and raises
' updateImageCompleted when it finishes, through a single callback stored in a field.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace UpdateProfileImage
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="updateImageSoap", [Namespace]:="http://service.mivarix.example/updateImage.wsdl")>  _
    Partial Public Class updateImage
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Set on the first asynchronous call and reused afterwards.
        ''' </summary>
        Private updateImageOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Initial endpoint from application settings.
            Me.Url = Global.mivaRix.My.MySettings.Default.mivaRix_UpdateProfileImage_updateImage
        End Sub
        
        '''<remarks/>
        Public Event updateImageCompleted As updateImageCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://service.mivarix.example/updateImage.wsdl", ResponseNamespace:="http://service.mivarix.example/updateImage.wsdl")>  _
        Public Function updateImage(ByVal uid As String, ByVal pid As String) As <System.Xml.Serialization.SoapElementAttribute("updateImage")> String
            ' uid comes before pid, matching the signature, since the base class serializes by
            ' position; faults and transport errors are thrown from here.
            Dim results() As Object = Me.Invoke("updateImage", New Object() {uid, pid})
            ' Returns element 0, or Nothing for a null reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub updateImageAsync(ByVal uid As String, ByVal pid As String)
            ' Uses Nothing as userState, which CancelAsync cannot target.
            Me.updateImageAsync(uid, pid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateImageAsync(ByVal uid As String, ByVal pid As String, ByVal userState As Object)
            If (Me.updateImageOperationCompleted Is Nothing) Then
                Me.updateImageOperationCompleted = AddressOf Me.OnupdateImageOperationCompleted
            End If
            ' Queues the request and returns at once; the outcome reaches
            ' OnupdateImageOperationCompleted later.
            Me.InvokeAsync("updateImage", New Object() {uid, pid}, Me.updateImageOperationCompleted, userState)
        End Sub
        
        Private Sub OnupdateImageOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Any error or cancellation travels in the event args rather than being thrown.
            RaiseEvent updateImageCompleted(Me, New updateImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels only the pending call whose userState equals the argument.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub updateImageCompletedEventHandler(ByVal sender As Object, ByVal e As updateImageCompletedEventArgs)
End Namespace
