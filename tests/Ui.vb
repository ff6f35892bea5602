Imports System.Collections.Concurrent
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Runs the tests' steps on one UI thread with the Swedish culture, as the program runs its
''' forms, and answers the modal boxes that a step opens.
''' </summary>
Public Module Ui
    Private ReadOnly jobb As New BlockingCollection(Of Action)
    Private ReadOnly trad As Thread = StartaTrad()

    Private Function StartaTrad() As Thread
        Dim t As New Thread(Sub()
                                Thread.CurrentThread.CurrentCulture = New CultureInfo("sv-SE")
                                For Each steg As Action In jobb.GetConsumingEnumerable()
                                    steg()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal steg As Action)
        Dim fel As Exception = Nothing
        Dim klar As New ManualResetEventSlim()
        jobb.Add(Sub()
                     Try
                         steg()
                     Catch ex As Exception
                         fel = ex
                     End Try
                     klar.Set()
                 End Sub)
        klar.Wait()
        If fel IsNot Nothing Then Throw New Exception(fel.ToString(), fel)
    End Sub

    Public Sub Pump()
        For i As Integer = 1 To 10
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub
End Module
