' Checks picked quantities against a tolerance, adds scanned pieces to the real pick list, sends
' that list row by row to an external system and then clears the form's shared tables.
' inserisci_pezza_alternativa adds each looked-up piece from TableRicerca to tableReale, after
' checking it against the article/colour/batch totals in tableArtCol and assigning it to an order
' row in tableRigOrd. btnInvia_Click later walks tableReale from last to first, filling global tx
' fields and deleting each row that is sent. It then calls cancella_tabelle, which empties the
' tables and rebinds the grids. Shared flags such as bListaOff, bTableReale_vuota and
' bcreateTabelle carry state between these steps.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class Frm_Vendita

    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------- 
    Private Function test_tolleranza() As Boolean
        ' Any conversion error, such as non-numeric text in labMtPezze or labMtDispo, jumps to L1
        ' and returns False, so an unreadable quantity counts as outside tolerance.
        On Error GoTo L1
        Dim rQta As Single
        Dim iTolleranza, iAreaTolleranza As Integer
        Dim sQta As String
        ' The result defaults to True; only the over-tolerance branch or an error clears it.
        test_tolleranza = True

        ' A non-numeric tolerance, empty text included, is reset to 0, so then any excess over the
        ' available metres fails the test.
        If IsNumeric(txtTolleranza.Text) = False Then
            txtTolleranza.Text = 0
        End If

        If txtTolleranza.Text = "" Then
            txtTolleranza.Text = 0
        End If
        sQta = labMtPezze.Text

        ' sQta is read from labMtPezze and passed to aggiorna_qta_reale with Pez.sMetri before the
        ' comparison below uses it.
        aggiorna_qta_reale(Pez.sMetri, sQta, True)
        iTolleranza = txtTolleranza.Text
        ' The tolerance is a percentage of the available metres stored in an Integer, so it is
        ' rounded: 250 available at 3% gives 7.5, which becomes 8.
        iAreaTolleranza = CSng(labMtDispo.Text) / 100 * iTolleranza
        ' Only an excess over the available metres is tested. With 250 available and a margin of
        ' 8, picking 257 gives 7 and passes, while picking 259 gives 9 and fails.
        If CSng(sQta) > CSng(labMtDispo.Text) Then
            rQta = Math.Abs((CSng(labMtDispo.Text) - CSng(sQta)))
            If rQta > iAreaTolleranza Then
                GoTo L1
            End If
        End If
        ' Leaves before L1 so the normal path keeps the True result.
        Exit Function
L1:
        test_tolleranza = False
    End Function


    '----------------------------------------------


    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click

        ' There is nothing to send when the grid has no current row or the real list has been
        ' flagged empty.
        If dgPrelievoReale.CurrentRowIndex = -1 Or bTableReale_vuota = True Then
            MsgBox("Lista di prelievo vuota", MsgBoxStyle.Exclamation, "Invio lista prelievo a Bradaren")
            Exit Sub
        End If

        ' In a piece sale in alternative-piece mode 1, forced pieces still to pick trigger a
        ' confirmation that shows their count; every other case gets a plain confirmation.
        If idOperazSel = idPezze And idMovSel = idVendita And Sys.iPezzaAlternativa = 1 And iNrPezzeForzate > 0 Then
            If MessageBox.Show("Rimangono " & iNrPezzeForzate.ToString & " pezze forzate da prelevare. Confermi invio dati a Bradaren ?", _
                        "Invio lista prelievo", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else
            If MessageBox.Show("Confermi invio dati a Bradaren?", "Invio dati a Bradaren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Dim i As Integer
        If Not bListaOff Then
            ' For online lists, i ends at the first real row whose first column is empty, or at
            ' Rows.Count if all are filled, so it acts as the number of picked rows.
            For i = 0 To tableReale.Rows.Count - 1
                If tableReale.Rows(i).Item(0) = "" Then
                    Exit For
                End If
            Next
            ' Alternative-piece mode 1 skips the incomplete-pick warning, since the picked pieces
            ' need not match the theoretical list one to one.
            If idOperazSel = idPezze And Sys.iPezzaAlternativa = 1 Then
                GoTo L0_
            End If

            ' Example: with 5 theoretical rows and real rows 0 to 2 filled, i is 3, which is below
            ' 5, so the operator is asked.
            If i < tableTeorica.Rows.Count Then
                If MessageBox.Show("Non tutte le " & labOper.Text & " sono state prelevate: continuare?", _
                                   "Invio lista prelievo a Bradaren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If
L0_:
        Cursor.Current = Cursors.WaitCursor
        errDBSql = False

        ' Drops any looked-up row before sending starts.
        cancella_tableRicerca()
        Dim j As Integer
        Dim errore, bst_fine As Boolean
        Dim sSQL As String
        Dim bFlag2E As Boolean

            ' errore records any row that failed to send; bst_fine is set only for a piece
            ' operation with exactly one real row, and it changes the flag 2 values chosen below.
            errore = False
            bst_fine = False
            If tableReale.Rows.Count = 1 And idOperazSel = idPezze Then
                bst_fine = True
            End If
            ' The loop walks backwards so that deleting a sent row does not shift rows not yet
            ' visited. Since inserisci_pezza_alternativa inserts new rows at index 0, the earliest
            ' pick is sent first.
            For i = tableReale.Rows.Count - 1 To 0 Step -1
                ' j is never assigned, so it stays 0 and rows with an empty first column are
                ' skipped.
                If tableReale.Rows(i).Item(j) <> "" Then
                    'scrivo il log della disposizione
                    'e imposto le variabili globali per l'inserimento dati
                    inizializza_dati_bradaren()

                    'imposto i valori per i tag obbligatori XML movimento
                    trova_data_ora()
                    tipo_operaz_movimento()
                    ' For an offline list the quantity is set here only when bQta_visualizza is
                    ' on; online lists always send the row's Qta.
                    If bListaOff Then
                        If bQta_visualizza Then
                            txQuantita = decodifica_qta(tableReale.Rows(i).Item("Qta"), 8)
                        End If

                    Else
                        txQuantita = decodifica_qta(tableReale.Rows(i).Item("Qta"), 8)
                    End If
                    'scrittura sigla disposizione e rep da disposizione
                    inserisci_sigla_disposizione(Dsp.sSigla, Dsp.sDisposizione)
                    'siccome devo prendere la pezza reale se la pezza ordinata è prevista da magazzino
                    'devo tenere conto di questo in fase di invio a bradaren (tutti no_qta tranne l'ultimo
                    If idOperazSel = idPezze Then
                        ' An offline list takes the piece from the real row and marks the message
                        ' with offline flag "0".
                        If bListaOff Then
                            txFlagOffline = "0"
                            txPezza = inserisci_pezza(tableReale.Rows(i).Item("Pezza").ToString)
                        Else
                            ' Mode 0 sends the theoretical piece at the same index, which relies
                            ' on row i of tableTeorica matching row i of tableReale.
                            If Sys.iPezzaAlternativa = 0 Then
                                txPezza = inserisci_pezza(tableTeorica.Rows(i).Item(1).ToString)
                            Else

                                ' Alternative modes send the piece actually picked with its own
                                ' article, colour and order data. The CDI progressive is padded to
                                ' 5 digits, so "12" becomes "00012".
                                txPezza = inserisci_pezza(tableReale.Rows(i).Item("Pezza").ToString)
                                txArticolo = tableReale.Rows(i).Item("Articolo").ToString
                                txColore = tableReale.Rows(i).Item("Colore").ToString
                                txOrdineCliente = tableReale.Rows(i).Item("NumOrdine").ToString
                                txProgrOrdine = tableReale.Rows(i).Item("PrgOrdine").ToString
                                txColli = tableReale.Rows(i).Item("PrgCDI").ToString.PadLeft(5, "0")
                                ' Flag 2 marks the sequence: the first row sent gets "S" and row 0
                                ' gets "E" unless bst_fine is set. With three rows, i=2 gets "S"
                                ' and i=0 gets "E"; a single row in mode 2 gets "S" overwritten by
                                ' "U".
                                If bFlag2E = False Then
                                    bFlag2E = True
                                    txFlag2 = "S"
                                End If
                                If i = 0 And Not bst_fine Then
                                    txFlag2 = "E"

                                End If
                                If Sys.iPezzaAlternativa = 2 And bst_fine = True Then
                                    txFlag2 = "U"
                                End If
                            End If
                        End If

                    ElseIf idOperazSel = idScatole Then
                        'scatole
                        If bListaOff Then
                            txFlagOffline = "0"
                            ' Box codes are left-padded with zeros to 8 characters, so "345"
                            ' becomes "00000345".
                            txScatola = tableReale.Rows(i).Item("Scatola").ToString.PadLeft(8, "0")

                        Else
                            txScatola = tableTeorica.Rows(i).Item(1).ToString.PadLeft(8, "0")

                            'scrivo la ScatolaST (se e' diversa dalla scatola teorica = valori inseriti dall'operatore)
                            If tableReale.Rows(i).Item("Scatola") <> tableTeorica.Rows(i).Item(1) Then
                                txScatolaST = tableReale.Rows(i).Item("Scatola").ToString.PadLeft(8, "0")
                            End If
                        End If
                        ' imposto il flag 2 se sono al cambio di collo
                        If tableReale.Rows(i).Item("CambioCollo").ToString = "U" Then
                            txFlag2 = "U"
                            bFlag2E = False
                        ElseIf bFlag2E = False Then
                            bFlag2E = True
                            txFlag2 = "S"
                        ElseIf i = 0 Then
                            txFlag2 = "E"
                            bFlag2E = False
                        ElseIf tableReale.Rows(i - 1).Item("CambioCollo").ToString = "C" Then
                            txFlag2 = "E"
                            bFlag2E = False
                        End If
                    End If

                    'creo il messaggio XML per l'intestazione  
                    sSQL = crea_dati_bradaren("", False)

                    'invio messaggio dei dati del movimento
                    If invio_riga_bradaren(sSQL, True, "tx2protex") Then
                        tableReale.Rows(i).Delete()
                        Try
                            If idOperazSel = idPezze And Sys.iPezzaAlternativa > 0 Then
                                labNrPezze.Text = CInt(labNrPezze.Text) - 1
                            End If
                        Catch ex As Exception

                        End Try

                    Else
                        ' If the failed row had opened a group with "S", bFlag2E is reset so the
                        ' next row opens the group again with "S".
                        If txFlag2 = "S" Then
                            bFlag2E = False
                        End If

                        ' A failed row is not deleted, and the overall result is marked as failed.
                        errore = True


                    End If
                End If
            Next
            ' binvio_dati_bradaren is True only if every row was sent, and it is set before
            ' invio_fine runs.
            binvio_dati_bradaren = Not errore
            invio_fine()

        'e le cancellio solo al termine della fase di invio
        cancella_tabelle()
        inizializza_form(True)
    End Sub

    '------------------------------------------------------------------------------------------------- 
    'cancello le tabelle  
    Private Sub cancella_tabelle()
        ' Nothing is cleared unless the tables were created.
        If bcreateTabelle = False Then Exit Sub

        ' Removes the first row until the table is empty.
        While tableReale.Rows.Count <> 0
            tableReale.Rows.Remove(tableReale.Rows(0))
        End While
        ' Setting DataSource to Nothing and back to the table makes the DataGrid rebind to the now
        ' empty table.
        If idMovSel = idAssociazione Then
            dgAssociazione.DataSource = Nothing
            dgAssociazione.DataSource = tableReale
        Else
            dgPrelievoReale.DataSource = Nothing
            dgPrelievoReale.DataSource = tableReale
            ' Alternative mode also empties the order rows and the article/colour totals, and
            ' hides the forced-piece counter.
            If idOperazSel = idPezze And Sys.iPezzaAlternativa > 0 Then
                While tableRigOrd.Rows.Count <> 0
                    tableRigOrd.Rows.Remove(tableRigOrd.Rows(0))
                End While
                While tableArtCol.Rows.Count <> 0
                    tableArtCol.Rows.Remove(tableArtCol.Rows(0))
                End While
                dgArtCol.DataSource = Nothing
                dgArtCol.DataSource = tableArtCol
                labNrPezzeForzate.Visible = False
            End If
            ' The theoretical list exists only for online lists, so it is cleared only when
            ' bListaOff is False.
            If Not bListaOff Then

                While tableTeorica.Rows.Count <> 0
                    tableTeorica.Rows.Remove(tableTeorica.Rows(0))
                End While
                dgPrelievoTeorico.DataSource = Nothing
                dgPrelievoTeorico.DataSource = tableTeorica

            End If
        End If
        ' These flags are reset so the next list starts from the offline flag off, an empty real
        ' list and no forced pieces.
        bTableReale_vuota = True
        bListaOff = False
        bcreateTabelle = False
        lstForzate = Nothing
    End Sub
    ''' <summary>
    ''' Clears the selection flag and drops the looked-up row, so TableRicerca must be filled again
    ''' before the next insert.
    ''' </summary>
    Private Sub cancella_tableRicerca()
        bseleziona_riga = False
        TableRicerca = Nothing
    End Sub
    '------------------------------------------------------------------------------------------------- 
    Private Function test_tabella_reale_vuota(ByVal dgReale As DataGrid) As Boolean
        ' Moves the grid's current row while scanning. It returns False at the first row with a
        ' non-empty first column, leaving the grid on that row, and returns True for an empty
        ' table too.
        Dim i As Integer
        For i = 0 To tableReale.Rows.Count - 1
            dgReale.CurrentRowIndex = i
            If tableReale.Rows(dgReale.CurrentRowIndex).Item(0) <> "" Then
                test_tabella_reale_vuota = False
                Exit Function
            End If
        Next
        test_tabella_reale_vuota = True

    End Function
    Private Sub test_valori()

        ' The quantity must pass the numeric check before the box or piece code is checked.
        If check_value_numerico(txtQta, 0, False) = False Then
            Exit Sub
        End If

        ' A valid box goes on to presente_pezza_scatola(7); an invalid one resets the input
        ' through inizializza1.
        If idOperazSel = idScatole Then

            If check_value_box(txtOper, False, "S") = True Then
                presente_pezza_scatola(7)
            Else
                inizializza1()
            End If
        ElseIf idOperazSel = idPezze Then
            'test pezza
            If bOper_ok = False Then
                ' A piece is checked with "A" for association and "V" otherwise. The result is
                ' kept in bOper_ok, so a piece already accepted is not checked again.
                If idMovSel = idAssociazione Then
                    bOper_ok = check_value_pezza("A", txtOper, "", "")
                Else
                    bOper_ok = check_value_pezza("V", txtOper, "", "")
                End If
            End If

            If bOper_ok = True Then
                presente_pezza_scatola(5)
            Else
                inizializza1()
            End If
        End If

    End Sub


    'riceve solo le pezze presenti della lista di prelievo

    Private Sub inserisci_pezza_alternativa(ByVal bSposta As Boolean)
        Dim i, j As Integer
        Dim test1 As Integer
        Dim bPrelevata As Boolean
        Dim row As DataRow
        Dim rQtaPrelev As Double
        Dim rQtaPrel As Double
        Dim sPezza, sArticolo, sColore, sQta, sBagno, sForzato As String
        Dim sTitolo, sRepOrdCli, srigaCDI As String
        Dim sNumOrd As String
        Dim sPrgOrd As String
        Dim iposizOrdine As Integer

        ' Reads the single looked-up row. These reads come before the Try, so TableRicerca must
        ' hold a row when this is called.
        sPezza = TableRicerca.Rows(0).Item("PEZZA")
        sArticolo = TableRicerca.Rows(0).Item("ARTICOLO")
        sColore = TableRicerca.Rows(0).Item("COLORE")
        sQta = TableRicerca.Rows(0).Item("QUANTITA")
        sBagno = TableRicerca.Rows(0).Item("BAGNO")
        sForzato = TableRicerca.Rows(0).Item("Forzata")

        Try
            bPrelevata = False
            sTitolo = "Inserimento Pezza"
            ' The quantity is turned into comma-decimal form for the CSng and CDbl conversions
            ' below, so "12.5" becomes "12,5".
            sQta = Replace(sQta, ".", ",")
            'test se la pezza è forzata
            If sForzato = "S" And Sys.iPezzaAlternativa = 1 Then
                MsgBox("Pezza " & sPezza & " non prelevabile perché forzata", MsgBoxStyle.Exclamation, sTitolo)
                cancella_tableRicerca()
                inizializza1()
                Exit Sub
            End If

            sRepOrdCli = ""
            srigaCDI = ""
            ' Only the first tableArtCol row that matches article, colour and batch is used,
            ' because the loop exits once the piece is accepted.
            For i = 0 To tableArtCol.Rows.Count - 1

                If tableArtCol.Rows(i).Item("Articolo").Equals(sArticolo) And _
                tableArtCol.Rows(i).Item("Colore").Equals(sColore) And _
                tableArtCol.Rows(i).Item("Bagno").Equals(sBagno) Then

                    ' In mode 1 the room left is Qta minus Prel, minus the theoretical quantity of
                    ' each matching piece not yet in tableReale. Example: Qta 100, Prel 40 and 55
                    ' still reserved leave 5, which is allowed; with 60 reserved the room is 0 and
                    ' the piece is refused.
                    If Sys.iPezzaAlternativa = 1 And tableTeorica.Rows.Count > 0 Then
                        rQtaPrelev = tableArtCol.Rows(i).Item("Qta").ToString
                        If Not tableArtCol.Rows(i).Item("Prel").Equals("") Then
                            rQtaPrelev = rQtaPrelev - tableArtCol.Rows(i).Item("Prel").ToString
                        End If

                        For j = 0 To tableTeorica.Rows.Count - 1
                            If tableArtCol.Rows(i).Item("Articolo").Equals(tableTeorica.Rows(j).Item("Articolo")) And _
                            tableArtCol.Rows(i).Item("Colore").Equals(tableTeorica.Rows(j).Item("Colore")) And _
                            tableArtCol.Rows(i).Item("Bagno").Equals(tableTeorica.Rows(j).Item("Bagno")) Then
                                If tableReale.Rows.Count > 0 Then
                                    For test1 = 0 To tableReale.Rows.Count - 1
                                        If tableTeorica.Rows(j).Item("Pezza").Equals(tableReale.Rows(test1).Item("Pezza")) Then
                                            Exit For
                                        End If
                                    Next
                                    ' test1 reaches Rows.Count only when no real row holds that
                                    ' theoretical piece.
                                    If test1 = tableReale.Rows.Count Then
                                        rQtaPrelev = rQtaPrelev - CSng(tableTeorica.Rows(j).Item("Qta").ToString)
                                    End If
                                Else
                                    'nessuna  rga letta
                                    rQtaPrelev = rQtaPrelev - CSng(tableTeorica.Rows(j).Item("Qta").ToString)
                                End If
                            End If
                        Next
                        If rQtaPrelev <= 0.1 Then
                            MsgBox("Pezza " & sPezza & " non prelevabile perché quantità riservata a pezze forzate", MsgBoxStyle.Exclamation, sTitolo)
                            cancella_tableRicerca()
                            inizializza1()
                            Exit Sub
                        End If
                    End If



                    ' rQtaPrelev now holds the full target. The new total (Prel plus this piece)
                    ' is compared with the target plus rVenditaPezzePerc percent: with Qta 100 and
                    ' 5%, the limit is 105, so 98 + 10 = 108 asks for confirmation and logs the
                    ' overrun.
                    rQtaPrelev = tableArtCol.Rows(i).Item("Qta").ToString
                    If Not tableArtCol.Rows(i).Item("Prel").Equals("") Then
                        rQtaPrel = CDbl(tableArtCol.Rows(i).Item("Prel").ToString) + CSng(sQta)
                    Else
                        rQtaPrel = CSng(sQta)
                    End If
                    If rQtaPrel > rQtaPrelev * (1 + Sys.rVenditaPezzePerc / 100) Then
                        If MessageBox.Show("Attenzione: Articolo " & sArticolo & " - Colore " & sColore & " - Bagno " & sBagno & _
                          " quantità già raggiunta: vuoi continuare ?", sTitolo, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then
                            cancella_tableRicerca()
                            inizializza1()
                            Exit Sub
                        End If
                        Scrivi.WriteLine(Now & " Vendita Pezze: Dispo " & txtDisposizione.Text & " Pezza " & sPezza & " Articolo " & sArticolo & " - Colore " & sColore & " - Bagno " & sBagno & " quantità già raggiunta")
                        Scrivi.WriteLine(Now & " Vendita Pezze: QtaPrel. " & rQtaPrel.ToString & " > " & (rQtaPrelev * (1 + Sys.rVenditaPezzePerc / 100)).ToString & " (qTa = " & rQtaPrelev.ToString & " %max = " & Sys.rVenditaPezzePerc.ToString & ")")
                    End If
                    ' The article totals and the piece counter are updated before an order row is
                    ' chosen.
                    aggiorna_qta_ArtCol(sQta, True, sArticolo, sColore, sBagno)
                    labNrPezze.Text = CInt(labNrPezze.Text) + 1
                    bPrelevata = True
                    Exit For
                End If
            Next
            ' A piece whose article, colour and batch are not in tableArtCol is refused.
            If Not bPrelevata Then
                MsgBox("Articolo " & sArticolo & vbCrLf & "Colore " & sColore & vbCrLf & "Bagno " & sBagno & vbCrLf & "non risulta da prelevare", MsgBoxStyle.Exclamation, sTitolo)
                cancella_tableRicerca()
                inizializza1()
                Exit Sub
            End If
            If bPrelevata Then
                row = tableReale.NewRow
                row.Item(0) = sPezza
                row.Item(1) = sQta
                row.Item(2) = sArticolo
                row.Item(3) = sColore
                row.Item(4) = sBagno
                iposizOrdine = -1
                sNumOrd = ""
                sPrgOrd = ""
                ' Picks the first matching order row still short of its quantity; iposizOrdine
                ' remembers the last matching row that is already fully picked.
                For i = 0 To tableRigOrd.Rows.Count - 1
                    'trovo il primo ordine con qta da prelevare diversa da zero
                    If tableRigOrd.Rows(i).Item("Articolo").Equals(sArticolo) And _
                    tableRigOrd.Rows(i).Item("Colore").Equals(sColore) And _
                    tableRigOrd.Rows(i).Item("Bagno").Equals(sBagno) Then
                        If CSng(tableRigOrd.Rows(i).Item("QtaPrel").ToString) < CSng(tableRigOrd.Rows(i).Item("Qta").ToString) Then
                            sNumOrd = tableRigOrd.Rows(i).Item("NumOrdine").ToString
                            sPrgOrd = tableRigOrd.Rows(i).Item("PrgOrdine").ToString
                            'controllo se la pezza è presente anche in un altro ordine
                            If Sys.iPezzaAlternativa = 1 Then
                                ' In mode 1, a looked-up piece with a non-zero order number
                                ' prefers the order row with that number and progressive
                                ' (formatted to 4 digits, so 7 becomes "0007"). i is then moved to
                                ' that row so that it is the one updated below.
                                If CInt(TableRicerca.Rows(0).Item("NumOrdine").ToString) = 0 Then
                                    Exit For
                                End If
                                For j = 0 To tableRigOrd.Rows.Count - 1
                                    If tableRigOrd.Rows(j).Item("Articolo").Equals(sArticolo) And _
                                     tableRigOrd.Rows(j).Item("Colore").Equals(sColore) And _
                                     tableRigOrd.Rows(j).Item("Bagno").Equals(sBagno) And tableRigOrd.Rows(j).Item("NumOrdine").Equals(TableRicerca.Rows(0).Item("NumOrdine").ToString) And _
                                     tableRigOrd.Rows(j).Item("PrgOrdine").Equals(Format(CInt(TableRicerca.Rows(0).Item("PrgOrdine").ToString), "0000")) Then
                                        If i = j Then
                                            Exit For
                                        End If
                                        sNumOrd = tableRigOrd.Rows(j).Item("NumOrdine").ToString
                                        sPrgOrd = tableRigOrd.Rows(j).Item("PrgOrdine").ToString
                                        i = j
                                        Scrivi.WriteLine(Now & " VenditaPezze: Pezza " & sPezza & " esiste Ordine " & sNumOrd & "/" & sPrgOrd & " per disp. " & txtDisposizione.Text)
                                        Exit For
                                    End If
                                Next
                            End If
                            Exit For
                        End If
                        iposizOrdine = i
                    End If
                Next
                'se sono arrivato a fine lista, da prevista passo a non prevista mantenengo la posizione 
                '(abbiamo provato con la prevista
                'e non l'abbiamo trovata o era già stata superata la qta)

                If i = tableRigOrd.Rows.Count Then
                    If iposizOrdine = -1 Then
                        Exit Sub
                    Else
                        Scrivi.WriteLine(Now & " VenditaPezze: Pezza " & sPezza & " già superata qTa teorica")
                        i = iposizOrdine
                        sNumOrd = tableRigOrd.Rows(i).Item("NumOrdine").ToString
                        sPrgOrd = tableRigOrd.Rows(i).Item("PrgOrdine").ToString
                    End If
                End If
                row.Item(5) = sNumOrd
                row.Item(6) = sPrgOrd
                Scrivi.WriteLine(Now & " VenditaPezze: Pezza " & sPezza & " mt " & sQta & " Ordine " & TableRicerca.Rows(0).Item("NumOrdine").ToString & "/" & _
                Format(CInt(TableRicerca.Rows(0).Item("PrgOrdine").ToString), "0000") & " la associo a Ordine " & sNumOrd & "/" & sPrgOrd)
                ' The order's CDI progressive goes into the row, and the order's picked quantity
                ' grows by this piece: 30 plus 12,5 gives 42,5.
                row.Item(7) = tableRigOrd.Rows(i).Item("PrgCDI").ToString
                tableRigOrd.Rows(i).Item("QtaPrel") = CStr(CSng(tableRigOrd.Rows(i).Item("QtaPrel").ToString) + CSng(sQta))
                ' New rows go to the top of tableReale, which is why the send loop walks from the
                ' bottom.
                tableReale.Rows.InsertAt(row, 0)
                bTableReale_vuota = False
                abilita_remove_invia(True, btnInvia, btnRemove, tableReale.Rows.Count)

                'conteggio pezze ordinate  prelevate
                titolo_prelevate(1)

            End If

        Catch ee As Exception
            ' Any error is reported with the method name, and the cleanup below still runs.
            messaggio("inserisci_pezza_alternativa: " & ee.ToString, "Pezza")
        End Try
        ' Drops the looked-up row and resets the input after a normal insert or a caught error.
        cancella_tableRicerca()
        inizializza1()

    End Sub

End Class
