''' <summary>Fields of the fixed-width record crea_dati_bradaren builds (Mod_InvioBradaren.vb).</summary>
Friend Module TracciatoBradaren

    Private ReadOnly campi As String() = {"Record", "Ditta", "Divisione", "Operazione", "Movimento", "Causale",
        "SiglaMandato", "Data", "Ora", "TipoDispo", "SiglaDispo", "NumeroDispo", "RigoDispo", "RigoImpegno",
        "Pezza", "Articolo", "Colore", "Partita", "Bagno", "Confezione", "Ordine", "Scatola", "ProgrScatola",
        "OrdineCliente", "Cliente", "TipoOrdine", "ProgrOrdine", "Telata", "Quantita", "Colli", "Ubicazione",
        "MagIn", "MagOut", "FlagOffline", "Flag1", "Flag2", "Flag3", "Utente", "Taglia", "Carrello", "Libero",
        "UtenteBradaren", "OrdineST", "ScatolaST", "ProgrScatolaST", "Printer", "NrCopie", "Metri", "NrMand", "DataMand"}
    Private ReadOnly larghezze As Integer() = {3, 3, 3, 1, 1, 2, 1, 8, 6, 1, 1, 8, 3, 3, 6, 8, 6, 6, 6, 2, 6, 8, 6,
        6, 6, 1, 4, 6, 10, 5, 6, 6, 6, 1, 1, 1, 1, 8, 4, 10, 12, 8, 6, 8, 6, 2, 4, 7, 8, 6}

    ''' <summary>The named field of a record (sample Sistema: ditta "001", sigla "ABC").</summary>
    Public Function CampoRecord(ByVal record As String, ByVal nome As String) As String
        Dim i = Array.IndexOf(campi, nome)
        Dim inizio = larghezze.Take(i).Sum()
        Return record.Substring(inizio, larghezze(i))
    End Function

End Module

''' <summary>B5 Prelievo and B6 Invio pezze in lavorazione (Frm_Prelievo).</summary>
Public Class PrelievoTests

    <Fact>
    Public Sub Prelievo_pezze_una_a_una_e_per_disposizione()
        AvviaProgramma()
        ApriMovimento("Pezze", "Prelievo")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               Scansiona(f.txtUbicazione, "A01001")
               Scansiona(f.txtOper, "9999")
               Scansiona(f.txtOper, "1001")
               f.chkDispo.Checked = True
               Scansiona(f.txtOper, "P000401")
               Assert.Equal("Invia 3", f.btnInvia.Text)
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("La pezza non esiste"))
        Dim r = Ricevuti()
        Assert.Equal(3, r.Count)
        Assert.Equal({"001001", "001003", "001004"}, r.Select(Function(x) CampoRecord(x, "Pezza")))
        Assert.Equal("ART00001", CampoRecord(r(0), "Articolo"))
        Assert.Equal("0000005000", CampoRecord(r(0), "Quantita"))
        Assert.Equal("PR", CampoRecord(r(0), "Causale"))
        Assert.Equal("MAG002", CampoRecord(r(0), "MagIn"))
        Assert.Equal("A01001", CampoRecord(r(0), "Ubicazione"))
        Assert.Equal("ubic  ", CampoRecord(r(1), "Ubicazione"))
        Assert.Equal("A01001", CampoRecord(r(2), "Ubicazione"))
    End Sub

    <Fact>
    Public Sub Prelievo_scatole_con_stampa()
        AvviaProgramma()
        ApriMovimento("Scatole", "Prelievo")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               Scansiona(f.txtUbicazione, "C03001")
               Scansiona(f.txtOper, "1003")
               Scansiona(f.txtOper, "1003")
               Scansiona(f.txtOper, "1004")
               f.txtPrinter.Text = "3"
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Scatola 1003 già definita"))
        Dim r = Ricevuti()
        Assert.Equal({"00001003", "00001004"}, r.Select(Function(x) CampoRecord(x, "Scatola")))
        Assert.Equal("C03001", CampoRecord(r(0), "Ubicazione"))
        Assert.Equal("MAG002", CampoRecord(r(0), "MagIn"))
        Assert.Equal(CampoRecord(r(0), "NrMand"), CampoRecord(r(1), "NrMand"))
        Assert.Equal("000000", CampoRecord(r(0), "Printer") & CampoRecord(r(0), "NrCopie"))
        Assert.Equal("030002E", CampoRecord(r(1), "Printer") & CampoRecord(r(1), "NrCopie") & CampoRecord(r(1), "Flag2"))
    End Sub

    <Fact>
    Public Sub Prelievo_filato_per_barcode_partita_e_bagno()
        AvviaProgramma()
        ApriMovimento("Filato", "Prelievo")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               Scansiona(f.txtOper, "100001")
               Scansiona(f.txtKg, "30")
               f.txtNrConf.Text = "3"
               f.btnAdd.PerformClick()
               Scansiona(f.txtPartita, "123")
               Assert.True(f.dgF.Visible)
               f.dgF.Focus()
               f.dgF.CurrentRowIndex = 1
               GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.dgF, {EventArgs.Empty})
               Scansiona(f.txtKg, "5")
               f.btnAdd.PerformClick()
               Scansiona(f.txtBagno, "999")
               Scansiona(f.txtBagno, "47")
               Scansiona(f.txtKg, "6")
               f.btnAdd.PerformClick()
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Nessun filato trovato"))
        Dim r = Ricevuti()
        Assert.Equal(3, r.Count)
        Assert.Equal({"C03001", "C03002", "C03002"}, r.Select(Function(x) CampoRecord(x, "Ubicazione")))
        Assert.Equal({"000123", "000123", "000125"}, r.Select(Function(x) CampoRecord(x, "Partita")))
        Assert.Equal({"0000003000", "0000000500", "0000000600"}, r.Select(Function(x) CampoRecord(x, "Quantita")))
        Assert.Equal("FIL00002", CampoRecord(r(2), "Articolo"))
        Assert.Equal("00003MAG002MAG001", CampoRecord(r(0), "Colli") & CampoRecord(r(0), "MagIn") & CampoRecord(r(0), "MagOut"))
    End Sub

    <Fact>
    Public Sub Prelievo_subbi()
        AvviaProgramma()
        ApriMovimento("Subbi", "Prelievo")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
               Scansiona(f.txtUbicazione, "B02001")
               Scansiona(f.txtOper, "299")
               Scansiona(f.txtOper, "201")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Codice Subbio 000299 non definito"))
        Dim r = Ricevuti()
        Assert.Equal(1, r.Count)
        Assert.Equal("000201ART00001", CampoRecord(r(0), "Partita") & CampoRecord(r(0), "Articolo"))
        Assert.Equal("0000012000", CampoRecord(r(0), "Quantita"))
        Assert.Equal("0150000", CampoRecord(r(0), "Metri"))
        Assert.Equal("B02001MAG002MAG001", CampoRecord(r(0), "Ubicazione") & CampoRecord(r(0), "MagIn") & CampoRecord(r(0), "MagOut"))
    End Sub

    <Fact>
    Public Sub Invio_pezze_in_lavorazione_con_velocizza()
        AvviaProgramma()
        ApriMovimento("Pezze", "Invio")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Prelievo)()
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
        Assert.Equal({"001001", "001002"}, r.Select(Function(x) CampoRecord(x, "Pezza")))
        Assert.Equal("TR", CampoRecord(r(0), "Causale"))
        Assert.Equal("MAG002", CampoRecord(r(0), "MagIn"))
        Assert.Equal("I ", CampoRecord(r(0), "Flag1") & CampoRecord(r(0), "Flag2"))
        Assert.Equal("IE", CampoRecord(r(1), "Flag1") & CampoRecord(r(1), "Flag2"))
        Assert.Equal("010002", CampoRecord(r(1), "Printer") & CampoRecord(r(1), "NrCopie"))
        Assert.Equal(Format(Now, "ddMMyy"), CampoRecord(r(1), "DataMand"))
        Assert.Equal(CampoRecord(r(0), "NrMand"), CampoRecord(r(1), "NrMand"))
    End Sub

End Class
