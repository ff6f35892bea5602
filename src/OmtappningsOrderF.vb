Imports System.Drawing.Printing

''' <summary>
''' Form for a refill order. The user picks a production recipe or an extra code, a product,
''' packaging, quantity and weight, prints the order sheet, and after approval saves the order and
''' books stock out. Much of its state lives in variables shared with other code, such as Rreceptnr,
''' Rreceptnamn, pprodnr, pprodnamn and pprisfaktor. The handlers here set pprodnr before each
''' hamptaprodukt call and read pprodnamn, pprisfaktor or pemballage after it, so the order of these
''' assignments decides what is shown and saved.
''' </summary>
Public Class OmtappningsOrderF
    ''' <summary>
    ''' Set to "Batch" in UtskriftB_Click before each print or preview.
    ''' </summary>
    Dim utsktyp As String
    ''' <summary>
    ''' Declared with an upper bound of 20, so each array has 21 slots, indices 0 to 20; the same
    ''' holds for the two Double arrays and emblabel.
    ''' </summary>
    Dim forpack(20) As String
    Dim embvikt(20), embtolerans(20) As Double
    ''' <summary>
    ''' PrintDocument1_PrintPage declares its own local ll, which hides this field inside that
    ''' handler.
    ''' </summary>
    Dim ll As Integer
    Dim emblabel(20) As String
    ''' <summary>
    ''' Centres the form, fills the header labels from shared settings, loads the three lists and
    ''' shows the next order ID. All database lookups here run synchronously before the form
    ''' appears.
    ''' </summary>
    Private Sub OmtappningsOrderF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim workingRectangle As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' The working area is the screen minus the taskbar. Example: a working height of 1040 and
        ' a form height of 600 give Top = 520 − 300 = 220; Left is placed by the same halving.
        Me.Top = (workingRectangle.Height / 2) - (Me.Height / 2)
        Me.Left = (workingRectangle.Width / 2) - (Me.Width / 2)
        Me.MinimizeBox = False
        ' vernr, Prognamn, today, KlientID, odbcsourcer, databasnamn and Firmanamn are shared
        ' values, read here only for display.
        Ver.Text = "Version: " & vernr
        Huvud.Text = Prognamn & " - Omtappningsorder"
        datum.Text = today
        KlientIdl.Text = "KlientID:" & KlientID
        odbcsource.Text = "ODBCsource:" & odbcsourcer
        databas.Text = "Databasnamn:" & databasnamn
        Gnamn.Text = Firmanamn
        ' Recipes are loaded before extra codes so they come first in the list. Text is set
        ' afterwards because hamptaXtrakoder overwrites it.
        hamptainnerecept()
        hamptaXtrakoder()
        hamptaemballagetyper()
        ReceptkodCB.Text = "Välj recept "
        ' This ID is only a preview. The stored order gets the number that getnummer returns with
        ' "Next" during the save.
        NastaOmtappningsIDl.Text = getnummer("Kolla", "Nästa OmtappningsID")
    End Sub
    
    Private Sub AvslutaK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills ReceptkodCB with the codes of production recipes whose status is Aktiv, in receptnr
    ''' order. Items are appended, so callers that rebuild the list clear it first, as
    ''' XtrakodCB_CheckedChanged does. DISTINCT covers number, name and status together, so a recipe
    ''' number whose active rows carry different names is added once per name.
    ''' </summary>
    Sub hamptainnerecept()
        Dim con As Odbc.OdbcConnection
        Dim querystr As String
        Dim kod As String
        ' Recipes, synonyms, extra codes and saved orders use receptdatabas. Product proposals and
        ' the stock log use databasnamn. Packaging types use a fixed database name.
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()
        querystr = "SELECT distinct receptnr, receptnamn, status FROM recept"
        querystr = querystr & "  WHERE recepttyp = 'Produktion' "
        querystr = querystr & " order by receptnr"
        Dim com As Odbc.OdbcCommand = New Odbc.OdbcCommand(querystr, con)
        Dim reader As Odbc.OdbcDataReader = com.ExecuteReader(CommandBehavior.CloseConnection)
        ' When the query returns no rows, the list stays as it was and only the prompt text below
        ' changes.
        If reader.HasRows = True Then
            Do While reader.Read

                ' Rows whose status is anything other than the text Aktiv are skipped.
                If nullhantering(reader("Status"), "S") = "Aktiv" Then
                    kod = nullhantering(reader("receptnr"), "S")
                    ReceptkodCB.Items.Add(kod)
                End If
            Loop
        End If
        con.Close()
        ReceptkodCB.Text = "Välj receptkod"
    End Sub
    ''' <summary>
    ''' Draws the whole order sheet on a single page at fixed coordinates. Each framed box is four
    ''' lines built from a corner (ll, p1), a width lengthx and a height lengthy, and these four
    ''' locals are reassigned before each box. Field values are read from the form's controls at the
    ''' moment of printing, so the sheet shows whatever is typed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        monosida(sender, e)

        Dim topsp As Integer
        topsp = 8
        Dim ps, pe As Point
        Dim ll As Integer
        Dim p1 As Integer
        ' Image.FromFile throws if the file is missing under sokvag, which stops the page.
        ' Disposing the image right after drawing releases the file.
        Dim myImage As Image = Image.FromFile(sokvag & "NMlogo.jpg")
        e.Graphics.DrawImage(myImage, 40, 40)
        myImage.Dispose()
        ll = 40
        p1 = 40
        Dim lengthy As Integer = 150
        Dim lengthx As Integer = 740

        ' Outer header frame with corners (40,40) and (780,190). It holds the logo, company line,
        ' title, batch field and order ID.
        ps = New Point(ll, p1)
        pe = New Point(ll + lengthx, p1)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll, p1 + lengthy)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ps = New Point(ll, p1)
        pe = New Point(ll, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll + lengthx, p1)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        topsp = 70
        e.Graphics.DrawString("EXEMPELBOLAGET", XLargeFontB, BlackFont, 96, topsp)

        e.Graphics.DrawString("OMTAPPNINGSORDER", XXLargeFontB, BlackFont, 240, 132)
        ' The printed ID is read with "Kolla" each time the page is rendered. The save later takes
        ' its ID with "Next".
        NastaOmtappningsIDl.Text = getnummer("Kolla", "Nästa OmtappningsID")
        e.Graphics.DrawString(NastaOmtappningsIDl.Text, SmallFontR, BlackFont, 660, 142)
        ' The batch number is left blank to be written by hand inside the frame drawn at (390,68).
        e.Graphics.DrawString("Batch:__________", LargeFontB, BlackFont, 410, 70)

        e.Graphics.DrawString("Datum: " & today, LargeFontB, BlackFont, 500, 200)
        e.Graphics.DrawString("1995:5", SmallFontR, BlackFont, 670, 74)

        ' Title frame from (230,124) to (640,180), around the heading drawn at y 132.
        ll = 230
        p1 = 124
        lengthy = 56
        lengthx = 410

        ps = New Point(ll, p1)
        pe = New Point(ll + lengthx, p1)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll, p1 + lengthy)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ps = New Point(ll, p1)
        pe = New Point(ll, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll + lengthx, p1)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ' Frame from (390,68) to (630,104), around the Batch blank written at x 410.
        ll = 390
        p1 = 68
        lengthy = 36
        lengthx = 240

        ps = New Point(ll, p1)
        pe = New Point(ll + lengthx, p1)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll, p1 + lengthy)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ps = New Point(ll, p1)
        pe = New Point(ll, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll + lengthx, p1)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ' Small frame from (659,68) to (719,94), around the short text drawn at (670,74).
        ll = 659
        p1 = 68
        lengthy = 26
        lengthx = 60

        ps = New Point(ll, p1)
        pe = New Point(ll + lengthx, p1)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll, p1 + lengthy)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ps = New Point(ll, p1)
        pe = New Point(ll, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll + lengthx, p1)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ' ExtratextL starts as a single space, so the recipe code prints unless the extra text is
        ' longer than one character.
        If Len(ExtratextL.Text) > 1 Then
            e.Graphics.DrawString(ExtratextL.Text, OrdFontR, BlackFont, 40, 200)
        Else

            e.Graphics.DrawString(ReceptkodCB.Text, OrdFontR, BlackFont, 40, 200)
        End If
        ' The recipe name goes on the next line, with an unfilled caption for product name and
        ' number under it.
        e.Graphics.DrawString(ReceptnamnTB.Text, LargeFontB, BlackFont, 40, 220)
        e.Graphics.DrawString("Produktnamn + nummer", OrdFontB, BlackFont, 40, 244)
        ' The source product name comes from Synnamnl, which the recipe, synonym and extra-code
        ' lookups set. The source packaging comes from FrEmballageCB.
        e.Graphics.DrawString("Omtappas från: " & Synnamnl.Text & " i " & FrEmballageCB.Text, LargeFontB, BlackFont, 40, 280)
        e.Graphics.DrawString("Produktnamn + nummer", OrdFontB, BlackFont, 40, 304)
        ' Signature frame from (500,334) to (750,494); the three captions inside it are drawn at x
        ' 520.
        ll = 500
        p1 = 334
        lengthy = 160
        lengthx = 250

        ps = New Point(ll, p1)
        pe = New Point(ll + lengthx, p1)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll, p1 + lengthy)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ps = New Point(ll, p1)
        pe = New Point(ll, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll + lengthx, p1)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ' The quantity prints as typed. Only the save and the stock booking convert it to a
        ' number.
        e.Graphics.DrawString("Antal: " & AntalTB.Text & " stycken ", LargeFontB, BlackFont, 40, 340)
        e.Graphics.DrawString("Utskriven och", OrdFontB, BlackFont, 520, 350)
        e.Graphics.DrawString("granskad av: __________", OrdFontB, BlackFont, 520, 370)
        ' An empty or non-numeric weight prints as 0.
        e.Graphics.DrawString("Vikt: " & Format(nullhantering(ViktTB.Text, "T"), "###0.0##") & " kg  +/-" & ToleransTB.Text & " gram", LargeFontB, BlackFont, 40, 400)
        e.Graphics.DrawString("Omtappas av: __________", OrdFontB, BlackFont, 520, 460)

        ' Check square for Specialvikt, from (40,434) to (70,464). The X drawn at x 42 falls
        ' inside it when SpecViktCB is checked.
        ll = 40
        p1 = 434
        lengthy = 30
        lengthx = 30

        ps = New Point(ll, p1)
        pe = New Point(ll + lengthx, p1)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll, p1 + lengthy)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ps = New Point(ll, p1)
        pe = New Point(ll, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll + lengthx, p1)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        e.Graphics.DrawString("Specialvikt", LargeFontB, BlackFont, 76, 434)
        If SpecViktCB.Checked = True Then
            e.Graphics.DrawString("X", LargeFontB, BlackFont, 42, 434)

        End If
       
        e.Graphics.DrawString("Emballage: " & EMBTB.Text, LargeFontB, BlackFont, 36, 504)
        e.Graphics.DrawString("Övrigt:" & OvrigtTB.Text, LargeFontB, BlackFont, 36, 534)

        ' Second check square, from (40,570) to (70,600), for the non-standard label line. That
        ' line's text always prints, with HardareTB and HViktTB inserted even when they are empty;
        ' only the X depends on EjStandardCB.
        ll = 40
        p1 = 570
        lengthy = 30
        lengthx = 30

        ps = New Point(ll, p1)
        pe = New Point(ll + lengthx, p1)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll, p1 + lengthy)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ps = New Point(ll, p1)
        pe = New Point(ll, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll + lengthx, p1)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        e.Graphics.DrawString("Ej standardetikett. Härdare " & HardareTB.Text & " skall användas. Vikt: " & HViktTB.Text & " kilo", LargeFontB, BlackFont, 76, 570)
        If EjStandardCB.Checked = True Then
            e.Graphics.DrawString("X", LargeFontB, BlackFont, 42, 570)
        End If

        ' Blank control rows repeat every 60 units from y 640 to y 880, each with a signature
        ' blank at x 540.
        e.Graphics.DrawString("Viktkontroll:", LargeFontB, BlackFont, 40, 640)
        e.Graphics.DrawString("____________kg", LargeFontB, BlackFont, 260, 640)
        e.Graphics.DrawString("Sign:_____________", LargeFontB, BlackFont, 540, 640)
        e.Graphics.DrawString("Viktkontroll:", LargeFontB, BlackFont, 40, 700)
        e.Graphics.DrawString("____________kg", LargeFontB, BlackFont, 260, 700)
        e.Graphics.DrawString("Sign:_____________", LargeFontB, BlackFont, 540, 700)
        e.Graphics.DrawString("Etikettkontroll:", LargeFontB, BlackFont, 40, 760)
        e.Graphics.DrawString("Sign:_____________", LargeFontB, BlackFont, 540, 760)
        e.Graphics.DrawString("Nummerkontroll:", LargeFontB, BlackFont, 40, 820)
        e.Graphics.DrawString("Sign:_____________", LargeFontB, BlackFont, 540, 820)
        e.Graphics.DrawString("Batchnummerkontroll K2:", LargeFontB, BlackFont, 40, 880)
        e.Graphics.DrawString("Sign:_____________", LargeFontB, BlackFont, 540, 880)
        e.Graphics.DrawString("SKYDDSINFORMATION", LargeFontB, BlackFont, 40, 940)

        e.Graphics.DrawString("Bas:", LargeFontB, BlackFont, 40, 970)
        e.Graphics.DrawString("Skyddsblad1", LargeFontB, BlackFont, 300, 970)
        e.Graphics.DrawString("Pärm F1", LargeFontB, BlackFont, 540, 970)
        e.Graphics.DrawString("Härdare:", LargeFontB, BlackFont, 40, 1000)
        e.Graphics.DrawString("Skyddsblad2", LargeFontB, BlackFont, 300, 1000)
        e.Graphics.DrawString("Pärm F1", LargeFontB, BlackFont, 540, 1000)


        ' Frame from (38,930) to (780,1050), around the protection information rows at y 940 to
        ' 1000.
        ll = 38
        p1 = 930
        lengthy = 120
        lengthx = 742

        ps = New Point(ll, p1)
        pe = New Point(ll + lengthx, p1)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll, p1 + lengthy)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        ps = New Point(ll, p1)
        pe = New Point(ll, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)
        ps = New Point(ll + lengthx, p1)
        pe = New Point(ll + lengthx, p1 + lengthy)
        e.Graphics.DrawLine(blackPen, ps, pe)

        e.Graphics.DrawString("SLUTKONTROLL:", LargeFontB, BlackFont, 400, 1080)

        ' The sheet never spans more pages, so a preview or print always ends after this one.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Runs the whole order cycle: check packaging, preview or print, ask for approval, then save,
    ''' book stock and clear the form. The first message box stops the handler whichever button is
    ''' pressed, so OK does not continue without packaging.
    ''' </summary>
    Private Sub UtskriftB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtskriftB.Click
        Dim sMessage As String = "Emballage krävs ?"
        Dim sCaption As String = "Kontrollera"

        Dim MyButtons As MessageBoxButtons = MessageBoxButtons.OKCancel
        Dim Result As DialogResult
        ' Printing requires a packaging entry.
        If Len(EMBTB.Text) < 1 Then
            Result = MessageBox.Show(sMessage, sCaption, MyButtons)
            Exit Sub
        End If
        utsktyp = "Batch"

        ' A checked FG1CB shows a maximised preview. An unchecked one sends a single copy straight
        ' to the printer.
        If FG1CB.CheckState = CheckState.Checked Then
            Dim skrivarstyrning As PrintController = PrintDocument1.PrintController
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
            ' Mono's preview leaves its own controller on the document; put the printer's back so a later Print prints.
            PrintDocument1.PrintController = skrivarstyrning
        Else

            ' Copies is reset to 1 on every print, so a copy count left from another print does
            ' not carry over.
            PrintDocument1.PrinterSettings.Copies = 1
            PrintDocument1.Print()
        End If
        ' The approval question is asked in both branches, also when the preview was closed
        ' without printing.
        sMessage = "Godkänns utskriften ?"
        sCaption = "Kontrollera"
        ' Only OK saves the order and books stock. Cancel leaves the form filled in.
        Result = MessageBox.Show(sMessage, sCaption, MyButtons)
        If Result = DialogResult.OK Then
            ' A failed save is told, and the handler stops before the stock booking and the clearing.
            On Error Resume Next
            ' For Mono, which raises no Activated when a dialog closes: the boxes are copied as then.
            If undermono Then OmtappningsOrderF_Activated(Me, EventArgs.Empty)
            saveomtappningsordern()
            If Err.Number <> 0 Then
                MessageBox.Show("Ordern kunde inte sparas: " & Err.Description, sCaption)
                Exit Sub
            End If
            ' Example: AntalTB holding 12 books −12 for the packaging product and −12 for the
            ' label article. Resume Next stays active for the rest of this block, so an error in
            ' the stock lookups, the log inserts or nolla moves on to the next statement without a
            ' message.
            If CDbl(AntalTB.Text) > 0 Then
                ' pprodnr is reused here for the packaging product number looked up from EMBTB,
                ' replacing the product value used by the save.
                pprodnr = getembalageproduktnr(EMBTB.Text)

                ' A product number of three characters or fewer counts as no packaging found, and
                ' nothing is booked.
                If Len(pprodnr) > 3 Then
                    ' Stock goes out as a negative quantity, under "S_Omtapp" and the order ID.
                    TillLagerLogg(pprodnr, "S_Omtapp" & NastaOmtappningsIDl.Text, (CDbl(AntalTB.Text) * -1), today)
                    ' The label article is "LX-" followed by Labeltb.
                    pprodnr = "LX-" & Labeltb.Text
                    ' With Labeltb empty the article is "LX-", three characters. That still passes
                    ' TillLagerLogg's length check and is logged.
                    TillLagerLogg(pprodnr, "S_Omtapp" & NastaOmtappningsIDl.Text, (CDbl(AntalTB.Text) * -1), today)

                End If
            End If
            ' The form is cleared after every successful save, whether or not stock was booked.
            nolla()
        End If
    End Sub
    ''' <summary>
    ''' Resets the order inputs for a new order. Rreceptnr and Rreceptnamn are left as they are;
    ''' OmtappningsOrderF_Activated later copies them from the boxes.
    ''' </summary>
    Sub nolla()
        EMBTB.Text = ""
        ViktTB.Text = ""
        ToleransTB.Text = ""

        pprodnr = ""
        ' Setting SelectedText replaces only the highlighted part of the proposal box text, so any
        ' unselected text there stays.
        ProdForslagCB.SelectedText = ""
        ReceptkodCB.Text = "Välj"
        ReceptnamnTB.Text = ""
        ' Only the text is cleared. The packaging list loaded at startup stays.
        FrEmballageCB.Text = ""
        AntalTB.Text = ""
        Labeltb.Text = ""
        ViktTB.Text = ""
        ToleransTB.Text = ""
        SpecViktCB.Checked = False
        OvrigtTB.Text = ""
        EjStandardCB.Checked = False
        HardareTB.Text = ""
        HViktTB.Text = ""
        ' Emptying a non-empty SynonymTB fires SynonymTB_TextChanged, which sets pprodnr to "" and
        ' writes a lookup result into Synnamnl. Synnamnl must therefore be cleared after this
        ' line, not before.
        SynonymTB.Text = ""
        Synnamnl.Text = ""
        ' After clearing, the shown ID is read again, so the next order displays the current
        ' number.
        NastaOmtappningsIDl.Text = getnummer("Kolla", "Nästa OmtappningsID")
    End Sub

    ''' <summary>
    ''' Loads everything for the chosen item: recipe rows, name, product proposals, product data,
    ''' weight, tolerance and synonym. An extra code is looked up through XtrakodReg first, and its
    ''' source product is taken from the Xtrakodnamn stored there.
    ''' </summary>
    Private Sub ReceptkodCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceptkodCB.SelectedIndexChanged
        Dim xtra As String = ""
        ' Xtra items are listed as the code plus two spaces and "Xtra".
        If InStr(ReceptkodCB.Text, "Xtra") > 3 Then
            xtra = "Xtra"
        End If
        ' Rreceptnr is shared state; the save and EmbB_Click read it later.
        Rreceptnr = ReceptkodCB.Text
        If xtra = "Xtra" Then
            Rreceptnr = Microsoft.VisualBasic.Left(Rreceptnr, (InStr(Rreceptnr, "Xtra") - 2))
        End If
        ' getrecept rewrites ReceptkodCB.Text and pprodnr for every row it reads, so the lines
        ' below set them again.
        getrecept(Rreceptnr)
        ReceptnamnTB.Text = Rreceptnamn
        ReceptkodCB.Text = Rreceptnr
        ' The recipe code becomes the prefix for the number range searched by hamptaprodnrforslag.
        ProdForslagCB.Text = Rreceptnr
        hamptaprodnrforslag()
        If xtra = "Xtra" Then
            ' getextrakodprodnr also clears SynonymTB, whose TextChanged handler rewrites pprodnr.
            ' This assignment runs after the call returns, so the extra code's product number
            ' wins.
            pprodnr = getextrakodprodnr(Rreceptnr)
            ' The product named by the extra code supplies the source name. The code's own product
            ' lookup, two lines down, then supplies the order's product name.
            hamptaprodukt("LikaNr")
            ReceptkodCB.Text = Rreceptnr
            Synnamnl.Text = pprodnamn
            pprodnr = Rreceptnr
            hamptaprodukt("LikaNr")
            ReceptnamnTB.Text = pprodnamn
        Else
            ' For a recipe, the product comes from the proposal box text, which was set to the
            ' recipe code above.
            pprodnr = ProdForslagCB.Text
            hamptaprodukt("LikaNr")
            Synnamnl.Text = pprodnamn
        End If
        ' pprisfaktor holds whatever the last hamptaprodukt call left, so in the Xtra branch it
        ' belongs to the extra code's own product.
        ViktTB.Text = pprisfaktor
        ViktTB.Refresh()
        ' The tolerance is five times the weight factor, the fraction dropped.
        ToleransTB.Text = Int(pprisfaktor * 0.05 * 100)
        ToleransTB.Refresh()
        ' Keep this call last. When it changes SynonymTB, SynonymTB_TextChanged fires and
        ' overwrites pprodnr, pprodnamn and Synnamnl with the synonym product, so the values set
        ' above only survive when the synonym text stays the same.
        getsynonym(Rreceptnr)
        ' The TAB moves focus to FrEmballageCB (TabIndex 2). Its GotFocus handler writes Rreceptnr
        ' back into ReceptkodCB.Text, so the code without the Xtra suffix stays visible.
        SendKeys.Send("{TAB}")
    End Sub
    ''' <summary>
    ''' Reads every production row of one recipe in ordning order. Each row overwrites the shared R*
    ''' values, ReceptkodCB.Text and pprodnr, and runs a product lookup and a stock balance lookup,
    ''' so after the loop they hold the last row's data. With no rows nothing is changed. The return
    ''' value is always "Yes".
    ''' </summary>
    Function getrecept(ByVal receptnr As String)
        Dim querystr As String
        Dim con As Odbc.OdbcConnection
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()
        querystr = "SELECT * FROM recept "
        querystr = querystr & "Where receptnr = ?"
        querystr = querystr & " AND recepttyp = 'Produktion' "
        querystr = querystr & " order by ordning "

        Dim com As Odbc.OdbcCommand = New Odbc.OdbcCommand(querystr, con)
        ' ODBC matches ? markers by position, so the parameter name has no effect.
        com.Parameters.AddWithValue("@receptnr", receptnr)
        Dim reader As Odbc.OdbcDataReader = com.ExecuteReader(CommandBehavior.CloseConnection)
        Dim r As Integer
        ' r counts rows starting from 1, so three rows leave it at 4.
        r = 1
        getrecept = "Yes"

        Do While reader.Read
            Rreceptnr = nullhantering(reader("Receptnr"), "S")
            ReceptkodCB.Text = Rreceptnr
            Rreceptnamn = nullhantering(reader("Receptnamn"), "S")
            Rprodnr = nullhantering(reader("Prodnr"), "S")
            pprodnr = Rprodnr
            hamptaprodukt("LikaNr")
            Rprodnamn = pprodnamn

            ' pantal is also overwritten on each row, so only the last row's balance remains.
            pantal = getproduktsaldo(Rprodnr)
            Rvikt = nullhantering(reader("Vikt"), "T")
            Rstvikt1 = nullhantering(reader("stvikt1"), "T")
            Rextratext = nullhantering(reader("Extratext"), "S")
            Rversion = nullhantering(reader("Version"), "S")
            Rlagertyp = nullhantering(reader("Lagertyp"), "S")
            Rfargkod = nullhantering(reader("Fargkod"), "S")
            Rstatus = nullhantering(reader("Status"), "S")
            RSIkod = nullhantering(reader("SIKod"), "S")

            r = r + 1
        Loop
        con.Close()
        ' rr is the row count minus one.
        rr = r - 2
    End Function
    ''' <summary>
    ''' Runs on every focus, not only after the TAB from recipe selection, so clicking into the
    ''' packaging box also resets the recipe box text to Rreceptnr.
    ''' </summary>
    Private Sub FrEmballageCB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FrEmballageCB.GotFocus
        ReceptkodCB.EndUpdate()
        ReceptkodCB.Text = Rreceptnr
    End Sub
    ''' <summary>
    ''' Fills FrEmballageCB with the names of all products of type EMB, sorted by name. Items are
    ''' appended without clearing, and the form calls this once, at load.
    ''' </summary>
    Sub hamptaemballagetyper()
        Dim con As Odbc.OdbcConnection
        Dim querystr As String

        ' This query uses a fixed database name rather than receptdatabas or databasnamn.
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=NMny;Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()
        querystr = "SELECT prodnamn  FROM produktreg"
        querystr = querystr & " Where produkttyp = 'EMB' "
        querystr = querystr & " order by prodnamn"
        Dim com As Odbc.OdbcCommand = New Odbc.OdbcCommand(querystr, con)
        Dim reader As Odbc.OdbcDataReader = com.ExecuteReader(CommandBehavior.CloseConnection)
        If reader.HasRows = True Then
            Do While reader.Read
                FrEmballageCB.Items.Add(nullhantering(reader("Prodnamn"), "S"))
            Loop
        End If
        con.Close()

    End Sub
    ''' <summary>
    ''' Puts the first synonym product number found for the recipe into SynonymTB, or leaves the box
    ''' empty when there is none. The box is emptied first, so one call can fire
    ''' SynonymTB_TextChanged twice, but only when the text actually changes. Returns " " in every
    ''' case.
    ''' </summary>
    Function getsynonym(ByVal kod As String)
        Dim con As Odbc.OdbcConnection
        Dim querystr As String
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()
        querystr = "SELECT * FROM synonymreg"
        querystr = querystr & "  where receptnr = ? "
        getsynonym = " "
        Dim com As Odbc.OdbcCommand = New Odbc.OdbcCommand(querystr, con)
        com.Parameters.AddWithValue("@receptnr", kod)
        Dim reader As Odbc.OdbcDataReader = com.ExecuteReader(CommandBehavior.CloseConnection)
        SynonymTB.Text = ""

        ' Only the first matching row is used; any further synonyms for the same recipe are not
        ' read.
        If reader.HasRows() AndAlso reader.Read() Then
            SynonymTB.Text = nullhantering(reader("Synprodnr"), "S")
        End If
        con.Close()

    End Function

    Private Sub EmballageCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
     
    End Sub

    ''' <summary>
    ''' Shows the default EmballageF instance, restores it if it was minimised and brings it in
    ''' front of this form.
    ''' </summary>
    Private Sub EmballageregisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmballageregisterToolStripMenuItem.Click
        EmballageF.Show()
        EmballageF.WindowState = FormWindowState.Normal
        EmballageF.BringToFront()
        EmballageF.Activate()
    End Sub

    ''' <summary>
    ''' Passes the current recipe number to EmballageF before showing it. Edits made there come back
    ''' through this form's Activated event.
    ''' </summary>
    Private Sub EmbB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmbB.Click
        EmballageF.ReceptnrTB.Text = Rreceptnr
        EmballageF.Show()
    End Sub

    Private Sub SynonymregisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SynonymregisterToolStripMenuItem.Click
        SynonymF.Show()
    End Sub

    ''' <summary>
    ''' Enter runs the same lookup as TextChanged for the current text, refreshing Synnamnl.
    ''' </summary>
    Private Sub SynonymTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SynonymTB.KeyUp
        If e.KeyCode = Keys.Enter Then
            pprodnr = SynonymTB.Text
            hamptaprodukt("LikaNr")
            Synnamnl.Text = pprodnamn
        End If
    End Sub

    ''' <summary>
    ''' Any change to SynonymTB, including one made in code, replaces pprodnr and Synnamnl.
    ''' </summary>
    Private Sub SynonymTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SynonymTB.TextChanged
        pprodnr = SynonymTB.Text
        hamptaprodukt("LikaNr")
        Synnamnl.Text = pprodnamn
    End Sub

    Private Sub EMBTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EMBTB.TextChanged

    End Sub

    Private Sub HistorikToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistorikToolStripMenuItem.Click
        OmtappningsHistorikF.Show()
    End Sub

    Private Sub ViktTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViktTB.TextChanged

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub

    Private Sub PrintDocument1_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        ' EndPrint also fires after a preview is rendered. Only an actual print closes the preview
        ' dialog.
        If e.PrintAction = PrintAction.PrintToPrinter Then PrintPreviewDialog1.Close()
    End Sub

    Private Sub Huvud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Huvud.Click

    End Sub

    ''' <summary>
    ''' Picking a proposed product loads its packaging into EMBTB, along with its weight and
    ''' tolerance. Example: a pprisfaktor of 12 gives Int(12 × 0.05 × 100) = 60 in ToleransTB.
    ''' </summary>
    Private Sub ProdForslagCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProdForslagCB.SelectedIndexChanged
        pprodnr = ProdForslagCB.Text
        hamptaprodukt("LikaNr")
        EMBTB.Text = pemballage
        EMBTB.Refresh()
        ViktTB.Text = pprisfaktor
        ViktTB.Refresh()
        ToleransTB.Text = Int(pprisfaktor * 0.05 * 100)
        ToleransTB.Refresh()
    End Sub

    ''' <summary>
    ''' Rebuilds the proposal list from the text now in the box, then loads the product for that
    ''' same text, which need not be one of the listed numbers.
    ''' </summary>
    Private Sub SokannanB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SokannanB.Click
        hamptaprodnrforslag()
        pprodnr = ProdForslagCB.Text
        hamptaprodukt("LikaNr")
        EMBTB.Text = pemballage
        EMBTB.Refresh()
        ViktTB.Text = pprisfaktor
        ViktTB.Refresh()
        ToleransTB.Text = Int(pprisfaktor * 0.05 * 100)
        ToleransTB.Refresh()
    End Sub

    Private Sub XtraKodRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XtraKodRegisterToolStripMenuItem.Click
        XtrakodregF.Show()
    End Sub

    Private Sub XtrakodCB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XtrakodCB.CheckedChanged
        ' Checked lists only extra codes. Unchecked rebuilds the list with recipes first, then
        ' extra codes, as the form does when it loads.
        If XtrakodCB.Checked = True Then
            Label1.Text = "XtraKod"
            ReceptkodCB.Items.Clear()
            hamptaXtrakoder()
        Else
            Label1.Text = "ReceptKod"
            ReceptkodCB.Items.Clear()
            hamptainnerecept()
            hamptaXtrakoder()
        End If
    End Sub

    ''' <summary>
    ''' Each time the form is activated, for example after returning from EmballageF, the box
    ''' contents are copied back into Rreceptnr and Rreceptnamn. Hand edits to the boxes therefore
    ''' become the values that are saved.
    ''' </summary>
    Private Sub OmtappningsOrderF_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Rreceptnamn = ReceptnamnTB.Text
        Rreceptnr = ReceptkodCB.Text
    End Sub
    ''' <summary>
    ''' Writes the order as one row of Omtappningsorder: delete any row under the displayed ID, take
    ''' a new ID, insert. The DELETE and INSERT are separate commands, so if the INSERT fails the
    ''' DELETE has already run. Finally closes the connection whether or not a command throws, and
    ''' the exception itself goes on to UtskriftB_Click.
    ''' </summary>
    Sub saveomtappningsordern()
        Dim con As Odbc.OdbcConnection
        Dim querystr As String
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & " ;Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()
        Try
            ' Removes any row already stored under the ID shown on screen before the insert. Saving
            ' under an unchanged ID then replaces the row instead of adding a second one.
            querystr = "DELETE FROM Omtappningsorder "
            querystr = querystr & " Where OmtappningsID = ? "
            Dim com As Odbc.OdbcCommand = New Odbc.OdbcCommand(querystr, con)
            ' The DELETE uses the ID as displayed before this call, which is the value read with
            ' "Kolla".
            com.Parameters.AddWithValue("@OmtappningsID", nullhantering(NastaOmtappningsIDl.Text, "S"))
            com.ExecuteNonQuery()
            Dim fieldstr As String = ""
            Dim valstr As String = ""
            ' The INSERT gets its own command on the same connection. Its column list and value
            ' list grow in step.
            Dim com2 As Odbc.OdbcCommand = New Odbc.OdbcCommand()
            com2.Connection = con
            ' Status, Specialvikt and Ejstandardetikett are literals and take no parameter.
            querystr = "INSERT INTO OmtappningsOrder "

            fieldstr = fieldstr & "OmtappningsID,"
            ' The ID is fetched with "Next" after the DELETE and before its parameter is added. The
            ' label keeps this value, so the stock log entries written after the save use the same ID
            ' as the stored order.
            NastaOmtappningsIDl.Text = getnummer("Next", "Nästa OmtappningsID")
            valstr = valstr & "?,"
            com2.Parameters.AddWithValue("@OmtappningsID", nullhantering(NastaOmtappningsIDl.Text, "S"))
            fieldstr = fieldstr & "Regdatum,"
            valstr = valstr & "?,"
            com2.Parameters.AddWithValue("@Regdatum", today)

            fieldstr = fieldstr & "Status,"
            ' Every new order is stored with status Beordrad.
            valstr = valstr & "'" & "Beordrad" & "',"
            fieldstr = fieldstr & "Produktkod,"
            ' pprodnr holds whatever was written to it last: by recipe selection, by
            ' SynonymTB_TextChanged or by the proposal combo. When it is non-empty it replaces
            ' Rreceptnr as the stored Produktkod.
            If Len(pprodnr) > 0 Then
                Rreceptnr = pprodnr
            End If
            valstr = valstr & "?,"
            com2.Parameters.AddWithValue("@Produktkod", Rreceptnr)
            fieldstr = fieldstr & "Produktnamn,"
            valstr = valstr & "?,"
            com2.Parameters.AddWithValue("@Produktnamn", nullhantering(Rreceptnamn, "S"))

            fieldstr = fieldstr & "Omtappasfran,"
            valstr = valstr & "?,"
            com2.Parameters.AddWithValue("@Omtappasfran", nullhantering(Synnamnl.Text, "S"))
            fieldstr = fieldstr & "Omtappasfranantal,"
            valstr = valstr & "?,"
            ' The quantity is bound as text.
            com2.Parameters.AddWithValue("@Omtappasfranantal", CStr(nullhantering(AntalTB.Text, "T")))
            fieldstr = fieldstr & "Omtappasfranvikt,"
            valstr = valstr & "?,"
            ' The weight, like Hardarevikt below, passes through nullhantering with "T" and then
            ' kommatillpunkt before binding.
            com2.Parameters.AddWithValue("@Omtappasfranvikt", kommatillpunkt(nullhantering(ViktTB.Text, "T")))

            fieldstr = fieldstr & "Specialvikt,"
            ' Checkbox values are written into the SQL as 1 or 0 rather than bound as parameters.
            If SpecViktCB.Checked = True Then
                valstr = valstr & " 1,"
            Else
                valstr = valstr & " 0,"
            End If

            fieldstr = fieldstr & "Tillemballage,"
            valstr = valstr & "?,"
            com2.Parameters.AddWithValue("@Tillemballage", nullhantering(EMBTB.Text, "S"))

            fieldstr = fieldstr & "Ovrigt,"
            valstr = valstr & "?,"
            com2.Parameters.AddWithValue("@Ovrigt", nullhantering(OvrigtTB.Text, "S"))

            fieldstr = fieldstr & "Ejstandardetikett,"
            If EjStandardCB.Checked = True Then
                valstr = valstr & "1,"
            Else
                valstr = valstr & "0,"
            End If
            fieldstr = fieldstr & "Hardare,"
            valstr = valstr & "?,"
            com2.Parameters.AddWithValue("@Hardare", nullhantering(HardareTB.Text, "S"))

            fieldstr = fieldstr & "Hardarevikt"
            valstr = valstr & "? "
            com2.Parameters.AddWithValue("@Hardarevikt", kommatillpunkt(nullhantering(HViktTB.Text, "T")))

            ' ODBC binds ? markers by position, so the AddWithValue calls must stay in the same
            ' order as the ? in valstr. There are 11 parameters for 14 columns, the other three
            ' being literals. A new column needs its field, its marker and its parameter added at
            ' the same point.
            querystr = querystr & "(" & fieldstr & ") VALUES (" & valstr & ");"

            com2.CommandText = querystr
            com2.ExecuteNonQuery()

        Finally
            con.Close()
        End Try
    End Sub

    Private Sub Synnamnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Synnamnl.Click

    End Sub
    ''' <summary>
    ''' Lists up to 20 product numbers from produktreg in databasnamn, starting from the proposal
    ''' box text upward. The list is cleared only after the query has run, so a failing query leaves
    ''' the old items.
    ''' </summary>
    Sub hamptaprodnrforslag()
        Dim con As Odbc.OdbcConnection
        Dim querystr As String
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()

        querystr = "SELECT top (20) prodnummer  FROM produktreg"
        querystr = querystr & " Where prodnummer >= ?"
        querystr = querystr & " And prodnummer <= ?"
        querystr = querystr & " order by prodnamn"
        Dim com As Odbc.OdbcCommand = New Odbc.OdbcCommand(querystr, con)
        com.Parameters.AddWithValue("@fran", ProdForslagCB.Text)
        ' The upper bound is the typed text followed by ten ö, so the range picks numbers that
        ' start with the typed text as far as the database collation sorts ö after the following
        ' characters. At most 20 are returned, ordered by name, not by number.
        com.Parameters.AddWithValue("@till", ProdForslagCB.Text & "öööööööööö")
        Dim reader As Odbc.OdbcDataReader = com.ExecuteReader(CommandBehavior.CloseConnection)
        ProdForslagCB.Items.Clear()
        If reader.HasRows = True Then
            Do While reader.Read
                ProdForslagCB.Items.Add(nullhantering(reader("Prodnummer"), "S"))
            Loop
        End If
        con.Close()
    End Sub
    ''' <summary>
    ''' Appends every extra code from XtrakodReg in XtrakodID order, then sets the prompt text. It
    ''' does not clear the list, so the caller decides whether recipes stay above the codes.
    ''' </summary>
    Sub hamptaXtrakoder()

        Dim con As Odbc.OdbcConnection
        Dim querystr As String
        Dim kod As String
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()
        querystr = "SELECT  * FROM XtrakodReg"

        querystr = querystr & " order by XtrakodID"
        Dim com As Odbc.OdbcCommand = New Odbc.OdbcCommand(querystr, con)
        Dim reader As Odbc.OdbcDataReader = com.ExecuteReader(CommandBehavior.CloseConnection)
        If reader.HasRows = True Then
            Do While reader.Read
                kod = nullhantering(reader("XtrakodID"), "S")
                ' ReceptkodCB_SelectedIndexChanged relies on this two-space "Xtra" suffix to
                ' recognise and strip extra codes.
                ReceptkodCB.Items.Add(kod & "  Xtra")
            Loop
        End If
        ReceptkodCB.Text = "Välj xtrakod"
        con.Close()
    End Sub
    ''' <summary>
    ''' Returns the Xtrakodnamn of the first XtrakodReg row whose ID matches, or "" when none does.
    ''' It also empties SynonymTB, which fires SynonymTB_TextChanged when the box held text.
    ''' </summary>
    Function getextrakodprodnr(ByVal prodid As String)
        Dim con As Odbc.OdbcConnection
        Dim querystr As String
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()
        querystr = "SELECT * FROM xtrakodreg"
        querystr = querystr & "  where xtrakodid = ? "
        getextrakodprodnr = ""
        Dim com As Odbc.OdbcCommand = New Odbc.OdbcCommand(querystr, con)
        com.Parameters.AddWithValue("@xtrakodid", prodid)
        Dim reader As Odbc.OdbcDataReader = com.ExecuteReader(CommandBehavior.CloseConnection)
        SynonymTB.Text = ""

        If reader.HasRows() AndAlso reader.Read() Then
            getextrakodprodnr = nullhantering(reader("Xtrakodnamn"), "S")
        End If
        con.Close()

    End Function
    ''' <summary>
    ''' The quantity is logged as given, so callers pass a negative number for stock going out.
    ''' </summary>
    Function TillLagerLogg(ByVal Artiknr As String, ByVal TransID As String, ByVal Antal As Double, ByVal Datu As String) As Object
        TillLagerLogg = "Ja"
        Dim con As Odbc.OdbcConnection
        Dim querystr As String
        Dim constring As String = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=vrecuser;Pwd=" & odbclosen
        con = New Odbc.OdbcConnection(constring)
        con.Open()
        Dim fieldstr As String = ""
        Dim valstr As String = ""
        Dim com2 As Odbc.OdbcCommand = New Odbc.OdbcCommand()
        com2.Connection = con
        querystr = "INSERT INTO LagerLogg "

        fieldstr = fieldstr & "clientid,"
        valstr = valstr & "?,"
        com2.Parameters.AddWithValue("@clientid", KlientID)
        fieldstr = fieldstr & "MyTimeStamp,"
        valstr = valstr & "?,"
        com2.Parameters.AddWithValue("@MyTimeStamp", gettimestamp())

        fieldstr = fieldstr & "Datum,"
        valstr = valstr & "?,"
        com2.Parameters.AddWithValue("@Datum", Datu)
        fieldstr = fieldstr & "Id,"
        valstr = valstr & "?,"
        com2.Parameters.AddWithValue("@Id", TransID)
        fieldstr = fieldstr & "Prodnr,"
        valstr = valstr & "?,"
        com2.Parameters.AddWithValue("@Prodnr", Artiknr)
        fieldstr = fieldstr & "Antal"
        valstr = valstr & "?"
        ' The quantity passes through kommatillpunkt before binding, as the weights do in the
        ' save.
        com2.Parameters.AddWithValue("@Antal", kommatillpunkt(Antal))

        querystr = querystr & "(" & fieldstr & ") VALUES (" & valstr & ");"
        ' The insert runs only for an article number of two characters or more. A shorter one
        ' writes nothing.
        If Len(Artiknr) > 1 Then
            com2.CommandText = querystr
            com2.ExecuteNonQuery()

            con.Close()
        End If
    End Function

End Class
