Imports System.IO
Imports System.Threading
Imports VREC

Public Class StartmenyTests

    ''' <summary>
    ''' Each read gives the current default instance, so after a Close it is a new form.
    ''' </summary>
    Private Shared ReadOnly Property Meny As Startmeny
        Get
            Return VREC.My.MyProject.Forms.Startmeny
        End Get
    End Property

    Private Shared Function OppnaExtra() As ExtraF
        ' The click on Gnamn comes before the check that ExtraB is enabled. The ExtraF returned is
        ' the default instance that the click on ExtraB opened.
        Handling.Klick(Meny.Gnamn)
        Assert.True(Meny.ExtraB.Enabled)
        Meny.ExtraB.PerformClick() : Ui.Pump()
        Return VREC.My.MyProject.Forms.ExtraF
    End Function

    <Fact>
    Public Sub ExtraFVisarMenyprogrammetsVersion()
        Ui.Run(Sub()
                   Dim f = OppnaExtra()
                   Assert.True(f.Visible)
                   Assert.EndsWith("2.3.1", f.MenyversionL.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub UppdateringenHamtarMenyprogrammetTillProgrammappen()
        Ui.Run(Sub()
                   ' The target is deleted first, so the byte comparison can only pass on a
                   ' freshly fetched copy.
                   Dim mal As String = MDlib.sokvag & "DradariaMeny.exe"
                   If File.Exists(mal) Then File.Delete(mal)
                   OppnaExtra().UppdateraB.PerformClick() : Ui.Pump()
                   Assert.Contains("Meny uppdateringen utfört!", Ui.Meddelanden)
                   ' The file served from the local FTP folder is the reference copy.
                   Dim server As String = "/var/tmp/vrec-ftp/vendor.example/downloads/DradariaMeny.exe"
                   Assert.Equal(File.ReadAllBytes(server), File.ReadAllBytes(mal))

                   ' A download that fails leaves the menu program as it was, and says so.
                   Ui.Meddelanden.Clear()
                   ' Renaming the served file makes the second download fail. The Finally restores
                   ' it even if the click throws, so later tests still find it.
                   File.Move(server, server & ".borta")
                   Try
                       VREC.My.MyProject.Forms.ExtraF.UppdateraB.PerformClick() : Ui.Pump()
                   Finally
                       File.Move(server & ".borta", server)
                   End Try
                   Assert.StartsWith("Meny uppdateringen misslyckades", Assert.Single(Ui.Meddelanden))
                   ' The target still matches the copy from the first download.
                   Assert.Equal(File.ReadAllBytes(server), File.ReadAllBytes(mal))
               End Sub)
    End Sub

    <Fact>
    Public Sub LokalInstFSparaAndrarInstallningarOchMDlib()
        Ui.Run(Sub()
                   Handling.Klick(Meny.Huvud)
                   Dim f = VREC.My.MyProject.Forms.LokalInstF
                   Assert.True(f.Visible)
                   Assert.Equal("VREC", f.OdbcTB.Text)
                   Assert.Equal("NMny", f.DatabasTB.Text)
                   Dim fore As String = f.FirmanamnTB.Text
                   Try
                       f.FirmanamnTB.Text = "Provbolaget AB"
                       ' The path is typed without a trailing slash, and MDlib.sokvag must come
                       ' back with one added.
                       f.SokvagTB.Text = "/tmp/vrec"
                       f.Spara.PerformClick()
                       Assert.Equal("Provbolaget AB", VREC.My.MySettings.Default.Firmanamn)
                       Assert.Equal("Provbolaget AB", MDlib.Firmanamn)
                       Assert.Equal("/tmp/vrec/", MDlib.sokvag)
                   Finally
                       ' Restores the earlier company name and an empty path even when an assert
                       ' fails.
                       f.FirmanamnTB.Text = fore
                       f.SokvagTB.Text = ""
                       f.Spara.PerformClick()
                   End Try
                   f.AvslutaK.PerformClick() : Ui.Pump()
                   Assert.False(f.Visible)
               End Sub)
    End Sub

    ''' <summary>The X windows of that name (a pattern), as xdotool lists them.</summary>
    Private Shared Function Fonster(namn As String) As String()
        ' The output is read to the end before WaitForExit, so a full output pipe cannot stall
        ' xdotool. It lists one window id per line, and no match gives an empty array.
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", "search --name """ & namn & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim lista As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return lista.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>A window of that name that was not among fore, waiting up to 30 seconds for it.</summary>
    Private Shared Function NyttFonster(namn As String, fore As String()) As String
        ' Polls 150 times, 200 ms apart, for about 30 seconds. Windows listed in fore do not
        ' count, so an older window with the same name is ignored.
        For i As Integer = 1 To 150
            Dim nytt As String = Fonster(namn).Except(fore).FirstOrDefault()
            If nytt IsNot Nothing Then Return nytt
            Thread.Sleep(200)
        Next
        Throw New TimeoutException(namn)
    End Function

    Private Shared Sub Xdotool(argument As String)
        Process.Start(New ProcessStartInfo("xdotool", argument) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Private Shared Function StartaProgrammet() As Process
        Dim mapp As String = AppDomain.CurrentDomain.BaseDirectory
        Return Process.Start(New ProcessStartInfo("mono", Path.Combine(mapp, "VREC.exe")) With {.UseShellExecute = False, .WorkingDirectory = mapp})
    End Function

    <Fact>
    Public Sub SparadInstallningVisasVidNastaStart()
        ' The program as its own process under its own .config, started twice as the user does;
        ' its windows are told from the tests' own by being new.
        Dim sparade As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "VREC")
        ' The saved user settings under LocalApplicationData are removed before and after the
        ' test, so only this run's save can make KlientID 7 show.
        If Directory.Exists(sparade) Then Directory.Delete(sparade, True)
        ' The pattern "." matches any window name, so fore lists every window before the program
        ' starts.
        Dim fore As String() = Fonster(".")
        Dim program As Process = StartaProgrammet()
        Try
            Xdotool("mousemove --window " & NyttFonster("^VREC - Startmeny$", fore) & " 20 20 click 1")
            ' Ctrl+a selects the existing text, so the typed 7 replaces it.
            Xdotool("mousemove --window " & NyttFonster("^KlientID$", fore) & " 200 8 click 1 key ctrl+a type 7")
            ' The one-second sleep gives the save time to finish before the process is killed.
            Xdotool("mousemove --window " & NyttFonster("^Spara$", fore) & " 5 5 click 1 sleep 1")
            program.Kill() : program.WaitForExit()
            program = StartaProgrammet()
            ' The second start passes only if Startmeny's label window shows the saved value,
            ' KlientID:7.
            NyttFonster("^KlientID:7$", fore)
        Finally
            program.Kill()
            If Directory.Exists(sparade) Then Directory.Delete(sparade, True)
        End Try
    End Sub

    <Fact>
    Public Sub AvslutaStartarMenyprogrammetOchAvslutar()
        Ui.Run(Sub()
                   Dim logg As String = MDlib.sokvag & "DradariaMeny.log"
                   ' Takes the log's line count first; a missing log counts as 0 lines.
                   Dim fore As Integer = If(File.Exists(logg), File.ReadAllLines(logg).Length, 0)
                   Meny.AvslutaK.PerformClick() : Ui.Pump()
                   Assert.False(Application.OpenForms.OfType(Of Startmeny)().Any())
                   Assert.False(Application.OpenForms.OfType(Of Foretag)().Any())
                   ' Waits up to 100 × 100 ms for the log to grow, then requires exactly one new
                   ' line.
                   For i As Integer = 1 To 100
                       If File.Exists(logg) AndAlso File.ReadAllLines(logg).Length > fore Then Exit For
                       Thread.Sleep(100)
                   Next
                   Assert.Equal(fore + 1, File.ReadAllLines(logg).Length)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartbegaranREC02OppnarOmtappningsorder()
        Ui.Run(Sub()
                   ' Closing Startmeny lets a new one load with the target set. The Finally clears
                   ' the target so later starts open no routine.
                   Meny.Close() : Ui.Pump()
                   StartupRequest.Target = "REC 02"
                   Try
                       Meny.Show() : Ui.Pump()
                   Finally
                       StartupRequest.Target = ""
                   End Try
                   Assert.True(VREC.My.MyProject.Forms.OmtappningsOrderF.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub BegaranGenomRorOppnarRutinen()
        Ui.Run(Sub()
                   Assert.False(Application.OpenForms.OfType(Of RecepthanteringF)().Any())
                   PipeServer.SendRequest("REC 01")
                   ' Pumps up to 50 times, about 100 ms each, because the form opens only after
                   ' the pipe request has been handled.
                   For i As Integer = 1 To 50
                       Ui.Pump()
                       If Application.OpenForms.OfType(Of RecepthanteringF)().Any() Then Exit For
                   Next
                   Assert.True(VREC.My.MyProject.Forms.RecepthanteringF.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TestformensSidaSkrivsUt()
        Ui.Run(Sub()
                   OppnaExtra().TestformB.PerformClick() : Ui.Pump()
                   Dim f = VREC.My.MyProject.Forms.Testform
                   Assert.True(f.Visible)
                   ' Button2 shows a preview, which Ui records and closes unprinted.
                   f.Button2.PerformClick() : Ui.Pump()
                   Assert.Same(f.PrintDocument1, Assert.Single(Ui.Forhandsvisningar))
                   Dim fore = Pdf.Filer()
                   ' Button1 prints to a new PDF, whose text must hold both font lines.
                   f.Button1.PerformClick()
                   Dim text As String = Pdf.NyText(fore)
                   Assert.Contains("Large font Bold", text)
                   Assert.Contains("Small font Regular", text)
               End Sub)
    End Sub
End Class
