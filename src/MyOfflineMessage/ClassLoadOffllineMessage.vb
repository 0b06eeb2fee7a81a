' Changes every request the inherited client builds. It skips the Expect: 100-continue handshake,
' drops keep-alive and uses HTTP/1.0, so each call opens, sends and closes its own connection.
Imports System.Data.SqlClient
Imports System.Web
Namespace MyOfflineMessage
    Public Class ClassLoadOffllineMessage
        Inherits mivaRix.LoadOffllineMessage.loadMessage
        'speed optinization

        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            Dim webReq As System.Net.HttpWebRequest = MyBase.GetWebRequest(uri)
            ' The ServicePoint is shared per host, so this setting also affects other requests to
            ' the same endpoint.
            webReq.ServicePoint.Expect100Continue = False
            webReq.KeepAlive = False
            webReq.ProtocolVersion = System.Net.HttpVersion.Version10
            Return webReq
        End Function
    End Class
End Namespace
