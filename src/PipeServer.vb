Module PipeServer
    Public Sub StopPipeServer()
    End Sub
End Module
