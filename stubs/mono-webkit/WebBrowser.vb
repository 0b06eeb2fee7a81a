' A stand-in for the browser engine behind Mono's WinForms WebBrowser: System.Windows.Forms loads the
' assembly "mono-webkit" (type Mono.WebKit.WebBrowser) when MONO_BROWSER_ENGINE=webkit is set.
' It keeps the page as HTML text, fetched from a local file or an http(s) address, and shows that text plainly in a
' read-only text box filling the control: no layout, no styles, no scripts.
' Members that no caller reaches throw NotSupportedException.
Imports System.Collections
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit

    ''' <summary>What Mono creates by name and casts to IWebBrowser. Visual Basic cannot declare IWebBrowser's
    ''' CreateNewWindow event (its delegate returns a value), so this class cannot implement IWebBrowser itself:
    ''' creating it yields a proxy (see EngineProxy) that answers for IWebBrowser and passes the calls to an Engine.</summary>
    <EngineActivation>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    Friend Class EngineActivationAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return CType(New EngineProxy(serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ''' <summary>Stands for IWebBrowser: each call goes to the Engine member of the same name and signature.
    ''' Handlers for events the Engine does not have are accepted and dropped (those events never fire here);
    ''' any other member the Engine does not have throws NotSupportedException.</summary>
    Friend Class EngineProxy
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly engine As New Engine()

        Friend Sub New(serverType As Type)
            MyBase.New(serverType)
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser)
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            Dim ctor = TryCast(msg, IConstructionCallMessage)
            If ctor IsNot Nothing Then Return EnterpriseServicesHelper.CreateConstructionReturnMessage(ctor, CType(GetTransparentProxy(), MarshalByRefObject))
            Dim c = CType(msg, IMethodCallMessage)
            Dim m = GetType(Engine).GetMethod(c.MethodName, CType(c.MethodSignature, Type()))
            Try
                If m IsNot Nothing Then Return New ReturnMessage(m.Invoke(engine, c.Args), Nothing, 0, c.LogicalCallContext, c)
                If c.MethodName.StartsWith("add_") OrElse c.MethodName.StartsWith("remove_") Then Return New ReturnMessage(Nothing, Nothing, 0, c.LogicalCallContext, c)
                Return New ReturnMessage(Engine.NS(), c)
            Catch ex As TargetInvocationException
                Return New ReturnMessage(ex.InnerException, c)
            End Try
        End Function
    End Class

    ''' <summary>The engine of one WinForms WebBrowser control (IWebBrowser's members by name, see EngineProxy);
    ''' it is also the control's window and navigation.</summary>
    Friend Class Engine
        Implements IWindow, INavigation

        Private Const Blank As String = "<html><head></head><body></body></html>"
        Private ReadOnly doc As Doc
        Private ReadOnly loads As New Queue(Of String)
        Private raising As Boolean
        Private view As Windows.Forms.TextBox

        Public Sub New()
            doc = New Doc(Me)
        End Sub

        Friend Shared Function NS() As System.Exception
            Return New NotSupportedException("not supported by the mono-webkit stand-in")
        End Function

        ' The new text is in place: tell WinForms the load finished (its Document gets ready, DocumentCompleted fires).
        ' A load started from a DocumentCompleted handler is reported after that handler returns.
        Friend Sub Done(uri As String)
            loads.Enqueue(uri)
            If raising Then Return
            raising = True
            Try
                While loads.Count > 0
                    RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(loads.Dequeue()))
                End While
            Finally
                loads.Clear()
                raising = False
            End Try
        End Sub

        Public Event LoadFinished As LoadFinishedEventHandler

        ' WinForms wires its event handlers only when this returns True. Raise nothing here.
        ' A control that is never disposed calls Shutdown from its finalizer, and under Mono a call through the
        ' proxy on the finalizer thread kills the process; that call is all the finalizer does, so it is switched off.
        ' The page's text is shown in a text box put in the control.
        Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
            Dim control = Windows.Forms.Control.FromHandle(handle)
            If control IsNot Nothing Then
                GC.SuppressFinalize(control)
                view = New Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = Windows.Forms.ScrollBars.Vertical, .Dock = Windows.Forms.DockStyle.Fill}
                control.Controls.Add(view)
                Show(doc.Html, False)
            End If
            Return True
        End Function

        ' The page as plain text: head, scripts and styles left out, line-ending tags as line breaks, table cells apart
        ' by a tab, other tags dropped, entities decoded. Text written to the page is scrolled to (a chat's newest line).
        Friend Sub Show(html As String, toEnd As Boolean)
            If view Is Nothing Then Return
            Dim t = Regex.Replace(html, "<(head|script|style)\b.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            t = Regex.Replace(Regex.Replace(t, "\s+", " "), "<br\b[^>]*>|</(p|div|tr|li|h\d|table)\s*>", vbCrLf, RegexOptions.IgnoreCase)
            t = Regex.Replace(Regex.Replace(t, "</t[dh]\s*>", vbTab, RegexOptions.IgnoreCase), "<[^>]*>", "")
            view.Text = WebUtility.HtmlDecode(t)
            If toEnd Then
                view.Select(view.TextLength, 0)
                view.ScrollToCaret()
            End If
        End Sub

        ' Nothing else is drawn: activation, focus, size, scrolling and shutdown need no work.
        Public Sub Activate()
        End Sub

        Public Sub Deactivate()
        End Sub

        Public Sub FocusIn(focus As FocusOption)
        End Sub

        Public Sub FocusOut()
        End Sub

        Public Sub Shutdown()
        End Sub

        Public Sub Resize(width As Integer, height As Integer)
        End Sub

        Public Sub ScrollTo(x As Integer, y As Integer) Implements IWindow.ScrollTo
        End Sub

        Public ReadOnly Property Document As IDocument Implements IWindow.Document
            Get
                Return doc
            End Get
        End Property

        Public ReadOnly Property Window As IWindow
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Navigation As INavigation
            Get
                Return Me
            End Get
        End Property

        ' A local file (path or file: URI; backslashes are taken as slashes) is read, an http(s) address's text is fetched
        ' (UTF-8; a failed fetch gives a blank page at that address); about: and anything else give a blank page.
        Public Sub Go(url As String) Implements INavigation.Go
            Dim p As String = If(url, "")
            If p.StartsWith("http:", StringComparison.OrdinalIgnoreCase) OrElse p.StartsWith("https:", StringComparison.OrdinalIgnoreCase) Then
                Dim text = Blank
                Try
                    Using client As New WebClient With {.Encoding = Encoding.UTF8}
                        text = client.DownloadString(p)
                    End Using
                Catch ex As WebException
                End Try
                doc.Load(text, p)
                Return
            End If
            If p.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then p = New Uri(p).LocalPath
            If Not File.Exists(p) Then p = p.Replace("\"c, "/"c)
            If File.Exists(p) Then
                p = Path.GetFullPath(p)
                doc.Load(File.ReadAllText(p), New Uri(p).AbsoluteUri)
            Else
                doc.Load(Blank, "about:blank")
            End If
        End Sub

        Public Sub Open(url As String) Implements IWindow.Open
            Throw NS()
        End Sub

        Public Sub NoAction() Implements IWindow.Focus, INavigation.Home, INavigation.Stop
            Throw NS()
        End Sub

        ' WinForms reloads a browser whose window is disabled or enabled again (a modal dialog opens or
        ' closes) and waits for the load to finish: the text is already in place, so it is reported at once.
        Public Sub Reload() Implements INavigation.Reload
            Done(doc.Url)
        End Sub

        ' WebBrowser.Refresh: an http(s) page is fetched again from the server; other text is reported at once.
        Public Sub Reload(opt As ReloadOption) Implements INavigation.Reload
            If doc.Url.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then Go(doc.Url) Else Done(doc.Url)
        End Sub

        Public Sub NoGo(index As Integer) Implements INavigation.Go
            Throw NS()
        End Sub

        Public Sub NoGo(index As Integer, relative As Boolean) Implements INavigation.Go
            Throw NS()
        End Sub

        Public Sub NoGo(url As String, flags As LoadFlags) Implements INavigation.Go
            Throw NS()
        End Sub

        Public Function NoStep() As Boolean Implements INavigation.Back, INavigation.Forward
            Throw NS()
        End Function

        Public Sub NoHandler(name As String, handler As EventHandler) Implements IWindow.AttachEventHandler, IWindow.DetachEventHandler
            Throw NS()
        End Sub

        Public Overrides Function Equals(obj As Object) As Boolean Implements IWindow.Equals
            Return MyBase.Equals(obj)
        End Function

        Public Overrides Function GetHashCode() As Integer Implements IWindow.GetHashCode
            Return MyBase.GetHashCode()
        End Function

        Public ReadOnly Property NoFlag As Boolean Implements INavigation.CanGoBack, INavigation.CanGoForward
            Get
                Throw NS()
            End Get
        End Property

        Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount
            Get
                Throw NS()
            End Get
        End Property

        Public ReadOnly Property Frames As IWindowCollection Implements IWindow.Frames
            Get
                Throw NS()
            End Get
        End Property

        Public ReadOnly Property History As IHistory Implements IWindow.History
            Get
                Throw NS()
            End Get
        End Property

        Public Property Name As String Implements IWindow.Name
            Get
                Throw NS()
            End Get
            Set(value As String)
                Throw NS()
            End Set
        End Property

        Public ReadOnly Property NoWindow As IWindow Implements IWindow.Parent, IWindow.Top
            Get
                Throw NS()
            End Get
        End Property

        Public ReadOnly Property StatusText As String Implements IWindow.StatusText
            Get
                Throw NS()
            End Get
        End Property

        ' WinForms adds Load/Unload handlers on every Document.Window access and never removes them,
        ' and nothing here ever fires these: keep no handler.
        Public Custom Event Dropped As EventHandler Implements IWindow.Load, IWindow.Unload,
            IWindow.Error, IWindow.OnBlur, IWindow.OnFocus, IWindow.Scroll
            AddHandler(value As EventHandler)
            End AddHandler
            RemoveHandler(value As EventHandler)
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event
    End Class

    ''' <summary>What every DOM node shares; the few members with real work are overridden.</summary>
    Friend MustInherit Class Node
        Implements INode

        Public Overridable Function AppendChild(child As INode) As INode Implements INode.AppendChild
            Throw Engine.NS()
        End Function

        Public Overridable Function RemoveChild(child As INode) As INode Implements INode.RemoveChild
            Throw Engine.NS()
        End Function

        Public Function NoChild(newChild As INode, oldChild As INode) As INode Implements INode.InsertBefore, INode.ReplaceChild
            Throw Engine.NS()
        End Function

        Public Sub NoHandler(name As String, handler As [Delegate]) Implements INode.AttachEventHandler, INode.DetachEventHandler
            Throw Engine.NS()
        End Sub

        Public Sub NoHandler(name As String, handler As EventHandler) Implements INode.AttachEventHandler, INode.DetachEventHandler
            Throw Engine.NS()
        End Sub

        Public Sub FireEvent(name As String) Implements INode.FireEvent
            Throw Engine.NS()
        End Sub

        Public Overrides Function Equals(obj As Object) As Boolean Implements INode.Equals
            Return MyBase.Equals(obj)
        End Function

        Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode
            Return MyBase.GetHashCode()
        End Function

        Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public Overridable ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property NoNode As INode Implements INode.FirstChild, INode.LastChild, INode.Next, INode.Parent, INode.Previous
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property LocalName As String Implements INode.LocalName
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property Owner As IDocument Implements INode.Owner
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property NodeKind As NodeType Implements INode.Type
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public Overridable Property Value As String Implements INode.Value
            Get
                Throw Engine.NS()
            End Get
            Set(value As String)
                Throw Engine.NS()
            End Set
        End Property

        ' Nothing is drawn, so no mouse, key or focus event ever fires: handlers are accepted and dropped.
        Public Custom Event Dropped As NodeEventHandler Implements INode.Click, INode.DoubleClick, INode.KeyDown, INode.KeyPress,
            INode.KeyUp, INode.MouseDown, INode.MouseEnter, INode.MouseLeave, INode.MouseMove, INode.MouseOver, INode.MouseUp,
            INode.OnBlur, INode.OnFocus
            AddHandler(value As NodeEventHandler)
            End AddHandler
            RemoveHandler(value As NodeEventHandler)
            End RemoveHandler
            RaiseEvent(sender As Object, e As NodeEventArgs)
            End RaiseEvent
        End Event
    End Class

    ''' <summary>The page: its whole HTML text and the address it came from.</summary>
    Friend Class Doc
        Inherits Node
        Implements IDocument

        ' Write is called for every chat line, so the text is kept in a StringBuilder together with the place
        ' where the last Write ended (-1: look it up again), and as a string until the next Write.
        Private ReadOnly page As New StringBuilder()
        Private writeAt As Integer = -1
        Private cached As String = ""
        Private address As String = "about:blank"
        Private ReadOnly host As Engine

        Friend Sub New(host As Engine)
            Me.host = host
        End Sub

        ' Replaces the page, then reports the load.
        Friend Sub Load(text As String, uri As String)
            Html = text
            address = uri
            host.Done(uri)
        End Sub

        Friend Property Html As String
            Get
                If cached Is Nothing Then
                    cached = page.ToString()
                    page.Clear().Append(cached)
                End If
                Return cached
            End Get
            Set(value As String)
                cached = If(value, "")
                page.Clear().Append(cached)
                writeAt = -1
                host.Show(cached, False)
            End Set
        End Property

        ' Where Write adds text: before </body>, else before </html>, else at the end.
        Friend Function WritePoint() As Integer
            Dim i = Html.LastIndexOf("</body", StringComparison.OrdinalIgnoreCase)
            If i < 0 Then i = Html.LastIndexOf("</html", StringComparison.OrdinalIgnoreCase)
            Return If(i < 0, Html.Length, i)
        End Function

        Private ReadOnly Property HtmlTag As Elem
            Get
                Return New Elem(Me, "html", 0)
            End Get
        End Property

        Public Sub Write(text As String) Implements IDocument.Write
            If writeAt < 0 Then writeAt = WritePoint()
            page.Insert(writeAt, text)
            writeAt += If(text, "").Length
            cached = Nothing
            host.Show(Html, True)
        End Sub

        Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
            Get
                Return New Elem(Me, "html", -1)
            End Get
        End Property

        Public ReadOnly Property Body As IElement Implements IDocument.Body
            Get
                Return New Elem(Me, "body", 0)
            End Get
        End Property

        ' HTML and BODY are always there, written in the text or not.
        Public Function GetElementsByTagName(name As String) As IElementCollection Implements IDocument.GetElementsByTagName
            Dim tag = name.ToLowerInvariant()
            Dim count = Elem.StartTag(tag).Matches(Html).Count
            If count = 0 AndAlso (tag = "html" OrElse tag = "body") Then count = 1
            Dim list As New ElemList()
            For i = 0 To count - 1
                list.Add(New Elem(Me, tag, i))
            Next
            Return list
        End Function

        ' The document's attributes are those of its <html> tag (WinForms keeps RightToLeft there as "dir").
        Public Overrides ReadOnly Property Attributes As IAttributeCollection
            Get
                Return New AttrList(HtmlTag)
            End Get
        End Property

        Public Function CreateAttribute(name As String) As IAttribute Implements IDocument.CreateAttribute
            Return New Attr(Nothing, name)
        End Function

        Public Overrides Function AppendChild(child As INode) As INode
            Dim a = TryCast(child, Attr)
            If a Is Nothing Then Throw Engine.NS()
            a.Attach(HtmlTag)
            Return a
        End Function

        Public Overrides Function RemoveChild(child As INode) As INode
            Dim a = TryCast(child, Attr)
            If a Is Nothing Then Throw Engine.NS()
            HtmlTag.RemoveAttribute(a.Name)
            Return a
        End Function

        Public ReadOnly Property Url As String Implements IDocument.Url
            Get
                Return address
            End Get
        End Property

        ' No script runs here, so there is never a result.
        Public Function InvokeScript(script As String) As String Implements IDocument.InvokeScript
            Return Nothing
        End Function

        Public Overrides Function GetHashCode() As Integer Implements IDocument.GetHashCode
            Return MyBase.GetHashCode()
        End Function

        Public Function NoElement(name As String) As IElement Implements IDocument.CreateElement, IDocument.GetElementById
            Throw Engine.NS()
        End Function

        Public Function GetElement(x As Integer, y As Integer) As IElement Implements IDocument.GetElement
            Throw Engine.NS()
        End Function

        Public ReadOnly Property Active As IElement Implements IDocument.Active
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public Property NoText As String Implements IDocument.ActiveLinkColor, IDocument.BackColor, IDocument.Background,
            IDocument.Charset, IDocument.Cookie, IDocument.ForeColor, IDocument.LinkColor, IDocument.Title, IDocument.VisitedLinkColor
            Get
                Throw Engine.NS()
            End Get
            Set(value As String)
                Throw Engine.NS()
            End Set
        End Property

        Public ReadOnly Property NoElements As IElementCollection Implements IDocument.Anchors, IDocument.Applets,
            IDocument.Forms, IDocument.Images, IDocument.Links
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property DocType As IDocumentType Implements IDocument.DocType
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property Domain As String Implements IDocument.Domain
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property Implementation As IDOMImplementation Implements IDocument.Implementation
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property Window As IWindow Implements IDocument.Window
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped
    End Class

    ''' <summary>An element seen through the text: the n-th &lt;tag ...&gt; of the page.
    ''' n = -1 is the document element: the html element whose outer HTML is the whole page.</summary>
    Friend Class Elem
        Inherits Node
        Implements IElement

        Private Shared ReadOnly AttrPattern As New Regex("\s+([^\s=/>""']+)(?:\s*=\s*(?:""(?<v>[^""]*)""|'(?<v>[^']*)'|(?<v>[^\s>""']+)))?")
        Private ReadOnly doc As Doc
        Private ReadOnly tag As String
        Private ReadOnly n As Integer

        Friend Sub New(doc As Doc, tag As String, n As Integer)
            Me.doc = doc
            Me.tag = tag
            Me.n = n
        End Sub

        ' A start tag; quoted values may hold ">".
        Friend Shared Function StartTag(tag As String) As Regex
            Return New Regex("<" & Regex.Escape(tag) & "(?=[\s/>])(?:""[^""]*""|'[^']*'|[^""'>])*>", RegexOptions.IgnoreCase)
        End Function

        ' This element's start tag, or Nothing when the text has none.
        Private Function Found() As Match
            Dim m = StartTag(tag).Match(doc.Html)
            For i = 1 To n
                m = m.NextMatch()
            Next
            Return If(m.Success, m, Nothing)
        End Function

        Private Function FindAttribute(m As Match, name As String) As Match
            If m Is Nothing Then Return Nothing
            For Each a As Match In AttrPattern.Matches(m.Value)
                If String.Equals(a.Groups(1).Value, name, StringComparison.OrdinalIgnoreCase) Then Return a
            Next
            Return Nothing
        End Function

        Friend Function AttributeNames() As List(Of String)
            Dim names As New List(Of String)
            Dim m = Found()
            If m IsNot Nothing Then
                For Each a As Match In AttrPattern.Matches(m.Value)
                    names.Add(a.Groups(1).Value)
                Next
            End If
            Return names
        End Function

        ' Where the content of this element lies in the text: [a, b).
        Private Sub Inner(ByRef a As Integer, ByRef b As Integer)
            Dim html = doc.Html
            Dim m = Found()
            If m IsNot Nothing Then
                a = m.Index + m.Length
                b = html.Length
                Dim depth = 0
                Dim t = New Regex("<(/?)" & Regex.Escape(tag) & "(?=[\s/>])", RegexOptions.IgnoreCase).Match(html, a)
                While t.Success
                    If t.Groups(1).Value = "" Then
                        depth += 1
                    ElseIf depth = 0 Then
                        b = t.Index
                        Exit While
                    Else
                        depth -= 1
                    End If
                    t = t.NextMatch()
                End While
            ElseIf tag = "body" Then
                ' no <body>: what follows the head (or the <html> tag), up to where Write adds text
                a = html.IndexOf("</head>", StringComparison.OrdinalIgnoreCase)
                If a >= 0 Then
                    a += 7
                Else
                    Dim h = StartTag("html").Match(html)
                    a = If(h.Success, h.Index + h.Length, 0)
                End If
                b = Math.Max(a, doc.WritePoint())
            Else
                a = 0
                b = html.Length
            End If
        End Sub

        Public Function GetAttribute(name As String) As String Implements IElement.GetAttribute
            Dim a = FindAttribute(Found(), name)
            Return If(a Is Nothing, "", WebUtility.HtmlDecode(a.Groups("v").Value))
        End Function

        Public Sub SetAttribute(name As String, value As String) Implements IElement.SetAttribute
            Dim m = Found()
            If m Is Nothing Then
                ' a page without <html> or <body>: the tag is written around what it holds
                Dim a, b As Integer
                Inner(a, b)
                doc.Html = doc.Html.Insert(b, "</" & tag & ">").Insert(a, "<" & tag & ">")
                m = Found()
            End If
            Dim text = " " & name & "=""" & WebUtility.HtmlEncode(value) & """"
            Dim old = FindAttribute(m, name)
            If old Is Nothing Then
                doc.Html = doc.Html.Insert(m.Index + 1 + tag.Length, text)
            Else
                doc.Html = doc.Html.Remove(m.Index + old.Index, old.Length).Insert(m.Index + old.Index, text)
            End If
        End Sub

        Friend Sub RemoveAttribute(name As String)
            Dim m = Found()
            Dim a = FindAttribute(m, name)
            If a IsNot Nothing Then doc.Html = doc.Html.Remove(m.Index + a.Index, a.Length)
        End Sub

        Public Property InnerHTML As String Implements IElement.InnerHTML
            Get
                Dim a, b As Integer
                Inner(a, b)
                Return doc.Html.Substring(a, b - a)
            End Get
            Set(value As String)
                Dim a, b As Integer
                Inner(a, b)
                doc.Html = doc.Html.Remove(a, b - a).Insert(a, If(value, ""))
            End Set
        End Property

        ' On the document element: the whole page. Setting it loads a new page (WinForms' DocumentText).
        Public Property OuterHTML As String Implements IElement.OuterHTML
            Get
                If n >= 0 Then Throw Engine.NS()
                Return doc.Html
            End Get
            Set(value As String)
                If n >= 0 Then Throw Engine.NS()
                doc.Load(value, "about:blank")
            End Set
        End Property

        Public Overrides Function GetHashCode() As Integer Implements IElement.GetHashCode
            Return MyBase.GetHashCode()
        End Function

        Public Overloads Function AppendChild(child As IElement) As IElement Implements IElement.AppendChild
            Throw Engine.NS()
        End Function

        Public Sub NoAction() Implements IElement.Blur, IElement.Focus
            Throw Engine.NS()
        End Sub

        Public Function GetElementsByTagName(name As String) As IElementCollection Implements IElement.GetElementsByTagName
            Throw Engine.NS()
        End Function

        Public Function HasAttribute(name As String) As Boolean Implements IElement.HasAttribute
            Throw Engine.NS()
        End Function

        Public Sub ScrollIntoView(alignWithTop As Boolean) Implements IElement.ScrollIntoView
            Throw Engine.NS()
        End Sub

        Public ReadOnly Property NoElements As IElementCollection Implements IElement.All, IElement.Children
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property NoSize As Integer Implements IElement.ClientHeight, IElement.ClientWidth, IElement.OffsetHeight,
            IElement.OffsetLeft, IElement.OffsetTop, IElement.OffsetWidth, IElement.ScrollHeight, IElement.ScrollWidth
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public Property NoNumber As Integer Implements IElement.ScrollLeft, IElement.ScrollTop, IElement.TabIndex
            Get
                Throw Engine.NS()
            End Get
            Set(value As Integer)
                Throw Engine.NS()
            End Set
        End Property

        Public Property NoText As String Implements IElement.InnerText, IElement.OuterText, IElement.Style
            Get
                Throw Engine.NS()
            End Get
            Set(value As String)
                Throw Engine.NS()
            End Set
        End Property

        Public Property Disabled As Boolean Implements IElement.Disabled
            Get
                Throw Engine.NS()
            End Get
            Set(value As Boolean)
                Throw Engine.NS()
            End Set
        End Property

        Public ReadOnly Property ContentStream As Stream Implements IElement.ContentStream
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property OffsetParent As IElement Implements IElement.OffsetParent
            Get
                Throw Engine.NS()
            End Get
        End Property

        Public ReadOnly Property TagName As String Implements IElement.TagName
            Get
                Throw Engine.NS()
            End Get
        End Property
    End Class

    ''' <summary>An attribute of an element's start tag, or a new one not added yet (no owner).</summary>
    Friend Class Attr
        Inherits Node
        Implements IAttribute

        Private holder As Elem
        Private pending As String

        Friend Sub New(owner As Elem, name As String)
            holder = owner
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String Implements IAttribute.Name

        Friend Sub Attach(element As Elem)
            element.SetAttribute(Name, pending)
            holder = element
        End Sub

        Public Overrides Property Value As String
            Get
                Return If(holder Is Nothing, pending, holder.GetAttribute(Name))
            End Get
            Set(value As String)
                If holder Is Nothing Then pending = value Else holder.SetAttribute(Name, value)
            End Set
        End Property

        Public Overrides Function GetHashCode() As Integer Implements IAttribute.GetHashCode
            Return MyBase.GetHashCode()
        End Function
    End Class

    ''' <summary>Elements found by GetElementsByTagName (WinForms copies them out by enumerating).</summary>
    Friend Class ElemList
        Inherits ArrayList
        Implements IElementCollection

        Public Property NoNode(index As Integer) As INode Implements INodeList.Item
            Get
                Throw Engine.NS()
            End Get
            Set(value As INode)
                Throw Engine.NS()
            End Set
        End Property

        Public Property NoElement(index As Integer) As IElement Implements IElementCollection.Item
            Get
                Throw Engine.NS()
            End Get
            Set(value As IElement)
                Throw Engine.NS()
            End Set
        End Property

        Public Overrides Function GetHashCode() As Integer Implements INodeList.GetHashCode, IElementCollection.GetHashCode
            Return MyBase.GetHashCode()
        End Function
    End Class

    ''' <summary>The attributes of one start tag.</summary>
    Friend Class AttrList
        Inherits ArrayList
        Implements IAttributeCollection

        Friend Sub New(owner As Elem)
            For Each name In owner.AttributeNames()
                Add(New Attr(owner, name))
            Next
        End Sub

        ' The attribute with this name, or Nothing.
        Public ReadOnly Property Named(name As String) As IAttribute Implements IAttributeCollection.Item
            Get
                For Each a As Attr In Me
                    If String.Equals(a.Name, name, StringComparison.OrdinalIgnoreCase) Then Return a
                Next
                Return Nothing
            End Get
        End Property

        Public Function Exists(name As String) As Boolean Implements IAttributeCollection.Exists
            Throw Engine.NS()
        End Function

        Public Property NoNode(index As Integer) As INode Implements INodeList.Item
            Get
                Throw Engine.NS()
            End Get
            Set(value As INode)
                Throw Engine.NS()
            End Set
        End Property

        Public Overrides Function GetHashCode() As Integer Implements INodeList.GetHashCode, IAttributeCollection.GetHashCode
            Return MyBase.GetHashCode()
        End Function
    End Class
End Namespace
