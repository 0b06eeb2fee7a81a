Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LoginOperator
    
    ''' <summary>
    ''' Operator login service (Login.vb). Replies with a loadPerson.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="checkloginBinding", [Namespace]:="urn:checklogin")>  _
    Public Class checklogin
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Callers set Url to siteurl + "console/server/<name>.php?wsdl" before calling.
            Me.Url = "http://localhost/dallavio/nusoap/server/login.php"
        End Sub
        
        ''' <param name="acc">Account name typed at login.</param>
        ''' <param name="op">Operator login.</param>
        ''' <param name="pwd">Password as typed.</param>
        ''' <param name="status">"1" online, "2" away.</param>
        ''' <param name="os">Operating system text.</param>
        ''' <param name="rs">Screen resolution text.</param>
        ''' <param name="key">Random key of this run; the server stores it in the operator's session.</param>
        ''' <param name="version">Console version, Major.Minor.</param>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:checklogin#login", RequestNamespace:="urn:checklogin", ResponseNamespace:="urn:checklogin")>  _
        Public Function login(ByVal acc As String, ByVal op As String, ByVal pwd As String, ByVal status As String, ByVal os As String, ByVal rs As String, ByVal key As String, ByVal version As String) As <System.Xml.Serialization.SoapElementAttribute("return")> loadPerson
            ' Arguments are sent in this order; a Nothing argument is left out of the request.
            Dim results() As Object = Me.Invoke("login", New Object() {acc, op, pwd, status, os, rs, key, version})
            Return CType(results(0),loadPerson)
        End Function
    End Class
    
    ''' <summary>
    ''' Reply of login. Fields are matched by element name; all are declared String so the reply may
    ''' carry xsd:string types or none. code "0" = refused (msg is shown), otherwise logged in.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="urn:checklogin")>  _
    Partial Public Class loadPerson
        
        Public code As String
        Public msg As String
        Public mid As String
        Public userid As String
        Public name As String
        Public id As String
        Public email As String
        Public opimage As String
        Public audiochat As String
        Public videochat As String
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class loginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As loadPerson
            Get
                ' Throws if the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),loadPerson)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub loginCompletedEventHandler(ByVal sender As Object, ByVal e As loginCompletedEventArgs)
End Namespace
