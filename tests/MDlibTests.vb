Imports VREC

Public Class MDlibTests

    <Fact>
    Public Sub Nullhantering_GerTextEllerTal()
        ' The second argument picks the result: "S" turns a missing value into an empty string and
        ' a number into text; "T" turns missing or empty input into 0.0.
        Assert.Equal("", MDlib.nullhantering(Nothing, "S"))
        Assert.Equal("", MDlib.nullhantering(DBNull.Value, "S"))
        Assert.Equal("12", MDlib.nullhantering(12, "S"))
        Assert.Equal(0.0, MDlib.nullhantering(Nothing, "T"))
        Assert.Equal(0.0, MDlib.nullhantering(DBNull.Value, "T"))
        Assert.Equal(0.0, MDlib.nullhantering("", "T"))
        Assert.Equal(12.5, MDlib.nullhantering(12.5D, "T"))
    End Sub

    <Fact>
    Public Sub Kommatillpunkt_UnderSvenskKultur()
        Ui.Run(Sub()
                   ' With a decimal-comma culture, "2,5" parses as 2.5, and kommatillpunkt writes
                   ' a point from either a number or text.
                   Assert.Equal(2.5, MDlib.nullhantering("2,5", "T"))
                   Assert.Equal("2.5", MDlib.kommatillpunkt(2.5))
                   Assert.Equal("-12.75", MDlib.kommatillpunkt("-12,75"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Blankbort_TarBortBlanksteg()
        Assert.Equal("REC01", MDlib.BLANKBORT(" REC 0 1 "))
    End Sub

    <Fact>
    Public Sub Gettimestamp_UnikITatSlinga()
        ' HashSet.Add returns False on a repeat, so any two equal stamps among 2000 quick calls
        ' fail the test.
        Dim stamplar As New HashSet(Of String)
        For i As Integer = 1 To 2000
            Assert.True(stamplar.Add(MDlib.gettimestamp()))
        Next
    End Sub
End Class
