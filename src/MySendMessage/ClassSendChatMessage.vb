Imports System.Data.SqlClient
Imports System.Web
Namespace MySendMessage
    Public Class ClassSendChatMessage
        Inherits mivaRix.SendChatMessage.sendChatMessage
        'speed optinization

        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            Dim webReq As System.Net.HttpWebRequest = MyBase.GetWebRequest(uri)
            ' The setting lands on the ServicePoint shared by every request to this host, and it
            ' sends the body without first waiting for a 100-Continue reply.
            webReq.ServicePoint.Expect100Continue = False
            ' Each call opens and then closes its own connection.
            webReq.KeepAlive = False
            ' The requests are sent as HTTP/1.0.
            webReq.ProtocolVersion = System.Net.HttpVersion.Version10
            Return webReq
        End Function
    End Class
End Namespace
