Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LoggedOut
    
    ''' <summary>
    ''' Asks whether the visitor of a chat has left.
    ''' Reply: "closed" when the visitor has left, otherwise "open".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="logoutBinding", [Namespace]:="urn:logout")>  _
    Public Class logout
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/loggedOut.php"
        End Sub
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="sid">Visitor session id.</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:logout#logged", RequestNamespace:="urn:logout", ResponseNamespace:="urn:logout")>  _
        Public Function logged(ByVal mid As String, ByVal sid As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("logged", New Object() {mid, sid})
            Return CType(results(0),String)
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class loggedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
