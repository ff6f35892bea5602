Imports System.Data.Odbc
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RecepthanteringF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form still releases its own resources even if
        ' disposing the component container throws.
        Try
            ' Managed components are only disposed when disposing is True. A False value means the
            ' call came from the finalizer, where other managed objects may already be gone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The designer-style controls are declared WithEvents so that handler methods can attach to
    ''' them with Handles clauses. They remain Nothing until the constructor builds them.
    ''' </summary>
    Friend WithEvents RegLageGB As GroupBox
    Friend WithEvents SatsHisRB As RadioButton
    Friend WithEvents SatsRB As RadioButton
    Friend WithEvents ReceptRegRB As RadioButton
    Friend WithEvents Spara As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Ver As GroupBox
    Friend WithEvents Gnamn As Label
    Friend WithEvents KlientIdl As Label
    Friend WithEvents odbcsource As Label
    Friend WithEvents databas As Label
    Friend WithEvents datum As Label
    Friend WithEvents Versionl As Label
    Friend WithEvents AvslutaK As Button
    Friend WithEvents Huvud As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents IngårIReceptToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OmtappningsorderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SkyddsinformationsRegisterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReceptnamnTB As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ReceptkodCB As ComboBox
    Friend WithEvents ReceptViktTB As Label
    Friend WithEvents FargkodCB As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Recept100B As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents RaderaReceptB As Button
    Friend WithEvents SparaReceptB As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents SatsviktL As Label
    Friend WithEvents SatsviktLL As Label
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents rrl As Label
    Friend WithEvents rmaxl As Label
    Friend WithEvents ColL As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents RVersionL As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents NastasatsnrL As Label
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents FG1CB As CheckBox
    Friend WithEvents StatusCB As ComboBox
    Friend WithEvents SatsinfoGB As GroupBox
    Friend WithEvents LagerUppCB As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Embtol2TB As TextBox
    Friend WithEvents Embtol1TB As TextBox
    Friend WithEvents Embvikt2tb As TextBox
    Friend WithEvents Embvikt1tb As TextBox
    Friend WithEvents EmbAntal2TB As TextBox
    Friend WithEvents EmbAntal1TB As TextBox
    Friend WithEvents Embtext2TB As TextBox
    Friend WithEvents Embtext1TB As TextBox
    Friend WithEvents Emb2CB As ComboBox
    Friend WithEvents Emb1CB As ComboBox
    Friend WithEvents PrintDocument2 As Printing.PrintDocument
    Friend WithEvents Label15 As Label
    Friend WithEvents EMBTotL As Label
    Friend WithEvents EMB2SumL As Label
    Friend WithEvents EMB1SumL As Label
    Friend WithEvents SatsViktTB As TextBox
    Friend WithEvents OnskSatsviktL As Label
    Friend WithEvents ExtraMangdTB As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LagerLoggToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnmarkningLL As Label
    Friend WithEvents AnmarkningL As TextBox
    Friend WithEvents RaderaSatsB As Button
    Friend WithEvents ProdnrL As Label
    Friend WithEvents ProdnrTB As TextBox
    Friend WithEvents ProdnrEnterL As Label
    Friend WithEvents PrintDocument3 As Printing.PrintDocument
    Friend WithEvents RKodTB As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents LitenOmtappningsorderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InfogB As Button
    Friend WithEvents EndastAktivCB As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Emblabels2TB As TextBox
    Friend WithEvents Emblabels1TB As TextBox
    Friend WithEvents BehalVersionCB As CheckBox

    ''' <summary>
    ''' These form-level string fields have no initializer, so each stays Nothing until it is first
    ''' assigned.
    ''' </summary>
    Dim ingprodnr As String
    Dim ingreceptnr As String
    Dim hindutsk As String
    Dim engang As String
    Dim newpage As Integer
    Dim pagenr As Integer
    ''' <summary>
    ''' This counter starts explicitly at zero, the same value an Integer field would get by
    ''' default.
    ''' </summary>
    Dim embalagraknare As Integer = 0
    ''' <summary>
    ''' One connection, command, adapter and DataSet are created with each form instance. Every
    ''' method of this form instance therefore uses these same objects.
    ''' </summary>
    Dim objConn As New OdbcConnection
    Dim aktivsparr As String
    Dim objCmd As New System.Data.Odbc.OdbcCommand
    Dim dtAdapter As New System.Data.Odbc.OdbcDataAdapter
    Dim ds As New System.Data.DataSet
    Dim r As Integer
    Dim c As Integer
    Dim bristartikel As String
    ''' <summary>
    ''' The builder must be declared after dtAdapter. Field initializers run in declaration order,
    ''' so dtAdapter already exists when it is passed here. The builder generates insert, update and
    ''' delete commands for that adapter from the adapter's SelectCommand.
    ''' </summary>
    Dim builder As New System.Data.Odbc.OdbcCommandBuilder(dtAdapter)
    ''' <summary>
    ''' This field starts as an empty string rather than Nothing, so it can be compared or
    ''' concatenated before anything else assigns it.
    ''' </summary>
    Dim utsktyp As String = ""
    Dim ll As Integer
    ''' <summary>
    ''' In Visual Basic the number in the declaration is the upper bound, so each of these five
    ''' arrays has 51 slots, indexed 0 to 50. Using index 51 or higher throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Dim forpack(50) As String
    ''' <summary>
    ''' Unset Double slots read as 0, while unset String slots in the neighbouring arrays read as
    ''' Nothing.
    ''' </summary>
    Dim embvikt(50) As Double
    Dim embtolerans(50) As String
    Dim ExtraText(50) As String
    Dim emblabel(50) As String
    Dim l As Integer
    Dim l1 As Integer
    Dim utskriftstatus As String
    Dim extratext1 As String
    Dim extratext2 As String

    ''' <summary>
    ''' Field initializers run before the body of this constructor, so the connection, adapter and
    ''' builder already exist when InitializeComponent runs. Any code added here that touches the
    ''' controls must come after InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
