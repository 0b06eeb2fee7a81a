Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LoadVisitors
    
    ''' <summary>
    ''' Fetches the visitor's new chat lines for one chat tab.
    ''' Reply: records separated by LF, fields by TAB: id, unixtime, name, message (HTML). Message "typingvisitor" marks typing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="visitorListBinding", [Namespace]:="urn:visitorList")>  _
    Public Class visitorList
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/loadVisitors.php"
        End Sub
        
        ''' <param name="mid">Account id (m_id).</param>
        ''' <param name="sid">Visitor session id.</param>
        ''' <param name="lastid">Id of the last line already shown; "0" at first.</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:visitorList#loadVisitors", RequestNamespace:="urn:visitorList", ResponseNamespace:="urn:visitorList")>  _
        Public Function loadVisitors(ByVal mid As String, ByVal sid As String, ByVal lastid As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("loadVisitors", New Object() {mid, sid, lastid})
            Return CType(results(0),String)
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class loadVisitorsCompletedEventArgs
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
