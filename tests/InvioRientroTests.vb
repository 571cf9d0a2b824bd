Imports MovMag.MovPalmDataSetTableAdapters

''' <summary>Rientro pezze and Subbi invio/rientro (Frm_InvioRientro).</summary>
Public Class InvioRientroTests

    ''' <summary>
    ''' The test scans an unknown piece and then two known ones, sends them and presses Bolla twice.
    ''' Later, with the hub stopped, a piece that was already sent is scanned and sent again, and it
    ''' must land in the queue exactly once.
    ''' </summary>
    <Fact>
    Public Sub Rientro_pezze_con_bolla_e_pezza_accodata_una_volta()
        AvviaProgramma()
        ApriMovimento("Pezze", "Rientro in magazzino")
        Ui(Sub()
               Dim f = Aperto(Of Frm_InvioRientro)()
               ' 9999 is expected to be refused with "Pezza non esiste", so only 1005 and 1006
               ' reach the hub, in that order.
               Scansiona(f.txtOper, "9999")
               Scansiona(f.txtOper, "1005")
               Scansiona(f.txtOper, "1006")
               f.btnInvia.PerformClick()
               f.btnBolla.PerformClick()
               f.btnBolla.PerformClick()
           End Sub)
        Assert.True(Messaggio("Pezza non esiste"))
        Dim r = Ricevuti()
        ' Field 14 carries the piece number, zero-padded to six digits.
        Assert.Equal({"001005", "001006"}, r.Select(Function(x) Campo(x, 14)))
        Assert.Equal("RI|R|MAG001|MAG002|0003000|0000001100", Campi(r(0), 5, 6, 31, 32, 47, 28))
        ' Field 35 marks the first record with S and the last with E.
        Assert.Equal({"S", "E"}, r.Select(Function(x) Campo(x, 35)))
        ' This compares concatenations, so it holds when both records share field 48 and the
        ' second also has today's date, as ddMMyy, in field 49.
        Assert.Equal(Campo(r(0), 48) & Format(Now, "ddMMyy"), Campo(r(1), 48) & Campo(r(1), 49))
        ' The expected bill number is the first received row's id plus 900000; for example, id 1
        ' gives 900001.
        Dim bolla = Hub("select id from Ricevuti order by id").Rows(0)(0) + 900000
        Assert.True(Messaggio("Ultimo nr. bolla (2 pezze, data " & Format(Now, "ddMMyy") & ") : " & bolla))

        Ui(Sub() Scansiona(Aperto(Of Frm_InvioRientro)().txtOper, "1006"))
        ' With the hub stopped, the next send cannot reach it, so its record goes to the local
        ' queue.
        FermaHub()
        Ui(Sub() Aperto(Of Frm_InvioRientro)().btnInvia.PerformClick())
        Dim q = Coda()
        Assert.Equal(1, q.Count)
        ' Each queued row has two characters before the record itself, so they are stripped before
        ' field 14 is read.
        Assert.Equal("001006", Campo(q(0).Substring(2), 14))
    End Sub

    <Fact>
    Public Sub Subbi_invio_in_tessitura_e_rientro_da_orditura()
        AvviaProgramma()
        ApriMovimento("Subbi", "Invio in tessitura")
        Ui(Sub()
               Dim f = Aperto(Of Frm_InvioRientro)()
               Scansiona(f.txtOper, "203")
               Scansiona(f.txtOper, "201")
               f.txtNrMand.Text = "123"
               ' No loom yet: the beam is refused.
               f.btnAdd.PerformClick()
               Assert.True(Messaggio("Dati incompleti"))
               ' Add was refused while no loom was chosen; index 1 selects the loom that the
               ' record shows as T002 in field 26.
               f.boxTel.SelectedIndex = 1
               f.btnAdd.PerformClick()
               f.btnInvia.PerformClick()
           End Sub)
        ' Only beam 201 gets through: the assertion below finds a single record, and its field 27
        ' is 000201.
        Assert.True(Messaggio("Disposizione non esiste"))
        Dim r = Ricevuti()
        Assert.Equal(1, r.Count)
        Assert.Equal("000201|TR|T|MAG002|MAG001|T002", Campi(r(0), 27, 5, 6, 31, 32, 26))
        ' Mandate 123 is zero-padded to eight digits in field 48, and today's date goes in field
        ' 49.
        Assert.Equal("00000123|" & Format(Now, "ddMMyy"), Campi(r(0), 48, 49))

        ' After the restart, Ricevuti is read from its first row and holds only this movement's
        ' record for beam 203.
        AvviaProgramma()
        ApriMovimento("Subbi", "Rientro da orditura")
        Ui(Sub()
               Dim f = Aperto(Of Frm_InvioRientro)()
               Scansiona(f.txtOper, "203")
               f.btnInvia.PerformClick()
           End Sub)
        r = Ricevuti()
        Assert.Equal("000203|RI|O|MAG001|MAG002|0120000|0000010000", Campi(r(0), 27, 5, 6, 31, 32, 47, 28))

        ' Where it is configured, Rientro da tessitura of beams opens this form too.
        AvviaProgramma()
        ' These rows configure movement 7/11, and importa_tabelle_utenti reloads them before the
        ' menu is opened.
        Hub("insert into GestioneCampi values (7,11,1,'magazzino_in','s','s','n','s','MAG001',NULL), (7,11,1,'magazzino_out','s','s','n','s',NULL,NULL)")
        Hub("insert into InvioRientro values (7,11,'Rientro subbi da tessitura',0,'R','RI','TR','SubbioRientroOrd','MAG001','MAG002',1,0,0)")
        Ui(Sub() importa_tabelle_utenti())
        ApriMovimento("Subbi", "Rientro da tessitura")
        Ui(Sub()
               Dim f = Aperto(Of Frm_InvioRientro)()
               Scansiona(f.txtOper, "203")
               f.btnInvia.PerformClick()
           End Sub)
        ' Single requires exactly one record, with operation B, movement E and causale RI in
        ' fields 3 to 5.
        Assert.Equal("000203|B|E|RI", Campi(Ricevuti().Single, 27, 3, 4, 5))
    End Sub

End Class
