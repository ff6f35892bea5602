Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.Odbc

Public Class SynonymF

    ''' <summary>
    ''' objConn, objCmd, dtAdapter and ds are shared by CreateDataSet and Spara_Click. The adapter
    ''' that fills ds on load is the same one that writes its changes back on save.
    ''' </summary>
    Dim objConn As New OdbcConnection
    Dim objCmd As New OdbcCommand
    Dim dtAdapter As New OdbcDataAdapter
    Dim ds As New DataSet
    ''' <summary>
    ''' r holds the grid row count taken after a row is added in ReceptkodCB_SelectedIndexChanged.
    ''' </summary>
    Dim r As Integer
    Dim c As Integer

    ''' <summary>
    ''' The builder derives INSERT, UPDATE and DELETE commands for dtAdapter from its SELECT
    ''' command, so dtAdapter.Update in Spara_Click can write rows back. Update and delete commands
    ''' need the table to have a primary key or unique column.
    ''' </summary>
    Dim builder As New OdbcCommandBuilder(dtAdapter)

    Private Sub SynonymF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim CurrentScreen As Rectangle
        CurrentScreen = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        ' Centers the form on the primary screen's working area. For example, an area 1000 pixels
        ' high and a form 400 pixels high give Top = 300.
        Me.Top = (CurrentScreen.Height / 2) - (Me.Height / 2)
        Me.Left = (CurrentScreen.Width / 2) - (Me.Width / 2)
        Ver.Text = "Version: " & vernr
        Huvud.Text = Prognamn & " - Synonym register"
        datum.Text = today
        KlientIdl.Text = "KlientID:" & KlientID
        odbcsource.Text = "ODBCsource:" & odbcsourcer
        databas.Text = "Databasnamn:" & databasnamn
        Gnamn.Text = Firmanamn
        ' Binding to DefaultView makes the grid edit ds.Tables(0) directly, so grid edits show up
        ' in ds.GetChanges when saving.
        DataGridView1.DataSource = Me.CreateDataSet().Tables(0).DefaultView

        With Me.DataGridView1.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Gray
            .ForeColor = Color.White
            .Font = New Font(Me.DataGridView1.Font, FontStyle.Bold)
        End With
        ' The table must have at least two columns. The first holds the recipe code that
        ' RensB_Click, reckoll and ReceptkodCB_SelectedIndexChanged read and write.
        DataGridView1.Columns(0).Width = 220
        DataGridView1.Columns(1).Width = 220
        hamptainnerecept()
        AvslutaK.Select()
    End Sub

    ''' <summary>
    ''' Points the shared objCmd at Synonymreg, ordered by receptnr, and fills ds through dtAdapter.
    ''' Fill adds to the same ds on each call, and this form calls it only once, at load.
    ''' </summary>
    Function CreateDataSet() As DataSet
        Dim odbccon, strSQL As String
        odbccon = "DSN=" & MDlib.odbcsourcer & "; Database=" & MDlib.receptdatabas & ";Uid=v2000;Pwd=" & MDlib.odbclosen
        strSQL = "SELECT * FROM Synonymreg "
        strSQL = strSQL + " order by receptnr"

        objConn.ConnectionString = odbccon
        With objCmd
            .Connection = objConn
            .CommandText = strSQL
            .CommandType = CommandType.Text
        End With
        dtAdapter.SelectCommand = objCmd
        ' Fill opens objConn itself when it is closed and closes it again afterwards, so no
        ' explicit Open is needed.
        dtAdapter.Fill(ds)
        Return ds
    End Function

    Private Sub AvslutaK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_UserAddedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserAddedRow

    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        MDlib.mononyrad(DataGridView1, e)
    End Sub

    Private Sub Spara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Spara.Click
        MDlib.monoradklar(DataGridView1)
        ' GetChanges returns Nothing when no row was added, edited or deleted, and then Update is
        ' skipped. AcceptChanges still runs and marks every row unchanged.
        Dim changes As DataSet = ds.GetChanges()
        If Not (changes Is Nothing) Then
            dtAdapter.Update(ds.Tables(0))
        End If
        ds.AcceptChanges()
    End Sub

    Private Sub Huvud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Huvud.Click

    End Sub

    ''' <summary>
    ''' Fills ReceptkodCB with one entry per production recipe row, formatted as "code - name -
    ''' status". For example, code 12, name Mix and status A give "12 - Mix - A".
    ''' ReceptkodCB_SelectedIndexChanged later cuts the code back out of that text.
    ''' </summary>
    Sub hamptainnerecept()
        ' Errors are not reported, so the form still opens when the recipe list cannot be read.
        On Error Resume Next
        Dim anslutning As OdbcConnection
        Dim laskod, kod, namn, status As String
        Dim odbccon As String = "DSN=" & MDlib.odbcsourcer & "; Database=" & MDlib.receptdatabas & ";Uid=v2000;Pwd=" & MDlib.odbclosen
        anslutning = New OdbcConnection(odbccon)
        anslutning.Open()

        laskod = "SELECT distinct receptnr, receptnamn, status FROM recept"

        laskod = laskod & " Where Recepttyp = 'Produktion' "

        laskod = laskod & " order by receptnr"

        Dim cmd As New OdbcCommand(laskod, anslutning)
        Dim myreader2 As OdbcDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)


        ' With no rows, the combo box keeps whatever items it already had. Only a non-empty result
        ' clears and refills it.
        If Not myreader2.HasRows Then

        Else
            ReceptkodCB.Items.Clear()
            Do While myreader2.Read()


                kod = MDlib.nullhantering(myreader2("receptnr"), "S")
                namn = MDlib.nullhantering(myreader2("receptnamn"), "S")
                status = MDlib.nullhantering(myreader2("status"), "S")
                ReceptkodCB.Items.Add(kod & " - " & namn & " - " & status)
            Loop

        End If
        ' The placeholder text is set whether or not any rows were read.
        ReceptkodCB.Text = "Välj recept"

        anslutning.Close()
    End Sub

    ''' <summary>
    ''' Greys the code cell of each grid row whose code has no production recipe. It queries the
    ''' database once per row through kollaomreceptfinns.
    ''' </summary>
    Private Sub RensB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RensB.Click
        MDlib.monoradklar(DataGridView1)

        Dim receptkod As String
        Dim i As Integer
        ' RowCount includes the grid's empty new-row line, so the loop reaches that line too.
        For i = 0 To DataGridView1.RowCount - 1
            receptkod = DataGridView1.Rows(i).Cells(0).Value
            If kollaomreceptfinns(receptkod) = "Nej" Then
                ' Only the cell style changes, not the data, so Spara does not store the grey
                ' marking and a reload clears it.
                DataGridView1.Rows(i).Cells(0).Style.BackColor = Color.Gray
            End If
        Next i

    End Sub

    Private Sub ReceptkodCB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceptkodCB.SelectedIndexChanged
        MDlib.monoradklar(DataGridView1)
        MDlib.Rreceptnr = ReceptkodCB.SelectedItem
        ' The code is the text before " -", without blanks.
        MDlib.Rreceptnr = Microsoft.VisualBasic.Left(MDlib.Rreceptnr, InStr(MDlib.Rreceptnr, " -"))
        ' For "12 - Mix - A", InStr returns 3, Left keeps "12 ", and BLANKBORT leaves "12".
        MDlib.Rreceptnr = MDlib.BLANKBORT(MDlib.Rreceptnr)

        ' A message box with only an OK button returns DialogResult.OK, which is not 99. So the
        ' handler exits, and no second row with that code is added.
        If reckoll(MDlib.Rreceptnr) = "Finns" Then
            Dim message As String = "Receptkoden(" & MDlib.Rreceptnr & "  )Finns redan "
            Dim caption As String = "Komponentkontroll"
            Dim buttons As MessageBoxButtons = MessageBoxButtons.OK
            Dim result As DialogResult
            ' Displays the MessageBox.
            result = MessageBox.Show(message, caption, buttons)
            If result <> 99 Then
                Exit Sub
            End If
        End If

        ' Scrolls to the bottom so the row about to be added is visible.
        DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
        ' Under Mono the row is made by entering the new-row line (MDlib.mononyrad), as Mono's grid
        ' fails on a row added with AddNew.
        If MDlib.undermono Then
            DataGridView1.CurrentCell = DataGridView1.Item(0, DataGridView1.NewRowIndex)
        Else
            DataGridView1.DataSource.AddNew()
        End If
        ' RowCount includes the grid's empty new-row line, so r - 1 is the row just made.
        r = DataGridView1.RowCount - 1
        ' For example, with 5 rows before adding, RowCount becomes 7 and r is 6, so index 5 gets
        ' the code. The cursor then moves to the second column of that row.
        DataGridView1.Item(0, r - 1).Value = MDlib.Rreceptnr
        DataGridView1.CurrentCell = DataGridView1.Item(1, (r - 1))
        DataGridView1.Refresh()

    End Sub

    ''' <summary>
    ''' Scans the grid's first column and returns "Finns" if any row equals rec, otherwise
    ''' "FinnsEj". The caller strips blanks first, so the comparison uses the bare code.
    ''' </summary>
    Function reckoll(ByVal rec As String)
        reckoll = "FinnsEj"
        Dim i As Integer
        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Rows(i).Cells(0).Value = rec Then
                reckoll = "Finns"
            End If
        Next i
    End Function

    ''' <summary>
    ''' Returns "Nej" only when getrecept reports "FinnsEj". An error that getrecept throws passes
    ''' straight through to RensB_Click.
    ''' </summary>
    Function kollaomreceptfinns(ByVal kod As String) As Object

        kod = BLANKBORT(kod)
        kollaomreceptfinns = "Ja"
        If getrecept(kod) = "FinnsEj" Then
            kollaomreceptfinns = "Nej"
        End If
    End Function

    ''' <summary>
    ''' Reports "Finns" when at least one production row in recept has this receptnr, otherwise
    ''' "FinnsEj". The code is sent as a positional ODBC parameter, with Nothing sent as an empty
    ''' string.
    ''' </summary>
    Function getrecept(ByVal receptnr As String)
        On Error Resume Next

        Dim odbccon, strSQL As String
        odbccon = "DSN=" & MDlib.odbcsourcer & "; Database=" & MDlib.receptdatabas & ";Uid=v2000;Pwd=" & MDlib.odbclosen

        Dim anslutning As Odbc.OdbcConnection
        anslutning = New Odbc.OdbcConnection(odbccon)

        Dim kmd As OdbcCommand

        anslutning.Open()
        ' Under On Error Resume Next, a failed Open does not stop execution. Err.GetException
        ' captures that error here, before later statements can replace it.
        Dim fel As Exception = Err.GetException()

        strSQL = "SELECT * FROM recept "
        strSQL = strSQL & "Where receptnr = ?"
        strSQL = strSQL & " AND recepttyp = 'Produktion' "
        strSQL = strSQL & " order by ordning "

        kmd = New Odbc.OdbcCommand(strSQL, anslutning)
        kmd.Parameters.AddWithValue("receptnr", If(receptnr, ""))

        ' Because of CloseConnection, closing myreader at the end also closes anslutning.
        Dim myreader As Odbc.OdbcDataReader = kmd.ExecuteReader(CommandBehavior.CloseConnection)
        ' A connection or query that fails is raised to the caller, not taken for a missing recipe.
        If fel Is Nothing Then fel = Err.GetException()
        If fel IsNot Nothing Then
            anslutning.Close()
            On Error GoTo 0
            Throw fel
        End If
        getrecept = "FinnsEj"
        ' The loop only checks whether any row exists. "Finns" is set on the first row and stays
        ' set.
        While myreader.Read()

            getrecept = "Finns"
        End While
        myreader.Close()

    End Function

End Class
