''' <summary>B1 Inventario (Frm_Inventario): pieces, boxes, yarn, beams.</summary>
Public Class InventarioTests

    <Fact>
    Public Sub Inventario_pezze_scatole_filato_subbi()
        ' Pieces, with the colli field configured too (Campo2 before Causale in the row).
        AvviaProgramma()
        Hub("insert into GestioneCampi values (1,1,1,'colli','s','s','n','n',NULL,NULL)")
        Ui(Sub() importa_tabelle_utenti())
        ApriMovimento("Pezze", "Inventario")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Inventario)()
               Scansiona(f.txtOper, "1001")
               Scansiona(f.txtUbicazione, "A01001")
               Scansiona(f.txtCampo2, "3")
               Scansiona(f.txtOper, "1001")
           End Sub)
        Assert.True(Messaggio("Pezza 1001 già definita"))
        Ui(Sub() Aperto(Of Frm_Inventario)().btnInvia.PerformClick())
        Dim r = Ricevuti()
        Assert.Equal(1, r.Count)
        Assert.Equal("PI", Campo(r(0), 3) & Campo(r(0), 4))
        Assert.Equal("IN", Campo(r(0), 5))
        Assert.Equal("001001", Campo(r(0), 14))
        Assert.Equal("A01001", Campo(r(0), 30))
        Assert.Equal("MAG001", Campo(r(0), 31))

        ' Boxes: an unknown box is refused, a known one sent.
        AvviaProgramma()
        ApriMovimento("Scatole", "Inventario")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Inventario)()
               Scansiona(f.txtOper, "9999")
               Assert.Equal("", f.txtOper.Text)
               Scansiona(f.txtOper, "1001")
               Scansiona(f.txtUbicazione, "C03001")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Codice Scatole 00009999 non definito"))
        r = Ricevuti()
        Assert.Equal("SI", Campo(r(0), 3) & Campo(r(0), 4))
        Assert.Equal("00001001", Campo(r(0), 21))
        Assert.Equal("C03001", Campo(r(0), 30))

        ' Yarn: kg and rocche.
        AvviaProgramma()
        ApriMovimento("Filato", "Inventario")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Inventario)()
               Scansiona(f.txtOper, "100001")
               Scansiona(f.txtUbicazione, "C03001")
               Scansiona(f.txtQuantita, "10")
               Scansiona(f.txtCampo2, "5")
               f.btnInvia.PerformClick()
           End Sub)
        r = Ricevuti()
        Assert.Equal("FI", Campo(r(0), 3) & Campo(r(0), 4))
        Assert.Equal("FIL00001", Campo(r(0), 15))
        Assert.Equal("000123", Campo(r(0), 17))
        Assert.Equal("000045", Campo(r(0), 18))
        Assert.Equal("0000001000", Campo(r(0), 28))
        Assert.Equal("00005", Campo(r(0), 29))

        ' Beams: metri.
        AvviaProgramma()
        ApriMovimento("Subbi", "Inventario")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Inventario)()
               Scansiona(f.txtOper, "201")
               Scansiona(f.txtUbicazione, "A01002")
               Scansiona(f.txtCampo2, "1500")
               f.btnInvia.PerformClick()
           End Sub)
        r = Ricevuti()
        Assert.Equal("BI", Campo(r(0), 3) & Campo(r(0), 4))
        Assert.Equal("ART00001", Campo(r(0), 15))
        Assert.Equal("000201", Campo(r(0), 17))
        Assert.Equal("A01002", Campo(r(0), 30))
        Assert.Equal("0150000", Campo(r(0), 47))
    End Sub

    ''' <summary>Field n of a record of crea_dati_bradaren (widths of inizializza_dati_bradaren).</summary>
    Friend Shared Function Campo(ByVal record As String, ByVal n As Integer) As String
        Dim larghezze() As Integer = {3, 3, 3, 1, 1, 2, 1, 8, 6, 1, 1, 8, 3, 3, 6, 8, 6, 6, 6, 2, 6, 8, 6, 6, 6, 1, 4, 6,
            10, 5, 6, 6, 6, 1, 1, 1, 1, 8, 4, 10, 12, 8, 6, 8, 6, 2, 4, 7, 8, 6}
        Dim inizio = larghezze.Take(n).Sum()
        Return record.Substring(inizio, larghezze(n))
    End Function

End Class
