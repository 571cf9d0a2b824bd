''' <summary>Carico/scarico campionario (Frm_ArtCol).</summary>
Public Class ArtColTests

    ''' <summary>
    ''' Loads two samples through Frm_ArtCol, the first with printing ticked, and checks the hub's
    ''' records only after Ui has returned, since Ui waits for the UI action to finish.
    ''' </summary>
    <Fact>
    Public Sub Carico_campionario_con_stampa_e_barcode_errato()
        AvviaProgramma()
        ApriMovimento("ArtCol", "Carico")
        Ui(Sub()
               Dim f = Aperto(Of Frm_ArtCol)()
               ' The 13-character code is refused with a length message; the 14-character code
               ' typed next is accepted.
               Scansiona(f.txtCod, "ART0000100000")
               Assert.True(Messaggio("Lunghezza barcode 'ART0000100000'"))
               ' A code typed and left (no Enter) is looked up when the field loses the focus.
               f.txtCod.Focus()
               f.txtCod.Text = "ART00001000001"
               f.txtQta.Focus()
               Assert.Equal("12", f.txtQtaOrig.Text)
               f.chkStampa.Checked = True
               ' A quantity of 5 comes out in field 28 as 0000000500: ten digits with two implied
               ' decimals, just as the 3 below becomes 0000000300.
               Scansiona(f.txtQta, "5")
               ' Not in the warehouse's samples: a load starts from 0 metres.
               Scansiona(f.txtCod, "ART00002000001")
               Assert.Equal("0", f.txtQtaOrig.Text)
               Scansiona(f.txtQta, "3")
               Assert.Equal(2, CType(f.dgArtCol.DataSource, DataTable).Rows.Count)
               f.btnInvia.PerformClick()
           End Sub)
        Dim r = Ricevuti()
        Assert.Equal(2, r.Count)
        Assert.Equal("A0", Campo(r(0), 3) & Campo(r(0), 4))
        ' Fields 15 and 16 are 8 and 6 characters wide, so the scanned code splits into ART00001
        ' and 000001.
        Assert.Equal("ART00001000001", Campo(r(0), 15) & Campo(r(0), 16))
        Assert.Equal("0000000500", Campo(r(0), 28))
        Assert.Equal("MAG001", Campo(r(0), 31))
        Assert.Equal("S", Campo(r(0), 35))
        Assert.Equal("ART00002000001", Campo(r(1), 15) & Campo(r(1), 16))
        Assert.Equal("0000000300", Campo(r(1), 28))
        Assert.Equal(" ", Campo(r(1), 35))
    End Sub

End Class
