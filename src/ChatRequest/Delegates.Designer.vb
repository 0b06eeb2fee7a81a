Option Strict Off
Option Explicit On

Namespace ChatRequest
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub requestCompletedEventHandler(ByVal sender As Object, ByVal e As requestCompletedEventArgs)
End Namespace
