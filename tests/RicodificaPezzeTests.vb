''' <summary>Pieces of a company with Sistema.TipoPezza "A": the base-36 coding and its inverse.</summary>
Public Class RicodificaPezzeTests

    <Fact>
    Public Sub Pezza_alfanumerica_inviata_codificata_e_riletta_come_numero()
        AvviaProgramma()
        Hub("update Sistema set TipoPezza = 'A'")
        Hub("update Pezze set pezza = '0000RT' where pezza = '001001'")
        Ui(Sub() Assert.True(rileggi_tabella_sistema()))
        ApriMovimento("Pezze", "Stoccaggio")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Stoccaggio)()
               Scansiona(f.txtUbicazione, "A01001")
               Scansiona(f.txtOper, "1001")
           End Sub)

        ' The hub is not there: the record is queued, and the list of records for Bradaren
        ' shows its piece number again.
        FermaHub()
        Ui(Sub() Aperto(Of Frm_Stoccaggio)().btnInvia.PerformClick())
        sNomeAnagrafica = "ConnessioneAssenteBradaren"
        Risposte.Enqueue(DialogResult.No)
        Ui(Sub()
               Dim a As New Frm_Anagrafica
               a.Show()
               a.DG.CurrentRowIndex = 0
               Clicca(a.DG)
           End Sub)
        Assert.True(Messaggio("Pezza 1001"))

        ' Sent from the queue, the record carries the piece's code.
        AvviaHub()
        Ui(Sub()
               Cfg.sConcentratore = HubConnString
               invia_dati_a_Bradaren(False)
           End Sub)
        Assert.Equal("0000RT", Campo(Ricevuti().Single, 14))
    End Sub

End Class
