Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' The first command-line argument is the startup request (a routine code). Where the lock
        ''' shows another running instance, the request goes to it and this start ends.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then StartupRequest.Target = e.CommandLine(0)
            Dim forsta As Boolean
            SingleInstanceGuard.AppMutex = New Threading.Mutex(True, "VREC.SingleInstance", forsta)
            If Not forsta Then
                PipeServer.SendRequest(StartupRequest.Target)
                e.Cancel = True
            End If
        End Sub
    End Class
End Namespace
