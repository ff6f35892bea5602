Imports VREC

''' <summary>
''' Each test prepares its own rows, drives one register form inside Ui.Run and checks both the grid
''' and the database. Ui.Run starts the program if Startmeny is not open, clears the recorded
''' message boxes and previews, and afterwards closes every form but Foretag and Startmeny, so each
''' form here is a fresh instance.
''' </summary>
Public Class RegisterTests

    ''' <summary>
    ''' Adds one active production recipe row under the given code: Ordning 0, product 1001 and
    ''' weight 10. This gives SynonymF's recipe combo and the Rens check a recipe to find. The
    ''' timestamp column gets its own Db.Unik value.
    ''' </summary>
    Private Shared Sub LaggTillRecept(kod As String, namn As String)
        Db.Exec("Recept1", "INSERT INTO recept (MyTimeStamp, Receptnr, Ordning, Receptnamn, Prodnr, Vikt, Recepttyp, Status) VALUES (?, ?, 0, ?, '1001', 10, 'Produktion', 'Aktiv')",
                Db.Unik("T"), kod, namn)
    End Sub

    <Fact>
    Public Sub SynonymF_ReceptvalLaggerRadSomSparasOchFinnsRedanSags()
        Dim kod As String = Db.Unik("SY")
        LaggTillRecept(kod, "Synonymtest")
        ' Only this test's rows, so that they show (Mono's grid does not scroll to a row).
        Db.Exec("Recept1", "DELETE FROM Synonymreg")
        Ui.Run(Sub()
                   Dim f = VREC.My.MyProject.Forms.SynonymF
                   f.Show() : Ui.Pump()
                   ' The cursor in the new-row line and left, before the recipe is chosen.
                   Handling.KlickICell(f.DataGridView1, 0, f.DataGridView1.NewRowIndex)
                   ' The combo lists each recipe as "code - ...", so the entry is found by that
                   ' prefix rather than by the bare code.
                   Dim post = f.ReceptkodCB.Items.Cast(Of String)().First(Function(s) s.StartsWith(kod & " - "))
                   f.ReceptkodCB.SelectedItem = post : Ui.Pump()
                   ' Choosing the recipe in the new-row line makes that line a real row. The
                   ' second column is therefore clicked in whatever row is current now, not at
                   ' NewRowIndex.
                   Handling.KlickICell(f.DataGridView1, 1, f.DataGridView1.CurrentCell.RowIndex)
                   Handling.Xdo("type 2001")
                   ' Return commits the typed value before Spara is clicked at 10,10, inside the
                   ' button.
                   Handling.Xdo("key Return")
                   Handling.MusKlickPa(f.Spara, 10, 10)
                   Assert.Equal("2001", Db.Scalar("Recept1", "SELECT Synprodnr FROM Synonymreg WHERE Receptnr = ?", kod))
                   ' Rows read as "cell|cell", as the later kod & "|2001" check shows, so a bare
                   ' "|" would be a row left with both cells blank.
                   Assert.DoesNotContain("|", Handling.Rader(f.DataGridView1))
                   f.Close()

                   ' Closing disposes the form, so reading the default instance again gives a new
                   ' form loaded from the table. That proves the row came back from the database.
                   f = VREC.My.MyProject.Forms.SynonymF
                   f.Show() : Ui.Pump()
                   Assert.Contains(kod & "|2001", Handling.Rader(f.DataGridView1))
                   Dim antal As Integer = f.DataGridView1.RowCount
                   ' Clearing the selection first makes choosing the same entry a real change, so
                   ' the form's duplicate check runs again.
                   f.ReceptkodCB.SelectedItem = Nothing
                   f.ReceptkodCB.SelectedItem = post : Ui.Pump()
                   ' Ui's timer answers the box with OK. Its text must name the code and say
                   ' "Finns redan", and the unchanged row count shows that no second row was
                   ' added.
                   Assert.Contains(Ui.Meddelanden, Function(m) m.Contains(kod) AndAlso m.Contains("Finns redan"))
                   Assert.Equal(antal, f.DataGridView1.RowCount)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SynonymF_RensGraarKoderUtanRecept()
        Dim kvar As String = Db.Unik("SK")
        Dim borta As String = Db.Unik("SB")
        LaggTillRecept(kvar, "Kvar")
        ' Both codes get a Synonymreg row, but only kvar has a recipe.
        Db.Exec("Recept1", "INSERT INTO Synonymreg (Receptnr, Synprodnr) VALUES (?, '2001'), (?, '2002')", kvar, borta)
        Ui.Run(Sub()
                   Dim f = VREC.My.MyProject.Forms.SynonymF
                   f.Show() : Ui.Pump()
                   ' After Rens, only the row whose code has no recipe gets a gray first cell.
                   ' Rows are looked up by code, so their order does not matter, and First throws
                   ' if a code is missing.
                   f.RensB.PerformClick() : Ui.Pump()
                   Dim rad = Function(k As String) f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(0).Value) = k)
                   Assert.Equal(Color.Gray, rad(borta).Cells(0).Style.BackColor)
                   Assert.NotEqual(Color.Gray, rad(kvar).Cells(0).Style.BackColor)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub XtrakodregF_NyRadSkrivenIGridenSparasOchVisasIgen()
        Dim kod As String = Db.Unik("X")
        ' Only a row of this test's own before, so that the new-row line shows (Mono's grid does
        ' not scroll to a row).
        Db.Exec("Recept1", "DELETE FROM XtrakodReg")
        ' One row of this test's own, kod & "A", is all the grid holds before the new row is
        ' typed.
        Db.Exec("Recept1", "INSERT INTO XtrakodReg (XtrakodID, Xtrakodnamn) VALUES (?, '1002')", kod & "A")
        Ui.Run(Sub()
                   Dim f = VREC.My.MyProject.Forms.XtrakodregF
                   f.Show() : Ui.Pump()
                   Handling.KlickICell(f.DataGridView1, 0, f.DataGridView1.NewRowIndex)
                   ' Column 0 takes the code, Tab moves to column 1 for the name, and Return
                   ' commits before saving.
                   Handling.Xdo("type " & kod)
                   Handling.Xdo("key Tab")
                   Handling.Xdo("type 2001")
                   Handling.Xdo("key Return")
                   Handling.MusKlickPa(f.Spara, 10, 10)
                   Assert.Equal("2001", Db.Scalar("Recept1", "SELECT Xtrakodnamn FROM XtrakodReg WHERE XtrakodID = ?", kod))
                   Assert.DoesNotContain("|", Handling.Rader(f.DataGridView1))
                   f.Close()
                   ' This is a new default instance, so the row shown is read back from
                   ' XtrakodReg.
                   f = VREC.My.MyProject.Forms.XtrakodregF
                   f.Show() : Ui.Pump()
                   Assert.Contains(kod & "|2001", Handling.Rader(f.DataGridView1))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SkyddsinfoReg_AndringSparasUtanAttRadenLamnas()
        Dim kod As String = Db.Unik("K")
        ' Only this test's row, so that it shows (Mono's grid does not scroll to a row).
        Db.Exec("Recept", "DELETE FROM Skyddsinfo")
        Db.Exec("Recept", "INSERT INTO Skyddsinfo (Receptnr, Skyddsblad, Parm) VALUES (?, 'Blad 1', 'F1')", kod)
        Ui.Run(Sub()
                   Dim f = VREC.My.MyProject.Forms.SkyddsinfoReg
                   f.Show() : Ui.Pump()
                   ' The row is found by its code in column 0, since the insert does not fix the
                   ' grid's order.
                   Dim rad = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(0).Value) = kod).Index
                   Handling.KlickICell(f.DataGridView1, 1, rad)
                   ' No Return or Tab follows, so the value is still in the editing cell when
                   ' Spara is clicked. The check below passes only if saving takes that pending
                   ' edit.
                   Handling.Xdo("type Blad2")
                   Handling.MusKlickPa(f.Spara, 10, 10)
                   Assert.Equal("Blad2", Db.Scalar("Recept", "SELECT Skyddsblad FROM Skyddsinfo WHERE Receptnr = ?", kod))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub OmtappningsHistorikF_UrvalOchStatusvaxling()
        Dim beordrad As String = Db.Unik("HB")
        Dim klar As String = Db.Unik("HK")
        Dim gammal As String = Db.Unik("HG")
        ' Dates are compared as yyyy-MM-dd text, the same form the inserted Regdatum and Klardatum
        ' use.
        Dim idag As String = DateTime.Today.ToString("yyyy-MM-dd")
        ' Only this test's orders, so that its rows show (Mono's grid does not scroll to a row).
        Db.Exec("Recept1", "DELETE FROM OmtappningsOrder")
        ' There are three orders: one ordered today, one finished today and one ordered in 2000.
        ' The default view must show only the first, hiding finished orders and orders from before
        ' its from date.
        Db.Exec("Recept1", "INSERT INTO OmtappningsOrder (OmtappningsID, Regdatum, Klardatum, Status) VALUES (?, ?, '', 'Beordrad'), (?, ?, ?, 'Klar'), (?, '2000-05-05', '', 'Beordrad')",
                beordrad, idag, klar, idag, idag, gammal)
        Ui.Run(Sub()
                   Dim f = VREC.My.MyProject.Forms.OmtappningsHistorikF
                   f.Show() : Ui.Pump()
                   ' Reads the grid's first column anew on each call, so each assert sees the rows
                   ' after the latest filter change.
                   Dim idn = Function() Handling.Rader(f.DataGridView1).Select(Function(r) r.Split("|"c)(0)).ToList()
                   Assert.Contains(beordrad, idn())
                   Assert.DoesNotContain(klar, idn())
                   Assert.DoesNotContain(gammal, idn())

                   f.AllaRB.Checked = True
                   Handling.MusKlick(f.AllaRB)
                   Assert.Contains(klar, idn())

                   ' A from date of 2000-01-01, taken with Enter, reaches back past 2000-05-05, so
                   ' the old order appears.
                   f.FromTB.Text = "2000-01-01"
                   Handling.Tangent(f.FromTB, Keys.Enter)
                   Assert.Contains(gammal, idn())

                   Dim rad = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(0).Value) = beordrad).Index
                   ' A click in the status column turns Beordrad into Klar and writes today's date
                   ' into column 2, in the grid only until saved.
                   Handling.CellKlick(f.DataGridView1, 3, rad)
                   Assert.Equal("Klar", f.DataGridView1.Item(3, rad).Value)
                   Assert.Equal(idag, f.DataGridView1.Item(2, rad).Value)
                   ' The status clicked in the row the cursor is in, and saved at once.
                   rad = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(0).Value) = klar).Index
                   Handling.KlickICell(f.DataGridView1, 3, rad)
                   Handling.MusKlickPa(f.Spara, 10, 10)
                   ' The save writes both rows: the first becomes Klar with today's date, and the
                   ' second goes back to Beordrad with an empty Klardatum.
                   Assert.Equal("Klar", Db.Scalar("Recept1", "SELECT Status FROM OmtappningsOrder WHERE OmtappningsID = ?", beordrad))
                   Assert.Equal(idag, Db.Scalar("Recept1", "SELECT Klardatum FROM OmtappningsOrder WHERE OmtappningsID = ?", beordrad))
                   Assert.Equal("Beordrad", Db.Scalar("Recept1", "SELECT Status FROM OmtappningsOrder WHERE OmtappningsID = ?", klar))
                   Assert.Equal("", Db.Scalar("Recept1", "SELECT Klardatum FROM OmtappningsOrder WHERE OmtappningsID = ?", klar))
                   f.Close()
               End Sub)
    End Sub
End Class
