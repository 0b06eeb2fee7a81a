Option Strict Off
Option Explicit On

Namespace LoadOffllineMessage
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub messagesCompletedEventHandler(ByVal sender As Object, ByVal e As messagesCompletedEventArgs)
End Namespace
