Imports System.IO

''' <summary>Start-up, login, download of the user data.</summary>
Public Class StartupTests

    ''' <summary>
    ''' With an empty database, start-up imports everything and opens the login: the local file
    ''' exists, both users are loaded, at least nine operations are read and the company code is
    ''' "001".
    ''' </summary>
    <Fact>
    Public Sub Avvio_con_db_vuoto_importa_tutto_e_apre_il_login()
        AvviaProgramma(nuovoDb:=True)
        Ui(Sub()
               Dim f = Global.MovMag.My.MyProject.Forms.Frm_Utente
               Assert.True(f.Visible)
               ' The info label must show text other than "Info".
               Assert.NotEqual("Info", f.lblInfo.Text)
               Assert.True(bOpImporta)
           End Sub)
        Assert.True(File.Exists("/configurazione/MovMag.sdf"))
        Dim ds As New MovPalmDataSet
        ' The users are read back through the table adapter rather than the form, so this checks
        ' what the import stored.
        Call New MovPalmDataSetTableAdapters.UtentiTableAdapter().Fill(ds.Utenti)
        Assert.Equal(2, ds.Utenti.Rows.Count)
        Assert.True(max_num_operazioni >= 9)
        Assert.Equal("001", Sys.sDitta)
    End Sub

    <Fact>
    Public Sub Avvio_con_db_pieno_non_reimporta_e_download_dati_utente_si()
        ' The first start builds and fills the database; the second keeps it, so nothing is
        ' imported again.
        AvviaProgramma()
        AvviaProgramma(nuovoDb:=False)
        ' The password changes only on the hub, so the local copy still holds the old one and the
        ' login fails until Sincronizza downloads the user data.
        Hub("update Utenti set Password = '7' where CodiceUtente = 'UNO'")
        ' The queued No answers the dialog that follows the failed login.
        Risposte.Enqueue(DialogResult.No)
        Login("UNO", "7")
        Assert.True(Messaggio("Utente non trovato"))
        Ui(Sub() Global.MovMag.My.MyProject.Forms.Frm_Utente.Sincronizza.PerformClick())
        Assert.True(Messaggio("Aggiornamento completato"))
        Login("UNO", "7")
        Ui(Sub() Assert.NotNull(Aperto(Of Frm_Inventario)()))
    End Sub

    <Fact>
    Public Sub Configurazione_errata_o_mancante_da_errore()
        AvviaHub()
        ScriviConfig()
        ' Renaming the "URL:" key leaves the configuration without it, which must stop start-up.
        File.WriteAllText("/configurazione/MovMag.txt", File.ReadAllText("/configurazione/MovMag.txt").Replace("URL:", "INDIRIZZO:"))
        Ui(Sub()
               ' Messaggi is cleared so the assertions see only this start's messages.
               Messaggi.Clear()
               Fr_attesa = New Frm_attesa
               Fr_attesa.ShowDialog()
           End Sub)
        Assert.True(Messaggio("Errore fatale 2"))
        File.Delete("/configurazione/MovMag.txt")
        Ui(Sub()
               Messaggi.Clear()
               Fr_attesa = New Frm_attesa
               Fr_attesa.ShowDialog()
           End Sub)
        ' A missing file ends the start-up as a wrong one does.
        Assert.True(Messaggio("Manca il file di configurazione"))
        Assert.True(Messaggio("Errore fatale 2"))
    End Sub


    <Fact>
    Public Sub Uscita_dal_login_chiude_il_programma()
        AvviaProgramma()
        ' The queued No declines the first confirmation, so the login stays open; the second click
        ' has no queued answer and closes it.
        Risposte.Enqueue(DialogResult.No)
        Ui(Sub() Clicca(Global.MovMag.My.MyProject.Forms.Frm_Utente.picShutdown))
        Ui(Sub() Assert.NotNull(Aperto(Of Frm_Utente)()))
        Ui(Sub() Clicca(Global.MovMag.My.MyProject.Forms.Frm_Utente.picShutdown))
        Assert.True(Messaggio("Confermi la chiusura del programma"))
        Ui(Sub() Assert.Null(Aperto(Of Frm_Utente)()))
    End Sub

    <Fact>
    Public Sub Login_vuoto_sconosciuto_e_menu_fino_al_movimento()
        AvviaProgramma()
        Login("", "")
        Assert.True(Messaggio("Inserire utente e password"))
        Risposte.Enqueue(DialogResult.No)
        Login("NESSUNO", "x")
        Assert.True(Messaggio("Utente non trovato"))
        ' Menus are walked by operation, then movement.
        ApriMovimento("Pezze", "Inventario")
        Ui(Sub() Assert.NotNull(Aperto(Of Frm_Inventario)()))
    End Sub

    <Fact>
    Public Sub Utente_con_una_operazione_e_un_movimento_apre_il_form()
        AvviaProgramma()
        ' This user reaches the movement form directly, without the operations menu.
        Login("UNO", "2")
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_Menu_operazioni)())
               Assert.NotNull(Aperto(Of Frm_Inventario)())
           End Sub)
    End Sub

    <Fact>
    Public Sub Percorso_RDA_avvio_ricerca_e_invio()
        AvviaProgramma(url:="http://127.0.0.1/rda")
        Assert.True(bOpImporta)
        Login("ADMIN", "1")
        Ui(Sub() Assert.NotNull(Aperto(Of Frm_Menu_operazioni)()))
        Dim ds As New MovPalmDataSet
        Ui(Sub()
               Assert.True(esegui_Pull("PezzaTest 001,001001", ds.Tab_Appoggio))
               Assert.Equal(1, get_nr_righe(ds.Tab_Appoggio))
               Assert.True(invio_riga_bradaren("REC-RDA"))
           End Sub)
        Assert.Equal({"REC-RDA"}, Ricevuti())

        ' With the hub stopped the send fails and the record is queued, prefixed "0:".
        FermaHub()
        Ui(Sub() Assert.False(invio_riga_bradaren("REC-PERSO")))
        Assert.Equal({"0:REC-PERSO"}, Coda())
        ' Scrivi is closed before the log file is read.
        Ui(Sub() Scrivi.Close())
        Assert.Contains("errore invio_riga_bradaren nr.", File.ReadAllText("/configurazione/MovMag.log"))
    End Sub

End Class
