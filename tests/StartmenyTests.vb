Imports System.IO
Imports System.Threading
Imports VREC

Public Class StartmenyTests

    Private Shared ReadOnly Property Meny As Startmeny
        Get
            Return VREC.My.MyProject.Forms.Startmeny
        End Get
    End Property

    Private Shared Function OppnaExtra() As ExtraF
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
                   Dim mal As String = MDlib.sokvag & "DradariaMeny.exe"
                   If File.Exists(mal) Then File.Delete(mal)
                   OppnaExtra().UppdateraB.PerformClick() : Ui.Pump()
                   Assert.Contains("Meny uppdateringen utfört!", Ui.Meddelanden)
                   Assert.Equal(File.ReadAllBytes("/var/tmp/vrec-ftp/vendor.example/downloads/DradariaMeny.exe"), File.ReadAllBytes(mal))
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
                       f.SokvagTB.Text = "/tmp/vrec"
                       f.Spara.PerformClick()
                       Assert.Equal("Provbolaget AB", VREC.My.MySettings.Default.Firmanamn)
                       Assert.Equal("Provbolaget AB", MDlib.Firmanamn)
                       Assert.Equal("/tmp/vrec/", MDlib.sokvag)
                   Finally
                       f.FirmanamnTB.Text = fore
                       f.SokvagTB.Text = ""
                       f.Spara.PerformClick()
                   End Try
                   f.AvslutaK.PerformClick() : Ui.Pump()
                   Assert.False(f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AvslutaStartarMenyprogrammetOchAvslutar()
        Ui.Run(Sub()
                   Dim logg As String = MDlib.sokvag & "DradariaMeny.log"
                   Dim fore As Integer = If(File.Exists(logg), File.ReadAllLines(logg).Length, 0)
                   Meny.AvslutaK.PerformClick() : Ui.Pump()
                   Assert.False(Application.OpenForms.OfType(Of Startmeny)().Any())
                   Assert.False(Application.OpenForms.OfType(Of Foretag)().Any())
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
                   f.Button2.PerformClick() : Ui.Pump()
                   Assert.Same(f.PrintDocument1, Assert.Single(Ui.Forhandsvisningar))
                   Dim fore = Pdf.Filer()
                   f.Button1.PerformClick()
                   Dim text As String = Pdf.NyText(fore)
                   Assert.Contains("Large font Bold", text)
                   Assert.Contains("Small font Regular", text)
               End Sub)
    End Sub
End Class
