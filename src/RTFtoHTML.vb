''' <summary>
''' Turns the operator's message (the RichTextBox's RTF) into the HTML line that is shown in the
''' chat and sent to the visitor. The conversion itself is done by the RtfPipe library.
''' </summary>
Public Class RTFtoHTML
    Private rtfText As String = ""

    ''' <summary>
    ''' The RTF as Chat.sendNow passes it: HtmlEncode(rtb.Rtf) with every two spaces turned into
    ''' "&amp;nbsp;&amp;nbsp;". Both steps are undone here, so the converter gets the exact RTF back
    ''' (an encoded "&amp;" never produces "&amp;nbsp;", so the first Replace touches only those pairs).
    ''' </summary>
    Public Property rtf() As String
        Get
            Return rtfText
        End Get
        Set(ByVal value As String)
            rtfText = System.Web.HttpUtility.HtmlDecode(("" & value).Replace("&nbsp;", " "))
        End Set
    End Property

    ''' <summary>
    ''' HTML fragment of the message (a div with one p per paragraph). Text is HTML-encoded, runs
    ''' of spaces are kept, and bold, italic, underline, font and colour are carried over.
    ''' </summary>
    Public ReadOnly Property html() As String
        Get
            If rtfText = "" Then Return ""
            Return RtfPipe.Rtf.ToHtml(rtfText)
        End Get
    End Property
End Class
