' Loads, edits, scales and stores recipes and batches over ODBC. Three mode radio buttons decide
' which controls show, and each rebuilds the grid through Nolla. Getrecept reads a recipe's
' Produktion rows into DataGridView1, and Saverecept replaces them from grid rows 0 to 18. Batch
' weights in column 5 come from recipe weights in column 4, scaled to a wanted total or to one
' row's wanted weight; OmrakningTill100 rescales column 4 itself, and SummeringRecept retotals
' after each change. An approved batch printout takes a new batch number, is stored in Satsark
' and, when LagerUppCB is ticked, is booked out of stock. Methods share form-level fields such as
' r, rr, aktivsparr and the R-prefixed row values, so their call order matters.
Partial Public Class RecepthanteringF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With no Checked test, this runs both when Receptregister is picked and when it is left, so
    ''' Nolla and the visibility settings below also run on leaving. It shows the recipe editing
    ''' controls and hides the batch-weight and extra-amount inputs.
    ''' </summary>
    Private Sub ReceptRegRB_CheckedChanged(sender As Object, e As EventArgs) Handles ReceptRegRB.CheckedChanged
        Recept100B.Visible = True
        Hamptainnerecept()
        ' Nolla picks the Recept or Sats grid layout from ReceptRegRB.Checked, so the grid follows
        ' whichever mode is checked at the moment this runs.
        Nolla()
        Label13.Visible = False
        ExtraMangdTB.Visible = False
        RaderaSatsB.Visible = False
        RaderaReceptB.Visible = True
        SparaReceptB.Visible = True
        SatsViktTB.Visible = False
        OnskSatsviktL.Visible = False
        SatsviktL.Visible = False
        SatsviktLL.Visible = False
        AnmarkningL.Visible = True
        AnmarkningLL.Visible = True
        Label6.Visible = True
        SatsinfoGB.Visible = True
        StatusCB.Visible = True
        BehalVersionCB.Visible = True
    End Sub

    ''' <summary>
    ''' In batch mode, recipe saving and deleting are hidden, and the wanted batch weight and extra
    ''' amount become the inputs that drive the scaling.
    ''' </summary>
    Private Sub SatsRB_CheckedChanged(sender As Object, e As EventArgs) Handles SatsRB.CheckedChanged
        If SatsRB.Checked Then
            Recept100B.Visible = False
            Nolla()
            StatusCB.Visible = False
            Hamptainnerecept()
            RaderaSatsB.Visible = False
            RaderaReceptB.Visible = False
            SparaReceptB.Visible = False
            SatsViktTB.Visible = True
            OnskSatsviktL.Visible = True
            SatsviktL.Visible = True
            SatsviktLL.Visible = True
            AnmarkningLL.Visible = False
            AnmarkningL.Visible = False
            Spara.Visible = True
            Label6.Visible = True
            SatsinfoGB.Visible = True
            Label13.Visible = True
            ExtraMangdTB.Visible = True
            BehalVersionCB.Visible = False
            Hamtafargkod()


        End If
    End Sub

    ''' <summary>
    ''' In batch history mode, RaderaSatsB is shown and every recipe-saving and weight input is
    ''' hidden, so Spara_Click only prints the Batch sheet here.
    ''' </summary>
    Private Sub SatsHisRB_CheckedChanged(sender As Object, e As EventArgs) Handles SatsHisRB.CheckedChanged
        If SatsHisRB.Checked Then
            Recept100B.Visible = False
            Hamptasats()
            Nolla()
            RaderaSatsB.Visible = True
            RaderaReceptB.Visible = False
            SparaReceptB.Visible = False
            SatsViktTB.Visible = False
            OnskSatsviktL.Visible = True
            SatsviktL.Visible = True
            SatsviktLL.Visible = True
            AnmarkningLL.Visible = False
            AnmarkningL.Visible = False
            Spara.Visible = True
            Label6.Visible = True
            SatsinfoGB.Visible = False
            Label13.Visible = False
            ExtraMangdTB.Visible = False
            StatusCB.Visible = False
            BehalVersionCB.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the recipe's Produktion rows in Ordning order into grid rows 0 upward and marks each
    ''' row OBS or not. On every path that returns normally, including the early exit for an
    ''' inactive recipe, the result is "Yes".
    ''' </summary>
    Function Getrecept(ByVal receptnr As String)
        ' A failing step, such as a missing column or a grid index past the last row, is skipped
        ' and the next statement runs. A connection or query that fails is raised to the caller.
        On Error Resume Next

        Getrecept = "Yes"
        Dim rad As Integer
        Dim MyOdbcConnection As Odbc.OdbcConnection
        Dim selstring As String

        Dim sourcer As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";" & "Uid=v2000;" & "Pwd=" & odbclosen
        MyOdbcConnection = New Odbc.OdbcConnection(sourcer)
        MyOdbcConnection.Open()
        ' The error from Open is kept here. Under Resume Next, ExecuteReader on a connection that
        ' did not open would fail too and replace Err with that later error.
        Dim fel As Exception = Err.GetException()

        selstring = "SELECT * FROM recept "
        selstring = selstring & "Where receptnr = ?"
        selstring = selstring & " AND recepttyp = 'Produktion' "
        selstring = selstring & " order by ordning "


        Dim MyOdbcCommand = New Odbc.OdbcCommand(selstring, MyOdbcConnection)
        ' ODBC binds ? placeholders by position, not by name. Nothing is sent as an empty string
        ' so the parameter always has a value.
        MyOdbcCommand.Parameters.AddWithValue("?", If(receptnr, ""))

        Dim MyOdbcDataReader As Odbc.OdbcDataReader = MyOdbcCommand.ExecuteReader(CommandBehavior.CloseConnection)
        ' fel is only filled here when Open succeeded, so the earliest failure is the one thrown.
        If fel Is Nothing Then fel = Err.GetException()
        If fel IsNot Nothing Then
            MyOdbcConnection.Close()
            ' Error handling is switched off first, because under Resume Next the Throw would
            ' itself be skipped and the loop would run with no reader.
            On Error GoTo 0
            Throw fel
        End If
        ' rad counts records from 1, and the grid row is rad - 1. After three records rad is 4, so
        ' rr below becomes 2, the last filled index.
        rad = 1

        Do While MyOdbcDataReader.Read()

            Rreceptnr = nullhantering(MyOdbcDataReader("Receptnr"), "S")
            Rreceptnamn = nullhantering(MyOdbcDataReader("Receptnamn"), "S")
            Rprodnr = nullhantering(MyOdbcDataReader("Prodnr"), "S")
            pprodnr = Rprodnr
            ' pprodnr is set just before this call and pprodnamn is read just after it, so these
            ' lines must keep this order.
            hamptaprodukt("LikaNr")
            Rprodnamn = pprodnamn
            pantal = getproduktsaldo(Rprodnr)
            Rvikt = nullhantering(MyOdbcDataReader("Vikt"), "T")
            Rstvikt1 = nullhantering(MyOdbcDataReader("stvikt1"), "T")
            Rextratext = nullhantering(MyOdbcDataReader("Extratext"), "S")
            Rversion = nullhantering(MyOdbcDataReader("Version"), "S")
            Rlagertyp = nullhantering(MyOdbcDataReader("Lagertyp"), "S")
            Rfargkod = nullhantering(MyOdbcDataReader("Fargkod"), "S")
            Rstatus = nullhantering(MyOdbcDataReader("Status"), "S")

            ' The inactive warning is shown at most once per load, because aktivsparr becomes "ID"
            ' here and only Nolla clears it. In Receptregister the load goes on so the recipe can
            ' still be edited. In the other modes the connection is closed and the function
            ' returns, leaving only the rows placed before this one.
            If EndastAktivCB.Checked = True Then
                If Rstatus <> "Aktiv" And aktivsparr <> "ID" Then
                    Dim meddtext As String = "Recepten är EJ AKTIV"
                    Dim meddrubrik As String = "OBSERVERA !"
                    Dim meddbut As MessageBoxButtons = MessageBoxButtons.OKCancel

                    aktivsparr = "ID"
                    MessageBox.Show(meddtext, meddrubrik, meddbut)

                    If ReceptRegRB.Checked = True Then

                    Else
                        MyOdbcConnection.Close()
                        Exit Function
                    End If
                End If
            End If

            RSIkod = nullhantering(MyOdbcDataReader("SIKod"), "S")

            DataGridView1.Item(1, rad - 1).Value = Rprodnr
            DataGridView1.Item(2, rad - 1).Value = Rprodnamn
            DataGridView1.Item(3, rad - 1).Value = Rextratext
            DataGridView1.Item(4, rad - 1).Value = Rvikt
            DataGridView1.Item(8, rad - 1).Value = pantal


            ' A row is marked OBS when stock is at or below pbestpunkt. With pbestpunkt 5, pantal
            ' 4 gives -1 and pantal 5 gives 0, both OBS, while pantal 6 leaves the mark empty.
            If pantal - pbestpunkt <= 0 Then
                DataGridView1.Item(0, rad - 1).Value = "OBS"
            Else
                DataGridView1.Item(0, rad - 1).Value = ""
            End If

            rad = rad + 1

        Loop

        ' rr is the index of the last filled row, -1 when none.
        rr = rad - 2
        rmaxl.Text = rr
        ' Changing the current cell raises CellEnter, which updates r and can lift rr to at least
        ' 0.
        DataGridView1.CurrentCell = DataGridView1.Item(1, 0)
        rrl.Text = r
        SummeringRecept()
        MyOdbcConnection.Close()
        ' Status, version and Fargkod come from the last row read. When no row was read, they take
        ' whatever the shared fields last held.
        StatusCB.Text = Rstatus

        RVersionL.Text = Rversion
        FargkodCB.Text = Rfargkod

        Exit Function
    End Function

    ''' <summary>
    ''' Totals grid indexes 0 to 18: column 4 for the recipe weight and column 5 plus the extra
    ''' amount for the batch weight.
    ''' </summary>
    Private Sub SummeringRecept()
        Dim Summavikt As Double
        Dim SummVikt1 As Double
        Dim i As Integer
        Summavikt = 0
        SummVikt1 = 0
        i = 0
        ' Exactly 19 rows are read, so the grid must have at least 19 rows. A cell holding Nothing
        ' adds 0 to the sum.
        Do Until i = 19
            Summavikt = Summavikt + DataGridView1.Rows(i).Cells(4).Value
            SummVikt1 = SummVikt1 + DataGridView1.Rows(i).Cells(5).Value
            i = i + 1
        Loop
        ' The # placeholders add no leading zero, so 12.5 shows as 12.500 and 0.25 as .250.
        ReceptViktTB.Text = Format(Summavikt, "####.000")
        ' The batch total includes the extra amount. Column 5 summing 95 with 5 in ExtraMangdTB
        ' shows 100.000.
        SatsviktLL.Text = Format(SummVikt1 + nullhantering(ExtraMangdTB.Text, "T"), "####.000")

    End Sub


    ''' <summary>
    ''' Replaces the whole recipe: every Produktion row for the code in RKodTB is deleted, then each
    ''' non-empty grid row from index 0 to 18 is inserted again.
    ''' </summary>
    Function Saverecept(recnr As String)
        ' The result is "Yes" on a normal return. The delete and the inserts are separate commands
        ' with no transaction, so an exception midway leaves the recipe holding only the rows
        ' inserted before it.
        Saverecept = "Yes"
        Dim MyOdbcConnection As Odbc.OdbcConnection
        Dim strsql As String
        Dim sourcer As String = "DSN=" + odbcsourcer + "; Database=" + receptdatabas + " ;" + "Uid=v2000;" + "Pwd=" + odbclosen
        MyOdbcConnection = New Odbc.OdbcConnection(sourcer)
        MyOdbcConnection.Open()

        strsql = "DELETE FROM Recept "
        strsql = strsql + " Where receptnr = ? "
        strsql = strsql + " AND recepttyp = 'Produktion' "
        Dim MyOdbcCommand As Odbc.OdbcCommand = New Odbc.OdbcCommand(strsql, MyOdbcConnection)
        MyOdbcCommand.Parameters.AddWithValue("?", nullhantering(RKodTB.Text, "S"))
        MyOdbcCommand.ExecuteNonQuery()

        Dim kolumner As String
        Dim varden As String
        Dim parametervarden As List(Of Object)
        Dim i As Integer
        i = 0

        ' Rows 0 to 18, as the totals take them, as far as the grid has rows.
        Do Until i = 19 Or i = DataGridView1.RowCount
            Rprodnr = nullhantering(DataGridView1.Rows(i).Cells(1).Value, "S")
            Rprodnamn = DataGridView1.Rows(i).Cells(2).Value
            Rextratext = DataGridView1.Rows(i).Cells(3).Value
            Rvikt = DataGridView1.Rows(i).Cells(4).Value
            Rstvikt1 = DataGridView1.Rows(i).Cells(4).Value
            Rlagertyp = DataGridView1.Rows(i).Cells(5).Value
            Rversion = DataGridView1.Rows(i).Cells(6).Value
            RSIkod = DataGridView1.Rows(i).Cells(6).Value
            Rstatus = DataGridView1.Rows(i).Cells(6).Value

            ' A row is skipped only when product number, name and extra text are all empty. Len of
            ' Nothing is 0, so cells never filled count as empty.
            If Len(Rprodnr) < 1 And Len(Rprodnamn) < 1 And Len(Rextratext) < 1 Then
            Else
                kolumner = ""
                varden = ""
                parametervarden = New List(Of Object)

                ' Columns and placeholders are built side by side. Because ? binds by position,
                ' each Add below must stay in the order of its column. Recepttyp is written as a
                ' literal with no parameter, which gives 14 parameters for 15 columns.
                strsql = "INSERT INTO Recept "

                kolumner = kolumner & "MyTimeStamp,"
                varden = varden & "?,"
                parametervarden.Add(gettimestamp())

                kolumner = kolumner & "Receptnr,"
                varden = varden & "?,"
                parametervarden.Add(nullhantering(RKodTB.Text, "S"))
                kolumner = kolumner & "Ordning,"
                varden = varden & "?,"
                ' Ordning stores the grid index, so skipped rows leave gaps. Filled rows 0 and 2
                ' are stored as 0 and 2, and Getrecept, reading them back in Ordning order, places
                ' them on grid rows 0 and 1.
                parametervarden.Add(nullhantering(i, "T"))

                kolumner = kolumner & "Version,"
                ' With BehalVersionCB ticked, the shown version is kept unless its text is under 9
                ' characters, as after Nolla empties it; then today is used and also shown.
                ' Unticked, every row gets today.
                If BehalVersionCB.Checked Then
                    ' Ändra version
                    If Len(RVersionL.Text) < 9 Then
                        RVersionL.Text = today
                    End If
                    varden = varden & "?,"
                    parametervarden.Add(RVersionL.Text)
                Else
                    varden = varden & "?,"
                    parametervarden.Add(today)
                End If

                kolumner = kolumner & "Receptnamn,"
                varden = varden & "?,"
                ' Rreceptnamn follows ReceptnamnTB through its TextChanged handler and is also set
                ' by Getrecept.
                parametervarden.Add(nullhantering(Rreceptnamn, "S"))
                kolumner = kolumner & "Prodnr,"
                varden = varden & "?,"
                parametervarden.Add(nullhantering(Rprodnr, "S"))

                kolumner = kolumner & "Prodnamn,"
                varden = varden & "?,"
                parametervarden.Add(nullhantering(Rprodnamn, "S"))

                kolumner = kolumner & "Vikt,"
                varden = varden & "?,"
                parametervarden.Add(nullhantering(Rvikt, "T"))

                kolumner = kolumner & "Extratext,"
                varden = varden & "?,"
                parametervarden.Add(nullhantering(Rextratext, "S"))


                kolumner = kolumner & "StVikt1,"
                varden = varden & "?,"
                parametervarden.Add(nullhantering(Rstvikt1, "T"))

                kolumner = kolumner & "LagerTyp,"
                varden = varden & "?,"
                parametervarden.Add(nullhantering(Rlagertyp, "S"))

                kolumner = kolumner & "Fargkod,"
                varden = varden & "?,"
                ' Fargkod and Status are read from the form's boxes, so every stored row of the
                ' recipe gets the same values.
                parametervarden.Add(nullhantering(FargkodCB.Text, "S"))

                kolumner = kolumner & "Recepttyp,"
                varden = varden & "'Produktion',"


                kolumner = kolumner & "Status,"
                varden = varden & "?,"
                parametervarden.Add(StatusCB.Text)

                kolumner = kolumner & "SiKod"
                varden = varden & "? "
                parametervarden.Add(nullhantering(RSIkod, "S"))

                strsql = strsql & "(" & kolumner & ") VALUES (" & varden & ");"

                Dim MyOdbcCommand1 As Odbc.OdbcCommand = New Odbc.OdbcCommand(strsql, MyOdbcConnection)
                For Each parametervarde As Object In parametervarden
                    ' Nothing becomes an empty string so that every placeholder is bound.
                    MyOdbcCommand1.Parameters.AddWithValue("?", If(parametervarde, ""))
                Next
                MyOdbcCommand1.ExecuteNonQuery()


            End If
            i = i + 1
        Loop

        MyOdbcConnection.Close()
    End Function

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Scales the recipe weights in column 4 into batch weights in column 5. The factor is (wanted
    ''' batch weight - extra amount) / recipe total. The extra is added back onto the total by
    ''' SummeringRecept.
    ''' </summary>
    Private Sub OmrakningFromRecept()
        Dim totalsatsvikt As Double
        Dim extraomr As Double
        Dim totreceptvikt As Double


        Dim i As Integer

        extraomr = 0
        totalsatsvikt = nullhantering(SatsViktTB.Text, "T")
        extraomr = nullhantering(ExtraMangdTB.Text, "T")
        ' Only a positive extra is taken off. A wanted 105 with extra 5 and a recipe total of 50
        ' gives a factor of 100 / 50 = 2, so a row of 10 becomes 20, and SummeringRecept then
        ' shows 100 + 5 = 105.000.
        If extraomr > 0 Then
            totalsatsvikt = totalsatsvikt - extraomr
        End If
        ' The recipe total is read from ReceptViktTB, so SummeringRecept must have run since
        ' column 4 last changed.
        totreceptvikt = nullhantering(ReceptViktTB.Text, "T")

        i = 0
        ' An empty or zero recipe total gives no factor, and the rows are left as they are.
        Do Until i = 19 Or totreceptvikt = 0

            ' A row whose scaled weight is 0 keeps its earlier column 5 value instead of being
            ' cleared.
            If DataGridView1.Rows(i).Cells(4).Value * (totalsatsvikt / totreceptvikt) <> 0 Then
                DataGridView1.Rows(i).Cells(5).Value = DataGridView1.Rows(i).Cells(4).Value * (totalsatsvikt / totreceptvikt)
            End If
            i = i + 1
        Loop
        SummeringRecept()
        ' The wanted weight is emptied after each scaling, so it must be typed again for the next
        ' one.
        SatsViktTB.Text = ""

    End Sub

    Private Sub SatsViktTB_KeyUp(sender As Object, e As KeyEventArgs) Handles SatsViktTB.KeyUp

        ' On Return, the package count is worked out before OmrakningFromRecept, which empties
        ' SatsViktTB. It is only filled while embalagraknare is 0, as Nolla leaves it, and the
        ' package weight is positive. For example, 100 with a package weight of 25 gives 4.
        If e.KeyCode = Keys.Return Then
            If nullhantering(Embvikt1tb.Text, "T") > 0 And embalagraknare = 0 Then
                EmbAntal1TB.Text = nullhantering(SatsViktTB.Text, "T") / nullhantering(Embvikt1tb.Text, "T")
            End If
            OmrakningFromRecept()
            SatsViktTB.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Keeps the current row and column in the shared r and c. rr only grows here, holding the
    ''' highest row index visited, and the labels show all three.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        r = DataGridView1.CurrentRow.Index
        c = DataGridView1.CurrentCell.ColumnIndex
        If r > rr Then
            rr = r
        End If

        rmaxl.Text = rr
        rrl.Text = r
        ColL.Text = c

        ' Warns from row index 20 up; saving, totals and scaling only cover rows 0 to 18.
        If r > 19 Then
            MsgBox("För många rader", MsgBoxStyle.OkOnly, "OBS")

        End If
    End Sub

    ''' <summary>
    ''' On Return the grid has already moved the current cell down one row, so r - 1 is taken as the
    ''' row just edited. A product number typed on row 3 is looked up while r is 4, and its name is
    ''' written back to row 3.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyUp

        r = DataGridView1.CurrentRow.Index
        c = DataGridView1.CurrentCell.ColumnIndex
        If r > rr Then
            rr = r
        End If
        If e.KeyCode = Keys.Return Then
            ' Column 6 holds a wanted weight for its row, and Return there rescales the whole
            ' batch from it.
            If c = 6 Then
                OmrakningSpecial()
            ElseIf c = 1 Then
                pprodnr = DataGridView1.Rows(r - 1).Cells(1).Value
                hamptaprodukt("LikaNr")
                DataGridView1.Rows(r - 1).Cells(2).Value = pprodnamn


            ElseIf c = 4 And ReceptRegRB.Checked = True Then
                SummeringRecept()
            End If
            ' Past index 19 the cursor is sent back to row 19, column 1.
            If r > 19 Then
                DataGridView1.CurrentCell = DataGridView1.Item(1, 19)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Scales the whole batch from one row. The factor is the wanted weight typed in column 6
    ''' divided by that row's recipe weight. The typed column 6 value is cleared on every row that
    ''' gets a weight.
    ''' </summary>
    Private Sub OmrakningSpecial()
        Dim totreceptvikt As Double

        Dim aviktrad As Double
        Dim myc0 As Double
        Dim i As Integer
        Dim ny_radvikt As Double

        totreceptvikt = nullhantering(ReceptViktTB.Text, "T")

        ' Both values come from r - 1, the row just left by Return. Typing 30 against a recipe
        ' weight of 20 gives a factor of 1.5, so a row of 10 gets 15 in column 5.
        aviktrad = nullhantering(DataGridView1.Rows(r - 1).Cells(6).Value, "T")

        myc0 = nullhantering(DataGridView1.Rows(r - 1).Cells(4).Value, "T")
        ny_radvikt = 0
        ' Resume Next lets a row whose column 4 cannot be multiplied be passed over while the
        ' other rows are still scaled.
        On Error Resume Next
        i = 0
        ' A row without a recipe weight gives no factor, and the rows are left as they are.
        Do Until i = 19 Or myc0 = 0
            ny_radvikt = DataGridView1.Rows(i).Cells(4).Value * (aviktrad / myc0)
            If ny_radvikt <> 0 Then
                DataGridView1.Rows(i).Cells(5).Value = ny_radvikt
                DataGridView1.Rows(i).Cells(6).Value = ""
            End If
            i = i + 1
        Loop
        OnskSatsviktL.Text = ""
        SummeringRecept()
    End Sub


    ''' <summary>
    ''' Returns the form to an empty state for the mode in force. It rebuilds the grid according to
    ''' ReceptRegRB.Checked, clears the recipe, batch and package fields, and resets the flags other
    ''' methods test.
    ''' </summary>
    Public Sub Nolla()

        If ReceptRegRB.Checked = True Then
            Makegrid("Recept")
        Else
            Makegrid("Sats")
        End If

        ' Clearing aktivsparr lets Getrecept warn again about an inactive recipe.
        aktivsparr = ""

        BehalVersionCB.Checked = False

        AnmarkningL.Text = ""

        ' embalagraknare at 0 lets SatsViktTB_KeyUp fill the first package count.
        embalagraknare = 0

        ExtraMangdTB.Text = 0

        StatusCB.Text = "Aktiv"

        FargkodCB.Text = ""
        ' When the text changes, emptying ReceptnamnTB also empties Rreceptnamn through its
        ' TextChanged handler.
        ReceptnamnTB.Text = ""

        RVersionL.Text = ""

        ReceptViktTB.Text = ""
        SatsViktTB.Text = "0"
        SatsviktLL.Text = ""

        ' Shows the next batch number.
        NastasatsnrL.Text = getnummer("Kolla", "Nästa satsnr")
        Emb1CB.Items.Clear()
        Emb1CB.Text = "Välj förpackning"
        Emb2CB.Items.Clear()
        Emb2CB.Text = "Välj förpackning"
        EmbAntal1TB.Text = ""
        EmbAntal2TB.Text = ""

        TextBox1.Text = ""
        Embtext1TB.Text = ""
        Embtext2TB.Text = ""

        EmbAntal1TB.Text = ""
        EmbAntal2TB.Text = ""

        Embtol1TB.Text = ""
        Embtol2TB.Text = ""

        Embvikt1tb.Text = ""
        Embvikt2tb.Text = ""

        Emblabels1TB.Text = ""
        Emblabels2TB.Text = ""


        EMB1SumL.Text = ""
        EMB2SumL.Text = ""
        EMBTotL.Text = ""


        Rreceptnr = ""
        ' Stock booking starts ticked, so an approved batch is booked out unless the box is
        ' cleared.
        LagerUppCB.Checked = True

    End Sub

    Private Sub SparaReceptB_Click(sender As Object, e As EventArgs) Handles SparaReceptB.Click

        ' The code is copied before anything else, because Nolla later empties Rreceptnr. When
        ' Kollaomreceptfinns answers "Ja", the user must confirm the replacement, and No leaves
        ' everything as it was.
        Rreceptnr = RKodTB.Text
        Dim t As String
        t = Kollaomreceptfinns(Rreceptnr)
        If t = "Ja" Then

            Dim meddtext As String = "Vill du verkligen ersätta befintlig recept    " & Rreceptnr & " ?"
            Dim meddrubrik As String = "Recept kontroll"
            Dim meddbut As MessageBoxButtons = MessageBoxButtons.YesNo
            Dim meddansw As DialogResult

            meddansw = MessageBox.Show(meddtext, meddrubrik, meddbut)
            If meddansw = DialogResult.No Then
                Exit Sub
            End If


        End If

        ' Saverecept reads RKodTB itself, so RKodTB is cleared only after the save,
        ' Sparanmarkning, Hamptainnerecept and Nolla have run.
        Saverecept(Rreceptnr)
        Sparanmarkning(Rreceptnr)
        Hamptainnerecept()
        Nolla()


        RKodTB.Text = ""
    End Sub

    Private Sub ReceptnamnTB_TextChanged(sender As Object, e As EventArgs) Handles ReceptnamnTB.TextChanged
        ' Saverecept stores this name on each row it writes.
        Rreceptnamn = ReceptnamnTB.Text
    End Sub


    ''' <summary>
    ''' Rewrites column 4 so the recipe totals 100 while keeping each row's share.
    ''' </summary>
    Private Sub OmrakningTill100()
        Dim totalsatsvikt As Double
        Dim totreceptvikt As Double
        Dim i As Integer

        ' The target is 100. A recipe total of 50 gives a factor of 2, so a row of 10 becomes 20
        ' and the total then shows 100.000.
        totalsatsvikt = 100
        totreceptvikt = nullhantering(ReceptViktTB.Text, "T")
        i = 0
        ' An empty or zero recipe total gives no factor, and the rows are left as they are.
        Do Until i = 19 Or totreceptvikt = 0

            If DataGridView1.Rows(i).Cells(4).Value * (totalsatsvikt / totreceptvikt) <> 0 Then
                DataGridView1.Rows(i).Cells(4).Value = DataGridView1.Rows(i).Cells(4).Value * (totalsatsvikt / totreceptvikt)
            End If
            i = i + 1
        Loop
        SummeringRecept()

    End Sub

    Private Sub Recept100B_Click(sender As Object, e As EventArgs) Handles Recept100B.Click


        OmrakningTill100()

    End Sub

    Private Sub ReceptutskriftToolStripMenuItem_Click(sender As Object, e As EventArgs)
        utsktyp = "Recept"
        PrintPreviewDialog1.Document = PrintDocument2
        PrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Utskrift: in Receptregister the recipe sheet, previewed when Förhandsgranskning is ticked,
    ''' else printed.
    ''' </summary>
    Private Sub Spara_Click(sender As Object, e As EventArgs) Handles Spara.Click
        If ReceptRegRB.Checked = True Then
            utsktyp = "Recept"
            Skrivut()
        ElseIf SatsHisRB.Checked = True Then
            utsktyp = "Batch"
            Skrivut()
        ElseIf SatsRB.Checked = True Then
            ' In batch mode material is checked first. On "Brist" the items in bristartikel are
            ' shown, and Cancel stops before anything is printed.
            If Kollamaterial() = "Brist" Then
                If MessageBox.Show("Brist på:" & bristartikel, "Materialkontroll", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
            utsktyp = "Batch"
            Skrivut()
            ' The batch number is drawn with "Next" only once the printout is approved. That
            ' number goes to Sparasats and, with LagerUppCB ticked, to Bokasats, before Nolla and
            ' the emptied RKodTB close the batch.
            If MessageBox.Show("Godkänns utskriften ?", "Kontrollera", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                NastasatsnrL.Text = getnummer("Next", "Nästa satsnr")
                Sparasats(NastasatsnrL.Text)
                If LagerUppCB.Checked = True Then
                    Bokasats(NastasatsnrL.Text)
                End If
                Nolla()
                RKodTB.Text = ""
            End If
        End If
    End Sub

    ''' <summary>Stores the batch's rows in Satsark under its number, one row a product.</summary>
    Private Sub Sparasats(ByVal satsnr As String)
        ' The parameter names are labels only. ODBC binds the ? marks in the order the parameters
        ' are added, which matches the column list.
        Dim mysqlconn As New Odbc.OdbcConnection("DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen)
        mysqlconn.Open()
        For rad As Integer = 0 To 18
            Rprodnr = nullhantering(DataGridView1.Rows(rad).Cells(1).Value, "S")
            ' Only rows with a product number are stored. Rows 0 to 18 are read, so the grid must
            ' have at least 19 rows.
            If Len(Rprodnr) > 0 Then
                Dim command As New Odbc.OdbcCommand("INSERT INTO Satsark (MyTimeStamp, Satsnr, Datum, Receptnr, Receptnamn, Prodnr, Prodnamn, Extratext, Vikt, Satsvikt, LagerTyp) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", mysqlconn)
                command.Parameters.AddWithValue("MyTimeStamp", gettimestamp())
                command.Parameters.AddWithValue("Satsnr", satsnr)
                command.Parameters.AddWithValue("Datum", today)
                command.Parameters.AddWithValue("Receptnr", RKodTB.Text)
                command.Parameters.AddWithValue("Receptnamn", ReceptnamnTB.Text)
                command.Parameters.AddWithValue("Prodnr", Rprodnr)
                command.Parameters.AddWithValue("Prodnamn", nullhantering(DataGridView1.Rows(rad).Cells(2).Value, "S"))
                command.Parameters.AddWithValue("Extratext", nullhantering(DataGridView1.Rows(rad).Cells(3).Value, "S"))
                command.Parameters.AddWithValue("Vikt", nullhantering(DataGridView1.Rows(rad).Cells(4).Value, "T"))
                command.Parameters.AddWithValue("Satsvikt", nullhantering(DataGridView1.Rows(rad).Cells(5).Value, "T"))
                command.Parameters.AddWithValue("LagerTyp", nullhantering(DataGridView1.Rows(rad).Cells(7).Value, "S"))
                command.ExecuteNonQuery()
            End If
        Next
        mysqlconn.Close()
    End Sub

    ''' <summary>Writes each row's batch weight out of stock, with the Id "Sats" and the batch number.</summary>
    Private Sub Bokasats(ByVal satsnr As String)
        ' Every row from 0 to 18 is booked, with no empty-row test. The batch weight is negated,
        ' so 12.5 in column 5 is booked as -12.5.
        For rad As Integer = 0 To 18
            Rprodnr = nullhantering(DataGridView1.Rows(rad).Cells(1).Value, "S")
            TillLagerLogg(Rprodnr, "Sats" & satsnr, -nullhantering(DataGridView1.Rows(rad).Cells(5).Value, "T"), today)
        Next
    End Sub

    Private Sub LagerLoggToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LagerLoggToolStripMenuItem.Click
        Bokasats(RKodTB.Text)
    End Sub

    ''' <summary>Loads a stored batch from Satsark into the grid, its rows in the order they were stored.</summary>
    Private Sub Getsats(ByVal satsnr As String)
        Dim mysqlconn As New Odbc.OdbcConnection("DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen)
        mysqlconn.Open()
        Dim command As New Odbc.OdbcCommand("SELECT * FROM Satsark WHERE Satsnr = ? ORDER BY MyTimeStamp", mysqlconn)
        command.Parameters.AddWithValue("Satsnr", satsnr)
        Dim reader As Odbc.OdbcDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)
        ' rad starts at 0 here, so rr is rad - 1. Three rows give rr 2, the same index Getrecept
        ' reaches with its count from 1.
        Dim rad As Integer = 0
        Do While reader.Read()
            Rreceptnamn = nullhantering(reader("Receptnamn"), "S")
            DataGridView1.Item(1, rad).Value = nullhantering(reader("Prodnr"), "S")
            DataGridView1.Item(2, rad).Value = nullhantering(reader("Prodnamn"), "S")
            DataGridView1.Item(3, rad).Value = nullhantering(reader("Extratext"), "S")
            DataGridView1.Item(4, rad).Value = nullhantering(reader("Vikt"), "T")
            DataGridView1.Item(5, rad).Value = nullhantering(reader("Satsvikt"), "T")
            DataGridView1.Item(7, rad).Value = nullhantering(reader("LagerTyp"), "S")
            rad = rad + 1
        Loop
        mysqlconn.Close()
        rr = rad - 1
        rmaxl.Text = rr
        ReceptnamnTB.Text = Rreceptnamn
        SummeringRecept()
    End Sub

    Private Sub Skrivut()
        ' When FG1CB is ticked the sheet is previewed maximized; otherwise PrintDocument2 goes
        ' straight to the printer.
        If FG1CB.Checked = True Then
            ' The document's controller is saved before the preview so it can be put back
            ' afterwards.
            Dim skrivarstyrning As Printing.PrintController = PrintDocument2.PrintController
            PrintPreviewDialog1.Document = PrintDocument2
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
            ' Mono's preview leaves its own controller on the document; put the printer's back so a later Print prints.
            PrintDocument2.PrintController = skrivarstyrning
        Else
            PrintDocument2.Print()
        End If
    End Sub

    Private Sub PrintDocument2_EndPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument2.EndPrint
        ' Printing to the printer, whether from the preview or directly, sets utskriftstatus to
        ' "Final" and closes the preview. Rendering the preview pages sets it to "Temp".
        If e.PrintAction = Printing.PrintAction.PrintToPrinter Then
            utskriftstatus = "Final"
            PrintPreviewDialog1.Close()
        Else
            utskriftstatus = "Temp"
        End If
    End Sub

End Class
