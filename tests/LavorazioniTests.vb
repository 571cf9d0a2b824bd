''' <summary>Lavorazioni: start and finish on machine 2901 (Frm_Lavorazioni).</summary>
Public Class LavorazioniTests

    <Fact>
    Public Sub Inizio_e_fine_lavorazione_poi_indietro()
        AvviaProgramma()
        Login("ADMIN", "1")
        ' Lavorazioni has one movement: its form opens from the operations menu.
        Ui(Sub() Premi(Aperto(Of Frm_Menu_operazioni)(), "Lavorazioni"))
        Ui(Sub()
               Dim f = Aperto(Of Frm_Lavorazioni)()
               Dim lista = CType(f.dgDsp.DataSource, DataTable)
               Assert.Equal("Lav.: 2", f.lblNrLav.Text)
               Scansiona(f.txtDsp, "A999")
               Assert.True(Messaggio("Disp.A999 non esiste"))
               Scansiona(f.txtDsp, "A100")
               Assert.True(Messaggio("Confermi inizio lav. A100 ?"))
               ' The first step, of another group, was worked in full: this group's open step is
               ' offered (and declined).
               Risposte.Enqueue(DialogResult.No)
               Scansiona(f.txtDsp, "A105")
               Assert.True(Messaggio("Confermi inizio lav. A105 ?"))
               Assert.Equal("A100", lista.Rows(0)("Disp."))
               Scansiona(f.txtDsp, "A200")
               Assert.True(Messaggio("Confermi fine lav. A200 ?"))
               Assert.Equal("Lav.: 2", f.lblNrLav.Text)
           End Sub)
        Dim aperte = Hub("select num, lavorazione, lav_dopo, prg_dopo from LavAperte order by num")
        Assert.Equal({"100|10|20|2", "201|10|0|0"}, aperte.Rows.Cast(Of DataRow).Select(Function(x) String.Join("|", x.ItemArray)))
        Dim fase = Hub("select saldata, metriLav from LavFasi where num = '200'").Rows(0)
        Assert.Equal("1|120", String.Join("|", fase.ItemArray))
        ' A device with its progressive number after the dot: the number is what comes before it.
        Ui(Sub()
               Dim f = Aperto(Of Frm_Lavorazioni)()
               Scansiona(f.txtDsp, "A100.2")
               Assert.Equal("A100.2", CType(f.dgDsp.DataSource, DataTable).Rows(0)("Disp."))
           End Sub)
        ' The back key closes this form and shows the operations menu.
        Ui(Sub() GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Aperto(Of Frm_Lavorazioni)(), {New KeyPressEventArgs(ChrW(27))}))
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_Lavorazioni)())
               Assert.NotNull(Aperto(Of Frm_Menu_operazioni)())
           End Sub)
    End Sub

End Class
