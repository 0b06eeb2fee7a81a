Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ChatRequest
    
    ''' <summary>
    ''' Accepts a visitor's chat request for this operator.
    ''' Reply: "1" accepted, otherwise a message to show.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="chatRequestBinding", [Namespace]:="urn:chatRequest")>  _
    Public Class chatRequest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/chatRequest.php"
        End Sub
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="sid">Visitor session id.</param>
        ''' <param name="adminid">Accepting operator's login (oName).</param>
        ''' <param name="opname">Operator's display name.</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:chatRequest#request", RequestNamespace:="urn:chatRequest", ResponseNamespace:="urn:chatRequest")>  _
        Public Function request(ByVal mid As String, ByVal sid As String, ByVal adminid As String, ByVal opname As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("request", New Object() {mid, sid, adminid, opname})
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
