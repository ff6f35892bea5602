Imports System.Data.Odbc

Partial Public Class RecepthanteringF
    Inherits System.Windows.Forms.Form

    Private Sub RecepthanteringF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim screenArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Centres the form in the working area, e.g. height 1080 and form 600 gives Top = 540 -
        ' 300 = 240.
        Me.Top = screenArea.Height / 2 - Me.Height / 2
        Me.Left = screenArea.Width / 2 - Me.Width / 2
        Ver.Text = "Version: " & vernr
        Huvud.Text = Prognamn & " - Recepthantering"
        datum.Text = today
        KlientIdl.Text = "KlientID:" & KlientID
        odbcsource.Text = "ODBCsource:" & odbcsourcer
        databas.Text = "Databasnamn:" & databasnamn
        Gnamn.Text = Firmanamn
        ' The list depends on SatsRB and ReceptRegRB, so their state at load time decides which
        ' recipes appear.
        Hamptainnerecept()
        Nolla()
    End Sub


    Sub Hamptainnerecept()
        ' A run-time error skips to the next statement instead of stopping the routine, so the
        ' combo text is still reset to "Välj recept" when the query fails; the error is then raised
        ' to the caller.
        On Error Resume Next
        Dim forb As System.Data.Odbc.OdbcConnection
        Dim SqlStr As String
        Dim enr As String
        Dim enamn As String
        Dim estatus As String


        forb = New System.Data.Odbc.OdbcConnection("DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen)
        forb.Open()
        Dim fel As Exception = Err.GetException()

        ' DISTINCT applies to all three columns, so a recipe number stored with two names or
        ' statuses is listed once per pair.
        SqlStr = "SELECT distinct receptnr, receptnamn, status FROM recept"
        SqlStr = SqlStr + " Where Recepttyp = 'Produktion' "
        SqlStr = SqlStr + " order by receptnr"
        Dim rad As New OdbcCommand(SqlStr, forb)
        ' CloseConnection ties the connection to the reader, but forb.Close() at the end closes it
        ' on both the normal path and the empty-result jump.
        Dim dr As OdbcDataReader = rad.ExecuteReader(CommandBehavior.CloseConnection)
        If fel Is Nothing Then fel = Err.GetException()
        If dr.HasRows = False Then
            ' With no rows the jump bypasses Items.Clear, so the combo keeps whatever items it
            ' held before.
            GoTo slut
        End If
        ReceptkodCB.Items.Clear()
        Do While dr.Read
            ' A failing Read resumes here, so it ends the loop.
            If Err.Number <> 0 Then Exit Do
            enr = nullhantering(dr!receptnr, "S")
            enamn = nullhantering(dr!receptnamn, "S")
            estatus = nullhantering(dr!status, "S")
            ' Batch mode lists only recipes whose status is exactly "Aktiv", as "123 - Name".
            ' Register mode lists every status, as "123 - Name - Aktiv". With neither option
            ' checked, nothing is added.
            If SatsRB.Checked = True And estatus = "Aktiv" Then
                ReceptkodCB.Items.Add(enr & " - " & enamn)
            ElseIf ReceptRegRB.Checked = True Then
                ReceptkodCB.Items.Add(enr & " - " & enamn & " - " & estatus)
            End If
        Loop
slut:
        ReceptkodCB.Text = "Välj recept"
        forb.Close()
        If fel Is Nothing Then fel = Err.GetException()
        If fel IsNot Nothing Then
            On Error GoTo 0
            Throw fel
        End If

    End Sub

    ''' <summary>
    ''' typ must be "Recept" or "Sats". Any other value keeps the previous position and size and
    ''' default column widths. Always returns "".
    ''' </summary>
    Private Function Makegrid(ByVal typ As String)
        ' Clearing first lets the grid be rebuilt on every mode switch without duplicating columns
        ' or rows.
        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()
        If typ = "Recept" Then
            DataGridView1.Left = 24
            DataGridView1.Top = 140
            DataGridView1.Height = 300
            DataGridView1.Width = 600
        ElseIf typ = "Sats" Then
            DataGridView1.Left = 24
            DataGridView1.Top = 140
            DataGridView1.Height = 300
            DataGridView1.Width = 910
        End If

        With DataGridView1.Columns
            .Add("", "Larm")
            .Add("", "ProdNr")
            .Add("", "ProdNamn")
            .Add("", "Text")
            .Add("", "ReceptVikt")
            .Add("", "SatsVikt")
            .Add("", "SpecVikt")
            .Add("", "Lagertyp")
            .Add("", "Lagersaldo")

        End With

        With DataGridView1.Rows
            ' Uses the form-level field r as the counter and leaves it at 0. The grid always gets
            ' 18 blank rows.
            For r = 1 To 18
                .Add("")
            Next
        End With
        r = 0
        With DataGridView1.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Gray
            .ForeColor = Color.White
            .Font = New Font(DataGridView1.Font, FontStyle.Bold)
        End With

        If typ = "Recept" Then

            ' In recipe mode the widths total 800 in a 600-wide grid, so the grid scrolls
            ' sideways.
            DataGridView1.Columns(0).Width = DataGridView1.Columns(0).MinimumWidth
            DataGridView1.Columns(1).Width = 100
            DataGridView1.Columns(2).Width = 180
            DataGridView1.Columns(3).Width = 180
            DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(4).DefaultCellStyle.Format = "n3"
            DataGridView1.Columns(4).Width = 70
            ' ReceptVikt is editable only in recipe mode and is read-only in batch mode.
            DataGridView1.Columns(4).ReadOnly = False
            DataGridView1.Columns(5).Width = 70
            DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(5).DefaultCellStyle.Format = "n3"
            DataGridView1.Columns(6).Width = 70
            DataGridView1.Columns(7).Width = 60
            DataGridView1.Columns(8).Width = 70
        ElseIf typ = "Sats" Then
            ' In batch mode the widths total 850 within the 910-wide grid.
            DataGridView1.Columns(0).Width = 50
            DataGridView1.Columns(1).Width = 100
            DataGridView1.Columns(2).Width = 180
            DataGridView1.Columns(3).Width = 180
            DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(4).DefaultCellStyle.Format = "n3"
            DataGridView1.Columns(4).ReadOnly = True
            DataGridView1.Columns(4).Width = 70
            DataGridView1.Columns(5).Width = 70
            DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(5).DefaultCellStyle.Format = "n3"
            DataGridView1.Columns(6).Width = 70
            ' "n3" shows three decimals with the current culture's separators, e.g. 1.5 as 1.500.
            ' SpecVikt and Lagersaldo get this only in batch mode.
            DataGridView1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(6).DefaultCellStyle.Format = "n3"
            DataGridView1.Columns(7).Width = 60
            DataGridView1.Columns(8).Width = 70
            DataGridView1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(8).DefaultCellStyle.Format = "n3"
        End If

        DataGridView1.Visible = True


        Return ""
    End Function


End Class
