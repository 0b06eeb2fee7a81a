Option Strict Off
Option Explicit On

Namespace ChangePassword
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub chPassCompletedEventHandler(ByVal sender As Object, ByVal e As chPassCompletedEventArgs)
End Namespace
