Imports VREC

''' <summary>
''' Each test drives RecepthanteringF in batch mode on the UI thread and checks the batch weights it
''' computes, what it saves and prints, and its stock bookings.
''' </summary>
Public Class SatsTests

    ''' <summary>
    ''' Builds a recipe of product 1001 at 30 and 1002 at 20, so any batch splits 60 % and 40 %. It
    ''' adds two packagings: 1 l weighing 1 with tolerance 5 and label R1, and 5 l weighing 5 with
    ''' tolerance 20 and label R5.
    ''' </summary>
    Private Shared Function ReceptMedEmballage(prefix As String) As String
        Dim kod As String = Db.Unik(prefix)
        RecepthanteringTests.LaggTillRecept(kod, "Satsrecept", "Aktiv", "1001", 30, "1002", 20)
        Db.Exec("Recept1", "INSERT INTO produktemb (mytimestamp, Receptnr, Emballage, Extratext, Vikt, Tolerans, Label) VALUES (?, ?, '1 l plåtburk', 'Röd 1 l', 1, 5, 'R1'), (?, ?, '5 l plåtburk', 'Röd 5 l', 5, 20, 'R5')",
                Db.Unik("A"), kod, Db.Unik("B"), kod)
        Return kod
    End Function

    ''' <summary>
    ''' Column 5 holds each row's batch weight. Only the first two rows, the recipe's two products,
    ''' are read.
    ''' </summary>
    Private Shared Function Satsvikter(f As RecepthanteringF) As Double()
        Return {CDbl(f.DataGridView1.Item(5, 0).Value), CDbl(f.DataGridView1.Item(5, 1).Value)}
    End Function

    <Fact>
    Public Sub EmballageOchAntalGerSatsviktOchSkaladeRader()
        Dim kod As String = ReceptMedEmballage("SE")
        Ui.Run(Sub()
                   Dim f = RecepthanteringTests.Oppna(Function(x) x.SatsRB)
                   RecepthanteringTests.Valj(f, kod)
                   Assert.Equal({"1 l plåtburk", "5 l plåtburk"}, f.Emb1CB.Items.Cast(Of String)().ToArray())
                   ' Picking the second packaging fills its text, weight, tolerance and label
                   ' boxes from produktemb.
                   f.Emb2CB.SelectedIndex = 1
                   Assert.Equal("Röd 5 l", f.Embtext2TB.Text)
                   Assert.Equal("5", f.Embvikt2tb.Text)
                   Assert.Equal("20", f.Embtol2TB.Text)
                   Assert.Equal("R5", f.Emblabels2TB.Text)
                   f.Emb1CB.SelectedIndex = 0
                   Assert.Equal("1", f.Embvikt1tb.Text)
                   ' Each sum is count times package weight: 10 × 5 = 50 for the second and 50 × 1
                   ' = 50 for the first, 100 in all.
                   f.EmbAntal2TB.Text = "10"
                   Assert.Equal("50", f.EMB2SumL.Text)
                   f.EmbAntal1TB.Text = "50"
                   Assert.Equal("50", f.EMB1SumL.Text)
                   Assert.Equal("100", f.EMBTotL.Text)
                   ' Enter in the count box passes the total of 100 on as the batch weight: 100 ×
                   ' 0.6 = 60 and 100 × 0.4 = 40. The label shows three decimals with a comma
                   ' under Ui's sv-SE culture.
                   Handling.Tangent(f.EmbAntal1TB, Keys.Enter)
                   Assert.Equal({60.0, 40.0}, Satsvikter(f))
                   Assert.Equal("100,000", f.SatsviktLL.Text)
                   ' Leaving the first package's weight takes both packages into the batch weight.
                   f.EmbAntal2TB.Text = "30"
                   ' 30 × 5 + 50 × 1 = 200, which splits into 120 and 80.
                   Handling.Fokusbyte(f.Embvikt1tb)
                   Assert.Equal({120.0, 80.0}, Satsvikter(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub OnskadViktExtraMangdOchRadviktSkalarSatsen()
        Dim kod As String = ReceptMedEmballage("SO")
        Ui.Run(Sub()
                   Dim f = RecepthanteringTests.Oppna(Function(x) x.SatsRB)
                   ' A wanted weight in column 6 before a recipe is chosen scales nothing.
                   f.DataGridView1.Item(6, 0).Value = "60"
                   f.DataGridView1.CurrentCell = f.DataGridView1.Item(6, 1)
                   Handling.Tangent(f.DataGridView1, Keys.Enter)
                   ' With no recipe there is nothing to scale, so column 5 stays Nothing.
                   Assert.Null(f.DataGridView1.Item(5, 0).Value)
                   RecepthanteringTests.Valj(f, kod)
                   f.Emb1CB.SelectedIndex = 0
                   ' A batch weight of 200 gives 120 and 80, and with the first packaging weighing
                   ' 1, a count of 200 / 1 = 200.
                   f.SatsViktTB.Text = "200"
                   Handling.Tangent(f.SatsViktTB, Keys.Enter)
                   Assert.Equal({120.0, 80.0}, Satsvikter(f))
                   ' The first package's count follows the batch weight.
                   Assert.Equal("200", f.EmbAntal1TB.Text)
                   ' The extra amount of 10 comes off the products but not the batch: (200 − 10) ×
                   ' 0.6 = 114 and × 0.4 = 76, while the batch label stays at 200,000.
                   f.ExtraMangdTB.Text = "10"
                   Handling.Tangent(f.ExtraMangdTB, Keys.Enter)
                   Assert.Equal({114.0, 76.0}, Satsvikter(f))
                   Assert.Equal("200,000", f.SatsviktLL.Text)
                   f.ExtraMangdTB.Text = "0"
                   ' With the extra amount back at 0, a wanted 60 in row 0 is 60 % of a batch of
                   ' 100, giving 60 and 40. Moving to row 1 and pressing Enter is what applies it.
                   f.DataGridView1.Item(6, 0).Value = "60"
                   f.DataGridView1.CurrentCell = f.DataGridView1.Item(6, 1)
                   Handling.Tangent(f.DataGridView1, Keys.Enter)
                   Assert.Equal({60.0, 40.0}, Satsvikter(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub GodkandSatsSparasUnderNastaNummerMedLagerrader()
        Dim kod As String = ReceptMedEmballage("SG")
        ' Counts the NMny stock-log rows booked under "Sats" plus the batch number.
        Dim lagerrader = Function(nr As String) CInt(Db.Scalar("NMny", "SELECT COUNT(*) FROM LagerLogg WHERE Id = ?", "Sats" & nr))
        Ui.Run(Sub()
                   Dim f = RecepthanteringTests.Oppna(Function(x) x.SatsRB)
                   ' The same form saves twice: first with stock withdrawal and a printed preview,
                   ' then with neither. Each pass reads the next batch number before saving.
                   For Each lager As Boolean In {True, False}
                       RecepthanteringTests.Valj(f, kod)
                       f.SatsViktTB.Text = "100"
                       Handling.Tangent(f.SatsViktTB, Keys.Enter)
                       f.LagerUppCB.Checked = lager
                       Dim nr As String = f.NastasatsnrL.Text
                       ' Once printed with the preview's print button.
                       Ui.SkrivUtForhandsvisning = lager
                       Dim fore = Pdf.Filer()
                       f.Spara.PerformClick() : Ui.Pump()
                       ' The last preview must be of PrintDocument2. Ui's timer prints it only
                       ' when SkrivUtForhandsvisning is set, and otherwise closes it.
                       Assert.Same(f.PrintDocument2, Ui.Forhandsvisningar.Last())
                       If lager Then
                           Dim text As String = Pdf.NyText(fore)
                           Assert.Contains("Batch nr: " & nr, text)
                           Assert.Matches("60,000 +Bas vit", text)
                           Assert.Contains("Receptkod: " & kod, text)
                           ' Lines and text where the code draws them, as in the preview: the table's right border at x=780, "Granskat av:" at x=300.
                           Dim linje As Byte() = Pdf.Bildrad(500)
                           ' On pixel row 500, x=780 must be dark (below 128) and x=770 light, so
                           ' the border line stands at 780 and not before it.
                           Assert.True(linje(780) < 128 AndAlso linje(770) >= 128)
                           Assert.InRange(Pdf.OrdX("Granskat"), 215.0, 217.0)
                       End If
                       ' Svar is empty, so the approval question is answered OK and the batch is
                       ' saved.
                       Assert.Contains("Godkänns utskriften ?", Ui.Meddelanden)
                       ' There is one Satsark row per recipe row, two in all, and 1001 gets 60 of
                       ' the 100.
                       Assert.Equal(2, CInt(Db.Scalar("Recept1", "SELECT COUNT(*) FROM Satsark WHERE Satsnr = ? AND Receptnr = ?", nr, kod)))
                       Assert.Equal(60.0, CDbl(Db.Scalar("Recept1", "SELECT Satsvikt FROM Satsark WHERE Satsnr = ? AND Prodnr = '1001'", nr)))
                       ' The shown number moves on by one after each save.
                       Assert.Equal(CStr(CInt(nr) + 1), f.NastasatsnrL.Text)
                       If lager Then
                           ' Stock withdrawal books −60 for 1001, in two rows; without it, no row
                           ' is booked.
                           Assert.Equal(-60.0, CDbl(Db.Scalar("NMny", "SELECT Antal FROM LagerLogg WHERE Id = ? AND Prodnr = '1001'", "Sats" & nr)))
                           Assert.Equal(2, lagerrader(nr))
                       Else
                           Assert.Equal(0, lagerrader(nr))
                       End If
                       Assert.Equal("", f.RKodTB.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub BristNamnerArtikelnOchKanStoppa()
        ' The recipe holds two products at 1 each: one returned by ProduktILager, and one
        ' registered here as 'Saknas' with no stock rows.
        Dim kod As String = Db.Unik("SB")
        Dim tom As String = Db.Unik("P")
        Db.Exec("NMny", "INSERT INTO produktreg (prodnummer, prodnamn, produkttyp) VALUES (?, 'Saknas', 'RAV')", tom)
        Dim finns As String = RecepthanteringTests.ProduktILager()
        RecepthanteringTests.LaggTillRecept(kod, "Bristrecept", "Aktiv", finns, 1, tom, 1)
        Ui.Run(Sub()
                   Dim f = RecepthanteringTests.Oppna(Function(x) x.SatsRB)
                   RecepthanteringTests.Valj(f, kod)
                   f.SatsViktTB.Text = "10"
                   Handling.Tangent(f.SatsViktTB, Keys.Enter)
                   Dim nr As String = f.NastasatsnrL.Text
                   ' The shortage box is answered Cancel, which must stop the save: no preview
                   ' appears and the next batch number stays the same.
                   Ui.Svar.Enqueue(DialogResult.Cancel)
                   f.Spara.PerformClick() : Ui.Pump()
                   ' Exactly one box must show, naming the missing product and not the one in
                   ' stock.
                   Dim brist As String = Assert.Single(Ui.Meddelanden)
                   Assert.Contains(tom, brist)
                   Assert.DoesNotContain(finns, brist)
                   Assert.Empty(Ui.Forhandsvisningar)
                   Assert.Equal(nr, f.NastasatsnrL.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OnskadViktIKolumn6OchEnterSkalarSatsenEfterValtRecept()
        RecepthanteringTests.ForstaRecept()
        Ui.Run(Sub()
                   Dim f = RecepthanteringTests.Oppna(Function(x) x.SatsRB)
                   Handling.ValjForstaMedMusen(f.ReceptkodCB)
                   Handling.KlickICell(f.DataGridView1, 6, 1)
                   Handling.KlickICell(f.DataGridView1, 6, 1)
                   Handling.Xdo("type 10")
                   Handling.Xdo("key Return")
                   ' Setting row 1 to 10 gives row 0 15, so the first recipe's two leading rows
                   ' stand at 3 : 2.
                   Assert.Equal({15.0, 10.0}, Satsvikter(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoriskSatsLaddasBokasOchRaderasMedLagretTillbaka()
        Dim nr As String = Db.Unik("H")
        ' Inserts a stored batch of two rows: 1003 with weight 3 and batch weight 6, and 1004 with
        ' weight 2 and batch weight 4.
        Db.Exec("Recept1", "INSERT INTO Satsark (MyTimeStamp, Satsnr, Datum, Receptnr, Receptnamn, Prodnr, Prodnamn, Extratext, Vikt, Satsvikt, LagerTyp) VALUES (?, ?, '2099-01-01', 'R', 'Historisk', '1003', 'Härdare H1', '', 3, 6, ''), (?, ?, '2099-01-01', 'R', 'Historisk', '1004', 'Lösningsmedel', '', 2, 4, '')",
                Db.Unik("A"), nr, Db.Unik("B"), nr)
        ' Sums 1003's stock-log quantity for one id. COALESCE makes an id with no rows read as 0.
        Dim saldo = Function(id As String) CDbl(Db.Scalar("NMny", "SELECT COALESCE(SUM(Antal), 0) FROM LagerLogg WHERE Id = ? AND Prodnr = '1003'", id))
        Ui.Run(Sub()
                   Dim f = RecepthanteringTests.Oppna(Function(x) x.SatsHisRB)
                   ' In history mode, choosing the number loads the stored rows: the code box
                   ' shows the batch number, and column 5 holds the stored batch weights.
                   RecepthanteringTests.Valj(f, nr)
                   Assert.Equal(nr, f.RKodTB.Text)
                   Assert.Equal("Historisk", f.ReceptnamnTB.Text)
                   Assert.Equal("1003", f.DataGridView1.Item(1, 0).Value)
                   Assert.Equal(4.0, f.DataGridView1.Item(5, 1).Value)
                   Assert.Contains(f.ReceptkodCB.Items.Cast(Of String)(), Function(s) s.StartsWith(nr & " - "))
                   ' The batch sheet prints the combo's text after "Batch nr:".
                   Assert.Equal(nr, f.ReceptkodCB.Text)

                   ' Spara shows the preview once, and Ui closes it unprinted because
                   ' SkrivUtForhandsvisning is false.
                   f.Spara.PerformClick() : Ui.Pump()
                   Assert.Same(f.PrintDocument2, Assert.Single(Ui.Forhandsvisningar))

                   f.LagerLoggToolStripMenuItem.PerformClick()
                   ' Booking withdraws 1003's batch weight of 6.
                   Assert.Equal(-6.0, saldo("Sats" & nr))

                   f.RaderaSatsB.PerformClick() : Ui.Pump()
                   ' Deleting the batch brings the stock sum back to 0 and removes both Satsark
                   ' rows.
                   Assert.Equal(0.0, saldo("Sats" & nr))
                   Assert.Equal(0, CInt(Db.Scalar("Recept1", "SELECT COUNT(*) FROM Satsark WHERE Satsnr = ?", nr)))
               End Sub)
    End Sub
End Class
