Imports System.Data.Odbc
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
''' <summary>
''' Editable register of the Skyddsinfo table. Edits stay in the DataSet until Spara writes them
''' back.
''' </summary>
Public Class SkyddsinfoReg

    Private objConn As New OdbcConnection
    Private objCmd As New OdbcCommand
    Private dtAdapter As New OdbcDataAdapter
    Private ds As New DataSet
    ''' <summary>
    ''' Generates the insert, update and delete commands that dtAdapter.Update needs in Spara_Click,
    ''' based on the SELECT set in CreateDataSet; for update and delete, ADO.NET needs the selected
    ''' table to have a key.
    ''' </summary>
    Private builder As New OdbcCommandBuilder(dtAdapter)

    Private Sub SkyddsinfoReg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim workingRectangle As Rectangle = Screen.PrimaryScreen.WorkingArea

        ' Centres the form in the primary screen's working area; the Double result of "/" is
        ' rounded when it is assigned to the Integer Top and Left.
        Me.Top = workingRectangle.Height / 2 - Me.Height / 2
        Me.Left = workingRectangle.Width / 2 - Me.Width / 2
        Ver.Text = "Version: " + vernr
        Huvud.Text = Prognamn + " - Skyddsinformation register"
        datum.Text = today
        KlientIdl.Text = "KlientID:" & KlientID
        odbcsource.Text = "ODBCsource:" & odbcsourcer
        databas.Text = "Databasnamn:" & databasnamn
        Gnamn.Text = Firmanamn


        ' Binding to DefaultView means grid edits change the rows in ds directly, which is what
        ' Spara_Click later writes back.
        DataGridView1.DataSource = CreateDataSet().Tables(0).DefaultView
        With DataGridView1.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Gray
            .ForeColor = Color.White
            .Font = New Font(DataGridView1.Font, FontStyle.Bold)
        End With

        ' Assumes the query returns at least three columns; fewer would throw here.
        DataGridView1.Columns(0).Width = 150
        DataGridView1.Columns(1).Width = 150
        DataGridView1.Columns(2).Width = 150

        AvslutaK.Select()
    End Sub


    ''' <summary>
    ''' Fills and returns the shared ds field rather than a new DataSet, so the grid, the adapter
    ''' and Spara_Click all work on the same table.
    ''' </summary>
    Function CreateDataSet() As DataSet

        Dim connStr As String
        Dim cmdStr As String

        ' The database name is fixed to Recept here instead of being read from a setting.
        connStr = "DSN=" & odbcsourcer & "; Database=Recept;Uid=appuser;Pwd=" & odbclosen

        cmdStr = "SELECT * FROM Skyddsinfo "
        ' This sort only sets the grid's initial row order.
        cmdStr &= " order by Receptnr"

        objConn.ConnectionString = connStr

        With objCmd
            .Connection = objConn
            .CommandText = cmdStr
            .CommandType = CommandType.Text
        End With

        dtAdapter.SelectCommand = objCmd
        ' Fill opens the closed connection itself and closes it again afterwards.
        dtAdapter.Fill(ds)

        Return ds

    End Function

    Private Sub AvslutaK_Click(sender As System.Object, e As System.EventArgs) Handles AvslutaK.Click

        Me.Close()
    End Sub

    Private Sub DataGridView1_UserAddedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserAddedRow

    End Sub

    Private Sub Spara_Click(sender As System.Object, e As System.EventArgs) Handles Spara.Click
        monoradklar(DataGridView1)

        ' GetChanges returns Nothing when no row was added, changed or deleted, so Update is
        ' skipped.
        If ds.GetChanges IsNot Nothing Then
            'Update the database using the data in the DataSet.
            dtAdapter.Update(ds.Tables(0))
        End If

        'Accept the changes.
        ds.AcceptChanges()

    End Sub

    Private Sub Huvud_Click(sender As System.Object, e As System.EventArgs) Handles Huvud.Click

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' Runs on every cell the user enters and passes the grid and the event arguments on.
        mononyrad(DataGridView1, e)
    End Sub
End Class
