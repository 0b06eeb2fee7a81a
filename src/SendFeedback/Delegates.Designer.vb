Option Strict Off
Option Explicit On

Namespace SendFeedback
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub sendnowCompletedEventHandler(ByVal sender As Object, ByVal e As sendnowCompletedEventArgs)
End Namespace
