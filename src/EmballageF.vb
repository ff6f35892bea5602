' Lists and edits the packaging rows stored for one recipe number in a grid bound to table 0 of a
' DataSet, which a single ODBC adapter fills and writes back. The recipe number flows from
' ReceptnrTB into the Receptnr field. Pressing Enter, or choosing a packaging type (which first
' inserts a row directly in the database), saves pending grid edits, clears the table and refills
' it for that number. A second combo suggests up to 20 product numbers from the product register
' by prefix. Clicking a packaging cell copies that row into OmtappningsOrderF and closes this
' form.
Imports System.Data.Odbc

Public Class EmballageF

    ''' <summary>
    ''' Recipe number that CreateDataSet filters on; ReceptnrTB_TextChanged keeps it equal to the
    ''' text box.
    ''' </summary>
    Dim Receptnr As String
    Dim objConn As New Odbc.OdbcConnection()
    Dim objCmd As New Odbc.OdbcCommand()
    Dim dtAdapter As New Odbc.OdbcDataAdapter
    ''' <summary>
    ''' One DataSet lives as long as the form, and Fill adds to its table 0, so every reload clears
    ''' the rows first.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Column and row of the last content click; r is also reset to 0 by hamptaemballagetyper.
    ''' </summary>
    Private c As Integer
    Private r As Integer
    ''' <summary>
    ''' The builder derives insert, update and delete commands from dtAdapter's SelectCommand, which
    ''' is what lets Spara_Click's Update write grid edits back.
    ''' </summary>
    Dim builder As New Odbc.OdbcCommandBuilder(dtAdapter)


    Private Sub EmballageF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim screenWidth As Integer
        Dim screenHeight As Integer
        Dim screenSize As Rectangle
        screenSize = Screen.PrimaryScreen.WorkingArea
        screenWidth = screenSize.Width
        screenHeight = screenSize.Height
        ' Centres the form in the working area, e.g. width 1920 with a form 800 wide gives Left =
        ' 960 - 400 = 560.
        Me.Top = (screenHeight / 2) - (Me.Height / 2)
        Me.Left = (screenWidth / 2) - (Me.Width / 2)

        Huvud.Text = Prognamn + " - Emballage register"
        ' Binding must come before the styling below, because the grid's columns come from the
        ' bound table; indexes up to 7 assume produktemb yields at least eight columns.
        DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView
        ' Sätt relevanta färger i vyn
        Dim myGridStyle As DataGridViewCellStyle
        myGridStyle = DataGridView1.ColumnHeadersDefaultCellStyle
        myGridStyle.BackColor = Color.Gray
        myGridStyle.ForeColor = Color.White
        myGridStyle.Font = New Font(DataGridView1.Font, FontStyle.Regular)
        ' Columns 0 and 1 are the timestamp and recipe number that DataGridView1_UserAddedRow1
        ' fills in, so they stay at minimum width.
        DataGridView1.Columns(0).Width = DataGridView1.Columns(0).MinimumWidth
        DataGridView1.Columns(1).Width = DataGridView1.Columns(1).MinimumWidth
        DataGridView1.Columns(3).DefaultCellStyle.Format = "N3"
        DataGridView1.Columns(3).Width = 260
        DataGridView1.Columns(4).Width = 60
        DataGridView1.Columns(2).Width = 300
        DataGridView1.Columns(5).Width = 60
        DataGridView1.Columns(6).Width = 100
        DataGridView1.Columns(7).Width = 60

        hamptaemballagetyper()
        FrEmballageCB.Text = "Lägg till emballage"

        SokannanB.BackColor = Color.LightBlue
        ' The suggestion search is seeded with the recipe number; the prompt text then replaces it
        ' while the suggestion list stays filled.
        ProdForslagCB.Text = Receptnr
        hamptaprodnrforslag()

        pprodnr = ProdForslagCB.Text
        hamptaprodukt("LikaNr")
        ProdForslagCB.Text = "Välj produkt"

        AvslutaK.Select()
    End Sub

    Function CreateDataSet() As DataSet
        ' Connects to receptdatabas, whereas the packaging and product lookups use databasnamn.
        Dim strConnection As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=dbuser;Pwd=" & odbclosen
        ' Skapa ett SQL-uttryck som väljer ut receptets emballage:
        Dim sqlSelect As String = ""

        sqlSelect = "SELECT * FROM produktemb "
        sqlSelect += " where receptnr = ? "
        sqlSelect += " order by receptnr"

        objConn.ConnectionString = strConnection
        With objCmd
            .Connection = objConn
            .CommandText = sqlSelect
            .CommandType = CommandType.Text
            .Parameters.Clear()
            ' ODBC parameters are matched by position, so this one value fills the single ?;
            ' concatenating with "" makes it a string.
            .Parameters.AddWithValue("receptnr", "" & nullhantering(Receptnr, "S"))
        End With
        ' Ange vilket command som ska användas för att hämta det data som ska fyllas i det dataset som ska binda till en grid.
        dtAdapter.SelectCommand = objCmd
        ' Unbound while it is refilled: a grid shows the new rows when it is bound anew.
        DataGridView1.DataSource = Nothing

        ' Nu lämnas arbete över till dtAdapter-objektet.
        ' DtAdapter-objektet kopplar upp sig till databasen, 
        ' hämtar alla rekorden och skapar DataSet-objektet.
        ' Sedan stänger dtAdapter databasen.
        dtAdapter.Fill(ds)

        Return ds
    End Function

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs)
        DataGridView1.Item(0, DataGridView1.CurrentRow.Index).Value = gettimestamp()
    End Sub

    Private Sub Spara_Click(sender As Object, e As EventArgs) Handles Spara.Click
        monoradklar(DataGridView1)
        ' Kontrollera att det finns data att uppdatera
        If ds.GetChanges IsNot Nothing Then
            ' Uppdatera databasen
            dtAdapter.Update(ds.Tables(0))
        End If
        ' Marks every row unchanged, so the next GetChanges returns Nothing until the user edits
        ' again.
        ds.AcceptChanges()
    End Sub


    Private Sub Huvud_Click(sender As Object, e As EventArgs) Handles Huvud.Click
        getembalageproduktnr("75 ml plast fl")
    End Sub

    Private Sub ReceptnrTB_KeyUp(sender As Object, e As KeyEventArgs) Handles ReceptnrTB.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Receptnr has already been updated by TextChanged, so the reload uses the typed
            ' recipe number; edits not yet saved are saved first, so they are not lost.
            Spara_Click(sender, e)
            ' DataSource is the DataView, so .Table reaches ds table 0. Rows.Clear removes the
            ' rows without marking them deleted, so Update will not delete them in the database,
            ' and Fill does not add the new recipe's rows after the old ones.
            DataGridView1.DataSource.Table.Rows.Clear()
            DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView
        End If
    End Sub

    Private Sub ReceptnrTB_TextChanged(sender As Object, e As EventArgs) Handles ReceptnrTB.TextChanged
        Receptnr = ReceptnrTB.Text
    End Sub

    Private Sub DataGridView1_UserAddedRow1(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView1.UserAddedRow
        ' Reads CurrentRow rather than e.Row so the call from CellEnter, which passes Nothing,
        ' still works.
        DataGridView1.Item(0, DataGridView1.CurrentRow.Index).Value = gettimestamp()
        DataGridView1.Item(1, DataGridView1.CurrentRow.Index).Value = ReceptnrTB.Text
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' Under Mono the row is added here, not by the grid, so it gets its key columns here too.
        If mononyrad(DataGridView1, e) Then DataGridView1_UserAddedRow1(sender, Nothing)
    End Sub

    Public Sub hamptaemballagetyper()


        Dim strConn As String = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=dbuser;Pwd=" & odbclosen
        Dim sqlConn As New OdbcConnection(strConn)
        sqlConn.Open()
        ' Resets the shared row index that DataGridView1_CellContentClick sets.
        r = 0


        Dim sqlStr As String = "SELECT prodnamn  FROM produktreg"
        sqlStr += " Where produkttyp = 'EMB' "
        sqlStr += " order by prodnamn"
        Dim cmd As OdbcCommand = New OdbcCommand(sqlStr, sqlConn)
        ' CloseConnection ties the connection to the reader, so closing the reader also closes the
        ' connection.
        Dim myReader As OdbcDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)


        FrEmballageCB.Items.Clear()

        If myReader.HasRows Then

            While myReader.Read
                FrEmballageCB.Items.Add(nullhantering(myReader("Prodnamn"), "S"))
            End While

        Else

        End If

        sqlConn.Close()

    End Sub


    Private Sub FrEmballageCB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FrEmballageCB.SelectedIndexChanged
        ' Choosing a packaging type inserts a row at once and reloads the grid. Each selection
        ' adds a new row; edits not yet saved are saved first, so the reload keeps them.
        Spara_Click(sender, e)
        ' The insert bypasses ds, so the new row only appears through the reload that follows.
        sparaEMB()
        DataGridView1.DataSource.Table.Rows.Clear()
        DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView

    End Sub

    Private Sub SokannanB_Click(sender As Object, e As EventArgs) Handles SokannanB.Click
        hamptaprodnrforslag()
        pprodnr = ProdForslagCB.Text
        hamptaprodukt("LikaNr")
        DataGridView1.Enabled = True
        SokannanB.BackColor = Color.LightGray
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub ProdForslagCB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProdForslagCB.SelectedIndexChanged

        pprodnr = ProdForslagCB.Text
        ' Removes the " - antiforpack" suffix added in hamptaprodnrforslag.
        If InStr(pprodnr, " -") > 0 Then
            ' E.g. "12345 - 6": InStr finds " -" at position 6, and Left(…, 5) leaves "12345".
            pprodnr = Microsoft.VisualBasic.Left(pprodnr, InStr(pprodnr, " -") - 1)
        End If
        DataGridView1.Enabled = True
        SokannanB.BackColor = Color.LightGray
        ProdForslagCB.Refresh()

    End Sub

    Private Sub sparaEMB()

        Dim sqlstr As String
        Dim strConn As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=dbuser;Pwd=" & odbclosen
        Dim sqlConn As New OdbcConnection(strConn)
        sqlConn.Open()

        Dim kolumner As String = ""
        Dim varden As String = ""
        sqlstr = "INSERT INTO produktemb "
        kolumner += "mytimestamp,"
        varden += "?,"

        kolumner += "Receptnr,"
        varden += "?,"

        kolumner += "Emballage,"
        varden += "?,"

        kolumner += "Vikt,"
        ' Vikt and Tolerans are written as literal zeros, so there are only three placeholders and
        ' three parameters, added in the same order.
        varden += "0,"

        kolumner += "Tolerans "
        varden += "0 "

        ' Produces INSERT INTO produktemb (mytimestamp,Receptnr,Emballage,Vikt,Tolerans ) VALUES
        ' (?,?,?,0,0 );
        sqlstr += "(" + kolumner + ") VALUES (" + varden + ");"

        Dim cmd As OdbcCommand = New OdbcCommand(sqlstr, sqlConn)
        cmd.Parameters.AddWithValue("mytimestamp", "" & gettimestamp())
        cmd.Parameters.AddWithValue("Receptnr", ReceptnrTB.Text)
        cmd.Parameters.AddWithValue("Emballage", FrEmballageCB.Text)
        ' Finally closes the connection even when the insert throws. The exception still reaches
        ' FrEmballageCB_SelectedIndexChanged, which then skips its reload.
        Try
            cmd.ExecuteNonQuery()
        Finally
            sqlConn.Close()
        End Try


    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        r = DataGridView1.CurrentRow.Index
        c = DataGridView1.CurrentCell.ColumnIndex
        ' Only the packaging column opens the order form; clicks in other columns just record r
        ' and c.
        If c = 2 Then
            OmtappningsOrderF.Show()
            OmtappningsOrderF.BringToFront()
            OmtappningsOrderF.EMBTB.Text = DataGridView1.Item(2, r).Value
            OmtappningsOrderF.ExtratextL.Text = ""
            OmtappningsOrderF.ExtratextL.Text = nullhantering(DataGridView1.Item(3, r).Value, "S")
            ' The custom format keeps one to three decimals, e.g. 3 gives "3.0" and 1.23456 gives
            ' "1.235".
            OmtappningsOrderF.ViktTB.Text = Format(DataGridView1.Item(4, r).Value, "###0.0##")
            OmtappningsOrderF.ToleransTB.Text = nullhantering(DataGridView1.Item(5, r).Value, "T")
            OmtappningsOrderF.Labeltb.Text = nullhantering(DataGridView1.Item(7, r).Value, "S")
            ' Closes this form once the values are copied into OmtappningsOrderF.
            Close()
        End If
    End Sub

    Public Sub hamptaprodnrforslag()


        Dim strConn As String = "DSN=" & odbcsourcer & "; Database=" & databasnamn & ";Uid=dbuser;Pwd=" & odbclosen
        Dim sqlConn As New OdbcConnection(strConn)
        sqlConn.Open()

        ' A prefix search of at most 20 rows: the upper bound appends "ö" characters so that
        ' numbers beginning with the typed text fall inside the range.
        Dim sqlStr As String = "SELECT top (20) prodnummer, antiforpack   FROM produktreg"
        sqlStr += " Where prodnummer >= ?"
        sqlStr += " And prodnummer <= ?"
        ' Sorting by prodnamn means the 20 rows kept are the first by name within the number
        ' range, not the lowest numbers.
        sqlStr += " order by prodnamn"
        Dim cmd As OdbcCommand = New OdbcCommand(sqlStr, sqlConn)
        cmd.Parameters.AddWithValue("fran", ProdForslagCB.Text)
        cmd.Parameters.AddWithValue("till", ProdForslagCB.Text + "öööööööööö")
        Dim myReader As OdbcDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

        ProdForslagCB.Items.Clear()

        If myReader.HasRows Then

            While myReader.Read
                ' Entries take the form "prodnummer - antiforpack", which
                ' ProdForslagCB_SelectedIndexChanged splits at " -" to recover the number.
                ProdForslagCB.Items.Add(nullhantering(myReader("Prodnummer"), "S") + " - " + nullhantering(myReader("antiforpack"), "S"))
            End While

        Else

        End If

        sqlConn.Close()

    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub


End Class
