''' <summary>
''' Logs the user in by matching the typed name and password against the locally stored Utenti
''' table, then opens the form that fits how many operations and movements that user may use.
''' cerca_profilo drives the flow: trova_utente fills the user globals, then the operation count
''' either opens the operations menu or leads to crea_profilo_utente, which opens one movement
''' directly or shows the movements menu. Failures go to Errore_utente, which either resets the
''' login form or offers prova_sincronizza to download the user tables and then retry cerca_profilo.
''' The global bprova_sincronizza limits this to one retry cycle. test_connessione checks the link
''' to the server or to Bradaren on its own.
''' </summary>
Module Mod_utente

    Public Sub cerca_profilo()
        'variabile di errore
        Dim bErrore As Boolean
        'cerco l'utente nel database
        Dim bTrovato As Boolean
        ' trova_utente sets bErrore through ByRef, which separates an exception while reading
        ' (bErrore True) from a plain no-match (bErrore False).
        bTrovato = trova_utente(Frm_Utente.User.Text, Frm_Utente.Pass.Text, bErrore)
        If (bTrovato) Then

            'creo il profilo utente
            If Not cerca_operazioni_abilitate() Then
                Errore_utente("Errore nella ricerca delle operazioni associate all'utente", "Errore profilo utente")
                Exit Sub
            End If
            ' Cleared before any branch so that a movement from an earlier login is never reused.
            idMovSel = 0

            'cerco le operazioni abilitate all'utente selezionato
            If (iNumOperazioni > 1) Then
                operazione = New Frm_Menu_operazioni
                operazione.Show()
            ElseIf iNumOperazioni = 1 Then
                ' With exactly one operation there is no menu, so the operation is taken directly
                ' and its movements are loaded before the profile is built.
                idOperazSel = trova_operazione()
                'controllo il numero di movimenti possibili e li memorizzo nel vettore per la creazione delle tabs
                cerca_movimenti_abilitati()
                ' Checked here so that the zero case goes through Errore_utente, which offers a
                ' download, instead of the plain warning in crea_profilo_utente.
                If iNumMovimenti = 0 Then
                    Errore_utente("Nessun tipo di movimento associato all'utente", "Errore profilo utente")
                    Exit Sub
                End If
                crea_profilo_utente()
            Else
                Errore_utente("Nessuna operazione associata all'utente", "Errore utente")
            End If
        Else
            'controllo se ci sono stati errori
            If (bErrore) Then
                MsgBox("Errore nella ricerca dell'utente specificato", 16, "Errore interno critico")
                ' A read error on the user table is treated as fatal and closes the program
                ' instead of asking again.
                chiusura_programma(False)
            Else
                'mando la richiesta di nuovo utente
                Errore_utente("Utente non trovato", "Ricerca utente fallita")
            End If
        End If
    End Sub

    Public Sub crea_profilo_utente()
        ' With one movement, the first id that is not -1 in this order wins; for inventory,
        ' picking, storage and RientroOrd, sTitoloMovimento keeps whatever value it already had.
        If (iNumMovimenti = 1) Then
            'definisco il movimento, in funzione del primo movimento trovato
            If (idInventario <> -1) Then
                idMovSel = idInventario
            ElseIf (idVendita <> -1) Then
                idMovSel = idVendita
                sTitoloMovimento = "Vendita"
            ElseIf (idPrelievo <> -1) Then
                idMovSel = idPrelievo
            ElseIf (idStoccaggio <> -1) Then
                idMovSel = idStoccaggio
            ElseIf (idRientroMag <> -1) Then
                idMovSel = idRientroMag
                sTitoloMovimento = "Rientro in Magazzino"
            ElseIf (idInvio <> -1) Then
                idMovSel = idInvio
                sTitoloMovimento = "Invio in Lavorazione"
            ElseIf (idAssociazione <> -1) Then
                idMovSel = idAssociazione
                sTitoloMovimento = "Associazione"
            ElseIf (idRientroOrd <> -1) Then
                idMovSel = idRientroOrd
            ElseIf (idInvioTess <> -1) Then
                idMovSel = idInvioTess
                sTitoloMovimento = "Invio in Tessitura"
            ElseIf (idInvioOrd <> -1) Then
                idMovSel = idInvioOrd
                sTitoloMovimento = "Invio in Orditura"
            ElseIf (idDettaglio <> -1) Then
                idMovSel = idDettaglio
                sTitoloMovimento = "Dati di dettaglio"
            ElseIf (idAssegnazione <> -1) Then
                idMovSel = idAssegnazione
                sTitoloMovimento = "Assegnazione"
            ElseIf (idCarico <> -1) Then
                idMovSel = idCarico
                sTitoloMovimento = "Carico"
            ElseIf (idScarico <> -1) Then
                idMovSel = idScarico
                sTitoloMovimento = "Scarico"
            ElseIf (idReso <> -1) Then
                idMovSel = idReso
                sTitoloMovimento = "Resi"
            ElseIf (idLavorazione <> -1) Then
                idMovSel = idLavorazione
                sTitoloMovimento = "Lavorazioni"
            End If
            'apro il movimento
            apri_movimento()
        ElseIf (iNumMovimenti = 0) Then
            ' Restores the cursor because callers may have set the wait cursor before this point.
            Cursor.Current = Cursors.Default
            MsgBox("Nessun movimento abilitato per l'operazione scelta", 48)
        Else
            'apro la pagina generica di ingresso al magazzino
            movimento = New Frm_Menu_Movimenti
            movimento.Tipo_operazione.Text = sTitoloOperazione
            movimento.Show()

        End If
    End Sub

    Public Sub Errore_utente(ByVal sapp As String, ByVal sapp2 As String)
        MsgBox(sapp, 48, sapp2)
        ' Lets pending window messages run so the screen repaints after the message box before the
        ' next step starts.
        Application.DoEvents()
        ' Example: a user is not found, the download succeeds and sets the flag to True, and a
        ' second miss then only resets the login form.
        If (bprova_sincronizza) Then
            Frm_Utente.inizializza()
        Else
            prova_sincronizza()
        End If

    End Sub

    Public Sub prova_sincronizza()

        If MessageBox.Show("Confermi download dati utente ?", "Download dati utente", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' The LAN check comes after the confirmation, so the user is asked first and then told
            ' that the network is missing.
            If Not bConnessione_LAN Then
                MsgBox("Impossibile eseguire l'aggiornamento; manca connessione alla rete locale", 48, "Download dati utente")
                Exit Sub
            End If

            Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor
            'eseguo la lettura della tabella utenti
            If (importa_tabelle_utenti()) Then
                MsgBox("Aggiornamento completato", 64, "Download dati utente")
                bprova_sincronizza = True
            Else
                MsgBox("Aggiornamento non riuscito", 16, "Download dati utente")
                bprova_sincronizza = False
            End If

            'controllo la presenza dell'utente sul database
            If Frm_Utente.User.Text <> "" And bprova_sincronizza Then
                cerca_profilo()
            Else
                Cursor.Current = Cursors.Default
                Frm_Utente.User.Focus()
            End If
        Else
            Frm_Utente.inizializza()
        End If
    End Sub

    Public Sub test_connessione(ByVal bMsg As Boolean, ByVal Bradaren As Boolean)

        Cursor.Current = Cursors.WaitCursor

        ' Cleared at the start so that a test which fails or throws leaves the state False.
        stato_conn = False
        Dim bRis As Boolean = False
        Dim sMsg As String = ""
        Try
            ' esegui_Pull is called with a different pull name for the Bradaren test; if it
            ' throws, bRis stays False and the result reads as not working.
            bRis = esegui_Pull(IIf(Bradaren, "testConnBradaren", "testConn_"), Nothing)
        Catch ex As Exception
            If (bDisplayErrPull) Then messaggio(Err.Description, "Exception")
        Finally

        End Try
        Cursor.Current = Cursors.Default
        ' Example: bRis False gives sMsg = "NON ", and the message becomes "...: NON  FUNZIONA";
        ' when bRis is True the message reads ": FUNZIONA".
        If Not bRis Then sMsg = "NON "
        Dim sMex As String
        If Not Bradaren Then sMex = "Test connessione di rete wireless con il Server " + Cfg.sServer + ": " + sMsg + " FUNZIONA" _
        Else sMex = "Test connessione con Bradaren: " + sMsg + " FUNZIONA"

        ' With bMsg False the test shows nothing, and this Sub returns no result.
        If bMsg Then MsgBox(sMex, 64)


    End Sub

    Function trova_utente(ByVal sUser As String, ByVal sPass As String, ByRef bErrore As Boolean) As Boolean

        Dim conn As New MovPalmDataSet
        Dim i As Integer
        Dim y As String

        Dim dataa As New MovMag.MovPalmDataSetTableAdapters.UtentiTableAdapter
        Dim rw As DataTable
        'inizializzo la variabile di errore
        bErrore = False
        'memorizzo la ricerca
        Dim trovato As Boolean = False
        'cursore di wait
        Cursor.Current = Cursors.WaitCursor
        'faccio la ricerca dell'utente sulla tabella degli utenti
        Try
            ' Loads the whole Utenti table and scans it row by row; columns are read by position:
            ' 0 id, 1 user name, 2 password, 4 Bradaren user, 5 Bradaren printer.
            dataa.Fill(conn.Utenti)
            rw = conn.Utenti
            For i = 0 To rw.Rows.Count - 1
                ' The global sUtente is overwritten on every row, so after a miss it holds the
                ' last row's name and after a match the matched name.
                sUtente = Trim(rw.Rows(i).Item(1))
                y = Trim(rw.Rows(i).Item(2))
                ' Stored values are trimmed but the typed ones are not, and Equals is
                ' case-sensitive, so "mario " or "Mario" will not match a stored "mario".
                If sUtente.Equals(sUser) And y.Equals(sPass) Then
                    'valorizzo le chiavi utente e profilo con l'id trovato
                    idUtente = rw.Rows(i).Item(0)
                    idUtenteBradaren = rw.Rows(i).Item(4)
                    idStampanteBradaren = rw.Rows(i).Item(5)
                    trovato = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' The exception text is shown and bErrore is set, so cerca_profilo closes the program.
            MsgBox(ex.ToString)
            trovato = False
            'impostoto errore
            bErrore = True
        End Try

        rw = Nothing
        conn = Nothing
        dataa = Nothing
        Cursor.Current = Cursors.Default
        Return trovato

    End Function

End Module
