' Prints the production recipes that contain the product in ProdnrTB, runs the recipe combo box
' and the form's other event handlers, and provides two check functions. PrintPage keeps its place
' across pages through ingreceptnr: each page queries only the recipe numbers above the last one
' printed. Activated stores the shown recipe name and code in Rreceptnamn and Rreceptnr, and the
' combo's LostFocus writes them back. SelectedIndexChanged sets receptvald when it loads a recipe,
' and under Mono the Validated handler acts only while that flag is set.
Imports System.Data.Odbc
Imports System.Drawing.Printing
Partial Class RecepthanteringF
    Inherits System.Windows.Forms.Form

#Region "Variabeldeklarationer"
#End Region
#Region "PrintDocument"

    ''' <summary>
    ''' Each page opens its own connection and query, taking recipe numbers greater than
    ''' ingreceptnr. That way a new page continues right after the last number the previous page
    ''' drew.
    ''' </summary>
    Private Sub PrintDocument3_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        monosida(sender, e)

        Dim y As Integer
        Dim x As Integer
        Dim topMargin As Integer = e.MarginBounds.Top

        Dim odbcConnection As OdbcConnection
        Dim connStr As String
        Dim cmdStr As String

        Dim reader As OdbcDataReader

        connStr = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=appuser;Pwd=" & odbclosen
        odbcConnection = New OdbcConnection(connStr)
        odbcConnection.Open()

        cmdStr = "SELECT prodnr, receptnr "
        cmdStr &= " FROM recept "
        cmdStr &= " where prodnr = ? "
        cmdStr &= "AND receptnr > ? "
        cmdStr &= " AND recepttyp = 'Produktion' "
        If EndastAktivCB.Checked = True Then
            cmdStr &= " AND status = 'Aktiv' "
        End If
        cmdStr &= " ORDER by receptnr;"

        Dim cmd As New OdbcCommand(cmdStr, odbcConnection)
        cmd.Parameters.AddWithValue("@prodnr", ProdnrTB.Text)
        ' ODBC parameters are positional, so these two must stay in the order of the two ? marks.
        ' Their names are ignored.
        cmd.Parameters.AddWithValue("@receptnr", ingreceptnr)
        ' With CloseConnection, closing the reader also closes the connection. Both exits below
        ' close the reader.
        reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

        ' Utskriftspositioner

        x = 40
        y = 8

        e.Graphics.DrawString(Firmanamn, LargeFontB, BlackFont, x, y)
        e.Graphics.DrawString("Ingår i recept", LargeFontB, BlackFont, 580, y)
        y += 22
        e.Graphics.DrawString("Datum: " & today, SmallFontR, BlackFont, 580, y)
        If EndastAktivCB.Checked = True Then
            e.Graphics.DrawString("Endast Aktiva recept", SmallFontB, BlackFont, x, y + 10)
        End If
        y += 30
        e.Graphics.DrawString("Produkt ", SmallFontB, BlackFont, x, y)
        e.Graphics.DrawString(ProdnrTB.Text, SmallFontR, BlackFont, x + 60, y)
        y += 20


        ' ********************************************

        y = 80
        ' The rule is drawn at the original margin top. topMargin is then reset to 110, the y of
        ' the first list row.
        Dim p1 As New Point(40, topMargin)
        Dim p2 As New Point(780, topMargin)
        e.Graphics.DrawLine(blackPen, p1, p2)
        topMargin += 4
        y += 20
        topMargin = 110

        ' ********************************************
        Do While reader.Read()

            ' Each printed number is also stored as the resume key for the next page.
            ingreceptnr = nullhantering(reader.Item("RECEPTNR"), "S")
            e.Graphics.DrawString(ingreceptnr, SmallFontR, BlackFont, 80, topMargin)
            topMargin += 20
            If engang <> 1 Then engang = 1

            '*****************

            If topMargin > 1060 Then
                ' Rows are drawn at 110 + 20n, so the 48th row pushes topMargin to 1070 (over
                ' 1060). The page then ends and another is requested.
                e.HasMorePages = True
                pagenr = pagenr + 1
                topMargin = 100
                newpage = newpage + 1
                reader.Close()
                Exit Sub
            End If
        Loop

        ' Cleared after the last row so the next print job does not resume from this one.
        ingreceptnr = ""
        reader.Close()


    End Sub

#End Region
#Region "Combobox"

    ''' <summary>
    ''' Focuses the weight box for batch mode or TextBox1 for registration mode, then queues a Right
    ''' and a Backspace keystroke for that box.
    ''' </summary>
    Private Sub ReceptkodCB_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceptkodCB.Validated
        ' For Mono, which raises Validated again at later focus changes: once for each recipe chosen.
        If Not receptvald And undermono Then Exit Sub
        ' Cleared so that, under Mono, later Validated events are skipped until another recipe is
        ' chosen.
        receptvald = False
        If SatsRB.Checked = True Then
            SatsViktTB.Focus()
            SendKeys.Send("{Right}")
            SendKeys.Send("{BS}")

        ElseIf ReceptRegRB.Checked = True Then
            TextBox1.Focus()
            SendKeys.Send("{Right}")
            SendKeys.Send("{BS}")
        End If

    End Sub

    ''' <summary>
    ''' Set only when a recipe, not a batch, is loaded in SelectedIndexChanged.
    ''' </summary>
    Private receptvald As Boolean

    Private Sub ReceptkodCB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceptkodCB.LostFocus

        ' Puts back the name and code saved by Activated, or the batch number set in the batch
        ' branch below.
        ReceptnamnTB.Text = Rreceptnamn
        ReceptkodCB.Text = Rreceptnr
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' Loads the chosen recipe, the code before " - ". Setting RKodTB reloads the combo, which
    ''' raises this event again with no item chosen; that one is passed by.
    ''' </summary>
    Private Sub ReceptkodCB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceptkodCB.SelectedIndexChanged
        If ReceptkodCB.SelectedIndex < 0 Then Exit Sub
        ' An item "R100 - Name" gives "R100". An item without the separator gives its whole text.
        Dim kod As String = Split(ReceptkodCB.SelectedItem, " - ")(0)
        ' For Mono, whose drop-down list chooses its item again when it closes at the next click.
        If kod = RKodTB.Text And undermono Then Exit Sub
        ' The form is reset before either a batch or a recipe is loaded.
        Nolla()
        If SatsHisRB.Checked = True Then
            Getsats(kod)
            RKodTB.Text = kod
            ' RKodTB's change emptied the list; the batches are listed again, and the chosen
            ' batch's number is shown (LostFocus puts Rreceptnr back), for its sheet to print.
            Hamptasats()
            Rreceptnr = kod
            ReceptkodCB.Text = kod
            Exit Sub
        End If
        ' Recipe path. receptvald lets the following Validated event move focus.
        Getrecept(kod)
        receptvald = True
        RKodTB.Text = kod
        ReceptnamnTB.Text = Rreceptnamn
        AnmarkningL.Text = Hamtaanmarkning(kod)
        ' Packaging is loaded only in batch mode.
        If SatsRB.Checked = True Then
            Hamtaemballage(kod)
        End If
    End Sub

    Private Sub ReceptkodCB_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceptkodCB.TextUpdate

    End Sub

    Private Sub ReceptkodCB_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceptkodCB.SelectionChangeCommitted
        ' Moving focus off the combo raises its LostFocus and Validated handlers.
        DataGridView1.Focus()
    End Sub

#End Region

#Region "TextBoxar"
    ''' <summary>
    ''' Every key copies SatsviktLL into SatsViktTB. On Enter the values are recalculated and the
    ''' box is cleared again.
    ''' </summary>
    Private Sub ExtraMangdTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ExtraMangdTB.KeyUp

        SatsViktTB.Text = SatsviktLL.Text

        If e.KeyCode = Keys.Enter Then
            ' The first packaging count is derived only when the packaging weight is positive and
            ' embalagraknare is 0. For example, 500 / 25 gives 20. The result is not rounded, so
            ' 100 / 30 gives 3.333….
            If nullhantering(Embvikt1tb.Text, "T") > 0 And embalagraknare = 0 Then
                EmbAntal1TB.Text = nullhantering(SatsViktTB.Text, "T") / nullhantering(Embvikt1tb.Text, "T")
            End If
            OmrakningFromRecept()

            SatsViktTB.Text = ""
        End If
    End Sub
#End Region

#Region "Formkontrolleringar"

#End Region

#Region "RecepthanteringF"

    Private Sub EmbAntal1TB_MarginChanged(sender As Object, e As EventArgs) Handles EmbAntal1TB.MarginChanged

    End Sub

    Private Sub RecepthanteringF_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' This snapshot is what ReceptkodCB_LostFocus restores.
        Rreceptnamn = ReceptnamnTB.Text
        Rreceptnr = RKodTB.Text
    End Sub

    Private Sub Rmaxl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles rmaxl.Validated

    End Sub


    Private Sub Rmaxl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rmaxl.TextChanged

    End Sub

    Private Sub Rrl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rrl.TextChanged

    End Sub

    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' If the grid has fewer than two rows, the two selection lines fail and are skipped. The
        ' counter still drops by one and is shown in rmaxl.
        On Error Resume Next
        DataGridView1.Rows(1).Selected = True
        DataGridView1.CurrentCell = DataGridView1.Item(1, 1)
        rr = rr - 1
        rmaxl.Text = rr
        rmaxl.Refresh()
    End Sub


#End Region

    ''' <summary>
    ''' Returns "Brist" if any of rows 0 to 18 has column 8 below column 5, otherwise "OK".
    ''' bristartikel collects column 1 of each such row, separated by three spaces.
    ''' </summary>
    Function Kollamaterial()
        ' Exactly rows 0 to 18 are read, with no error handling, so a grid with fewer rows raises
        ' an error. Cells are compared late-bound: column 8 = 7 against column 5 = 10 gives
        ' "Brist".
        Kollamaterial = "OK"
        bristartikel = ""
        For x As Integer = 0 To 18
            If DataGridView1.Rows(x).Cells(8).Value < DataGridView1.Rows(x).Cells(5).Value Then
                Kollamaterial = "Brist"
                bristartikel = bristartikel + "   " + DataGridView1.Rows(x).Cells(1).Value
            End If
        Next

    End Function
    ''' <summary>
    ''' Returns "Ja" if at least one production row exists for rn, otherwise "Nej". A connection or
    ''' query error is raised to the caller.
    ''' </summary>
    Function Kollaomreceptfinns(rn As String)
        Kollaomreceptfinns = "Nej"

        ' Errors do not stop execution here. fel keeps the first one, from Open or else from the
        ' query, and it is thrown after the connection is closed.
        On Error Resume Next

        Dim odbcConnection As OdbcConnection
        Dim connStr As String
        Dim cmdStr As String

        Dim reader As OdbcDataReader

        connStr = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=appuser;Pwd=" & odbclosen

        odbcConnection = New OdbcConnection(connStr)
        odbcConnection.Open()
        Dim fel As Exception = Err.GetException()

        cmdStr = "SELECT * FROM recept "
        cmdStr &= "Where receptnr = ?"
        cmdStr &= " AND recepttyp = 'Produktion' "
        cmdStr &= " order by ordning "
        Dim cmd As New OdbcCommand(cmdStr, odbcConnection)
        cmd.Parameters.AddWithValue("@receptnr", rn)
        reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If fel Is Nothing Then fel = Err.GetException()
        If fel IsNot Nothing Then
            odbcConnection.Close()
            On Error GoTo 0
            Throw fel
        End If

        ' Any one row is enough for "Ja". The remaining rows are read without changing the result.
        While reader.Read
            Kollaomreceptfinns = "Ja"

        End While

        odbcConnection.Close()

    End Function
End Class
