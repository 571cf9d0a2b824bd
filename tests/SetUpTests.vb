''' <summary>The set-up menu Frm_SetUp and its jobs, reached from the menus.</summary>
Public Class SetUpTests

    ''' <summary>
    ''' Starts the program and logs in; ADMIN (several operations) goes back from the operations
    ''' menu, which shows the set-up menu.
    ''' </summary>
    Private Function ApriSetUp(Optional ByVal nuovoDb As Boolean = True) As Frm_SetUp
        AvviaProgramma(nuovoDb)
        Login("ADMIN", "1")
        Ui(Sub() Indietro(Aperto(Of Frm_Menu_operazioni)()))
        Dim f As Frm_SetUp = Nothing
        Ui(Sub() f = Aperto(Of Frm_SetUp)())
        Assert.NotNull(f)
        Return f
    End Function

    ''' <summary>Queues a piece record the way a send does when the hub cannot be reached.</summary>
    Private Function AccodaPezza(ByVal pezza As String) As String
        Dim record As String = ""
        Ui(Sub()
               inizializza_dati_bradaren()
               txOperazione = "P"
               txPezza = pezza
               record = crea_dati_bradaren()
               Assert.False(invio_riga_bradaren(record))
           End Sub)
        Return record
    End Function

    Private Function InCoda() As Long
        Return New MovPalmDataSetTableAdapters.ConnessioneAssenteBradarenTableAdapter().NumRigheTab()
    End Function

    <Fact>
    Public Sub torna_al_lavoro_ed_esci()
        Dim f = ApriSetUp()
        Ui(Sub() Premi(f, "Torna al lavoro"))
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_SetUp)())
               Assert.NotNull(Aperto(Of Frm_Menu_operazioni)())
           End Sub)
        ' Going back again shows the same set-up menu.
        Ui(Sub() Indietro(Aperto(Of Frm_Menu_operazioni)()))
        Ui(Sub() Assert.Same(MenuSet, Aperto(Of Frm_SetUp)()))
        ' One operation and one movement: back from the movement, then back to work reopens it.
        AvviaProgramma()
        Login("UNO", "2")
        Ui(Sub() Indietro(Aperto(Of Frm_Inventario)()))
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_Inventario)())
               Premi(Aperto(Of Frm_SetUp)(), "Torna al lavoro")
           End Sub)
        Ui(Sub() Assert.NotNull(Aperto(Of Frm_Inventario)()))
        ' The same set-up menu is shown again; Esci asks first, then closes the program.
        Ui(Sub() Indietro(Aperto(Of Frm_Inventario)()))
        Ui(Sub() Premi(Aperto(Of Frm_SetUp)(), "Esci"))
        Assert.True(Messaggio("Confermi la chiusura del programma"))
        Ui(Sub()
               Assert.True(MenuSet.IsDisposed)
               Assert.Null(Aperto(Of Form)())
           End Sub)
    End Sub

    <Fact>
    Public Sub aggiorna_configurazione_rilegge_sistema()
        Dim f = ApriSetUp()
        Hub("update Sistema set Sigla = 'XYZ', CausaleConsumo = 'TR'")
        Ui(Sub() Premi(f, "Aggiorna configurazione"))
        Assert.Equal("XYZ", Sys.sSiglaDitta)
        Assert.Equal("TR", Sys.sCausaleConsumo)
        ' Hub stopped: the connection error is shown and the configuration in use is kept.
        FermaHub()
        Messaggi.Clear()
        Ui(Sub() Premi(f, "Aggiorna configurazione"))
        Assert.True(Messaggio("ApriDBSQLServer"))
        Assert.False(Messaggio("Password="))
        Assert.Equal("XYZ", Sys.sSiglaDitta)
    End Sub

    <Fact>
    Public Sub aggiorna_anagrafiche_ricarica_le_tabelle()
        Dim f = ApriSetUp()
        Hub("insert into A_Causali values (8, 'ZZ', 'Causale nuova')")
        Hub("insert into A_Magazzini values (3, 'MAG003', 'Magazzino nuovo')")
        Ui(Sub() Premi(f, "Aggiorna anagrafiche"))
        ' What the causali list shows.
        Ui(Sub() Premi(f, "Anagrafiche"))
        Ui(Sub() Premi(Aperto(Of Frm_Anagrafiche)(), "Causali"))
        Ui(Sub()
               Dim dg = Aperto(Of Frm_Anagrafica)().DG
               Dim righe = CType(dg.DataSource, DataTable).Rows.Cast(Of DataRow).ToList
               Assert.Equal(8, righe.Count)
               Assert.Contains(righe, Function(r) CStr(r("CodiceCausale")) = "ZZ" AndAlso CStr(r("DescrizioneCausale")) = "Causale nuova")
           End Sub)
        Assert.Equal(3, New MovPalmDataSetTableAdapters.A_MagazziniTableAdapter().ContaRighe())
        ' Back from the list and from Anagrafiche to the set-up menu.
        Ui(Sub() Indietro(Aperto(Of Frm_Anagrafica)()))
        Ui(Sub() Indietro(Aperto(Of Frm_Anagrafiche)()))
        Ui(Sub() Assert.Same(f, Aperto(Of Frm_SetUp)()))
        ' Hub stopped: the reload fails with its message and the saved copy is put back.
        FermaHub()
        Messaggi.Clear()
        Ui(Sub() Premi(f, "Aggiorna anagrafiche"))
        Assert.True(Messaggio("ApriDBSQLServer"))
        Assert.Equal(8, New MovPalmDataSetTableAdapters.A_CausaliTableAdapter().ContaRighe())
        Assert.Equal(3, New MovPalmDataSetTableAdapters.A_MagazziniTableAdapter().ContaRighe())
    End Sub

    <Fact>
    Public Sub download_dati_utente_e_ritorno_al_set_up()
        Dim f = ApriSetUp()
        ' Done: the user's operations menu opens anew, and going back from it shows the set-up on top.
        Ui(Sub() Premi(f, "Download dati utente"))
        Assert.True(Messaggio("Aggiornamento completato"))
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_SetUp)())
               Indietro(operazione)
           End Sub)
        Ui(Sub() Assert.Same(f, Aperto(Of Frm_SetUp)()))
        Ui(Sub() Assert.True(Sopra(f, operazione)))
        ' Declined, then failed with the hub stopped: the set-up menu stays.
        Risposte.Enqueue(DialogResult.No)
        Ui(Sub() Premi(f, "Download dati utente"))
        Ui(Sub() Assert.Same(f, Aperto(Of Frm_SetUp)()))
        FermaHub()
        Ui(Sub() Premi(f, "Download dati utente"))
        Assert.True(Messaggio("Aggiornamento non riuscito"))
        Ui(Sub() Assert.Same(f, Aperto(Of Frm_SetUp)()))
    End Sub

    <Fact>
    Public Sub invio_dati_a_Bradaren_svuota_la_coda()
        Dim f = ApriSetUp()
        FermaHub()
        Dim r1 = AccodaPezza("000123")
        Dim r2 = AccodaPezza("000456")
        Assert.Equal(2, InCoda())
        ' Hub stopped: the send fails at the first record and the queue is kept.
        Messaggi.Clear()
        Ui(Sub() Premi(f, "Invio dati a Bradaren"))
        Assert.True(Messaggio("Confermi l'invio dati a Bradaren (2 record)"))
        Assert.True(Messaggio("contattare l'assistenza tecnica"))
        Assert.Equal(2, InCoda())

        ' The program is started again with the hub up and the same local database.
        f = ApriSetUp(nuovoDb:=False)
        Assert.True(Messaggio("ci sono record da inviare a Bradaren"))
        Ui(Sub() Premi(f, "Invio dati a Bradaren"))
        Assert.True(Messaggio("Dati inviati correttamente a Bradaren"))
        Assert.Equal(New List(Of String) From {r1, r2}, Ricevuti())
        Assert.Equal("ADM", Hub("select utente from Ricevuti").Rows(0)(0))
        Assert.Equal("000123", Ricevuti()(0).Substring(44, 6))
        Assert.Equal(0, InCoda())
        Ui(Sub() Premi(f, "Invio dati a Bradaren"))
        Assert.True(Messaggio("Nessun dato da inviare a Bradaren"))
        Assert.Equal(2, Ricevuti().Count)
    End Sub

    <Fact>
    Public Sub coda_per_Bradaren_mostra_e_cancella_una_riga()
        Dim f = ApriSetUp()
        Ui(Sub() Premi(f, "Anagrafiche"))
        ' Empty queue: the list says so and closes.
        Ui(Sub() Premi(Aperto(Of Frm_Anagrafiche)(), "Dati per Bradaren"))
        Assert.True(Messaggio("Nessun record"))
        Ui(Sub() Assert.Null(Aperto(Of Frm_Anagrafica)()))

        FermaHub()
        AccodaPezza("000123")
        Dim r2 = AccodaPezza("000456")
        Ui(Sub() Premi(Aperto(Of Frm_Anagrafiche)(), "Dati per Bradaren"))
        Messaggi.Clear()
        Ui(Sub()
               Dim dg = Aperto(Of Frm_Anagrafica)().DG
               Assert.Equal(2, CType(dg.DataSource, DataTable).Rows.Count)
               dg.CurrentRowIndex = 0
               GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dg, {EventArgs.Empty})
           End Sub)
        Assert.True(Messaggio("Pezza 000123"))
        Assert.True(Messaggio("Rimuovere la riga selezionata ?"))
        Ui(Sub()
               Dim righe = CType(Aperto(Of Frm_Anagrafica)().DG.DataSource, DataTable).Rows
               Assert.Equal(1, righe.Count)
               Assert.Equal(r2, CStr(righe(0)("record")))
           End Sub)
        Assert.Equal(1, InCoda())
    End Sub

    <Fact>
    Public Sub articoli_e_colori_filtrati_per_codice_e_descrizione()
        Dim f = ApriSetUp()
        ' More than 90 articles, so the full list (with its column styles) is offered.
        Dim righe As New List(Of String)
        For i = 101 To 191
            righe.Add("(" & i & ", 'TST00" & i & "', 'Articolo prova " & i & "', 1)")
        Next
        Hub("insert into A_Articoli values " & String.Join(", ", righe))
        Ui(Sub() Premi(f, "Aggiorna anagrafiche"))
        Ui(Sub() Premi(f, "Anagrafiche"))
        Ui(Sub() Premi(Aperto(Of Frm_Anagrafiche)(), "Articoli"))
        Assert.True(Messaggio("Visualizzare la lista completa degli articoli?"))
        Ui(Sub()
               Dim a = Aperto(Of Frm_Articoli)()
               Assert.Equal(95, CType(a.DG.DataSource, DataTable).Rows.Count)
               Assert.Equal("Tessuto lana", CStr(a.DG(0, 2)))
               a.codice.Text = "ART"
               a.Codice_check.Checked = True
               a.Filtra.PerformClick()
               Assert.Equal(2, CType(a.DG.DataSource, DataTable).Rows.Count)
               Assert.Equal("Tessuto cotone", CStr(a.DG(1, 2)))
               a.codice.Text = ""
               a.Descr.Text = "prova 150"
               a.Filtra.PerformClick()
               Assert.Equal(1, CType(a.DG.DataSource, DataTable).Rows.Count)
               Assert.Equal("TST00150", CStr(a.DG(0, 1)).Trim)
               Assert.Equal("Articolo prova 150", CStr(a.DG(0, 2)))
               a.Descr.Text = "nessuno"
               a.Filtra.PerformClick()
           End Sub)
        Assert.True(Messaggio("Nessun articolo trovato"))

        Ui(Sub() Premi(Aperto(Of Frm_Anagrafiche)(), "Colori"))
        Ui(Sub()
               Dim c = Aperto(Of Frm_Colori)()
               ' With 90 colours or fewer the full list is shown at once.
               Assert.Equal(6, CType(c.DG.DataSource, DataTable).Rows.Count)
               c.codice.Text = "000001"
               c.Filtra.PerformClick()
               Dim t = CType(c.DG.DataSource, DataTable)
               Assert.Equal(2, t.Rows.Count)
               Assert.True(t.Rows.Cast(Of DataRow).All(Function(r) CStr(r("Descrizione")) = "Nero"))
               c.codice.Text = ""
               c.Descr.Text = "Bian"
               c.Codice_check.Checked = False
               c.Filtra.PerformClick()
               t = CType(c.DG.DataSource, DataTable)
               Assert.Equal(1, t.Rows.Count)
               Assert.Equal("000003", CStr(t.Rows(0)("Colore")).Trim)
               c.Descr.Text = ""
               c.Filtra.PerformClick()
           End Sub)
        Assert.True(Messaggio("Definire il criterio di ricerca"))
    End Sub

    <Fact>
    Public Sub test_di_connessione_riportano_la_risposta_del_hub()
        Dim f = ApriSetUp()
        Ui(Sub() Premi(f, "Test connessione server"))
        Ui(Sub() Premi(f, "Test connessione Bradaren"))
        Assert.True(Messaggio("Test connessione di rete wireless con il Server 127.0.0.1:  FUNZIONA"))
        Assert.True(Messaggio("Test connessione con Bradaren:  FUNZIONA"))
        FermaHub()
        Ui(Sub() Premi(f, "Test connessione server"))
        Ui(Sub() Premi(f, "Test connessione Bradaren"))
        Assert.True(Messaggio("Test connessione di rete wireless con il Server 127.0.0.1: NON  FUNZIONA"))
        Assert.True(Messaggio("Test connessione con Bradaren: NON  FUNZIONA"))
    End Sub

End Class
