Option Strict Off
Option Explicit On

Namespace RefuseChat
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub refuseCompletedEventHandler(ByVal sender As Object, ByVal e As refuseCompletedEventArgs)
End Namespace
