Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Footprints
    
    ''' <summary>
    ''' Loads the pages a visitor went through.
    ''' Reply: records separated by LF, fields by TAB: unixtime, url, title; oldest first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="footprintsBinding", [Namespace]:="urn:footprints")>  _
    Public Class footprints
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private getPrintsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials; after that the Url setter leaves
        ''' credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/footprints.php"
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
        
        Public Event getPrintsCompleted As getPrintsCompletedEventHandler
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="sid">Visitor session id.</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:footprints#getPrints", RequestNamespace:="urn:footprints", ResponseNamespace:="urn:footprints")>  _
        Public Function getPrints(ByVal mid As String, ByVal sid As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("getPrints", New Object() {mid, sid})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getPrintsAsync(ByVal mid As String, ByVal sid As String)
            Me.getPrintsAsync(mid, sid, Nothing)
        End Sub
        
        Public Overloads Sub getPrintsAsync(ByVal mid As String, ByVal sid As String, ByVal userState As Object)
            If (Me.getPrintsOperationCompleted Is Nothing) Then
                Me.getPrintsOperationCompleted = AddressOf Me.OngetPrintsOperationCompleted
            End If
            Me.InvokeAsync("getPrints", New Object() {mid, sid}, Me.getPrintsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetPrintsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getPrintsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getPrintsCompleted(Me, New getPrintsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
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
