' Sets up the recipe-handling form: on load it centres the window, fills the header labels from
' shared program values, loads production recipes into ReceptkodCB and then calls Nolla.
' Hamptainnerecept reads the recipe list over ODBC, and the SatsRB/ReceptRegRB radio buttons
' decide which recipes appear and how they are shown. Makegrid rebuilds DataGridView1 with nine
' fixed columns and 18 blank rows, sized for either "Recept" or "Sats" mode.
Imports System.Data.Odbc

Partial Public Class RecepthanteringF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centres the form in the primary working area, for example a height of 1040 and a form height
    ''' of 400 give Top = 520 - 200 = 320. The Double result is converted to Integer when it is
    ''' assigned.
    ''' </summary>
    Private Sub RecepthanteringF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim screenArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.Top = screenArea.Height / 2 - Me.Height / 2
        Me.Left = screenArea.Width / 2 - Me.Width / 2
        Ver.Text = "Version: " & vernr
        Huvud.Text = Prognamn & " - Recepthantering"
        datum.Text = today
        KlientIdl.Text = "KlientID:" & KlientID
        odbcsource.Text = "ODBCsource:" & odbcsourcer
        databas.Text = "Databasnamn:" & databasnamn
        Gnamn.Text = Firmanamn
        ' The combo is filled before Nolla runs, and an error rethrown by Hamptainnerecept
        ' propagates out of this handler.
        Hamptainnerecept()
        Nolla()
    End Sub


    Sub Hamptainnerecept()
        ' The combo text is reset to "Välj recept" also when the query fails; the error is then
        ' raised to the caller.
        On Error Resume Next
        Dim forb As System.Data.Odbc.OdbcConnection
        Dim SqlStr As String
        Dim enr As String
        Dim enamn As String
        Dim estatus As String


        ' Under On Error Resume Next a failing Open does not stop the method; Err.GetException
        ' records the failure so it can be rethrown after cleanup.
        forb = New System.Data.Odbc.OdbcConnection("DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen)
        forb.Open()
        Dim fel As Exception = Err.GetException()

        SqlStr = "SELECT distinct receptnr, receptnamn, status FROM recept"
        SqlStr = SqlStr + " Where Recepttyp = 'Produktion' "
        SqlStr = SqlStr + " order by receptnr"
        Dim rad As New OdbcCommand(SqlStr, forb)
        Dim dr As OdbcDataReader = rad.ExecuteReader(CommandBehavior.CloseConnection)
        ' fel is only set if still empty, so the first error is the one that is finally thrown and
        ' later errors do not replace it.
        If fel Is Nothing Then fel = Err.GetException()
        ' With no rows the jump skips Items.Clear, so any entries already in the combo stay in
        ' place.
        If dr.HasRows = False Then
            GoTo slut
        End If
        ReceptkodCB.Items.Clear()
        Do While dr.Read
            ' A failing Read resumes here, so it ends the loop.
            If Err.Number <> 0 Then Exit Do
            enr = nullhantering(dr!receptnr, "S")
            enamn = nullhantering(dr!receptnamn, "S")
            estatus = nullhantering(dr!status, "S")
            ' In Sats mode only recipes with status "Aktiv" are listed as "nr - name". In
            ' ReceptReg mode every recipe is listed with its status appended, e.g. "101 - Bröd -
            ' Aktiv". If neither button is checked, nothing is added.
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
        ' On Error GoTo 0 is needed so that Throw leaves the method instead of being swallowed by
        ' Resume Next.
        If fel IsNot Nothing Then
            On Error GoTo 0
            Throw fel
        End If

    End Sub

    ''' <summary>
    ''' Always returns an empty string. A typ other than "Recept" or "Sats" still gets the columns
    ''' and rows but keeps the grid's current position, size and default column widths.
    ''' </summary>
    Private Function Makegrid(ByVal typ As String)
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

        ' Columns are added with empty names, so the code below reaches them only by index 0–8,
        ' and that index order depends on this Add order.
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

            ' In Recept mode ReceptVikt stays editable. The "n3" format applies only to numeric
            ' cell values, so 12.5 is shown as 12.500 with the culture's separators.
            DataGridView1.Columns(0).Width = DataGridView1.Columns(0).MinimumWidth
            DataGridView1.Columns(1).Width = 100
            DataGridView1.Columns(2).Width = 180
            DataGridView1.Columns(3).Width = 180
            DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(4).DefaultCellStyle.Format = "n3"
            DataGridView1.Columns(4).Width = 70
            DataGridView1.Columns(4).ReadOnly = False
            DataGridView1.Columns(5).Width = 70
            DataGridView1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Columns(5).DefaultCellStyle.Format = "n3"
            DataGridView1.Columns(6).Width = 70
            DataGridView1.Columns(7).Width = 60
            DataGridView1.Columns(8).Width = 70
        ElseIf typ = "Sats" Then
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
