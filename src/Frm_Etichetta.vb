''' <summary>
''' Collects box codes scanned or typed into txtOper, keeps them in an in-memory DataTable shown in
''' dgPrelievo, and sends each one as a Bradaren record with a printer number and copy count. Load
''' builds the table, and Enter or leaving txtOper runs test_aggiungi_scatola, then
''' test_aggiungi_riga, then aggiungi_riga. The module flag bOper_ok tells the LostFocus handler
''' whether the current text was already processed. btnInvia walks the table, builds one record per
''' row through shared tx* variables, and deletes each row whose send succeeds, so only failed rows
''' stay in the grid.
''' </summary>
Public Class Frm_Etichetta
    Private table As DataTable
    Private NewRow As DataRow

    Private Sub Frm_Etichettae_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
            ' The current row count is passed so tasto_indietro can weigh unsent boxes before
            ' leaving.
            tasto_indietro(table.Rows.Count, "L")
        Else
            e.Handled = False
        End If
    End Sub
    Private Sub txtOper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress
        ' Any key clears the flag, so text edited after a read is checked again on LostFocus.
        bOper_ok = False
        If Asc(e.KeyChar) = Keys.Enter Then
            If idOperazSel = idScatole Then
                test_aggiungi_scatola()
            Else
                'errore
            End If
        End If

    End Sub
    Private Sub Frm_Etichetta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim M As MenuItem
        ScaleForm(Me)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        M = addMenu(Me)
        AddHandler M.Click, AddressOf indietroClick
        ' The argument is not read by inizializza.
        inizializza(True)
        inizializza_variabili_configurazione_form()
        ' The table and its grid style are both named "table"; the grid applies the style only
        ' when MappingName matches TableName.
        crea_table()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        tasto_indietro(table.Rows.Count, "L")
    End Sub
    Private Sub inizializza(ByVal bcancella As Boolean)
        abilita_remove_invia(False, btnInvia, btnRemove)
        inizializza1()
        txtPrinter.Text = idStampanteBradaren
    End Sub
    Private Sub inizializza1()
        If idOperazSel = idScatole Then
            labOper.Text = "Scatola"
        End If
        bOper_ok = False
        txtOper.Text = ""
        txtOper.Enabled = True
        txtOper.Focus()
    End Sub
    Private Sub crea_table()
        Dim dgCol As DataGridTableStyle

        table = New DataTable
        table.TableName = "table"

        dgCol = New DataGridTableStyle
        dgCol.MappingName = "table"

        If idOperazSel = idScatole Then
            crea_colonna_table(table, dgCol, "Scatola", 50)
        End If
        dgPrelievo.TableStyles.Clear()
        dgPrelievo.TableStyles.Add(dgCol)
        dgPrelievo.DataSource = table
        dgPrelievo.Enabled = True
    End Sub
    Private Sub aggiungi_riga()

        ' A row is added only when ricerca_riga returns False. On a duplicate, inizializza1 is
        ' skipped, so bOper_ok stays True and LostFocus does not add the same text again.
        If ricerca_riga(table, txtOper.Text, labOper.Text, txtOper) = False Then
            NewRow = table.NewRow
            aggiungi_valori_riga(txtOper.Text)
            ' New boxes go to index 0, so the most recent read is at the top of the grid.
            table.Rows.InsertAt(NewRow, 0)
            inizializza1()
            ' Passing the row count lets the helper set the Remove and Send buttons for a
            ' non-empty table.
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
    End Sub
    Private Sub aggiungi_valori_riga(ByVal sOper As String)
        Dim ncol As Integer
        ncol = 0

        ' Column 0 is the single Scatola column made by crea_table.
        NewRow.Item(ncol) = sOper
        ncol = ncol + 1

    End Sub
    Private Sub test_aggiungi_scatola()

        If check_value_box(txtOper, True, "S") = False Then
            ' A rejected code is cleared and focus returns to txtOper, so bOper_ok stays False.
            inizializza1()
            Exit Sub
        End If
        ' Set before adding so a LostFocus raised during the add does not process the same text
        ' twice.
        bOper_ok = True
        If test_aggiungi_riga() Then
            aggiungi_riga()
        End If
    End Sub
    Private Function test_aggiungi_riga() As Boolean
        test_aggiungi_riga = False

        If txtOper.Text = "" Then
            ' non valorizzabile

        Else
            test_aggiungi_riga = True
        End If

    End Function
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        Try
            ' The row label is the field caption plus the value in column 0 of the selected row,
            ' e.g. "Scatola 123".
            If tasto_rimuovi(dgPrelievo, table, labOper.Text & " " & dgPrelievo.Item(dgPrelievo.CurrentRowIndex, 0)) = False Then
                Exit Sub
            End If
            If (table.Rows.Count() = 0) Then
                ' se svuoto la table (vado in inser)
                abilita_remove_invia(False, btnInvia, btnRemove)
            Else
                abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count())
            End If
            inizializza1()

        Catch ex As Exception
            messaggio(ex.ToString, "btnRemove")
        End Try

    End Sub
    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click
        Dim indice As Int32

        ' Answering No leaves the table and buttons unchanged.
        If MessageBox.Show("Confermi invio dati Bradaren?", "Invio dati", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        errDBSql = False
        Dim binvio_ok As Boolean = False
        ' Going from the last index down sends the oldest reads first. Deleting a row that was
        ' only added removes it from Rows, so later indices stay valid.
        For indice = table.Rows.Count() - 1 To 0 Step -1
            Call inizializza_dati_bradaren()
            Call trova_data_ora()
            Call tipo_operaz_movimento()
            Call inserisci_siglaMandato()

            If idOperazSel = idScatole Then
                ' Fields are zero-padded to fixed widths: box "123" becomes "00000123", printer
                ' "5" becomes "05", copies "12" becomes "0012".
                txScatola = table.Rows(indice).Item("Scatola").ToString.PadLeft(8, "0")
                txPrinter = txtPrinter.Text.PadLeft(2, "0")
                txNrCopie = txtCopie.Text.PadLeft(4, "0")
            Else
                'errore
            End If
            Dim dato As String = crea_dati_bradaren("", False)
            If invio_riga_bradaren(dato, True, "tx2protex") = True Then
                table.Rows(indice).Delete()
            Else
                binvio_ok = True
            End If
        Next

        ' binvio_ok is set when any row fails, so binvio_dati_bradaren ends up True only if every
        ' box was sent.
        binvio_dati_bradaren = Not binvio_ok

        If invio_fine() Then
            inizializza(False)
            ' Setting DataSource to Nothing and then back to the table forces the grid to rebind,
            ' so deleted rows are no longer shown.
            dgPrelievo.DataSource = Nothing
            dgPrelievo.DataSource = table
        Else
            ' The buttons are enabled again for the rows that were not sent.
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
    End Sub
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Only emptiness is checked here. check_value_box is not called on this path.
        If txtOper.Text = "" Then
            MsgBox("Dati incompleti: inserire codice " & labOper.Text, 48, "Errore inserimento dati")
            txtOper.Focus()
        Else
            aggiungi_riga()
        End If
    End Sub
    Private Sub oper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOper.LostFocus
        ' While a message box is shown, focus changes are ignored, so validation does not run
        ' again behind the dialog.
        If bMsgAttivo Then
            Exit Sub
        End If
        If txtOper.Text = "" Then
            'non valorizzato
        ElseIf bOper_ok Then
            'se gia letta
        Else
            If idOperazSel = idScatole Then
                test_aggiungi_scatola()
            Else
                'errore
            End If
        End If

    End Sub

    Private Sub txtPrinter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrinter.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If
        ' The printer number is checked only when Enter is pressed. Other keys pass through
        ' untouched.
        check_value_numerico(txtPrinter, 2, True)
    End Sub
    Private Sub txtPrinter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrinter.LostFocus
        If bMsgAttivo Then
            Exit Sub
        End If
        check_value_numerico(txtPrinter, 2, True)
    End Sub
    Private Sub txtCopie_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCopie.LostFocus
        If bMsgAttivo Then
            Exit Sub
        End If
        ' Copies are checked with the same width argument of 2 as the printer field, but they are
        ' later padded to 4 digits when sent.
        check_value_numerico(txtCopie, 2, True)
    End Sub
    Private Sub txtCopie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCopie.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If
        check_value_numerico(txtCopie, 2, True)
    End Sub
End Class
