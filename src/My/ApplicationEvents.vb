Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Under Mono, a WCF call made on a thread that holds a WinForms SynchronizationContext now and then
        ''' waits for its reply until it times out, and the main window calls the service from its timers.
        ''' Nothing in the program uses that context, so it is not installed.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            WindowsFormsSynchronizationContext.AutoInstall = False
        End Sub
    End Class
End Namespace
