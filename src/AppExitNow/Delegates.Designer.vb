Option Strict Off
Option Explicit On

Namespace AppExitNow
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub exitmeCompletedEventHandler(ByVal sender As Object, ByVal e As exitmeCompletedEventArgs)
End Namespace
