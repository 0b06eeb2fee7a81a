' Stand-in for the product's web server: the SOAP operations the console calls (RPC/encoded,
' parameters read by element name, never a Fault; errors are told inside the normal reply).
Imports System.Collections.Generic
Imports System.Data
Imports System.Security
Imports System.Web

Module SoapOps
    Dim statusChat As String() = {"Chatting%", "Chat Transfered%", "Awaiting%"}

    Function Soap(ByVal file As String, ByVal xml As String) As String
        Dim doc As New XmlDocument()
        Dim opEl As XmlElement = Nothing
        Try
            doc.LoadXml(xml)
            For Each n As XmlNode In doc.GetElementsByTagName("Body", "http://schemas.xmlsoap.org/soap/envelope/")(0).ChildNodes
                If TypeOf n Is XmlElement Then opEl = n : Exit For
            Next
        Catch ex As Exception
        End Try
        If opEl Is Nothing Then Return Envelope("fault", "urn:unknown", "return", "Bad request.")
        Dim p As New Dictionary(Of String, String)
        For Each n As XmlNode In opEl.ChildNodes
            If TypeOf n Is XmlElement Then p(n.LocalName) = n.InnerText
        Next
        Dim op As String = opEl.LocalName, ns As String = opEl.NamespaceURI
        Dim ret As String = If(ns.StartsWith("http://service."), op, "return")
        Dim reply As String
        Try
            If op = "login" Then Return Envelope(op, ns, ret, Nothing, Login(p))
            reply = Run(op, file, p)
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
            reply = If(op = "startTransOperators", "failed", "The server could not do this: " & ex.Message)
        End Try
        Return Envelope(op, ns, ret, reply)
    End Function

    Function Envelope(ByVal op As String, ByVal ns As String, ByVal ret As String, ByVal text As String, Optional ByVal inner As String = Nothing) As String
        Dim value As String = If(inner, "<" & ret & " xsi:type=""xsd:string"">" & SecurityElement.Escape(text) & "</" & ret & ">")
        Return "<?xml version=""1.0"" encoding=""UTF-8""?><SOAP-ENV:Envelope xmlns:SOAP-ENV=""http://schemas.xmlsoap.org/soap/envelope/"" " &
            "xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance""><SOAP-ENV:Body>" &
            "<ns1:" & op & "Response xmlns:ns1=""" & SecurityElement.Escape(ns) & """>" & value & "</ns1:" & op & "Response></SOAP-ENV:Body></SOAP-ENV:Envelope>"
    End Function

    Function G(ByVal p As Dictionary(Of String, String), ByVal name As String) As String
        Return If(p.ContainsKey(name), p(name), "")
    End Function

    ' A list field: no TAB, CR or LF.
    Function F(ByVal v As Object) As String
        Return RegularExpressions.Regex.Replace(v.ToString(), "[\t\r\n]", " ")
    End Function

    Function Login(ByVal p As Dictionary(Of String, String)) As String
        Dim fields As New Dictionary(Of String, String) From {{"code", "0"}, {"msg", ""}}
        Dim acc As DataTable = Rows("select mid from accounts where name = @n", "@n", G(p, "acc"))
        Dim ops As DataTable = Nothing
        If acc.Rows.Count > 0 Then ops = Rows("select * from adminaccounts where mid = @mid and userid = @u and password = SHA2(@p, 256) and deleted = 0", "@mid", acc.Rows(0)("mid"), "@u", G(p, "op"), "@p", G(p, "pwd"))
        If acc.Rows.Count = 0 Then
            fields("msg") = "Account """ & G(p, "acc") & """ does not exist."
        ElseIf ops.Rows.Count = 0 Then
            fields("msg") = "Wrong operator name or password."
        ElseIf ops.Rows(0)("locked") Then
            fields("msg") = "This operator account is locked."
        Else
            Dim o As DataRow = ops.Rows(0)
            Exec("delete from adminsessions where mid = @mid and adminid = @u; insert into adminsessions set mid = @mid, adminid = @u, intime = UNIX_TIMESTAMP(), usertime = UNIX_TIMESTAMP(), " &
                 "available = @a, inchat = 1, `system` = 'c', os = @os, resolution = @rs, version = @v, randomkey = @k",
                 "@mid", o("mid"), "@u", o("userid"), "@a", If(G(p, "status") = "2", 2, 1), "@os", G(p, "os"), "@rs", G(p, "rs"), "@v", G(p, "version"), "@k", G(p, "key"))
            fields("code") = "1"
            For Each c As String In {"mid", "userid", "name", "id", "email", "opimage"}
                fields(c) = o(c).ToString()
            Next
            fields("audiochat") = If(CInt(o("audiochat")) = 1, "1", "0")
            fields("videochat") = If(CInt(o("videochat")) = 1, "1", "0")
        End If
        Dim sb As New StringBuilder("<return>")
        For Each kv As KeyValuePair(Of String, String) In fields
            sb.Append("<" & kv.Key & ">" & SecurityElement.Escape(kv.Value) & "</" & kv.Key & ">")
        Next
        Return sb.Append("</return>").ToString()
    End Function

    Function Visitor(ByVal mid As String, ByVal sid As String) As DataRow
        Dim t As DataTable = Rows("select * from usersessions where mid = @mid and sid = @sid", "@mid", mid, "@sid", sid)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0))
    End Function

    Function InChat(ByVal v As DataRow) As Boolean
        If v Is Nothing Then Return False
        For Each s As String In statusChat
            If v("status").ToString().StartsWith(s.TrimEnd("%"c)) Then Return True
        Next
        Return False
    End Function

    Function Run(ByVal op As String, ByVal file As String, ByVal p As Dictionary(Of String, String)) As String
        Dim mid As String = G(p, "mid"), sid As String = G(p, "sid"), adminid As String = G(p, "adminid")
        Select Case op
            Case "sendChat"
                ' str1 mid, str2 sid, str3 operator login, str4 operator's shown name, str5 HTML line or "typingop"
                If Not InChat(Visitor(G(p, "str1"), G(p, "str2"))) Then Return "Visitor has left the chat."
                Exec("delete from chatmessages where mid = @mid and sid = @sid and sender = 'operator' and message = 'typingop'; " &
                     "insert into chatmessages set mid = @mid, sid = @sid, sender = 'operator', adminid = @u, name = @n, message = @m, datestamp = UNIX_TIMESTAMP()",
                     "@mid", G(p, "str1"), "@sid", G(p, "str2"), "@u", G(p, "str3"), "@n", G(p, "str4"), "@m", G(p, "str5"))
                Return "1"
            Case "loadVisitors"
                Dim lastid As Integer = 0
                Integer.TryParse(G(p, "lastid"), lastid)
                Dim t As DataTable = Rows("select id, datestamp, name, message from chatmessages where mid = @mid and sid = @sid and sender = 'visitor' and id > @last order by id",
                                         "@mid", mid, "@sid", sid, "@last", lastid)
                Dim lines As New List(Of String)
                For Each r As DataRow In t.Rows
                    Dim m As String = r("message")
                    If m <> "typingvisitor" Then m = HttpUtility.HtmlEncode(m).Replace(vbCrLf, "<br>").Replace(vbLf, "<br>").Replace(vbCr, "<br>")
                    lines.Add(r("id") & vbTab & r("datestamp") & vbTab & F(r("name")) & vbTab & F(m))
                Next
                If t.Rows.Count > 0 Then Exec("update chatmessages set delivered = 1 where mid = @mid and sid = @sid and sender = 'visitor' and id <= @id", "@mid", mid, "@sid", sid, "@id", t.Rows(t.Rows.Count - 1)("id"))
                Return String.Join(vbLf, lines)
            Case "logged"
                Return If(InChat(Visitor(mid, sid)), "open", "closed")
            Case "request"
                Dim v As DataRow = Visitor(mid, sid)
                If v Is Nothing OrElse v("status") = "Left" Then Return "Visitor has left."
                If v("status").ToString().StartsWith("Chat Refused") Then Return "The chat request was cancelled."
                If InChat(v) AndAlso v("adminid") <> adminid Then Return "The chat was already accepted by " & v("adminid") & "."
                Exec("update usersessions set status = @st, adminid = @u, transferred = 0 where mid = @mid and sid = @sid; " &
                     "insert into chatsessions set mid = @mid, sid = @sid, adminid = @u, started = UNIX_TIMESTAMP()",
                     "@st", "Chatting """ & adminid & """", "@u", adminid, "@mid", mid, "@sid", sid)
                Return "1"
            Case "refuse"
                If Visitor(mid, sid) Is Nothing Then Return "Visitor has left."
                Exec("update usersessions set status = 'Chat Refused', adminid = @u where mid = @mid and sid = @sid; delete from requests where mid = @mid and sid = @sid",
                     "@u", adminid, "@mid", mid, "@sid", sid)
                Return "1"
            Case "remove"
                Exec("update chatsessions set ended = UNIX_TIMESTAMP() where mid = @mid and sid = @sid and ended = 0; " &
                     "update usersessions set status = 'Browsing', adminid = '', transferred = 0 where mid = @mid and sid = @sid and adminid = @u and status <> 'Left'",
                     "@mid", mid, "@sid", sid, "@u", adminid)
                Return "1"
            Case "getPrints"
                Dim lines As New List(Of String)
                For Each r As DataRow In Rows("select dated, pageurl, title from footprints where mid = @mid and sid = @sid order by id", "@mid", mid, "@sid", sid).Rows
                    lines.Add(r("dated") & vbTab & F(r("pageurl")) & vbTab & F(r("title")))
                Next
                Return String.Join(vbLf, lines)
            Case "getData"
                Dim o As DataRow = Operator1(mid, adminid)
                If o Is Nothing Then Return ""
                Dim names As New List(Of String)
                For Each r As DataRow In Rows("select id, name from departments where mid = @mid order by id", "@mid", mid).Rows
                    If Array.IndexOf(o("department").ToString().Split(New String() {"::"}, StringSplitOptions.None), r("id").ToString()) >= 0 Then names.Add(r("name"))
                Next
                Return F(o("userid")) & vbTab & F(o("name")) & vbTab & F(o("email")) & vbTab & F(String.Join(", ", names)) & vbTab & F(o("opimage"))
            Case "upData"
                ' str1 mid, str2 operator login, str3 new name, str4 new e-mail
                If G(p, "str3").Trim() = "" Then Return "Please enter a name."
                If Not G(p, "str4") Like "*?@?*" Then Return "Please enter a valid e-mail address."
                If Operator1(G(p, "str1"), G(p, "str2")) Is Nothing Then Return "Operator not found."
                Exec("update adminaccounts set name = @n, email = @e where mid = @mid and userid = @u", "@n", G(p, "str3").Trim(), "@e", G(p, "str4").Trim(), "@mid", G(p, "str1"), "@u", G(p, "str2"))
                Return "1"
            Case "chPass"
                If G(p, "newpwd") = "" Then Return "Please enter a new password."
                If Exec("update adminaccounts set password = SHA2(@new, 256) where mid = @mid and userid = @u and password = SHA2(@old, 256)",
                        "@new", G(p, "newpwd"), "@old", G(p, "oldpwd"), "@mid", mid, "@u", adminid) = 0 Then Return "Current password is wrong."
                Return "1"
            Case "addReply"
                ' id mid, Name/email the visitor, Department the replying operator, visitorid the message answered, chat the reply
                Dim o As DataRow = Operator1(G(p, "id"), G(p, "Department"))
                If o Is Nothing Then Return "Operator not found."
                If Not G(p, "email") Like "*?@?*" Then Return "The visitor left no valid e-mail address."
                SaveMail(o("email"), G(p, "email"), G(p, "subject"), "Dear " & G(p, "Name") & "," & vbCrLf & vbCrLf & G(p, "chat").Replace("<br>", vbCrLf) & vbCrLf & vbCrLf & o("name"), Nothing)
                Return "1"
            Case "sendnow"
                If file <> "sendmessage.php" Then Exit Select
                Dim o As DataRow = Operator1(mid, G(p, "op_name"))
                If o Is Nothing OrElse Operator1(mid, G(p, "to_op_name")) Is Nothing Then Return "Operator not found."
                Exec("insert into offlinemessage set mid = @mid, adminid = @to, name = @n, email = @e, subject = @s, message = @m, dated = UNIX_TIMESTAMP()",
                     "@mid", mid, "@to", G(p, "to_op_name"), "@n", o("name"), "@e", o("email"), "@s", G(p, "subject"), "@m", G(p, "message"))
                Return "Message has been sent."
            Case "startTransOperators"
                Dim s As DataTable = Rows("select available, inchat from adminsessions where mid = @mid and adminid = @u and locked = 0 and deleted = 0", "@mid", mid, "@u", G(p, "to_op_name"))
                If s.Rows.Count = 0 OrElse CInt(s.Rows(0)("available")) = 0 Then Return "offline"
                If CInt(s.Rows(0)("available")) = 2 Then Return "away"
                If CInt(s.Rows(0)("inchat")) = 0 Then Return "offline"
                Dim lines As DataTable = Rows("select sender, name, message, datestamp from chatmessages where mid = @mid and sid = @sid and message not in ('typingop', 'typingvisitor') order by id", "@mid", mid, "@sid", sid)
                If lines.Rows.Count = 0 Then Return "blank"
                Dim html As New StringBuilder()
                For Each r As DataRow In lines.Rows
                    Dim m As String = r("message")
                    If r("sender") = "visitor" Then m = HttpUtility.HtmlEncode(m).Replace(vbLf, "<br>")
                    html.Append("<p><b>" & HttpUtility.HtmlEncode(r("name")) & "</b> (" & New DateTime(1970, 1, 1).AddSeconds(r("datestamp")).ToLocalTime().ToString("HH:mm:ss") & "): " & m & "</p>")
                Next
                Using con As New MySqlConnection(connStr)
                    con.Open()
                    Dim id As Long = 0
                    Using c As MySqlCommand = Cmd(con, "insert into transferchat set mid = @mid, sid = @sid, opfrom = @from, opto = @to, department = @dep, trans = @t, dated = UNIX_TIMESTAMP()",
                                                  {"@mid", mid, "@sid", sid, "@from", G(p, "op_name"), "@to", G(p, "to_op_name"), "@dep", G(p, "dep"), "@t", html.ToString()})
                        c.ExecuteNonQuery()
                        id = c.LastInsertedId
                    End Using
                    Cmd(con, "update usersessions set status = 'Chat Transfered', adminid = @to, transferred = @id where mid = @mid and sid = @sid",
                        {"@to", G(p, "to_op_name"), "@id", id, "@mid", mid, "@sid", sid}).ExecuteNonQuery()
                End Using
                Return "done"
        End Select
        Return "Unknown operation " & op & "."
    End Function
End Module
