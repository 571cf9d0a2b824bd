Imports System.Reflection

''' <summary>The fields of the record crea_dati_bradaren builds (Mod_InvioBradaren.vb), for the tests.</summary>
Friend Module Tracciato

    Private ReadOnly Larghezze As Integer() = {3, 3, 3, 1, 1, 2, 1, 8, 6, 1, 1, 8, 3, 3, 6, 8, 6, 6, 6, 2, 6, 8, 6, 6, 6, 1, 4, 6, 10, 5, 6, 6, 6, 1, 1, 1, 1, 8, 4, 10, 12, 8, 6, 8, 6, 2, 4, 7, 8, 6}

    ''' <summary>Field n of the record (its index in sVettDati).</summary>
    Public Function CampoTx(ByVal record As String, ByVal n As Integer) As String
        Return record.Substring(Larghezze.Take(n).Sum(), Larghezze(n))
    End Function

    ''' <summary>Fields n of the record joined by "|".</summary>
    Public Function CampiTx(ByVal record As String, ByVal ParamArray n As Integer()) As String
        Return String.Join("|", n.Select(Function(i) CampoTx(record, i)))
    End Function

End Module

''' <summary>B10 Filati in tessitura, invio and rientro (Frm_FilatiTess).</summary>
Public Class FilatiTessTests

    Private Shared Sub Clic(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Invio_per_lotto_e_rientro_dal_tessitore()
        AvviaProgramma()
        ' Bit 1 of Sistema.InvioFilatiTess: the list is kept by lot (partita and bagno).
        Sys.iInvioFilatiTess = 1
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
               Clic(f.dgArtCol)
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
        Assert.Equal("FT", CampoTx(r, 3) & CampoTx(r, 4))
        Assert.Equal("TR", CampoTx(r, 5))
        Assert.Equal("FIL00001", CampoTx(r, 15))
        Assert.Equal("000124000046", CampoTx(r, 17) & CampoTx(r, 18))
        Assert.Equal("000201", CampoTx(r, 27))
        Assert.Equal("0000003000", CampoTx(r, 28))
        Assert.Equal("MAG002MAG001", CampoTx(r, 31) & CampoTx(r, 32))

        AvviaProgramma()
        ApriMovimento("Filato", "Rientro da tessitura")
        Ui(Sub()
               Dim f = Aperto(Of Frm_FilatiTess)()
               Scansiona(f.txtOper, "000203")
               Dim lista = CType(f.dgArtCol.DataSource, DataTable)
               Assert.Equal(2, lista.Rows.Count)
               f.dgArtCol.CurrentRowIndex = 1
               Clic(f.dgArtCol)
               f.txtQta.Text = "5"
               f.btnOk.PerformClick()
               Assert.Equal("5", lista.Rows(1)("Prel"))
               f.btnInvia.PerformClick()
           End Sub)
        r = Ricevuti().Single()
        Assert.Equal("FE", CampoTx(r, 3) & CampoTx(r, 4))
        Assert.Equal("RI", CampoTx(r, 5))
        Assert.Equal("FIL00002", CampoTx(r, 15))
        Assert.Equal("000125000047", CampoTx(r, 17) & CampoTx(r, 18))
        Assert.Equal("000203", CampoTx(r, 27))
        Assert.Equal("0000000500", CampoTx(r, 28))
        Assert.Equal("MAG001MAG002", CampoTx(r, 31) & CampoTx(r, 32))
    End Sub

End Class
