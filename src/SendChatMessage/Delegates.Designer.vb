Option Strict Off
Option Explicit On

Namespace SendChatMessage
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub sendChatCompletedEventHandler(ByVal sender As Object, ByVal e As sendChatCompletedEventArgs)
End Namespace
