<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LokalInstF
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OdbcTBL = New System.Windows.Forms.Label()
        Me.OdbcTBL.Location = New System.Drawing.Point(20, 23)
        Me.OdbcTBL.Size = New System.Drawing.Size(120, 20)
        Me.OdbcTBL.Text = "ODBC-källa"
        Me.Controls.Add(Me.OdbcTBL)
        Me.OdbcTB = New System.Windows.Forms.TextBox()
        Me.OdbcTB.Location = New System.Drawing.Point(150, 20)
        Me.OdbcTB.Name = "OdbcTB"
        Me.OdbcTB.Size = New System.Drawing.Size(240, 20)
        Me.OdbcTB.TabIndex = 1
        Me.Controls.Add(Me.OdbcTB)
        Me.DatabasTBL = New System.Windows.Forms.Label()
        Me.DatabasTBL.Location = New System.Drawing.Point(20, 55)
        Me.DatabasTBL.Size = New System.Drawing.Size(120, 20)
        Me.DatabasTBL.Text = "Databasnamn"
        Me.Controls.Add(Me.DatabasTBL)
        Me.DatabasTB = New System.Windows.Forms.TextBox()
        Me.DatabasTB.Location = New System.Drawing.Point(150, 52)
        Me.DatabasTB.Name = "DatabasTB"
        Me.DatabasTB.Size = New System.Drawing.Size(240, 20)
        Me.DatabasTB.TabIndex = 2
        Me.Controls.Add(Me.DatabasTB)
        Me.KlientIDTBL = New System.Windows.Forms.Label()
        Me.KlientIDTBL.Location = New System.Drawing.Point(20, 87)
        Me.KlientIDTBL.Size = New System.Drawing.Size(120, 20)
        Me.KlientIDTBL.Text = "KlientID"
        Me.Controls.Add(Me.KlientIDTBL)
        Me.KlientIDTB = New System.Windows.Forms.TextBox()
        Me.KlientIDTB.Location = New System.Drawing.Point(150, 84)
        Me.KlientIDTB.Name = "KlientIDTB"
        Me.KlientIDTB.Size = New System.Drawing.Size(240, 20)
        Me.KlientIDTB.TabIndex = 3
        Me.Controls.Add(Me.KlientIDTB)
        Me.FirmanamnTBL = New System.Windows.Forms.Label()
        Me.FirmanamnTBL.Location = New System.Drawing.Point(20, 119)
        Me.FirmanamnTBL.Size = New System.Drawing.Size(120, 20)
        Me.FirmanamnTBL.Text = "Företagsnamn"
        Me.Controls.Add(Me.FirmanamnTBL)
        Me.FirmanamnTB = New System.Windows.Forms.TextBox()
        Me.FirmanamnTB.Location = New System.Drawing.Point(150, 116)
        Me.FirmanamnTB.Name = "FirmanamnTB"
        Me.FirmanamnTB.Size = New System.Drawing.Size(240, 20)
        Me.FirmanamnTB.TabIndex = 4
        Me.Controls.Add(Me.FirmanamnTB)
        Me.LosenTBL = New System.Windows.Forms.Label()
        Me.LosenTBL.Location = New System.Drawing.Point(20, 151)
        Me.LosenTBL.Size = New System.Drawing.Size(120, 20)
        Me.LosenTBL.Text = "ODBC-lösenord"
        Me.Controls.Add(Me.LosenTBL)
        Me.LosenTB = New System.Windows.Forms.TextBox()
        Me.LosenTB.Location = New System.Drawing.Point(150, 148)
        Me.LosenTB.Name = "LosenTB"
        Me.LosenTB.Size = New System.Drawing.Size(240, 20)
        Me.LosenTB.TabIndex = 5
        Me.Controls.Add(Me.LosenTB)
        Me.SokvagTBL = New System.Windows.Forms.Label()
        Me.SokvagTBL.Location = New System.Drawing.Point(20, 183)
        Me.SokvagTBL.Size = New System.Drawing.Size(120, 20)
        Me.SokvagTBL.Text = "Programsökväg"
        Me.Controls.Add(Me.SokvagTBL)
        Me.SokvagTB = New System.Windows.Forms.TextBox()
        Me.SokvagTB.Location = New System.Drawing.Point(150, 180)
        Me.SokvagTB.Name = "SokvagTB"
        Me.SokvagTB.Size = New System.Drawing.Size(240, 20)
        Me.SokvagTB.TabIndex = 6
        Me.Controls.Add(Me.SokvagTB)
        Me.LosenTB.UseSystemPasswordChar = True
        Me.Spara = New System.Windows.Forms.Button()
        Me.Spara.Location = New System.Drawing.Point(190, 220)
        Me.Spara.Name = "Spara"
        Me.Spara.Size = New System.Drawing.Size(98, 25)
        Me.Spara.TabIndex = 7
        Me.Spara.Text = "Spara"
        Me.Controls.Add(Me.Spara)
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.AvslutaK.Location = New System.Drawing.Point(292, 220)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(98, 25)
        Me.AvslutaK.TabIndex = 8
        Me.AvslutaK.Text = "Avsluta"
        Me.Controls.Add(Me.AvslutaK)
        Me.ClientSize = New System.Drawing.Size(410, 260)
        Me.Name = "LokalInstF"
        Me.Text = "Lokala inställningar"
    End Sub
    Friend WithEvents OdbcTB As System.Windows.Forms.TextBox
    Friend WithEvents OdbcTBL As System.Windows.Forms.Label
    Friend WithEvents DatabasTB As System.Windows.Forms.TextBox
    Friend WithEvents DatabasTBL As System.Windows.Forms.Label
    Friend WithEvents KlientIDTB As System.Windows.Forms.TextBox
    Friend WithEvents KlientIDTBL As System.Windows.Forms.Label
    Friend WithEvents FirmanamnTB As System.Windows.Forms.TextBox
    Friend WithEvents FirmanamnTBL As System.Windows.Forms.Label
    Friend WithEvents LosenTB As System.Windows.Forms.TextBox
    Friend WithEvents LosenTBL As System.Windows.Forms.Label
    Friend WithEvents SokvagTB As System.Windows.Forms.TextBox
    Friend WithEvents SokvagTBL As System.Windows.Forms.Label
    Friend WithEvents Spara As System.Windows.Forms.Button
    Friend WithEvents AvslutaK As System.Windows.Forms.Button
End Class
