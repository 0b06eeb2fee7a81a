Option Strict Off
Option Explicit On

Namespace EndChat
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub removeCompletedEventHandler(ByVal sender As Object, ByVal e As removeCompletedEventArgs)
End Namespace
