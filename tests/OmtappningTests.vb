Imports VREC

Public Class OmtappningTests

    ''' <summary>
    ''' Opens the order form through Startmeny's button, as a user does. It pumps messages so the
    ''' click's handlers run, then returns the form instance that the click showed.
    ''' </summary>
    Private Shared Function Oppna() As OmtappningsOrderF
        VREC.My.MyProject.Forms.Startmeny.OmtappB.PerformClick()
        Ui.Pump()
        Return VREC.My.MyProject.Forms.OmtappningsOrderF
    End Function

    Private Shared Sub Valj(f As OmtappningsOrderF, post As String)
        ' Setting SelectedItem raises the combo's selection change. The pump lets the form load
        ' the recipe before the test reads its fields.
        f.ReceptkodCB.SelectedItem = post
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub OrderForReceptSparasMedLagerrader()
        Dim kod As String = Db.Unik("O")
        RecepthanteringTests.LaggTillRecept(kod, "Orderrecept", "Aktiv", "1001", 1)
        ' The product number is the recipe code plus "-1". This makes it one of the suggestions,
        ' which are products whose number starts with the recipe code.
        Db.Exec("NMny", "INSERT INTO produktreg (prodnummer, prodnamn, produkttyp, prisfaktor, emballage) VALUES (?, 'Orderprodukt', 'PROD', 2.5, '1 l plåtburk')", kod & "-1")
        Ui.Run(Sub()
                   Dim f = Oppna()
                   Valj(f, kod)
                   Assert.Equal("Orderrecept", f.ReceptnamnTB.Text)
                   Assert.Contains(kod & "-1", f.ProdForslagCB.Items.Cast(Of String)())
                   f.ProdForslagCB.SelectedItem = kod & "-1" : Ui.Pump()
                   ' Picking the suggestion fills packaging and weight from produktreg, so
                   ' prisfaktor 2.5 shows as "2,5".
                   Assert.Equal("1 l plåtburk", f.EMBTB.Text)
                   Assert.Equal("2,5", f.ViktTB.Text)
                   Assert.Equal("12", f.ToleransTB.Text)
                   f.AntalTB.Text = "12"
                   f.Labeltb.Text = "R1"
                   f.FG1CB.Checked = True
                   ' The id shown before printing keys the order row. The stock bookings use the
                   ' same id behind "S_Omtapp".
                   Dim id As String = f.NastaOmtappningsIDl.Text
                   ' The count is a lambda so that each call queries again after each step.
                   Dim bokat = Function() CInt(Db.Scalar("NMny", "SELECT COUNT(*) FROM LagerLogg WHERE Id = ?", "S_Omtapp" & id))

                   ' An order that cannot be stored is told, books nothing and stays on the form.
                   Db.Exec("Recept1", "RENAME TABLE OmtappningsOrder TO OmtappningsOrder_borta")
                   ' The renamed table makes the order insert fail. Finally renames it back even
                   ' if the click throws, so the successful print below and later tests find the
                   ' table.
                   Try
                       f.UtskriftB.PerformClick() : Ui.Pump()
                   Finally
                       Db.Exec("Recept1", "RENAME TABLE OmtappningsOrder_borta TO OmtappningsOrder")
                   End Try
                   ' A failed save must report, book no stock and keep the entered fields.
                   Assert.Contains(Ui.Meddelanden, Function(m) m.StartsWith("Ordern kunde inte sparas"))
                   Assert.Equal(0, bokat())
                   Assert.Equal("1 l plåtburk", f.EMBTB.Text)
                   ' Previews from the failed attempt are cleared so that Single below sees only
                   ' this print's preview.
                   Ui.Forhandsvisningar.Clear()

                   f.UtskriftB.PerformClick() : Ui.Pump()
                   ' With FG1CB checked, the print goes to a preview of PrintDocument1, and the
                   ' order is stored as "Beordrad".
                   Assert.Same(f.PrintDocument1, Assert.Single(Ui.Forhandsvisningar))
                   Assert.Equal("Beordrad", Db.Scalar("Recept1", "SELECT Status FROM OmtappningsOrder WHERE OmtappningsID = ?", id))
                   Assert.Equal(kod & "-1", Db.Scalar("Recept1", "SELECT Produktkod FROM OmtappningsOrder WHERE OmtappningsID = ?", id))
                   Assert.Equal(12.0, CDbl(Db.Scalar("Recept1", "SELECT Omtappasfranantal FROM OmtappningsOrder WHERE OmtappningsID = ?", id)))
                   ' An order of 12 draws 12 from stock under two product numbers, each as its own
                   ' booking keyed by the order's id.
                   Assert.Equal(-12.0, CDbl(Db.Scalar("NMny", "SELECT Antal FROM LagerLogg WHERE Id = ? AND Prodnr = 'E-01'", "S_Omtapp" & id)))
                   Assert.Equal(-12.0, CDbl(Db.Scalar("NMny", "SELECT Antal FROM LagerLogg WHERE Id = ? AND Prodnr = 'LX-R1'", "S_Omtapp" & id)))
                   ' After a stored order the id moves on by one and packaging is cleared for the
                   ' next order.
                   Assert.Equal(CStr(CInt(id) + 1), f.NastaOmtappningsIDl.Text)
                   Assert.Equal("", f.EMBTB.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub UtanEmballageSkrivsIngetUt()
        Ui.Run(Sub()
                   Dim f = Oppna()
                   Dim id As String = f.NastaOmtappningsIDl.Text
                   f.EMBTB.Text = ""
                   f.UtskriftB.PerformClick() : Ui.Pump()
                   ' Empty packaging stops the print with exactly this message: no preview, and
                   ' the id is not used up.
                   Assert.Equal({"Emballage krävs ?"}, Ui.Meddelanden.ToArray())
                   Assert.Empty(Ui.Forhandsvisningar)
                   Assert.Equal(id, f.NastaOmtappningsIDl.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OrderbladetSkrivsUtMedLogga()
        Dim kod As String = Db.Unik("OU")
        RecepthanteringTests.LaggTillRecept(kod, "Utskriven order", "Aktiv", "1001", 1)
        Ui.Run(Sub()
                   Dim f = Oppna()
                   Valj(f, kod)
                   f.EMBTB.Text = "5 l plåtburk"
                   f.ViktTB.Text = "5"
                   f.AntalTB.Text = "3"
                   ' A preview first, not approved, then the print.
                   f.FG1CB.Checked = True
                   ' Each print that may raise a dialog has its answer queued before the click.
                   Ui.Svar.Enqueue(DialogResult.Cancel)
                   f.UtskriftB.PerformClick() : Ui.Pump()
                   f.FG1CB.Checked = False
                   ' PDFs present before the print are noted so NyText can pick the one this print
                   ' adds.
                   Dim fore = Pdf.Filer()
                   Ui.Svar.Enqueue(DialogResult.Cancel)
                   f.UtskriftB.PerformClick() : Ui.Pump()
                   Dim text As String = Pdf.NyText(fore)
                   ' Matched as a regex, so any run of spaces between title and id passes.
                   Assert.Matches("OMTAPPNINGSORDER +" & f.NastaOmtappningsIDl.Text, text)
                   Assert.Contains("Batchnummerkontroll K2:", text)
                   Assert.Contains("Antal: 3", text)
                   Assert.Contains("5 l plåtburk", text)

                   ' A weight left empty prints as 0.
                   f.ViktTB.Text = ""
                   fore = Pdf.Filer()
                   Ui.Svar.Enqueue(DialogResult.Cancel)
                   f.UtskriftB.PerformClick() : Ui.Pump()
                   ' The weight is printed with one decimal and a decimal comma.
                   Assert.Contains("Vikt: 0,0 kg", Pdf.NyText(fore))
               End Sub)
    End Sub

    <Fact>
    Public Sub XtrakodFyllerProduktenFranXtrakodReg()
        Dim xkod As String = Db.Unik("XO")
        Db.Exec("NMny", "INSERT INTO produktreg (prodnummer, prodnamn, produkttyp, prisfaktor) VALUES (?, 'Xtraprodukt', 'PROD', 4)", xkod)
        ' The Xtra code's id is also the product's number in produktreg. Its name field holds
        ' another product number, whose name the form shows as the synonym.
        Db.Exec("Recept1", "INSERT INTO XtrakodReg (XtrakodID, Xtrakodnamn) VALUES (?, '1002')", xkod)
        Ui.Run(Sub()
                   Dim f = Oppna()
                   ' With XtrakodCB checked, the combo lists Xtra codes, each ending in two spaces
                   ' and "Xtra".
                   f.XtrakodCB.Checked = True : Ui.Pump()
                   Assert.All(f.ReceptkodCB.Items.Cast(Of String)(), Sub(s) Assert.EndsWith("  Xtra", s))
                   Valj(f, xkod & "  Xtra")
                   Assert.Equal("Pigment röd", f.Synnamnl.Text)
                   Assert.Equal("Xtraprodukt", f.ReceptnamnTB.Text)
                   ' The weight comes from the product's prisfaktor 4 and is shown without
                   ' decimals.
                   Assert.Equal("4", f.ViktTB.Text)
                   Assert.Equal("20", f.ToleransTB.Text)
                   f.SynonymTB.Text = "1003"
                   ' Enter in the synonym box looks up the typed number and replaces the shown
                   ' synonym name.
                   Handling.Tangent(f.SynonymTB, Keys.Enter)
                   Assert.Equal("Härdare H1", f.Synnamnl.Text)
                   f.EMBTB.Text = "1 l plåtburk"
                   f.AntalTB.Text = "1"
                   Dim id As String = f.NastaOmtappningsIDl.Text
                   f.UtskriftB.PerformClick() : Ui.Pump()
                   ' The stored order takes its product name from produktreg, not from the Xtra
                   ' code.
                   Assert.Equal("Xtraprodukt", Db.Scalar("Recept1", "SELECT Produktnamn FROM OmtappningsOrder WHERE OmtappningsID = ?", id))
               End Sub)
    End Sub

    <Fact>
    Public Sub ForslagenHallerHogst20SomBorjarMedTexten()
        Dim prefix As String = Db.Unik("F")
        For i As Integer = 1 To 25
            ' The two-digit numbering gives 25 products whose numbers all start with the prefix.
            ' The recipe code is the prefix itself, so all 25 match, yet the list stops at 20.
            Db.Exec("NMny", "INSERT INTO produktreg (prodnummer, prodnamn, produkttyp, prisfaktor, emballage) VALUES (?, ?, 'PROD', 1, '1 l plåtburk')", prefix & Format(i, "00"), "Förslag " & Format(i, "00"))
        Next
        RecepthanteringTests.LaggTillRecept(prefix, "Förslagsrecept", "Aktiv", "1001", 1)
        Ui.Run(Sub()
                   Dim f = Oppna()
                   Valj(f, prefix)
                   Dim forslag = f.ProdForslagCB.Items.Cast(Of String)().ToList()
                   Assert.Equal(20, forslag.Count)
                   Assert.All(forslag, Sub(s) Assert.StartsWith(prefix, s))
               End Sub)
    End Sub

    <Fact>
    Public Sub EmballageFLaggerTillRadOchLamnarDenTillOrdern()
        Dim kod As String = Db.Unik("OE")
        RecepthanteringTests.LaggTillRecept(kod, "Emballagerecept", "Aktiv", "1001", 1)
        Ui.Run(Sub()
                   Dim f = Oppna()
                   Valj(f, kod)
                   ' EmbB opens the packaging form on the recipe chosen in the order form.
                   f.EmbB.PerformClick() : Ui.Pump()
                   Dim emb = VREC.My.MyProject.Forms.EmballageF
                   Assert.Equal(kod, emb.ReceptnrTB.Text)
                   ' Choosing a packaging type writes a produktemb row at once, before any save.
                   emb.FrEmballageCB.SelectedItem = "5 l plåtburk" : Ui.Pump()
                   Assert.Equal("5 l plåtburk", Db.Scalar("Recept1", "SELECT Emballage FROM produktemb WHERE Receptnr = ?", kod))
                   ' Only one data row exists besides the grid's placeholder new row.
                   Dim rad = emb.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Not r.IsNewRow)
                   rad.Cells(3).Value = "Röd 5 l"
                   rad.Cells(4).Value = 5.5
                   ' Column 3 holds the extra text and column 4 the weight. EndEdit commits the
                   ' edits to the bound row so that the next action sees them.
                   CType(rad.DataBoundItem, DataRowView).EndEdit()
                   ' Another packaging type added keeps the edits not yet saved.
                   emb.FrEmballageCB.SelectedItem = "1 l plåtburk" : Ui.Pump()
                   Dim vikt = Function() CDbl(Db.Scalar("Recept1", "SELECT Vikt FROM produktemb WHERE Receptnr = ? AND Emballage = '5 l plåtburk'", kod))
                   ' The row is looked up by the packaging in column 2 on each call, since a
                   ' reload rebuilds the grid's rows.
                   Dim rad5 = Function() emb.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells(2).Value) = "5 l plåtburk")
                   ' Adding the second type also stored the pending weight 5.5.
                   Assert.Equal(5.5, vikt())
                   rad = rad5()
                   Assert.Equal(5.5, CDbl(rad.Cells(4).Value))
                   rad.Cells(4).Value = 6.5
                   ' Column 7 holds the label.
                   rad.Cells(7).Value = "R5"
                   CType(rad.DataBoundItem, DataRowView).EndEdit()
                   emb.Spara.PerformClick() : Ui.Pump()
                   Assert.Equal(6.5, vikt())
                   ' So does the recipe reloaded with Enter.
                   rad = rad5()
                   rad.Cells(4).Value = 7.5
                   CType(rad.DataBoundItem, DataRowView).EndEdit()
                   ' Enter in the recipe box reloads it and stores the pending 7.5 first.
                   Handling.Tangent(emb.ReceptnrTB, Keys.Enter)
                   Assert.Equal(7.5, vikt())
                   rad = rad5()
                   ' Clicking the packaging cell closes the form. It carries packaging, extra
                   ' text, weight and label back to the order form, where 7.5 shows as "7,5".
                   Handling.CellKlick(emb.DataGridView1, 2, rad.Index)
                   Assert.False(emb.Visible)
                   Assert.Equal("5 l plåtburk", f.EMBTB.Text)
                   Assert.Equal("Röd 5 l", f.ExtratextL.Text)
                   Assert.Equal("7,5", f.ViktTB.Text)
                   Assert.Equal("R5", f.Labeltb.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MenyernaOppnarRegistren()
        Ui.Run(Sub()
                   Dim f = Oppna()
                   ' Each menu click is pumped before Visible is checked, so the form has had time
                   ' to show.
                   f.EmballageregisterToolStripMenuItem.PerformClick() : Ui.Pump()
                   Assert.True(VREC.My.MyProject.Forms.EmballageF.Visible)
                   f.SynonymregisterToolStripMenuItem.PerformClick() : Ui.Pump()
                   Assert.True(VREC.My.MyProject.Forms.SynonymF.Visible)
                   f.HistorikToolStripMenuItem.PerformClick() : Ui.Pump()
                   Assert.True(VREC.My.MyProject.Forms.OmtappningsHistorikF.Visible)
                   f.XtraKodRegisterToolStripMenuItem.PerformClick() : Ui.Pump()
                   Assert.True(VREC.My.MyProject.Forms.XtrakodregF.Visible)
               End Sub)
    End Sub
End Class
