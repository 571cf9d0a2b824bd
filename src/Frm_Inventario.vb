''' <summary>
''' Collects inventory readings for one kind of item, chosen by idOperazSel (pezze, filato, scatole
''' or subbi), into an in-memory DataTable shown in the grid, and sends them row by row through
''' invio_riga_bradaren. A code typed or scanned into txtOper is checked on Enter or on leaving the
''' field. test_spostamento then moves focus to the next empty required field or, once all are
''' filled, adds the row itself, so btnAdd is only a manual path. The operation type and the shared
''' flags bBoxMagazzino_in, bUbic_visualizza, bQta_visualizza and bCampo2 decide which inputs and
''' columns exist, and crea_table and aggiungi_valori_riga must keep the same column order. bOper_ok
''' and bUbicazione_ok record that a field was already accepted, so a later LostFocus does not check
''' it again.
''' </summary>
Public Class Frm_Inventario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the entered rows, newest at index 0. It is created only at the end of Load, and
    ''' indietro and the buttons read table.Rows.
    ''' </summary>
    Private table As DataTable
    ''' <summary>
    ''' Row under construction, shared between aggiungi_riga, which creates and inserts it, and
    ''' aggiungi_valori_riga, which fills it by column position.
    ''' </summary>
    Private NewRow As DataRow

#Region "Form e variabili"
    Private Sub Frm_Inventario_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles MyBase.KeyPress
        ' Escape anywhere on the form goes back through indietro; other keys are left to the
        ' focused control.
        If Asc(e.KeyChar) = Windows.Forms.Keys.Escape Then
            indietro()
        Else
            e.Handled = False
        End If
    End Sub
    Private Sub Frm_Inventario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ScaleForm(Me)

        Cursor.Current = Cursors.WaitCursor

        Dim itmMenuAbilita As MenuItem
        itmMenuAbilita = addMenu(Me)
        AddHandler itmMenuAbilita.Click, AddressOf indietroClick

        inizializza_variabili_configurazione_form()

        inizializza(False)

        configura_form(boxMagIn, boxCau, Nothing, True, True)

        abilita_form()

        ' Must run after inizializza, because the bCampo2 column takes its header from
        ' labCampo2.Text, which inizializza1 sets to Rocche or Metri; btnInvia later reads that
        ' column by the same label text.
        crea_table()

        Cursor.Current = Cursors.Default

    End Sub
    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        indietro()
    End Sub
    Private Sub indietro()
        tasto_indietro(table.Rows.Count(), "I")
    End Sub

#End Region

#Region "Inizializzazione"

    Private Sub inizializza(ByVal bParziale As Boolean)
        ' A count of -1 is what this form passes whenever the table is empty.
        abilita_remove_invia(False, btnInvia, btnRemove, -1)
        reset_dati(bParziale)
        inizializza1()

    End Sub
    ''' <summary>
    ''' Prepares txtOper for the next code: sets the labels for the operation type, clears the
    ''' accepted flag and the text, and refocuses. It is also the reset path after a rejected or
    ''' duplicate code. For pezze and scatole labCampo2 is left as it is.
    ''' </summary>
    Private Sub inizializza1()

        If idOperazSel = idPezze Then
            labOper.Text = "Pezza"
        ElseIf idOperazSel = idFilato Then
            labOper.Text = "Filato"
            labCampo2.Text = "Rocche"
        ElseIf idOperazSel = idScatole Then
            labOper.Text = "Scatola"
        ElseIf idOperazSel = idSubbi Then
            labOper.Text = "Subbio"
            labCampo2.Text = "Metri"

        End If

        'valori correlati
        bOper_ok = False
        txtOper.Text = ""
        txtOper.Enabled = True
        txtOper.Focus()


    End Sub
    ''' <summary>
    ''' Columns are matched by position in aggiungi_valori_riga. For filato the six Fil values come
    ''' before the scanned code in Filato; for subbi the scanned code in Subbio comes first.
    ''' Magazzino, Ubicazione, Kg and the bCampo2 column follow when enabled, and Causale is last
    ''' for pezze.
    ''' </summary>
    Private Sub crea_table()
        table = Nothing
        table = New DataTable("table")
        table.TableName = "table"

        Dim Estilo As New DataGridTableStyle
        Estilo.MappingName = "table"

        If idOperazSel = idPezze Then
            crea_colonna_table(table, Estilo, "Pezza", 50)

        ElseIf idOperazSel = idScatole Then
            crea_colonna_table(table, Estilo, "Scatola", 50)

        ElseIf idOperazSel = idFilato Then
            crea_colonna_table(table, Estilo, "Articolo", 70)
            crea_colonna_table(table, Estilo, "Colore", 45)
            crea_colonna_table(table, Estilo, "Partita", 45)
            crea_colonna_table(table, Estilo, "Bagno", 45)
            crea_colonna_table(table, Estilo, "Confezione", 45)
            crea_colonna_table(table, Estilo, "Ordine", 45)
            crea_colonna_table(table, Estilo, "Filato", 45)
        ElseIf idOperazSel = idSubbi Then
            crea_colonna_table(table, Estilo, "Subbio", 50)
            crea_colonna_table(table, Estilo, "Articolo", 70)
            crea_colonna_table(table, Estilo, "Colore", 45)
        End If

        If bBoxMagazzino_in Then
            crea_colonna_table(table, Estilo, "Magazzino", 45)
        End If

        If bUbic_visualizza Then
            crea_colonna_table(table, Estilo, "Ubicazione", 45)
        End If

        If bQta_visualizza Then
            crea_colonna_table(table, Estilo, "Kg", 45)
        End If

        If bCampo2 Then
            crea_colonna_table(table, Estilo, labCampo2.Text, 45)
        End If

        If idOperazSel = idPezze Then
            crea_colonna_table(table, Estilo, "Causale", 45)
        End If

        ' Collego il DataSet alla DataGrid.
        DataGrid.TableStyles.Clear()
        ' The style's MappingName equals the TableName, which is how the grid applies these column
        ' widths to the bound table.
        DataGrid.TableStyles.Add(Estilo)
        DataGrid.DataSource = table

    End Sub

#End Region

#Region "Aggiunta riga al datagrid"
    Private Sub aggiungi_riga()
        ' A code already in the table is rejected by ricerca_riga, and nothing is added.
        If ricerca_riga(table, txtOper.Text, labOper.Text, Fr_inventario.txtOper) Then
            Exit Sub
        Else

            ' The row goes in at index 0, so the newest reading shows first, and btnInvia, walking
            ' indices downward, sends the oldest first.
            NewRow = table.NewRow
            'aggiunta valori alle variabili di aggiornamento
            aggiungi_valori_riga()
            'aggiunta riga alla tabella
            table.Rows.InsertAt(NewRow, 0)
            inizializza1()
            ' Enables send and remove with the new row count.
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
    End Sub
    ''' <summary>
    ''' Fills NewRow with a running index ncol instead of column names, and each optional block
    ''' advances ncol only when its column exists. Example for subbi with only magazzino and Kg on:
    ''' 0 Subbio, 1 Articolo, 2 Colore, 3 Magazzino, 4 Kg.
    ''' </summary>
    Private Sub aggiungi_valori_riga()
        Dim ncol As Integer
        ncol = 0

        ' The Fil values are copied as they stand when the row is added.
        If idOperazSel = idFilato Then
            'filato
            NewRow.Item(ncol) = Fil.sArticolo
            ncol = ncol + 1
            NewRow.Item(ncol) = Fil.sColore
            ncol = ncol + 1
            NewRow.Item(ncol) = Fil.sPartita
            ncol = ncol + 1
            NewRow.Item(ncol) = Fil.sBagno
            ncol = ncol + 1
            NewRow.Item(ncol) = Fil.sConfezione
            ncol = ncol + 1
            NewRow.Item(ncol) = Fil.sOrdine
            ncol = ncol + 1
        End If

        NewRow.Item(ncol) = txtOper.Text
        ncol = ncol + 1


        If idOperazSel = idSubbi Then
            'subbi
            NewRow.Item(ncol) = Subb.sArticolo
            ncol = ncol + 1
            NewRow.Item(ncol) = Subb.sColore
            ncol = ncol + 1
        End If

        If bBoxMagazzino_in Then
            ' Keeps the first six characters of the warehouse box text, so that text must be at
            ' least six characters long or Substring throws.
            NewRow.Item(ncol) = boxMagIn.Text.Substring(0, 6)
            ncol = ncol + 1
        End If
        If bUbic_visualizza Then
            NewRow.Item(ncol) = txtUbicazione.Text
            ncol = ncol + 1
        End If
        If bQta_visualizza Then
            NewRow.Item(ncol) = txtQuantita.Text
            ' Kg and the second field are cleared after copying while the location is kept, so
            ' consecutive readings in the same location only need a new code and quantities.
            txtQuantita.Text = ""
            ncol = ncol + 1
        End If
        If bCampo2 Then
            NewRow.Item(ncol) = txtCampo2.Text
            txtCampo2.Text = ""
            ncol = ncol + 1
        End If

        If idOperazSel = idPezze Then
            'pezze
            NewRow.Item(ncol) = boxCau.Text.Substring(0, 2)
            ncol = ncol + 1
        End If
    End Sub

    Private Sub abilita_form()
        ' The lengths 6 for the warehouse and 2 for the causale are the same lengths the Substring
        ' calls take when rows are built.
        abilita_box(bBoxMagazzino_in, labMagIn, boxMagIn, sMag_in_default, bMagazzino_in, 6, False)
        abilita_Ubicazione(labUbicazione, txtUbicazione, chkAnnullaUbic)
        abilita_box(bBoxCausale, labCau, boxCau, sCau_default, bCausale, 2, False)
        txtQuantita.Visible = bQta_visualizza
        labQta.Visible = bQta_visualizza
        txtCampo2.Visible = bCampo2
        labCampo2.Visible = bCampo2
    End Sub

#End Region

#Region "Pulsanti"

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' These are the same required fields as test_aggiungi_riga, but here each failure shows a
        ' message and focuses the field. The causale is checked only at send time.
        If txtOper.Text = "" Then
            MsgBox("Dati incompleti: inserire codice " & labOper.Text, MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtOper.Focus()
            Exit Sub
        End If
        If bUbic_visualizza = True And txtUbicazione.Text.Trim = "" Then
            MsgBox("Dati incompleti: inserire codice ubicazione", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtUbicazione.Focus()
            Exit Sub
        End If
        If bQta_visualizza = True And txtQuantita.Text = "" Then
            MsgBox("Dati incompleti: inserire Kg", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtQuantita.Focus()
            Exit Sub
        End If
        If bCampo2 And txtCampo2.Text = "" Then
            MsgBox("Dati incompleti: inserire " & labCampo2.Text, MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtCampo2.Focus()
            Exit Sub
        End If

        If bBoxMagazzino_in = True And boxMagIn.Text = "" Then
            MsgBox("Dati incompleti: inserire codice magazzino", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            boxMagIn.Focus()
            Exit Sub
        End If
        aggiungi_riga()

    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The confirmation names the row by the label and the first cell of the current grid row,
        ' e.g. Pezza 1234. Nothing else happens when tasto_rimuovi returns False.
        If tasto_rimuovi(DataGrid, table, labOper.Text & " " & DataGrid.Item(DataGrid.CurrentRowIndex, 0)) = False Then
            Exit Sub
        End If

        ' An empty table disables the buttons with the count -1, as in inizializza.
        If table.Rows.Count = 0 Then
            abilita_remove_invia(False, btnInvia, btnRemove, -1)
        Else
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
        inizializza1()

    End Sub
    Private Sub txtOper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress
        ' Any key clears an earlier acceptance, so an edited code is checked again on Enter or on
        ' LostFocus.
        bOper_ok = False
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If
        check_value_oper()
    End Sub

    Public Sub btnInvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInvia.Click
        ' The causale is required only when its box is enabled, and it is checked once for the
        ' whole batch.
        If bBoxCausale And boxCau.Text = "" Then
            MsgBox("Dati incompleti; inserire codice causale", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            boxCau.Focus()
            Exit Sub
        End If


        If MessageBox.Show("Confermi invio dati a Bradaren?", _
        "Invio dati a Bradaren", MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
        = DialogResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        errDBSql = False
        Dim bErrore As Boolean = False
        ' Walks indices downward so deleting row i leaves the lower indices valid. With rows 0 to
        ' 2 it sends 2, 1, 0, which is insertion order because new rows go to index 0.
        For i As Integer = table.Rows.Count - 1 To 0 Step -1
            inizializza_dati_bradaren()
            trova_data_ora()
            tipo_operaz_movimento()
            inserisci_causale(boxCau.Text)
            inserisci_siglaMandato()
            If idOperazSel = idFilato Then
                ' Articolo is upper-cased and right-padded to 8, e.g. ab12 becomes AB12 followed
                ' by four spaces.
                txArticolo = table.Rows(i).Item("Articolo").ToString.ToUpper.PadRight(8)
                txColore = CType(table.Rows(i).Item("Colore"), String)
                txPartita = CType(table.Rows(i).Item("Partita"), String)
                txBagno = CType(table.Rows(i).Item("Bagno"), String)
                txConfezione = CType(table.Rows(i).Item("Confezione"), String)
                txOrdine = CType(table.Rows(i).Item("Ordine"), String)

            ElseIf idOperazSel = idPezze Then
                txPezza = inserisci_pezza(table.Rows(i).Item("Pezza").ToString)
                txCausale = CType(table.Rows(i).Item("Causale"), String)
            ElseIf idOperazSel = idScatole Then
                ' Scatola is zero-padded on the left to 8, e.g. 45 becomes 00000045.
                txScatola = table.Rows(i).Item("Scatola").ToString.PadLeft(8, "0"c)
            ElseIf idOperazSel = idSubbi Then
                txArticolo = table.Rows(i).Item("Articolo").ToString.ToUpper.PadRight(8)
                txColore = CType(table.Rows(i).Item("Colore"), String)
                ' For subbi the beam code goes into txPartita, zero-padded to 6, e.g. 123 becomes
                ' 000123.
                txPartita = table.Rows(i).Item("Subbio").ToString.PadLeft(6, "0")
            End If

            If bBoxMagazzino_in Then
                txMagIn = CType(table.Rows(i).Item("Magazzino"), String)
            End If

            If bUbic_visualizza Then
                txUbicazione = CType(table.Rows(i).Item("Ubicazione"), String)
            End If
            If bQta_visualizza Then
                txQuantita = decodifica_qta(CType(table.Rows(i).Item("Kg"), String), 8)
            End If
            If bCampo2 Then
                If idOperazSel = idFilato Then
                    ' The column is looked up by labCampo2.Text, the header crea_table gave it;
                    ' Rocche are zero-padded to 5, e.g. 12 becomes 00012.
                    txColli = CType(table.Rows(i).Item(labCampo2.Text), String)
                    txColli = txColli.PadLeft(5, "0"c)
                ElseIf idOperazSel = idSubbi Then
                    txMetri = decodifica_qta(CType(table.Rows(i).Item(labCampo2.Text), String), 5)

                End If
            End If


            Dim sDati As String
            sDati = CType(crea_dati_bradaren("", False), String)

            ' A row is deleted only when its send succeeds. A failure sets bErrore and leaves the
            ' row in the table.
            If invio_riga_bradaren(sDati, True, "tx2protex") Then
                table.Rows(i).Delete()
            Else
                bErrore = True
            End If
        Next
        ' Carries the outcome of the whole loop in bInvio_dati_bradaren, which is set just before
        ' invio_fine is called.
        bInvio_dati_bradaren = Not bErrore
        ' When invio_fine returns True, any remaining rows are dropped and the inputs are reset
        ' partially, so causale and warehouse stay selected. DataSource is then rebound to refresh
        ' the grid. Otherwise the unsent rows stay and the buttons follow their count.
        If invio_fine() Then
            'no aggiorna problema granularità
            While table.Rows.Count() <> 0
                table.Rows.Remove(table.Rows(0))
            End While
            inizializza(True)
            DataGrid.DataSource = Nothing
            DataGrid.DataSource = table
        Else
            'si aggiorna problema granularità
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
    End Sub

    ''' <summary>
    ''' With bparziale False both combo selections are cleared; with True they are kept, as after a
    ''' completed send. Location and quantity are always cleared, and the second field is not
    ''' cleared here.
    ''' </summary>
    Private Sub reset_dati(ByVal bparziale As Boolean)
        If bparziale = False Then
            boxCau.SelectedIndex = -1
            boxMagIn.SelectedIndex = -1
        End If
        txtUbicazione.Text = ""
        bUbicazione_ok = False
        txtQuantita.Text = ""


    End Sub
#End Region

#Region "textbox"
    ''' <summary>
    ''' Enter checks the location and, if it is valid, tries to advance; any other key marks the
    ''' location as not yet accepted.
    ''' </summary>
    Private Sub ubicazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbicazione.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then
            bUbicazione_ok = False
        Else
            If check_value_ubicazione(txtUbicazione) Then
                bUbicazione_ok = True
                test_spostamento()
            End If
        End If
    End Sub

    Private Sub ubicazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUbicazione.LostFocus
        ' Skipped while a message is showing, when the field is empty, or when Enter already
        ' accepted the value, so the same value is not checked twice.
        If bMsgAttivo Then Exit Sub
        If txtUbicazione.Text = "" Then Exit Sub
        If bUbicazione_ok Then Exit Sub
        If check_value_ubicazione(txtUbicazione) Then
            bUbicazione_ok = True
            test_spostamento()
        End If
    End Sub
    ''' <summary>
    ''' Moves focus to the first empty required field in the order code, location, Kg, second field.
    ''' When none is empty and test_aggiungi_riga also finds a warehouse, it adds the row without
    ''' pressing btnAdd.
    ''' </summary>
    Private Sub test_spostamento()
        If txtOper.Text = "" Then
            txtOper.Focus()
            Exit Sub
        End If
        If bUbic_visualizza = True And txtUbicazione.Text.Trim = "" Then
            txtUbicazione.Focus()
            Exit Sub
        End If
        If bQta_visualizza = True And txtQuantita.Text = "" Then
            txtQuantita.Focus()
            Exit Sub
        End If
        If bCampo2 And txtCampo2.Text = "" Then
            txtCampo2.Focus()
            Exit Sub
        End If

        If test_aggiungi_riga() Then
            aggiungi_riga()
        End If
    End Sub
    ''' <summary>
    ''' The checkbox acts as a button. Resetting it to Unchecked raises this event again, but
    ''' Checked is then False, so the handler stops there.
    ''' </summary>
    Private Sub Annulla_ubic_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAnnullaUbic.CheckStateChanged
        If chkAnnullaUbic.Checked Then
            txtUbicazione.Text = ""
            txtUbicazione.Focus()
            chkAnnullaUbic.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Checks the code when leaving the field, unless a message is showing, the field is empty or
    ''' the code was already accepted.
    ''' </summary>
    Private Sub oper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOper.LostFocus
        If bMsgAttivo Then Exit Sub
        If Me.txtOper.Text = "" Then Exit Sub
        If bOper_ok = True Then Exit Sub
        check_value_oper()
    End Sub
    ''' <summary>
    ''' Kg and the second field follow the same Enter and LostFocus pattern; each advances only
    ''' after check_value_numerico accepts the text.
    ''' </summary>
    Private Sub txtQuantita_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantita.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        If txtQuantita.Text = "" Then Exit Sub
        If check_value_numerico(txtQuantita, 0, False) Then
            test_spostamento()
        End If
    End Sub

    Private Sub quant_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantita.LostFocus
        If bMsgAttivo Then Exit Sub
        If txtQuantita.Text = "" Then Exit Sub
        If check_value_numerico(txtQuantita, 0, False) Then
            test_spostamento()
        End If
    End Sub

    Private Sub txtCampo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCampo2.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        If txtCampo2.Text = "" Then Exit Sub
        If check_value_numerico(txtCampo2, 5, True) Then
            test_spostamento()
        End If
    End Sub
    Private Sub txtCampo2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCampo2.LostFocus
        If bMsgAttivo Then Exit Sub
        If txtCampo2.Text = "" Then Exit Sub
        If check_value_numerico(txtCampo2, 5, True) Then
            test_spostamento()
        End If
    End Sub

#End Region

#Region "Check del dato inserito"
    Private Sub check_value_oper()
        Dim bDatoCorretto As Boolean = False
        If idOperazSel = idPezze Then
            bDatoCorretto = check_value_pezza("I", txtOper, "", "")
        ElseIf idOperazSel = idFilato Then
            bDatoCorretto = check_value_box(txtOper, True, "F")
        ElseIf idOperazSel = idScatole Then
            bDatoCorretto = check_value_box(txtOper, True, "S")
        ElseIf idOperazSel = idSubbi Then
            bDatoCorretto = check_value_box(txtOper, True, "B")
        End If

        If bDatoCorretto Then
            If ricerca_riga(table, txtOper.Text, labOper.Text, Fr_inventario.txtOper) = False Then
                bOper_ok = True
                test_spostamento()
                Exit Sub
            End If
        End If
        ' Reached for an invalid or duplicate code; it clears txtOper and refocuses it.
        inizializza1()
    End Sub


#End Region

    ''' <summary>
    ''' Silent version of btnAdd's checks that also requires a warehouse when its box is enabled. It
    ''' returns True only when every required field has text.
    ''' </summary>
    Private Function test_aggiungi_riga() As Boolean
        test_aggiungi_riga = False
        If bBoxMagazzino_in = True AndAlso boxMagIn.Text = "" Then
            Exit Function
        End If

        If txtOper.Text = "" Then Exit Function
        If bQta_visualizza = True AndAlso txtQuantita.Text = "" Then
            Exit Function
        End If

        If bCampo2 = True AndAlso txtCampo2.Text = "" Then
            Exit Function
        End If

        If bUbic_visualizza = True And txtUbicazione.Text.Trim = "" Then
            Exit Function
        End If
        test_aggiungi_riga = True
    End Function

End Class
