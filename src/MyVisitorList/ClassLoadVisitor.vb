' Applies the same request changes to the visitor list client. It sends the body without waiting
' for a 100 response and uses a fresh HTTP/1.0 connection per call.
Imports System.Data.SqlClient
Imports System.Web
Namespace MyVisitorList


    Public Class ClassLoadVisitor
        Inherits mivaRix.LoadVisitors.visitorList
        'speed optinization

        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            Dim webReq As System.Net.HttpWebRequest = MyBase.GetWebRequest(uri)
            webReq.ServicePoint.Expect100Continue = False
            ' Without keep-alive, the connection is closed after the response instead of being
            ' pooled for reuse.
            webReq.KeepAlive = False
            webReq.ProtocolVersion = System.Net.HttpVersion.Version10
            Return webReq
        End Function
    End Class
End Namespace
