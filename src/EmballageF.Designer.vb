<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmballageF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmballageF))
        Me.Spara = New System.Windows.Forms.Button()
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.Huvud = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OnskSatsviktL = New System.Windows.Forms.Label()
        Me.ReceptnrTB = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FrEmballageCB = New System.Windows.Forms.ComboBox()
        Me.SokannanB = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ProdForslagCB = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Spara
        '
        Me.Spara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Spara.ForeColor = System.Drawing.Color.Maroon
        Me.Spara.Location = New System.Drawing.Point(834, 334)
        Me.Spara.Margin = New System.Windows.Forms.Padding(4)
        Me.Spara.Name = "Spara"
        Me.Spara.Size = New System.Drawing.Size(79, 31)
        Me.Spara.TabIndex = 267
        Me.Spara.Text = "Spara"
        Me.Spara.UseVisualStyleBackColor = True
        '
        'AvslutaK
        '
        Me.AvslutaK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvslutaK.ForeColor = System.Drawing.Color.Maroon
        Me.AvslutaK.Location = New System.Drawing.Point(833, 373)
        Me.AvslutaK.Margin = New System.Windows.Forms.Padding(4)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(80, 31)
        Me.AvslutaK.TabIndex = 265
        Me.AvslutaK.Text = "Avsluta"
        Me.AvslutaK.UseVisualStyleBackColor = True
        '
        'Huvud
        '
        Me.Huvud.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Huvud.ForeColor = System.Drawing.Color.Maroon
        Me.Huvud.Location = New System.Drawing.Point(91, 4)
        Me.Huvud.Margin = New System.Windows.Forms.Padding(4)
        Me.Huvud.Name = "Huvud"
        Me.Huvud.Size = New System.Drawing.Size(305, 30)
        Me.Huvud.TabIndex = 263
        Me.Huvud.Text = "Emballage register"
        Me.Huvud.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Wingdings 3", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label6.Location = New System.Drawing.Point(201, 320)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 15)
        Me.Label6.TabIndex = 365
        Me.Label6.Text = "8"
        '
        'OnskSatsviktL
        '
        Me.OnskSatsviktL.AutoSize = True
        Me.OnskSatsviktL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OnskSatsviktL.Location = New System.Drawing.Point(88, 300)
        Me.OnskSatsviktL.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OnskSatsviktL.Name = "OnskSatsviktL"
        Me.OnskSatsviktL.Size = New System.Drawing.Size(104, 16)
        Me.OnskSatsviktL.TabIndex = 364
        Me.OnskSatsviktL.Text = "Receptnummer"
        '
        'ReceptnrTB
        '
        Me.ReceptnrTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReceptnrTB.Location = New System.Drawing.Point(91, 320)
        Me.ReceptnrTB.Margin = New System.Windows.Forms.Padding(4)
        Me.ReceptnrTB.Name = "ReceptnrTB"
        Me.ReceptnrTB.Size = New System.Drawing.Size(102, 22)
        Me.ReceptnrTB.TabIndex = 363
        Me.ReceptnrTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Enabled = False
        Me.DataGridView1.Location = New System.Drawing.Point(37, 82)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.Size = New System.Drawing.Size(899, 213)
        Me.DataGridView1.TabIndex = 366
        '
        'FrEmballageCB
        '
        Me.FrEmballageCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrEmballageCB.FormattingEnabled = True
        Me.FrEmballageCB.Location = New System.Drawing.Point(91, 361)
        Me.FrEmballageCB.Name = "FrEmballageCB"
        Me.FrEmballageCB.Size = New System.Drawing.Size(267, 24)
        Me.FrEmballageCB.TabIndex = 367
        '
        'SokannanB
        '
        Me.SokannanB.BackColor = System.Drawing.SystemColors.ControlDark
        Me.SokannanB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SokannanB.ForeColor = System.Drawing.Color.Maroon
        Me.SokannanB.Location = New System.Drawing.Point(503, 313)
        Me.SokannanB.Name = "SokannanB"
        Me.SokannanB.Size = New System.Drawing.Size(172, 31)
        Me.SokannanB.TabIndex = 412
        Me.SokannanB.Text = "Sök  annan produkt"
        Me.SokannanB.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(246, 301)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 14)
        Me.Label11.TabIndex = 411
        Me.Label11.Text = "Produktnr förslag"
        '
        'ProdForslagCB
        '
        Me.ProdForslagCB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProdForslagCB.FormattingEnabled = True
        Me.ProdForslagCB.Location = New System.Drawing.Point(245, 318)
        Me.ProdForslagCB.Name = "ProdForslagCB"
        Me.ProdForslagCB.Size = New System.Drawing.Size(238, 24)
        Me.ProdForslagCB.TabIndex = 410
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(173, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(441, 19)
        Me.Label2.TabIndex = 413
        Me.Label2.Text = "OBS:Val av produktnr MÅSTE göras innan emballage val!!"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EmballageF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(948, 430)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SokannanB)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ProdForslagCB)
        Me.Controls.Add(Me.FrEmballageCB)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.OnskSatsviktL)
        Me.Controls.Add(Me.ReceptnrTB)
        Me.Controls.Add(Me.Spara)
        Me.Controls.Add(Me.AvslutaK)
        Me.Controls.Add(Me.Huvud)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "EmballageF"
        Me.Text = "Emballage register"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Spara As Button
    Friend WithEvents AvslutaK As Button
    Friend WithEvents Huvud As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents OnskSatsviktL As Label
    Friend WithEvents ReceptnrTB As TextBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents FrEmballageCB As ComboBox
    Friend WithEvents SokannanB As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents ProdForslagCB As ComboBox
    Friend WithEvents Label2 As Label
End Class
