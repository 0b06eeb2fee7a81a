Namespace My

    ' The following events are available for MyApplication:
    ' 
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.  This event is not raised if the application terminates abnormally.
    ' UnhandledException: Raised if the application encounters an unhandled exception.
    ' StartupNextInstance: Raised when launching a single-instance application and the application is already active. 
    ' NetworkAvailabilityChanged: Raised when the network connection is connected or disconnected.
    Partial Friend Class MyApplication

        ''' <summary>
        ''' The crash window (SendReport) shows the error and ends the application when it closes;
        ''' this event is not raised while a debugger is attached.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' ToString includes the type, message, stack trace and any inner exceptions.
            SendReport.rtbStack.Text = e.Exception.ToString()
            SendReport.ShowDialog()
            ' The crash window ends the program as it closes, but Mono's modal loop keeps that end
            ' for itself, and the main form (Login) has gone by then: the program's own loop is
            ' ended here without it.
            ApplicationContext.MainForm = Nothing
            System.Windows.Forms.Application.Exit()
        End Sub
    End Class
End Namespace
