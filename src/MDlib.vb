Imports System.Data.Odbc
Imports System.Drawing.Printing

''' <summary>
''' Shared globals and helpers of VREC: the local settings copied in at start, the recipe and
''' product fields that the forms pass between them, the print tools, and the database look-ups.
''' </summary>
Module MDlib
    ' Lokala inställningar, kopierade från My.Settings av Foretag vid start.
    Public odbcsourcer As String = ""
    Public odbclosen As String = ""
    Public receptdatabas As String = "Recept1"
    Public databasnamn As String = "NMny"
    Public Prognamn As String = "VREC"
    Public vernr As String = ""
    Public KlientID As String = ""
    Public Firmanamn As String = ""
    Public sokvag As String = ""

    ' Receptrad
    Public Rreceptnr, Rreceptnamn, Rprodnr, Rprodnamn, Rextratext As String
    Public Rvikt, Rstvikt1 As Double
    Public Rversion, Rlagertyp, Rfargkod, Rstatus, RSIkod As String

    ' Produkt, fylls av hamptaprodukt
    Public pprodnr, pprodnamn, pemballage As String
    Public pprisfaktor, pantal, pbestpunkt As Double

    ' Radräknare för receptgriden
    Public rr, rmax As Integer

    ' Utskriftsverktyg
    Public SmallFontR As New Font("Arial", 9, FontStyle.Regular)
    Public SmallFontB As New Font("Arial", 9, FontStyle.Bold)
    Public OrdFontR As New Font("Arial", 10, FontStyle.Regular)
    Public OrdFontB As New Font("Arial", 10, FontStyle.Bold)
    Public LargeFontB As New Font("Arial", 12, FontStyle.Bold)
    Public XLargeFontB As New Font("Arial", 16, FontStyle.Bold)
    Public XXLargeFontB As New Font("Arial", 20, FontStyle.Bold)
    Public BlackFont As Brush = Brushes.Black
    Public blackPen As New Pen(Color.Black, 1)

    ''' <summary>Whether VREC runs under Mono, whose Windows Forms it adapts to in places.</summary>
    Public ReadOnly undermono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    Private senasteStampel As String = ""
    Private stampelLopnr As Integer

    ''' <summary>Today's date as the text the program stores and prints, yyyy-MM-dd.</summary>
    Public Function today() As String
        Return Format(DateAndTime.Today, "yyyy-MM-dd")
    End Function

    ''' <summary>
    ''' "S" gives text, "" for Nothing or DBNull; "T" gives a number, 0 for Nothing, DBNull or
    ''' text that is no number.
    ''' </summary>
    Public Function nullhantering(ByVal varde As Object, ByVal typ As String) As Object
        Dim tom As Boolean = varde Is Nothing OrElse IsDBNull(varde)
        If typ = "T" Then
            If tom OrElse Not IsNumeric(varde) Then Return 0.0
            Return CDbl(varde)
        End If
        If tom Then Return ""
        Return CStr(varde)
    End Function

    Public Function BLANKBORT(ByVal text As String) As String
        Return Replace(If(text, ""), " ", "")
    End Function

    ''' <summary>Decimal comma to point, for values written into SQL.</summary>
    Public Function kommatillpunkt(ByVal varde As Object) As String
        Return Replace(CStr(nullhantering(varde, "S")), ",", ".")
    End Function

    ''' <summary>Pads a number's text on the left so printed weights line up on the right.</summary>
    Public Function rightpad(ByVal text As String) As String
        Return If(text, "").PadLeft(12)
    End Function

    ''' <summary>A unique time stamp text, unique also when called many times in one millisecond.</summary>
    Public Function gettimestamp() As String
        Dim stampel As String = Format(Now, "yyyyMMddHHmmssfff")
        If stampel = senasteStampel Then
            stampelLopnr += 1
        Else
            senasteStampel = stampel
            stampelLopnr = 0
        End If
        Return stampel & Format(stampelLopnr, "0000")
    End Function

    Private Function oppnaforbindelse(ByVal databas As String) As OdbcConnection
        Dim forb As New OdbcConnection("DSN=" & odbcsourcer & "; Database=" & databas & ";Uid=v2000;Pwd=" & odbclosen)
        forb.Open()
        Return forb
    End Function

    ''' <summary>
    ''' A number series kept in Nummerserie: "Kolla" shows the number that the next "Next" takes,
    ''' "Next" takes it and advances the series. A new series starts at 1.
    ''' </summary>
    Public Function getnummer(ByVal typ As String, ByVal serie As String) As String
        Dim nummer As Integer = 1
        Using forb As OdbcConnection = oppnaforbindelse(receptdatabas)
            Dim hamta As New OdbcCommand("SELECT Nummer FROM Nummerserie WHERE Serie = ?", forb)
            hamta.Parameters.AddWithValue("@Serie", serie)
            Dim finns As Object = hamta.ExecuteScalar()
            If finns IsNot Nothing AndAlso Not IsDBNull(finns) Then nummer = CInt(finns)
            If typ = "Next" Then
                Dim skriv As OdbcCommand
                If finns Is Nothing Then
                    skriv = New OdbcCommand("INSERT INTO Nummerserie (Nummer, Serie) VALUES (?, ?)", forb)
                Else
                    skriv = New OdbcCommand("UPDATE Nummerserie SET Nummer = ? WHERE Serie = ?", forb)
                End If
                skriv.Parameters.AddWithValue("@Nummer", nummer + 1)
                skriv.Parameters.AddWithValue("@Serie", serie)
                skriv.ExecuteNonQuery()
            End If
        End Using
        Return CStr(nummer)
    End Function

    ''' <summary>
    ''' Reads the product pprodnr from produktreg into pprodnamn, pprisfaktor, pemballage and
    ''' pbestpunkt, and clears them when there is none. "LikaNr" looks up the same number.
    ''' </summary>
    Public Sub hamptaprodukt(ByVal typ As String)
        pprodnamn = "" : pemballage = "" : pprisfaktor = 0 : pbestpunkt = 0
        Using forb As OdbcConnection = oppnaforbindelse(databasnamn)
            Dim fraga As New OdbcCommand("SELECT prodnamn, prisfaktor, emballage, bestpunkt FROM produktreg WHERE prodnummer = ?", forb)
            fraga.Parameters.AddWithValue("@prodnummer", If(pprodnr, ""))
            Using rad As OdbcDataReader = fraga.ExecuteReader()
                If rad.Read() Then
                    pprodnamn = nullhantering(rad("prodnamn"), "S")
                    pprisfaktor = nullhantering(rad("prisfaktor"), "T")
                    pemballage = nullhantering(rad("emballage"), "S")
                    pbestpunkt = nullhantering(rad("bestpunkt"), "T")
                End If
            End Using
        End Using
    End Sub

    ''' <summary>The stock balance of a product: the sum of its LagerLogg.Antal.</summary>
    Public Function getproduktsaldo(ByVal prodnr As String) As Double
        Using forb As OdbcConnection = oppnaforbindelse(databasnamn)
            Dim fraga As New OdbcCommand("SELECT SUM(Antal) FROM LagerLogg WHERE Prodnr = ?", forb)
            fraga.Parameters.AddWithValue("@Prodnr", If(prodnr, ""))
            Return nullhantering(fraga.ExecuteScalar(), "T")
        End Using
    End Function

    ''' <summary>The product number of a packaging type (produkttyp EMB) by its name, "" when none.</summary>
    Public Function getembalageproduktnr(ByVal namn As String) As String
        Using forb As OdbcConnection = oppnaforbindelse(databasnamn)
            Dim fraga As New OdbcCommand("SELECT prodnummer FROM produktreg WHERE prodnamn = ? AND produkttyp = 'EMB'", forb)
            fraga.Parameters.AddWithValue("@prodnamn", If(namn, ""))
            Return nullhantering(fraga.ExecuteScalar(), "S")
        End Using
    End Function

    ''' <summary>
    ''' For Mono, first on each page that VREC prints; nothing on Windows. Mono's printer graphics
    ''' draw lines in the page's hundredths of an inch but take DrawString's positions as points, so
    ''' a printed page is drawn in points at 72/100: lines and text then stand where the code draws
    ''' them, as in the preview. Mono's print preview only writes "do print here" for its print
    ''' button, so the preview showing the document gets a print button that prints it.
    ''' </summary>
    Public Sub monosida(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        If Not undermono Then Return
        Dim dokument As PrintDocument = sender
        If Not dokument.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
            Return
        End If
        For Each dialog As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog)().Where(Function(d) d.Document Is dokument)
            Dim verktyg As ToolBar = dialog.Controls.OfType(Of ToolBar)().First()
            RemoveHandler verktyg.ButtonClick, AddressOf skrivknapp
            AddHandler verktyg.ButtonClick, AddressOf skrivknapp
        Next
    End Sub

    ''' <summary>The preview's print button (its first): the previewed document to the printer, with Mono's own print controller.</summary>
    Private Sub skrivknapp(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        Dim verktyg As ToolBar = sender
        If e.Button IsNot verktyg.Buttons(0) Then Return
        Dim dokument As PrintDocument = CType(verktyg.Parent, PrintPreviewDialog).Document
        dokument.PrintController = New StandardPrintController()
        dokument.Print()
    End Sub

    ''' <summary>
    ''' For Mono, from a register grid's CellEnter; nothing on Windows. Mono's grid adds the row of
    ''' its new-row line with AddNew and then cancels it, or adds empty ones, as the cursor moves on.
    ''' So when the cursor enters that line, the row is added to the table here, and the cursor put
    ''' in it, before Mono's grid does. Returns True when it added a row.
    ''' </summary>
    Public Function mononyrad(ByVal grid As DataGridView, ByVal e As DataGridViewCellEventArgs) As Boolean
        If Not undermono OrElse e.RowIndex <> grid.NewRowIndex Then Return False
        Dim tabell As DataTable = grid.DataSource.Table
        grid.AllowUserToAddRows = False
        tabell.Rows.Add(tabell.NewRow())
        grid.CurrentCell = grid.Item(e.ColumnIndex, grid.RowCount - 1)
        grid.AllowUserToAddRows = True
        Return True
    End Function

    ''' <summary>
    ''' For Mono, first in a register's Spara, and where SynonymF reads its grid's rows; nothing on
    ''' Windows. Mono's grid keeps the edit of the row the cursor is in until another row is
    ''' entered, so it is ended here; rows that mononyrad added and that were left empty are
    ''' dropped, as Windows drops a new row left empty.
    ''' </summary>
    Public Sub monoradklar(ByVal grid As DataGridView)
        If Not undermono Then Return
        grid.EndEdit()
        grid.BindingContext(grid.DataSource).EndCurrentEdit()
        grid.AllowUserToAddRows = False
        For Each rad As DataRow In grid.DataSource.Table.Select("", "", DataViewRowState.Added)
            If rad.ItemArray.All(Function(v) IsDBNull(v)) Then rad.Delete()
        Next
        grid.AllowUserToAddRows = True
    End Sub
End Module
