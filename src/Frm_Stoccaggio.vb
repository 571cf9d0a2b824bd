''' <summary>
''' Builds a list of scanned codes for pieces, boxes, yarn, beams or carts, chosen by idOperazSel,
''' with optional incoming and outgoing warehouse and location, and sends it row by row to Bradaren
''' with Invia. A code is checked by check_value_oper when Enter is pressed or the field loses
''' focus. test_spostamento then either moves focus to the first missing field or adds the row when
''' everything is filled, so scanning alone can build the list. crea_table fixes the column order
''' that aggiungi_valori_riga writes by index and btnInvia reads by name, and the same configuration
''' flags decide which columns exist in all three. bOper_ok and bUbicazione_ok record whether the
''' current code and location have passed their checks, and typing in those fields clears them.
''' </summary>
Public Class Frm_Stoccaggio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows listed in the grid, with the newest at index 0; built by crea_table and bound to
    ''' DataGrid.
    ''' </summary>
    Private table As DataTable
    ''' <summary>
    ''' Row being filled by aggiungi_valori_riga before aggiungi_riga inserts it.
    ''' </summary>
    Private NewRow As DataRow

#Region "Form e variabili"
    Private Sub Frm_Stoccaggio_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles MyBase.KeyPress
        ' KeyPreview is set, so Escape reaches the form whichever control has focus.
        If Asc(e.KeyChar) = Windows.Forms.Keys.Escape Then
            ' Escape leaves the form the same way as the back menu item.
            indietro()
        Else
            e.Handled = False
        End If
    End Sub
    Private Sub Frm_Stoccaggio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ScaleForm(Me)

        ' The wait cursor lasts for the whole set-up and is restored at the end of Load.
        Cursor.Current = Cursors.WaitCursor

        Dim itmMenuAbilita As MenuItem
        ' The menu item returned by addMenu is wired to the same back action as Escape.
        itmMenuAbilita = addMenu(Me)
        AddHandler itmMenuAbilita.Click, AddressOf indietroClick

        ' Runs before the other set-up steps; the flags tested later, such as bBoxMagazzino_in and
        ' bUbic_visualizza, are read after it.
        inizializza_variabili_configurazione_form()

        ' A full reset clears the causale and warehouse selections, sets labOper.Text and focuses
        ' the code field.
        inizializza(False)

        configura_form(boxMagIn, boxCau, boxMagOut, True, True)

        ' Called again after a successful send, so the inputs return to their configured state for
        ' the next batch.
        abilita_form()

        ' After inizializza, because the first column is named after labOper.Text.
        crea_table()

        Cursor.Current = Cursors.Default

    End Sub
    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        indietro()
    End Sub
    Private Sub indietro()
        ' Passes the number of rows still in the list together with "S"; leaving the form is
        ' handled there.
        tasto_indietro(table.Rows.Count(), "S")
    End Sub

#End Region

#Region "Inizializzazione"

    ''' <summary>
    ''' bParziale True keeps the causale and warehouse choices; see reset_dati.
    ''' </summary>
    Private Sub inizializza(ByVal bParziale As Boolean)
        ' Invia and Remove stay disabled until a row is added; -1 is the count passed whenever the
        ' list is empty.
        abilita_remove_invia(False, btnInvia, btnRemove, -1)
        reset_dati(bParziale)
        inizializza1()

    End Sub
    ''' <summary>
    ''' Clears and refocuses the code field only; the location stays for the next item.
    ''' </summary>
    Private Sub inizializza1()

        ' labOper.Text is also the first column's name, so btnInvia reads pieces as Item("Pezza"),
        ' boxes as Item("Scatola") and so on; these texts and those reads must match.
        If idOperazSel = idPezze Then
            labOper.Text = "Pezza"
        ElseIf idOperazSel = idScatole Then
            labOper.Text = "Scatola"
        ElseIf idOperazSel = idFilato Then
            labOper.Text = "Filato"
        ElseIf idOperazSel = idSubbi Then
            labOper.Text = "Subbio"
        ElseIf idOperazSel = idCarrelli Then
            labOper.Text = "Carrello"
        End If

        ' The next code must pass check_value_oper again before it can be added.
        bOper_ok = False
        txtOper.Text = ""
        txtOper.Enabled = True
        txtOper.Focus()

    End Sub
    ''' <summary>
    ''' The column order set here is what aggiungi_valori_riga relies on when it writes by index.
    ''' btnInvia reads the same columns by name.
    ''' </summary>
    Private Sub crea_table()
        table = New DataTable("table")
        table.TableName = "table"

        Dim Estilo As New DataGridTableStyle
        ' The style is matched to the table by the name "table", so both names must agree.
        Estilo.MappingName = "table"

        ' Column 0 holds the scanned code and is named after the item kind.
        crea_colonna_table(table, Estilo, labOper.Text, 60)

        ' Pieces, beams and yarn get Articolo and Colore, and yarn adds four more. For example,
        ' yarn with an incoming warehouse and a location gives 9 columns: 0 code, 1 to 6 yarn
        ' data, 7 Magazzino, 8 Ubicazione.
        If idOperazSel = idPezze Or idOperazSel = idSubbi Or idOperazSel = idFilato Then
            crea_colonna_table(table, Estilo, "Articolo", 70)
            crea_colonna_table(table, Estilo, "Colore", 45)
        End If
        If idOperazSel = idFilato Then
            crea_colonna_table(table, Estilo, "Partita", 45)
            crea_colonna_table(table, Estilo, "Bagno", 45)
            crea_colonna_table(table, Estilo, "Confezione", 0)
            crea_colonna_table(table, Estilo, "Ordine", 0)
        End If

        ' The warehouse and location columns come after the item columns in this fixed order,
        ' which aggiungi_valori_riga repeats.
        If bBoxMagazzino_in Then
            crea_colonna_table(table, Estilo, "Magazzino", 45)
        End If
        If bBoxMagazzino_out Then
            crea_colonna_table(table, Estilo, "MagOut", 45)
        End If
        If bUbic_visualizza Then
            crea_colonna_table(table, Estilo, "Ubicazione", 45)
        End If

        ' Clearing first leaves this style as the only one on the grid.
        DataGrid.TableStyles.Clear()
        DataGrid.TableStyles.Add(Estilo)
        DataGrid.DataSource = table

    End Sub

#End Region

#Region "Aggiunta riga al datagrid"
    ''' <summary>check_value_oper has already refused a code that is in the list.</summary>
    Private Sub aggiungi_riga()
        ' NewRow takes the table's column layout, so it must be built after crea_table.
        NewRow = table.NewRow
        aggiungi_valori_riga()
        ' The newest row goes on top; btnInvia sends from the bottom, oldest first.
        table.Rows.InsertAt(NewRow, 0)
        ' Only the code is cleared; the location and warehouses stay for the next scan.
        inizializza1()
        abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
    End Sub
    Private Sub aggiungi_valori_riga()
        Dim ncol As Integer
        ' ncol walks the columns in crea_table's order. Each branch must advance it exactly as
        ' crea_table added columns, or values land in the wrong columns. For example, a piece with
        ' an incoming warehouse fills 0 code, 1 Articolo, 2 Colore, 3 Magazzino.
        ncol = 0

        ' Column 0 is always the scanned code.
        NewRow.Item(ncol) = txtOper.Text
        ncol = ncol + 1

        ' The item's data come from the look-up that check_value_oper has just made.
        If idOperazSel = idPezze Then
            NewRow.Item(ncol) = Pez.sArticolo
            ncol = ncol + 1
            NewRow.Item(ncol) = Pez.sColore
            ncol = ncol + 1
        ElseIf idOperazSel = idSubbi Then
            NewRow.Item(ncol) = Subb.sArticolo
            ncol = ncol + 1
            NewRow.Item(ncol) = Subb.sColore
            ncol = ncol + 1
        ElseIf idOperazSel = idFilato Then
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

        ' Boxes and carts have no item columns, so for them the incoming warehouse lands in column
        ' 1.
        If bBoxMagazzino_in Then
            ' Only the 6-character warehouse code is stored.
            NewRow.Item(ncol) = boxMagIn.Text.Substring(0, 6)
            ncol = ncol + 1
        End If
        If bBoxMagazzino_out Then
            NewRow.Item(ncol) = boxMagOut.Text.Substring(0, 6)
            ncol = ncol + 1
        End If
        If bUbic_visualizza Then
            NewRow.Item(ncol) = txtUbicazione.Text
            ncol = ncol + 1
        End If
    End Sub

    Private Sub abilita_form()
        abilita_box(bBoxCausale, labCau, boxCau, sCau_default, bCausale, 2, False)
        abilita_box(bBoxMagazzino_in, labMagIn, boxMagIn, sMag_in_default, bMagazzino_in, 6, False)
        abilita_box(bBoxMagazzino_out, labMagOut, boxMagOut, sMag_out_default, bMagazzino_out, 6, False)
        abilita_Ubicazione(labUbicazione, txtUbicazione, chkAnnullaUbic)
    End Sub

#End Region

#Region "Pulsanti"

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' The fields are checked in screen order; the first missing one gets the message and the
        ' focus.
        If txtOper.Text = "" Then
            MsgBox("Dati incompleti: inserire codice " & labOper.Text, MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtOper.Focus()
            Exit Sub
        End If
        ' A location is required only when it is shown, and blanks count as empty.
        If bUbic_visualizza = True And txtUbicazione.Text.Trim = "" Then
            MsgBox("Dati incompleti: inserire codice ubicazione", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtUbicazione.Focus()
            Exit Sub
        End If
        If bBoxMagazzino_in = True And boxMagIn.Text = "" Then
            MsgBox("Dati incompleti: inserire codice magazzino", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            boxMagIn.Focus()
            Exit Sub
        End If
        If bBoxMagazzino_out = True And boxMagOut.Text = "" Then
            MsgBox("Dati incompleti: inserire codice magazzino", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            boxMagOut.Focus()
            Exit Sub
        End If
        ' A code not yet checked is checked first; the check adds the row.
        If bOper_ok Then
            aggiungi_riga()
        Else
            ' check_value_oper calls test_spostamento on success, which adds the row once every
            ' field is filled.
            check_value_oper()
        End If

    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The message names the current row's code, for example "Pezza 123"; on False nothing is
        ' removed and the buttons stay as they are.
        If tasto_rimuovi(DataGrid, table, labOper.Text & " " & DataGrid.Item(DataGrid.CurrentRowIndex, 0)) = False Then
            Exit Sub
        End If

        ' An emptied list disables both buttons; otherwise they are enabled with the new row
        ' count.
        If table.Rows.Count = 0 Then
            abilita_remove_invia(False, btnInvia, btnRemove, -1)
        Else
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
        inizializza1()

    End Sub

    Public Sub btnInvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInvia.Click
        ' The causale is checked only at send time because boxCau.Text is applied to every row of
        ' the batch.
        If bBoxCausale And boxCau.Text = "" Then
            MsgBox("Dati incompleti; inserire codice causale", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            boxCau.Focus()
            Exit Sub
        End If

        ' Answering No stops here and keeps every row.
        If MessageBox.Show("Confermi invio dati a Bradaren?", _
        "Invio dati a Bradaren", MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
        = DialogResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        ' bErrore records whether any row failed, so a single failure marks the whole send as
        ' unsuccessful.
        errDBSql = False
        Dim bErrore As Boolean = False
        ' Backwards, so the oldest row goes first and deleting a sent row keeps the rest in place.
        For i As Integer = table.Rows.Count - 1 To 0 Step -1
            ' The shared Bradaren fields are reset and refilled for each row, so nothing carries
            ' over from the previous row.
            inizializza_dati_bradaren()
            trova_data_ora()
            tipo_operaz_movimento()
            ' Without a configured causale the field stays blank.
            If boxCau.Text <> "" Then inserisci_causale(boxCau.Text)
            inserisci_siglaMandato()

            If idOperazSel = idPezze Then
                txPezza = inserisci_pezza(table.Rows(i).Item("Pezza").ToString)
                ' Upper-cased and right-padded with spaces to 8 characters, for example "ab12"
                ' becomes "AB12    ".
                txArticolo = table.Rows(i).Item("Articolo").ToString.ToUpper.PadRight(8)
                txColore = CType(table.Rows(i).Item("Colore"), String)
            ElseIf idOperazSel = idScatole Then
                ' Left-padded with zeros to 8 digits, e.g. "1003" becomes "00001003".
                txScatola = table.Rows(i).Item("Scatola").ToString.PadLeft(8, "0"c)
            ElseIf idOperazSel = idFilato Then
                txArticolo = table.Rows(i).Item("Articolo").ToString.ToUpper.PadRight(8)
                txColore = CType(table.Rows(i).Item("Colore"), String)
                txPartita = CType(table.Rows(i).Item("Partita"), String)
                txBagno = CType(table.Rows(i).Item("Bagno"), String)
                txConfezione = CType(table.Rows(i).Item("Confezione"), String)
                txOrdine = CType(table.Rows(i).Item("Ordine"), String)
            ElseIf idOperazSel = idSubbi Then
                txArticolo = table.Rows(i).Item("Articolo").ToString.ToUpper.PadRight(8)
                txColore = CType(table.Rows(i).Item("Colore"), String)
                ' The beam code travels in the lot field, padded to 6 digits.
                txPartita = table.Rows(i).Item("Subbio").ToString.PadLeft(6, "0"c)
            ElseIf idOperazSel = idCarrelli Then
                ' Cart codes are right-padded with spaces to 10 characters.
                txCarrello = table.Rows(i).Item("Carrello").ToString.PadRight(10)
            End If

            ' These columns exist only when the same flags were set in crea_table, so the flags
            ' must not change between building the table and sending.
            If bBoxMagazzino_in Then
                txMagIn = CType(table.Rows(i).Item("Magazzino"), String)
            End If
            If bBoxMagazzino_out Then
                txMagOut = CType(table.Rows(i).Item("MagOut"), String)
            End If
            If bUbic_visualizza Then
                txUbicazione = CType(table.Rows(i).Item("Ubicazione"), String)
            End If

            Dim sDati As String
            ' crea_dati_bradaren builds the record from the tx fields set above for this row.
            sDati = CType(crea_dati_bradaren("", False), String)

            If invio_riga_bradaren(sDati, True, "tx2protex") Then
                ' Only rows sent leave the table; the others stay for the next Invia.
                table.Rows(i).Delete()
            Else
                bErrore = True
            End If
        Next
        ' True only if every row in this pass was sent.
        bInvio_dati_bradaren = Not bErrore
        ' On success the table is emptied and the warehouse and causale choices are kept for the
        ' next batch; otherwise the unsent rows stay.
        If invio_fine() Then
            ' Removes rows from the top until the table is empty, so the next batch starts with an
            ' empty list.
            While table.Rows.Count() <> 0
                table.Rows.Remove(table.Rows(0))
            End While
            ' A partial reset keeps the warehouse and causale selections.
            inizializza(True)
            abilita_form()
            ' Rebinding makes the grid redraw from the table as it is now.
            DataGrid.DataSource = Nothing
            DataGrid.DataSource = table
        Else
            ' Invia and Remove stay enabled for the rows that are left.
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
    End Sub

    Private Sub reset_dati(ByVal bparziale As Boolean)
        ' A partial reset keeps the causale and warehouse selections.
        If bparziale = False Then
            ' An index of -1 leaves the combo with no selection.
            boxCau.SelectedIndex = -1
            boxMagIn.SelectedIndex = -1
            boxMagOut.SelectedIndex = -1
        End If
        ' The location is cleared by both kinds of reset.
        txtUbicazione.Text = ""
        bUbicazione_ok = False

    End Sub
#End Region

#Region "textbox"
    Private Sub txtOper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress
        ' Any keystroke marks the code as unchecked, so an edited code is checked again.
        bOper_ok = False
        ' Only Enter starts the check; other keys just mark the code as unchecked.
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If
        check_value_oper()
    End Sub

    Private Sub oper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOper.LostFocus
        ' No check runs while bMsgAttivo is set, or for an empty or already checked code, so
        ' leaving the field does not repeat a check.
        If bMsgAttivo Then Exit Sub
        If Me.txtOper.Text = "" Then Exit Sub
        If bOper_ok = True Then Exit Sub
        check_value_oper()
    End Sub

    Private Sub ubicazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbicazione.KeyPress
        ' Typing marks the location as unchecked; Enter checks it.
        If Asc(e.KeyChar) <> Keys.Enter Then
            bUbicazione_ok = False
        Else
            trova_dati_ubicazione()
        End If
    End Sub

    Private Sub ubicazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUbicazione.LostFocus
        If bMsgAttivo Then Exit Sub
        If txtUbicazione.Text = "" Then Exit Sub
        ' A location that has already passed its check is not checked again on leaving the field.
        If bUbicazione_ok Then Exit Sub
        trova_dati_ubicazione()
    End Sub

    Private Sub trova_dati_ubicazione()
        ' Location codes are kept upper case.
        txtUbicazione.Text = txtUbicazione.Text.ToUpper
        ' Once the location is accepted, test_spostamento may add the row straight away.
        If check_value_ubicazione(txtUbicazione) Then
            bUbicazione_ok = True
            test_spostamento()
        End If
    End Sub

    Private Sub Annulla_ubic_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAnnullaUbic.CheckStateChanged
        ' Only the checked state acts; the uncheck made below fires this handler again and does
        ' nothing.
        If chkAnnullaUbic.Checked Then
            txtUbicazione.Text = ""
            bUbicazione_ok = False
            txtUbicazione.Focus()
            ' Resetting the box makes it act like a button.
            chkAnnullaUbic.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Focus moves to the first field still missing; once the code is checked and every field is
    ''' filled the row is added, so the operator can scan field after field without pressing Add.
    ''' </summary>
    Private Sub test_spostamento()
        ' The order matches btnAdd: code, then location, then incoming and outgoing warehouse.
        If txtOper.Text = "" Or Not bOper_ok Then
            txtOper.Focus()
            Exit Sub
        End If
        If bUbic_visualizza = True And txtUbicazione.Text.Trim = "" Then
            txtUbicazione.Focus()
            Exit Sub
        End If
        If bBoxMagazzino_in = True And boxMagIn.Text = "" Then
            boxMagIn.Focus()
            Exit Sub
        End If
        If bBoxMagazzino_out = True And boxMagOut.Text = "" Then
            boxMagOut.Focus()
            Exit Sub
        End If
        aggiungi_riga()
    End Sub

#End Region

#Region "Check del dato inserito"
    Private Sub check_value_oper()
        ' An unrecognised idOperazSel leaves this False, so the code is cleared.
        Dim bDatoCorretto As Boolean = False
        If idOperazSel = idPezze Then
            ' Pieces use check_value_pezza; every other kind uses check_value_box with a letter
            ' per kind.
            bDatoCorretto = check_value_pezza("S", txtOper, "", "")
        ElseIf idOperazSel = idScatole Then
            bDatoCorretto = check_value_box(txtOper, True, "S")
        ElseIf idOperazSel = idFilato Then
            bDatoCorretto = check_value_box(txtOper, True, "F")
        ElseIf idOperazSel = idSubbi Then
            bDatoCorretto = check_value_box(txtOper, True, "B")
        ElseIf idOperazSel = idCarrelli Then
            ' Cart codes are kept upper case.
            txtOper.Text = txtOper.Text.ToUpper
            bDatoCorretto = check_value_box(txtOper, True, "C")
        End If

        If bDatoCorretto Then
            ' A code already in the list is refused like an unknown one.
            If ricerca_riga(table, txtOper.Text, labOper.Text, txtOper) = False Then
                bOper_ok = True
                test_spostamento()
                Exit Sub
            End If
        End If
        ' A rejected or duplicate code is cleared and the field takes the focus again.
        inizializza1()
    End Sub

#End Region

End Class
