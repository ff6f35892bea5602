''' <summary>
''' Extra rutiner: the print test (Testform), the update of the suite's menu program, and the
''' menu program's current version.
''' </summary>
Public Class ExtraF

    Private Sub ExtraF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Huvud.Text = Prognamn & " - Extra rutiner"
        MenyversionL.Text = "Menyprogrammets version: " & Startmeny.hamptaversion("DradariaMeny")
    End Sub

    Private Sub TestformB_Click(sender As Object, e As EventArgs) Handles TestformB.Click
        Testform.Show()
        Testform.BringToFront()
    End Sub

    Private Sub UppdateraB_Click(sender As Object, e As EventArgs) Handles UppdateraB.Click
        Startmeny.uppdateramenyprogram()
    End Sub

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub
End Class
