''' <summary>Vendita, Associazione, Invio in orditura (Frm_Vendita).</summary>
Public Class VenditaTests

    <Fact>
    Public Sub Vendita_scatole_e_pezze_con_PezzaAlternativa_0_1_e_2()
        ' Boxes: a disposition that does not exist, then the pick of one box (twice scanned).
        AvviaProgramma()
        ApriMovimento("Scatole", "Vendita")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Vendita)()
               Assert.Equal("VE", f.boxCau.Text.Substring(0, 2))
               Scansiona(f.txtDisposizione, "V000199")
               Scansiona(f.txtDisposizione, "V000102")
               Scansiona(f.txtOper, "1001")
               Scansiona(f.txtOper, "1001")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("La disposizione non esiste o non è prelevabile"))
        Assert.True(Messaggio("Scatola già prelevata"))
        Dim r = Ricevuti()
        Assert.Equal(1, r.Count)
        Assert.Equal("SV", Campo(r(0), 3) & Campo(r(0), 4))
        Assert.Equal("V00000102", Campo(r(0), 10) & Campo(r(0), 11))
        Assert.Equal("00001001", Campo(r(0), 21))
        Assert.Equal("0000002500", Campo(r(0), 28))
        Assert.Equal("U", Campo(r(0), 35))

        ' A send from the last row of "Prelevate" with a slot before it unpicked, then a new sale
        ' in the same form: the row tapped is the one taken off.
        Hub("update Scatole set sigla_dispo = 'V', dispo = '000102' where scatola = '00001003'")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Vendita)()
               Scansiona(f.txtDisposizione, "V000102")
               Scansiona(f.txtOper, "1001")
               Scansiona(f.txtOper, "1003")
               ToccaRiga(f.dgPrelievoReale, 2)
               f.btnInvia.PerformClick()
               Scansiona(f.txtDisposizione, "V000102")
               For Each scatola In {"1001", "1002", "1003"}
                   Scansiona(f.txtOper, scatola)
               Next
               ToccaRiga(f.dgPrelievoReale, 1)
               f.btnRemove.PerformClick()
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Eliminare dalla lista Scatola 1002?"))
        ' Each send goes from the last row up: 1003 first, 1002 in neither.
        r = Ricevuti()
        Assert.Equal({"00001003", "00001001", "00001003", "00001001"}, r.Skip(1).Select(Function(x) Campo(x, 21)))

        ' Pieces, PezzaAlternativa 0: the piece is taken from the expected list; without the
        ' network the record is queued once.
        AvviaProgramma()
        ApriMovimento("Pezze", "Vendita")
        Try
            Ui(Sub()
                   Dim f = Aperto(Of Frm_Vendita)()
                   Scansiona(f.txtDisposizione, "V000101")
                   ' A tap below the rows of "Da prelevare" and a Tab add no row; after a tap on a
                   ' row the scan still goes to the piece field.
                   Tocca(f.dgPrelievoTeorico, 20, f.dgPrelievoTeorico.GetCellBounds(2, 0).Bottom + 4)
                   Tasto(f, Keys.Tab)
                   f.txtOper.Focus()
                   ToccaRiga(f.dgPrelievoTeorico, 0)
                   Scansiona(CType(f.ActiveControl, TextBox), "1002")
                   bConnessione_LAN = False
                   f.btnInvia.PerformClick()
               End Sub)
        Finally
            bConnessione_LAN = True
        End Try
        Assert.Empty(Ricevuti())
        Assert.Equal(1, Messaggi.Where(Function(m) m.Contains("Manca la connessione alla rete LAN")).Count)
        Dim coda As New MovPalmDataSetTableAdapters.ConnessioneAssenteBradarenTableAdapter
        Dim ds As New MovPalmDataSet
        coda.Fill(ds.ConnessioneAssenteBradaren)
        Assert.Equal(1, ds.ConnessioneAssenteBradaren.Rows.Count)
        Dim q = CStr(ds.ConnessioneAssenteBradaren.Rows(0)(1))
        Assert.Equal("001002", Campo(q, 14))
        Assert.Equal("0000004500", Campo(q, 28))

        ' Pieces, PezzaAlternativa 1: the forced piece of the list and an alternative piece.
        AvviaProgramma()
        Hub("update Sistema set PezzaAlternativa=1")
        Ui(Sub() rileggi_tabella_sistema())
        ApriMovimento("Pezze", "Vendita")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Vendita)()
               Scansiona(f.txtDisposizione, "V000101")
               Assert.Equal("1", f.labNrPezze.Text)
               Scansiona(f.txtOper, "1010")
               Scansiona(f.txtOper, "1012")
               Scansiona(f.txtOper, "1001")
               Assert.Equal("3", f.labNrPezze.Text)
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("non risulta da prelevare"))
        r = Ricevuti()
        Assert.Equal(2, r.Count)
        Assert.Equal("001010", Campo(r(0), 14))
        Assert.Equal("S", Campo(r(0), 35))
        ' The forced piece has no order: order and line go out as zeros, at their width.
        Assert.Equal(247, r(0).Length)
        Assert.Equal("0000000000", Campo(r(0), 23) & Campo(r(0), 26))
        Assert.Equal("001001", Campo(r(1), 14))
        Assert.Equal("E", Campo(r(1), 35))
        Assert.Equal("ART00001000001", Campo(r(1), 15) & Campo(r(1), 16))
        ' Its own order line (0001), not the first open one (0003 of piece 001002): Colli with it.
        Assert.Equal("0003010001|00001", Campo(r(1), 23) & Campo(r(1), 26) & "|" & Campo(r(1), 29))
        ' Every order line of the article, colour and bath already full: the piece goes to the
        ' last of them, with its order and line.
        Hub("update Pezze set sigla_dispo = '', dispo = '' where pezza = '001010'")
        Hub("insert into Pezze (ditta, pezza, articolo, colore, bagno, quantita) values ('001', '001015', 'ART00001', '000001', 'B00001', 10)")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Vendita)()
               Scansiona(f.txtDisposizione, "V000101")
               For Each pezza In {"1001", "1002", "1015"}
                   Scansiona(f.txtOper, pezza)
               Next
               f.btnInvia.PerformClick()
           End Sub)
        Assert.Equal("001015|000301|0003", Campi(Ricevuti().Last, 14, 23, 26))

        ' Pieces, PezzaAlternativa 2: a piece of the list without an order.
        AvviaProgramma()
        Hub("update Sistema set PezzaAlternativa=2")
        Ui(Sub() rileggi_tabella_sistema())
        ApriMovimento("Pezze", "Vendita")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Vendita)()
               Scansiona(f.txtDisposizione, "V000101")
               Scansiona(f.txtOper, "1010")
               f.btnInvia.PerformClick()
           End Sub)
        r = Ricevuti()
        Assert.Equal(247, r(0).Length)
        Assert.Equal("001010|000000|0000", Campi(r(0), 14, 23, 26))
    End Sub

    <Fact>
    Public Sub Associazione_tolleranza_rifiutata_e_accettata()
        AvviaProgramma()
        ApriMovimento("Pezze", "Associazione")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Vendita)()
               Assert.Equal("5", f.txtTolleranza.Text)
               Scansiona(f.txtDisposizione, "A000301001")
               Assert.Equal("100", f.labMtDispo.Text)
               Scansiona(f.txtOper, "1013")
               Scansiona(f.txtOper, "1003")
               Assert.Equal("55", f.labMtPezze.Text)
               f.txtTolleranza.Text = "20"
               Scansiona(f.txtOper, "1003")
               Assert.Equal("115", f.labMtPezze.Text)
               ' The first piece (row 1, under the newer one) removed: the other is sent alone.
               ToccaRiga(f.dgAssociazione, 1)
               f.btnRimuovi.PerformClick()
               Assert.Equal("60", f.labMtPezze.Text)
               f.btnInviaAss.PerformClick()
           End Sub)
        Assert.True(Messaggio("superano i metri della disposizione"))
        Assert.True(Messaggio("la pezza 1013?"))
        Dim r = Ricevuti().Single()
        Assert.Equal("PA", Campo(r, 3) & Campo(r, 4))
        Assert.Equal("PA00000301001", Campo(r, 9) & Campo(r, 10) & Campo(r, 11) & Campo(r, 12))
        Assert.Equal("001003", Campo(r, 14))
        Assert.Equal("0000006000", Campo(r, 28))
    End Sub

    <Fact>
    Public Sub Invio_in_orditura_filato()
        ' Yarn: the code goes as far as accepting the disposition (DispoFilati).
        AvviaProgramma()
        ApriMovimento("Filato", "Invio in orditura")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Vendita)()
               Scansiona(f.txtDisposizione, "D000202")
               Assert.True(Messaggio("La disposizione non esiste o non è prelevabile"))
               Assert.False(f.txtOper.Enabled)
               Scansiona(f.txtDisposizione, "D000201")
               Assert.True(f.txtOper.Enabled)
           End Sub)
    End Sub

End Class
