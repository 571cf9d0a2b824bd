''' <summary>Rientro scatole by order and by disposition (Frm_RientroScatole).</summary>
Public Class RientroScatoleTests

    Private Sub Scatole(ByVal ordine As String, ByVal da As String, ByVal a As String)
        Ui(Sub()
               Dim f = Aperto(Of Frm_RientroScatole)()
               If ordine = "" Then Clicca(f.chkDispo) Else Scansiona(f.txtOrdDsp, ordine)
               Scansiona(f.txtBolla, "4521")
               Scansiona(f.txtDataBolla, Format(Now, "ddMMyy"))
               Scansiona(f.txtUbic, "D01001")
               Scansiona(f.txtScatolaDa, da)
               Scansiona(f.txtScatolaA, a)
               f.btnInvia.PerformClick()
           End Sub)
    End Sub

    <Fact>
    Public Sub Rientro_scatole_per_ordine_e_per_disposizione()
        AvviaProgramma()
        ApriMovimento("Scatole", "Rientro in magazzino")
        ' Ticked and unticked again, the form takes an order.
        Ui(Sub()
               Dim f = Aperto(Of Frm_RientroScatole)()
               Clicca(f.chkDispo)
               Clicca(f.chkDispo)
               Assert.True(f.txtOrdDsp.Enabled)
               Scansiona(f.txtOrdDsp, "499")
           End Sub)
        Assert.Equal(1, Messaggi.Where(Function(m) m.Contains("Ordine 000499 non trovato")).Count)
        Scatole("401", "2001", "2003")
        Dim r = Ricevuti()
        Assert.Equal({"00002001", "00002002", "00002003"}, r.Select(Function(x) Campo(x, 21)))
        Assert.Equal({"0001", "0001", "0002"}, r.Select(Function(x) Campo(x, 26)))
        Assert.Equal({"S", " ", "E"}, r.Select(Function(x) Campo(x, 35)))
        Assert.Equal("CAPO0001|000002|0000001200|D01001|MAG001|000401", Campi(r(0), 15, 16, 28, 30, 31, 23))
        Assert.Equal("00004521|" & Format(Now, "ddMMyy"), Campi(r(0), 48, 49))

        ' Then, in the same form, a disposition: its boxes go against its own lines, not the
        ' order's (box 2011 would exceed the order's line 1, already full).
        Scatole("", "2011", "2012")
        r = Ricevuti().Skip(3).ToList
        Assert.Equal({"00002011", "00002012"}, r.Select(Function(x) Campo(x, 21)))
        Assert.Equal("R|00000501|000000|000002|0000000900", Campi(r(0), 10, 11, 23, 16, 28))
        Assert.Equal("000001|0000000600", Campi(r(1), 16, 28))
        Assert.False(Messaggio("Qta teorica"))

        ' Under RDA a disposition's box is looked up by the text of the call.
        AvviaProgramma(url:="http://127.0.0.1/rda")
        ApriMovimento("Scatole", "Rientro in magazzino")
        Scatole("", "2011", "2011")
        Assert.Equal("00002011", Campo(Ricevuti().Single, 21))
    End Sub

End Class
