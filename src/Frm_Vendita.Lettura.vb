Imports System.Data.SqlClient

Partial Public Class Frm_Vendita
    Inherits System.Windows.Forms.Form

    'Procedura che effettua la ricerca della scatola tramite il codice della stessa sulla tabella
    'TableTeorica (lista presente su DB)
    Private Function cerca_pezza_scatola(ByVal sNome As String, ByVal scodice As String, ByRef iindice As Integer) As Boolean
        cerca_pezza_scatola = False
        Dim i, iCod As Integer
        'iCod=0 ricerco il numero Scatola/ Pezza libera (senza disposizione)
        'iCod=1 ricerco il codice Disposizione
        iCod = IIf(idOperazSel = idPezze And Sys.iPezzaAlternativa > 0, 0, 1)
        For i = 0 To tableTeorica.Rows.Count - 1
            ' The first row equal to the scanned text wins; the comparison is exact, with no
            ' padding or trimming.
            If tableTeorica.Rows(i).Item(iCod).Equals(scodice) Then
                cerca_pezza_scatola = True
                iindice = i
                Exit Function
            End If
        Next
        ' On a miss the index is -1, so callers must check the return value before using it.
        iindice = -1
    End Function

    'Procedura che aggiorna il contatore delle pezze aggiunte alla disposizione vendita; se l'indice
    'è negativo, viene ridotto il numero totale delle pezze forzate, se invece è positivo
    'viene aumentato il numero totale delle pezze
    Private Sub display_pezze_forzate(ByVal iNum As Integer)
        'calcolo il numero delle pezze forzate
        iNrPezzeForzate += iNum
        ' The label is hidden only at exactly zero; any other value, negative included, is shown.
        If iNrPezzeForzate = 0 Then
            labNrPezzeForzate.Visible = False
        Else
            labNrPezzeForzate.Text = "Pezze forzate: " & iNrPezzeForzate
            labNrPezzeForzate.Visible = True
        End If
    End Sub

    'Procedura che permette l'inserimento di una scatola (pezza) nella lista di prelievo
    Private Sub inser_pezza_scatola(ByVal iindice As Integer, ByVal iCol As Integer)
        Dim i As Integer
        Dim PezzaVecchia As String = ""
        Dim PezzaNuova As String
        Dim MagazzinoVecchio As String = ""
        Dim MagazzinoNuovo As String
        Dim row As DataRow
        Dim btnParAdd, btnParRemove As Button
        If idOperazSel = idScatole Then
            MagazzinoVecchio = tableReale.Rows(iindice)(0)
            ' A filled slot means this box was already replaced; the scan only reports the
            ' replacement and changes nothing.
            If Not MagazzinoVecchio = "" Then
                'Procedura che visualizza il messaggio di sostituzione della scatola
                'mancante
                messaggio("La scatola " & tableTeorica.Rows(iindice)(1) & " è stata sostituita con la scatola " & tableReale.Rows(iindice)(0), "Scatola")
                inizializza1()
                Exit Sub
            End If
        ElseIf idOperazSel = idPezze Then
            If Sys.iPezzaAlternativa > 0 Then
                'aggiungo pezze
                row = tableReale.NewRow()
                row(0) = tableTeorica.Rows(iindice)("Pezza")
                row(1) = tableTeorica.Rows(iindice)("Qta")
                row(2) = tableTeorica.Rows(iindice)("Articolo")
                row(3) = tableTeorica.Rows(iindice)("Colore")
                row(4) = tableTeorica.Rows(iindice)("Bagno")
                row(5) = tableTeorica.Rows(iindice)("NumOrdine")
                row(6) = tableTeorica.Rows(iindice)("PrgOrdine")
                row(7) = tableTeorica.Rows(iindice)("PrgCDI")
                'nella disposizione VENDITA, le pezze forzate vengono assegnate
                'al reparto del capo prelevato; risulta quindi inutile
                'specificare il reparto di appartenenza della nuova pezza
                Scrivi.WriteLine(Now & "Vendita Pezze: dsp " + txtDisposizione.Text + " aggiungo Pezza " & row(0) & " Ordine " & row(5) & " - Prg " & row(6) & " - PrgCDI " & row(7))
                tableReale.Rows.InsertAt(row, 0)
                bTableReale_vuota = False
                ' The buttons go through locals and are assigned back afterwards, so whatever
                ' abilita_remove_invia leaves in them reaches the form fields.
                btnParAdd = btnInvia
                btnParRemove = btnRemove
                abilita_remove_invia(True, btnParAdd, btnParRemove, tableReale.Rows.Count)
                btnRemove = btnParRemove
                btnInvia = btnParAdd
                titolo_prelevate(1)
                ' labNrPezze must always hold an integer; CInt throws on anything else.
                labNrPezze.Text = CInt(labNrPezze.Text) + 1
                aggiorna_qta_ArtCol(tableTeorica.Rows(iindice)("Qta"), True, tableTeorica.Rows(iindice)("Articolo"), tableTeorica.Rows(iindice)("Colore"), tableTeorica.Rows(iindice)("Bagno"))
                'controllo che sia stata prelevata una pezza della disposizione forzata
                For i = 0 To tableRigOrd.Rows.Count - 1
                    If tableRigOrd.Rows(i)("Articolo").Equals(tableTeorica.Rows(iindice)("Articolo")) And tableRigOrd.Rows(i)("Colore").Equals(tableTeorica.Rows(iindice)("Colore")) And tableRigOrd.Rows(i)("Bagno").Equals(tableTeorica.Rows(iindice)("Bagno")) Then
                        ' Only the first order row for the same article, colour and dye lot that
                        ' is still below its quantity is credited. The check comes before the
                        ' addition, so a row can end above its quantity: Qta 100, QtaPrel 80 and a
                        ' 30 m piece give QtaPrel 110. If every matching row is already full,
                        ' nothing is credited.
                        If (CSng(tableRigOrd.Rows(i)("QtaPrel").ToString) < CSng(tableRigOrd.Rows(i)("Qta").ToString)) Then
                            ' Quantities are kept as strings and parsed with CSng, so they follow
                            ' the current culture's decimal separator.
                            tableRigOrd.Rows(i)("QtaPrel") = CStr(CSng(tableRigOrd.Rows(i)("QtaPrel").ToString) + CSng(tableTeorica.Rows(iindice)("Qta")))
                            Exit For
                        End If
                    End If
                Next

                ' Only with value 1 is the list row consumed and the forced-piece count lowered;
                ' with other positive values the row stays in the list.
                If Sys.iPezzaAlternativa = 1 Then
                    display_pezze_forzate(-1)
                    ' Removing the list row must stay the last use of iindice, since afterwards
                    ' that index points at the following row.
                    tableTeorica.Rows.RemoveAt(iindice)
                End If
                inizializza1()
                Exit Sub
            Else
                ' The old piece and its value are read before the lines below overwrite the slot.
                ' PezzaVecchia stays empty when the slot had no piece, and then no substitution is
                ' recorded.
                If Not tableTeorica.Rows(iindice)(1).Equals("") Then
                    'sostituzione pezza
                    PezzaVecchia = tableReale.Rows(iindice)(0)
                    MagazzinoVecchio = tableReale.Rows(iindice)(1)
                End If
            End If
        End If
        PezzaNuova = tableTeorica.Rows(iindice)(1)
        ' Column iCol of the list row becomes column 1 of the slot and is added to the total shown
        ' in labQtaReale; callers pass 5 for pieces and 7 for boxes.
        MagazzinoNuovo = tableTeorica.Rows(iindice)(iCol)
        tableReale.Rows(iindice)(0) = PezzaNuova
        tableReale.Rows(iindice)(1) = MagazzinoNuovo
        If idOperazSel = idScatole Then
            ' chk1collo wins over chkCambioCollo; a box with neither checked gets a single space.
            tableReale.Rows(iindice)(2) = IIf(chk1collo.Checked, "U", IIf(chkCambioCollo.Checked, "C", " "))
            ' The change-of-package mark applies to one box only, so it is cleared after use while
            ' chk1collo stays set.
            If chkCambioCollo.Checked Then
                chkCambioCollo.Checked = False
            End If
        End If

        aggiorna_qta_reale(MagazzinoNuovo, labQtaReale.Text, True)
        ' A substitution leaves through sostituisci_pezza and skips the flag, title and button
        ' updates below.
        If idOperazSel = idPezze And PezzaVecchia <> "" Then
            sostituisci_pezza(True, PezzaVecchia, tableTeorica.Rows(iindice)("Articolo"), tableTeorica.Rows(iindice)("Colore"), MagazzinoVecchio, tableTeorica.Rows(iindice)("Bagno"))
            Exit Sub
        End If
        bTableReale_vuota = False
        titolo_prelevate(1)
        btnParAdd = btnInvia
        btnParRemove = btnRemove
        ' nrPrelevate is passed rather than tableReale.Rows.Count because on this path tableReale
        ' holds one row per list entry, picked or not.
        abilita_remove_invia(True, btnParAdd, btnParRemove, nrPrelevate)
        btnRemove = btnParRemove
        btnInvia = btnParAdd
        inizializza1()
    End Sub

    'Procedura che permette di aggiornare la quantità totale delle pezze (metri) associati ad una disposizione
    'con le metrature della pezza appena prelevata
    Private Sub aggiorna_qta_ArtCol(ByRef sqta As String, ByVal bSomma As Boolean, ByVal sArt As String, ByVal sCol As String, ByVal sBagno As String)
        Dim i As Integer
        For i = 0 To tableArtCol.Rows.Count - 1
            If (tableArtCol.Rows(i)("Articolo") = sArt) And (tableArtCol.Rows(i)("Colore") = sCol) And (tableArtCol.Rows(i)("Bagno") = sBagno) Then
                Exit For
            End If
        Next
        ' After a For loop that runs to the end, i equals Rows.Count, which is how a missing
        ' article, colour and dye lot is detected; nothing is updated then.
        If i = tableArtCol.Rows.Count Then Exit Sub
        aggiorna_qta_reale(sqta, tableArtCol.Rows(i)("Prel"), bSomma)
        If bSomma Then
            tableArtCol.Rows(i)("Nr.") = CInt(tableArtCol.Rows(i)("Nr.").ToString) + 1
        Else
            tableArtCol.Rows(i)("Nr.") = CInt(tableArtCol.Rows(i)("Nr.").ToString) - 1
        End If
        ' A line with nothing picked and nothing on the list is deleted, e.g. after a removal
        ' brings Prel back to zero on a line whose Qta is 0.
        If tableArtCol.Rows(i)("Prel") = 0 And tableArtCol.Rows(i)("Qta") = 0 Then
            tableArtCol.Rows(i).Delete()
        End If
    End Sub

    'Procedura che effettua il controllo del codice disposizione
    Private Sub controlla_codice_disposizione()
        Dim bConnDsp As Boolean
        cancella_tableRicerca()
        ' The selection counter starts again at zero for each new disposition code.
        nrPrelevate = 0
        If check_value_disposizione(txtDisposizione.Text) Then
            If idMovSel = idAssociazione Then
                bConnDsp = test_disposizione_esistente()
                If bConnDsp Then btnAdd.Enabled = True
            Else
                bConnDsp = ricerca_lista_disposizione()
            End If
            ' Only a failed check clears the tables and resets the form; on success the
            ' picked-count title is left as it is.
            If bConnDsp Then
                inizializza1()
                Exit Sub
            Else
                cancella_tabelle()
                inizializza_form(True)
            End If
        Else
            cancella_tabelle()
            inizializza_form(True)
        End If
        titolo_prelevate(0)
    End Sub

    'Procedura che effettua il controllo del codice della disposizione una volta premuto
    'il tasto 'invio', se il codice è stato inserito correttamente; la procedura permette
    'il controllo dei metri associati in caso di assegnazioni o in alternativa permette
    'di caricare la lista di prelievo
    Private Sub disposizione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisposizione.KeyPress
        ' Only Enter triggers the check; other keys are typed normally.
        If Asc(e.KeyChar) = Keys.Enter Then
            controlla_codice_disposizione()
        End If
    End Sub

    'Funzione che verifica l'esistenza del codice della pezza/scatola inserito, all'interno della datagrid (dgrReale)
    'dove vengono riportate tutte le pezze / scatole selezionate (in fase di disposizione vendita). In
    'caso di esito positivo, la funzione restituisce 'true'; in caso negativo, restituisce 'false'
    Private Function test_esistenza_oper(ByVal scodice As String) As Boolean
        Dim i As Integer
        Dim stmp As String

        For i = 0 To tableReale.Rows.Count - 1
            stmp = tableReale.Rows(i)(0)
            If stmp.Equals(scodice) Then
                test_esistenza_oper = True
                Exit Function
            End If
        Next
        test_esistenza_oper = False
    End Function

    'Procedura che verifica la stringa della scatola inserita
    Private Sub test_aggiungi_scatola()
        If check_value_box(txtOper, False, "S") Then
            bOper_ok = True
            cancella_tableRicerca()
            If bListaOff And bQta_visualizza Then
                'nel caso in cui il computer non sia collegato ad internet e
                'la variabile bQta_Visualizza sia impostata a 1 è necessario
                'inserire a mano la quantità da inserire
                inizializza_quantita()
            Else
                'controllo della presenza della scatola in lista di prelievo; se è già
                'presente, ma già prelevata, il sistema visualizza un messaggio di warning
                presente_pezza_scatola(7)
            End If
        Else
            inizializza1()
        End If
    End Sub

    'Procedura che verifica che la pezza sia effettivamente lavabile perchè dotata
    'di un codice prodotto ed un codice colore
    Private Sub test_aggiungi_pezza()
        Dim bPezza_ok As Boolean
        If idMovSel = idAssociazione Then
            bPezza_ok = check_value_pezza("A", txtOper, sArticolo, sColore)
        Else
            bPezza_ok = check_value_pezza("V", txtOper)
        End If
        If bPezza_ok Then
            bOper_ok = True
            If bListaOff And bQta_visualizza Then
                'nel caso in cui il computer non sia collegato ad internet e
                'la variabile bQta_Visualizza sia impostata a 1 è necessario
                'inserire a mano la quantità da inserire
                inizializza_quantita()
            Else
                'controllo della presenza della pezza in lista di prelievo; se è già
                'presente, ma già prelevata, il sistema visualizza un messaggio di warning
                presente_pezza_scatola(5)
            End If
        Else
            inizializza1()
        End If
    End Sub

    'Procedura richiamata nel momento in cui l'utente sposta il focus da txtOper
    Private Sub Oper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOper.LostFocus
        ' While a dialog opened by this form is up, losing focus must not start a second check of
        ' the same code.
        If bMsgAttivo Then Exit Sub
        If txtOper.Text = "" Then
            Exit Sub
        End If
        'se è stato premuto il tasto 'INVIO', il controllo del codice o della scatola è già avvenuta
        'all'interno funzione oper_keypress
        If bOper_ok Then Exit Sub
        If idOperazSel = idPezze Then
            test_aggiungi_pezza()
        End If
        If idOperazSel = idScatole Then
            test_aggiungi_scatola()
        End If
    End Sub

    'Procedura che verifica il numero della pezza/scatola inserita una volta premuto il tasto
    'invio; i controlli vengono differenziati a seconda di quale tipo di operazione si sta'
    'effettuando; nel caso di vendita pezze in caso di inserimento di pezza libera, il sistema
    'verifica se questa pezza è presente in lista di prelievo
    Private Sub oper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress
        ' Every key clears bOper_ok, so editing the code after Enter makes Oper_LostFocus run the
        ' check again; only Enter itself runs it here.
        bOper_ok = False
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If
        If idOperazSel = idPezze Then
            test_aggiungi_pezza()
        End If
        If idOperazSel = idScatole Then
            test_aggiungi_scatola()
        End If
    End Sub

    'Procedura che permette il controllo dell'esistenza di una pezza o di una scatola
    'su lista di prelievo; in caso di assenza è possibile selezionare una pezza
    'alternativa (se sys.ipezzaalternativa=1); in caso di sostituzione delle pezze alternative
    'il sistema permette di riduzione soltanto la pezza eliminata dalla lista di prelievo
    Private Sub presente_pezza_scatola(ByVal iColonna As Integer)
        Dim iCodice As Integer
        Dim stmp As String
        Dim rc As DialogResult
        ' The duplicate check runs first, so a code already picked is refused even when it is in
        ' the list.
        Try
            'verifico se la pezza è già presente in tabella reale
            If test_esistenza_oper(txtOper.Text) Then
                messaggio(labOper.Text & " già prelevata", labOper.Text)
                inizializza1()
                Exit Sub
            End If
            'controllo se la pezza risulta in lista di prelievo
            If idOperazSel = idPezze And idMovSel = idAssociazione Then
                'nel caso di disposizione di assegnazione lavora pezze
                If bListaOff Then
                    'qui entro nel caso la lista di prelievo non sia caricata e
                    'il computer non sia collegato ad internet
                    If bConnessione_LAN Then
                        'se il computer è connesso alla rete locale, richiede se effettuare
                        'la ricerca dei metri assegnati per la pezza da inserire
                        bMsgAttivo = True
                        If txtDisposizione.Text <> "" Then
                            stmp = "E' possibile ricercare i metri assegnati " & _
                                   " alla disposizione inserita; procedere ?"
                        Else
                            stmp = "E' possibile ricercare i metri assegnati " & _
                            "alla disposizione se viene inserita; procedere ?"
                        End If
                        rc = MessageBox.Show(stmp, "Ricerca dati  disposizione", MessageBoxButtons.YesNo, _
                                                                                    MessageBoxIcon.Question, _
                                                                                    MessageBoxDefaultButton.Button1)
                        If rc = Windows.Forms.DialogResult.Yes Then
                            Application.DoEvents()
                            bMsgAttivo = False
                            cancella_tabelle()
                            If txtDisposizione.Text <> "" Then
                                inizializza_form(False)
                                controlla_codice_disposizione()
                            Else
                                inizializza_form(True)
                            End If
                            Exit Sub
                        End If
                        ' bMsgAttivo is cleared on every way out of the question; left True,
                        ' Oper_LostFocus would ignore all later scans.
                        bMsgAttivo = False
                        inserisci_nuova_oper(True)
                    Else
                        inserisci_nuova_oper(True)
                    End If
                Else
                    inserisci_nuova_oper(False)
                End If
                Exit Sub
            End If
            If cerca_pezza_scatola(labOper.Text, txtOper.Text, iCodice) Then
                inser_pezza_scatola(iCodice, iColonna)
                Exit Sub
            End If
            If bListaOff Then
                If bConnessione_LAN Then
                    bMsgAttivo = True
                    rc = MessageBox.Show("E' possibile ricercare la lista di prelievo: " & _
                                         "effettuare la ricerca ?", "Disposizione", MessageBoxButtons.YesNo, _
                                                                                   MessageBoxIcon.Question, _
                                                                                   MessageBoxDefaultButton.Button1)
                    If rc = Windows.Forms.DialogResult.Yes Then
                        Application.DoEvents()
                        cancella_tabelle()
                        If txtDisposizione.Text <> "" Then
                            inizializza_form(False)
                            bMsgAttivo = False
                            controlla_codice_disposizione()
                        Else
                            MsgBox("Inserire il codice disposizione", MsgBoxStyle.Exclamation, "Disposizione")
                            bMsgAttivo = False
                            inizializza_form(True)
                        End If
                        Exit Sub
                    End If
                    ' Cleared before going on, as on the other branches of this dialog, so later
                    ' focus changes are checked again.
                    bMsgAttivo = False
                    inserisci_nuova_oper(False)
                Else
                    inserisci_nuova_oper(False)
                End If
                Exit Sub
            End If
            'qui il calcolatore è collegato ed il record non è stato
            'trovato; se è disattivo il flag di controllo dell'esistenza
            'dell'oggetto, il sistema visualizza un messaggio di errore
            If idOperazSel = idPezze And Sys.iPezzaAlternativa = 0 Then
                ' Reached only online with the code not found in the list. Without substitutes a
                ' piece is refused here, while boxes go on to the database lookup.
                MsgBox("Non è abilitata la gestione delle pezze alternative", MsgBoxStyle.Exclamation, labOper.Text)
                inizializza1()
                Exit Sub
            End If
            Application.DoEvents()
            If Not ricerca_pezza_scatola() Then
                'qui il record non esiste o è già stato prelevato in precedenza
                MsgBox(labOper.Text & " non esiste o non è prelevabile", MsgBoxStyle.Exclamation, labOper.Text)
                inizializza1()
                Exit Sub
            End If
            If idOperazSel = idPezze Then
                'inserimento pezza alternativa
                inserisci_pezza_alternativa(False)
            ElseIf idOperazSel = idScatole Then
                'qui il sistema verifica se è possibile sostituire una scatola può essere
                'sostituita con una scatola mancante in lista di prelievo; il sistema
                'attende che l'utente selezioni la scatola dalla lista di prelievo; in
                'caso contrario il sistema torna alla fase iniziale
                MsgBox("La scatola " & txtOper.Text & _
                       " non appartiene alla lista di prelievo" & _
                       vbCrLf & vbCrLf & _
                       "Selezionare la scatola da sostituire dalla lista di prelievo (lista di sinistra)", _
                        MsgBoxStyle.Information, labOper.Text)
            End If
        Catch ex As Exception
            ' Any error is shown with its full text and the form returns to its start state.
            messaggio("presente_pezza_scatola: " & ex.ToString, "Pezza")
            inizializza1()
        End Try
    End Sub

    'Procedura che verifica l'esistenza della scatola / pezza inserita; la procedura prevede di caricare tutti
    'i dettagli della scatola / pezza, al fine di poter effettuare la lettura di più capi contemporaneamente
    Private Function ricerca_pezza_scatola() As Boolean
        ricerca_pezza_scatola = False
        Dim iCodice As Long
        Dim sTipo As String
        Dim sOper As String
        Dim Rows As Integer
        Try
            If idOperazSel = idPezze Then
                If Sys.sTipoPezza = "A" Then
                    ' Codes are normalised before the lookup: pieces are either recoded or
                    ' left-padded to 6 digits, boxes to 8. For example, "123" becomes "000123" and
                    ' "4567" becomes "00004567".
                    sOper = RicodificaPezzeBradaren.codificaPezza(txtOper.Text)
                Else
                    sOper = txtOper.Text.PadLeft(6, "0")
                End If
                sTipo = "PezzaLibera"
            Else
                sOper = txtOper.Text.PadLeft(8, "0")
                sTipo = "ScatolaLibera"
            End If
            TableRicerca = New DataTable
            ' Single quotes in the code are doubled so it stays one literal inside the command
            ' text. If the call fails, the function returns False with no message here.
            If Not esegui_Pull(sTipo & " '" & Sys.sDitta & "','" & Replace(sOper, "'", "''") & "'", TableRicerca) Then
                Exit Function
            End If
            Rows = get_nr_righe(TableRicerca)
            If Rows > 0 Then
                'qui il record esiste; deve essere controllato che il record non sia in stato prelevato
                'OPPURE che non sia legato ad alcuna disposizione
                If idOperazSel = idScatole Then
                    'la scatola risulta legata ad una disposizione e
                    'la scatola è prelevata in un'altra disposizione (associazione magazzino o vendita merce)
                    If Not Trim(TableRicerca.Rows(0).Item("DISPO")) = "" And TableRicerca.Rows(0).Item("STATO") <> "PR" Then
                        ' Reached for a box tied to a disposition whose state is not PR; a box
                        ' with no disposition passes whatever its state.
                        messaggio("Scatola " + txtOper.Text + " non prelevabile" + vbCrLf + _
                                  "La disposizione " + TableRicerca.Rows(0).Item("DISPO") + _
                                  " è in stato " + TableRicerca.Rows(0).Item("STATO") + _
                                  " (invece che 'PR')", "Scatola")
                        Exit Function
                    End If
                End If
                bseleziona_riga = True
                ' The scanned text must be all digits: CInt throws otherwise and the Catch leaves
                ' the result False. The padding is undone here, e.g. "000123" becomes 123 and is
                ' stored as "123".
                iCodice = CInt(txtOper.Text)
                sOper = iCodice
                ' The value is written into the column whose name equals labOper.Text, so that
                ' label text must match a column of the lookup result. Only the first returned row
                ' is changed.
                TableRicerca.Rows(0)(labOper.Text) = sOper
                ricerca_pezza_scatola = True
            End If
        Catch ex As Exception
            messaggio("ricerca_pezza_scatola: " & ex.ToString, "Errore fatale")
        End Try
        Cursor.Current = Cursors.Default
    End Function

    'Procedura che permette l'inserimento delle pezze/scatole non presenti inizialmente in lista di prelievo.
    'Nel caso del lavoro pezze (disposizione vendita) la procedura controlla i metri complessivi delle pezze
    'associate alla disposizione; nel caso in cui i metri delle pezze siano inferiori ai metri associabili
    'alla disposizione in lavorazione, vengono ricercati i metri già associati e per differenza viene creato una
    'pezza "teorica"; la pezza "teorica" viene associata alla disposizione vendita; se i metri acquisiti dal campo
    'txtQta superano la differenza tra i metri associati e quelli associabili, il sistema visualizza un messaggio
    'in cui informa l'utente dell'impossibilità di inserire ulteriori pezze;
    'Per le scatole e per le pezze, viene visualizzato un messaggio in cui viene richiesto all'utente se è
    'possibile continuare; in caso di inserimento i metri delle pezze vengono aggiornati.
    Private Sub inserisci_nuova_oper(Optional ByVal bConn_off As Boolean = False)
        Dim bTest_tolleranza As Boolean
        If idOperazSel = idPezze And idMovSel = idVendita Then
            ' Only with value 1 may a sales piece exceed the tolerance, and only after the user
            ' confirms; for assignments the tolerance check below has no override.
            If Sys.iPezzaAlternativa = 1 Then
                'le pezze assegnate alle disposizioni vendita prevedono l'assegnazione
                'forzata delle pezze; in questa situazione è possibile il superamento
                'della tolleranza positiva. Vi è quindi il controllo che le metrature
                'delle pezze forzate siano inserite in maniera corretta
                bTest_tolleranza = test_tolleranza()
                If Not bTest_tolleranza Then
                    If MessageBox.Show("I metri assegnati superano i metri della disposizione: " & _
                                        "continuare?", "Nuova pezza", MessageBoxButtons.YesNo, _
                                                                       MessageBoxIcon.Question, _
                                                                       MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        inizializza1()
                        Exit Sub
                    End If
                End If
            End If
        End If
        Dim rigaOrd As DataRow
        Dim ptxt As TextBox
        Dim btnParAdd, btnParRemove As Button

        If idOperazSel = idPezze And idMovSel = idAssociazione Then
            rigaOrd = tableReale.NewRow
            rigaOrd(0) = txtOper.Text
            'nel caso del lavoro SENZA capi, i metri della pezza
            'vengono visualizzati dalla procedura della ricerca
            'del codice disposizione
            If bConn_off Then
                'metodologia nel caso di lavoro SENZA collegamento
                'a Internet
                If bQta_visualizza Then
                    'inserimento manuale della metratura
                    rigaOrd(1) = txtQta.Text
                    ptxt = txtQta
                    aggiorna_qta_reale(ptxt.Text, labMtPezze.Text, True)
                End If
                ' Offline without manual quantity, the row gets no quantity and no total changes.
                ' New rows go on top, and the button state follows the table's row count.
                tableReale.Rows.InsertAt(rigaOrd, 0)
                bTableReale_vuota = False
                btnParAdd = btnInviaAss
                btnParRemove = btnRemove
                abilita_remove_invia(True, btnParAdd, btnParRemove, tableReale.Rows.Count)
                btnRemove = btnParRemove
                btnInviaAss = btnParAdd
                titolo_prelevate(1)
                'impostazione dei controlli
                inizializza1()
            Else
                bTest_tolleranza = test_tolleranza()
                If bTest_tolleranza Then
                    rigaOrd(1) = Pez.sMetri

                    aggiorna_qta_reale(Pez.sMetri, labMtPezze.Text, True)
                    tableReale.Rows.InsertAt(rigaOrd, 0)
                    bTableReale_vuota = False
                    btnParAdd = btnInviaAss
                    btnParRemove = btnRemove
                    abilita_remove_invia(True, btnParAdd, btnParRemove, tableReale.Rows.Count)
                    btnRemove = btnParRemove
                    btnInviaAss = btnParAdd
                    titolo_prelevate(1)
                    'impostazione dei controlli
                    inizializza1()
                Else
                    MsgBox("Impossibile aggiungere la pezza alla lista di assegnamento; i metri totali delle pezze " + _
                    "superano i metri della disposizione", MsgBoxStyle.Exclamation, "Errore metri associati")
                    inizializza1()
                End If
            End If
        Else
            'colonna 1 deposito
            'colonna 2 metrature
            rigaOrd = tableReale.NewRow
            rigaOrd(0) = txtOper.Text
            rigaOrd(1) = txtQta.Text
            tableReale.Rows.InsertAt(rigaOrd, 0)
            ' The typed quantity is stored in the row in any case, but added to the total only
            ' when the quantity field is in use.
            If bQta_visualizza Then
                ptxt = txtQta
                aggiorna_qta_reale(ptxt.Text, labQtaReale.Text, True)
            End If
            bTableReale_vuota = False
            btnParAdd = btnInvia
            btnParRemove = btnRemove
            abilita_remove_invia(True, btnParAdd, btnParRemove, tableReale.Rows.Count)
            btnRemove = btnParRemove
            btnInvia = btnParAdd
            titolo_prelevate(1)
            'impostazione dei controlli
            inizializza1()
        End If
    End Sub

End Class
