''' <summary>Dettaglio pezza (Frm_dettaglio).</summary>
Public Class DettaglioTests

    ''' <summary>
    ''' A known piece fills the panel with its article, colour, warehouse, place, metres, quality
    ''' and bath; an unknown one hides the panel and shows a message.
    ''' </summary>
    <Fact>
    Public Sub Dettaglio_pezza_mostra_i_dati_e_rifiuta_pezza_sconosciuta()
        AvviaProgramma()
        ApriMovimento("Pezze", "Dati di dettaglio")
        Ui(Sub()
               Dim f = Aperto(Of Frm_dettaglio)()
               Scansiona(f.txtOper, "1003")
               Assert.True(f.Panel1.Visible)
               Assert.Equal("1003", f.txtPezza.Text)
               Assert.Equal("ART00001", f.txtArticolo.Text)
               Assert.Equal("000002", f.txtColore.Text)
               Assert.Equal("MAG001", f.txtMagazzino.Text)
               Assert.Equal("A01002", f.txtUbicazione.Text)
               Assert.Equal("60", f.txtMetri.Text)
               Assert.Equal("A", f.txtQualita.Text)
               Assert.Equal("B00002", f.txtBagno.Text)
               Scansiona(f.txtOper, "9999")
               Assert.False(f.Panel1.Visible)
           End Sub)
        Assert.True(Messaggio("La pezza non esiste o non è possibile prelevarla"))
        ' The look-up sends nothing to the hub.
        Assert.Empty(Ricevuti())
    End Sub

End Class
