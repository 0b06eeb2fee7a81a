Option Strict Off
Option Explicit On

Namespace WebsitePushUrl
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub pushurlCompletedEventHandler(ByVal sender As Object, ByVal e As pushurlCompletedEventArgs)
End Namespace
