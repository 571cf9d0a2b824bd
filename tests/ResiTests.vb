''' <summary>Resi: customer, garments and the "?" panel, sent through tx2Server (Frm_Resi).</summary>
Public Class ResiTests

    <Fact>
    Public Sub Reso_cliente_capi_letti_e_dal_pannello_poi_indietro()
        AvviaProgramma()
        ApriMovimento("Taglie", "Reso")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Resi)()
               f.boxMagOut.SelectedIndex = f.boxMagOut.Items.Cast(Of Object).ToList.FindIndex(Function(x) CStr(x).StartsWith("MAG002"))
               Scansiona(f.txtCliente, "999")
               Assert.True(Messaggio("Codice cliente errato"))
               Scansiona(f.txtCliente, "123")
               Assert.Equal("Cliente Resi Bianchi", f.labCliente.Text)
               Scansiona(f.txtCapo, "800000000011")
               ' Enter again in the customer field keeps the customer accepted.
               Scansiona(f.txtCliente, f.txtCliente.Text)
               Assert.Equal("950123", f.txtCliente.Text)
               ' An unknown garment, then given by article, colour and size in the "?" panel,
               ' which also links its barcode.
               Scansiona(f.txtCapo, "800000000013")
               Assert.True(Messaggio("Codice Capo 800000000013 non definito"))
               f.btnPnlCapo1.PerformClick()
               f.txtArt.Text = "CAPO0001"
               f.txtCol.Text = "2"
               f.txtTag.Text = "XXXL"
               f.btnOkCapo.PerformClick()
               Assert.True(Messaggio("Taglia XXXL non trovata per articolo CAPO0001"))
               Assert.False(Messaggio("TAGLIATT9"))
               f.txtTag.Text = "XL"
               f.numQta.Value = 2
               f.chkBarcode.Checked = True
               f.btnOkCapo.PerformClick()
               Assert.True(Messaggio("Barcode 800000000013 inserito con successo"))
               Assert.Equal(2, CType(f.dgCapi.DataSource, DataTable).Rows.Count)
               f.btnInvia.PerformClick()
           End Sub)
        Assert.Equal({"tx2Server", "tx2Server"}, Hub("select procedura from Ricevuti").Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))))
        Dim r = Ricevuti()
        ' Operation T, movement R, causale RE; article, colour, size and its position from 0 (scanned
        ' or from the panel alike); quantity; from MAG002 to MAG001; mandate number 00 + customer.
        Assert.Equal("T|R|RE|CAPO0001|000002|M   |1|0000000100|MAG001|MAG002|00950123", Campi(r(0), 3, 4, 5, 15, 16, 38, 36, 28, 31, 32, 48))
        Assert.Equal("CAPO0001|000002|XL  |3|0000000200", Campi(r(1), 15, 16, 38, 36, 28))
        Assert.Equal("CAPO000100000203", CStr(Hub("select chiave from CapiBarcode where barcode = '800000000013'").Rows(0)(0)))
        ' The back key closes this form and shows the movements menu.
        Ui(Sub() GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Aperto(Of Frm_Resi)(), {New KeyPressEventArgs(ChrW(27))}))
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_Resi)())
               Assert.NotNull(Aperto(Of Frm_Menu_Movimenti)())
           End Sub)
    End Sub

End Class
