''' <summary>Carico/scarico subbi (Frm_CaricoScarico): the hub's GAS beams change.</summary>
Public Class CaricoScaricoTests

    ''' <summary>
    ''' Sends beam 301 out to supplier 101, goes back with Esc to the movements menu, loads beam
    ''' 302, and checks the hub's SubbiGAS rows instead of received records.
    ''' </summary>
    <Fact>
    Public Sub Scarico_al_fornitore_poi_carico_dal_menu()
        AvviaProgramma()
        ApriMovimento("Subbi", "Scarico")
        Ui(Sub()
               Dim f = Aperto(Of Frm_CaricoScarico)()
               Scansiona(f.txtFornitore, "999")
               ' The supplier code is padded to six digits in the message, and the beam code below
               ' to ten.
               Assert.True(Messaggio("Fornitore 000999 errato"))
               Scansiona(f.txtFornitore, "101")
               Assert.Equal("Tessitura Rossi", f.txtDescrFornitore.Text)
               Scansiona(f.txtSubbio, "399")
               Assert.True(Messaggio("Subbio 0000000399 errato"))
               Scansiona(f.txtSubbio, "301")
               f.btnInvia.PerformClick()
               ' Back to the movements menu, then Carico.
               GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {New KeyPressEventArgs(ChrW(27))})
           End Sub)
        Ui(Sub() Premi(Aperto(Of Frm_Menu_Movimenti)(), "Carico"))
        Ui(Sub()
               Dim f = Aperto(Of Frm_CaricoScarico)()
               Assert.Equal("Carico subbi", f.Text)
               Scansiona(f.txtSubbio, "302")
               f.btnInvia.PerformClick()
           End Sub)
        Dim oggi = DataGiulianoA()
        Dim subbi = Hub("select codice, stato, fornitore, data from SubbiGAS order by codice")
        ' Both rows carry supplier 000101 and today's date as DataGiulianoA gives it; S marks the
        ' beam sent out and C the one loaded.
        Assert.Equal({"0000000301", "S", "000101", oggi}, subbi.Rows(0).ItemArray.Select(Function(x) CStr(x)))
        Assert.Equal({"0000000302", "C", "000101", oggi}, subbi.Rows(1).ItemArray.Select(Function(x) CStr(x)))
        ' Neither movement adds a record to Ricevuti.
        Assert.Empty(Ricevuti())
    End Sub

End Class
