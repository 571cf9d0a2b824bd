''' <summary>Taglie (Frm_Taglie), Vendita capi per ubicazione (Frm_VenditaMali).</summary>
Public Class TaglieTests

    ' Record positions (crea_dati_bradaren, txRecord "PAL", ditta "001", sigla "ABC").
    Private Const pOper = 9, pMov = 10, pArt = 50, pCol = 58, pQta = 121, pUbic = 136, pMagIn = 142, pFlag3 = 157, pTaglia = 166

    <Fact>
    Public Sub Taglie_capi_spostati_arrivano_con_tx2Server()
        AvviaProgramma()
        ApriMovimento("Taglie", "Stoccaggio")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Taglie)()
               Assert.Equal("MAG001", f.boxMagIn.Text.Substring(0, 6))
               Scansiona(f.txtUbic, "d01002")
               Scansiona(f.txtCapo, "800000000099")
               Scansiona(f.txtCapo, "800000000011")
               ' The same garment again: its row shows the new quantity.
               Assert.True(Ridipinge(f.dgCapi, Sub() Scansiona(f.txtCapo, "800000000011")))
               Scansiona(f.txtCapo, "800000000021")
               Assert.Equal("Invia 2", f.btnInvia.Text)
               f.btnInvia.PerformClick()
               ' A tap on a column header leaves the list as it is: the row tapped next is removed.
               Scansiona(f.txtCapo, "800000000011")
               Scansiona(f.txtCapo, "800000000021")
               Dim intestazione = f.dgCapi.GetCellBounds(0, 1)
               Tocca(f.dgCapi, intestazione.X + 2, intestazione.Y - 4)
               ToccaRiga(f.dgCapi, 1)
               f.btnRemove.PerformClick()
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Articolo CAPO0001 Taglia M"))
        Assert.True(Messaggio("Codice Capo 800000000099 non definito"))
        Assert.Equal(New String() {"tx2Server", "tx2Server", "tx2Server"}, Hub("select procedura from Ricevuti order by id").Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))).ToArray)
        Dim r = Ricevuti()
        ' The oldest row first: CAPO0001 colour 000002 size M (position 1, from 0) twice.
        Assert.Equal("TS", r(0).Substring(pOper, 1) & r(0).Substring(pMov, 1))
        Assert.Equal("CAPO0001000002", r(0).Substring(pArt, 8) & r(0).Substring(pCol, 6))
        Assert.Equal("0000000200", r(0).Substring(pQta, 10))
        Assert.Equal("D01002MAG001", r(0).Substring(pUbic, 6) & r(0).Substring(pMagIn, 6))
        Assert.Equal("1", r(0).Substring(pFlag3, 1))
        Assert.Equal("M   ", r(0).Substring(pTaglia, 4))
        Assert.Equal("CAPO0002000001", r(1).Substring(pArt, 8) & r(1).Substring(pCol, 6))
        Assert.Equal("0000000100", r(1).Substring(pQta, 10))
        Assert.Equal("44  ", r(1).Substring(pTaglia, 4))
        Assert.Equal("CAPO0002000001", r(2).Substring(pArt, 8) & r(2).Substring(pCol, 6))
    End Sub

    <Fact>
    Public Sub Vendita_capi_presi_da_una_ubicazione()
        AvviaProgramma()
        Hub("insert into CapiGiacenze values ('001','MAG001','D01003','CAPO0001','000003',0,6),('001','MAG001','D01003','CAPO0001','000003',1,3)," &
            "('001','MAG001','D01003','CAPO0001','000003',3,2),('001','MAG001','D01003','CAPO0001','000004',0,7),('001','MAG001','D01003','CAPO0002','000001',2,4)")
        ApriMovimento("Taglie", "Vendita")
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_Taglie)())
               Dim f = Aperto(Of Frm_VenditaMali)()
               Dim ubic = TuttiControlli(f).OfType(Of TextBox).First(Function(t) t.Name = "txtUbic")
               ' A tap on the list before a location is scanned does nothing.
               Clicca(f.dgCapi)
               Scansiona(ubic, "A01001")
               Scansiona(ubic, "D01001")
               Assert.Equal(2, CType(f.dgCapi.DataSource, DataTable).Rows.Count)
               ' The second row (size L, 3 garments): only 2 taken, sent alone; then all.
               f.dgCapi.CurrentRowIndex = 1
               Clicca(f.dgCapi)
               f.numQta.Value = 2
               f.btnOkCapo.PerformClick()
               f.btnInvio.PerformClick()
               f.btnInviaTutti.PerformClick()
               ' A location of five rows scrolled to its last: that row sent alone, then a tap on
               ' the second picks it, sent alone.
               Scansiona(ubic, "D01003")
               f.dgCapi.CurrentRowIndex = 4
               For Each riga In {4, 1}
                   ToccaRiga(f.dgCapi, riga)
                   f.numQta.Value = 2
                   f.btnOkCapo.PerformClick()
                   f.btnInvio.PerformClick()
               Next
               Indietro(f)
               Assert.Null(Aperto(Of Frm_VenditaMali)())
               Assert.NotNull(Aperto(Of Frm_Menu_Movimenti)())
           End Sub)
        Assert.True(Messaggio("Nessun capo all'ubicazione A01001"))
        Dim r = Ricevuti()
        Assert.Equal(5, r.Count)
        ' The row changed: size L (position 2) with the 2 taken.
        Assert.Equal("TV", r(0).Substring(pOper, 1) & r(0).Substring(pMov, 1))
        Assert.Equal("CAPO0001000002", r(0).Substring(pArt, 8) & r(0).Substring(pCol, 6))
        Assert.Equal("2".PadLeft(10), r(0).Substring(pQta, 10))
        Assert.Equal("D01001MAG001", r(0).Substring(pUbic, 6) & r(0).Substring(pMagIn, 6))
        Assert.Equal("2", r(0).Substring(pFlag3, 1))
        Assert.Equal("L   ", r(0).Substring(pTaglia, 4))
        ' Then all, read again from the hub, from the last row: L (3), then M (5).
        Assert.Equal("3".PadLeft(10), r(1).Substring(pQta, 10))
        Assert.Equal("M   ", r(2).Substring(pTaglia, 4))
        Assert.Equal("CAPO0002000001|48  ", r(3).Substring(pArt, 8) & r(3).Substring(pCol, 6) & "|" & r(3).Substring(pTaglia, 4))
        Assert.Equal("CAPO0001000003|M   |" & "2".PadLeft(10), r(4).Substring(pArt, 8) & r(4).Substring(pCol, 6) & "|" & r(4).Substring(pTaglia, 4) & "|" & r(4).Substring(pQta, 10))
    End Sub

End Class
