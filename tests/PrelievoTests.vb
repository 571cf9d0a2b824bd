''' <summary>Prelievo and Invio pezze in lavorazione (Frm_Prelievo).</summary>
Public Class PrelievoTests

    ''' <summary>
    ''' Pieces are picked one by one, then by disposition, then as a longer list with one row
    ''' removed; the last part checks that the consumption causale caps the metres at the piece's
    ''' stock.
    ''' </summary>
    <Fact>
    Public Sub Prelievo_pezze_una_a_una_e_per_disposizione()
        AvviaProgramma()
        ApriMovimento("Pezze", "Prelievo")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               ' The location is scanned first and is then carried in field 30 of the records
               ' scanned after it.
               Scansiona(f.txtUbicazione, "A01001")
               ' 9999 is expected to be refused with "La pezza non esiste".
               Scansiona(f.txtOper, "9999")
               Scansiona(f.txtOper, "1001")
               ' Ticking chkDispo makes the next scan a disposition code; the button text counts
               ' the pieces in the list, three here.
               Clicca(f.chkDispo)
               Scansiona(f.txtOper, "P000401")
               Assert.Equal("Invia 3", f.btnInvia.Text)
               ' Read again, the disposition adds none of its pieces twice.
               Clicca(f.chkDispo)
               Clicca(f.chkDispo)
               Scansiona(f.txtOper, "P000401")
               Assert.Equal("Invia 3", f.btnInvia.Text)
               f.btnInvia.PerformClick()
               ' A list longer than the grid shows, sent; the next two pieces are shown from the
               ' top, and Del removes the row tapped.
               Clicca(f.chkDispo)
               Scansiona(f.txtUbicazione, "A01001")
               For Each pezza In {"1002", "1007", "1008", "1012", "1013"}
                   Scansiona(f.txtOper, pezza)
               Next
               f.btnInvia.PerformClick()
               ' After a send the location is scanned again before the next pieces.
               Scansiona(f.txtUbicazione, "A01001")
               Scansiona(f.txtOper, "1014")
               Scansiona(f.txtOper, "1011")
               ' Row 1 is the second row from the top, so 1014 is removed and only 1011 is sent,
               ' as record r(8).
               ToccaRiga(f.Griglia, 1)
               f.btnRemove.PerformClick()
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("La pezza non esiste"))
        Assert.True(Messaggio("Pezza 1003 già definita"))
        Dim r = Ricevuti()
        ' The sends give 3 + 5 + 1 = 9 records.
        Assert.Equal(9, r.Count)
        Assert.Equal("001011", Campo(r(8), 14))
        Assert.Equal({"001001", "001003", "001004"}, r.Take(3).Select(Function(x) Campo(x, 14)))
        Assert.Equal("ART00001", Campo(r(0), 15))
        Assert.Equal("0000005000", Campo(r(0), 28))
        Assert.Equal("PR", Campo(r(0), 5))
        Assert.Equal("MAG002", Campo(r(0), 31))
        Assert.Equal("A01001", Campo(r(0), 30))
        ' The second record, 1003, has "ubic  " in field 30 instead of the scanned location, while
        ' the third again has A01001.
        Assert.Equal("ubic  ", Campo(r(1), 30))
        Assert.Equal("A01001", Campo(r(2), 30))

        ' With the consumption causale, metres typed above the piece's stock go out as its stock.
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               ' This selects the first causale whose text starts with CO; if none does, FindIndex
               ' returns -1 and no item is selected.
               f.boxCau.SelectedIndex = f.boxCau.Items.Cast(Of Object).ToList.FindIndex(Function(x) CStr(x).StartsWith("CO"))
               Scansiona(f.txtOper, "1012")
               ' The 70 typed here is above the stock, so field 28 must show 0000004000 and not
               ' the typed figure.
               Scansiona(f.txtMt, "70")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.Equal("001012|0000004000|CO", Campi(Ricevuti().Last, 14, 28, 5))
    End Sub

    ''' <summary>
    ''' Boxes are picked with printing ticked from the start; printer 3 is typed just before the
    ''' send.
    ''' </summary>
    <Fact>
    Public Sub Prelievo_scatole_con_stampa()
        AvviaProgramma()
        ApriMovimento("Scatole", "Prelievo")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               ' "Stampa bolla" starts ticked, with its printer and copies.
               Assert.True(f.txtPrinter.Visible And f.txtCopie.Visible)
               Scansiona(f.txtUbicazione, "C03001")
               Scansiona(f.txtOper, "1003")
               ' The second scan of 1003 is refused with "Scatola 1003 già definita".
               Scansiona(f.txtOper, "1003")
               ' A box added with Add needs no metres.
               f.txtOper.Text = "1004"
               f.btnAdd.PerformClick()
               f.txtPrinter.Text = "3"
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Scatola 1003 già definita"))
        Dim r = Ricevuti()
        ' Field 21 carries the box number, zero-padded to eight digits.
        Assert.Equal({"00001003", "00001004"}, r.Select(Function(x) Campo(x, 21)))
        Assert.Equal("C03001", Campo(r(0), 30))
        Assert.Equal("MAG002", Campo(r(0), 31))
        Assert.Equal(Campo(r(0), 48), Campo(r(1), 48))
        ' The printer (padded to 03) and the copies (0002) appear only on the last record, which
        ' is marked E in field 35; the first record has zeros.
        Assert.Equal("00|0000", Campi(r(0), 45, 46))
        Assert.Equal("03|0002|E", Campi(r(1), 45, 46, 35))
    End Sub

    <Fact>
    Public Sub Prelievo_filato_per_barcode_partita_e_bagno()
        AvviaProgramma()
        ApriMovimento("Filato", "Prelievo")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               ' The barcode pick with 30 kg and 3 packages must give 0000003000 in field 28 and
               ' 00003 in field 29.
               Scansiona(f.txtOper, "100001")
               Scansiona(f.txtKg, "30")
               f.txtNrConf.Text = "3"
               f.btnAdd.PerformClick()
               ' Lot 123 shows its matching yarns in dgF, and the row tapped supplies the yarn for
               ' the next Add.
               Scansiona(f.txtPartita, "123")
               Assert.True(f.dgF.Visible)
               ' The list shown again: the row tapped the last time is tapped again.
               For Each kg In {"5", "4"}
                   ' The first pass uses the list already open from the lot scan; the second pass
                   ' shows it again by rescanning lot 123.
                   If kg = "4" Then Scansiona(f.txtPartita, "123")
                   ToccaRiga(f.dgF, 1)
                   Scansiona(f.txtKg, kg)
                   f.btnAdd.PerformClick()
               Next
               ' Dye lot 999 finds nothing and gives "Nessun filato trovato"; 47 then picks a yarn
               ' whose record has lot 000125 and article FIL00002.
               Scansiona(f.txtBagno, "999")
               Scansiona(f.txtBagno, "47")
               Scansiona(f.txtKg, "6")
               f.btnAdd.PerformClick()
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Nessun filato trovato"))
        Dim r = Ricevuti()
        Assert.Equal(4, r.Count)
        ' The barcode pick takes location C03001, while every pick through the lot list takes
        ' C03002.
        Assert.Equal({"C03001", "C03002", "C03002", "C03002"}, r.Select(Function(x) Campo(x, 30)))
        Assert.Equal({"000123", "000123", "000123", "000125"}, r.Select(Function(x) Campo(x, 17)))
        Assert.Equal({"0000003000", "0000000500", "0000000400", "0000000600"}, r.Select(Function(x) Campo(x, 28)))
        Assert.Equal("FIL00002", Campo(r(3), 15))
        Assert.Equal("00003|MAG002|MAG001", Campi(r(0), 29, 31, 32))
    End Sub

    <Fact>
    Public Sub Prelievo_subbi()
        AvviaProgramma()
        ApriMovimento("Subbi", "Prelievo")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               Scansiona(f.txtUbicazione, "B02001")
               ' Beam 299 is refused, and the message shows it padded to six digits as 000299.
               Scansiona(f.txtOper, "299")
               Scansiona(f.txtOper, "201")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Codice Subbio 000299 non definito"))
        Dim r = Ricevuti()
        Assert.Equal(1, r.Count)
        Assert.Equal("000201|ART00001", Campi(r(0), 17, 15))
        Assert.Equal("0000012000", Campo(r(0), 28))
        Assert.Equal("0150000", Campo(r(0), 47))
        ' Fields 31 and 32 hold MAG002 and MAG001 for this beam pick.
        Assert.Equal("B02001|MAG002|MAG001", Campi(r(0), 30, 31, 32))
    End Sub

    <Fact>
    Public Sub Invio_pezze_in_lavorazione_con_velocizza()
        AvviaProgramma()
        ApriMovimento("Pezze", "Invio")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               ' This picks velocizza option 1 and printing with 2 copies; 1005 is then refused
               ' for not coming from MAG001.
               f.boxVel.SelectedIndex = 1
               f.chkStampa.Checked = True
               f.txtCopie.Text = "2"
               Scansiona(f.txtOper, "1005")
               Scansiona(f.txtOper, "1001")
               Scansiona(f.txtOper, "1002")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Pezza non proviene dal magazzino MAG001"))
        Dim r = Ricevuti()
        Assert.Equal({"001001", "001002"}, r.Select(Function(x) Campo(x, 14)))
        Assert.Equal("TR", Campo(r(0), 5))
        Assert.Equal("MAG002", Campo(r(0), 31))
        Assert.Equal("I| ", Campi(r(0), 34, 35))
        Assert.Equal("I|E", Campi(r(1), 34, 35))
        Assert.Equal("01|0002", Campi(r(1), 45, 46))
        Assert.Equal(Format(Now, "ddMMyy"), Campo(r(1), 49))
        Assert.Equal(Campo(r(0), 48), Campo(r(1), 48))
        ' Going back from this form shows the movements menu.
        Ui(Sub() Indietro(Aperto(Of Frm_Prelievo)()))
        Ui(Sub() Assert.NotNull(Aperto(Of Frm_Menu_Movimenti)()))
    End Sub

End Class
