Partial Public Class RecepthanteringF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a one-page sheet from the grid. utsktyp chooses between a batch sheet and a recipe
    ''' sheet. The page gets a header, a grid of 30-pixel rows and up to 19 ingredient lines read
    ''' from DataGridView1. The header tests utsktyp against "Batch", while the weight footer and
    ''' the rows below test it against "Recept". So the header and the body give the same kind of
    ''' sheet only when utsktyp holds one of those two values.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        monosida(sender, e)
        Dim toppos As Integer
        Dim p1, p2 As Point
        toppos = 8

        e.Graphics.DrawString("EXEMPELFABRIKEN", LargeFontB, BlackFont, 40, toppos)

        ' Any value other than "Batch" gets the "Receptutskrift:" heading. Both branches move
        ' toppos down by 20, so the date below lands at y 28 either way.
        If utsktyp = "Batch" Then
            ' When a historic batch is chosen, the combo text is its number.
            If SatsHisRB.Checked = True Then
                e.Graphics.DrawString("Batch nr: " & ReceptkodCB.Text, LargeFontB, BlackFont, 580, toppos)
                toppos = toppos + 20
            Else
                ' When a new batch is being made rather than a historic one viewed, the number
                ' printed is the one NastasatsnrL shows.
                e.Graphics.DrawString("Batch nr: " & NastasatsnrL.Text, LargeFontB, BlackFont, 580, toppos)
                toppos = toppos + 20
            End If

        Else
            e.Graphics.DrawString("Receptutskrift:", LargeFontB, BlackFont, 580, toppos)
            toppos = toppos + 20
        End If



            e.Graphics.DrawString("Datum: " & MDlib.today, SmallFontR, BlackFont, 580, toppos)

        ' The y positions are fixed so the text sits inside the ruled grid, whose lines start at
        ' 120 and repeat every 30. Text at 126 falls in the first band (120–150), text at 156 in
        ' the second band (150–180), and the ingredient rows begin at 186 in the third band.
        toppos = 60
        e.Graphics.DrawString("Recept ", LargeFontB, BlackFont, 40, toppos)
        e.Graphics.DrawString(MDlib.Rreceptnamn, LargeFontB, BlackFont, 260, toppos)

        toppos = 126
        e.Graphics.DrawString("Datum ", OrdFontB, BlackFont, 44, toppos)
        e.Graphics.DrawString("Kärl", OrdFontB, BlackFont, 252, toppos)
        e.Graphics.DrawString("Version:" & RVersionL.Text, OrdFontB, BlackFont, 610, toppos)

        toppos = 156
        e.Graphics.DrawString("Uppv. ", OrdFontB, BlackFont, 48, toppos)
        e.Graphics.DrawString("Sats", OrdFontB, BlackFont, 122, toppos)
        e.Graphics.DrawString("Vikt", OrdFontB, BlackFont, 198, toppos)
        e.Graphics.DrawString("Vara", OrdFontB, BlackFont, 252, toppos)

        ' y 788 falls in the band between the rules at 780 and 810, the band framed by the double
        ' rule drawn further down.
        e.Graphics.DrawString("Satsvikt: ", OrdFontB, BlackFont, 42, 788)


        ' A recipe sheet prints the recipe's total weight and a batch sheet prints the batch
        ' weight. The same choice is made per row below (column 4 versus column 5).
        If utsktyp = "Recept" Then
            e.Graphics.DrawString(MDlib.rightpad(ReceptViktTB.Text), SmallFontB, BlackFont, 160, 788)
        Else
            e.Graphics.DrawString(MDlib.rightpad(SatsviktLL.Text), SmallFontB, BlackFont, 160, 788)
        End If



        ' These two footer lines sit inside the last two grid bands, 990–1020 and 1020–1050, above
        ' the bottom rule at 1050.
        e.Graphics.DrawString("Granskat av: ", OrdFontB, BlackFont, 300, 1000)
        e.Graphics.DrawString("Receptkod: " & RKodTB.Text, OrdFontB, BlackFont, 300, 1030)

        ' Draws 32 horizontal rules at y 120, 150, … 1050. After the loop toppos is 1080, so
        ' toppos - 30 = 1050 (bottom rule), toppos - 300 = 780 and toppos - 240 = 840. The
        ' vertical lines below use these three derived values.
        toppos = 120
        For l = 1 To 32
            p1 = New Point(40, toppos)
            p2 = New Point(780, toppos)
            e.Graphics.DrawLine(blackPen, p1, p2)
            toppos = toppos + 30
        Next
        ' The outer left and right borders run the full grid height, from 120 to 1050.
        p1 = New Point(40, 120)
        p2 = New Point(40, toppos - 30)
        e.Graphics.DrawLine(blackPen, p1, p2)

        p1 = New Point(780, 120)
        p2 = New Point(780, toppos - 30)
        e.Graphics.DrawLine(blackPen, p1, p2)

        ' The dividers at x 105 and 170 start below the first band (150) and stop at 780. They
        ' separate the Uppv., Sats and Vikt columns only in the ingredient area above the footer.
        p1 = New Point(105, 150)
        p2 = New Point(105, toppos - 300)
        e.Graphics.DrawLine(blackPen, p1, p2)

        p1 = New Point(170, 150)
        p2 = New Point(170, toppos - 300)
        e.Graphics.DrawLine(blackPen, p1, p2)

        ' The divider at x 240 runs from 120 to 840, so it splits the first band and the area down
        ' through the two footer bands.
        p1 = New Point(240, 120)
        p2 = New Point(240, toppos - 240)
        e.Graphics.DrawLine(blackPen, p1, p2)

        ' The divider at x 590 is only one band tall, setting off the Version text in the first
        ' band.
        p1 = New Point(590, 120)
        p2 = New Point(590, 150)
        e.Graphics.DrawLine(blackPen, p1, p2)


        ' Rules at 783 and 843, each three pixels under the rules at 780 and 840, give double
        ' lines that frame the Satsvikt footer band.
        p1 = New Point(40, toppos - 300 + 3)
        p2 = New Point(780, toppos - 300 + 3)
        e.Graphics.DrawLine(blackPen, p1, p2)

        p1 = New Point(40, toppos - 240 + 3)
        p2 = New Point(780, toppos - 240 + 3)
        e.Graphics.DrawLine(blackPen, p1, p2)

        ' Ingredient lines start at 186 and step 30. At most 19 are printed, so the last one lands
        ' at 186 + 18 × 30 = 726, above the double rule at 780.
        toppos = 186
        ' Rows 0 to 18 are always read, so the grid must hold at least 19 rows when a sheet is
        ' printed.
        For rad As Integer = 0 To 18
            ' Rows with an empty product number are skipped, so the printed lines stay packed together.
            Rprodnr = nullhantering(DataGridView1.Rows(rad).Cells(1).Value, "S")
            If Len(Rprodnr) <> 0 Then
                ' These are not locals. After printing, Rprodnamn, Rvikt and the rest hold the
                ' values of the last non-empty row printed.
                Rprodnamn = DataGridView1.Rows(rad).Cells(2).Value
                Rextratext = DataGridView1.Rows(rad).Cells(3).Value
                Rvikt = DataGridView1.Rows(rad).Cells(4).Value
                Rstvikt1 = DataGridView1.Rows(rad).Cells(5).Value
                Rlagertyp = DataGridView1.Rows(rad).Cells(7).Value

                ' Formatting with "###0.000" always gives three decimals, for example 12.5 becomes
                ' 12.500 and 0.25 becomes 0.250. On a batch sheet a zero in column 5 leaves the
                ' weight cell blank, but the row still prints its name.
                If utsktyp = "Recept" Then
                    e.Graphics.DrawString(MDlib.rightpad(Format(Rvikt, "###0.000")), SmallFontR, BlackFont, 160, toppos)
                Else
                    If Rstvikt1 <> 0 Then
                        e.Graphics.DrawString(MDlib.rightpad(Format(Rstvikt1, "###0.000")), SmallFontR, BlackFont, 160, toppos)
                    End If
                End If
                ' A recipe sheet shows the product number beside the extra text. A batch sheet
                ' shows the product name instead and moves the extra text to x 600.
                If utsktyp = "Recept" Then
                    e.Graphics.DrawString(Rprodnr + "  " + Rextratext, SmallFontR, BlackFont, 250, toppos)
                Else
                    e.Graphics.DrawString(Rprodnamn, SmallFontR, BlackFont, 250, toppos)
                    e.Graphics.DrawString(Rextratext, SmallFontR, BlackFont, 600, toppos)
                End If
                toppos = toppos + 30
            End If
        Next
        ' Every row fits on one page, so printing stops after this page.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Enter computes package 2's sum as count × weight, for example 4 × 25 = 100. If package 1's
    ''' sum is 60, the total is 160. Setting embalagraknare to 1 marks the counts as entered by
    ''' hand, which stops SatsViktTB_TextChanged and ExtraMangdTB_KeyUp from overwriting
    ''' EmbAntal1TB. The total then becomes the wanted batch weight and OmrakningFromRecept
    ''' recalculates from it.
    ''' </summary>
    Private Sub EmbAntal2TB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EmbAntal2TB.KeyUp
        If e.KeyCode = Keys.Enter Then
            EMB2SumL.Text = nullhantering(EmbAntal2TB.Text, "T") * nullhantering(Embvikt2tb.Text, "T")
            embalagraknare = 1
            EMBTotL.Text = nullhantering(EMB1SumL.Text, "T") + nullhantering(EMB2SumL.Text, "T")
            SatsViktTB.Text = EMBTotL.Text
            Call OmrakningFromRecept()
        End If
    End Sub

    Private Sub ReceptAnmarkningB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AnmarkningLL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnmarkningLL.Click

    End Sub

    ''' <summary>
    ''' Same calculation as pressing Enter, so leaving the box also recalculates. Unlike Enter, it
    ''' leaves embalagraknare as it was.
    ''' </summary>
    Private Sub EmbAntal2TB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmbAntal2TB.LostFocus
        EMB2SumL.Text = nullhantering(EmbAntal2TB.Text, "T") * nullhantering(Embvikt2tb.Text, "T")
        EMBTotL.Text = nullhantering(EMB1SumL.Text, "T") + nullhantering(EMB2SumL.Text, "T")
        SatsViktTB.Text = EMBTotL.Text
        Call OmrakningFromRecept()
    End Sub

    ''' <summary>
    ''' After an OK/Cancel confirmation, deletes every 'Produktion' row whose receptnr equals
    ''' RKodTB. Rows of other recipe types with the same number, and the anmarkning and produktemb
    ''' rows, are not touched here. Nolla runs only after the delete succeeds.
    ''' </summary>
    Private Sub RaderaReceptB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RaderaReceptB.Click
        Dim message, caption As String
        Dim buttons As MessageBoxButtons
        Dim result As DialogResult
        ' Displays the MessageBox.
        message = "Vill du verkligen radera dennarecept permanent ?"
        caption = "Kontrollfråga"
        buttons = MessageBoxButtons.OKCancel
        result = MessageBox.Show(message, caption, buttons)
        If result = DialogResult.OK Then
            Dim mysqlconn As Odbc.OdbcConnection
            Dim sqlquery As String
            Dim MyConnectionString As String

            MyConnectionString = "DSN=" & odbcsourcer & "; " & "Database=" & receptdatabas & " " & ";Uid=v2000;Pwd=" & odbclosen
            mysqlconn = New Odbc.OdbcConnection(MyConnectionString)
            mysqlconn.Open()
            sqlquery = "DELETE FROM Recept "
            sqlquery += " Where receptnr = ? "
            sqlquery += " And  Recepttyp = 'Produktion' "
            Dim command As Odbc.OdbcCommand
            command = New Odbc.OdbcCommand(sqlquery, mysqlconn)
            ' The & "" makes the parameter a String even if the helper returns Nothing.
            command.Parameters.AddWithValue("receptnr", nullhantering(RKodTB.Text, "S") & "")
            command.ExecuteNonQuery()
            mysqlconn.Close()
            Nolla()
        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' After confirmation, first writes one LagerLogg row per grid row, and only then deletes the
    ''' batch's Satsark rows. If the delete fails, the log rows already written stay in place.
    ''' </summary>
    Private Sub RaderaSatsB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RaderaSatsB.Click
        Dim message, caption As String
        Dim buttons As MessageBoxButtons
        Dim result As DialogResult
        ' Displays the MessageBox.
        message = "Vill du verkligen radera denna sats permanent ?"
        caption = "Kontrollfråga"
        buttons = MessageBoxButtons.OKCancel
        result = MessageBox.Show(message, caption, buttons)
        If result = DialogResult.OK Then

            ' The loop runs from 0 through rr inclusive. rr is lowered by
            ' DataGridView1_RowsRemoved, and every index up to rr must exist as a grid row. Rows
            ' whose product number is one character or less produce no log row, because
            ' TillLagerLogg skips them.
            For rad As Integer = 0 To rr

                Rprodnr = nullhantering(DataGridView1.Rows(rad).Cells(1).Value, "S")
                Rprodnamn = DataGridView1.Rows(rad).Cells(2).Value
                Rextratext = DataGridView1.Rows(rad).Cells(3).Value
                ' The logged amount comes from column 5, the batch weight column, the same one
                ' that batch sheets print.
                Rvikt = DataGridView1.Rows(rad).Cells(5).Value
                Rstvikt1 = DataGridView1.Rows(rad).Cells(5).Value
                Rversion = DataGridView1.Rows(rad).Cells(6).Value
                RSIkod = DataGridView1.Rows(rad).Cells(6).Value
                Rstatus = DataGridView1.Rows(rad).Cells(6).Value


                ' The transaction id is "Sats" followed by the batch number.
                TillLagerLogg(Rprodnr, "Sats" & RKodTB.Text, Rvikt, today)


            Next


            Dim mysqlconn As Odbc.OdbcConnection
            Dim sqlquery As String
            Dim MyConnectionString As String

            MyConnectionString = "DSN=" & odbcsourcer & "; " & "Database=" & receptdatabas & " " & ";Uid=v2000;Pwd=" & odbclosen
            mysqlconn = New Odbc.OdbcConnection(MyConnectionString)
            mysqlconn.Open()
            sqlquery = "DELETE FROM Satsark "
            sqlquery += " Where satsnr = ? "
            Dim command As Odbc.OdbcCommand
            command = New Odbc.OdbcCommand(sqlquery, mysqlconn)
            command.Parameters.AddWithValue("satsnr", RKodTB.Text & "")
            command.ExecuteNonQuery()
            mysqlconn.Close()
            ' Clearing RKodTB raises RKodTB_TextChanged, which calls Hamptainnerecept. Checking
            ' SatsRB puts the form back into new-batch mode.
            Nolla()

            RKodTB.Text = ""
            SatsRB.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Toggles the product search controls and the "only active" box together, so they are always
    ''' shown or hidden as a group.
    ''' </summary>
    Private Sub IngårIReceptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IngårIReceptToolStripMenuItem.Click
        ' Only ProdnrL's visibility is tested; the other three controls follow it.
        If ProdnrL.Visible = True Then
            ProdnrL.Visible = False
            ProdnrTB.Visible = False
            ProdnrEnterL.Visible = False
            EndastAktivCB.Visible = False
        Else
            ProdnrL.Visible = True
            ProdnrTB.Visible = True
            ProdnrEnterL.Visible = True
            EndastAktivCB.Visible = True
        End If

    End Sub

    Private Sub OmtappningsorderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OmtappningsorderToolStripMenuItem.Click
        ' Show followed by BringToFront also raises the form if it is already open behind others.
        OmtappningsOrderF.Show()
        OmtappningsOrderF.BringToFront()
    End Sub

    Private Sub SkyddsinformationsRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkyddsinformationsRegisterToolStripMenuItem.Click
        SkyddsinfoReg.Show()
        SkyddsinfoReg.BringToFront()
    End Sub

    Private Sub ProdnrTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProdnrTB.TextChanged

    End Sub

    Private Sub ExtraMangdTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraMangdTB.TextChanged

    End Sub

    ''' <summary>
    ''' Fills Emb1CB and Emb2CB with the recipe's packaging from produktemb, kept 1-based in
    ''' forpack, embvikt, embtolerans, ExtraText and emblabel in the order of the lists.
    ''' </summary>
    Sub Hamtaemballage(ByVal rn As String)
        ' Reads at most 50 packaging rows in mytimestamp order. Array slot plats holds the item
        ' that sits at combo index plats - 1. For example, the first row read goes to slot 1 and
        ' appears at index 0 in both Emb1CB and Emb2CB. The Emb CB_SelectedIndexChanged handlers
        ' depend on this offset.
        Dim mysqlconn As New Odbc.OdbcConnection("DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen)
        mysqlconn.Open()
        Dim command As New Odbc.OdbcCommand("SELECT * FROM produktemb WHERE receptnr = ? ORDER BY mytimestamp", mysqlconn)
        command.Parameters.AddWithValue("receptnr", rn & "")
        Dim reader As Odbc.OdbcDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
        Dim plats As Integer = 0
        ' VB's And evaluates both operands, so Read runs before the limit check on every pass. The
        ' cap stops plats at 50, and the arrays must accept index 50.
        Do While reader.Read() And plats < 50
            plats = plats + 1
            forpack(plats) = nullhantering(reader("Emballage"), "S")
            embvikt(plats) = nullhantering(reader("Vikt"), "T")
            embtolerans(plats) = nullhantering(reader("Tolerans"), "S")
            ExtraText(plats) = nullhantering(reader("Extratext"), "S")
            emblabel(plats) = nullhantering(reader("Label"), "S")
            Emb1CB.Items.Add(forpack(plats))
            Emb2CB.Items.Add(forpack(plats))
        Loop
        mysqlconn.Close()
    End Sub

    Private Sub Emb1CB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Emb1CB.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is chosen, which gives plats 0 and an early exit. Index
        ' 0 maps to slot 1 as filled by Hamtaemballage.
        Dim plats As Integer = Emb1CB.SelectedIndex + 1
        If plats < 1 Then Exit Sub
        Embtext1TB.Text = ExtraText(plats)
        Embvikt1tb.Text = embvikt(plats)
        Embtol1TB.Text = embtolerans(plats)
        Emblabels1TB.Text = emblabel(plats)
    End Sub

    Private Sub Emb2CB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Emb2CB.SelectedIndexChanged
        ' Same index-to-slot mapping as Emb1CB.
        Dim plats As Integer = Emb2CB.SelectedIndex + 1
        If plats < 1 Then Exit Sub
        Embtext2TB.Text = ExtraText(plats)
        Embvikt2tb.Text = embvikt(plats)
        Embtol2TB.Text = embtolerans(plats)
        Emblabels2TB.Text = emblabel(plats)
    End Sub

    ''' <summary>
    ''' Same steps as EmbAntal2TB_KeyUp, with package 1's sum computed from its own boxes, for
    ''' example 3 × 20 = 60.
    ''' </summary>
    Private Sub EmbAntal1TB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EmbAntal1TB.KeyUp
        If e.KeyCode = Keys.Enter Then
            EMB1SumL.Text = nullhantering(EmbAntal1TB.Text, "T") * nullhantering(Embvikt1tb.Text, "T")
            embalagraknare = 1
            EMBTotL.Text = nullhantering(EMB1SumL.Text, "T") + nullhantering(EMB2SumL.Text, "T")
            SatsViktTB.Text = EMBTotL.Text
            Call OmrakningFromRecept()
        End If
    End Sub

    Private Sub EmbAntal1TB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmbAntal1TB.LostFocus
        EMB1SumL.Text = nullhantering(EmbAntal1TB.Text, "T") * nullhantering(Embvikt1tb.Text, "T")
        EMBTotL.Text = nullhantering(EMB1SumL.Text, "T") + nullhantering(EMB2SumL.Text, "T")
        SatsViktTB.Text = EMBTotL.Text
        Call OmrakningFromRecept()
    End Sub

    ''' <summary>A count or a package weight typed keeps that package's sum and the total up to date.</summary>
    Private Sub EmbAntal1TB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmbAntal1TB.TextChanged, Embvikt1tb.TextChanged
        ' Runs on each keystroke in either box, so the sum label and the total stay current
        ' without a recalculation. Only KeyUp, LostFocus and Embvikt1tb_LostFocus feed the total
        ' on to SatsViktTB and OmrakningFromRecept.
        EMB1SumL.Text = nullhantering(EmbAntal1TB.Text, "T") * nullhantering(Embvikt1tb.Text, "T")
        EMBTotL.Text = nullhantering(EMB1SumL.Text, "T") + nullhantering(EMB2SumL.Text, "T")
    End Sub

    Private Sub EmbAntal2TB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmbAntal2TB.TextChanged, Embvikt2tb.TextChanged
        EMB2SumL.Text = nullhantering(EmbAntal2TB.Text, "T") * nullhantering(Embvikt2tb.Text, "T")
        EMBTotL.Text = nullhantering(EMB1SumL.Text, "T") + nullhantering(EMB2SumL.Text, "T")
    End Sub

    ''' <summary>Leaving the wanted batch weight recalculates, as Enter does, when it holds a weight.</summary>
    Private Sub SatsViktTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SatsViktTB.LostFocus
        ' An empty or zero weight leaves the last recalculated values as they are.
        If nullhantering(SatsViktTB.Text, "T") > 0 Then
            OmrakningFromRecept()
        End If
    End Sub

    ''' <summary>
    ''' While the user types a wanted batch weight, the count of the first package follows it (and
    ''' so its sum and the total), as long as no count was entered by hand.
    ''' </summary>
    Private Sub SatsViktTB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SatsViktTB.TextChanged
        ' The Focused test limits this to typing by the user. When other handlers copy the total
        ' into SatsViktTB, the count is not pushed back. For example, a wanted weight of 100 with
        ' packages of 25 gives a count of 4, while 110 / 25 gives 4.4, which is written as is.
        ' Once embalagraknare is 1, typing here no longer changes the count.
        If SatsViktTB.Focused And nullhantering(SatsViktTB.Text, "T") > 0 And nullhantering(Embvikt1tb.Text, "T") > 0 And embalagraknare = 0 Then
            EmbAntal1TB.Text = nullhantering(SatsViktTB.Text, "T") / nullhantering(Embvikt1tb.Text, "T")
        End If
    End Sub
    ''' <summary>
    ''' Fills the batch combo with one entry per distinct satsnr, receptnamn and datum, newest date
    ''' first, with ties broken by the highest batch number.
    ''' </summary>
    Sub Hamptasats()
        Dim mysqlconn As Odbc.OdbcConnection
        Dim nr, nm, dt As String
        Dim sqlquery As String
        Dim MyConnectionString As String
        MyConnectionString = "DSN=" & odbcsourcer & "; " & "Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen
        mysqlconn = New Odbc.OdbcConnection(MyConnectionString)
        mysqlconn.Open()


        ' DISTINCT covers all three columns, so a batch number stored with two dates or names is
        ' listed once per combination. Each entry's text begins with the number, the part
        ' ReceptkodCB_SelectedIndexChanged splits off before " - ".
        sqlquery = "SELECT distinct satsnr, receptnamn, datum  FROM satsark"
        sqlquery += " order by datum desc, satsnr desc   "
        Dim command As Odbc.OdbcCommand = New Odbc.OdbcCommand(sqlquery, mysqlconn)
        Dim reader As Odbc.OdbcDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
        ' The old items are cleared only when the query returns rows; with no rows the list keeps
        ' what it had.
        If reader.HasRows Then
            ReceptkodCB.Items.Clear()
            ReceptkodCB.Text = "Välj satsnr"
            ReceptkodCB.Refresh()
            Do While reader.Read()
                nr = nullhantering(reader("satsnr"), "S")
                nm = nullhantering(reader("receptnamn"), "S")
                dt = nullhantering(reader("datum"), "S")
                ReceptkodCB.Items.Add(nr & " - " & nm & " - " & dt)
            Loop
        End If
        ReceptkodCB.Text = "Välj satsnr"
        mysqlconn.Close()
    End Sub

    Private Sub ProdnrEnterL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProdnrEnterL.Click

    End Sub


    Private Sub Embvikt1tb_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Embvikt1tb.LostFocus
        ' The wanted batch weight becomes package 1's count × weight plus package 2's sum, for
        ' example 3 × 20 + 50 = 110. SatsViktTB is cleared after recalculating, as
        ' ExtraMangdTB_KeyUp also does. The empty text fails the > 0 test in
        ' SatsViktTB_TextChanged, so the clear does not change the count.
        SatsViktTB.Text = nullhantering(EmbAntal1TB.Text, "T") * nullhantering(Embvikt1tb.Text, "T") + nullhantering(EMB2SumL.Text, "T")
        EMB1SumL.Text = nullhantering(EmbAntal1TB.Text, "T") * nullhantering(Embvikt1tb.Text, "T")
        EMBTotL.Text = nullhantering(EMB1SumL.Text, "T") + nullhantering(EMB2SumL.Text, "T")
        Call OmrakningFromRecept()
        SatsViktTB.Text = ""
    End Sub

    Private Sub Embvikt2tb_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Embvikt2tb.LostFocus
        ' Like the handler above, but it takes the wanted weight from the freshly summed EMBTotL
        ' before recalculating and clearing.
        EMB2SumL.Text = nullhantering(EmbAntal2TB.Text, "T") * nullhantering(Embvikt2tb.Text, "T")
        EMBTotL.Text = nullhantering(EMB1SumL.Text, "T") + nullhantering(EMB2SumL.Text, "T")
        SatsViktTB.Text = EMBTotL.Text
        Call OmrakningFromRecept()
        SatsViktTB.Text = ""
    End Sub

    ''' <summary>
    ''' Writes one LagerLogg row, in databasnamn, not the recipe database.
    ''' </summary>
    Function TillLagerLogg(ByVal Artiknr As String, ByVal TransID As String, ByVal Antal As Double, ByVal Datu As String)
        ' The result starts as "Ja" and nothing changes it, so every call that returns gives "Ja",
        ' whether or not a row was written.
        Dim resultat
        resultat = "Ja"
        Dim mysqlconn As Odbc.OdbcConnection
        Dim MyConnectionString As String
        MyConnectionString = "DSN=" & odbcsourcer & "; " & "Database=" & databasnamn & ";Uid=v2000;Pwd=" & odbclosen
        mysqlconn = New Odbc.OdbcConnection(MyConnectionString)
        mysqlconn.Open()
        Dim sqlquery As String
        Dim kolumner As String
        Dim varden As String

        sqlquery = "INSERT INTO LagerLogg "
        kolumner = "" : varden = ""
        kolumner += "clientid,"
        varden += "?,"
        kolumner += "MyTimeStamp,"
        varden += "?,"

        kolumner += "Datum,"
        varden += "?,"
        kolumner += "Id,"
        varden += "?,"
        kolumner += "Prodnr,"
        varden += "?,"
        kolumner += "Antal"
        varden += "?"
        ' The six ? placeholders are matched to parameters by position, as OdbcCommand does. The
        ' AddWithValue calls must stay in the same order as kolumner, whatever names they carry.
        sqlquery += "(" & kolumner & ") VALUES (" & varden & ");"

        ' A product number of length 0 or 1 writes nothing, though the connection is still opened
        ' and closed.
        If Len(Artiknr) > 1 Then
            Dim command As Odbc.OdbcCommand
            command = New Odbc.OdbcCommand(sqlquery, mysqlconn)
            command.Parameters.AddWithValue("clientid", KlientID & "")
            command.Parameters.AddWithValue("MyTimeStamp", gettimestamp() & "")
            command.Parameters.AddWithValue("Datum", Datu & "")
            command.Parameters.AddWithValue("Id", TransID & "")
            command.Parameters.AddWithValue("Prodnr", Artiknr & "")
            command.Parameters.AddWithValue("Antal", kommatillpunkt(Antal) & "")
            command.ExecuteNonQuery()
        End If
        mysqlconn.Close()
        Return resultat
    End Function

    ''' <summary>
    ''' Clears forpack slots 1 to 10, the same array Hamtaemballage fills. It then adds one
    ''' FargkodCB entry, "code - receptnr", per distinct pair whose code is longer than two
    ''' characters. ll starts at 1 and ends one above the number added, so three entries leave ll at
    ''' 4.
    ''' </summary>
    Sub Hamtafargkod()
        Dim mysqlconn As Odbc.OdbcConnection
        Dim sqlquery, fk, rn As String
        Dim MyConnectionString As String
        For plats As Integer = 1 To 10
            forpack(plats) = ""
        Next
        MyConnectionString = "DSN=" & odbcsourcer & "; " & "Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen
        mysqlconn = New Odbc.OdbcConnection(MyConnectionString)
        mysqlconn.Open()


        sqlquery = "SELECT fargkod, receptnr FROM recept GROUP BY fargkod, receptnr"

        Dim command As Odbc.OdbcCommand = New Odbc.OdbcCommand(sqlquery, mysqlconn)
        Dim reader As Odbc.OdbcDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
        ll = 1
        If reader.HasRows Then
            Do While reader.Read()
                fk = nullhantering(reader("fargkod"), "S")
                rn = nullhantering(reader("receptnr"), "S")

                If Len(fk) > 2 Then
                    FargkodCB.Items.Add(fk & " - " & rn)
                    ll = ll + 1
                End If
            Loop
        End If
        mysqlconn.Close()
    End Sub

    ''' <summary>
    ''' Returns the remark text for a recipe, or "" when there is none.
    ''' </summary>
    Function Hamtaanmarkning(ByVal rn As String)
        ' If several rows match, the loop keeps the text of the last one read. The query has no
        ' ORDER BY, so which row that is depends on the database. Sparanmarkning keeps one row per
        ' recipe.
        Dim resultat
        resultat = ""
        Dim mysqlconn As Odbc.OdbcConnection
        Dim sqlquery As String
        Dim MyConnectionString As String
        MyConnectionString = "DSN=" & odbcsourcer & "; " & "Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen
        mysqlconn = New Odbc.OdbcConnection(MyConnectionString)
        mysqlconn.Open()
        sqlquery = "SELECT * FROM anmarkning "
        sqlquery += " Where receptnr = ? "
        Dim command As Odbc.OdbcCommand = New Odbc.OdbcCommand(sqlquery, mysqlconn)
        command.Parameters.AddWithValue("receptnr", rn & "")
        Dim reader As Odbc.OdbcDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
        If reader.HasRows Then
            Do While reader.Read()
                resultat = nullhantering(reader("AnmText"), "S")
            Loop
        End If
        mysqlconn.Close()
        Return resultat
    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub RKodTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RKodTB.TextChanged
        ' Runs on every change of RKodTB, including the ones made by code in
        ' ReceptkodCB_SelectedIndexChanged and RaderaSatsB_Click.
        Hamptainnerecept()
    End Sub

    Private Sub SatsviktLL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatsviktLL.Click

    End Sub

    Private Sub Rmaxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rmaxl.Click

    End Sub

    Private Sub LitenOmtappningsorderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LitenOmtappningsorderToolStripMenuItem.Click
        ' Unlike the menu items above, this one does not call Show. It only resizes the form and
        ' raises it.
        OmtappningsOrderF.Size = New System.Drawing.Size(300, 300)
        OmtappningsOrderF.BringToFront()
    End Sub

    ''' <summary>
    ''' Replaces a recipe's remark: its rows are deleted and one new row is inserted.
    ''' </summary>
    Function Sparanmarkning(ByVal rnr)

        ' Delete and insert run as two separate commands on one connection. If the insert fails,
        ' the recipe is left with no remark row. The insert has no condition, so a row is written
        ' whatever AnmarkningL holds, and the text is the one Hamtaanmarkning put there or the
        ' user edited.
        Dim resultat
        Dim mysqlconn As Odbc.OdbcConnection
        Dim sqlquery As String
        Dim MyConnectionString As String
        MyConnectionString = "DSN=" & odbcsourcer & "; " & "Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen
        mysqlconn = New Odbc.OdbcConnection(MyConnectionString)
        mysqlconn.Open()

        sqlquery = "DELETE FROM anmarkning "
        sqlquery += " Where receptnr = ? "

        Dim command As Odbc.OdbcCommand
        command = New Odbc.OdbcCommand(sqlquery, mysqlconn)
        command.Parameters.AddWithValue("receptnr", rnr & "")
        command.ExecuteNonQuery()

        Dim kolumner As String
        Dim varden As String
        sqlquery = "INSERT INTO  Anmarkning "
        kolumner = "" : varden = ""

        kolumner += "receptnr,"
        varden += "?,"
        kolumner += "AnmText"
        varden += "?"
        sqlquery += "(" & kolumner & ") VALUES (" & varden & ");"

        command = New Odbc.OdbcCommand(sqlquery, mysqlconn)
        command.Parameters.AddWithValue("receptnr", rnr & "")
        command.Parameters.AddWithValue("AnmText", nullhantering(AnmarkningL.Text, "S") & "")
        command.ExecuteNonQuery()
        mysqlconn.Close()
        ' Reaching this line means both commands ran, so the function returns "YES". A failing
        ' command raises to the caller instead of returning.
        resultat = "YES"

        Return resultat

    End Function

    Private Sub SatsinfoGB_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatsinfoGB.Enter

    End Sub

    Private Sub Emblabels1TB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emblabels1TB.TextChanged

    End Sub

    ''' <summary>
    ''' Enter hides the product search controls, clears ingreceptnr and shows PrintDocument3 in a
    ''' maximised preview.
    ''' </summary>
    Private Sub ProdnrTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ProdnrTB.KeyUp

        If e.KeyCode = Keys.Enter Then
            ProdnrL.Visible = False
            ProdnrTB.Visible = False
            ProdnrEnterL.Visible = False
            EndastAktivCB.Visible = False
            ingreceptnr = ""

            Dim skrivarstyrning As Printing.PrintController = PrintDocument3.PrintController
            PrintPreviewDialog1.Document = PrintDocument3
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
            ' Mono's preview leaves its own controller on the document; put the printer's back so a later Print prints.
            PrintDocument3.PrintController = skrivarstyrning
        End If
    End Sub

    Private Sub InfogB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfogB.Click
        ' Inserts an empty row at index r and counts it in rmax.
        DataGridView1.Rows.Insert(r)
        rmax = rmax + 1
    End Sub

    Private Sub EndastAktivCB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndastAktivCB.CheckedChanged

    End Sub
End Class
