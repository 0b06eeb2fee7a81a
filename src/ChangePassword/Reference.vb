Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ChangePassword
    
    ''' <summary>
    ''' Changes the operator's password.
    ''' Reply: "1" changed, otherwise a message to show.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="changePasswordBinding", [Namespace]:="urn:changePassword")>  _
    Public Class changePassword
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/changePassword.php"
        End Sub
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="adminid">Operator's login (oName).</param>
        ''' <param name="oldpwd">Current password.</param>
        ''' <param name="newpwd">New password.</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:changePassword#chPass", RequestNamespace:="urn:changePassword", ResponseNamespace:="urn:changePassword")>  _
        Public Function chPass(ByVal mid As String, ByVal adminid As String, ByVal oldpwd As String, ByVal newpwd As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("chPass", New Object() {mid, adminid, oldpwd, newpwd})
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
