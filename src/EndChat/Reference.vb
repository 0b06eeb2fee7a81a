Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace EndChat
    
    ''' <summary>
    ''' Ends a chat with a visitor.
    ''' Reply: "1" done, otherwise a message to show.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="endChatBinding", [Namespace]:="urn:endChat")>  _
    Public Class endChat
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/endChat.php"
        End Sub
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="sid">Visitor session id.</param>
        ''' <param name="adminid">Operator's login (oName).</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:endChat#remove", RequestNamespace:="urn:endChat", ResponseNamespace:="urn:endChat")>  _
        Public Function remove(ByVal mid As String, ByVal sid As String, ByVal adminid As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("remove", New Object() {mid, sid, adminid})
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
