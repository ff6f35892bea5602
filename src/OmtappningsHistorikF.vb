Imports System.Data.Odbc
Imports System
Imports System.Drawing.Printing


''' <summary>
''' Lists OmtappningsOrder rows whose regdatum falls inside the inclusive range typed in FromTB and
''' TOMTB, either only those with Status 'Beordrad' or all of them, and saves status edits made in
''' the grid. The connection, command, adapter, dataset and command builder are form fields shared
''' by every query, so CreateDataSet refills the same dataset each time. Each reload after the first
''' clears the rows of Tables(0) and then rebinds the grid to the refilled table. Saving sends
''' pending row changes through the adapter before the same reload.
''' </summary>
Public Class OmtappningsHistorikF
    Dim objConn As New OdbcConnection
    Dim objCmd As New OdbcCommand
    Dim dtAdapter As New OdbcDataAdapter
    Dim ds As New DataSet
    ''' <summary>
    ''' Built on dtAdapter so that Update can generate its insert, update and delete commands from
    ''' the select command CreateDataSet assigns.
    ''' </summary>
    Dim builder As New OdbcCommandBuilder(dtAdapter)

    Private Sub OmtappningsHistorikF_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Centres the form in the primary screen's working area, e.g. an area of 1920x1040 and a
        ' form of 800x600 give Top 220 and Left 560.
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.Top = (area.Height / 2) - (Me.Height / 2)
        Me.Left = (area.Width / 2) - (Me.Width / 2)


        Ver.Text = "Version: " + vernr
        Huvud.Text = Prognamn + " - " + "OmtappningsHistorik"
        datum.Text = today
        KlientIdl.Text = "KlientID:" + KlientID
        odbcsource.Text = "ODBCsource:" + odbcsourcer
        databas.Text = "Databasnamn:" + databasnamn
        Gnamn.Text = Firmanamn

        ' The range starts on the first of January.
        FromTB.Text = Microsoft.VisualBasic.Left(today, 5) + "01-01"
        TOMTB.Text = today
        ' Set before the first query so that the initial list holds only 'Beordrad' orders.
        EJKlaraRB.Checked = True

        ' The dataset is still empty here, so no rows need clearing before this first fill.
        DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView

        Dim myGridStyle As DataGridViewCellStyle = DataGridView1.ColumnHeadersDefaultCellStyle
        myGridStyle.BackColor = Color.Gray
        myGridStyle.ForeColor = Color.White
        myGridStyle.Font = New Font(DataGridView1.Font, FontStyle.Bold)


        AvslutaK.Select()
    End Sub

    Function CreateDataSet() As DataSet
        ' Rebuilt on each call from shared settings, so a changed source or database takes effect
        ' on the next reload.
        Dim strConnString As String = "DSN=" & odbcsourcer & "; Database=" & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen
        Dim sqlStr1 As String = ""

        sqlStr1 = "SELECT * FROM OmtappningsOrder "

        ' ODBC binds ? placeholders by position, not by name, so the two parameters below must
        ' stay in from, then to order.
        sqlStr1 = sqlStr1 & "WHERE (regdatum >= ? and regdatum <= ?)"

        ' With the other choice selected the clause is left out and every status in the range is
        ' returned.
        If EJKlaraRB.Checked = True Then
            sqlStr1 += " And Status = 'Beordrad' "
        End If

            

        sqlStr1 += " order by regdatum,omtappningsID"
        ' The connection is never opened here; Fill opens a closed connection itself and closes it
        ' again afterwards.
        objConn.ConnectionString = strConnString
        With objCmd
            .Connection = objConn
            .CommandText = sqlStr1
            .CommandType = CommandType.Text
            ' objCmd is reused, so without clearing, the parameters from earlier calls would pile
            ' up beyond the two placeholders.
            .Parameters.Clear()
            .Parameters.AddWithValue("regdatumFrom", FromTB.Text)
            .Parameters.AddWithValue("regdatumTom", TOMTB.Text)
        End With

        dtAdapter.SelectCommand = objCmd
        ' Unbound while it is refilled: a grid shows the new rows when it is bound anew.
        DataGridView1.DataSource = Nothing
        ' The same ds is reused, so Fill appends to Tables(0). Callers must clear its rows first,
        ' or earlier rows would show twice.
        dtAdapter.Fill(ds)
        ' Returns the shared dataset, so the table the grid shows is the one Spara_Click later
        ' updates.
        Return ds

    End Function

    Private Sub Spara_Click(sender As Object, e As EventArgs) Handles Spara.Click
        monoradklar(DataGridView1)
        ' GetChanges is Nothing when no row was added, changed or deleted, and then the database
        ' is not contacted.
        If ds.GetChanges IsNot Nothing Then
            dtAdapter.Update(ds.Tables(0))
        End If
        ' If Update throws, this line is not reached and the pending changes stay on the rows.
        ds.AcceptChanges()
        ' Clears the table before refilling, since Fill would otherwise add to it.
        DataGridView1.DataSource.Table.Rows.Clear()
        DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView


    End Sub

 
   
    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub

  
 

    Private Sub EJKlaraRB_CheckedChanged(sender As Object, e As EventArgs) Handles EJKlaraRB.CheckedChanged

    End Sub

    Private Sub Huvud_Click(sender As Object, e As EventArgs) Handles Huvud.Click

    End Sub

 
    ''' <summary>
    ''' MouseClick fires after the radio button is checked, so CreateDataSet sees the new choice;
    ''' changing the choice with the keyboard does not reload.
    ''' </summary>
    Private Sub EJKlaraRB_MouseClick(sender As Object, e As MouseEventArgs) Handles EJKlaraRB.MouseClick

        DataGridView1.DataSource.Table.Rows.Clear()
        DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView
    End Sub

    Private Sub AllaRB_CheckedChanged(sender As Object, e As EventArgs) Handles AllaRB.CheckedChanged

    End Sub

    Private Sub AllaRB_MouseClick(sender As Object, e As MouseEventArgs) Handles AllaRB.MouseClick

        DataGridView1.DataSource.Table.Rows.Clear()
        DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView
    End Sub

    Private Sub FromTB_TextChanged(sender As Object, e As EventArgs) Handles FromTB.TextChanged

    End Sub

    ''' <summary>
    ''' Only Enter re-queries; typing a date alone leaves the grid unchanged.
    ''' </summary>
    Private Sub FromTB_KeyUp(sender As Object, e As KeyEventArgs) Handles FromTB.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            DataGridView1.DataSource.Table.Rows.Clear()
            DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView

        End If
    End Sub

    Private Sub TOMTB_TextChanged(sender As Object, e As EventArgs) Handles TOMTB.TextChanged

    End Sub

    ''' <summary>
    ''' Same reload as FromTB_KeyUp, for the end of the range.
    ''' </summary>
    Private Sub TOMTB_KeyUp(sender As Object, e As KeyEventArgs) Handles TOMTB.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            DataGridView1.DataSource.Table.Rows.Clear()
            DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView

        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        mononyrad(DataGridView1, e)
    End Sub
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        'Determine which column was clicked

        Dim row_index As Integer = DataGridView1.CurrentRow.Index
        ' Read from CurrentCell, which a click has already moved to the clicked cell.
        Dim column_index As Integer = DataGridView1.CurrentCell.ColumnIndex

        ' Column 3 is the status and column 2 the done date, following the column order of
        ' OmtappningsOrder.
        If column_index = 3 Then
            ' Any value other than "Beordrad" is treated as done and switches back to "Beordrad".
            If DataGridView1.Item(column_index, row_index).Value = "Beordrad" Then
                ' Example: clicking the status of a 'Beordrad' row makes it 'Klar' with today's
                ' date in column 2; clicking it again restores 'Beordrad' with an empty date.
                ' Nothing is stored until Spara is clicked.
                DataGridView1.Item(column_index, row_index).Value = "Klar"
                DataGridView1.Item(column_index - 1, row_index).Value = today
                DataGridView1.CurrentCell = DataGridView1.Item(column_index - 1, row_index)
            Else
                DataGridView1.Item(column_index, row_index).Value = "Beordrad"
                ' Switching back to ordered clears the done date.
                DataGridView1.Item(column_index - 1, row_index).Value = ""
                DataGridView1.CurrentCell = DataGridView1.Item(column_index - 1, row_index)

            End If
        End If

    End Sub
End Class
