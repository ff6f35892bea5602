''' <summary>The local settings: shown, edited, and saved with Spara to My.Settings and MDlib.</summary>
Public Class LokalInstF

    ''' <summary>
    ''' Reads My.Settings rather than the MDlib copies, so the stored values show as saved, such as
    ''' an empty program path.
    ''' </summary>
    Private Sub LokalInstF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OdbcTB.Text = My.Settings.odbcsourcer
        DatabasTB.Text = My.Settings.databasnamn
        KlientIDTB.Text = My.Settings.KlientID
        FirmanamnTB.Text = My.Settings.Firmanamn
        LosenTB.Text = My.Settings.odbclosen
        SokvagTB.Text = My.Settings.sokvag
    End Sub

    Private Sub Spara_Click(sender As Object, e As EventArgs) Handles Spara.Click
        My.Settings.odbcsourcer = OdbcTB.Text
        My.Settings.databasnamn = DatabasTB.Text
        My.Settings.KlientID = KlientIDTB.Text
        My.Settings.Firmanamn = FirmanamnTB.Text
        My.Settings.odbclosen = LosenTB.Text
        My.Settings.sokvag = SokvagTB.Text
        My.Settings.Save()
        ' Installningar reads My.Settings, so it must run after the assignments above. It puts the
        ' new values into MDlib for the running program and adds the path's folder default and
        ' trailing slash there only.
        Foretag.Installningar()
    End Sub

    Private Sub AvslutaK_Click(sender As Object, e As EventArgs) Handles AvslutaK.Click
        Me.Close()
    End Sub
End Class
