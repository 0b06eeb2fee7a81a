Option Strict Off
Option Explicit On

Namespace LoggedOut
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub loggedCompletedEventHandler(ByVal sender As Object, ByVal e As loggedCompletedEventArgs)
End Namespace
