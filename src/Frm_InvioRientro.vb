''' <summary>
''' Builds a list of pieces or beams (chosen by idOperazSel), sends it line by line as records, and
''' then looks up the delivery note number. On load, the form sets itself up and fills the
''' description list. Choosing a description loads the reason, the inbound store, the mandate
''' abbreviation, the name of the lookup procedure and, for beams, which fields show or can be
''' edited. Entering a code runs check_value_oper, then trova_dati_oper, then aggiungi_riga, which
''' puts a row at the top of the grid's DataTable. btnInvia_Click sends the rows oldest first and
''' empties the list. btnBolla_Click then uses the shared bol values that the send left behind.
''' </summary>
Public Class Frm_InvioRientro
    Dim table As DataTable
    Dim NewRow As DataRow
    Dim sNomeStored As String
    Dim bTel As Boolean
    Dim sCausale As String

    Private Sub Frm_InvioRientro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Escape leaves through the same routine as the added menu item, passing the number of
        ' rows still in the list.
        If Asc(e.KeyChar) = Keys.Escape Then
            tasto_indietro(table.Rows.Count, "Y")
        Else
            e.Handled = False
        End If

    End Sub

    Private Sub Frm_InvioRientro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ScaleForm(Me)

        Cursor.Current = Cursors.WaitCursor

        Dim myMenu As MenuItem = addMenu(Me)
        AddHandler myMenu.Click, AddressOf indietroClick
        Me.Text = sTitoloMovimento
        Me.labOper.Text = "Disposiz."

        ' inizializza1 replaces the temporary "Disposiz." label with "Pezza" or "Disposizione"
        ' before crea_table uses the label as the first column's name. btnInvia_Click later reads
        ' that column back under exactly those two names.
        inizializza(True)

        inizializza_variabili_configurazione_form()
        configura_form(boxMagIn, Nothing, boxMagOut, True, True)


        carica_descrizioni()
        Panel1.Visible = False
        crea_table()
        abilita_form()

        ' With a single description, selecting it fires boxDescr_SelectedIndexChanged at once, so
        ' the settings load and Panel1 appears without user input.
        If boxDescr.Items.Count = 1 Then
            boxDescr.SelectedIndex = 0
        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)

        tasto_indietro(table.Rows.Count, "Y")
    End Sub

    Private Sub abilita_form()

        abilita_box(bBoxMagazzino_in, Me.labMagIn, Me.boxMagIn, sMag_in_default, bMagazzino_in, 6, False)
        abilita_box(bBoxMagazzino_out, Me.labMagOut, Me.boxMagOut, sMag_out_default, bMagazzino_out, 6, False)

    End Sub
    Private Sub aggiungi_riga(ByVal bMsg As Boolean)

        ' The mandate number and date are required only while txtNrMand is shown, and the frame
        ' only while bTel is set. Both depend on the last description chosen.
        If Me.txtOper.Text = "" Or boxMagIn.Text = "" Or sCausale = "" Or boxMagOut.Text = "" Or (txtNrMand.Visible And (txtNrMand.Text = "" Or dpData.Text = "")) Or (bTel And boxTel.Text.Trim = "") Then

            ' Callers from key events pass False, so an incomplete row is skipped silently and
            ' they can retry later.
            If bMsg Then
                MsgBox("Dati incompleti", 48, "Errore inserimento dati")
            End If

        Else


            ' A row is added only when ricerca_riga returns False for the entered code.
            If Not ricerca_riga(table, txtOper.Text, Me.labOper.Text, Fr_inviorientro.txtOper) Then

                NewRow = table.NewRow
                aggiungi_valori_riga()
                ' New rows go to index 0. btnInvia_Click walks from the last index down to 0, so
                ' rows are sent in the order they were entered.
                table.Rows.InsertAt(NewRow, 0)

            End If

            ' The code box is cleared and bOper_ok reset even when no row was added, ready for the
            ' next entry.
            inizializza1()
            abilita_remove_invia(True, btnInvia, btnRemove, -1)

        End If

    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        aggiungi_riga(True)

    End Sub
    ''' <summary>
    ''' Fills NewRow by position, so the order here must match the column order built in crea_table.
    ''' That order is code, Causale, MagIn, MagOut, Metri, Chili, Sigla, then NrMand, DataMand,
    ''' Telaio for beams or Articolo for pieces.
    ''' </summary>
    Private Sub aggiungi_valori_riga()
        Dim v As Integer = 0

        NewRow(v) = Me.txtOper.Text
        v += 1

        NewRow(v) = sCausale
        v += 1

        ' Only the first six characters of a store entry are its code. cerca_voce_box matches on
        ' the same six.
        NewRow(v) = Me.boxMagIn.Text.Substring(0, 6)
        v += 1

        NewRow(v) = Me.boxMagOut.Text.Substring(0, 6)
        v += 1

        NewRow(v) = Me.txtMt.Text
        v += 1

        NewRow(v) = Me.txtKg.Text
        v += 1

        NewRow(v) = Me.txtSigla.Text
        v += 1

        If idOperazSel = idSubbi Then

            NewRow(v) = Me.txtNrMand.Text
            v += 1

            NewRow(v) = Me.dpData.Text
            v += 1

            ' Padding keeps the frame at least four characters wide, so "12" is stored as "12  ".
            ' btnInvia_Click trims it before testing for a blank frame.
            NewRow(v) = Me.boxTel.Text.PadRight(4)

        ElseIf idOperazSel = idPezze Then
            NewRow(v) = Me.txtArt.Text
            v += 1
        End If


    End Sub
    ''' <summary>
    ''' Only the first returned row is used. When no row comes back, sCausale, bTel and the other
    ''' settings keep their earlier values, and Panel1 is still shown.
    ''' </summary>
    Private Sub boxDescr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxDescr.SelectedIndexChanged

        Dim dstInvioRientro As New MovPalmDataSet
        Dim tadInvioRientro As New MovMag.MovPalmDataSetTableAdapters.InvioRientroTableAdapter
        ' This local table hides the form-level grid table, so clearing it at the end leaves the
        ' grid's rows untouched.
        Dim table As DataTable
        Dim bVis As Boolean

        ' A failure is shown and Panel1 stays hidden, so nothing is added with what was set
        ' before the error.
        Try
            tadInvioRientro.Fill_Descrizione(dstInvioRientro.InvioRientro, idOperazSel, idMovSel, idUtente, Me.boxDescr.Text)
            table = dstInvioRientro.InvioRientro

            reset_dati()

            If table.Rows.Count <> 0 Then

                sCausale = table.Rows(0).Item("causale").ToString
                cerca_voce_box(table.Rows(0).Item("magazzino_in"), Me.boxMagIn, 6)

                Me.txtSigla.Text = table.Rows(0).Item("sigla_mandato")
                ' sNomeStored is the procedure name that trova_dati_oper puts at the start of its
                ' lookup command.
                sNomeStored = table.Rows(0).Item("nome_stored")

                If idOperazSel = idSubbi Then

                    ' Each of the three flags below applies only to beams. data_mandato shows the
                    ' mandate fields, telaio shows the frame list, and modifica unlocks metres,
                    ' kilos and the outbound store.
                    bVis = table.Rows(0).Item("data_mandato")

                    Me.txtNrMand.Visible = bVis
                    Me.dpData.Visible = bVis

                    bTel = table.Rows(0).Item("telaio")

                    Me.labTel.Visible = bTel
                    Me.boxTel.Visible = bTel

                    bVis = table.Rows(0).Item("modifica")

                    Me.txtKg.ReadOnly = Not bVis
                    Me.btnDelKg.Visible = bVis

                    Me.txtMt.ReadOnly = Not bVis
                    Me.btnDelMt.Visible = bVis

                    Me.boxMagOut.Enabled = bVis

                End If

                Me.txtOper.Focus()

            End If

        Catch ex As Exception
            messaggio(ex.Message, Me.boxDescr.Text)
            Me.Panel1.Visible = False
            Exit Sub
        End Try

        table = Nothing
        dstInvioRientro = Nothing
        tadInvioRientro = Nothing

        Me.Panel1.Visible = True

    End Sub
    ''' <summary>
    ''' Every key typed in the frame list retries adding the row. This lets a beam held back only
    ''' for a missing frame be added once one is chosen.
    ''' </summary>
    Private Sub boxTel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles boxTel.KeyPress

        aggiungi_riga(False)

    End Sub
    Private Sub btnDelKg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelKg.Click

        Me.txtKg.Text = ""

    End Sub
    Private Sub btnDelMt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelMt.Click

        Me.txtMt.Text = ""

    End Sub
    ''' <summary>
    ''' Selects the first item whose leading iLen characters equal sVal, so "000123" matches an item
    ''' reading "000123 Main store". An empty or unmatched value leaves the current selection as it
    ''' was.
    ''' </summary>
    Private Sub cerca_voce_box(ByVal sVal As String, ByRef box As ComboBox, ByVal iLen As Integer)

        If sVal <> "" Then
            For i As Integer = 0 To box.Items.Count - 1
                If sVal = box.Items(i).ToString.Substring(0, iLen) Then
                    box.SelectedIndex = i
                    Exit For
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Lists the descriptions available to the current operation, movement and user. The first
    ''' selection then loads the rest of the settings.
    ''' </summary>
    Private Sub carica_descrizioni()

        Dim dstInvioRientro As New MovPalmDataSet
        Dim tadInvioRientro As New MovMag.MovPalmDataSetTableAdapters.InvioRientroTableAdapter
        Dim table As DataTable

        Me.boxDescr.Items.Clear()

        tadInvioRientro.Fill_OperazioneMovimentoUtente(dstInvioRientro.InvioRientro, idOperazSel, idMovSel, idUtente)
        table = dstInvioRientro.InvioRientro

        For i As Integer = 0 To table.Rows.Count - 1
            Me.boxDescr.Items.Add(table.Rows(i).Item("Descrizione"))
        Next

        table = Nothing
        dstInvioRientro = Nothing
        tadInvioRientro = Nothing

    End Sub
    Private Sub carica_telai()

        Dim dstInvioRientro As New MovPalmDataSet
        Dim tadInvioRientro As New MovMag.MovPalmDataSetTableAdapters.A_TelaiTableAdapter
        Dim table As DataTable

        Me.boxTel.Items.Clear()

        ' The frames offered depend on the six-character code of the chosen inbound store.
        tadInvioRientro.Fill_Fornitore(dstInvioRientro.A_Telai, Me.boxMagIn.Text.Substring(0, 6))
        table = dstInvioRientro.A_Telai

        For i As Integer = 0 To table.Rows.Count - 1
            Me.boxTel.Items.Add(table.Rows(i).Item("Telaio"))

        Next

        table = Nothing
        dstInvioRientro = Nothing
        tadInvioRientro = Nothing


    End Sub
    ''' <summary>
    ''' Checks the entered code by operation type and, when it passes, looks it up and tries to add
    ''' the row. Setting bOper_ok first stops txtOper_LostFocus from checking the same code again.
    ''' </summary>
    Public Sub check_value_oper()

        Dim bValOk As Boolean = False
        Me.panelOper.Visible = False


        If idOperazSel = idPezze Then

            bValOk = check_value_pezza("X", Me.txtOper, "", "")

        ElseIf idOperazSel = idSubbi Then

            bValOk = check_value_box(Me.txtOper, False, "B")

        End If

        If bValOk Then

            bOper_ok = True

            If Not trova_dati_oper(Me.txtOper.Text) Then

                ' A code that passes the check but is not found is cleared only when
                ' bConnessione_LAN is set. Otherwise the text stays in the box.
                If bConnessione_LAN Then
                    Me.txtOper.Text = ""
                End If

            Else

                ' For beams that need a frame this usually adds nothing yet, because boxTel is
                ' still blank. The row is added later from boxTel_KeyPress.
                aggiungi_riga(False)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Builds the grid's table and style together. Columns with width 0 still hold values that
    ''' btnInvia_Click reads.
    ''' </summary>
    Private Sub crea_table()

        table = New DataTable
        table.TableName = "table"

        Dim ts As New DataGridTableStyle
        ts.MappingName = table.TableName

        crea_colonna_table(table, ts, Me.labOper.Text, 45)
        crea_colonna_table(table, ts, "Causale", 0)
        crea_colonna_table(table, ts, "MagIn", 0)

        If idOperazSel = idSubbi Then

            crea_colonna_table(table, ts, "MagOut", 45)

        ElseIf idOperazSel = idPezze Then

            crea_colonna_table(table, ts, "MagOut", 0)

        End If

        crea_colonna_table(table, ts, "Metri", 45)
        crea_colonna_table(table, ts, "Chili", 45)
        crea_colonna_table(table, ts, "Sigla", 0)

        If idOperazSel = idSubbi Then

            crea_colonna_table(table, ts, "NrMand", 45)
            crea_colonna_table(table, ts, "DataMand", 45)
            crea_colonna_table(table, ts, "Telaio", 45)

        ElseIf idOperazSel = idPezze Then

            crea_colonna_table(table, ts, "Articolo", 70)

        End If


        griglia.TableStyles.Clear()
        Me.griglia.TableStyles.Add(ts)
        Me.griglia.DataSource = table

        griglia.Enabled = True

    End Sub
    Private Sub inizializza(ByVal bcancella As Boolean)

        abilita_remove_invia(False, btnInvia, btnRemove, -1)
        reset_dati()
        inizializza1()

    End Sub
    ''' <summary>
    ''' Resets the entry area for the next code. Pieces have no Add button, so their rows come only
    ''' from the Enter or lost-focus check.
    ''' </summary>
    Private Sub inizializza1()

        If idOperazSel = idPezze Then

            Me.labOper.Text = "Pezza"
            Me.pnlMand.Visible = False
            Me.btnAdd.Visible = False

            ' The note button reappears when an earlier send left a provisional note number in
            ' bol.
            If bol.sNrFalso <> "" Then
                Me.btnBolla.Visible = True
            End If

        ElseIf idOperazSel = idSubbi Then

            Me.labOper.Text = "Disposizione"
            Me.pnlMand.Visible = True


        End If

        bOper_ok = False
        Me.txtOper.Text = ""
        Me.txtOper.Focus()

        Me.panelOper.Visible = False

    End Sub
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        ' The prompt names the value in the first column of the current grid row, for example
        ' "Pezza 000123".
        If tasto_rimuovi(Me.griglia, table, (Me.labOper.Text & " " & Me.griglia.Item(Me.griglia.CurrentRowIndex, 0))) Then

            ' Send and Remove are disabled only when the last row has gone.
            If table.Rows.Count = 0 Then
                abilita_remove_invia(False, btnInvia, btnRemove, -1)
            End If

            inizializza1()

        End If

    End Sub
    Private Sub reset_dati()

        Me.txtOper.Text = ""
        Me.panelOper.Visible = False


    End Sub

    Private Function trova_dati_oper(ByVal sOper As String) As Boolean

        Dim dstDataset As MovPalmDataSet
        Dim field_magazzino As String
        Dim field_quantita As String

        Dim valOk As Boolean = False

        ' Codes are normalised before lookup. Pieces with sTipoPezza "A" are recoded from the box
        ' text, and all others are left-padded to six digits, so "123" becomes "000123".
        If idOperazSel = idPezze Then
            If Sys.sTipoPezza = "A" Then
                sOper = RicodificaPezzeBradaren.codificaPezza(Me.txtOper.Text)
            Else
                sOper = sOper.PadLeft(6, "0")
            End If

        Else
            sOper = sOper.PadLeft(6, "0")
        End If

        dstDataset = New MovPalmDataSet

        ' Builds a command of the form procedure 'company','code', doubling any apostrophe in the
        ' code so that O'1 is sent as 'O''1'.
        If Not esegui_Pull(sNomeStored & " '" & Sys.sDitta & "','" & sOper.Replace("'", "''") & "'", dstDataset.Tab_Appoggio) Then
            messaggio("Errore ricerca " & Me.labOper.Text & " " & Me.txtOper.Text, Me.labOper.Text)

        Else


            If get_nr_righe(dstDataset.Tab_Appoggio) > 0 Then

                ' Pieces and beams return the store and quantity under different column names.
                ' Both, however, return kilos as "Kg".
                If idOperazSel = idPezze Then
                    field_magazzino = "Magazzino"
                    field_quantita = "Quantita"
                Else
                    field_magazzino = "MagOut"
                    field_quantita = "Metri"

                End If


                ' The store check applies to every piece, and to beams only on idInvioTess, and
                ' only when a default outbound store is set. A mismatch shows a message and the
                ' function returns False.
                If (idOperazSel = idPezze Or (idOperazSel = idSubbi And idMovSel = idInvioTess)) And sMag_out_default <> "" And dstDataset.Tab_Appoggio.Rows(0).Item(field_magazzino) <> sMag_out_default Then

                    messaggio(Me.labOper.Text & " " & Me.txtOper.Text & " non è nel magazzino " & sMag_out_default, "Subbio")

                Else
                    Me.txtMt.Text = dstDataset.Tab_Appoggio.Rows(0).Item(field_quantita)
                    Me.txtKg.Text = dstDataset.Tab_Appoggio.Rows(0).Item("Kg")

                    cerca_voce_box(dstDataset.Tab_Appoggio.Rows(0).Item(field_magazzino), Me.boxMagOut, 6)

                    If idOperazSel = idSubbi Then


                        Me.txtArt.Text = dstDataset.Tab_Appoggio.Rows(0).Item("DescrArt")

                        ' A new beam starts with an empty mandate number dated today.
                        If Me.txtNrMand.Visible Then
                            Me.txtNrMand.Text = ""
                            Me.dpData.Value = Now
                        End If

                        Me.boxTel.Text = Space(4)

                        If bTel Then
                            carica_telai()
                            Me.boxTel.Focus()
                        End If

                        ' valOk becomes True only on this path, where the code exists and the
                        ' store check passed. Every other path returns False.
                        Me.panelOper.Visible = True

                    ElseIf idOperazSel = idPezze Then

                        Me.txtArt.Text = dstDataset.Tab_Appoggio.Rows(0).Item("Articolo")

                    End If

                    valOk = True

                End If

            Else

                messaggio(Me.labOper.Text & " non esiste", Me.labOper.Text)

            End If

            ' The wait cursor is reset only when the lookup command itself succeeded.
            Cursor.Current = Cursors.Default

        End If

        Return valOk

    End Function
    Private Sub txtKg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKg.LostFocus

        If Not bMsgAttivo Then
            check_value_numerico(Me.txtKg, 0, False)
        End If

    End Sub
    Private Sub txtMt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMt.LostFocus

        If Not bMsgAttivo Then
            check_value_numerico(Me.txtMt, 0, False)
        End If

    End Sub
    Private Sub txtNrMand_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNrMand.LostFocus

        If Not bMsgAttivo Then
            ' The length 8 matches the eight-digit padding given to NrMand in btnInvia_Click.
            check_value_numerico(Me.txtNrMand, 8, True)
        End If


    End Sub
    Private Sub txtOper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress

        ' Any keystroke marks the code as unchecked, so edited text is checked again when the box
        ' loses focus. Enter checks it straight away.
        bOper_ok = False

        If Asc(e.KeyChar) = Keys.Enter Then
            check_value_oper()
        End If

    End Sub
    Private Sub txtOper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOper.LostFocus

        If Not bMsgAttivo Then

            If Me.txtOper.Text <> "" Then

                ' A code already accepted through Enter is not checked a second time when focus
                ' moves on.
                If Not bOper_ok Then
                    check_value_oper()
                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Each row is copied into the shared tx fields, and the record builder reads them from there.
    ''' The whole batch of pieces shares one provisional note number and today's date.
    ''' </summary>
    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click

        Dim bErrore As Boolean
        Dim seq As Integer
        Dim txRecord As String
        Dim sOra As String
        Dim txNumBolla As String
        Dim bBolla As Boolean
        Dim iNrPezze As Integer

        If MessageBox.Show("Confermi invio dati a Bradaren?", "Invio dati a Bradaren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        errDBSql = False

        sOra = "00"

        ' Builds an eight-character provisional number from "00" and the time, so a send at
        ' 14:05:09 gives "00140509".
        txNumBolla = sOra & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00")

        bBolla = False

        ' One pass: a row that cannot be sent is queued once by invio_riga_bradaren.
            bErrore = False
            iNrPezze = table.Rows.Count

            ' Walking from the last row to row 0 sends the oldest entry first. It also lets
            ' successful rows be deleted without shifting the indexes still to visit.
            For seq = table.Rows.Count - 1 To 0 Step -1

                inizializza_dati_bradaren()
                trova_data_ora()
                tipo_operaz_movimento()

                If idOperazSel = idPezze Then

                    txPezza = inserisci_pezza(table.Rows(seq).Item("Pezza").ToString)

                Else

                    txTelata = table.Rows(seq).Item("Disposizione").ToString.PadLeft(6, "0")

                End If

                txCausale = table.Rows(seq).Item("Causale")
                txMagIn = table.Rows(seq).Item("MagIn")

                ' An empty MagOut leaves txMagOut as the earlier preparation calls set it.
                If table.Rows(seq).Item("MagOut") <> "" Then
                    txMagOut = table.Rows(seq).Item("MagOut")
                End If

                txSiglaMandato = table.Rows(seq).Item("Sigla")

                If idOperazSel = idPezze Then

                    txMetri = decodifica_qta(table.Rows(seq).Item("Metri"), 5)
                    txQuantita = decodifica_qta(table.Rows(seq).Item("Chili"), 8)

                    txNrMand = txNumBolla
                    ' The date is six digits in day-month-year order, and btnBolla_Click later
                    ' appends it to the provisional number.
                    txDataMand = Format(Today, "ddMMyy")

                    ' The first record that carries the note gets "S", and row 0 gets "E" if
                    ' nothing failed before it. With three rows, row 2 gets "S" and row 0 gets
                    ' "E". With a single row, "E" overwrites the "S".
                    If Not bBolla Then
                        txFlag2 = "S"
                        bBolla = True
                    End If

                    If seq = 0 And Not bErrore Then
                        txFlag2 = "E"
                    End If

                Else

                    ' Beam quantities are sent only for idRientroOrd.
                    If idMovSel = idRientroOrd Then

                        txQuantita = decodifica_qta(table.Rows(seq).Item("Chili"), 8)
                        txMetri = decodifica_qta(table.Rows(seq).Item("Metri"), 5)

                    End If

                    If table.Rows(seq).Item("NrMand") <> "" Then
                        txNrMand = table.Rows(seq).Item("NrMand").ToString.PadLeft(8, "0")
                        ' Slashes are removed from the shown date before it goes into the record.
                        txDataMand = Replace(table.Rows(seq).Item("DataMand").ToString, "/", "")
                    End If

                    ' The blank padding added in aggiungi_valori_riga means a frame counts only
                    ' when it holds more than spaces.
                    If idMovSel = idInvioTess And table.Rows(seq).Item("Telaio").ToString.Trim <> "" Then
                        txProgrOrdine = table.Rows(seq).Item("Telaio").ToString
                    End If

                End If

                txRecord = crea_dati_bradaren("", False)

                If invio_riga_bradaren(txRecord, True, "tx2protex") Then
                    ' The row was added and never accepted, so Delete removes it from the table at
                    ' once.
                    table.Rows(seq).Delete()
                Else

                    ' If the "S" record fails, bBolla is cleared so that the next row carries "S"
                    ' again.
                    If txFlag2 = "S" Then
                        bBolla = False
                    End If

                    bErrore = True

                End If



            Next

            ' The note covers every piece of this send, the queued ones too.
            If idOperazSel = idPezze And iNrPezze > 0 Then
                bol.iNrPezze = iNrPezze
                ' txNrMand and txDataMand still hold this send's provisional number and date.
                ' btnBolla_Click combines them to query the real number.
                bol.sNrFalso = txNrMand
                bol.sData = txDataMand
                bol.sNrVero = ""
                btnBolla.Visible = True
            End If

            ' The shared flag is True only if every row was sent.
            binvio_dati_bradaren = Not bErrore

            invio_fine()

        ' Whatever was not sent is in the queue, so the list is emptied.
        Do While table.Rows.Count <> 0
            table.Rows.Remove(table.Rows(0))
        Loop

        ' Hides Send and Remove and clears the entry area for a new list.
        inizializza(False)

    End Sub
    ''' <summary>
    ''' The first click after a send queries the real note number and only stores it. Later clicks
    ''' show the stored number with the piece count and date, without another query.
    ''' </summary>
    Private Sub btnBolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBolla.Click

        Dim dstNumBolla As MovPalmDataSet


        If bol.sNrFalso = "" Then

            messaggio("Nessun movimento di Rientro in magazzino effettuato", "Ricerca nr. bolla")

        Else

            If bol.sNrVero <> "" Then

                messaggio("Ultimo nr. bolla (" & bol.iNrPezze & " pezze, data " & bol.sData & ") : " & bol.sNrVero, "Ricerca nr. bolla")

            Else

                dstNumBolla = New MovPalmDataSet

                ' The key sent is the provisional number followed by its date, for example
                ' "00140509" followed by the six-digit date.
                If Not esegui_Pull("NumeroBolla '" & Sys.sDitta & "','" & bol.sNrFalso & bol.sData & "'", dstNumBolla.Tab_Appoggio) Then

                    messaggio("Errore ricerca bolla data " & bol.sData, "Ricerca nr. bolla")

                Else

                    If get_nr_righe(dstNumBolla.Tab_Appoggio) > 0 Then

                        bol.sNrVero = dstNumBolla.Tab_Appoggio.Rows(0).Item("NrBolla")

                    Else

                        messaggio("Bolla in data " & bol.sData & " non esiste (" & bol.sNrFalso & ")", "Ricerca nr. bolla")


                    End If

                End If

                Cursor.Current = Cursors.Default

            End If


        End If

    End Sub
End Class
