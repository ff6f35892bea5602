Imports VREC

Public Class StartTests

    <Fact>
    Public Sub Huvudformularet_OppnarStartmenyMedInstallningarna()
        ' The first Ui.Run starts the program through Foretag, which stays hidden while Startmeny
        ' shows the settings: client id, ODBC source, database, company name, version and today's
        ' date. MDlib.sokvag must end in "/".
        Ui.Run(Sub()
                   Dim meny = VREC.My.MyProject.Forms.Startmeny
                   Assert.True(meny.Visible)
                   Assert.False(VREC.My.MyProject.Forms.Foretag.Visible)
                   Assert.Equal("KlientID:" & VREC.My.MySettings.Default.KlientID, meny.KlientIdl.Text)
                   Assert.Equal("ODBCsource:VREC", meny.odbcsource.Text)
                   Assert.Equal("Databasnamn:NMny", meny.databas.Text)
                   Assert.Equal(VREC.My.MySettings.Default.Firmanamn, meny.Gnamn.Text)
                   Assert.Equal("Version: " & MDlib.vernr, meny.Ver.Text)
                   Assert.Equal(DateTime.Today.ToString("yyyy-MM-dd"), meny.datum.Text)
                   Assert.EndsWith("/", MDlib.sokvag)
               End Sub)
    End Sub
End Class
