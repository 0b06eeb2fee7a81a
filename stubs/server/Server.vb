' Stand-in for the product's web server (the console's SOAP services and plain HTTP pages under
' siteurl), working on the MariaDB database of src/Database/server.sql through MySqlConnector.
' Arguments (all optional): --url http://localhost:8088/  --db "<connection string>"
'   --data <folder for uploads and the mail outbox>  --exe <mivaRix.exe offered for download>
'   --dict /usr/share/hunspell
Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports System.Data
Imports System.Drawing
Imports System.Threading
Imports System.Web

''' <summary>
''' Serves a local HTTP site: Main reads flag and value pairs into the module-level settings and
''' starts an HttpListener on siteUrl, then hands each request to Handle on the thread pool, so the
''' settings are fixed before any handler thread reads them. Handle reads the whole body and routes
''' it three ways: POSTs with an XML content type or a SOAPAction header go to Soap, paths under
''' console/server/ go to Page, and anything else is served from the updates, downloads, dictionary,
''' smilies, geolocation, images or files branches, answering 404 when no branch yields content.
''' Page reads uploads through Multipart, which works on a Latin-1 view of the body so every byte
''' maps to one character and back. It writes uploaded files under dataDir and records operator
''' images in adminaccounts through Rows and Exec, which open a new connection from connStr on each
''' call. Mail goes through SaveMail, which writes .eml files into the outbox folder via the
''' SmtpClient pickup directory.
''' </summary>
Module Server
    Dim siteUrl As String = "http://localhost:8088/"
    Friend connStr As String = "Server=localhost;Port=3306;Database=mivarix;Uid=mivarix;Pwd=mivarix;Allow User Variables=True"
    Dim dataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
    Dim exePath As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../src/bin/Debug/net48/mivaRix.exe"))
    Dim dictDir As String = "/usr/share/hunspell"
    ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Sub Main(ByVal args As String())
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--url" : siteUrl = args(i + 1).TrimEnd("/"c) & "/"
                Case "--db" : connStr = args(i + 1)
                Case "--data" : dataDir = Path.GetFullPath(args(i + 1))
                Case "--exe" : exePath = Path.GetFullPath(args(i + 1))
                Case "--dict" : dictDir = args(i + 1)
            End Select
        Next
        Directory.CreateDirectory(Path.Combine(dataDir, "outbox"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(siteUrl)
        listener.Start()
        Console.WriteLine("Serving " & siteUrl & " (data in " & dataDir & ")")
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(AddressOf Handle, ctx)
        Loop
    End Sub

#Region "database"
    Function Cmd(ByVal con As MySqlConnection, ByVal sql As String, ByVal p As Object()) As MySqlCommand
        Dim c As New MySqlCommand(sql, con)
        For i As Integer = 0 To p.Length - 2 Step 2
            c.Parameters.AddWithValue(CStr(p(i)), p(i + 1))
        Next
        Return c
    End Function

    ' Rows of a query; parameters as name, value pairs.
    Function Rows(ByVal sql As String, ByVal ParamArray p As Object()) As DataTable
        Using con As New MySqlConnection(connStr)
            con.Open()
            Dim t As New DataTable()
            Using r As MySqlDataReader = Cmd(con, sql, p).ExecuteReader()
                t.Load(r)
            End Using
            Return t
        End Using
    End Function

    Function Exec(ByVal sql As String, ByVal ParamArray p As Object()) As Integer
        Using con As New MySqlConnection(connStr)
            con.Open()
            Return Cmd(con, sql, p).ExecuteNonQuery()
        End Using
    End Function

    Function Operator1(ByVal mid As String, ByVal userid As String) As DataRow
        Dim t As DataTable = Rows("select * from adminaccounts where mid = @mid and userid = @u and deleted = 0", "@mid", mid, "@u", userid)
        If t.Rows.Count = 0 Then Return Nothing
        Return t.Rows(0)
    End Function

    Function Now1() As Long
        Return CLng((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds)
    End Function
#End Region

#Region "http"
    Sub Handle(ByVal state As Object)
        Dim ctx As HttpListenerContext = state
        Dim req As HttpListenerRequest = ctx.Request
        Dim res As HttpListenerResponse = ctx.Response
        Try
            Dim body As Byte() = {}
            If req.HasEntityBody Then
                Using ms As New MemoryStream()
                    req.InputStream.CopyTo(ms)
                    body = ms.ToArray()
                End Using
            End If
            Dim rel As String = HttpUtility.UrlDecode(req.Url.AbsolutePath).TrimStart("/"c)
            Dim q As NameValueCollection = HttpUtility.ParseQueryString(req.Url.Query, Encoding.UTF8)
            Dim file As String = rel.Substring(rel.LastIndexOf("/"c) + 1)
            Console.WriteLine(req.HttpMethod & " " & rel)
            If req.HttpMethod = "POST" AndAlso ((If(req.ContentType, "")).Contains("xml") OrElse req.Headers("SOAPAction") IsNot Nothing) Then
                Send(res, Soap(file, Encoding.UTF8.GetString(body)), "text/xml; charset=utf-8")
            ElseIf rel.StartsWith("console/server/") Then
                Send(res, Page(file, q, req.ContentType, body), "text/plain; charset=utf-8")
            Else
                Dim content As Byte() = Nothing, type As String = "application/octet-stream"
                Dim parts As String() = rel.Split("/"c)
                Select Case parts(0)
                    Case "updates"
                        If IO.File.Exists(exePath) Then content = Encoding.ASCII.GetBytes(Reflection.AssemblyName.GetAssemblyName(exePath).Version.ToString()) : type = "text/plain"
                    Case "downloads"
                        If file = "mivaRix.exe" AndAlso IO.File.Exists(exePath) Then content = IO.File.ReadAllBytes(exePath)
                    Case "dictionary"
                        Dim f As String = Path.Combine(dictDir, file)
                        If RegularExpressions.Regex.IsMatch(file, "^[A-Za-z_]+\.(dic|aff)$") AndAlso IO.File.Exists(f) Then content = IO.File.ReadAllBytes(f)
                    Case "smilies"
                        If file.EndsWith(".gif") Then content = Smiley() : type = "image/gif"
                    Case "geolocation"
                        content = Encoding.UTF8.GetBytes(MapPage(q("account"))) : type = "text/html; charset=utf-8"
                    Case "images", "files"
                        Dim f As String = Path.GetFullPath(Path.Combine(dataDir, rel))
                        If f.StartsWith(dataDir & "/") AndAlso IO.File.Exists(f) Then content = IO.File.ReadAllBytes(f)
                End Select
                If content Is Nothing Then
                    res.StatusCode = 404
                    content = Encoding.ASCII.GetBytes("Not found")
                End If
                res.ContentType = type
                res.ContentLength64 = content.Length
                res.OutputStream.Write(content, 0, content.Length)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
            Try
                res.StatusCode = 500
            Catch
            End Try
        Finally
            Try
                res.Close()
            Catch
            End Try
        End Try
    End Sub

    Sub Send(ByVal res As HttpListenerResponse, ByVal text As String, ByVal type As String)
        Dim b As Byte() = Encoding.UTF8.GetBytes(text)
        res.ContentType = type
        res.ContentLength64 = b.Length
        res.OutputStream.Write(b, 0, b.Length)
    End Sub

    ' Parts of a multipart body: name -> (filename, bytes). Part headers may end with LF only.
    Function Multipart(ByVal contentType As String, ByVal body As Byte()) As Dictionary(Of String, KeyValuePair(Of String, Byte()))
        Dim result As New Dictionary(Of String, KeyValuePair(Of String, Byte()))
        Dim m As RegularExpressions.Match = RegularExpressions.Regex.Match(If(contentType, ""), "boundary=""?([^"";]+)")
        If Not m.Success Then Return result
        Dim text As String = Latin1.GetString(body)
        For Each part As String In text.Split(New String() {"--" & m.Groups(1).Value}, StringSplitOptions.None)
            Dim crlf As Integer = part.IndexOf(vbCrLf & vbCrLf), lf As Integer = part.IndexOf(vbLf & vbLf)
            Dim sep As Integer = If(lf >= 0 AndAlso (crlf < 0 OrElse lf < crlf), lf + 2, If(crlf >= 0, crlf + 4, -1))
            If sep < 0 Then Continue For
            Dim head As String = part.Substring(0, sep)
            Dim data As String = part.Substring(sep)
            If data.EndsWith(vbCrLf) Then data = data.Substring(0, data.Length - 2) Else If data.EndsWith(vbLf) Then data = data.Substring(0, data.Length - 1)
            Dim n As RegularExpressions.Match = RegularExpressions.Regex.Match(head, "name=""([^""]*)""")
            Dim fn As RegularExpressions.Match = RegularExpressions.Regex.Match(head, "filename=""([^""]*)""")
            If n.Success Then result(n.Groups(1).Value) = New KeyValuePair(Of String, Byte())(If(fn.Success, Path.GetFileName(Encoding.UTF8.GetString(Latin1.GetBytes(fn.Groups(1).Value)).Replace("\", "/")), ""), Latin1.GetBytes(data))
        Next
        Return result
    End Function

    ' The first file of a multipart body, or Nothing.
    Function Upload(ByVal contentType As String, ByVal body As Byte()) As KeyValuePair(Of String, Byte())?
        For Each kv As KeyValuePair(Of String, KeyValuePair(Of String, Byte())) In Multipart(contentType, body)
            If kv.Value.Key <> "" Then Return kv.Value
        Next
        Return Nothing
    End Function

    ' Plain HTTP pages under console/server/; the reply text is shown to the operator.
    Function Page(ByVal file As String, ByVal q As NameValueCollection, ByVal contentType As String, ByVal body As Byte()) As String
        Select Case file
            Case "uploadProfileImageNew.php"
                Dim up = Upload(contentType, body)
                Dim ext As String = If(up.HasValue, Path.GetExtension(up.Value.Key).ToLower(), "")
                If (ext <> ".jpg" AndAlso ext <> ".gif") OrElse up.Value.Value.Length > 1048576 OrElse Operator1(q("mid"), q("adminid")) Is Nothing Then Return "0"
                Dim name As String = q("mid") & "_" & RegularExpressions.Regex.Replace(q("adminid"), "[^A-Za-z0-9_.-]", "_") & "_" & Now1() & ext
                Directory.CreateDirectory(Path.Combine(dataDir, "images"))
                IO.File.WriteAllBytes(Path.Combine(dataDir, "images", name), up.Value.Value)
                Exec("update adminaccounts set opimage = @img where mid = @mid and userid = @u", "@img", siteUrl & "images/" & name, "@mid", q("mid"), "@u", q("adminid"))
                Return siteUrl & "images/" & name
            Case "updateProfileImageNew.php"
                Dim f As NameValueCollection = HttpUtility.ParseQueryString(Encoding.UTF8.GetString(body), Encoding.UTF8)
                If f("uploadlink") = "" Then Return ""
                If Exec("update adminaccounts set opimage = @img where mid = @mid and userid = @u and deleted = 0", "@img", f("uploadlink"), "@mid", f("m_id"), "@u", f("oName")) = 0 AndAlso Operator1(f("m_id"), f("oName")) Is Nothing Then Return ""
                Return f("uploadlink")
            Case "uploadFile.php"
                Dim up = Upload(contentType, body)
                If Not up.HasValue OrElse Operator1(q("mid"), q("adminid")) Is Nothing Then Return "0"
                Dim folder As String = Guid.NewGuid().ToString("N")
                Directory.CreateDirectory(Path.Combine(dataDir, "files", folder))
                IO.File.WriteAllBytes(Path.Combine(dataDir, "files", folder, up.Value.Key), up.Value.Value)
                Return siteUrl & "files/" & folder & "/" & Uri.EscapeDataString(up.Value.Key)
            Case "SendLogs.php"
                Dim acc As DataTable = Rows("select email from accounts where name = @n", "@n", q("account"))
                If acc.Rows.Count = 0 Then Return "Account not found."
                If Not Upload(contentType, body).HasValue Then Return "No logs have arrived."
                SaveMail(acc.Rows(0)("email"), acc.Rows(0)("email"), "Error logs of operator " & q("operator"), "Error logs of operator " & q("operator") & " (account " & q("account") & ").", Upload(contentType, body))
                Return "Logs have been sent. Thank you."
            Case "sendTranscriptsEmail.php", "sendChatConversation.php"
                Dim op As DataRow = Operator1(q("mid"), q("adminid"))
                If op Is Nothing Then Return "Operator not found."
                If Not q("mailto") Like "*?@?*" Then Return "Please give a valid e-mail address."
                SaveMail(op("email"), q("mailto"), q("subject"), If(q("message"), ""), Upload(contentType, body))
                Return "Mail has been sent to " & q("mailto") & "."
        End Select
        Return "Unknown request."
    End Function

    ' No mail server here: each mail is written as an .eml file into the outbox folder.
    Sub SaveMail(ByVal from As String, ByVal mailto As String, ByVal subject As String, ByVal text As String, ByVal attach As KeyValuePair(Of String, Byte())?)
        Using msg As New Net.Mail.MailMessage(If(from = "", "console@localhost", from), mailto, If(subject, ""), text)
            msg.BodyEncoding = New UTF8Encoding(False)
            If attach.HasValue Then msg.Attachments.Add(New Net.Mail.Attachment(New MemoryStream(attach.Value.Value), attach.Value.Key))
            Dim smtp As New Net.Mail.SmtpClient() With {.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = Path.Combine(dataDir, "outbox")}
            smtp.Send(msg)
        End Using
    End Sub

    ' A small smiling face.
    Function Smiley() As Byte()
        Using bmp As New Bitmap(19, 19), g As Graphics = Graphics.FromImage(bmp), ms As New MemoryStream()
            g.Clear(Color.White)
            g.FillEllipse(Brushes.Gold, 1, 1, 16, 16)
            g.DrawEllipse(Pens.DarkGoldenrod, 1, 1, 16, 16)
            g.FillEllipse(Brushes.Black, 6, 6, 2, 3)
            g.FillEllipse(Brushes.Black, 11, 6, 2, 3)
            g.DrawArc(Pens.Black, 5, 7, 9, 6, 20, 140)
            bmp.Save(ms, Imaging.ImageFormat.Gif)
            Return ms.ToArray()
        End Using
    End Function

    ' The account's visitors now on the site with their places; clearOverlays/showOverlays hide and show them.
    Function MapPage(ByVal account As String) As String
        Dim sb As New StringBuilder("<html><head><script>function clearOverlays(){document.getElementById('v').style.display='none';}" &
            "function showOverlays(){document.getElementById('v').style.display='';}</script></head><body><table id=v border=1>" &
            "<tr><th>Visitor</th><th>Country</th><th>City</th><th>Latitude</th><th>Longitude</th></tr>")
        For Each r As DataRow In Rows("select u.* from usersessions u join accounts a on a.mid = u.mid where a.name = @a and u.usertime >= UNIX_TIMESTAMP() - 120", "@a", If(account, "")).Rows
            sb.Append("<tr>")
            For Each c As String In {"name", "country_name", "city_name", "latitude", "longitude"}
                sb.Append("<td>" & HttpUtility.HtmlEncode(If(c = "name" AndAlso r(c) = "", r("userip"), r(c))) & "</td>")
            Next
            sb.Append("</tr>")
        Next
        Return sb.Append("</table></body></html>").ToString()
    End Function
#End Region
End Module
