Option Strict Off
Option Explicit On

Namespace LoadCanned
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub loadCannedCompletedEventHandler(ByVal sender As Object, ByVal e As loadCannedCompletedEventArgs)
End Namespace
