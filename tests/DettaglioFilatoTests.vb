Imports System.Reflection

''' <summary>Dettaglio filati: look-up and relocation (Frm_dettaglioFilato).</summary>
Public Class DettaglioFilatoTests

    <Fact>
    Public Sub Ricerca_per_ubicazione_e_filato_spostamento_e_indietro()
        AvviaProgramma()
        ApriMovimento("Filato", "Dati di dettaglio")
        Ui(Sub()
               Dim f = Aperto(Of Frm_dettaglioFilato)()
               ' A tap on the list before any search opens nothing.
               Clicca(f.dgF)
               Assert.False(f.panelUbic.Visible)
               Scansiona(f.txtUbicazione, "Z99999")
               Assert.True(Messaggio("Codice ubicazione Z99999 errato"))
               ' A yarn barcode lists every place its lot lies.
               Scansiona(f.txtFilato, "000000100001")
               Dim righe = CType(f.dgF.DataSource, DataTable)
               Assert.Equal(3, righe.Rows.Count)
               Assert.Equal("E01001", righe.Rows(2)("Ubicaz."))
               Scansiona(f.txtUbicazione, "C03001")
               Assert.Equal(2, righe.Rows.Count)
               Assert.Equal("000124", righe.Rows(1)("Partita"))
               f.dgF.Visible = True
               f.dgF.CurrentRowIndex = 0
               ' The row picked shows its X at once.
               Assert.True(Ridipinge(f.dgF, Sub() Clicca(f.dgF)))
               Assert.Equal("100", f.txtKg.Text)
               f.txtUbicNew.Text = "C03002"
               f.txtKg.Text = "40"
               f.txtNr.Text = "4"
               f.btnInvia.PerformClick()
           End Sub)
        Dim r = Ricevuti().Single()
        ' Operation F, movement P, causale CU, mandate I; the lot moves to C03002 in MAG001.
        Assert.Equal("FPCUI", Campo(r, 3) & Campo(r, 4) & Campo(r, 5) & Campo(r, 6))
        Assert.Equal("FIL00001 000000 000123 000045 RO", String.Join(" ", {15, 16, 17, 18, 19}.Select(Function(n) Campo(r, n))))
        Assert.Equal("0000004000 00004 C03002 MAG001 MAG001", String.Join(" ", {28, 29, 30, 31, 32}.Select(Function(n) Campo(r, n))))
        ' The back key closes this form and shows the movements menu.
        Ui(Sub()
               Dim f = Aperto(Of Frm_dettaglioFilato)()
               GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {New KeyPressEventArgs(ChrW(27))})
           End Sub)
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_dettaglioFilato)())
               Assert.NotNull(Aperto(Of Frm_Menu_Movimenti)())
           End Sub)
        Assert.False(Messaggio("chiudi_movimento"))
    End Sub

End Class
