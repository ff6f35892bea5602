Imports System.Collections.Concurrent
Imports System.Globalization
Imports System.Threading
Imports VREC

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' steps on one UI thread with the Swedish culture, as the program runs its
''' forms, and answers the modal boxes that a step opens.
''' </summary>
Public Module Ui
    ''' <summary>The answers that the next message boxes get, in order; OK when none is left.</summary>
    Public ReadOnly Svar As New Queue(Of DialogResult)
    ''' <summary>The texts of the message boxes shown, and the documents of the previews shown.</summary>
    Public ReadOnly Meddelanden As New List(Of String)
    Public ReadOnly Forhandsvisningar As New List(Of Printing.PrintDocument)
    ''' <summary>Whether a preview shown is printed with its print button, rather than closed.</summary>
    Public SkrivUtForhandsvisning As Boolean
    Private ReadOnly jobb As New BlockingCollection(Of Action)
    Private svarare As System.Windows.Forms.Timer
    Private ReadOnly trad As Thread = StartaTrad()

    Private Function StartaTrad() As Thread
        Dim t As New Thread(Sub()
                                Thread.CurrentThread.CurrentCulture = New CultureInfo("sv-SE")
                                svarare = New System.Windows.Forms.Timer With {.Interval = 50}
                                AddHandler svarare.Tick, AddressOf Svara
                                svarare.Start()
                                For Each steg As Action In jobb.GetConsumingEnumerable()
                                    steg()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs a step on the UI thread after starting the program, and throws what it threw.</summary>
    Public Sub Run(ByVal steg As Action)
        Dim fel As Exception = Nothing
        Dim klar As New ManualResetEventSlim()
        jobb.Add(Sub()
                     Try
                         Svar.Clear() : Meddelanden.Clear() : Forhandsvisningar.Clear() : SkrivUtForhandsvisning = False
                         Starta()
                         steg()
                     Catch ex As Exception
                         fel = ex
                     End Try
                     ' Each test opens its forms anew, as the user does.
                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                         If Not TypeOf f Is Foretag AndAlso Not TypeOf f Is Startmeny Then f.Close()
                     Next
                     klar.Set()
                 End Sub)
        klar.Wait()
        If fel IsNot Nothing Then Throw New Exception(fel.ToString(), fel)
    End Sub

    ''' <summary>Answers an open message box, and draws an open print preview's pages as the user sees them before closing it, noting each.</summary>
    Private Sub Svara(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim falt = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Meddelanden.Add(If(falt Is Nothing, f.Text, CStr(falt.GetValue(f))))
                f.DialogResult = If(Svar.Count > 0, Svar.Dequeue(), DialogResult.OK)
            ElseIf TypeOf f Is PrintPreviewDialog Then
                Forhandsvisningar.Add(CType(f, PrintPreviewDialog).Document)
                f.Controls.OfType(Of PrintPreviewControl)().First().Refresh()
                If SkrivUtForhandsvisning Then
                    Dim verktyg As ToolBar = f.Controls.OfType(Of ToolBar)().First()
                    GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                        Invoke(verktyg, {New ToolBarButtonClickEventArgs(verktyg.Buttons(0))})
                End If
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Starts the program once as it starts itself: the main form, which opens Startmeny.</summary>
    Private Sub Starta()
        If Application.OpenForms.OfType(Of Startmeny)().Any() Then Return
        VREC.My.MyProject.Forms.Foretag.Show()
        Pump()
    End Sub

    Public Sub Pump()
        For i As Integer = 1 To 10
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub
End Module
