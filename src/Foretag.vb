''' <summary>
''' The main form: copies the local settings into MDlib, opens Startmeny and keeps itself out of
''' sight. Closing it ends the program.
''' </summary>
Public Class Foretag

    Private Sub Foretag_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Installningar()
        Prognamn = "VREC"
        vernr = My.Application.Info.Version.ToString()
        Startmeny.Show()
    End Sub

    Private Sub Foretag_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Hide()
    End Sub

    ''' <summary>The local settings into MDlib; an empty program path is the program's own folder.</summary>
    Public Shared Sub Installningar()
        odbcsourcer = My.Settings.odbcsourcer
        databasnamn = My.Settings.databasnamn
        KlientID = My.Settings.KlientID
        Firmanamn = My.Settings.Firmanamn
        odbclosen = My.Settings.odbclosen
        sokvag = My.Settings.sokvag
        If sokvag = "" Then sokvag = My.Application.Info.DirectoryPath
        If Not sokvag.EndsWith("/") Then sokvag = sokvag & "/"
    End Sub
End Class
