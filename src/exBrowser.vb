''' <summary>
''' The browser control of the chat windows. The callers use only WebBrowser's own members.
''' </summary>
Public Class exBrowser
    Inherits WebBrowser
End Class
