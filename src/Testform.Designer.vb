<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Testform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Testform))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DirektutskriftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtskriftOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtskriftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VäljskrivareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(52, 47)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(174, 36)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "DirektPrinting"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(65, 126)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(220, 37)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Print Preview"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(67, 194)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(255, 41)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Choose Printer"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DirektutskriftToolStripMenuItem, Me.UtskriftOptionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(581, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DirektutskriftToolStripMenuItem
        '
        Me.DirektutskriftToolStripMenuItem.Name = "DirektutskriftToolStripMenuItem"
        Me.DirektutskriftToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.DirektutskriftToolStripMenuItem.Text = "Direktutskrift"
        '
        'UtskriftOptionsToolStripMenuItem
        '
        Me.UtskriftOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UtskriftToolStripMenuItem, Me.VäljskrivareToolStripMenuItem})
        Me.UtskriftOptionsToolStripMenuItem.Name = "UtskriftOptionsToolStripMenuItem"
        Me.UtskriftOptionsToolStripMenuItem.Size = New System.Drawing.Size(91, 20)
        Me.UtskriftOptionsToolStripMenuItem.Text = "UtskriftOptions"
        '
        'UtskriftToolStripMenuItem
        '
        Me.UtskriftToolStripMenuItem.Name = "UtskriftToolStripMenuItem"
        Me.UtskriftToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UtskriftToolStripMenuItem.Text = "Förhandsgranskning"
        '
        'VäljskrivareToolStripMenuItem
        '
        Me.VäljskrivareToolStripMenuItem.Name = "VäljskrivareToolStripMenuItem"
        Me.VäljskrivareToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.VäljskrivareToolStripMenuItem.Text = "Väljskrivare"
        '
        'Testform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 691)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Testform"
        Me.Text = "Testform"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DirektutskriftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtskriftOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtskriftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VäljskrivareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
