Imports System.IO
Imports MovMag.MovPalmDataSetTableAdapters

''' <summary>Sending records to Bradaren (tx2protex), the local queue, and the RDA path.</summary>
Public Class InvioTests

    <Fact>
    Public Sub Record_inviato_o_accodato_e_poi_inviato_dalla_coda()
        AvviaProgramma()
        Login("ADMIN", "1")
        Dim inviato As Boolean
        Ui(Sub() inviato = invio_riga_bradaren("REC-A"))
        Assert.True(inviato)
        Assert.Equal({"REC-A"}, Ricevuti())
        Assert.Equal("ADM", Hub("select utente from Ricevuti").Rows(0)(0))

        FermaHub()
        Ui(Sub()
               inviato = invio_riga_bradaren("REC-B")
               invio_riga_bradaren("REC-C")
           End Sub)
        Assert.False(inviato)
        Assert.Equal({"0:REC-B", "1:REC-C"}, Coda())

        AvviaHub()
        ScriviConfig()
        Ui(Sub()
               Cfg.sConcentratore = HubConnString
               invia_dati_a_Bradaren(False)
           End Sub)
        Assert.Equal({"REC-B", "REC-C"}, Ricevuti())
        Assert.Empty(Coda())
    End Sub

    <Fact>
    Public Sub Percorso_RDA_avvio_ricerca_e_invio()
        AvviaProgramma(url:="http://127.0.0.1/rda")
        Assert.True(bOpImporta)
        Login("ADMIN", "1")
        Ui(Sub() Assert.NotNull(Aperto(Of Frm_Menu_operazioni)()))
        Dim ds As New MovPalmDataSet
        Ui(Sub()
               Assert.True(esegui_Pull("PezzaTest 001,001001", ds.Tab_Appoggio))
               Assert.Equal(1, get_nr_righe(ds.Tab_Appoggio))
               Assert.True(invio_riga_bradaren("REC-RDA"))
           End Sub)
        Assert.Equal({"REC-RDA"}, Ricevuti())

        FermaHub()
        Ui(Sub() Assert.False(invio_riga_bradaren("REC-PERSO")))
        Assert.Equal({"0:REC-PERSO"}, Coda())
        Ui(Sub() Scrivi.Close())
        Assert.Contains("errore invio_riga_bradaren nr.", File.ReadAllText("/configurazione/MovMag.log"))
    End Sub

End Class
