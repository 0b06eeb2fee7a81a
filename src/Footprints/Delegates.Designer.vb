Option Strict Off
Option Explicit On

Namespace Footprints
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getPrintsCompletedEventHandler(ByVal sender As Object, ByVal e As getPrintsCompletedEventArgs)
End Namespace
