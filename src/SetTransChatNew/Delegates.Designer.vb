Option Strict Off
Option Explicit On

Namespace SetTransChatNew
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub setTransChatCompletedEventHandler(ByVal sender As Object, ByVal e As setTransChatCompletedEventArgs)
End Namespace
