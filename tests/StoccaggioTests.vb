''' <summary>Stoccaggio (Frm_Stoccaggio): pieces and boxes put away at a location.</summary>
Public Class StoccaggioTests

    <Fact>
    Public Sub Stoccaggio_pezze_e_scatole_in_ubicazione()
        ' Pieces: a location that does not exist is refused, then a piece is put away at a known one.
        AvviaProgramma()
        ApriMovimento("Pezze", "Stoccaggio")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Stoccaggio)()
               Scansiona(f.txtUbicazione, "Z99999")
               Assert.Equal("", f.txtUbicazione.Text)
               Scansiona(f.txtUbicazione, "A01001")
               Scansiona(f.txtOper, "1001")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Codice ubicazione Z99999 errato"))
        Dim r = Ricevuti()
        Assert.Equal(1, r.Count)
        Assert.Equal("PS", Campo(r(0), 3) & Campo(r(0), 4))
        Assert.Equal("001001", Campo(r(0), 14))
        Assert.Equal("ART00001", Campo(r(0), 15))
        Assert.Equal("A01001", Campo(r(0), 30))
        Assert.Equal("MAG001", Campo(r(0), 31))

        ' Boxes: back through the menus (Indietro), then two boxes at one location.
        Ui(Sub() Indietro(Aperto(Of Frm_Stoccaggio)()))
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_Stoccaggio)())
               Indietro(Aperto(Of Frm_Menu_Movimenti)())
           End Sub)
        Ui(Sub() Premi(Aperto(Of Frm_Menu_operazioni)(), "Scatole"))
        Ui(Sub() Premi(Aperto(Of Frm_Menu_Movimenti)(), "Stoccaggio"))
        Ui(Sub()
               Dim f = Aperto(Of Frm_Stoccaggio)()
               Scansiona(f.txtUbicazione, "C03002")
               Scansiona(f.txtOper, "1003")
               Scansiona(f.txtOper, "1003")
               Scansiona(f.txtOper, "1004")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Scatola 1003 già definita"))
        r = Ricevuti()
        Assert.Equal(3, r.Count)
        Assert.Equal("SS", Campo(r(1), 3) & Campo(r(1), 4))
        Assert.Equal("00001003", Campo(r(1), 21))
        Assert.Equal("00001004", Campo(r(2), 21))
        Assert.Equal("C03002", Campo(r(2), 30))
    End Sub

End Class
