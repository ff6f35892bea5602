<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtraF
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Huvud = New System.Windows.Forms.Label()
        Me.TestformB = New System.Windows.Forms.Button()
        Me.UppdateraB = New System.Windows.Forms.Button()
        Me.MenyversionL = New System.Windows.Forms.Label()
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Huvud.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Huvud.ForeColor = System.Drawing.Color.Maroon
        Me.Huvud.Location = New System.Drawing.Point(20, 12)
        Me.Huvud.Name = "Huvud"
        Me.Huvud.Size = New System.Drawing.Size(340, 30)
        Me.Huvud.Text = "Extra rutiner"
        Me.TestformB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.TestformB.ForeColor = System.Drawing.Color.Maroon
        Me.TestformB.Location = New System.Drawing.Point(70, 60)
        Me.TestformB.Name = "TestformB"
        Me.TestformB.Size = New System.Drawing.Size(240, 38)
        Me.TestformB.TabIndex = 1
        Me.TestformB.Text = "Testutskrift"
        Me.UppdateraB.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.UppdateraB.ForeColor = System.Drawing.Color.Maroon
        Me.UppdateraB.Location = New System.Drawing.Point(70, 115)
        Me.UppdateraB.Name = "UppdateraB"
        Me.UppdateraB.Size = New System.Drawing.Size(240, 38)
        Me.UppdateraB.TabIndex = 2
        Me.UppdateraB.Text = "Uppdatera menyprogrammet"
        Me.MenyversionL.Location = New System.Drawing.Point(70, 165)
        Me.MenyversionL.Name = "MenyversionL"
        Me.MenyversionL.Size = New System.Drawing.Size(240, 20)
        Me.MenyversionL.Text = "Menyprogrammets version:"
        Me.AvslutaK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.AvslutaK.ForeColor = System.Drawing.Color.Maroon
        Me.AvslutaK.Location = New System.Drawing.Point(262, 205)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(98, 25)
        Me.AvslutaK.TabIndex = 3
        Me.AvslutaK.Text = "Avsluta"
        Me.ClientSize = New System.Drawing.Size(380, 245)
        Me.Controls.Add(Me.Huvud)
        Me.Controls.Add(Me.TestformB)
        Me.Controls.Add(Me.UppdateraB)
        Me.Controls.Add(Me.MenyversionL)
        Me.Controls.Add(Me.AvslutaK)
        Me.Name = "ExtraF"
        Me.Text = "Extra rutiner"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Huvud As System.Windows.Forms.Label
    Friend WithEvents TestformB As System.Windows.Forms.Button
    Friend WithEvents UppdateraB As System.Windows.Forms.Button
    Friend WithEvents MenyversionL As System.Windows.Forms.Label
    Friend WithEvents AvslutaK As System.Windows.Forms.Button
End Class
