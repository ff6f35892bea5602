Imports System.Threading
Imports VREC

Public Class RecepthanteringTests

    ''' <summary>A production recipe of rows (product, weight), with its remark.</summary>
    Friend Shared Sub LaggTillRecept(kod As String, namn As String, status As String, ParamArray rader As Object())
        ' Rows come in pairs, product then weight, so the loop steps by two and i \ 2 numbers the
        ' rows. For example, ("1001", 30, "1002", 20) gives rows 0 and 1.
        For i As Integer = 0 To rader.Length - 1 Step 2
            ' Each row gets its own Db.Unik timestamp. Version and Fargkod are fixed for all test
            ' recipes.
            Db.Exec("Recept1", "INSERT INTO recept (MyTimeStamp, Receptnr, Ordning, Receptnamn, Prodnr, Vikt, Extratext, Recepttyp, Status, Version, Fargkod) VALUES (?, ?, ?, ?, ?, ?, '', 'Produktion', ?, '2026-01-01', 'RÖD')",
                    Db.Unik("R"), kod, i \ 2, namn, rader(i), rader(i + 1), status)
        Next
    End Sub

    ''' <summary>A product of its own with 50 in stock, since the tests' batches draw on the sample products' stock.</summary>
    Friend Shared Function ProduktILager() As String
        Dim prod As String = Db.Unik("P")
        ' A reorder point of 0 with 50 in stock keeps this product from being marked for
        ' reordering.
        Db.Exec("NMny", "INSERT INTO produktreg (prodnummer, prodnamn, produkttyp, bestpunkt) VALUES (?, 'Bas vit', 'RAV', 0)", prod)
        Db.Exec("NMny", "INSERT INTO LagerLogg (MyTimeStamp, Prodnr, Antal) VALUES (?, ?, 50)", Db.Unik("L"), prod)
        Return prod
    End Function

    ''' <summary>Opens Recepthantering from Startmeny, as the user does, in the given mode.</summary>
    Friend Shared Function Oppna(lage As Func(Of RecepthanteringF, RadioButton)) As RecepthanteringF
        ' The second pump lets the handlers of the mode change run before the form is used.
        VREC.My.MyProject.Forms.Startmeny.ReceptHantB.PerformClick()
        Ui.Pump()
        Dim f = VREC.My.MyProject.Forms.RecepthanteringF
        lage(f).Checked = True
        Ui.Pump()
        Return f
    End Function

    Friend Shared Sub Valj(f As RecepthanteringF, kod As String)
        ' Items read "code - name - status". Matching the code plus " - " keeps "RV1" from picking
        ' "RV12".
        f.ReceptkodCB.SelectedItem = f.ReceptkodCB.Items.Cast(Of String)().First(Function(s) s.StartsWith(kod & " - "))
        Ui.Pump()
    End Sub

    ''' <summary>Runs a step that must end within ten seconds; one that hangs is stopped, and fails.</summary>
    Private Shared Sub InomTid(steg As Action)
        ' The test thread is captured here because the timer callback runs on another thread.
        Dim trad As Thread = Thread.CurrentThread
        Dim hangde As Boolean = False
        ' A one-shot timer (period Infinite) fires after 10000 ms, marks the hang and aborts the
        ' step. Disposing it when Using ends stops it after a step that finishes in time.
        Using vakt As New Timer(Sub()
                                    hangde = True
                                    trad.Abort()
                                End Sub, Nothing, 10000, Timeout.Infinite)
            Try
                steg()
            Catch ex As ThreadAbortException
                Thread.ResetAbort()
            End Try
        End Using
        Assert.False(hangde, "The step hung")
    End Sub

    <Fact>
    Public Sub ValtReceptVisarRaderAnmarkningOchObs()
        Dim kod As String = Db.Unik("RV")
        Dim lag As String = Db.Unik("P")
        ' Reorder point 100 with no stock makes this row show "OBS". The stocked product's row
        ' stays blank.
        Db.Exec("NMny", "INSERT INTO produktreg (prodnummer, prodnamn, produkttyp, bestpunkt) VALUES (?, 'Slut snart', 'RAV', 100)", lag)
        Dim fylld As String = ProduktILager()
        LaggTillRecept(kod, "Visningsrecept", "Aktiv", fylld, 30, lag, 20)
        Db.Exec("Recept1", "INSERT INTO anmarkning (receptnr, AnmText) VALUES (?, 'Rör om väl')", kod)
        Ui.Run(Sub()
                   Dim f = Oppna(Function(x) x.ReceptRegRB)
                   Valj(f, kod)
                   Assert.Equal(kod, f.RKodTB.Text)
                   Assert.Equal("Visningsrecept", f.ReceptnamnTB.Text)
                   Assert.Equal("Rör om väl", f.AnmarkningL.Text)
                   Assert.Equal("Aktiv", f.StatusCB.Text)
                   ' Column 0 holds the OBS mark, 1 the product number, 2 its name and 4 the
                   ' weight.
                   Assert.Equal(fylld, f.DataGridView1.Item(1, 0).Value)
                   Assert.Equal("Bas vit", f.DataGridView1.Item(2, 0).Value)
                   Assert.Equal(30.0, f.DataGridView1.Item(4, 0).Value)
                   Assert.Equal("", f.DataGridView1.Item(0, 0).Value)
                   Assert.Equal(lag, f.DataGridView1.Item(1, 1).Value)
                   Assert.Equal("OBS", f.DataGridView1.Item(0, 1).Value)
                   ' The total 30 + 20 = 50 shows with three decimals and a comma.
                   Assert.Equal("50,000", f.ReceptViktTB.Text)

                   ' A database that cannot be reached is raised, not hung on.
                   Dim dsn As String = MDlib.odbcsourcer
                   ' A data source name that does not exist makes Getrecept's connection fail.
                   ' Finally restores the real one for the later steps and tests.
                   MDlib.odbcsourcer = "Saknas"
                   Try
                       Assert.ThrowsAny(Of Odbc.OdbcException)(Sub() InomTid(Sub() f.Getrecept(kod)))
                   Finally
                       MDlib.odbcsourcer = dsn
                   End Try
               End Sub)
    End Sub

    ''' <summary>A recipe first in the list, for choosing it with the mouse.</summary>
    Friend Shared Function ForstaRecept() As String
        ' Removing recipes whose code starts with "0", then prefixing the new code with "0", is
        ' meant to put it first in the combo for the mouse pick.
        Db.Exec("Recept1", "DELETE FROM recept WHERE receptnr LIKE '0%'")
        Dim kod As String = "0" & Db.Unik("RT")
        LaggTillRecept(kod, "Tangentrecept", "Aktiv", "1001", 30, "1002", 20)
        Return kod
    End Function

    <Fact>
    Public Sub ProduktnrOchEnterIGridenEfterValtReceptGerNamnet()
        Dim kod As String = ForstaRecept()
        Ui.Run(Sub()
                   Dim f = Oppna(Function(x) x.ReceptRegRB)
                   Handling.ValjForstaMedMusen(f.ReceptkodCB)
                   Assert.Equal(kod, f.RKodTB.Text)
                   ' Leaving the combo puts the cursor in Fritext once; then the grid keeps it.
                   Handling.KlickICell(f.DataGridView1, 1, 2)
                   Handling.KlickICell(f.DataGridView1, 1, 2)
                   ' xdo sends real keystrokes, so they reach whichever control holds focus.
                   Handling.Xdo("type 1003")
                   Handling.Xdo("key Return")
                   ' Row 2 is the first empty row after the two recipe rows. Enter there looks up
                   ' 1003's name, and nothing lands in TextBox1.
                   Assert.Equal("Härdare H1", f.DataGridView1.Item(2, 2).Value)
                   Assert.Equal("", f.TextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub NyttReceptSparasErsattsOchRaderas()
        Dim kod As String = Db.Unik("RN")
        ' A lambda so each call counts the stored rows again.
        Dim antal = Function() CInt(Db.Scalar("Recept1", "SELECT COUNT(*) FROM recept WHERE receptnr = ?", kod))
        Ui.Run(Sub()
                   Dim f = Oppna(Function(x) x.ReceptRegRB)
                   f.RKodTB.Text = kod
                   f.ReceptnamnTB.Text = "Nytt recept"
                   f.DataGridView1.Item(1, 0).Value = "1001"
                   f.DataGridView1.CurrentCell = f.DataGridView1.Item(1, 1)
                   ' Moving the current cell off row 0 and pressing Enter makes the grid look up
                   ' the name for 1001.
                   Handling.Tangent(f.DataGridView1, Keys.Enter)
                   Assert.Equal("Bas vit", f.DataGridView1.Item(2, 0).Value)
                   f.DataGridView1.Item(4, 0).Value = "40"
                   f.DataGridView1.Item(1, 1).Value = "1002"
                   f.DataGridView1.Item(4, 1).Value = "60"
                   f.DataGridView1.CurrentCell = f.DataGridView1.Item(1, 1)
                   ' InfogB inserts an empty row at the current cell, pushing 1002 from row 1 down
                   ' to row 2.
                   f.InfogB.PerformClick()
                   Assert.Equal("", Convert.ToString(f.DataGridView1.Item(1, 1).Value))
                   Assert.Equal("1002", f.DataGridView1.Item(1, 2).Value)
                   ' The last row that the totals take, index 18, is saved too.
                   f.DataGridView1.Item(1, 18).Value = "1004"
                   f.DataGridView1.Item(4, 18).Value = "5"
                   f.AnmarkningL.Text = "Ny anmärkning"
                   f.SparaReceptB.PerformClick() : Ui.Pump()
                   ' Three rows are stored: 1001, 1002 and 1004. The inserted empty row is not
                   ' stored.
                   Assert.Equal(3, antal())
                   Assert.Equal("Ny anmärkning", Db.Scalar("Recept1", "SELECT AnmText FROM anmarkning WHERE receptnr = ?", kod))
                   Assert.Contains(kod & " - Nytt recept - Aktiv", f.ReceptkodCB.Items.Cast(Of String)())
                   ' After a save the code box is cleared, and the combo lists the recipe as "code
                   ' - name - status".
                   Assert.Equal("", f.RKodTB.Text)

                   Valj(f, kod)
                   f.DataGridView1.Item(4, 1).Value = "70"
                   ' Saving a code that already exists asks to replace it. Yes keeps three rows,
                   ' and 1002, now row 1 after the reload, gets 70.
                   Ui.Svar.Enqueue(DialogResult.Yes)
                   f.SparaReceptB.PerformClick() : Ui.Pump()
                   Assert.Contains(Ui.Meddelanden, Function(m) m.Contains("ersätta") AndAlso m.Contains(kod))
                   Assert.Equal(3, antal())
                   Assert.Equal(70.0, CDbl(Db.Scalar("Recept1", "SELECT Vikt FROM recept WHERE receptnr = ? AND Prodnr = '1002'", kod)))

                   Valj(f, kod)
                   ' Cancel on the delete question leaves every row. OK below removes them all.
                   Ui.Svar.Enqueue(DialogResult.Cancel)
                   f.RaderaReceptB.PerformClick() : Ui.Pump()
                   Assert.Equal(3, antal())
                   Valj(f, kod)
                   Ui.Svar.Enqueue(DialogResult.OK)
                   f.RaderaReceptB.PerformClick() : Ui.Pump()
                   Assert.Equal(0, antal())
               End Sub)
    End Sub

    <Fact>
    Public Sub Receptvikt100SkalarRaderna()
        Dim kod As String = Db.Unik("RH")
        LaggTillRecept(kod, "Skalrecept", "Aktiv", "1001", 30, "1002", 20)
        Ui.Run(Sub()
                   Dim f = Oppna(Function(x) x.ReceptRegRB)
                   ' Without a recipe total nothing is scaled.
                   f.Recept100B.PerformClick()
                   Assert.Null(f.DataGridView1.Item(4, 0).Value)
                   Valj(f, kod)
                   f.Recept100B.PerformClick()
                   ' A total of 50 scaled to 100 doubles each row, so 30 becomes 60 and 20 becomes
                   ' 40, compared to six decimals.
                   Assert.Equal(60.0, CDbl(f.DataGridView1.Item(4, 0).Value), 6)
                   Assert.Equal(40.0, CDbl(f.DataGridView1.Item(4, 1).Value), 6)
                   Assert.Equal("100,000", f.ReceptViktTB.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReceptbladetForhandsgranskasOchSkrivsUtMedRaderna()
        Dim kod As String = Db.Unik("RU")
        LaggTillRecept(kod, "Utskriftsrecept", "Aktiv", "1003", 12.5, "1004", 7.5)
        Ui.Run(Sub()
                   Dim f = Oppna(Function(x) x.ReceptRegRB)
                   Valj(f, kod)
                   f.FG1CB.Checked = True
                   ' With FG1CB checked, Spara previews PrintDocument2. Unchecked, it prints to
                   ' the PDF printer.
                   f.Spara.PerformClick() : Ui.Pump()
                   Assert.Same(f.PrintDocument2, Assert.Single(Ui.Forhandsvisningar))

                   f.FG1CB.Checked = False
                   Dim fore = Pdf.Filer()
                   f.Spara.PerformClick() : Ui.Pump()
                   Dim text As String = Pdf.NyText(fore)
                   Assert.Contains("Utskriftsrecept", text)
                   Assert.Contains("1003", text)
                   ' 12.5 prints with three decimals and a comma.
                   Assert.Contains("12,500", text)
                   Assert.Contains("1004", text)
               End Sub)
    End Sub

    <Fact>
    Public Sub IngarIReceptListarReceptenMedProdukten()
        Dim prod As String = Db.Unik("I")
        Dim aktiv As String = Db.Unik("RA")
        Dim vilande As String = Db.Unik("RI")
        Db.Exec("NMny", "INSERT INTO produktreg (prodnummer, prodnamn, produkttyp) VALUES (?, 'Ingående', 'RAV')", prod)
        LaggTillRecept(aktiv, "Aktivt", "Aktiv", prod, 1)
        LaggTillRecept(vilande, "Vilande", "Vilande", prod, 1)
        Ui.Run(Sub()
                   Dim f = Oppna(Function(x) x.ReceptRegRB)
                   ' The menu item shows the product number box. Enter in it previews
                   ' PrintDocument3.
                   f.IngårIReceptToolStripMenuItem.PerformClick()
                   Assert.True(f.ProdnrTB.Visible)
                   f.ProdnrTB.Text = prod
                   ' With EndastAktivCB cleared, recipes of every status are listed, so "Vilande"
                   ' appears too.
                   f.EndastAktivCB.Checked = False
                   Handling.Tangent(f.ProdnrTB, Keys.Enter)
                   Assert.Same(f.PrintDocument3, Assert.Single(Ui.Forhandsvisningar))

                   Dim fore = Pdf.Filer()
                   ' Printing the document directly skips the preview and goes to the PDF printer.
                   f.PrintDocument3.Print()
                   Dim text As String = Pdf.NyText(fore)
                   Assert.Contains(aktiv, text)
                   Assert.Contains(vilande, text)

                   ' Checked, only active recipes are listed.
                   f.EndastAktivCB.Checked = True
                   fore = Pdf.Filer()
                   Dim forbindelser As Integer = Db.Forbindelser()
                   f.PrintDocument3.Print()
                   ' No connection is left open by the page (one left earlier may close meanwhile).
                   Assert.InRange(Db.Forbindelser(), 0, forbindelser)
                   text = Pdf.NyText(fore)
                   Assert.Contains(aktiv, text)
                   Assert.DoesNotContain(vilande, text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MenyernaOppnarSinaFormular()
        Ui.Run(Sub()
                   Dim f = Oppna(Function(x) x.ReceptRegRB)
                   ' Each menu click is pumped before the opened form's Visible is checked.
                   f.OmtappningsorderToolStripMenuItem.PerformClick() : Ui.Pump()
                   Assert.True(VREC.My.MyProject.Forms.OmtappningsOrderF.Visible)
                   f.SkyddsinformationsRegisterToolStripMenuItem.PerformClick() : Ui.Pump()
                   Assert.True(VREC.My.MyProject.Forms.SkyddsinfoReg.Visible)
               End Sub)
    End Sub
End Class
