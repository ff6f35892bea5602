Imports VREC

Public Class MDlibDbTests

    <Fact>
    Public Sub Getnummer_KollaVisarNextTarOchNySerieBorjarPaEtt()
        Ui.Run(Sub()
                   Dim serie As String = Db.Unik("Test serie ")
                   ' Db.Unik gives a series name no other test has used, so numbering starts at 1.
                   ' The sequence shows that "Kolla" only reads the next number and leaves it in
                   ' place, while "Next" returns it and then advances: two reads give 1, a take
                   ' gives 1, and the reads after it give 2.
                   Assert.Equal("1", MDlib.getnummer("Kolla", serie))
                   Assert.Equal("1", MDlib.getnummer("Kolla", serie))
                   Assert.Equal("1", MDlib.getnummer("Next", serie))
                   Assert.Equal("2", MDlib.getnummer("Kolla", serie))
                   Assert.Equal("2", MDlib.getnummer("Next", serie))
                   Assert.Equal("3", MDlib.getnummer("Kolla", serie))
               End Sub)
    End Sub

    <Fact>
    Public Sub Hamptaprodukt_FyllerOchRensar()
        Ui.Run(Sub()
                   ' An unknown product number must clear the name, factor and packaging left by
                   ' the earlier lookup rather than keep them.
                   MDlib.pprodnr = "2002"
                   MDlib.hamptaprodukt("LikaNr")
                   Assert.Equal("Lack röd 5 l", MDlib.pprodnamn)
                   Assert.Equal(5.0, MDlib.pprisfaktor)
                   Assert.Equal("5 l plåtburk", MDlib.pemballage)
                   Assert.Equal(2.0, MDlib.pbestpunkt)
                   MDlib.pprodnr = "finns-inte"
                   MDlib.hamptaprodukt("LikaNr")
                   Assert.Equal("", MDlib.pprodnamn)
                   Assert.Equal(0.0, MDlib.pprisfaktor)
                   Assert.Equal("", MDlib.pemballage)
               End Sub)
    End Sub

    <Fact>
    Public Sub Getproduktsaldo_SummerarLoggen()
        Ui.Run(Sub()
                   Dim prod As String = Db.Unik("S")
                   ' A product with no log rows sums to 0. The two rows added below, 10.5 and
                   ' -2.25, must give 8.25.
                   Assert.Equal(0.0, MDlib.getproduktsaldo(prod))
                   ' Each row gets its own timestamp key built from the product number.
                   Db.Exec("NMny", "INSERT INTO LagerLogg (MyTimeStamp, Prodnr, Antal) VALUES (?, ?, 10.5), (?, ?, -2.25)", prod & "a", prod, prod & "b", prod)
                   Assert.Equal(8.25, MDlib.getproduktsaldo(prod))
               End Sub)
    End Sub

    <Fact>
    Public Sub Getembalageproduktnr_GerNumretEllerTomt()
        Ui.Run(Sub()
                   Assert.Equal("E-75", MDlib.getembalageproduktnr("75 ml plast fl"))
                   Assert.Equal("", MDlib.getembalageproduktnr("Bas vit"))
               End Sub)
    End Sub
End Class
