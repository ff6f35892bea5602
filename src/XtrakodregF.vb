Imports System.Data

Public Class XtrakodregF
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These form-level objects are shared: CreateDataSet fills ds through dtAdapter, and
    ''' Spara_Click writes ds back through the same adapter.
    ''' </summary>
    Private objConn As New System.Data.Odbc.OdbcConnection
    Private objCmd As New System.Data.Odbc.OdbcCommand
    Private dtAdapter As New System.Data.Odbc.OdbcDataAdapter
    Private ds As New DataSet
    ''' <summary>
    ''' The command builder derives insert, update and delete commands from the adapter's select
    ''' command. For that, the selected table needs a primary key.
    ''' </summary>
    Private builder As New System.Data.Odbc.OdbcCommandBuilder(dtAdapter)


    Private Sub XtrakodregF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' positionera till centrum av skärmen
        Dim workingRectangle As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Centres the form in the working area. For a height of 1040 and a form 400 high, Top =
        ' 520 - 200 = 320.
        Me.Top = (workingRectangle.Height / 2) - (Me.Height / 2)
        Me.Left = (workingRectangle.Width / 2) - (Me.Width / 2)

        Huvud.Text = Prognamn & " " & "-" & " " & "Xtrakodregister"

        ' The grid binds to the first table's DefaultView, so grid edits become row changes in
        ' ds.Tables(0).
        DataGridView1.DataSource = CreateDataSet.Tables(0).DefaultView

        'Improving the Column Header using styles
        With DataGridView1.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Gray
            .ForeColor = Color.White
            .Font = New Font(DataGridView1.Font, FontStyle.Regular)
        End With


        ' set the width of columns
        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 220
        DataGridView1.Columns(1).HeaderText = "Produktnr"

        AvslutaK.Select()
    End Sub
    Public Function CreateDataSet() As System.Data.DataSet
        Dim objConnString As String
        Dim objSqlString As String
        ' The connection string is built from module-level values, and Fill opens and closes the
        ' connection itself.
        objConnString = "DSN=" & odbcsourcer & "; Database= " & receptdatabas & ";Uid=v2000;Pwd=" & odbclosen

        objSqlString = "SELECT * FROM XtrakodReg "
        objSqlString = objSqlString & " order by XtrakodID"

        objConn.ConnectionString = objConnString
        With objCmd
            .Connection = objConn
            .CommandText = objSqlString
            .CommandType = System.Data.CommandType.Text
        End With
        dtAdapter.SelectCommand = objCmd
        dtAdapter.Fill(ds)
        Return ds
    End Function

    Private Sub AvslutaK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub


    Private Sub Spara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Spara.Click
        monoradklar(DataGridView1)
        ' GetChanges returns Nothing when no row was added, edited or deleted, so the database is
        ' not contacted then.
        If Not ds.GetChanges Is Nothing Then
            ' If Update throws, AcceptChanges below is never reached and the edits stay pending.
            dtAdapter.Update(ds.Tables(0))
        End If

        ds.AcceptChanges()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub


    Private Sub Huvud_Click(sender As Object, e As EventArgs) Handles Huvud.Click

    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' mononyrad is called on every cell entry with the grid and the event arguments.
        mononyrad(DataGridView1, e)
    End Sub
End Class
