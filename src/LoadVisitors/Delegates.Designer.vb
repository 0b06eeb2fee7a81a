Option Strict Off
Option Explicit On

Namespace LoadVisitors
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub loadVisitorsCompletedEventHandler(ByVal sender As Object, ByVal e As loadVisitorsCompletedEventArgs)
End Namespace
