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
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/footprints.php"
        End Sub
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="sid">Visitor session id.</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:footprints#getPrints", RequestNamespace:="urn:footprints", ResponseNamespace:="urn:footprints")>  _
        Public Function getPrints(ByVal mid As String, ByVal sid As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("getPrints", New Object() {mid, sid})
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
