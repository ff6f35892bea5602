<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Foretag
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ClientSize = New System.Drawing.Size(120, 40)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Foretag"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.Text = "Foretag"
        Me.ResumeLayout(False)
    End Sub
End Class
