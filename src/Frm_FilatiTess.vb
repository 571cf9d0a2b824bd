''' <summary>
''' Runs a yarn-picking screen in two modes chosen by idMovSel: idInvioTess, and otherwise a
''' list-only mode that hides the scan field when idMovSel is idRientroTess. The operator first
''' enters a subbio or piece code in txtOper. controlla_oper pulls matching rows into a
''' MovPalmDataSet, and riempi_table turns them into tableArtCol, a list per article and colour, and
''' in send mode also into tablePezze, one row per piece. Each yarn is then scanned or picked from
''' the grid and checked, and its quantity goes through test_qta and aggiungi_filato, which add it
''' to the Prel columns and queue a row in tableFilati. btnInvia sends the queue and clears the
''' tables on success. The flags bOper_ok and bFilato_ok, and the shared Fil fields describing the
''' current yarn, link the key, focus and click handlers.
''' </summary>
Public Class Frm_FilatiTess

    ''' <summary>
    ''' One row per piece from the send-mode query, with Qta and Prel held as text; Prel starts at
    ''' "0" and aggiungi_filato spreads each picked quantity over these rows. Built only when
    ''' idMovSel is idInvioTess.
    ''' </summary>
    Private tablePezze As DataTable
    ''' <summary>
    ''' Picking list merged per article and colour, and also per partita and bagno when bit 1 is
    ''' set. Prel starts as "" and holds the picked quantity as text; indietro treats any non-empty
    ''' Prel as unsent work.
    ''' </summary>
    Private tableArtCol As DataTable
    ''' <summary>
    ''' Queue of accepted yarn scans, one row each; btnInvia_Click sends these rows and deletes each
    ''' one that is sent.
    ''' </summary>
    Private tableFilati As DataTable
    ''' <summary>
    ''' Stock locations of the article last clicked in dgArtCol; send mode only.
    ''' </summary>
    Private tableUbicaz As DataTable
    ''' <summary>
    ''' Subbio written into every tableFilati row: the Telata of the last row loaded by riempi_table
    ''' in send mode, otherwise the text typed in txtOper.
    ''' </summary>
    Private sSubbio As String

    Private Sub Frm_FilatiTess_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Esc goes back. KeyPreview lets the form see the key before the focused control.
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
        Else
            ' Keys other than Esc are left unhandled, so the focused control still gets them.
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' crea_table runs during load, so tableArtCol exists before Esc or the menu can reach
    ''' indietro, which reads its Rows with no null check. tipo_barcode is called only in send mode.
    ''' </summary>
    Private Sub Frm_InvioFilati_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ScaleForm(Me)

        Cursor.Current = Cursors.WaitCursor

        Me.Text = Mod_VarPubbliche.sTitoloMovimento
        ' The menu item returned by addMenu is wired to indietroClick, so leaving by the menu goes
        ' through the same unsent-data check as Esc.
        AddHandler Mod_Menu_Movimenti.addMenu(Me).Click, AddressOf indietroClick

        inizializza_variabili_configurazione_form()
        Call inizializza_form()

        ' Prepares the warehouse and causale boxes before abilita_form applies their defaults
        ' below.
        Call configura_form(boxMagIn, boxCau, boxMagOut, True, False)

        If idMovSel = idInvioTess Then
            tipo_barcode()
        End If

        crea_table()

        abilita_form()

        ' CBool of the masked value is True for any nonzero result, so bit 4 of
        ' Sys.iInvioFilatiTess decides whether txtOper starts in piece mode or in dispo mode.
        chkPezza.Checked = CBool(Sys.iInvioFilatiTess And 4)

        txtOper.Focus()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        indietro()
    End Sub

    ''' <summary>
    ''' Asks at most once: the first row with a non-empty Prel shows the question. Yes stops the
    ''' scan and leaves; No cancels the exit. An empty list, or one with nothing picked, leaves at
    ''' once through trova_menu_precedente("T").
    ''' </summary>
    Private Sub indietro()
        ' Controllo se ci sono dati in tabella
        If Me.tableArtCol.Rows.Count > 0 Then
            For i As Integer = 0 To Me.tableArtCol.Rows.Count - 1
                If Me.tableArtCol.Rows(i).Item("Prel") <> "" Then
                    If MessageBox.Show("Ci sono dei movimenti da inviare: uscire lo stesso?", _
                                   "Conferma Uscita", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next
        End If
        trova_menu_precedente("T")
    End Sub

    Private Sub abilita_form()

        ' The widths 2 and 6 passed here match the code lengths later cut with Substring from
        ' boxCau (2) and from the warehouse boxes (6).
        abilita_box(bBoxCausale, labCau, boxCau, sCau_default, bCausale, 2, False)

        abilita_box(bBoxMagazzino_out, labMagOut, boxMagOut, sMag_out_default, bMagazzino_out, 6, False)

        abilita_box(bBoxMagazzino_in, labMagIn, boxMagIn, sMag_in_default, bMagazzino_in, 6, False)

    End Sub

    ''' <summary>
    ''' True shows the locations grid with its close button and hides both checkboxes. False brings
    ''' back dgPezze or dgArtCol, depending on chkPezze. dgFilati is not touched.
    ''' </summary>
    Private Sub abilita_ubicazioni(ByVal bVis As Boolean)

        dgArtCol.Visible = (Not chkPezze.Checked) And (Not bVis)
        dgPezze.Visible = (chkPezze.Checked) And (Not bVis)
        dgUbicaz.Visible = bVis
        btnNoUbicaz.Visible = bVis
        chkPezze.Visible = (Not bVis)
        chkFilati.Visible = (Not bVis)

    End Sub

    ''' <summary>
    ''' Called only from test_qta, after the quantity is validated. In send mode it charges the
    ''' quantity to the matching list row and then to the matching pieces. In the other mode it
    ''' charges the row currently selected in dgArtCol. Both modes then queue a tableFilati row and
    ''' return to scanning.
    ''' </summary>
    Private Sub aggiungi_filato()

        Dim iNr As Integer
        Dim iNrf As Integer
        Dim riga As DataRow
        Dim msg As String

        ' The text is normalised to a comma decimal before CSng, so "12.5" is read as "12,5" under
        ' a comma-decimal culture. fQtaFil keeps the entered amount unsplit for the queue row.
        Dim fQtaFil As Single = CSng(Replace(txtQta.Text, ".", ","))
        Dim fQtaArt As Single
        Dim fQtaOld As Single

        If idMovSel = idInvioTess Then

            msg = "Articolo " & Fil.sArticolo & vbCrLf & "Colore " & Fil.sColore & vbCrLf

            ' Bit 1 of Sys.iInvioFilatiTess adds partita and bagno both to the message and to the
            ' key used for matching.
            If CBool(Sys.iInvioFilatiTess And 1) Then
                msg = msg & "Partita " & Fil.sPartita & vbCrLf & "Bagno " & Fil.sBagno & vbCrLf
            End If

            fQtaArt = CSng(Replace(txtQta.Text, ".", ","))

            ' A row matches on article and colour, and also on partita and bagno with bit 1. If
            ' nothing matches, iNr ends equal to Rows.Count: the piece step below is skipped, but
            ' the yarn is still queued, since controlla_filato has already accepted it as
            ' off-list.
            For iNr = 0 To tableArtCol.Rows.Count - 1
                If tableArtCol.Rows(iNr).Item("articolo").Equals(Fil.sArticolo.Trim) And tableArtCol.Rows(iNr).Item("CodCol").Equals(Fil.sColore.Trim) Then
                    If CBool(Sys.iInvioFilatiTess And 1) Then
                        If Not tableArtCol.Rows(iNr).Item("Partita").Equals(Fil.sPartita.Trim) Or Not tableArtCol.Rows(iNr).Item("Bagno").Equals(Fil.sBagno.Trim) Then
                            Continue For
                        End If
                    End If
                    If Not tableArtCol.Rows(iNr).Item("Prel").Equals("") Then
                        ' A row is refused once Prel has reached Qta. With Qta 10, a Prel of 10 is
                        ' refused, while a Prel of 8 is accepted, and adding 5 then gives 13.
                        If CSng(tableArtCol.Rows(iNr).Item("Qta").ToString) <= CSng(tableArtCol.Rows(iNr).Item("Prel").ToString) Then
                            messaggio(msg & " già prelevato", "Filato")
                            Call set_filato(False)
                            Exit Sub
                        End If
                    End If

                    fQtaOld = 0
                    If Not tableArtCol.Rows(iNr).Item("Prel").ToString = "" Then
                        fQtaOld = CSng(tableArtCol.Rows(iNr).Item("Prel").ToString)
                    End If

                    ' Prel is kept as text. An empty Prel counts as 0, so a first pick of 5 stores
                    ' "5".
                    tableArtCol.Rows(iNr).Item("Prel") = CStr(fQtaArt + fQtaOld)
                    dgArtCol.Select(iNr)
                    Exit For

                End If
            Next

            'Cerco nella Tablepezze per modificare la qta prelevata
            If Not iNr = tableArtCol.Rows.Count Then
                ' Runs only when the list loop found a row. Matching pieces are walked in table
                ' order, and each piece with room takes the smaller of its remaining room and the
                ' quantity still to place.
                For iNrf = 0 To tablePezze.Rows.Count - 1
                    If tablePezze.Rows(iNrf).Item("articolo").Equals(Fil.sArticolo.Trim) And tablePezze.Rows(iNrf).Item("colore").Equals(Fil.sColore.Trim) Then
                        If CBool(Sys.iInvioFilatiTess And 1) Then
                            If Not tablePezze.Rows(iNrf).Item("Partita").Equals(Fil.sPartita.Trim) Or Not tablePezze.Rows(iNrf).Item("Bagno").Equals(Fil.sBagno.Trim) Then
                                Continue For
                            End If
                        End If

                        ' Worked case: pieces with Qta 10/Prel 7 and Qta 5/Prel 0, and fQtaArt 6.
                        ' The first takes 3 (Prel 10, 3 left), the second takes 3 (Prel 3, 0
                        ' left), and the loop exits.
                        If CSng(tablePezze.Rows(iNrf).Item("Prel").ToString) < CSng(tablePezze.Rows(iNrf).Item("Qta").ToString) Then
                            fQtaOld = CSng(tablePezze.Rows(iNrf).Item("Qta").ToString) - CSng(tablePezze.Rows(iNrf).Item("Prel").ToString)
                            If fQtaArt > (CSng(tablePezze.Rows(iNrf).Item("Qta").ToString) - CSng(tablePezze.Rows(iNrf).Item("Prel").ToString)) Then
                                fQtaOld = CSng(tablePezze.Rows(iNrf).Item("Qta").ToString) - CSng(tablePezze.Rows(iNrf).Item("Prel").ToString)
                            Else
                                fQtaOld = fQtaArt
                            End If

                            ' fQtaOld is what this piece takes: all it has left, or the rest of
                            ' the quantity.
                            tablePezze.Rows(iNrf).Item("Prel") = CSng(tablePezze.Rows(iNrf).Item("Prel").ToString) + fQtaOld
                            fQtaArt = fQtaArt - fQtaOld
                            ' iNr now points at the last piece that took a share, so any leftover
                            ' below is charged there.
                            iNr = iNrf

                            If fQtaArt = 0 Then
                                Exit For
                            End If
                        End If
                    End If
                Next

                'Aggiorno l'ultima pezza utilizzata
                If fQtaArt > 0 Then
                    ' Quantity that no piece had room for is added to the piece at iNr. When at
                    ' least one piece took a share, the pieces together then record the whole
                    ' amount, even above their Qta.
                    tablePezze.Rows(iNr).Item("Prel") = CSng(tablePezze.Rows(iNr).Item("Prel").ToString) + fQtaArt
                End If
            End If

        Else
            fQtaOld = CSng(0)
            ' This mode has no scan field. The row is the one tapped in dgArtCol, whose click also
            ' filled the Fil fields used below.
            iNr = dgArtCol.CurrentRowIndex

            If Not tableArtCol.Rows(iNr).Item("Prel").ToString = "" Then
                fQtaOld = CSng(tableArtCol.Rows(iNr).Item("Prel").ToString)
            End If
            fQtaArt = CSng(Replace(txtQta.Text, ".", ","))

            tableArtCol.Rows(iNr).Item("Prel") = CStr(fQtaArt + fQtaOld)
        End If

        ' The queue row uses the Fil fields from the last check, and the warehouse codes cut to
        ' their first 6 characters.
        riga = tableFilati.NewRow

        riga("Subbio") = sSubbio
        riga("Filato") = txtFilato.Text
        riga("MagOut") = boxMagOut.Text.Substring(0, 6)
        riga("MagIn") = boxMagIn.Text.Substring(0, 6)
        ' Two decimals with a comma separator, so 3.5 is stored as "3,50".
        riga("Qta") = Replace(fQtaFil.ToString("0.00"), ".", ",")
        riga("Articolo") = Fil.sArticolo
        riga("Colore") = Fil.sColore
        riga("Partita") = Fil.sPartita
        riga("Bagno") = Fil.sBagno
        riga("Confezione") = Fil.sConfezione
        riga("Ordine") = Fil.sOrdine

        tableFilati.Rows.Add(riga)

        ' The send button appears once at least one yarn is queued; cancellazione_tabelle hides it
        ' again.
        btnInvia.Visible = True

        Call set_filato(False)

    End Sub

    Private Sub btnDelQta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelQta.Click
        txtQta.Text = ""
        txtQta.Focus()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Same path as Enter in txtQta.
        Call test_qta()
    End Sub

    Private Sub btnNoUbicaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNoUbicaz.Click
        ' Closes the locations view and restores the list grid.
        Call abilita_ubicazioni(False)
    End Sub

    ''' <summary>
    ''' Rows are cleared but the tables are kept, so crea_table's IsNothing checks do not rebuild
    ''' them. Setting DataSource to Nothing and back forces each grid to redraw the now empty table.
    ''' </summary>
    Private Sub cancellazione_tabelle()
        If idMovSel = idInvioTess Then
            tablePezze.Rows.Clear()
            dgPezze.DataSource = Nothing
            dgPezze.DataSource = tablePezze
        End If

        tableArtCol.Rows.Clear()
        dgArtCol.DataSource = Nothing
        dgArtCol.DataSource = tableArtCol

        tableFilati.Rows.Clear()
        dgFilati.DataSource = Nothing
        dgFilati.DataSource = tableFilati

        btnInvia.Visible = False
    End Sub

    ''' <summary>
    ''' Swaps the list grid for the queue grid. In send mode chkPezze is hidden while the queue is
    ''' shown, so the two views cannot both be active.
    ''' </summary>
    Private Sub chkFilati_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilati.CheckStateChanged
        If idMovSel = idInvioTess Then
            chkPezze.Visible = Not chkFilati.Checked
            dgPezze.Visible = False
            dgUbicaz.Visible = False
        End If
        dgFilati.Visible = chkFilati.Checked
        dgArtCol.Visible = Not chkFilati.Checked
    End Sub

    ''' <summary>
    ''' Only the label changes here; controlla_oper reads chkPezza.Checked directly to pick the
    ''' lookup.
    ''' </summary>
    Private Sub chkPezza_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPezza.CheckStateChanged
        If chkPezza.Checked Then
            labOper.Text = "Pezza"
        Else
            labOper.Text = "Dispo"
        End If
        txtOper.Focus()
    End Sub

    ''' <summary>
    ''' Swaps the list grid for the pieces grid and hides the queue and location grids.
    ''' </summary>
    Private Sub chkPezze_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPezze.CheckStateChanged
        chkFilati.Visible = Not chkPezze.Checked
        dgPezze.Visible = chkPezze.Checked
        dgArtCol.Visible = Not chkPezze.Checked
        dgFilati.Visible = False
        dgUbicaz.Visible = False
    End Sub

    ''' <summary>
    ''' A scan fails if no out warehouse is chosen, if the code is already queued, if
    ''' check_value_box rejects it, or if it has no stock there. Failures after the warehouse check
    ''' end in set_filato(False). A stocked yarn missing from the list needs confirmation, and
    ''' success opens the quantity panel with set_filato(True).
    ''' </summary>
    Private Sub controlla_filato()
        Dim iNr As Integer
        Dim msg As String

        ' Controllo magazzino di uscita
        If boxMagOut.Text = "" Then
            Call messaggio("Definire il magazzino di uscita del filato", "Magazzino")
            Exit Sub
        End If

        'Controllo se il filato inserito è già stato prelevato
        For iNr = 0 To tableFilati.Rows.Count - 1
            ' Duplicates are found by exact comparison of the scanned text with the queued Filato
            ' values, so the same code cannot be queued twice.
            If tableFilati.Rows(iNr).Item("Filato").ToString = txtFilato.Text Then
                Call messaggio("Filato " & txtFilato.Text & " già prelevato", "Filato")
                Call set_filato(False)
                Exit Sub
            End If
        Next

        'Controllo la presenza del filato nel magazzino di uscita
        If check_value_box(txtFilato, True, "F") Then

            msg = "Articolo " & Fil.sArticolo & vbCrLf & "Colore " & Fil.sColore & vbCrLf

            If CBool(Sys.iInvioFilatiTess And 1) Then
                msg = msg & "Partita " & Fil.sPartita & vbCrLf & "Bagno " & Fil.sBagno & vbCrLf
            End If

            ' trova_kg_filato writes the stock for boxMagOut into txtQtaTeo. A stock of 0 is
            ' reported like a failed lookup, and test_qta later compares the entered quantity with
            ' this figure.
            If trova_kg_filato(boxMagOut, txtQtaTeo) Then

                If CSng(txtQtaTeo.Text) = 0 Then
                    Call messaggio(msg & "non esiste nel magazzino " & boxMagOut.Text.Substring(0, 6), "Filato")
                Else
                    ' Same matching rule as aggiungi_filato. Exit For leaves iNr on the matching
                    ' row; when nothing matches, iNr ends at Rows.Count.
                    For iNr = 0 To tableArtCol.Rows.Count - 1
                        If tableArtCol.Rows(iNr).Item("articolo").Equals(Fil.sArticolo.Trim) And tableArtCol.Rows(iNr).Item("CodCol").Equals(Fil.sColore.Trim) Then
                            If Not CBool(Sys.iInvioFilatiTess And 1) Then
                                Exit For
                            Else
                                If tableArtCol.Rows(iNr).Item("Partita").Equals(Fil.sPartita.Trim) And tableArtCol.Rows(iNr).Item("Bagno").Equals(Fil.sBagno.Trim) Then
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                    ' Yes accepts the off-list yarn, and No clears the scan.
                    If iNr = tableArtCol.Rows.Count Then
                        If MessageBox.Show("Attenzione: il filato non appartiene alla lista di prelievo" & vbNewLine & "Confermi ?", "Filato", _
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                            Call set_filato(False)
                            Exit Sub
                        End If
                    End If
                    Call set_filato(True)
                    Exit Sub
                End If
            Else
                Call messaggio(msg & "non esiste nel magazzino " & boxMagOut.Text.Substring(0, 6), "Filato")
            End If
        End If

        Call set_filato(False)

    End Sub

    ''' <summary>
    ''' txtOper is read as a subbio or a piece depending on chkPezza, validated, checked against
    ''' codes already loaded, then looked up by stored-procedure text. Every failure path ends in
    ''' inizializza_form, which clears txtOper and both flags.
    ''' </summary>
    Private Sub controlla_oper()

        Cursor.Current = Cursors.WaitCursor

        Dim bRes As Boolean
        Dim iNr As Integer
        Dim sOper As String
        Dim campo As String
        Dim Mov As MovPalmDataSet
        Dim MovPrel As MovPalmDataSet

        If Not chkPezza.Checked Then
            campo = "Subbio"
            ' Subbio codes are zero-padded to 6 characters, so "123" becomes "000123".
            sOper = txtOper.Text.PadLeft(6, "0")
            bRes = check_value_numerico(txtOper, 6, True)
        Else
            campo = "Pezza"
            sOper = inserisci_pezza(txtOper.Text)
            bRes = check_value_pezza("T", txtOper, "", "")
        End If

        ' Set before the lookup so that LostFocus, fired while messages take focus, does not run
        ' the check again; inizializza_form sets it back to False on failure.
        bOper_ok = True

        If bRes Then

            ' Codes are compared with the text as typed, using the column named by campo (Subbio
            ' or Pezza) in tablePezze.
            If Not tablePezze Is Nothing Then
                For iNr = 0 To tablePezze.Rows.Count - 1
                    If tablePezze.Rows(iNr).Item(campo).ToString = txtOper.Text Then
                        messaggio(labOper.Text & " " & txtOper.Text & " già definita", labOper.Text)
                        Call inizializza_form()
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If
                Next
            End If

            If idMovSel = idInvioTess Then

                Mov = New MovPalmDataSet
                ' CInt(True) in Visual Basic is -1, so the last argument is -1 in piece mode and 0
                ' in dispo mode. testo_sql doubles quotes in each value placed inside the quoted
                ' arguments.
                If Me.ricerca_oper("PezzaDispoFilati '" & testo_sql(Sys.sDitta) & "','" & testo_sql(sOper) & "'," & CInt(chkPezza.Checked), Mov) Then
                    Call riempi_table(Mov)
                    ' In dispo mode the already-picked kg are loaded and txtOper is locked. In
                    ' piece mode txtOper stays enabled, so more pieces can be added: riempi_table
                    ' appends to, and merges into, the existing list.
                    If Not chkPezza.Checked Then
                        Call trova_kg_prelevati()
                        txtOper.Enabled = False
                    End If
                    Call init_filato()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                Else
                    messaggio(labOper.Text & " " & txtOper.Text & " non esiste", labOper.Text)
                End If
            Else
                MovPrel = New MovPalmDataSet
                ' The outside mode loads kg already picked for this subbio from the out warehouse,
                ' with a fixed flag of 1, and remembers the typed text as sSubbio.
                If esegui_Pull("SubbioKgPrelevati '" & testo_sql(Sys.sDitta) & "','" & testo_sql(txtOper.Text.PadLeft(6, "0")) & "','" & testo_sql(boxMagOut.Text.Substring(0, 6)) & "',1", MovPrel.Tab_Appoggio) Then
                    sSubbio = txtOper.Text
                    Call riempi_table(MovPrel)
                    txtOper.Enabled = False
                    Cursor.Current = Cursors.Default
                    Exit Sub
                Else
                    Cursor.Current = Cursors.Default
                    messaggio(labOper.Text & " " & txtOper.Text & " non esiste" & vbCrLf & "oppure non è nel magazzino " & boxMagOut.Text.Substring(0, 6), labOper.Text)
                End If
            End If
        End If

        Cursor.Current = Cursors.Default
        Call inizializza_form()

    End Sub

    ''' <summary>
    ''' Each table is built once, guarded by IsNothing. crea_colonna_table adds a column to the
    ''' table and to a grid style, and the style's MappingName equals the TableName because a
    ''' DataGrid only applies a style whose MappingName matches its table.
    ''' </summary>
    Private Sub crea_table()

        Dim colTableStyle As DataGridTableStyle

        If IsNothing(tableArtCol) Then

            tableArtCol = Nothing
            tableArtCol = New DataTable
            tableArtCol.TableName = "table_ArtCol"

            colTableStyle = New DataGridTableStyle()
            colTableStyle.MappingName = "table_ArtCol"

            ' Grid cells are read by position in dgArtCol_Click, so the column order here must
            ' stay in step with those indices. Partita, Bagno, Confezione and Ordine exist only
            ' with bit 1 or in a return.
            Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "Qta", 32)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "Prel", 32)

            Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "Articolo", 55)

            Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "CodCol", 40)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "Colore", 0)

            ' When this block runs, the positions are Qta 0, Prel 1, Articolo 2, CodCol 3, Colore
            ' 4, Partita 5, Bagno 6, Confezione 7, Ordine 8, which are the indices dgArtCol_Click
            ' reads.
            If (Sys.iInvioFilatiTess And 1) Or (idMovSel = idRientroTess) Then
                Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "Partita", 40)
                Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "Bagno", 40)
                Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "Confezione", 0)
                Call Mod_FunzioniGlobali.crea_colonna_table(tableArtCol, colTableStyle, "Ordine", 0)
            End If

            dgArtCol.TableStyles.Clear()
            dgArtCol.TableStyles.Add(colTableStyle)

            dgArtCol.DataSource = tableArtCol

            dgArtCol.Enabled = True

        End If

        ' The pieces table exists only in send mode; cancellazione_tabelle and aggiungi_filato
        ' touch it only in that mode.
        If IsNothing(tablePezze) And (idMovSel = idInvioTess) Then

            tablePezze = Nothing
            tablePezze = New DataTable
            tablePezze.TableName = "Prelievo"

            colTableStyle = New DataGridTableStyle()
            colTableStyle.MappingName = "Prelievo"

            Call Mod_FunzioniGlobali.crea_colonna_table(tablePezze, colTableStyle, "Subbio", 50)
            Call Mod_FunzioniGlobali.crea_colonna_table(tablePezze, colTableStyle, "Pezza", 50)
            Call Mod_FunzioniGlobali.crea_colonna_table(tablePezze, colTableStyle, "Qta", 32)
            Call Mod_FunzioniGlobali.crea_colonna_table(tablePezze, colTableStyle, "Prel", 32)

            Call Mod_FunzioniGlobali.crea_colonna_table(tablePezze, colTableStyle, "Articolo", 55)
            Call Mod_FunzioniGlobali.crea_colonna_table(tablePezze, colTableStyle, "Colore", 40)

            If (Sys.iInvioFilatiTess And 1) Or (idMovSel = idRientroTess) Then
                Call Mod_FunzioniGlobali.crea_colonna_table(tablePezze, colTableStyle, "Partita", 40)
                Call Mod_FunzioniGlobali.crea_colonna_table(tablePezze, colTableStyle, "Bagno", 40)
            End If

            dgPezze.TableStyles.Clear()
            dgPezze.TableStyles.Add(colTableStyle)

            dgPezze.DataSource = tablePezze

            dgPezze.Enabled = True

        End If

        ' The queue always has Partita, Bagno, Confezione and Ordine, because aggiungi_filato
        ' writes them whatever bit 1 is.
        If IsNothing(tableFilati) Then

            tableFilati = Nothing
            tableFilati = New DataTable
            tableFilati.TableName = "Filati"

            colTableStyle = New DataGridTableStyle()
            colTableStyle.MappingName = "Filati"

            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Subbio", 50)

            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Filato", 0)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "MagIn", 40)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "MagOut", 40)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Qta", 32)

            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Articolo", 55)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Colore", 40)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Partita", 40)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Bagno", 40)

            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Confezione", 0)
            Call Mod_FunzioniGlobali.crea_colonna_table(tableFilati, colTableStyle, "Ordine", 0)

            dgFilati.TableStyles.Clear()
            dgFilati.TableStyles.Add(colTableStyle)

            dgFilati.DataSource = tableFilati

            dgFilati.Enabled = True

        End If

        If idMovSel = idInvioTess Then
            If IsNothing(tableUbicaz) Then

                tableUbicaz = Nothing
                tableUbicaz = New DataTable
                tableUbicaz.TableName = "Ubicazioni"

                colTableStyle = New DataGridTableStyle()
                colTableStyle.MappingName = "Ubicazioni"

                Call Mod_FunzioniGlobali.crea_colonna_table(tableUbicaz, colTableStyle, "Mag.", 40)
                Call Mod_FunzioniGlobali.crea_colonna_table(tableUbicaz, colTableStyle, "Ubicazione", 40)
                Call Mod_FunzioniGlobali.crea_colonna_table(tableUbicaz, colTableStyle, "Qta", 32)
                ' With bit 1 off, Partita and Bagno go here as positions 3 and 4, under the same
                ' condition dgArtCol_Click uses to fill them.
                If Not (CBool(Sys.iInvioFilatiTess And 1)) Then
                    Call Mod_FunzioniGlobali.crea_colonna_table(tableUbicaz, colTableStyle, "Partita", 40)
                    Call Mod_FunzioniGlobali.crea_colonna_table(tableUbicaz, colTableStyle, "Bagno", 40)
                End If

                dgUbicaz.TableStyles.Clear()
                dgUbicaz.TableStyles.Add(colTableStyle)

                dgUbicaz.DataSource = tableUbicaz
            End If
        End If

    End Sub

    ''' <summary>
    ''' In send mode a tap looks up the row's stock locations and shows them in place of the list.
    ''' In the other mode it copies the row into the Fil fields and opens the quantity panel, and
    ''' aggiungi_filato later charges the selected row.
    ''' </summary>
    Private Sub dgArtCol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgArtCol.Click

        If dgArtCol.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        If idMovSel = idInvioTess Then
            Dim riga As DataRow
            Dim i As Integer
            Dim campo As String
            Dim msg As String
            Dim OpePrel As MovPalmDataSet

            ' The list is hidden before the lookup; the not-found path shows it again, and a later
            ' btnNoUbicaz restores it after a successful lookup.
            dgArtCol.Visible = False
            Cursor.Current = Cursors.WaitCursor

            If dgArtCol.CurrentRowIndex = -1 Then
                Exit Sub
            End If

            If CBool(Sys.iInvioFilatiTess And 1) Then
                ' With bit 1, campo supplies partita and bagno as two quoted arguments. Without
                ' it, "','" yields two empty ones, so the text still ends like "...'COL','','',0"
                ' and the argument count stays the same.
                campo = testo_sql(dgArtCol.Item(dgArtCol.CurrentRowIndex, 5)) & "','" & testo_sql(dgArtCol.Item(dgArtCol.CurrentRowIndex, 6))
            Else
                campo = "','"
            End If

            OpePrel = New MovPalmDataSet
            If Not ricerca_oper("FilatoUbicazioni '" & testo_sql(Sys.sDitta) & "','" & _
                          testo_sql(dgArtCol.Item(dgArtCol.CurrentRowIndex, 2)) & "','" & _
                          testo_sql(dgArtCol.Item(dgArtCol.CurrentRowIndex, 3)) & "','" & _
                          campo & "'," & _
                          (Sys.iInvioFilatiTess And 1), OpePrel) Then
                msg = "Art. " & dgArtCol.Item(dgArtCol.CurrentRowIndex, 2) & vbCrLf & _
                         "Col. " & dgArtCol.Item(dgArtCol.CurrentRowIndex, 3)
                If CBool(Sys.iInvioFilatiTess And 1) Then
                    msg = msg & vbCrLf & "Part. " & dgArtCol.Item(dgArtCol.CurrentRowIndex, 5) & vbCrLf & _
                          "Bagno " & dgArtCol.Item(dgArtCol.CurrentRowIndex, 6)
                End If
                Cursor.Current = Cursors.Default
                Me.dgArtCol.Visible = True
                Call messaggio(msg & vbCrLf & _
                "non esiste in magazzino", "Filato")
                Exit Sub
            End If

            ' Cleared on each tap, so only the tapped row's locations are shown.
            tableUbicaz.Rows.Clear()

            For i = 0 To OpePrel.Tables.Item("Tab_Appoggio").Rows.Count - 1
                riga = tableUbicaz.NewRow
                ' Filled by position: 0 Mag., 1 Ubicazione, 2 Qta, and 3 and 4 only when
                ' crea_table created those columns.
                riga.Item(0) = OpePrel.Tables.Item("Tab_Appoggio").Rows(i).Item("Magazzino")
                riga.Item(1) = OpePrel.Tables.Item("Tab_Appoggio").Rows(i).Item("Ubicazione")
                riga.Item(2) = OpePrel.Tables.Item("Tab_Appoggio").Rows(i).Item("Quantita")
                If Not (CBool(Sys.iInvioFilatiTess And 1)) Then
                    riga.Item(3) = OpePrel.Tables.Item("Tab_Appoggio").Rows(i).Item("Partita")
                    riga.Item(4) = OpePrel.Tables.Item("Tab_Appoggio").Rows(i).Item("Bagno")
                End If
                tableUbicaz.Rows.Add(riga)
            Next

            Call abilita_ubicazioni(True)

            Cursor.Current = Cursors.Default
        Else
            ' Cells 2, 3 and 5 to 8 follow crea_table's order. Cell 4, the colour description, is
            ' skipped, so Fil.sColore holds the colour code used for matching.
            Fil.sArticolo = dgArtCol.Item(dgArtCol.CurrentRowIndex, 2).ToString
            Fil.sColore = dgArtCol.Item(dgArtCol.CurrentRowIndex, 3).ToString
            Fil.sPartita = dgArtCol.Item(dgArtCol.CurrentRowIndex, 5).ToString
            Fil.sBagno = dgArtCol.Item(dgArtCol.CurrentRowIndex, 6).ToString
            Fil.sConfezione = dgArtCol.Item(dgArtCol.CurrentRowIndex, 7).ToString
            Fil.sOrdine = dgArtCol.Item(dgArtCol.CurrentRowIndex, 8).ToString
            Call set_filato(True)
        End If

    End Sub

    ''' <summary>
    ''' Called after a successful send-mode load to start scanning with the quantity panel closed.
    ''' </summary>
    Private Sub init_filato()
        txtFilato.Text = ""
        txtFilato.Enabled = True
        txtFilato.Focus()
        pnlFilato.Visible = False
    End Sub

    ''' <summary>
    ''' In return mode the scan field and piece checkboxes are hidden, so yarns can only be chosen
    ''' by tapping dgArtCol. bInitOper False keeps the typed text. Clearing both flags makes the
    ''' next LostFocus validate again.
    ''' </summary>
    Private Sub inizializza_form(Optional ByVal bInitOper As Boolean = True)

        If idMovSel = idRientroTess Then
            txtFilato.Visible = False
            labFilato.Visible = False
            chkPezza.Visible = False
            chkPezze.Visible = False
        End If

        labOper.Text = "Dispo"
        If bInitOper Then
            txtOper.Text = ""
        End If

        txtOper.Focus()
        bOper_ok = False
        bFilato_ok = False
        pnlFilato.Visible = False
    End Sub

    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click
        Dim bErr As Boolean
        Dim iNr, iNr1 As Integer
        Dim sTrans As String
        Dim Txstr As String
        Dim ora As String


        ' Sending needs a confirmation; No leaves the queue untouched.
        If MessageBox.Show("Confermi invio dati a Bradaren?", _
                     "Invio dati a Bradaren", MessageBoxButtons.YesNo, _
                     MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        If idMovSel = idInvioTess Then
            ' Controllo che siano stati prelevati tutti i filati indicati
            For iNr1 = 0 To Me.tableFilati.Rows.Count - 1
                If Me.tableFilati.Rows(iNr1).Item(0) = "" Then
                    Exit For
                End If
            Next
            If iNr1 < Me.tableFilati.Rows.Count Then
                If MessageBox.Show("Non tutti i filati sono stati prelevati: continuare?", _
                "Invio lista prelievo a Bradaren", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        errDBSql = False

        ' One number built from the clock serves every row of this send; at 14:05:09 it is
        ' "00140509".
        ora = "00" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00")
        sTrans = ora

        bErr = False
        Dim iPrima As Integer = Me.tableFilati.Rows.Count - 1
        ' Rows are walked from last to first. Delete removes a row that was only added, and unsent
        ' rows are in that state, so deleting at iNr leaves the lower indices still valid.
        For iNr = iPrima To 0 Step -1
            ' Rows with an empty Qta are skipped and stay queued.
            If Me.tableFilati.Rows(iNr).Item("Qta") <> "" Then

                ' inizializza_dati_bradaren runs first, then the tx fields are filled from this
                ' row, and crea_dati_bradaren builds the record string from them.
                Call inizializza_dati_bradaren()

                Call trova_data_ora()
                Call tipo_operaz_movimento()
                Call inserisci_siglaMandato()

                txTelata = Me.tableFilati.Rows(iNr).Item("Subbio").ToString.PadLeft(6, "0")
                txCausale = boxCau.Text.Substring(0, 2)
                txQuantita = decodifica_qta(Me.tableFilati.Rows(iNr).Item("Qta"), 8)
                txArticolo = Me.tableFilati.Rows(iNr).Item("Articolo").ToString.PadRight(8)
                txColore = Me.tableFilati.Rows(iNr).Item("Colore")
                txPartita = Me.tableFilati.Rows(iNr).Item("Partita")
                txBagno = Me.tableFilati.Rows(iNr).Item("Bagno")

                txConfezione = Me.tableFilati.Rows(iNr).Item("Confezione")
                txOrdine = Me.tableFilati.Rows(iNr).Item("Ordine")

                txMagOut = Me.tableFilati.Rows(iNr).Item("MagOut")
                txMagIn = Me.tableFilati.Rows(iNr).Item("MagIn")
                txPrinter = idStampanteBradaren.ToString.PadLeft(2, "0")
                txNrMand = sTrans
                txDataMand = Format(Today, "ddMMyy")
                ' S marks the first row sent, the highest index, and E the row at index 0 when
                ' nothing has failed yet. With a single row both apply, and E overwrites S.
                If iNr = iPrima Then
                    txFlag2 = "S"
                End If
                If iNr = 0 And Not bErr Then
                    txFlag2 = "E"
                End If

                Txstr = crea_dati_bradaren("", False)

                ' A sent row is deleted. A failed row stays queued, and bErr also keeps the E mark
                ' off the final row.
                If invio_riga_bradaren(Txstr, True, "tx2protex") Then
                    Me.tableFilati.Rows(iNr).Delete()
                Else
                    bErr = True
                End If
            End If
        Next

        ' Reports to invio_fine whether every row went through.
        binvio_dati_bradaren = Not bErr

        ' The tables are reset only when invio_fine succeeds; otherwise the unsent rows remain for
        ' another attempt.
        If invio_fine() Then
            Call cancellazione_tabelle()
            txtOper.Enabled = True
            Call inizializza_form()
        End If

    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value fits inside a quoted argument, for example AB'C becomes
    ''' AB''C. Convert.ToString turns Nothing into "".
    ''' </summary>
    Private Function testo_sql(ByVal valore As Object) As String
        Return Convert.ToString(valore).Replace("'", "''")
    End Function

    ''' <summary>
    ''' True only when the pull succeeds and returns at least one row, so an empty result is
    ''' reported as not found.
    ''' </summary>
    Private Function ricerca_oper(ByVal sStored As String, ByVal ds As MovPalmDataSet) As Boolean

        ricerca_oper = False

        If Not esegui_Pull(sStored, ds.Tab_Appoggio) Then
            Exit Function
        End If

        If get_nr_righe(ds.Tab_Appoggio) > 0 Then
            ricerca_oper = True
        End If

    End Function

    ''' <summary>
    ''' In send mode each source row is merged into tableArtCol and also appended to tablePezze.
    ''' Otherwise each source row with positive Kg becomes its own list row, with no merging.
    ''' </summary>
    Private Sub riempi_table(ByVal ds As MovPalmDataSet)
        Dim iNr, iNrArt As Integer
        Dim riga As DataRow
        Dim aggDueQta As String

        If idMovSel = idInvioTess Then
            For iNr = 0 To ds.Tables("Tab_Appoggio").Rows.Count - 1
                ' Cerco l'articolo/colore nella tabella
                For iNrArt = 0 To tableArtCol.Rows.Count - 1
                    ' Matching uses CodCol, the raw colour code, because the visible Colore column
                    ' may hold a description.
                    If tableArtCol.Rows(iNrArt).Item("articolo").Equals(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Articolo")) And _
                    tableArtCol.Rows(iNrArt).Item("CodCol").Equals(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Colore")) Then
                        If idMovSel = idInvioTess Then
                            If (Sys.iInvioFilatiTess And 1) = 0 Then
                                Exit For
                            Else
                                If tableArtCol.Rows(iNrArt).Item("partita").Equals(ds.Tables("Tab_Appoggio").Rows(iNr).Item("partita").ToString) And _
                                tableArtCol.Rows(iNrArt).Item("bagno").Equals(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Bagno").ToString) Then
                                    Exit For
                                End If
                            End If
                        Else
                            If tableArtCol.Rows(iNrArt).Item("partita").Equals(ds.Tables("Tab_Appoggio").Rows(iNr).Item("partita").ToString) And _
                            tableArtCol.Rows(iNrArt).Item("bagno").Equals(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Bagno").ToString) And _
                            tableArtCol.Rows(iNrArt).Item("confezione").Equals(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Confezione").ToString) And _
                            tableArtCol.Rows(iNrArt).Item("ordine").Equals(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Ordine").ToString) Then
                                Exit For
                            End If
                        End If
                    End If
                Next
                'Se non l'ho trovato lo inserisco
                If iNrArt = tableArtCol.Rows.Count Then
                    ' A new list row: Prel "" marks nothing picked yet, which is what indietro and
                    ' aggiungi_filato test for.
                    riga = tableArtCol.NewRow
                    riga.Item("Qta") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Kg")
                    riga.Item("Prel") = ""
                    riga.Item("Articolo") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Articolo")
                    riga.Item("CodCol") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Colore")
                    ' The description is shown when ClDescr is not empty; otherwise the colour
                    ' code is shown twice.
                    If ds.Tables("Tab_Appoggio").Rows(iNr).Item("ClDescr") <> "" Then
                        riga.Item("Colore") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("ClDescr")
                    Else
                        riga.Item("Colore") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Colore")
                    End If
                    If (Sys.iInvioFilatiTess And 1) Or (idMovSel = idRientroTess) Then
                        riga.Item("Partita") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Partita")
                        riga.Item("Bagno") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Bagno")
                        If idMovSel = idInvioTess Then
                            riga.Item("Confezione") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Confezione")
                            riga.Item("Ordine") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Ordine")
                        End If
                    End If
                    tableArtCol.Rows.Add(riga)
                Else
                    ' For an existing row, the current Qta and this row's Kg are passed to
                    ' aggiorna_qta_reale, and the value left in aggDueQta is written back as the
                    ' new Qta.
                    aggDueQta = tableArtCol.Rows(iNrArt).Item("Qta")
                    aggiorna_qta_reale(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Kg").ToString, aggDueQta, True)
                    tableArtCol.Rows(iNrArt).Item("Qta") = aggDueQta
                End If
            Next
            For iNr = 0 To ds.Tables("Tab_Appoggio").Rows.Count - 1
                ' Every source row also becomes a piece. Prel starts at "0", not "", because
                ' aggiungi_filato calls CSng on piece Prel values.
                riga = tablePezze.NewRow
                riga.Item("Subbio") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Telata")
                riga.Item("Pezza") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Pezza")
                riga.Item("Qta") = Replace(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Kg"), ".", ",")
                riga.Item("Prel") = "0"
                riga.Item("Articolo") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Articolo")
                riga.Item("Colore") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Colore")
                If (Sys.iInvioFilatiTess And 1) Then
                    riga.Item("Partita") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Partita")
                    riga.Item("Bagno") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Bagno")
                End If
                tablePezze.Rows.Add(riga)
                ' After the loop sSubbio holds the Telata of the last source row, and that value
                ' is queued with each yarn.
                sSubbio = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Telata")
            Next
        Else
            For iNr = 0 To ds.Tables("Tab_Appoggio").Rows.Count - 1
                ' Rows with no remaining kg are left out of the return list.
                If CSng(ds.Tables("Tab_Appoggio").Rows(iNr).Item("Kg").ToString) > 0 Then
                    riga = tableArtCol.NewRow
                    riga.Item("Qta") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Kg")
                    riga.Item("Prel") = ""
                    riga.Item("Articolo") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Articolo")
                    riga.Item("CodCol") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Colore")
                    If ds.Tables("Tab_Appoggio").Rows(iNr).Item("ClDescr") <> "" Then
                        riga.Item("Colore") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("ClDescr")
                    Else
                        riga.Item("Colore") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Colore")
                    End If
                    riga.Item("Partita") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Partita")
                    riga.Item("Bagno") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Bagno")
                    riga.Item("Confezione") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Confezione")
                    riga.Item("Ordine") = ds.Tables("Tab_Appoggio").Rows(iNr).Item("Ordine")
                    tableArtCol.Rows.Add(riga)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' True shows the quantity panel with an empty quantity field in focus, and False clears the
    ''' scan and focuses it. bFilato_ok follows the panel, and txtFilato_LostFocus repeats the check
    ''' only while it is True.
    ''' </summary>
    Private Sub set_filato(ByVal bVis As Boolean)
        pnlFilato.Visible = bVis
        If bVis Then
            txtQta.Text = ""
            txtQta.Focus()
        Else
            txtFilato.Text = ""
            txtFilato.Focus()
        End If

        bFilato_ok = bVis
    End Sub

    ''' <summary>
    ''' The quantity must pass check_value_numerico. In send mode an amount above the stock in
    ''' txtQtaTeo needs confirmation: with 12 entered and stock 10, No puts 10 in the field and
    ''' waits for another OK, and Yes accepts 12.
    ''' </summary>
    Private Sub test_qta()

        If Not check_value_numerico(txtQta, 0, False) Then
            Exit Sub
        End If

        ' AndAlso stops txtQtaTeo from being parsed outside send mode.
        If idMovSel = idInvioTess AndAlso CSng(txtQta.Text) > CSng(txtQtaTeo.Text) Then
            If MessageBox.Show("Attenzione: la quantità definita (" & txtQta.Text & ") è maggiore della quantità filato (" & txtQtaTeo.Text & ") Confermi ?", "Filato", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                txtQta.Text = txtQtaTeo.Text
            Else
                aggiungi_filato()
            End If
        Else
            aggiungi_filato()
        End If

    End Sub

    Private Sub txtFilato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilato.KeyPress
        ' Any key clears the flag, so edited text counts as unchecked until Enter runs
        ' controlla_filato.
        bFilato_ok = False
        ' Enter runs the check. Any other key marks the scan as not yet checked.
        If Asc(e.KeyChar) = Keys.Enter Then
            Call controlla_filato()
        End If
    End Sub

    ''' <summary>
    ''' Nothing is done while a message box is open, for an empty scan, or when the scan has not
    ''' passed a check.
    ''' </summary>
    Private Sub txtFilato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilato.LostFocus

        If bMsgAttivo Then
            Exit Sub
        End If

        If txtFilato.Text = "" Then
            Exit Sub
        End If

        If Not bFilato_ok Then
            Exit Sub
        End If

        Call controlla_filato()
    End Sub

    Private Sub txtOper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress
        ' Typing clears the flag, so leaving the field or pressing Enter validates the new text.
        bOper_ok = False
        If Asc(e.KeyChar) = Keys.Enter Then
            Call controlla_oper()
        End If
    End Sub

    ''' <summary>
    ''' Validates when the user leaves the field without Enter, unless a message is open, the field
    ''' is empty, or the code was already accepted.
    ''' </summary>
    Private Sub txtOper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOper.LostFocus
        If bMsgAttivo Then
            Exit Sub
        End If

        If txtOper.Text = "" Then
            Exit Sub
        End If

        If bOper_ok Then
            Exit Sub
        End If

        Call controlla_oper()
    End Sub

    Private Sub txtQta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQta.KeyPress
        ' Enter in the quantity field works like btnOk.
        If Asc(e.KeyChar) = Keys.Enter Then
            test_qta()
        End If
    End Sub

    ''' <summary>
    ''' Called from controlla_oper in dispo mode after riempi_table, so the list rows already exist.
    ''' Kg already picked for the subbio into boxMagIn are added to the Prel of matching rows, and
    ''' rows with no match are ignored.
    ''' </summary>
    Private Sub trova_kg_prelevati()
        Dim iNr, iNrArt As Integer
        Dim ds As MovPalmDataSet
        Dim aggDueQta As String

        ds = New MovPalmDataSet()

        ' The masked flag becomes "1" or "0", so bit 1 chooses whether the procedure separates
        ' partita and bagno.
        If esegui_Pull("SubbioKgPrelevati '" & testo_sql(Sys.sDitta) & "','" & testo_sql(txtOper.Text.PadLeft(6, "0")) & "','" & testo_sql(boxMagIn.Text.Substring(0, 6)) & "'," & CType((Sys.iInvioFilatiTess And 1), String), ds.Tab_Appoggio) Then
            If get_nr_righe(ds.Tab_Appoggio) > 0 Then
                ' Ciclo sulle righe della tabella completa
                For iNr = 0 To ds.Tab_Appoggio.Rows.Count - 1
                    ' Cerco l'articolo/colore nella tabella
                    For iNrArt = 0 To tableArtCol.Rows.Count - 1
                        ' The same article, colour, partita and bagno rule as riempi_table, so
                        ' picked kg land on the row the list built.
                        If tableArtCol.Rows(iNrArt).Item("articolo").Equals(ds.Tab_Appoggio.Rows(iNr).Item("Articolo")) And _
                        tableArtCol.Rows(iNrArt).Item("CodCol").Equals(ds.Tab_Appoggio.Rows(iNr).Item("Colore")) Then
                            If idMovSel = idInvioTess Then
                                If Not CBool(Sys.iInvioFilatiTess And 1) Then
                                    Exit For
                                Else
                                    If tableArtCol.Rows(iNrArt).Item("partita").Equals(ds.Tab_Appoggio.Rows(iNr).Item("partita").ToString) And _
                                    tableArtCol.Rows(iNrArt).Item("bagno").Equals(ds.Tab_Appoggio.Rows(iNr).Item("Bagno").ToString) Then
                                        Exit For
                                    End If
                                End If
                            Else
                                If Not (tableArtCol.Rows(iNrArt).Item("partita").Equals(ds.Tab_Appoggio.Rows(iNr).Item("partita").ToString) And _
                                tableArtCol.Rows(iNrArt).Item("bagno").Equals(ds.Tab_Appoggio.Rows(iNr).Item("Bagno").ToString) And _
                                tableArtCol.Rows(iNrArt).Item("confezione").Equals(ds.Tab_Appoggio.Rows(iNr).Item("Confezione").ToString) And _
                                tableArtCol.Rows(iNrArt).Item("ordine").Equals(ds.Tab_Appoggio.Rows(iNr).Item("Ordine").ToString)) Then
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    'Se l'ho trovato inserisco la qta prelevata nell'apposita colonna
                    If Not iNrArt = tableArtCol.Rows.Count Then
                        ' An empty Prel, from a new row, is passed as it stands to
                        ' aggiorna_qta_reale, and the result is stored back as text.
                        aggDueQta = tableArtCol.Rows(iNrArt).Item("Prel")
                        aggiorna_qta_reale(ds.Tab_Appoggio.Rows(iNr).Item("Kg").ToString, aggDueQta, True)
                        tableArtCol.Rows(iNrArt).Item("Prel") = aggDueQta
                    End If
                Next
            End If
        End If

    End Sub

End Class
