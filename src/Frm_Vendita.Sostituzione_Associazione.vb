Partial Public Class Frm_Vendita : Inherits System.Windows.Forms.Form

    Private Sub sostituisci_pezza(ByVal bSposta As Boolean, ByVal sPezza As String, ByVal sArticolo As String, ByVal sColore As String, ByVal sQta As String, ByVal sBagno As String)
        'bSposta = vero:  è stata effettuata una regolazione della pezza stessa e si usa la funzione per ripristinare la lista oppure
        'la pezza è stata associata e quindi va eliminata dalla lista di prelievo
        Dim i, indice As Integer
        Dim sStr As String = ""
        Dim sTitle As String = "Sostituzione Pezza"
        Dim bPezzaPrelZero As Boolean

        bPezzaPrelZero = False
        ' Rows of tableReale and tableTeorica are read with the same index i, so both tables must
        ' stay aligned row by row.
        For i = 0 To tableReale.Rows.Count - 1
            'cerco se la pezza selezionata è già presente ed eventualmente la indico
            If tableReale.Rows(i).Item(0).Equals(sPezza) = True Then
                MsgBox("Pezza già prelevata", MsgBoxStyle.Exclamation, sTitle)
                Exit Sub
            End If
            'cerco se è già stata selezionata una pezza con articolo e colore ricercati ma fittizia (pezza = "")
            If bPezzaPrelZero = False And _
            tableReale.Rows(i).Item(0).Equals("") = True And _
            tableTeorica.Rows(i).Item("Articolo").Equals(sArticolo) = True And _
            tableTeorica.Rows(i).Item("Colore").Equals(sColore) = True And _
            tableTeorica.Rows(i).Item("Bagno").Equals(sBagno) = True Then
                'se è già stata selezionata copio nella table reale i dati della nuova pezza all'indice indicato
                indice = i
                bPezzaPrelZero = True
            End If
        Next i
        If bPezzaPrelZero = False Then
            'se non è stata selezionata la pezza:
            If bSposta = False Then
                'se non c'è da sostituire nessuna pezza con Articolo e colore ricercati visualizzo un avviso
                'ho cliccato sul tasto OK, quindi non c'è dà sostituire pezza
                MsgBox("Nessuna pezza da sostituire con Articolo " & sArticolo & " - Colore " & sColore & " - Bagno " & sBagno, _
                       MsgBoxStyle.Exclamation, sTitle)
            Else
                'se la quantità è stata regolata, va eliminata dalla lista di prelievo
                aggiorna_qta_reale(sQta, labQtaReale.Text, False)
                ' Article and colour totals are kept only when alternative pieces are enabled.
                If Mod_VarPubbliche.Sys.iPezzaAlternativa > 0 Then aggiorna_qta_ArtCol(sQta, False, sArticolo, sColore, sBagno)
                MsgBox("Pezza " & sPezza & " eliminata dalla lista di prelievo", MsgBoxStyle.Exclamation, sTitle)
            End If
        Else
            'se la pezza è stata selezionata:
            tableReale.Rows(indice).Item(0) = sPezza
            tableReale.Rows(indice).Item(1) = sQta

            If bSposta = False Then
                'Se non è stata regolata la quantità, va aggiungita
                aggiorna_qta_reale(sQta, labQtaReale.Text, True)
                If Mod_VarPubbliche.Sys.iPezzaAlternativa > 0 Then aggiorna_qta_ArtCol(sQta, True, sArticolo, sColore, sBagno)
            End If
        End If
        ' Buttons and title are updated only when a piece was placed or removed after a quantity
        ' change.
        If bPezzaPrelZero = True Or bSposta = True Then
            bTableReale_vuota = False
            'Se è stata prelevata almeno una pezza o è stata eliminata (nel caso di spostamento eventuale),
            'se non ci sono pezze nella Table Telrica
            abilita_remove_invia(True, btnInvia, btnRemove, tableReale.Rows.Count)
            titolo_prelevate(0)
        End If
        'indipendentemente se si hanno effettuato modifiche o meno 
        '(sostituzione, rimozione oppure nessuna modifica) si cancella la rcerca se si refreshano le tabelle
        cancella_tableRicerca()
        inizializza1()

    End Sub

    Private Sub prelievo_teorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgPrelievoTeorico.Click
        Dim bSub As Boolean
        Dim i, codice As Integer
        Dim newRow As DataRow
        Dim sStr As String = ""

        ' The handler does nothing unless the box operation is selected.
        If Mod_VarPubbliche.idOperazSel <> Mod_VarPubbliche.idScatole Then
            Exit Sub
        End If
        ' A row must be selected and row selection allowed before any swap is tried.
        If bseleziona_riga = False Or dgPrelievoTeorico.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        Dim sTitle As String = "Sostituzione " & labOper.Text
        If Mod_VarPubbliche.idOperazSel = Mod_VarPubbliche.idPezze Then
            'controllo se la pezza selezionata è dello stesso colore
            'se articolo, colore e bagno non sono uguali visualizzo un mesaggio
            If tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(2).Equals(TableRicerca.Rows(0).Item(2)) = False Or _
            tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(3).Equals(TableRicerca.Rows(0).Item(3)) = False Or _
            tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item("Bagno").Equals(TableRicerca.Rows(0).Item("Bagno")) = False Then
                MsgBox("Impossibile eseguire la sostituzione: pezza di diverso Articolo/Colore/Bagno", MsgBoxStyle.Exclamation, sTitle)
                Exit Sub
            End If
            'se la pezza da sostituire sulle due liste coincide, visualizzo un mesaggio
            If tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(1).Equals(tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(0)) = True Then
                MsgBox("Pezza già prelevata: premere il tasto 'Rimuovi' per annullare il prelievo", MsgBoxStyle.Exclamation, sTitle)
                Exit Sub
            End If
            If TableRicerca.Rows(0).Item(1).Equals(tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(0)) = True Then
                MsgBox("Pezza già prelevata: premere il tasto 'Rimuovi' per annullare il prelievo", MsgBoxStyle.Exclamation, sTitle)
                Exit Sub
            End If
        End If
        bSub = False
        If Mod_VarPubbliche.idOperazSel = Mod_VarPubbliche.idScatole Then
            ' Only planned rows with NAZIONE "E" require the scanned lot to match before the
            ' weight check.
            If tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item("NAZIONE") = "E" And _
                TableRicerca.Rows(0).Item("PARTITA") <> tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item("Partita") Then
                MsgBox("Le partite non coincidono (" + TableRicerca.Rows(0).Item("PARTITA") + " - " + tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item("Partita") + ")", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' Both weights are rounded by CInt before comparing, so 12.4 kg and 11.6 kg both
            ' become 12 and are accepted as equal.
            If CInt(TableRicerca.Rows(0).Item("KGNETTO").ToString) <> CInt(tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item("KGNETTO").ToString) Then
                MsgBox("Quantità diverse (" & CInt(TableRicerca.Rows(0).Item("KGNETTO").ToString) & " - " & CInt(tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item("KGNETTO").ToString) & ")", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        If MessageBox.Show("Sostituire la " & labOper.Text & " " & tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(1) & " con la " & labOper.Text & " " & TableRicerca.Rows(0).Item("SCATOLA") & "?", _
                                sTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If Mod_VarPubbliche.idOperazSel = Mod_VarPubbliche.idScatole And _
                tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(0) <> "" Then
                'prelievo scatola già totalmente o parzialmente prelevata
                If MessageBox.Show("La scatola selezionata " & tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(1) & " è già stata prelevata o sostituita; continuando sarà cambiata con la nuova scatola " & TableRicerca.Rows(0).Item("SCATOLA"), _
                                sTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    sStr = tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item("qTa")
                    ' If the second dialog is refused, bSub stays False and no table or total
                    ' changes.
                    bSub = True
                    ' codice 0 marks a box that replaces one already picked; codice 1 marks a
                    ' first pick. titolo_prelevate receives the value.
                    codice = 0 'pezza resettata
                End If
            Else
                codice = 1
                bSub = True
            End If
            If bSub = True Then
                If Mod_VarPubbliche.idOperazSel = Mod_VarPubbliche.idScatole Then
                    'controllo se la pezza selezionata è dello stesso colore e articolo
                    If tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(2).Equals(TableRicerca.Rows(0).Item("ARTICOLO")) = False Then
                        'se articolo,colore e partita sono  diversi visualizzo un mesaggio
                        MsgBox("Impossibile eseguire la sostituzione: articoli diversi", MsgBoxStyle.Exclamation, sTitle)
                    ElseIf tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(3).Equals(TableRicerca.Rows(0).Item("COLORE")) = False Then
                        'stesso articolo, colore e partita diversi, visualizzo mesaggio di colore diverso
                        MsgBox("Impossibile eseguire la sostituzione: colori diversi", MsgBoxStyle.Exclamation, sTitle)
                    ElseIf tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(4).Equals(TableRicerca.Rows(0).Item("PARTITA")) = False Then
                        'stesso articolo e colore, partita diversa, visualizzo mesaggio di partite diverse
                        MsgBox("Impossibile eseguire la sostituzione: partite diverse", MsgBoxStyle.Exclamation, sTitle)
                    ElseIf tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(6).Equals(TableRicerca.Rows(0).Item("CONFEZIONE")) = False Then
                        'stesso articolo, colore, partita e confezione diversi
                        MsgBox("Impossibile eseguire la sostituzione: confezioni diverse", MsgBoxStyle.Exclamation, sTitle)
                    Else
                        'articolo, colore, partita e confezione simlili scatola qualsiasi
                        tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(0) = TableRicerca.Rows(0).Item("SCATOLA")
                        ' The stored weight is the rounded whole number from CInt, not the raw
                        ' KGNETTO text.
                        tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(1) = CStr(CInt(TableRicerca.Rows(0).Item("KGNETTO").ToString))
                        ' The old box weight is subtracted before the new one is added, so the
                        ' total shows the swap rather than both boxes.
                        If sStr <> "" Then aggiorna_qta_reale(sStr, labQtaReale.Text, False)
                        aggiorna_qta_reale(CInt(TableRicerca.Rows(0).Item("KGNETTO").ToString), labQtaReale.Text, True)
                        bTableReale_vuota = False
                        abilita_remove_invia(True, btnInvia, btnRemove, tableReale.Rows.Count)
                        titolo_prelevate(codice)
                        cancella_tableRicerca()
                        inizializza1()
                    End If
                ElseIf Mod_VarPubbliche.idOperazSel = Mod_VarPubbliche.idPezze Then
                    'pezze ricerca sulle pezze cambiare la pezza creando una nuova riga se non è già presente
                    For i = 0 To tableReale.Rows.Count - 1
                        ' When no row matches, the loop ends with i equal to Rows.Count; the next
                        ' test relies on this to add the quantity only for a piece not yet listed.
                        If tableReale.Rows(i).Item("Pezza").ToString = TableRicerca.Rows(0).Item(1).ToString Then Exit For
                    Next i
                    'se non c'è
                    If i = tableReale.Rows.Count Then
                        'aggiorno la quantità reale del mandato
                        aggiorna_qta_reale(TableRicerca.Rows(0).Item(4), labQtaReale.Text, True)
                    End If
                    'creo una nuova riga nella table prelievo teorico
                    If tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(0) <> "" Then
                        ' The selected row already holds a piece, so a new entry is made instead
                        ' of overwriting it, and the planned row is copied to go with it.
                        newRow = tableReale.NewRow()
                        newRow.Item(0) = TableRicerca.Rows(0).Item(1)
                        newRow.Item(1) = TableRicerca.Rows(0).Item(4)
                        tableReale.Rows.Add(newRow)
                        newRow = tableTeorica.NewRow()
                        For i = 0 To tableTeorica.Columns.Count - 1
                            newRow.Item(i) = tableTeorica.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(i)
                        Next i
                        tableTeorica.Rows.Add(newRow)
                    Else
                        tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(0) = TableRicerca.Rows(0).Item(1)
                        tableReale.Rows(dgPrelievoTeorico.CurrentRowIndex).Item(1) = TableRicerca.Rows(0).Item(4)
                    End If
                    bTableReale_vuota = False
                    abilita_remove_invia(True, btnInvia, btnRemove, tableReale.Rows.Count)
                    titolo_prelevate(codice)
                    'cancello tutto e refresho
                    cancella_tableRicerca()
                    inizializza1()
                End If
            End If
        End If
        dgPrelievoTeorico.UnSelect(dgPrelievoTeorico.CurrentRowIndex)
    End Sub

    Private Sub Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' A piece is added only while no operation has been confirmed.
        If Mod_VarPubbliche.bOper_ok = False Then
            test_aggiungi_pezza()
        End If
    End Sub

    Private Sub btnRimuovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRimuovi.Click
        Dim dtR As DataRow
        If dgAssociazione.CurrentRowIndex = -1 Or bTableReale_vuota = True Then
            MsgBox("Lista di prelievo vuota", MsgBoxStyle.Exclamation, "Cancellazione")
            Exit Sub
        End If
        If MessageBox.Show("Eliminare dalla lista di associazione la pezza " & tableReale.Rows(dgAssociazione.CurrentRowIndex).Item("Pezza") & "?", _
                           "Cancellazione", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' On an offline list the total is lowered only when quantities are shown; otherwise it
            ' is always lowered.
            If bListaOff = True Then
                If Mod_VarPubbliche.bQta_visualizza Then
                    aggiorna_qta_reale(CStr(tableReale.Rows(dgAssociazione.CurrentRowIndex).Item("Quantita")), labMtPezze.Text, False)
                End If
            Else
                aggiorna_qta_reale(CStr(tableReale.Rows(dgAssociazione.CurrentRowIndex).Item("Quantita")), labMtPezze.Text, False)
            End If
            dtR = tableReale.Rows(dgAssociazione.CurrentRowIndex)
            tableReale.Rows.RemoveAt(dgAssociazione.CurrentRowIndex) 'tolgo la riga associata dal prelievo reale
            ' Setting DataSource to Nothing and back makes the grid rebind and show the table
            ' after the removal.
            dgAssociazione.DataSource = Nothing
            dgAssociazione.DataSource = tableReale
        End If
        ' The empty state is worked out again even when removal was refused, so the Remove and
        ' Send checks stay in step with the table.
        bTableReale_vuota = test_tabella_reale_vuota(dgAssociazione)

        If Mod_VarPubbliche.idOperazSel = Mod_VarPubbliche.idPezze Then
            'se sto cercando i mandati per pezza dopo la rimozione della pezza refreshto la lista dei mandati
            'di quella pezza altrimenti non refresho niente
            'se sto cercando i mandati per categoria e articolo non si refresha niente
            inizializza1()
        End If
    End Sub

    Private Sub inviaAss_dati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInviaAss.Click
        Dim sOutput As String
        Dim bUscita, bPezzaTutta As Boolean

        bPezzaTutta = False

        ' Nothing is sent when no row is selected or the picked list is empty.
        If dgAssociazione.CurrentRowIndex = -1 Or bTableReale_vuota = True Then
            MsgBox("Lista di associazione vuota", MsgBoxStyle.Exclamation, "Invio lista associazione a Bradaren")
            Exit Sub
        End If
        If MessageBox.Show("Confermi invio dati a Bradaren?", "Invio dati a Bradaren", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        ' The database error flag is reset before sending, so errors from earlier sends are not
        ' carried into this one.
        errDBSql = False
        bUscita = False

        ' Going from last to first keeps the indices of rows not yet sent valid when Delete takes
        ' a row out.
        For i As Integer = Me.tableReale.Rows.Count - 1 To 0 Step -1
            ' Send fields are reset and rebuilt for every row, so values from the previous row do
            ' not carry over.
            inizializza_dati_bradaren()
            Mod_InvioBradaren.trova_data_ora()
            tipo_operaz_movimento()
            inserisci_siglaMandato()
            If bListaOff = True Then
                If Mod_VarPubbliche.bQta_visualizza Then
                    txQuantita = Mod_InvioBradaren.decodifica_qta(tableReale.Rows(i).Item("Quantita"), 8)
                End If
            Else
                txQuantita = Mod_InvioBradaren.decodifica_qta(tableReale.Rows(i).Item("Quantita"), 8)
            End If
            Call inserisci_sigla_disposizione(Dsp.sSigla, Dsp.sDisposizione)
            ' The disposition line number is padded to three digits, so "7" is sent as "007".
            txRigoDispo = Dsp.sprgDFM.PadLeft(3, "0")
            txTipoDispo = Dsp.sTipoRec
            If Mod_VarPubbliche.idOperazSel = Mod_VarPubbliche.idPezze Then
                txPezza = inserisci_pezza(tableReale.Rows(i).Item("Pezza").ToString)
                If bListaOff = True Then
                    ' The offline flag is set only for fabric pieces on an offline list.
                    txFlagOffline = "0"
                End If
            End If
            sOutput = Mod_InvioBradaren.crea_dati_bradaren("", False)
            ' Only rows that were sent are deleted; rows that failed stay in the table so they can
            ' be sent again.
            If invio_riga_bradaren(sOutput, True, "tx2protex") = True Then
                tableReale.Rows(i).Delete()
            Else
                bUscita = True
            End If
        Next i
        ' The flag is True only when every row was sent.
        Mod_VarPubbliche.binvio_dati_bradaren = Not bUscita
        ' Tables are cleared and the form reset only when invio_fine returns True.
        If Mod_FunzioniGlobali.invio_fine = True Then
            cancella_tabelle()
            inizializza_form(True)
        End If

    End Sub

End Class
