''' <summary>Filati in tessitura, invio and rientro (Frm_FilatiTess).</summary>
Public Class FilatiTessTests


    <Fact>
    Public Sub Invio_per_lotto_e_rientro_dal_tessitore()
        AvviaProgramma()
        ' Bit 1 of Sistema.InvioFilatiTess: the list is kept by lot (partita and bagno).
        Hub("update Sistema set InvioFilatiTess = 1")
        Ui(Sub() rileggi_tabella_sistema())
        ApriMovimento("Filato", "Invio in tessitura")
        Ui(Sub()
               Dim f = Aperto(Of Frm_FilatiTess)()
               Scansiona(f.txtOper, "000299")
               Assert.True(Messaggio("Dispo 000299 non esiste"))
               Scansiona(f.txtOper, "000201")
               Dim lista = CType(f.dgArtCol.DataSource, DataTable)
               Assert.Equal(3, lista.Rows.Count)
               Assert.Equal("000124", lista.Rows(2)("Partita"))
               Assert.Equal("10", lista.Rows(0)("Prel"))
               ' The list row of lot 000124 shows where that lot lies.
               f.dgArtCol.CurrentRowIndex = 2
               Clicca(f.dgArtCol)
               Assert.True(f.dgUbicaz.Visible)
               Dim posti = CType(f.dgUbicaz.DataSource, DataTable)
               Assert.Equal(1, posti.Rows.Count)
               Assert.Equal("C03001", posti.Rows(0)("Ubicazione"))
               f.btnNoUbicaz.PerformClick()
               Scansiona(f.txtFilato, "000000100002")
               f.txtQta.Text = "30"
               f.btnOk.PerformClick()
               Assert.Equal("30", lista.Rows(2)("Prel"))
               Assert.Equal("10", lista.Rows(0)("Prel"))
               f.btnInvia.PerformClick()
           End Sub)
        Dim r = Ricevuti().Single()
        Assert.Equal("FT", Campo(r, 3) & Campo(r, 4))
        Assert.Equal("TR", Campo(r, 5))
        Assert.Equal("FIL00001", Campo(r, 15))
        Assert.Equal("000124000046", Campo(r, 17) & Campo(r, 18))
        Assert.Equal("000201", Campo(r, 27))
        Assert.Equal("0000003000", Campo(r, 28))
        Assert.Equal("MAG002MAG001", Campo(r, 31) & Campo(r, 32))

        ' A lot on two pieces: each scan takes what the first piece has left, then the second.
        Hub("insert into FilatiTelata values ('001','000201','002004','FIL00001','000000','Naturale',30,'000124','000046','RO','000601')")
        Ui(Sub()
               Dim f = Aperto(Of Frm_FilatiTess)()
               Scansiona(f.txtOper, "000201")
               Dim pezze = CType(f.dgPezze.DataSource, DataTable)
               For Each kg In {"10", "5", "25"}
                   Assert.Equal("0", pezze.Rows(3)("Prel").ToString)
                   Scansiona(f.txtFilato, "000000100002")
                   f.txtQta.Text = kg
                   f.btnOk.PerformClick()
               Next
               Assert.Equal("30|10", pezze.Rows(2)("Prel") & "|" & pezze.Rows(3)("Prel"))
           End Sub)

        AvviaProgramma()
        ApriMovimento("Filato", "Rientro da tessitura")
        Ui(Sub()
               Dim f = Aperto(Of Frm_FilatiTess)()
               ' A tap on the empty list opens nothing; Tabs from Dispo don't reach the grid behind it.
               Tocca(f.dgArtCol, 20, 30)
               Assert.False(f.pnlFilato.Visible)
               For i = 1 To 4
                   Tasto(f, Keys.Tab)
               Next
               Scansiona(f.txtOper, "000203")
               Dim lista = CType(f.dgArtCol.DataSource, DataTable)
               Assert.Equal(2, lista.Rows.Count)
               For Each riga In {1, 0, 0}
                   ToccaRiga(f.dgArtCol, riga)
                   ' The quantity typed after the tap; the chosen row shows it.
                   Assert.True(Ridipinge(f.dgArtCol, Sub() Scansiona(CType(f.ActiveControl, TextBox), "5")))
               Next
               Assert.Equal("5", lista.Rows(1)("Prel"))
               f.btnInvia.PerformClick()
           End Sub)
        Dim tutti = Ricevuti()
        r = tutti(2)
        Assert.Equal("FE", Campo(r, 3) & Campo(r, 4))
        Assert.Equal("RI", Campo(r, 5))
        Assert.Equal("FIL00002", Campo(r, 15))
        Assert.Equal("000125000047", Campo(r, 17) & Campo(r, 18))
        ' Packing and order of the yarn as the hub gave them.
        Assert.Equal("RO|000603", Campi(r, 19, 20))
        Assert.Equal("000203", Campo(r, 27))
        Assert.Equal("0000000500", Campo(r, 28))
        Assert.Equal("MAG001MAG002", Campo(r, 31) & Campo(r, 32))
        ' Three rows: the first opens the group, the last closes it.
        Assert.Equal({"S", " ", "E"}, tutti.Select(Function(x) Campo(x, 35)))
    End Sub

End Class
