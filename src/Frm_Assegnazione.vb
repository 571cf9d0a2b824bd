' Lets a handheld operator assign stock to customer orders, in one of two modes chosen by
' idOperazSel: pieces (pezze) or boxes (scatole). An order code or a scanned piece loads the
' order's data through esegui_pull stored-procedure calls into in-memory DataTables bound to
' DataGrids. Scanned items are checked by ricerca_oper and presente_oper, then queued as rows in
' tableReale, while aggiorna_qta keeps the order's remaining or assigned quantity current.
' btnInvia_Click sends each pending row as a movement and removes the accepted ones. In pieces
' mode the Stato column carries each row's state, and the current dgArtCol row decides which
' article/colour line absorbs a quantity change.
Imports System.Data.SqlServerCe
''' <summary>
''' The form shares mode flags, scan state (bOper_ok, bMsgAttivo) and movement fields (the tx*
''' values) with module-level code that it reads and writes directly.
''' </summary>
Public Class Frm_Assegnazione
    ' Form iniziale 
    ' Dopo aver premuto pull sul Menu movimenti questo Form viene invocato se l'operazione
    ' deve prevedere l'assegnazione di pezze ad ordini 

    Dim tableReale As DataTable
    ''' <summary>
    ''' Result of the last piece or box lookup; only its first row is read, and ricerca_oper
    ''' rewrites its first column before presente_oper copies it.
    ''' </summary>
    Dim TableRicerca As DataTable
    Dim TablePezzeDa As DataTable    'Pezze da assegnare
    Dim TableArtCol As DataTable     'Articoli / colore / qta da assegnare di un ordine
    Dim TableOrdini As DataTable     'Per la ricerca di un ordine con articolo / colore di una pezza

    Dim sNumOrdine As String    ' Codificato 
    ''' <summary>
    ''' Order line number, filled only in boxes mode; in pieces mode it stays empty and is still
    ''' passed to DatiRigoOrdine.
    ''' </summary>
    Dim sPrgOrdine As String

    ''' <summary>
    ''' True after a boxes send that did not print the delivery note, so the next send only closes
    ''' that note and the exit asks for confirmation.
    ''' </summary>
    Dim bBollaInSospeso As Boolean

    ''' <summary>
    ''' Count of rows still to be sent: it rises for new " " and "C" rows and for assigned rows
    ''' switched to "D", and falls when they are removed or switched back.
    ''' </summary>
    Dim iNrPezze As Integer


    Private Sub Frm_Assegnazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Keys.Escape and Keys.Enter have the values 27 and 13, the same as the character codes of
        ' Esc and carriage return, so Asc of the typed character can be compared with them
        ' directly.
        If Asc(e.KeyChar) = Keys.Escape Then
            Indietro()
        Else
            e.Handled = False
        End If

    End Sub

    Private Sub txtOrd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrd.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' An Enter in the order box is the only trigger for checking a typed order code;
            ' dgOrdini_Click reaches the same check after filling the box.
            controlla_codice_ordine()
        End If

    End Sub

    Private Sub Frm_Assegnazione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' init_ord must run before crea_table, because crea_table names the first summary column
        ' after labOper.Text, which init_ord sets to "Pezza" or "Scatola".
        ScaleForm(Me)

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Menu
        Dim menu1 As MenuItem = addMenu(Me)
        AddHandler menu1.Click, AddressOf indietroClick
        ' The menu's back item goes through Indietro, the same as the Esc key, so the pending-data
        ' checks there also apply.
        Me.Text = sTitoloMovimento

        ' Inizializzazione maschera
        init_ord(True)
        ' Determina tipo barcode utilizzato
        tipo_barcode()
        ' Crea colonne della tabella 
        crea_table()
        ' The three extra tables exist only in pieces mode; boxes mode never touches TablePezzeDa,
        ' TableArtCol or TableOrdini.
        If idOperazSel = idPezze Then
            crea_table_PezzeDa()
            crea_table_ArtCol()
            crea_table_Ordini()
        End If
        ' Configura la form
        inizializza_variabili_configurazione_form()
        ' The receiving-warehouse box is set up only in pieces mode, because btnInvia_Click
        ' requires it there before sending.
        configura_form(boxMagIn, boxCau, boxMagOut, True, True)

        ' Passaggio merce tra magazzini puo' non prevedere il magazzino in ingresso
        ' Determina abilitazione box magazzino, reperisce da tabella e mette dafault se previsto
        ' Per scatole: magazzino ingresso fisso ==> non gestito barcode / non visibile
        If idOperazSel = idPezze Then
            abilita_box(bBoxMagazzino_in, labMagIn, boxMagIn, sMag_in_default, bMagazzino_in, 6, False)
        End If


        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Indietro()
    End Sub

    ''' <summary>
    ''' Used on every value joined into a stored-procedure call, so a quote inside the company code,
    ''' order, piece, article or colour becomes two quotes; for example D'A becomes D''A.
    ''' </summary>
    Private Function sql_txt(ByVal sValore As String) As String
        ' Raddoppia gli apici di un valore da inserire in un comando SQL
        Return Replace(sValore, "'", "''")
    End Function

    ''' <summary>
    ''' The summary grid is the list of items to send: pieces or boxes in pieces mode, with a Stato
    ''' column only for pieces, where Stato is at column index 4 and is read by position in
    ''' dg_Click.
    ''' </summary>
    Private Sub crea_table()
        ' SCOPO: Costruzione tabella temporanea da utilizzare come datasource per il DataGrid di riepilogo

        tableReale = New DataTable
        tableReale.TableName = "table"
        Dim tableStyle1 As New DataGridTableStyle
        tableStyle1.MappingName = "table"
        ' Crea colonne della tabella
        crea_colonna_table(tableReale, tableStyle1, labOper.Text, 50)
        crea_colonna_table(tableReale, tableStyle1, "Articolo", 48)
        crea_colonna_table(tableReale, tableStyle1, "Colore", 45)
        crea_colonna_table(tableReale, tableStyle1, "Qta", 32)
        If idOperazSel = idPezze Then
            crea_colonna_table(tableReale, tableStyle1, "Stato", 20)
        End If

        dg.TableStyles.Clear()
        dg.TableStyles.Add(tableStyle1)

        dg.DataSource = tableReale

    End Sub

    ''' <summary>
    ''' Filled by nuova_pezza when the operator asks for the pieces available for the selected
    ''' article/colour; clicking a row in dgPezzeDa adds it to the summary.
    ''' </summary>
    Private Sub crea_table_PezzeDa()
        ' SCOPO: Costruzione tabella temporanea da utilizzare come datasource per l'elenco delle pezze 
        '        prelevabili con il relativo articolo/colore/qta
        TablePezzeDa = New DataTable
        TablePezzeDa.TableName = "tablePezzeDa"
        Dim tableStyle1 As New DataGridTableStyle
        tableStyle1.MappingName = "tablePezzeDa"
        ' Crea colonne della tabella
        crea_colonna_table(TablePezzeDa, tableStyle1, labOper.Text, 50)
        crea_colonna_table(TablePezzeDa, tableStyle1, "Articolo", 55)
        crea_colonna_table(TablePezzeDa, tableStyle1, "Colore", 45)
        crea_colonna_table(TablePezzeDa, tableStyle1, "Qta", 45)

        dgPezzeDa.TableStyles.Clear()
        dgPezzeDa.TableStyles.Add(tableStyle1)

        dgPezzeDa.DataSource = TablePezzeDa

    End Sub

    ''' <summary>
    ''' One row per article/colour of the order; QtaDa and NrDa are the quantity and number of
    ''' pieces still to assign, lowered by already assigned pieces and by aggiorna_qta.
    ''' </summary>
    Private Sub crea_table_ArtCol()
        ' SCOPO: Costruzione tabella temporanea da utilizzare come datasource per articolo/colore/qta dell'ordine
        TableArtCol = New DataTable
        TableArtCol.TableName = "tableArtCol"
        Dim tableStyle1 As New DataGridTableStyle
        tableStyle1.MappingName = "tableArtCol"
        ' Crea colonne della tabella
        crea_colonna_table(TableArtCol, tableStyle1, "Articolo", 55)
        crea_colonna_table(TableArtCol, tableStyle1, "Colore", 45)
        crea_colonna_table(TableArtCol, tableStyle1, "QtaDa", 45)
        crea_colonna_table(TableArtCol, tableStyle1, "NrDa", 45)

        dgArtCol.TableStyles.Clear()
        dgArtCol.TableStyles.Add(tableStyle1)

        dgArtCol.DataSource = TableArtCol

    End Sub

    ''' <summary>
    ''' Candidate orders for a scanned piece when no order has been chosen yet; clicking one loads
    ''' that order through controlla_codice_ordine.
    ''' </summary>
    Private Sub crea_table_Ordini()
        ' SCOPO: Costruzione tabella temporanea da utilizzare come datasource degli ordini a seconda
        '        dell'articolo colore di una determinata pezza 
        TableOrdini = New DataTable
        TableOrdini.TableName = "tableOrdini"
        Dim tableStyle1 As New DataGridTableStyle
        tableStyle1.MappingName = "TableOrdini"
        ' Crea colonne della tabella
        crea_colonna_table(TableOrdini, tableStyle1, "Ordine", 40)
        crea_colonna_table(TableOrdini, tableStyle1, "Consegna", 60)
        crea_colonna_table(TableOrdini, tableStyle1, "Cliente", 180)

        dgOrdini.TableStyles.Clear()
        dgOrdini.TableStyles.Add(tableStyle1)

        dgOrdini.DataSource = TableOrdini

    End Sub

    ''' <summary>
    ''' Called with True at load and with False after a successful send, so the labels and
    ''' mode-specific visibility are set only once while the fields, focus and counter are reset
    ''' every time.
    ''' </summary>
    Private Sub init_ord(ByVal bInitPnl As Boolean)
        ' SCOPO: All'inizio o dopo un invio, abilita i controlli
        If bInitPnl Then
            ' Gestione dati ordine
            If idOperazSel = idPezze Then
                labOper.Text = "Pezza"
                ' In pieces mode the article/colour boxes show delivery date and customer instead,
                ' which is why the labels are swapped here.
                labArt.Visible = False
                labCol.Visible = False
                labCli.Visible = True
                labCons.Visible = True
                dgArtCol.Visible = False
                labQtaAss.Visible = False
                txtQtaAss.Visible = False
            ElseIf idOperazSel = idScatole Then
                labOper.Text = "Scatola"

            End If
        End If
        labQta.Visible = False
        txtQta.Visible = False

        ' Scanning stays disabled and the order box gets focus, so a new cycle always starts from
        ' the order code.
        init_oper(False)
        init_ord1(False)
        txtOrd.Text = ""
        txtOrd.Enabled = True
        txtOrd.Focus()

        ' The count restarts at zero; any rows still in tableReale are not cleared here.
        iNrPezze = 0

        ' Bottoni insert update delete not visible
        abilita_remove_invia(False, btnInvia, btnRemove, 0)

    End Sub

    ''' <summary>
    ''' In pieces mode the scan box stays usable even with no order, so a piece can be scanned first
    ''' to find its orders; in boxes mode it appears only once an order line is valid.
    ''' </summary>
    Private Sub init_ord1(ByVal bVis As Boolean)
        pnlOrdine.Visible = bVis
        btnPnl.Visible = bVis
        ' Inizializzazione abilitazione 
        If idOperazSel = idPezze Then
            labOper.Visible = True
            txtOper.Enabled = True
            txtOper.Visible = True
        ElseIf idOperazSel = idScatole Then
            labOper.Visible = bVis
            txtOper.Visible = bVis
        End If
    End Sub

    ''' <summary>
    ''' Clearing bOper_ok here means every failed or finished scan re-arms the lost-focus handler
    ''' for the next code.
    ''' </summary>
    Private Sub init_oper(ByVal bVisOper As Boolean)
        ' SCOPO: Inizializzazione dei riferimenti ai box di inserimento per scatola o pezza
        txtOper.Text = ""
        txtOper.Enabled = bVisOper
        bOper_ok = False
        If bVisOper Then
            txtOper.Focus()
        End If

    End Sub

    ''' <summary>
    ''' A scan is processed on focus loss only if no message is showing, the box is not empty and
    ''' the code has not already been accepted, so one scan is not handled twice.
    ''' </summary>
    Private Sub Oper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOper.LostFocus
        ' SCOPO: Si ottiene il focus in seguito alla digitazione della serie di numeri
        '        provenienti da un dispositivo esterno collegato
        '        Cosi' e' come se fosse stato premutoENTER
        If bMsgAttivo Then Exit Sub

        If txtOper.Text = "" Then Exit Sub

        If bOper_ok Then Exit Sub

        test_aggiungi()

    End Sub

    Private Sub oper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress
        ' SCOPO: Gestisce la risposta al tasto di INVIO presente sul dispositivo esterno collegato
        bOper_ok = False

        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If

        test_aggiungi()

    End Sub

    ''' <summary>
    ''' Runs when a piece is scanned in pieces mode before any order is chosen; it lists the orders
    ''' whose article/colour match that piece.
    ''' </summary>
    Private Sub trova_ordini_pezza()
        ' SCOPO: In base all'articolo/colore di una pezza cerca gli ordini sulla TableOrdini 
        Dim j As Integer
        Dim snPezza As String
        Dim oRow As DataRow
        Dim oDs As MovPalmDataSet

        ' With piece type "A", the number is converted through codificaPezza. Otherwise it is
        ' zero-padded to six digits, for example "42" becomes "000042". Non-numeric input is
        ' rejected before CInt.
        If Sys.sTipoPezza = "A" Then
            If Not IsNumeric(txtOper.Text) Then
                MsgBox(labOper.Text & " non esiste o non è assegnabile", MsgBoxStyle.Critical, labOper.Text)
                init_oper(True)
                Exit Sub
            End If
            ' Codifica ASCII 250 --> 0000249
            snPezza = RicodificaPezzeBradaren.codificaPezza(CInt(txtOper.Text))
        Else
            snPezza = txtOper.Text.PadLeft(6, "0")
        End If

        ' PEZZAORDINI
        oDs = New MovPalmDataSet
        ' On a failed pull the method leaves silently, keeping the scanned text and any earlier
        ' list.
        If esegui_pull("PezzaOrdini '" & sql_txt(Sys.sDitta) & "','" & sql_txt(snPezza) & "'", oDs.Tab_Appoggio) = False Then
            Exit Sub
        End If

        ' The old candidate list is cleared only when new results arrive; inserting each row at
        ' index 0 shows the last returned order at the top.
        If get_nr_righe(oDs.Tab_Appoggio) > 0 Then
            TableOrdini.Clear()
            For j = 0 To oDs.Tab_Appoggio.Rows.Count - 1
                oRow = TableOrdini.NewRow
                oRow("Ordine") = oDs.Tab_Appoggio.Rows(j).Item("Ordine").ToString()
                ' DataGiulianoDa turns the delivery date returned by the server into the displayed
                ' form.
                oRow("Consegna") = DataGiulianoDa(oDs.Tab_Appoggio.Rows(j).Item("DataConsegna").ToString())
                oRow("Cliente") = oDs.Tab_Appoggio.Rows(j).Item("Cliente").ToString()
                ' Aggiunge una riga in prima posizione
                TableOrdini.Rows.InsertAt(oRow, 0)
            Next
            dgOrdini.Visible = True
        Else
            messaggio("Nessun ordine trovato" & vbCrLf & "con l'articolo/colore della" & _
                      "pezza " & txtOper.Text, "Ricerca ordini")
            ' With no matching order the scan box is cleared and focused for another piece.
            init_oper(True)
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Routes a scanned code: in pieces mode with the order box still enabled it looks up orders
    ''' for the piece; otherwise it checks the code with check_value_pezza or check_value_box and
    ''' hands valid codes to presente_oper.
    ''' </summary>
    Private Sub test_aggiungi()
        ' SCOPO: a seconda della tipologia ricerca se e' presente nella tabella da importare 
        '        se si inserisce nella tabella di riepilogo e si controlla se sono finite le pezze
        Dim bCodOk As Boolean
        If idOperazSel = idPezze Then
            If txtOrd.Enabled Then
                ' Bisogna cercare il tipo di pezza da assegnare
                trova_ordini_pezza()
                Exit Sub
            Else
                bCodOk = check_value_pezza("N", txtOper, "", "")
            End If
        ElseIf idOperazSel = idScatole Then
            bCodOk = check_value_box(txtOper, False, "S")
        End If

        If bCodOk Then
            ' Setting bOper_ok blocks the lost-focus handler while the code is being processed;
            ' init_oper at the end of presente_oper clears it again.
            bOper_ok = True
            TableRicerca = Nothing
            presente_oper()
        Else
            init_oper(True)
        End If
    End Sub

    ''' <summary>
    ''' Linear search of the first summary column for an exact string match; an empty table returns
    ''' False at once.
    ''' </summary>
    Private Function test_esistenza_oper(ByVal scodice As String) As Boolean
        ' SCOPO: esamina se il codice e' gia presente nella tabella
        Dim kint As Integer
        Dim itmp As String

        If tableReale.Rows.Count = 0 Then
            test_esistenza_oper = False
            Exit Function
        End If
        For kint = 0 To tableReale.Rows.Count - 1
            ' Stored codes have no leading zeros (ricerca_oper writes "1234" for "00001234"), so
            ' the match depends on how the code was typed.
            itmp = CType(tableReale.Rows(kint).Item(0), String)
            If itmp.Equals(scodice) Then
                test_esistenza_oper = True
                Exit Function
            End If
        Next
        test_esistenza_oper = False
        Exit Function

    End Function

    ''' <summary>
    ''' Adds a scanned piece or box after three checks: not already in the list, found as free by
    ''' ricerca_oper, and consistent with the order. It then updates quantities, the pending count
    ''' and the buttons, and always ends by clearing the scan box for the next code.
    ''' </summary>
    Private Sub presente_oper()
        ' SCOPO:inserire il record in tabella di lavoro (DataGrid)
        Dim bReturn As Boolean
        Dim iIndex As Integer
        Dim oRow As DataRow

        If test_esistenza_oper(txtOper.Text) Then
            messaggio(labOper.Text & " già prelevata", labOper.Text)
            init_oper(True)
            Exit Sub
        End If

        ' DoEvents lets the screen repaint before the blocking server lookup.
        System.Windows.Forms.Application.DoEvents()
        If ricerca_oper() = False Then
            init_oper(True)
            Exit Sub
        End If

        bReturn = True
        If idOperazSel = idScatole Then
            ' For boxes a colour different from the order line is a hard rejection, while a
            ' different article can be accepted after confirmation.
            If txtColCli.Text <> TableRicerca.Rows(0).Item("Colore").ToString() Then
                MsgBox("Colore " & TableRicerca.Rows(0).Item("Colore").ToString() & vbCrLf & _
                       "non appartiene alla lista di prelievo", MsgBoxStyle.Critical)
                bReturn = False
            ElseIf txtArtCons.Text <> TableRicerca.Rows(0).Item("Articolo").ToString() Then
                If MessageBox.Show("Articolo " & TableRicerca.Rows(0).Item("Articolo").ToString() & vbCrLf & _
                                   "non appartiene alla lista di prelievo: assegnarlo ugualmente?", "", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                    bReturn = False

                End If
            End If

            If bReturn Then
                ' Example: theoretical 100, already assigned 80, box of 30 gives 110 > 100, so the
                ' operator must confirm the excess.
                If CSng(txtQtaAss.Text) + CSng(TableRicerca.Rows(0).Item("Qta").ToString()) > CSng(txtQta.Text) Then
                    If MessageBox.Show("Qta assegnata maggiore della qta teorica: confermi ?", "", _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                        bReturn = False
                    End If
                End If


            End If
        ElseIf idOperazSel = idPezze Then
            ' Looks for the order's article/colour line matching the piece; if the loop ends
            ' without Exit For, iIndex equals Rows.Count, which marks "not found".
            For iIndex = 0 To TableArtCol.Rows.Count - 1
                If TableArtCol.Rows(iIndex).Item("Articolo").ToString() = TableRicerca.Rows(0).Item("Articolo").ToString() And _
                    TableArtCol.Rows(iIndex).Item("Colore").ToString() = TableRicerca.Rows(0).Item("Colore").ToString() Then
                    Exit For
                End If
            Next
            If iIndex = TableArtCol.Rows.Count Then
                MsgBox("Articolo " & TableRicerca.Rows(0).Item("Articolo").ToString() & vbCrLf & _
                       "Colore " & TableRicerca.Rows(0).Item("Colore").ToString() & vbCrLf & _
                       "non appartiene alla lista di prelievo", MsgBoxStyle.Critical)
                bReturn = False
            End If

            If bReturn Then
                ' Selecting the matching line is required because aggiorna_qta changes whichever
                ' TableArtCol row is current in dgArtCol.
                dgArtCol.CurrentRowIndex = iIndex
            End If
        End If

        If bReturn Then
            ' A newly added item subtracts its quantity and one piece from what is still to
            ' assign.
            aggiorna_qta(CSng(TableRicerca.Rows(0).Item("Qta").ToString()), 1)
            iNrPezze += 1

            oRow = tableReale.NewRow
            ' Column 0 takes the lookup's first column, already rewritten without leading zeros.
            oRow(labOper.Text) = TableRicerca.Rows(0).Item(labOper.Text)
            If idOperazSel = idPezze Then
                oRow("Articolo") = TableRicerca.Rows(0).Item("Articolo")
            ElseIf idOperazSel = idScatole Then
                ' For boxes the order line's article is stored rather than the box's, so an
                ' accepted mismatch is sent under the order's article.
                oRow("Articolo") = txtArtCons.Text
            End If
            oRow("Colore") = TableRicerca.Rows(0).Item("Colore")
            ' Quantities are kept with a comma as decimal separator and are parsed back later with
            ' CSng, e.g. in aggiorna_qta and btnRemove_Click.
            oRow("Qta") = Replace(CStr(TableRicerca.Rows(0).Item("Qta")), ".", ",")
            If idOperazSel = idPezze Then
                ' A blank Stato marks a newly scanned piece: it can be removed and it is sent.
                oRow("Stato") = " "
            End If
            ' Aggiunge una riga in prima posizione
            tableReale.Rows.InsertAt(oRow, 0)

            ' Bottoni insert update delete visible
            abilita_remove_invia(True, btnInvia, btnRemove, iNrPezze)

        End If

        init_oper(True)


    End Sub

    ''' <summary>
    ''' Validates the order code, then loads the order. In pieces mode it fills the article/colour
    ''' lines and the pieces already assigned (Stato "A"), reduced from those lines. In boxes mode
    ''' it loads the line's article, colour, theoretical and assigned quantity and refuses the line
    ''' if it is already over-assigned.
    ''' </summary>
    Private Sub controlla_codice_ordine()
        ' SCOPO: Controlla esistenza ordine
        '        La prima volta carica il datagrid (tableArtCol) contenente articolo/colore e quantita' ordinata
        '        Le volte successive assegna la pezza all'ordine

        Dim i As Integer
        Dim iTot As Integer
        Dim iNrCampo As Integer
        Dim stmp As String
        Dim oRow As DataRow
        Dim oDs As MovPalmDataSet
        Dim oLastExc As Exception
        ' Cancella gli spazi a fondo stringa se ci sono
        txtOrd.Text = txtOrd.Text.TrimEnd()
        ' Controlla lunghezza codice
        iTot = 0
        ' The expected code length is the sum of the configured field lengths; with lengths 6 and
        ' 4, "12340001" is padded to "0012340001".
        For iNrCampo = 0 To iNum_campi - 1
            iTot = iTot + iLuncampo(iNrCampo)
        Next
        If txtOrd.Text.Length < iTot Then
            ' Aggiunge zeri a sinistra se necessario
            txtOrd.Text = txtOrd.Text.PadLeft(iTot, "0")
        ElseIf txtOrd.Text.Length <> iTot Then
            ' Codice errato
            messaggio("Lunghezza codice ordine errata", "Ordine")
            txtOrd.Text = ""
            txtOrd.Focus()
            Exit Sub
        End If

        ' The first field is the order number ("001234" in the example above); the second, "0001",
        ' is the line number, used only for boxes.
        sNumOrdine = txtOrd.Text.Substring(0, iLuncampo(0))
        sPrgOrdine = ""
        If idOperazSel = idScatole Then
            sPrgOrdine = txtOrd.Text.Substring(iLuncampo(0), iLuncampo(1))
        End If

        stmp = "DatiRigoOrdine '" & sql_txt(Sys.sDitta) _
                      & "','" & sql_txt(sNumOrdine) _
                      & "','" & sql_txt(sPrgOrdine) _
                      & "'"

        oDs = New MovPalmDataSet
        If esegui_pull(stmp, oDs.Tab_Appoggio) = False Then Exit Sub

        ' No rows means the order (or order line) does not exist, handled in the Else branch
        ' below.
        If get_nr_righe(oDs.Tab_Appoggio) > 0 Then
            If idOperazSel = idPezze Then

                ' Carica cliente/consegna
                txtArtCons.Text = DataGiulianoDa(oDs.Tab_Appoggio.Rows(0).Item("DataConsegna").ToString())
                txtColCli.Text = oDs.Tab_Appoggio.Rows(0).Item("Cliente").ToString()

                ' Carica tabella articolo/colore
                TableArtCol.Clear()
                For i = 0 To oDs.Tab_Appoggio.Rows.Count - 1
                    oRow = TableArtCol.NewRow
                    oRow("Articolo") = oDs.Tab_Appoggio.Rows(i).Item("Articolo")
                    oRow("Colore") = oDs.Tab_Appoggio.Rows(i).Item("Colore")
                    oRow("QtaDa") = oDs.Tab_Appoggio.Rows(i).Item("Qta")
                    ' NrDa is turned into an integer string so the later CInt reads in
                    ' aggiorna_qta work on a whole number.
                    oRow("NrDa") = CInt(oDs.Tab_Appoggio.Rows(i).Item("NrDa").ToString()).ToString()

                    TableArtCol.Rows.Add(oRow)
                Next

                ' Carica tabella ordini aperti con pezza assegnata
                ' ==========> SERVE PER REPERIRE LO STATO D
                tableReale.Clear()
                ' Reuses the same scratch table after its rows were copied into TableArtCol.
                If esegui_pull("PezzeAssOrdine '" & sql_txt(Sys.sDitta) & "','" & sql_txt(sNumOrdine) & "'", oDs.Tab_Appoggio) Then
                    If get_nr_righe(oDs.Tab_Appoggio) > 0 Then
                        For i = 0 To oDs.Tab_Appoggio.Rows.Count - 1
                            oRow = tableReale.NewRow
                            ' The server's piece number is passed through codificaPezza before
                            ' being stored.
                            oRow("Pezza") = RicodificaPezzeBradaren.codificaPezza(oDs.Tab_Appoggio.Rows(i).Item("Pezza").ToString())
                            oRow("Articolo") = oDs.Tab_Appoggio.Rows(i).Item("Articolo")
                            oRow("Colore") = oDs.Tab_Appoggio.Rows(i).Item("Colore")
                            oRow("Qta") = Replace(CStr(oDs.Tab_Appoggio.Rows(i).Item("Quantita")), ".", ",")
                            ' "A" marks a piece already assigned on the server: it is skipped when
                            ' sending, cannot be removed, and can be switched to "D" in dg_Click.
                            oRow("Stato") = "A"
                            tableReale.Rows.Add(oRow)

                            ' Decrementa nella tabella degli articoli / colore 
                            For iNrCampo = 0 To TableArtCol.Rows.Count - 1
                                If TableArtCol.Rows(iNrCampo).Item("Articolo").ToString() = oRow.Item("Articolo").ToString() And _
                                    TableArtCol.Rows(iNrCampo).Item("Colore").ToString() = oRow.Item("Colore").ToString() Then

                                    ' Quantita' da assegnare 
                                    TableArtCol.Rows(iNrCampo).Item("QtaDa") = _
                                        CSng(TableArtCol.Rows(iNrCampo).Item("QtaDa").ToString()) - CSng(oRow.Item("Qta").ToString())
                                    ' Numero pezze da assegnare
                                    TableArtCol.Rows(iNrCampo).Item("NrDa") = _
                                    CInt(TableArtCol.Rows(iNrCampo).Item("NrDa").ToString()) - 1
                                    Exit For
                                End If
                            Next

                        Next

                        ' Bottoni insert update delete not visible 
                        abilita_remove_invia(True, btnInvia, btnRemove, 0)

                    End If

                End If
                init_ord1(True)
                init_oper(True)

                ' Disabling the order box makes test_aggiungi treat later scans as pieces to
                ' assign rather than as order searches.
                txtOrd.Enabled = False

            ElseIf idOperazSel = idScatole Then
                txtArtCons.Text = oDs.Tab_Appoggio.Rows(0).Item("Articolo")
                txtColCli.Text = oDs.Tab_Appoggio.Rows(0).Item("Colore")

                txtQta.Text = oDs.Tab_Appoggio.Rows(0).Item("Qta")
                ' This first assigned quantity is kept if the QtaAssRigoOrdine value below cannot
                ' be read.
                txtQtaAss.Text = oDs.Tab_Appoggio.Rows(0).Item("QtaAss")

                ' Carica tabella ordini aperti con pezza assegnata
                ' ==========> SERVE PER VEDERE QUANTO E' GIA' STATO ASSEGNATO
                If esegui_pull("QtaAssRigoOrdine '" & sql_txt(Sys.sDitta) _
                      & "','" & sql_txt(sNumOrdine) _
                      & "','" & sql_txt(sPrgOrdine) _
                      & "'", oDs.Tab_Appoggio) Then
                    If get_nr_righe(oDs.Tab_Appoggio) > 0 Then
                        Try
                            txtQtaAss.Text = oDs.Tab_Appoggio.Rows(0).Item("QtaAss")
                        Catch ex1 As Exception
                            oLastExc = ex1
                            ' A failure to read QtaAss is shown only when error display is
                            ' enabled; otherwise it is ignored and the earlier value stays.
                            If bDisplayErrPull Then
                                MsgBox(oLastExc.ToString)
                            End If
                        End Try
                    End If
                End If

                ' VERIFICARE SE LA QUANTITA' DA ASSEGNARE PER QUESTA SCATOLA SI PUO' PRENDERE 
                If CSng(txtQta.Text) < CSng(txtQtaAss.Text) Then
                    MsgBox("Qta teorica (" & txtQta.Text & ") inferiore alla Qta già assegnata (" & txtQtaAss.Text & ")", MsgBoxStyle.Critical)
                    txtOrd.Text = ""
                    txtOrd.Focus()
                Else
                    init_ord1(True)
                    init_oper(True)
                End If
            End If
        Else
            ' The not-found message names the line number as well in boxes mode, since both fields
            ' identify the line.
            stmp = "Ordine " & sNumOrdine
            If idOperazSel = idScatole Then
                stmp += " Rigo " & sPrgOrdine
            End If
            MsgBox(stmp & " non trovato", MsgBoxStyle.Critical)
            txtOrd.Text = ""
            txtOrd.Focus()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Asks the server whether the piece or box is free for an order and leaves the result in
    ''' TableRicerca. It returns False when the pull fails, when nothing is found, or when a box
    ''' sits in another warehouse.
    ''' </summary>
    Private Function ricerca_oper() As Boolean
        Dim lCod As Long
        Dim bReturn As Boolean
        Dim stmp As String
        Dim snumScatola As String
        Dim snprocedura As String

        If idOperazSel = idPezze Then
            If Sys.sTipoPezza = "A" Then
                ' Codifica ASCII 250 --> 0000249
                snumScatola = RicodificaPezzeBradaren.codificaPezza(CInt(txtOper.Text))
            Else
                ' 000000 - 999999
                snumScatola = txtOper.Text.PadLeft(6, "0")
            End If
            snprocedura = "PezzaLiberaPerOrdine"
        Else
            ' Box codes are zero-padded to eight digits, e.g. "1234" becomes "00001234".
            snumScatola = txtOper.Text.PadLeft(8, "0")
            snprocedura = "ScatolaLiberaPerOrdine"
        End If

        TableRicerca = New DataTable
        stmp = snprocedura & " '" & sql_txt(Sys.sDitta) _
                     & "','" & sql_txt(snumScatola) _
                     & "'"

        bReturn = False
        ' Leaving here returns the default False.
        If esegui_pull(stmp, TableRicerca) = False Then Exit Function

        If get_nr_righe(TableRicerca) > 0 Then

            bReturn = True
            If idOperazSel = idScatole Then
                'VERIFICA CHE IL MAGAZZINO DI INGRESSO SIA QUELLO ATTUALMENTE IMPOSTATO
                ' DAL DISPOSITIVO
                If boxMagOut.Text.Substring(0, 6) <> _
                  TableRicerca.Rows(0).Item("Magazzino").ToString() Then
                    MsgBox("La scatola appartiene al magazzino " & _
                           TableRicerca.Rows(0).Item("Magazzino").ToString() & vbCrLf & _
                           "non al magazzino " & _
                            boxMagOut.Text.Substring(0, 6), MsgBoxStyle.Critical, labOper.Text)
                    bReturn = False
                End If
            End If

            If bReturn Then
                ' Aggiorna valore con codifica senza zeri non significativi
                lCod = CInt(txtOper.Text)
                snumScatola = CStr(lCod)
                TableRicerca.Rows(0).Item(0) = snumScatola
            End If

        Else
            MsgBox(labOper.Text & " non esiste o non è assegnabile", MsgBoxStyle.Critical, labOper.Text)
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        ricerca_oper = bReturn
    End Function


    ''' <summary>
    ''' Removes the selected summary row after confirmation and gives its quantity back to the
    ''' order. In pieces mode only rows with Stato " " or "C" can be removed; assigned rows must be
    ''' switched in dg_Click instead.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' SCOPO: cancellazione dati prelevati da tabella di lavoro

        If dg.CurrentRowIndex = -1 Then
            MsgBox("Lista di prelievo vuota", MsgBoxStyle.Exclamation, "Cancellazione")
            Exit Sub
        End If

        If idOperazSel = idPezze Then
            ' Stato "A" and "D" rows are tied to the order on the server, so they cannot be
            ' removed from the list.
            If tableReale.Rows(dg.CurrentRowIndex).Item("Stato").ToString() <> " " And _
                   tableReale.Rows(dg.CurrentRowIndex).Item("Stato").ToString() <> "C" Then
                MsgBox("Pezza assegnata: impossibile rimuoverla", MsgBoxStyle.Exclamation, "Cancellazione")
                Exit Sub
            End If
        End If

        ' The grid row index is used as the table row index, which holds because rows are shown in
        ' table order.
        If tableReale.Rows(dg.CurrentRowIndex).Item(0) = "" Then
            Exit Sub
        End If

        If MessageBox.Show("Eliminare dalla lista " & vbCrLf & _
                           labOper.Text & " " _
                       & tableReale.Rows(dg.CurrentRowIndex).Item(0) & vbCrLf & _
                       "Quantità " & tableReale.Rows(dg.CurrentRowIndex).Item(3) & _
                       " ?", "Cancellazione", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' Predispone puntatore sulla TableArtCol
        If idOperazSel = idPezze Then
            ' The matching article/colour line has to be made current first, because aggiorna_qta
            ' adjusts the current dgArtCol row.
            set_focus_ArtCol()
        End If
        ' A negative quantity and -1 put the removed amount and piece back into what is still to
        ' assign.
        aggiorna_qta(-CSng(tableReale.Rows(dg.CurrentRowIndex).Item("Qta")), -1)
        iNrPezze -= 1
        abilita_remove_invia(True, btnInvia, btnRemove, iNrPezze)
        tableReale.Rows.RemoveAt(dg.CurrentRowIndex)
        ' Ricarica il datagrid
        dg.DataSource = Nothing
        dg.DataSource = tableReale

    End Sub


    ''' <summary>
    ''' Sends every pending row as a movement, asking first whether to print piece tags or the
    ''' delivery note. Accepted rows leave the list; in boxes mode the S/E/U flags open and close
    ''' the note around the rows of this send.
    ''' </summary>
    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click
        ' SCOPO: invio dati a Bradaren. 
        Dim i As Integer
        Dim bStampaBolla As Boolean
        Dim bBollaInserita As Boolean
        Dim bBollaDaChiudere As Boolean
        Dim bScatolaSingola As Boolean

        ' Nothing happens on an empty list.
        If tableReale.Rows.Count = 0 Then Exit Sub

        If idOperazSel = idPezze And boxMagIn.Text = "" Then
            MsgBox("Definire il magazzino di ingresso delle pezze", MsgBoxStyle.Information)
            boxMagIn.Focus()
            Exit Sub
        End If

        If MessageBox.Show("Confermi invio dati a Bradaren?", "Invio dati a Bradaren", _
                     MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                      MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        bStampaBolla = False
        If idOperazSel = idPezze Then
            If MessageBox.Show("Stampa cartellino pezze ?", "Invio dati a Bradaren", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                bStampaBolla = True

            End If

        ElseIf idOperazSel = idScatole Then
            If MessageBox.Show("Stampa bolla ?", "Invio dati a Bradaren", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                bStampaBolla = True

            End If
        End If
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        errDBSql = False
        TableRicerca = Nothing
        bBollaInserita = False
        ' The pass runs once: rows that could not be sent (queued by invio_riga_bradaren) stay in
        ' the list.
        Do

            bBollaDaChiudere = False
            bScatolaSingola = False
            ' A single box opens and closes its note in one movement (flag "U").
            If tableReale.Rows.Count = 1 And idOperazSel = idScatole Then
                bScatolaSingola = True
            End If
            Try
                ' Walking down from the last index sends the oldest row first, since new rows go
                ' in at index 0, and keeps lower indexes valid when accepted rows are deleted.
                For i = tableReale.Rows.Count - 1 To 0 Step -1
                    ' Rows with an empty first column are skipped; manual "C" pieces hold eight
                    ' spaces, not an empty string, so they are sent.
                    If tableReale.Rows(i).Item(0) <> "" Then
                        If idOperazSel = idPezze Then
                            ' Pieces already assigned on the server ("A") are not sent again.
                            If tableReale.Rows(i).Item("Stato").ToString() = "A" Then
                                Continue For
                            End If
                        End If
                        inizializza_dati_bradaren()
                        trova_data_ora()
                        tipo_operaz_movimento()
                        inserisci_siglaMandato()

                        ' Tx4protex
                        txCausale = boxCau.Text.Substring(0, 2)
                        txMagIn = boxMagIn.Text.Substring(0, 6)

                        If idOperazSel = idPezze Then
                            ' Manual "C" pieces have no piece number, so the piece field is not
                            ' filled from the row for them.
                            If tableReale.Rows(i).Item("Stato").ToString() <> "C" Then
                                txPezza = inserisci_pezza(tableReale.Rows(i).Item("Pezza").ToString())
                            End If
                            If bStampaBolla Then
                                ' 1 Bolla - 1 Pezza
                                txNrCopie = "0001"
                                ' Example: printer 3 becomes "03".
                                txPrinter = idStampanteBradaren.ToString().PadLeft(2, "0")
                            End If
                            ' The row state (" ", "C" or "D") goes out as the first flag.
                            txFlag1 = tableReale.Rows(i).Item("Stato").ToString()
                        ElseIf idOperazSel = idScatole Then
                            txProgrOrdine = sPrgOrdine.ToString().PadLeft(4, "0")
                            txScatola = tableReale.Rows(i).Item("Scatola").ToString().PadLeft(8, "0")
                            txMagOut = boxMagOut.Text.Substring(0, 6)
                            ' Stampa bolla se non si vuole metterla in sospeso
                            ' Se si vuole metterla in sospeso e' sulla riga di invio precedente
                            ' in cui ci sono analoghe uguaglianze ( in passato vedere bBollaDaAprire)
                            If bStampaBolla Then
                                ' A note left open by an earlier send is not reopened: only "E" is
                                ' set on the last row.
                                If bBollaInSospeso Then
                                    ' Bolla da stampare e' in sospeso: prima di terminare la scansione metterla
                                    ' in sospeso
                                    If i = 0 And bBollaDaChiudere = False Then
                                        txFlag2 = "E"
                                    End If
                                Else

                                    ' The first row sent opens the note with "S".
                                    If bBollaInserita = False Then
                                        ' Si vuole stampare la bolla
                                        ' Metter un singolo movimento come bolla
                                        bBollaInserita = True
                                        ' Aprire nuova bolla
                                        txFlag2 = "S"
                                    End If
                                    If i = 0 And bBollaDaChiudere = False Then
                                        ' Chiudere bolla
                                        txFlag2 = "E"
                                    End If
                                    If bScatolaSingola Then
                                        ' Aperta e chiusa in un solo colpo
                                        txFlag2 = "U"
                                    End If
                                End If
                            Else
                                ' Non devo stampare
                                If bBollaInSospeso = False Then
                                    ' Non c'erano bolle da chiudere precedentemente
                                    ' Apre una bolla che non dovra' essere stampata
                                    If bBollaInserita = False Then
                                        bBollaInserita = True
                                        txFlag2 = "S"
                                    End If
                                End If
                            End If
                        End If
                        ' Ordine cliente
                        txOrdineCliente = sNumOrdine.ToString().PadLeft(6, "0")
                        ' The article is uppercased and right-padded to eight characters, e.g.
                        ' "ab12" becomes "AB12" followed by four spaces.
                        txArticolo = tableReale.Rows(i).Item("Articolo").ToString().ToUpper().PadRight(8)
                        txColore = CType(tableReale.Rows(i).Item("Colore"), String)

                        ' decodifica_qta formats the quantity to eight characters.
                        txQuantita = decodifica_qta(tableReale.Rows(i).Item("Qta"), 8)

                        Dim stmp As String = crea_dati_bradaren("", False)
                        If invio_riga_bradaren(stmp, True, "tx2protex") Then
                            ' A row is removed only once its movement was accepted. A failed row
                            ' stays in the list and sets bBollaDaChiudere, so the note is not
                            ' closed on row 0 and binvio_dati_bradaren ends up False.
                            tableReale.Rows(i).Delete()
                        Else
                            bBollaDaChiudere = True
                        End If
                    End If
                Next
                binvio_dati_bradaren = Not bBollaDaChiudere
                ' When invio_fine succeeds the form goes back to order entry, keeping labels and
                ' layout; otherwise the buttons are shown again so the remaining rows can be
                ' resent.
                If invio_fine() Then
                    init_ord(False)
                    If idOperazSel = idScatole Then
                        ' Mette in sospeso la bolla 
                        bBollaInSospeso = Not bStampaBolla
                    End If
                    Exit Do
                Else
                    ' Bottoni insert update delete not visible
                    abilita_remove_invia(True, btnInvia, btnRemove, iNrPezze)
                End If
            Catch ex1 As Exception
                System.Windows.Forms.Cursor.Current = Cursors.Default
                ' Any exception stops the send and shows the causal, the warehouses and the
                ' failing row index; rows already accepted are gone from the list.
                messaggio("Causale " & boxCau.Text & vbCrLf & _
                          "MagIn " & boxMagIn.Text & vbCrLf & _
                          "MagOut " & boxMagOut.Text & vbCrLf & _
                          "Index " & i & "/" & tableReale.Rows.Count & ": " & _
                           ex1.ToString, "Invio")
                Exit Sub
            End Try
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Returns to the previous menu, first asking for confirmation when a box delivery note is
    ''' still pending or when rows remain unsent.
    ''' </summary>
    Private Sub Indietro()
        If idOperazSel = idScatole And bBollaInSospeso Then
            If MessageBox.Show("Attenzione: c'è una bolla da stampare" & vbCrLf & _
                               "Se si esce non sarà possibile farlo" & vbCrLf & _
                               "Confermi l'uscita ?", "Conferma Uscita", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

        End If

        Dim i As Integer
        If tableReale.Rows.Count > 0 Then
            If idOperazSel = idPezze Then
                ' Se tutte le pezze in lista sono assegnate ad ordini si considerano tutte INSERITE e non serve la conferma 
                For i = 0 To tableReale.Rows.Count - 1
                    If tableReale.Rows(i).Item("Stato").ToString() <> "A" Then
                        Exit For
                    End If
                Next
                If i = tableReale.Rows.Count Then
                    ' A list made only of assigned pieces has nothing to send, so the form closes
                    ' without asking.
                    trova_menu_precedente("N")
                    Exit Sub
                End If
            End If

            If MessageBox.Show("Ci sono dei movimenti da inviare: uscire lo stesso?", "Conferma Uscita", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If
        trova_menu_precedente("N")

    End Sub

    ''' <summary>
    ''' Switches between the summary view and the list of pieces to choose from; btnChiudi appears
    ''' only while that list is shown.
    ''' </summary>
    Private Sub abilita_pezzeDa(ByVal bVis As Boolean)
        ' Quando e' abilitata la ricerca pezze la DataGrid di riepilogo viene nasconsta cosi' come 
        dg.Visible = Not bVis
        labQta.Visible = Not bVis
        txtQta.Visible = Not bVis
        dgPezzeDa.Visible = bVis
        btnRemove.Visible = Not bVis
        btnInvia.Visible = Not bVis
        btnChiudi.Visible = bVis
        btnPnl.Visible = Not bVis

    End Sub
    ''' <summary>
    ''' Adds the clicked candidate piece to the summary as a new (" ") row. The quantity is taken
    ''' from the current dgArtCol line, which is still the line that started the search in
    ''' nuova_pezza.
    ''' </summary>
    Private Sub dgPezzeDa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPezzeDa.Click
        Dim oRow As DataRow

        ' Column 0 of the candidate grid is the piece code, checked against the summary to avoid
        ' adding it twice.
        If test_esistenza_oper(dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 0)) Then
            messaggio(labOper.Text & " già prelevata", labOper.Text)
            Exit Sub
        End If

        If MessageBox.Show("Confermi assegnazione pezza " & _
                           dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 0) & vbCrLf & _
                           "a Ordine " & txtOrd.Text & " ?", "Assegnazione pezza", _
                     MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                      MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        oRow = tableReale.NewRow
        oRow("Pezza") = dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 0)
        oRow("Articolo") = dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 1)
        oRow("Colore") = dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 2)
        oRow("Qta") = Replace(dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 3), ".", ",")
        oRow("Stato") = " "
        ' Aggiunge una riga in prima posizione
        tableReale.Rows.InsertAt(oRow, 0)

        aggiorna_qta(CSng(oRow.Item("Qta").ToString()), 1)
        iNrPezze += 1

        ' Bottoni insert update delete visible
        abilita_remove_invia(True, btnInvia, btnRemove, iNrPezze)

    End Sub

    ''' <summary>
    ''' Closes the candidate list after confirmation and clears the quantity box, so a later
    ''' dgArtCol click searches again instead of adding a manual piece.
    ''' </summary>
    Private Sub btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        If MessageBox.Show("Confermi chiusura lista pezze" & vbCrLf & _
                "Articolo " & dgArtCol.Item(dgArtCol.CurrentRowIndex, 0) & vbCrLf & _
                "Colore " & dgArtCol.Item(dgArtCol.CurrentRowIndex, 1) & " ?", "Lista pezze da assegnare", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
              MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        abilita_pezzeDa(False)
        txtQta.Text = ""
        If tableReale.Rows.Count > 0 Then
            ' Bottoni insert update delete visible
            abilita_remove_invia(True, btnInvia, btnRemove, iNrPezze)
        End If

    End Sub

    ''' <summary>
    ''' Selects in dgArtCol the article/colour line matching the current summary row (columns 1 and
    ''' 2), so a following aggiorna_qta adjusts that line; if nothing matches, the selection is
    ''' unchanged.
    ''' </summary>
    Private Sub set_focus_ArtCol()
        Dim i As Integer

        For i = 0 To TableArtCol.Rows.Count - 1
            If TableArtCol.Rows(i).Item("Articolo").ToString() = dg.Item(dg.CurrentRowIndex, 1).ToString() And _
                TableArtCol.Rows(i).Item("Colore").ToString() = dg.Item(dg.CurrentRowIndex, 2).ToString() Then
                dgArtCol.CurrentRowIndex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' In pieces mode, clicking an assigned row switches it between "A" (assigned) and "D"
    ''' (assignment to cancel), moving its quantity between the order line and the pending sends.
    ''' </summary>
    Private Sub dg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.Click

        If idOperazSel <> idPezze Then Exit Sub

        If dg.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        If dg.Item(dg.CurrentRowIndex, 4) = "A" Then
            ' Annulla assegnazione
            If MessageBox.Show("Confermi l'annullamento della assegnazione pezza " & _
                               dg.Item(dg.CurrentRowIndex, 0) & vbCrLf & _
                               "a Ordine " & txtOrd.Text & " ?", "Assegnazione pezza", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            ' A "D" row is sent with that state and its quantity goes back to the order line; the
            ' pending count rises by one because the row now needs sending.
            tableReale.Rows(dg.CurrentRowIndex).Item(4) = "D"

            set_focus_ArtCol()

            aggiorna_qta(-CSng(dg.Item(dg.CurrentRowIndex, 3).ToString()), -1)
            iNrPezze += 1

            ' Bottoni insert update delete visible
            abilita_remove_invia(True, btnInvia, btnRemove, iNrPezze)
            dg.Refresh()

        ElseIf dg.Item(dg.CurrentRowIndex, 4) = "D" Then
            ' Assegna
            If MessageBox.Show("Confermi l'assegnazione pezza " & _
                               dg.Item(dg.CurrentRowIndex, 0) & vbCrLf & _
                               "a Ordine " & txtOrd.Text & " ?", "Assegnazione pezza", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            ' Switching back to "A" takes the quantity again and drops the row from the pending
            ' count, since it no longer needs to be sent.
            tableReale.Rows(dg.CurrentRowIndex).Item(4) = "A"

            set_focus_ArtCol()

            aggiorna_qta(CSng(dg.Item(dg.CurrentRowIndex, 3).ToString()), 1)

            iNrPezze -= 1
            ' Bottoni insert update delete visible
            abilita_remove_invia(True, btnInvia, btnRemove, iNrPezze)
            dg.Refresh()
        End If


    End Sub

    ''' <summary>
    ''' Only in pieces mode, toggles the article/colour panel and the manual quantity box together.
    ''' </summary>
    Private Sub btnPnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPnl.Click

        If idOperazSel <> idPezze Then Exit Sub
        labQta.Visible = Not labQta.Visible
        txtQta.Visible = Not txtQta.Visible
        dgArtCol.Visible = Not dgArtCol.Visible

    End Sub

    ''' <summary>
    ''' Enter with a quantity typed creates a manual piece for the selected article/colour line; an
    ''' empty box does nothing here.
    ''' </summary>
    Private Sub txtQta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQta.KeyPress
        ' SCOPO: Gestisce la risposta al tasto di INVIO presente sul dispositivo esterno collegato
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If

        ' Cerca in tabella articolo/colore se esiste
        If txtQta.Text <> "" Then
            nuova_pezza()
        End If
    End Sub

    ''' <summary>
    ''' A click on an order line either adds a manual piece (quantity typed) or searches the pieces
    ''' available for it (box empty).
    ''' </summary>
    Private Sub dgArtCol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgArtCol.Click
        If dgArtCol.CurrentRowIndex < 0 Then Exit Sub

        nuova_pezza()

    End Sub

    ''' <summary>
    ''' Works on the current dgArtCol line. With a quantity typed it adds a manual piece with state
    ''' "C" and no piece number; otherwise it loads the pieces available for that article/colour
    ''' into TablePezzeDa and shows them.
    ''' </summary>
    Private Sub nuova_pezza()
        Dim sArt As String
        Dim sCol As String
        Dim oRow As DataRow
        Dim oDs As MovPalmDataSet
        Dim stmp As String
        Dim i As Integer

        sArt = dgArtCol.Item(dgArtCol.CurrentRowIndex, 0)
        sCol = dgArtCol.Item(dgArtCol.CurrentRowIndex, 1)
        If txtQta.Text <> "" Then
            ' Conferma e inserimento della pezza specificata 
            If MessageBox.Show("Confermi assegnazione pezza" & vbCrLf & _
                               "Articolo " & sArt & vbCrLf & _
                               "Colore " & sCol & vbCrLf & _
                               "Quantita " & txtQta.Text & " ?", "Assegnazione pezza", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If


            oRow = tableReale.NewRow
            ' Eight spaces stand in for the missing piece number, so the row passes the non-empty
            ' checks in btnRemove_Click and btnInvia_Click.
            oRow("Pezza") = Space(8)
            oRow("Articolo") = sArt
            oRow("Colore") = sCol
            oRow("Qta") = Replace(txtQta.Text, ".", ",")
            ' "C" rows can be removed and are sent without a piece number.
            oRow("Stato") = "C"

            ' Aggiunge una riga in prima posizione
            tableReale.Rows.InsertAt(oRow, 0)

            aggiorna_qta(CSng(oRow.Item("Qta").ToString()), 1)
            iNrPezze += 1

            ' Bottoni insert update delete visible
            abilita_remove_invia(True, btnInvia, btnRemove, iNrPezze)
            MessageBox.Show("Aggiunta pezza" & vbCrLf & _
                           "Articolo " & sArt & vbCrLf & _
                           "Colore " & sCol & vbCrLf & _
                           "Quantità " & txtQta.Text)
            txtQta.Text = ""
        Else
            ' Ricerca le pezze da assegnare
            If MessageBox.Show("Confermi ricerca pezze" & vbCrLf & _
                               "Articolo " & sArt & vbCrLf & _
                               "Colore " & sCol & " ?", "Ricerca pezze", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            stmp = "PezzeArtCol '" & sql_txt(Sys.sDitta) _
                     & "','" & sql_txt(sArt) _
                     & "','" & sql_txt(sCol) _
                     & "'"

            oDs = New MovPalmDataSet
            If esegui_pull(stmp, oDs.Tab_Appoggio) = False Then Exit Sub

            If get_nr_righe(oDs.Tab_Appoggio) > 0 Then
                ' The previous candidate list is replaced only when the search finds pieces.
                TablePezzeDa.Clear()
                ' Carica pezze da assegnare con articolo / colore
                For i = 0 To oDs.Tab_Appoggio.Rows.Count - 1
                    oRow = TablePezzeDa.NewRow
                    oRow("Pezza") = RicodificaPezzeBradaren.codificaPezza(oDs.Tab_Appoggio.Rows(i).Item("Pezza").ToString())
                    oRow("Articolo") = sArt
                    oRow("Colore") = sCol
                    oRow("Qta") = Replace(CStr(oDs.Tab_Appoggio.Rows(i).Item("Quantita")), ".", ",")

                    TablePezzeDa.Rows.Add(oRow)
                    abilita_pezzeDa(True)
                Next
            Else
                MsgBox("Non esistono pezze da assegnare per" & vbCrLf & _
                       "Articolo " & sArt & vbCrLf & _
                       "Colore " & sCol, MsgBoxStyle.Critical)
            End If

            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Applies a quantity change: in pieces mode it subtracts rQta and iNum from QtaDa and NrDa of
    ''' the current dgArtCol line; in boxes mode it adds rQta to the assigned quantity. Negative
    ''' arguments give quantity back.
    ''' </summary>
    Private Sub aggiorna_qta(ByVal rQta As Single, ByVal iNum As Integer)
        ' SCOPO: Aggiorna la qta assegnata e /o da assegnare
        If idOperazSel = idPezze Then
            ' Example: QtaDa 60 with a piece of 40 becomes 20; removing that piece (rQta -40)
            ' brings it back to 60.
            TableArtCol.Rows(dgArtCol.CurrentRowIndex).Item("QtaDa") = _
                CSng(TableArtCol.Rows(dgArtCol.CurrentRowIndex).Item("QtaDa").ToString()) - rQta
            TableArtCol.Rows(dgArtCol.CurrentRowIndex).Item("NrDa") = _
                CInt(TableArtCol.Rows(dgArtCol.CurrentRowIndex).Item("NrDa").ToString()) - iNum
            ' A warning is shown at zero or below, but the quantity is still applied, so a line
            ' can go negative.
            If CSng(TableArtCol.Rows(dgArtCol.CurrentRowIndex).Item("QtaDa").ToString()) <= 0 Then
                MsgBox("Attenzione: quantità esaurita" & vbCrLf & _
                       "Articolo " & TableArtCol.Rows(dgArtCol.CurrentRowIndex).Item("Articolo").ToString() & vbCrLf & _
                       "Colore " & TableArtCol.Rows(dgArtCol.CurrentRowIndex).Item("Colore").ToString())
            End If
        ElseIf idOperazSel = idScatole Then
            ' Per le scatole non e' possibile riprendere una scatola per riassegnarla
            txtQtaAss.Text = CSng(txtQtaAss.Text) + rQta
        End If

    End Sub

    ''' <summary>
    ''' Loads the clicked candidate order after confirmation by putting its code in the order box
    ''' and running the same check as typing it; the list is hidden first.
    ''' </summary>
    Private Sub dgOrdini_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOrdini.Click

        If MessageBox.Show("Confermi ordine " & TableOrdini.Rows(dgOrdini.CurrentRowIndex).Item("Ordine").ToString() & vbCrLf & _
                               "Consegna " & TableOrdini.Rows(dgOrdini.CurrentRowIndex).Item("Consegna").ToString() & vbCrLf & _
                               "Cliente " & TableOrdini.Rows(dgOrdini.CurrentRowIndex).Item("Cliente").ToString() & " ?", _
                               "Ricerca ordine", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        txtOrd.Text = TableOrdini.Rows(dgOrdini.CurrentRowIndex).Item("Ordine").ToString()
        dgOrdini.Visible = False
        controlla_codice_ordine()

    End Sub
End Class
