' Collects stock movements scanned on a handheld form into an in-memory grid and sends them on in
' one batch. A scanned code is split into article and colour in ricerca_artcol, which looks the
' pair up for the chosen warehouse and fills the original quantity. Once a quantity is entered,
' test_spostamento adds the row to the shared table. btnInvia_Click later sends each row and drops
' the ones that went through. The table is created in Load and is read by the exit, send and
' remove handlers, so it must exist before any of them run.
Imports System.Data.SqlServerCe

Public Class Frm_ArtCol

    Dim table As DataTable
    Dim NewRow As DataRow
    ''' <summary>
    ''' These lengths set where ricerca_artcol splits the code into article and colour, and they
    ''' appear in its length error message.
    ''' </summary>
    Dim iLngArt As Integer = LUN_ARTICOLO
    Dim iLngCol As Integer = LUN_COLORE
    Dim iLngBarCod As Integer = LUN_ARTICOLO + LUN_COLORE
    
    Private Sub Frm_ArtCol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Asc of the key character is compared with the Escape key code (27), so Escape works like
        ' the back menu item and confirms before unsent rows are lost.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
            indietro()
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As EventArgs)
        Call tasto_indietro(table.Rows.Count, "0")
    End Sub

    Private Sub Frm_ArtCol_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Call ScaleForm(Me)

        Cursor.Current = Cursors.WaitCursor

        Dim menuItemIndietro As MenuItem
        menuItemIndietro = addMenu(Me)
        AddHandler menuItemIndietro.Click, AddressOf indietroClick

        Me.Text = sTitoloMovimento

        Call inizializza()

        ' The print checkbox is offered only for the load movement type; elsewhere it stays hidden
        ' and unchecked, so rows carry a blank print flag.
        If (idMovSel = idCarico) Then
            chkStampa.Visible = True
        End If

        Call inizializza_variabili_configurazione_form()

        Call configura_form(boxMagIn, Nothing, Nothing, True, False)

        ' crea_table runs before abilita_form and before any handler that reads table.Rows.
        Call tipo_barcode()
        Call crea_table()
        Call abilita_form()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub inizializza()

        ' Clearing bOper_ok makes the next LostFocus on txtCod run the lookup again.
        bOper_ok = False

        txtArt.Text = ""
        txtCol.Text = ""
        txtQta.Text = ""
        txtQtaOrig.Text = ""
        txtCod.Text = ""
        txtCod.Focus()
        chkStampa.Checked = False

    End Sub

    Private Sub crea_table()

        table = Nothing
        table = New DataTable("table")
        table.TableName = "table"
        Dim tableStyle As New DataGridTableStyle
        tableStyle.MappingName = "table"

        ' Columns are filled by position in aggiungi_valori_riga and read by name in
        ' btnInvia_Click, so a change here must match both. Capo and Stampa get width 0 and stay
        ' in the data without grid space.
        Call crea_colonna_table(table, tableStyle, "Capo", 0)
        Call crea_colonna_table(table, tableStyle, "Magazzino", 45)
        Call crea_colonna_table(table, tableStyle, "Articolo", 70)
        Call crea_colonna_table(table, tableStyle, "Colore", 45)
        Call crea_colonna_table(table, tableStyle, "Qta", 32)
        Call crea_colonna_table(table, tableStyle, "Stampa", 0)

        dgArtCol.TableStyles.Clear()
        dgArtCol.TableStyles.Add(tableStyle)
        dgArtCol.DataSource = table

    End Sub
 
    Private Sub indietro()

        ' Rows are deleted from the table only after a successful send, so any row left means data
        ' not yet sent.
        If table.Rows.Count > 0 Then
            If MessageBox.Show("Ci sono dei movimenti da inviare: uscire lo stesso?", "Conferma Uscita", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = vbYes Then
                Call trova_menu_precedente("0")
            End If
        Else
            Call trova_menu_precedente("0")
        End If

    End Sub

    Private Sub abilita_form()

        Call abilita_box(bBoxMagazzino_in, labMagIn, boxMagIn, sMag_in_default, bMagazzino_in, 6, False)

    End Sub

    Private Sub aggiungi_riga()

        NewRow = table.NewRow()
        Call aggiungi_valori_riga(txtCod.Text)
        ' Inserting at index 0 puts the newest row at the top, so the last index holds the oldest
        ' entry.
        table.Rows.InsertAt(NewRow, 0)

        Call inizializza()
        Call abilita_remove_invia(True, btnInvia, btnRemove, -1)

    End Sub

    Private Sub aggiungi_valori_riga(ByVal sOper As String)

        Dim iCol As Int32 = 0

        NewRow(iCol) = txtCod.Text
        iCol = iCol + 1
        ' Only the first six characters of the warehouse text are stored, so that text must be at
        ' least six characters long or Substring throws.
        NewRow(iCol) = boxMagIn.Text.Substring(0, 6)
        iCol = iCol + 1
        NewRow(iCol) = txtArt.Text
        iCol = iCol + 1
        NewRow(iCol) = txtCol.Text
        iCol = iCol + 1
        NewRow(iCol) = txtQta.Text
        iCol = iCol + 1
        ' The print flag is "S" when checked and a single space otherwise.
        NewRow(iCol) = IIf(chkStampa.Checked = False, " ", "S")
        iCol = iCol + 1

    End Sub

    Private Sub test_spostamento()

        ' Checks run in field order and focus the first missing value; the warehouse is required
        ' only when bBoxMagazzino_in is set. A row is added only when all checks pass.
        If txtCod.Text = "" Then
            txtCod.Focus()
        ElseIf bBoxMagazzino_in And boxMagIn.Text = "" Then
            boxMagIn.Focus()
        ElseIf txtQta.Text = "" Then
            txtQta.Focus()
        Else
            Call aggiungi_riga()
        End If

    End Sub

    Private Sub boxMagIn_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxMagIn.SelectedValueChanged
        ' A warehouse selection made after the code and quantity are filled also completes the
        ' row.
        Call test_spostamento()
    End Sub

    Private Sub txtcod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCod.KeyPress

        bOper_ok = False
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
            Call ricerca_artcol()
        End If

    End Sub

    Private Sub txtCod_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCod.LostFocus

        ' The lookup is skipped while bMsgAttivo is set, when the field is empty, or when bOper_ok
        ' is true.
        If bMsgAttivo Then Exit Sub
        If txtCod.Text = "" Then Exit Sub
        If bOper_ok Then Exit Sub

        Call ricerca_artcol()

    End Sub

    Private Sub txtQta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQta.KeyPress

        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
            If check_value_numerico(txtQta, 0, False) Then
                Call test_spostamento()
            End If
        End If

    End Sub

    Private Sub txtQta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQta.LostFocus

        ' After Enter adds a row, inizializza clears txtCod and moves focus, so the LostFocus that
        ' follows finds txtCod empty and only refocuses it, and one entry yields one row.
        If bMsgAttivo Then Exit Sub

        If check_value_numerico(txtQta, 0, False) Then
            Call test_spostamento()
        End If

    End Sub

    Private Function ricerca_artcol() As Boolean

        Dim iRow As Int32
        ricerca_artcol = False

        Try

            ' Any code whose length is not exactly 14 is cleared and rejected before any lookup.
            If txtCod.Text.Length <> 14 Then
                Call messaggio("Lunghezza barcode '" & txtCod.Text & "'" & vbNewLine & "diverso da " & iLngBarCod.ToString & " caratteri" & vbNewLine & _
                    "(" & iLngArt.ToString & " articolo, " & iLngCol.ToString & " colore)", "Errore")
                txtCod.Text = ""
                txtCod.Focus()
                Exit Function
            End If

            txtArt.Text = UCase(txtCod.Text.Substring(0, iLngArt))
            txtCol.Text = UCase(txtCod.Text.Substring(iLngArt))

            ' Each value has its single quotes doubled before it is placed in the command text;
            ' the article value is followed by a space inside its quotes.
            Dim strSql As String = "ArtCol '" & boxMagIn.Text.Substring(0, 6).Replace("'", "''") & "','" & txtArt.Text.Replace("'", "''") & " ','" & txtCol.Text.Replace("'", "''") & "'"
            Dim myDS As New MovPalmDataSet

            If Not esegui_Pull(strSql, myDS.Tab_Appoggio) Then Exit Function

            Dim iRows As Int32 = get_nr_righe(myDS.Tab_Appoggio)
            ' Only the first result row is used. With no result, an unload is refused, a load
            ' starts from an original quantity of 0, and any other movement type leaves txtQtaOrig
            ' blank.
            If iRows > 0 Then
                iRow = 0
                Cap.sArtDescr = myDS.Tables("Tab_Appoggio").Rows(iRow).Item("ART_DESCR")
                Cap.sColDescr = myDS.Tables("Tab_Appoggio").Rows(iRow).Item("COL_DESCR")
                txtQtaOrig.Text = myDS.Tables("Tab_Appoggio").Rows(iRow).Item("METRI")
            Else
                If idMovSel = idScarico Then
                    Call messaggio("Art. " & txtArt.Text & " Col. " & txtCol.Text & vbNewLine & _
                        "non presente in magazzino " & boxMagIn.Text.Substring(0, 6), "Errore")
                    txtCod.Text = ""
                    txtCod.Focus()
                    Exit Function
                ElseIf idMovSel = idCarico Then
                    txtQtaOrig.Text = "0"
                End If
            End If

            txtQta.Text = ""
            txtQta.Focus()
            ricerca_artcol = True
            myDS = Nothing

        Catch ex As Exception
            ' Errors here, such as a warehouse text shorter than six characters, are shown to the
            ' user and the function returns False.
            Call messaggio(ex.ToString, "")
        End Try

        Cursor.Current = Cursors.Default

    End Function

    Private Sub btnInvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnInvia.Click

        If MessageBox.Show("Confermi invio dati Bradaren?", "Invio dati", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = vbNo Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Dim bErrore As Boolean = False

        ' Going from the last index down to 0 sends rows in the order they were entered. A deleted
        ' row that was only ever added leaves the table, so the smaller indexes still to be
        ' visited stay valid. Failed rows remain for another try.
        For i As Int32 = table.Rows.Count - 1 To 0 Step -1

            ' The shared send fields are reset for each row before the date, operation and row
            ' values are set.
            Call inizializza_dati_bradaren()

            Call trova_data_ora()
            Call tipo_operaz_movimento()

            txArticolo = table.Rows(i).Item("Articolo").ToString.ToUpper.PadRight(8)
            txColore = table.Rows(i).Item("Colore")
            txQuantita = decodifica_qta(table.Rows(i).Item("Qta"), 8)
            txMagIn = table.Rows(i).Item("Magazzino")
            txFlag2 = table.Rows(i).Item("Stampa")
            Dim strValoreTx As String = crea_dati_bradaren("", False)

            If invio_riga_bradaren(strValoreTx, True, "tx2protex") Then
                table.Rows(i).Delete()
            Else
                bErrore = True
            End If
        Next

        ' The flag is true only if every row was sent, and invio_fine runs after it is set.
        binvio_dati_bradaren = Not bErrore
        If invio_fine() Then
            Call inizializza()
            ' Setting the data source to Nothing and back makes the grid show the rows that
            ' remain.
            dgArtCol.DataSource = Nothing
            dgArtCol.DataSource = table
        End If

    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnRemove.Click

        ' The confirmation text joins the operation label with the hidden Capo value of the
        ' current row.
        If Not tasto_rimuovi(dgArtCol, table, labOper.Text & " " & dgArtCol.Item(dgArtCol.CurrentRowIndex, 0)) Then Exit Sub

        ' With no rows left, the send and remove buttons are turned off again.
        If table.Rows.Count = 0 Then
            Call abilita_remove_invia(False, btnInvia, btnRemove, -1)
        End If
        Call inizializza()

    End Sub

    Private Sub btnDelCod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelCod.Click
        Call inizializza()
    End Sub

End Class
