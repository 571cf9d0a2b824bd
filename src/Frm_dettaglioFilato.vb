''' <summary>
''' Looks up stock rows by ubicazione, partita, bagno or filato and fills the dgF grid from them. It
''' can then send one chosen row, with a new ubicazione, kg and count, as a record to Bradaren. Each
''' text box's Enter or LostFocus runs cerca_filati with a search type code. That code is kept in
''' sTipoRicerca so that dgF_Click can refuse rows from a filato search. A click on a grid row opens
''' panelUbic with that row's values, and btnInvia_Click reads the same current row together with
''' the panel's boxes. The shared flags bFilato_ok, bUbicazione_ok and bMsgAttivo stop a LostFocus
''' handler from repeating a search or check that has just run.
''' </summary>
Public Class Frm_dettaglioFilato
    ''' <summary>
    ''' Data source of dgF, created once in crea_table; each search clears it and refills it, and
    ''' dgF_Click writes its row marks into it.
    ''' </summary>
    Private table As DataTable
    ''' <summary>
    ''' Scratch row, reused for every row that cerca_filati builds.
    ''' </summary>
    Private NewRow As DataRow

    Private sTipoRicerca As String
    ''' <summary>
    ''' Search type codes, passed to cerca_filati and stored in sTipoRicerca.
    ''' </summary>
    Private Const TIPO_UBICAZIONE = "1"
    Private Const TIPO_PARTITA = "2"
    Private Const TIPO_BAGNO = "3"
    Private Const TIPO_FILATO = "4"

    ''' <summary>
    ''' Positions of the table columns, in the order crea_table creates them; the grid reads and
    ''' writes cells by these indexes.
    ''' </summary>
    Private Const COL_X = 0
    Private Const COL_UBIC = 1
    Private Const COL_ART = 2
    Private Const COL_BAGNO = 3
    Private Const COL_PARTITA = 4
    Private Const COL_COLORE = 5
    Private Const COL_KG = 6
    Private Const COL_NR = 7
    Private Const COL_CONF = 8
    Private Const COL_MAG = 9
    Private Const COL_ARTD = 10

    Private Sub Frm_DettaglioFilato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Asc of Escape is 27, equal to Keys.Escape, so this compares the character code with the
        ' key code.
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
            Exit Sub
        End If

        e.Handled = False

    End Sub

    Private Sub Frm_dettaglioFilato_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call ScaleForm(Me)

        Cursor.Current = Cursors.WaitCursor

        Dim item As MenuItem = addMenu(Me)
        AddHandler item.Click, AddressOf indietroClick

        ' The boxes are cleared and the panel hidden before the table and grid style exist.
        Call inizializza()
        Call inizializza_variabili_configurazione_form()

        Call crea_table()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As EventArgs)
        indietro()
    End Sub

    Private Sub indietro()
        tasto_indietro(0, "G")
    End Sub

    Private Sub inizializza()
        txtUbicazione.Text = ""
        txtPartita.Text = ""
        txtBagno.Text = ""
        txtFilato.Text = ""
        panelUbic.Visible = False
        txtUbicazione.Focus()
    End Sub

    Private Sub crea_table()
        table = New DataTable
        table.TableName = "table"

        Dim stile_griglia As New DataGridTableStyle
        stile_griglia.MappingName = "table"

        ' The column order here must match the COL_ constants and the order in which cerca_filati
        ' fills NewRow by position.
        Call crea_colonna_table(table, stile_griglia, "X", COL_ARTD)
        Call crea_colonna_table(table, stile_griglia, "Ubicaz.", 45)
        Call crea_colonna_table(table, stile_griglia, "Articolo", 70)
        Call crea_colonna_table(table, stile_griglia, "Bagno", 45)
        Call crea_colonna_table(table, stile_griglia, "Partita", 45)
        Call crea_colonna_table(table, stile_griglia, "Colore", 40)
        Call crea_colonna_table(table, stile_griglia, "Kg", 40)
        Call crea_colonna_table(table, stile_griglia, "Nr", 25)
        Call crea_colonna_table(table, stile_griglia, "Conf.", 40)
        Call crea_colonna_table(table, stile_griglia, "Mag.", 45)
        Call crea_colonna_table(table, stile_griglia, "CodArt", 0)

        ' Replacing the style collection keeps a single style, mapped by name to the "table"
        ' DataTable.
        dgF.TableStyles.Clear()
        dgF.TableStyles.Add(stile_griglia)
        dgF.DataSource = table
        dgF.Enabled = True

    End Sub

    Private Sub txtUbicazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbicazione.KeyPress

        ' Every keystroke, Enter included, clears bFilato_ok, so only a search that succeeds after
        ' the last key sets it back to True.
        bFilato_ok = False

        If Asc(e.KeyChar) = Keys.Enter Then
            ' Enter on an empty box moves on in the cycle Ubicazione, Partita, Bagno, Filato and
            ' back to Ubicazione.
            If txtUbicazione.Text = "" Then
                txtPartita.Focus()
            Else
                Call cerca_ubicazione()
            End If
        End If

    End Sub

    Private Sub txtUbicazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUbicazione.LostFocus

        If bMsgAttivo = True Then
            Exit Sub
        End If

        ' After a successful Enter search bFilato_ok is True, so leaving the box does not run the
        ' same query twice; an empty box is never searched.
        If bFilato_ok = True Then
            Exit Sub
        End If

        If txtUbicazione.Text = "" Then
            Exit Sub
        End If

        Call cerca_ubicazione()

    End Sub

    Private Sub cerca_ubicazione()

        ' A False result clears the box. That happens on failed validation, no rows, a failed pull
        ' or an exception.
        If Not cerca_filati(TIPO_UBICAZIONE) Then
            txtUbicazione.Text = ""
        End If

    End Sub

    Private Sub txtPartita_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPartita.KeyPress

        bFilato_ok = False

        If Asc(e.KeyChar) = Keys.Enter Then
            If txtPartita.Text = "" Then
                txtBagno.Focus()
            Else
                Call cerca_partita()
            End If
        End If

    End Sub

    Private Sub cerca_partita()
        If Not cerca_filati(TIPO_PARTITA) Then
            txtPartita.Text = ""
        End If
    End Sub

    Private Sub txtBagno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBagno.KeyPress

        bFilato_ok = False

        If Asc(e.KeyChar) = Keys.Enter Then
            If txtBagno.Text = "" Then
                txtFilato.Focus()
            Else
                Call cerca_bagno()
            End If
        End If

    End Sub

    Private Sub cerca_bagno()
        If Not cerca_filati(TIPO_BAGNO) Then
            txtBagno.Text = ""
        End If
    End Sub

    Private Sub txtFilato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilato.KeyPress

        bFilato_ok = False

        If Asc(e.KeyChar) = Keys.Enter Then
            If txtFilato.Text = "" Then
                txtUbicazione.Focus()
            Else
                ' Unlike the other three fields, a failed filato search leaves the typed text in
                ' place.
                Call cerca_filati(TIPO_FILATO)
            End If
        End If

    End Sub

    Private Sub txtFilato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilato.LostFocus

        If bMsgAttivo = True Then
            Exit Sub
        End If

        If bFilato_ok = True Then
            Exit Sub
        End If

        If txtFilato.Text = "" Then
            Exit Sub
        End If

        Call cerca_filati(TIPO_FILATO)

    End Sub

    ''' <summary>
    ''' Builds a query for the chosen search type, pulls its rows and rebuilds table from them.
    ''' Returns True only if rows were found and all were processed without an exception. On success
    ''' it sets bFilato_ok.
    ''' </summary>
    Private Function cerca_filati(ByVal stipo As String) As Boolean

        Dim testo_query As String = ""
        Dim tablekg As DataTable
        Dim risultato As Boolean
        Dim sCampo As String = ""

        risultato = False

        Cursor.Current = Cursors.WaitCursor
        ' Stored before any check, so even a failed search changes how dgF_Click treats rows.
        sTipoRicerca = stipo

        Try

            ' Has no effect on the result, because the function always ends with Return risultato.
            cerca_filati = False

            Select Case stipo

                Case TIPO_UBICAZIONE
                    txtUbicazione.Text = txtUbicazione.Text.ToUpper
                    ' A failed ubicazione check returns before table is cleared, so the grid keeps
                    ' the previous results.
                    If Not check_value_ubicazione(txtUbicazione) Then
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    ' Single quotes in the typed value are doubled so that it stays one quoted
                    ' argument.
                    testo_query = "CercaFilatiUbicazione '" & Sys.sDitta & "','" & txtUbicazione.Text.Replace("'", "''") & "'"
                    sCampo = "Ubicazione"

                Case TIPO_PARTITA
                    ' Partita and bagno are padded to six digits, e.g. "123" becomes "000123", and
                    ' the padded value is written back into the box.
                    txtPartita.Text = txtPartita.Text.PadLeft(6, "0")
                    testo_query = "CercaFilatiPartita '" & Sys.sDitta & "','" & txtPartita.Text.Replace("'", "''") & "'"
                    sCampo = "Partita"

                Case TIPO_BAGNO
                    txtBagno.Text = txtBagno.Text.PadLeft(6, "0")
                    testo_query = "CercaFilatiBagno '" & Sys.sDitta & "','" & txtBagno.Text.Replace("'", "''") & "'"
                    sCampo = "Bagno"

                Case TIPO_FILATO
                    testo_query = "FilatoTest '" & Sys.sDitta & "','" & txtFilato.Text.Replace("'", "''") & "'"
                    sCampo = "Filato"

            End Select

            Dim scaricoFilati As New MovPalmDataSet
            Dim tabFilati As DataTable

            Dim i As Integer
            Dim j As Integer
            Dim sChiaveChc As String

            Dim nColonna As Integer

            Dim scaricoKg As MovPalmDataSet
            Dim sChiaveMov As String
            Dim sChiaveFilato As String
            Dim sBagno As String
            Dim sPartita As String

            ' Cleared before the pull, so a search that finds nothing leaves an empty grid.
            table.Rows.Clear()

            If esegui_Pull(testo_query, scaricoFilati.Tab_Appoggio) Then
                If get_nr_righe(scaricoFilati.Tab_Appoggio) = 0 Then
                    messaggio("Nessun filato trovato", "Ricerca per " & sCampo)
                Else

                    tabFilati = scaricoFilati.Tables("Tab_Appoggio")

                    If tabFilati.Rows.Count > 0 Then

                        cerca_filati = True

                        For i = 0 To tabFilati.Rows.Count - 1

                            ' A filato search returns keys only. Each key needs a second pull for
                            ' its kg rows, and each kg row becomes a grid row.
                            If stipo = TIPO_FILATO Then

                                ' CHIAVECHC is split by position: chars 0-7 give the movement key,
                                ' 8-13 the partita and 14-19 the bagno. A key shorter than 20
                                ' characters raises in Substring, and the Catch shows the message.
                                sChiaveChc = tabFilati.Rows(i)("CHIAVECHC")
                                sChiaveMov = sChiaveChc.Substring(0, 8).ToString
                                sPartita = sChiaveChc.Substring(8, 6).ToString
                                sBagno = sChiaveChc.Substring(14, 6).ToString

                                ' lettura righe del filato con kg
                                scaricoKg = New MovPalmDataSet
                                ' The three key parts go in unescaped, so each grid row's Bagno
                                ' and Partita come from the key, not from the kg rows.
                                If esegui_Pull("Filatokgmag '" & Sys.sDitta & "','" & sChiaveMov & "','" & sPartita & "','" & sBagno & "'", scaricoKg.Tab_Appoggio) Then
                                    If get_nr_righe(scaricoKg.Tab_Appoggio) = 0 Then
                                        ' A key with no kg rows only shows this message; the loop
                                        ' continues and the search still counts as successful.
                                        messaggio("Non trovo kg per il filato", "Ricerca per " & sCampo)
                                    Else

                                        tablekg = scaricoKg.Tables("Tab_Appoggio")

                                        For j = 0 To tablekg.Rows.Count - 1

                                            NewRow = table.NewRow()
                                            nColonna = 0

                                            NewRow(nColonna) = " " : nColonna = nColonna + 1

                                            NewRow(nColonna) = tablekg.Rows(j)("UBICAZIONE") : nColonna = nColonna + 1
                                            ' The Articolo column and the hidden CodArt column
                                            ' both take the 8-character movement key.
                                            NewRow(nColonna) = sChiaveMov : nColonna = nColonna + 1

                                            NewRow(nColonna) = sBagno : nColonna = nColonna + 1
                                            NewRow(nColonna) = sPartita : nColonna = nColonna + 1

                                            NewRow(nColonna) = tablekg.Rows(j)("COLORE") : nColonna = nColonna + 1
                                            NewRow(nColonna) = tablekg.Rows(j)("QUANTITA") : nColonna = nColonna + 1

                                            ' COLLI goes through Integer before text, e.g. 12.0 is
                                            ' shown as "12"; a value that cannot convert raises
                                            ' into the Catch.
                                            NewRow(nColonna) = CType(tablekg.Rows(j)("COLLI"), Integer).ToString() : nColonna = nColonna + 1

                                            NewRow(nColonna) = tablekg.Rows(j)("CONFEZIONE") : nColonna = nColonna + 1
                                            NewRow(nColonna) = tablekg.Rows(j)("MAGAZZINO") : nColonna = nColonna + 1
                                            NewRow(nColonna) = sChiaveMov : nColonna = nColonna + 1

                                            table.Rows.Add(NewRow)

                                        Next

                                    End If

                                End If

                            Else
                                ' For the other three search types each returned row maps straight
                                ' onto one grid row, and CODART fills the last column.
                                NewRow = table.NewRow()
                                nColonna = 0

                                NewRow(nColonna) = " " : nColonna = nColonna + 1

                                NewRow(nColonna) = tabFilati.Rows(i)("UBICAZIONE") : nColonna = nColonna + 1
                                NewRow(nColonna) = tabFilati.Rows(i)("ARTICOLO") : nColonna = nColonna + 1

                                NewRow(nColonna) = tabFilati.Rows(i)("BAGNO") : nColonna = nColonna + 1
                                NewRow(nColonna) = tabFilati.Rows(i)("PARTITA") : nColonna = nColonna + 1

                                NewRow(nColonna) = tabFilati.Rows(i)("COLORE") : nColonna = nColonna + 1
                                NewRow(nColonna) = tabFilati.Rows(i)("QUANTITA") : nColonna = nColonna + 1

                                NewRow(nColonna) = CType(tabFilati.Rows(i)("COLLI"), Integer).ToString() : nColonna = nColonna + 1

                                NewRow(nColonna) = tabFilati.Rows(i)("CONFEZIONE") : nColonna = nColonna + 1
                                NewRow(nColonna) = tabFilati.Rows(i)("MAGAZZINO") : nColonna = nColonna + 1
                                NewRow(nColonna) = tabFilati.Rows(i)("CODART") : nColonna = nColonna + 1

                                table.Rows.Add(NewRow)

                            End If

                        Next

                        bFilato_ok = True
                        risultato = True

                    Else
                        messaggio("Nessun filato trovato", "Ricerca per " & sCampo)
                    End If
                End If
            End If

        Catch ex As Exception
            ' The exception text is shown with the searched field name as the title, and the
            ' function returns False.
            messaggio(ex.ToString, sCampo)
        End Try

        Cursor.Current = Cursors.Default

        Return risultato

    End Function

    Private Sub btnInvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInvia.Click


        ' The new ubicazione must be exactly 6 characters long before the confirmation is asked.
        If txtUbicNew.Text.Length <> 6 Then
            messaggio("Definire ubicazione", "")
            Exit Sub
        End If

        Dim risposta As DialogResult

        risposta = MessageBox.Show("Confermi invio dati a Bradaren?", "Invio dati a Bradaren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If risposta = DialogResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim bError As Boolean
        Dim testoTx As String

        ' The error flags are reset before inizializza_dati_bradaren and trova_data_ora, and the
        ' tx fields below are then set before crea_dati_bradaren is called.
        errDBSql = False
        bError = False

        Call inizializza_dati_bradaren()

        Call trova_data_ora()

        txOperazione = "F"
        txMovimento = "P"
        txSiglaMandato = "I"

        ' Checking chkR1 sends causale R1, otherwise CU; the box is unchecked after every send.
        If chkR1.Checked Then
            txCausale = "R1"
        Else
            txCausale = "CU"
        End If

        ' Both warehouse fields take the row's Mag. value, so only the ubicazione from txtUbicNew
        ' differs from the selected row.
        txMagOut = dgF.Item(dgF.CurrentRowIndex, COL_MAG)
        txMagIn = dgF.Item(dgF.CurrentRowIndex, COL_MAG)
        txUbicazione = txtUbicNew.Text
        ' Articolo is sent from the hidden CodArt column, not from the shown Articolo column.
        txArticolo = CType(dgF.Item(dgF.CurrentRowIndex, COL_ARTD), String)
        txColore = dgF.Item(dgF.CurrentRowIndex, COL_COLORE)

        txPartita = dgF.Item(dgF.CurrentRowIndex, COL_PARTITA)
        txBagno = dgF.Item(dgF.CurrentRowIndex, COL_BAGNO)

        txOrdine = "000000"

        ' The kg value comes from the editable txtKg, not from the grid row.
        txQuantita = decodifica_qta(txtKg.Text, 8)

        ' Colli is always five characters. "-12" becomes "-" plus "0012", giving "-0012", and "12"
        ' becomes "00012". txtNr must parse as an integer for CInt.
        If CInt(txtNr.Text) < 0 Then
            txColli = "-" & Math.Abs(CInt(txtNr.Text)).ToString.PadLeft(4, "0")
        Else
            txColli = txtNr.Text.PadLeft(5, "0")
        End If

        txConfezione = dgF.Item(dgF.CurrentRowIndex, COL_CONF)

        testoTx = crea_dati_bradaren("", False)

        If Not invio_riga_bradaren(testoTx, True, "tx2protex") Then
            bError = True
        End If

        ' The send result is recorded in binvio_dati_bradaren, and the form resets either way.
        ' inizializza clears the search boxes and hides the panel but leaves the grid rows.
        binvio_dati_bradaren = Not bError
        Call inizializza()
        chkR1.Checked = False
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub dgF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgF.Click

        Try

            ' Rows from a filato search cannot open the send panel; sTipoRicerca holds the type of
            ' the last search attempted.
            If sTipoRicerca = TIPO_FILATO Then
                Exit Sub
            End If
            If dgF.CurrentRowIndex < 0 Then Exit Sub

            ' visualizza pannello dati invio
            panelUbic.Visible = True
            ' The panel starts from the row's kg and count and from the searched ubicazione, and
            ' all three can be edited before sending.
            txtKg.Text = CType(dgF.Item(dgF.CurrentRowIndex, COL_KG), String)
            txtNr.Text = CType(dgF.Item(dgF.CurrentRowIndex, COL_NR), String)
            txtUbicNew.Text = txtUbicazione.Text
            txtUbicNew.Focus()

            ' segna record attivo
            dgF.Item(dgF.CurrentRowIndex, COL_X) = "X"
            table.Rows(dgF.CurrentRowIndex).Item(COL_X) = "X"

        Catch ex As Exception
            messaggio(ex.ToString, "")
        End Try

    End Sub

    Private Sub txtNr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNr.LostFocus

        If bMsgAttivo = True Then
            Exit Sub
        End If
        ' Count is checked with 3 and True, while kg below is checked with 6 and False.
        check_value_numerico(txtNr, 3, True)

    End Sub

    Private Sub txtKg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKg.LostFocus

        If bMsgAttivo = True Then
            Exit Sub
        End If
        check_value_numerico(txtKg, 6, False)

    End Sub

    Private Sub txtUbicNew_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbicNew.KeyPress

        ' Enter validates at once; any other key clears bUbicazione_ok, so the next LostFocus
        ' validates again.
        If Asc(e.KeyChar) = Keys.Enter Then
            trova_dati_ubicazione()
        Else
            bUbicazione_ok = False
        End If
    End Sub

    Private Sub txtUbicNew_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUbicNew.LostFocus
        If bMsgAttivo = True Then
            Exit Sub
        End If

        If txtUbicNew.Text = "" Then
            Exit Sub
        End If
        ' A value already validated by Enter is not checked again when focus leaves.
        If bUbicazione_ok = True Then
            Exit Sub
        End If
        trova_dati_ubicazione()
    End Sub

    Private Sub trova_dati_ubicazione()

        ' The value is uppercased and written back before validation, the same as the ubicazione
        ' search field. Only when it is valid do bUbicazione_ok and the move to txtKg happen.
        txtUbicNew.Text = txtUbicNew.Text.ToUpper

        If check_value_ubicazione(txtUbicNew) Then
            bUbicazione_ok = True
            txtKg.Focus()
        End If

    End Sub

End Class
