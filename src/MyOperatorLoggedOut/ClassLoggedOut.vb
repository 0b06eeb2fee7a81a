' Changes each request the inherited logout client builds in the same way. It turns off the
' 100-continue wait and keep-alive and uses HTTP/1.0.
Imports System.Data.SqlClient
Imports System.Web
Namespace MyOperatorLoggedOut
    Public Class ClassLoggedOut
        Inherits mivaRix.LoggedOut.logout
        'speed optinization

        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            ' Converting to HttpWebRequest assumes an http or https URI.
            Dim webReq As System.Net.HttpWebRequest = MyBase.GetWebRequest(uri)
            webReq.ServicePoint.Expect100Continue = False
            webReq.KeepAlive = False
            webReq.ProtocolVersion = System.Net.HttpVersion.Version10
            Return webReq
        End Function
    End Class
End Namespace
