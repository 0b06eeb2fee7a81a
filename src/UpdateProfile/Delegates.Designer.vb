Option Strict Off
Option Explicit On

Namespace UpdateProfile
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub upDataCompletedEventHandler(ByVal sender As Object, ByVal e As upDataCompletedEventArgs)
End Namespace
