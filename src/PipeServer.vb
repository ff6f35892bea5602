Imports System.IO
Imports System.IO.Pipes
Imports System.Threading

''' <summary>
''' Hands a startup request from a second start over to the running instance through a named
''' pipe. The running instance's server opens the requested routine on Startmeny.
''' </summary>
Module PipeServer
    Private Const PipeNamn As String = "VREC.StartupRequest"
    Private lyssnare As Thread
    Private stoppad As Boolean

    ''' <summary>Listens for requests; each one is handed to the menu's own thread.</summary>
    Public Sub StartPipeServer(ByVal meny As Startmeny)
        stoppad = False
        lyssnare = New Thread(Sub() Lyssna(meny)) With {.IsBackground = True}
        lyssnare.Start()
    End Sub

    Private Sub Lyssna(ByVal meny As Startmeny)
        Try
            Do Until stoppad
                Using server As New NamedPipeServerStream(PipeNamn, PipeDirection.In)
                    server.WaitForConnection()
                    Dim kod As String = New StreamReader(server).ReadLine()
                    If Not stoppad Then meny.BeginInvoke(Sub() meny.OppnaRutin(kod))
                End Using
            Loop
        Catch ex As IOException
            ' Another instance already listens under the name.
        End Try
    End Sub

    Public Sub StopPipeServer()
        If lyssnare Is Nothing OrElse Not lyssnare.IsAlive Then Return
        stoppad = True
        ' A connection wakes the listener so that it can end; it has ended before a new one starts.
        SendRequest("")
        lyssnare.Join(2000)
    End Sub

    ''' <summary>The sending side: a new start hands its request to the running instance.</summary>
    Public Sub SendRequest(ByVal kod As String)
        Using klient As New NamedPipeClientStream(".", PipeNamn, PipeDirection.Out)
            Try
                klient.Connect(2000)
            Catch ex As TimeoutException
                Return
            End Try
            Using skrivare As New StreamWriter(klient)
                skrivare.WriteLine(kod)
            End Using
        End Using
    End Sub
End Module
