Imports System.Data
''' <summary>
''' Garments by size (operation Taglie): garments scanned at a warehouse and location collect in
''' the grid, a repeated scan raising the quantity, and are sent row by row with Invia. For
''' Vendita it opens Frm_VenditaMali instead.
''' </summary>
Public Class Frm_Taglie

    ''' <summary>
    ''' Garments listed in dgCapi, newest on top; the column names come from crea_table.
    ''' </summary>
    Dim table As DataTable
    Dim NewRow As DataRow

    Private Sub Frm_Taglie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' ESC goes back to the previous menu.
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
        Else
            e.Handled = False
        End If
    End Sub
    Private Sub Frm_Taglie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Vendita takes the garments from a location: Frm_VenditaMali does it, not this grid.
        If idMovSel = idVendita Then
            Fr_venditaMali = New Frm_VenditaMali
            Fr_venditaMali.Show()
            ' Exit Sub after Close keeps the rest of Load from setting up a form that is closing.
            Me.Close()
            Exit Sub
        End If

        Dim mnu As MenuItem
        mnu = addMenu(Me)
        AddHandler mnu.Click, AddressOf indietroClick
        ScaleForm(Me)

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' setto il titolo corrente
        Me.Text = sTitoloMovimento

        ' Inizializzo maschera
        inizializza_variabili_configurazione_form()
        ' Only the incoming warehouse is used here; the causale and outgoing warehouse boxes are
        ' passed as Nothing.
        configura_form(boxMagIn, Nothing, Nothing, True, False)
        abilita_box(bBoxMagazzino_in, lblMag, boxMagIn, sMag_in_default, bMagazzino_in, 6)
        abilita_Ubicazione1(lblUbic, txtUbic, btnDelUbic)
        ' When the quantity is hidden, each scan keeps the "1" set by inizializza.
        txtQta.Visible = bQta_visualizza
        labQta.Visible = bQta_visualizza

        ' lista capi
        crea_table()
        abilita_remove_invia(False, btnInvia, btnRemove, -1)
        inizializza()

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        indietro()
    End Sub
    Private Sub indietro()
        ' chiudi_movimento has no case for this form, so it closes itself.
        Me.Close()
        ' The form closes first and the previous menu is found afterwards.
        trova_menu_precedente("")
    End Sub

    Private Sub inizializza()
        ' Each new garment starts at quantity 1.
        txtQta.Text = "1"
        txtCapo.Text = ""
        ' The location is kept between scans, so the focus goes to it only while it is empty.
        If bUbic_visualizza And txtUbic.Text = "" Then
            txtUbic.Focus()
        Else
            txtCapo.Focus()
        End If
    End Sub

    Private Sub crea_table()
        table = New System.Data.DataTable("table")
        table.TableName = "table"
        Dim appoStyle As New System.Windows.Forms.DataGridTableStyle
        appoStyle.MappingName = "table"
        ' These column names are the keys that aggiungi_riga and btnInvia read by name.
        crea_colonna_table(table, appoStyle, "Capo", 0)
        crea_colonna_table(table, appoStyle, "Articolo", 60)
        crea_colonna_table(table, appoStyle, "Colore", 45)
        crea_colonna_table(table, appoStyle, "Tgl", 30)
        crea_colonna_table(table, appoStyle, "PosTaglia", 0)
        crea_colonna_table(table, appoStyle, "Qta", 25)
        If bUbic_visualizza Then
            crea_colonna_table(table, appoStyle, "Ubicazione", 45)
        End If
        crea_colonna_table(table, appoStyle, "Mag.", 45)

        dgCapi.TableStyles.Clear()
        dgCapi.TableStyles.Add(appoStyle)
        dgCapi.DataSource = table
    End Sub

    Private Sub aggiungi_riga()
        ' boxMagIn.Text must have at least six characters here; only the first six are kept.
        Dim sMag As String = boxMagIn.Text.Substring(0, 6)
        Dim I As Integer

        ' The same garment, size, location and warehouse again raises the quantity of its row.
        For I = 0 To table.Rows.Count - 1
            ' A match requires the same garment, size, warehouse and, when shown, location. The
            ' location is read only when its column exists.
            If table.Rows(I).Item("Capo") = txtCapo.Text And table.Rows(I).Item("Tgl") = Cap.sTaglia _
                And (Not bUbic_visualizza OrElse table.Rows(I).Item("Ubicazione") = txtUbic.Text) _
                And table.Rows(I).Item("Mag.") = sMag Then
                ' Quantities are stored as text and added as integers; a row at "2" plus a txtQta
                ' of "3" becomes "5".
                table.Rows(I).Item("Qta") = CStr(CInt(table.Rows(I).Item("Qta")) + CInt(txtQta.Text))
                inizializza()
                Exit Sub
            End If
        Next

        ' Inserisce la riga in testa alla tabella
        NewRow = table.NewRow()
        NewRow("Capo") = txtCapo.Text
        NewRow("Articolo") = Cap.sArticolo
        NewRow("Colore") = Cap.sColore
        NewRow("Tgl") = Cap.sTaglia
        NewRow("PosTaglia") = Cap.sPosTaglia
        NewRow("Qta") = txtQta.Text
        ' The Ubicazione column exists only when bUbic_visualizza is set.
        If bUbic_visualizza Then NewRow("Ubicazione") = txtUbic.Text
        NewRow("Mag.") = sMag
        ' The newest row goes to the top, so the send loop, which starts from the bottom, sends
        ' the oldest first.
        table.Rows.InsertAt(NewRow, 0)
        inizializza()
        abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
    End Sub

    Private Sub test_spostamento()
        ' Test se tutto inserito x passare all'aggiunta riga
        If bUbic_visualizza And txtUbic.Text = "" Then
            txtUbic.Focus()
        ElseIf txtCapo.Text = "" Then
            txtCapo.Focus()
        ElseIf bQta_visualizza And txtQta.Text = "" Then
            txtQta.Focus()
        Else
            aggiungi_riga()
        End If
    End Sub

    Private Sub txtUbic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbic.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        ' Location codes are kept upper case.
        txtUbic.Text = txtUbic.Text.ToUpper
        ' The location must pass check_value_ubicazione before the form moves on.
        If check_value_ubicazione(txtUbic) Then test_spostamento()
    End Sub
    Private Sub btnDelUbic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelUbic.Click
        txtUbic.Text = ""
        txtUbic.Focus()
    End Sub
    Private Sub txtCapo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCapo.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        ' The garment code is checked as kind "T" before the form moves on.
        If check_value_box(txtCapo, True, "T") Then test_spostamento()
    End Sub
    Private Sub txtQta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQta.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        If check_value_numerico(txtQta, 0, False) Then
            test_spostamento()
        Else
            ' An invalid quantity goes back to the default of 1.
            txtQta.Text = "1"
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Indexes 1 and 3 are Articolo and Tgl in crea_table's column order.
        Dim sART As String = CType(dgCapi.Item(dgCapi.CurrentRowIndex, 1), String)
        Dim sTGL As String = CType(dgCapi.Item(dgCapi.CurrentRowIndex, 3), String)
        If Not tasto_rimuovi(dgCapi, table, "Articolo " & sART & " Taglia " & sTGL) Then Exit Sub
        If table.Rows.Count = 0 Then
            abilita_remove_invia(False, btnInvia, btnRemove, -1)
        Else
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
        inizializza()
    End Sub
    Private Sub btnInvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInvia.Click

        If MessageBox.Show("Confermi invio dati Bradaren?", "Invio dati", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        errDBSql = False
        ' bErr records whether any row failed and decides binvio_dati_bradaren below.
        Dim bErr As Boolean = False
        Dim I As Integer
        Dim tx As String
        ' Backwards because sent rows are deleted; rows were inserted at the top, so the oldest
        ' goes first.
        For I = table.Rows.Count - 1 To 0 Step -1
            inizializza_dati_bradaren()
            trova_data_ora()
            tipo_operaz_movimento()
            inserisci_siglaMandato()

            txArticolo = (table.Rows(I).Item("Articolo")).ToString.ToUpper.PadRight(8)
            ' Left-padded with zeros to 6, for example "12" becomes "000012".
            txColore = (table.Rows(I).Item("Colore")).ToString.PadLeft(6, "0")
            txFlag3 = table.Rows(I).Item("PosTaglia")
            ' When PosTaglia is longer than one character, only its second character is sent.
            If txFlag3.Length > 1 Then txFlag3 = txFlag3.Substring(1, 1)
            ' Padded and then cut to exactly 4 characters, for example "XL" becomes "XL  " and
            ' "XXXXL" becomes "XXXX".
            txTaglia = (table.Rows(I).Item("Tgl")).ToString.PadRight(4).Substring(0, 4)
            txQuantita = decodifica_qta(table.Rows(I).Item("Qta"), 8)
            txMagIn = table.Rows(I).Item("Mag.")
            If bUbic_visualizza Then txUbicazione = table.Rows(I).Item("Ubicazione")

            ' The record is built from the tx fields set above for this row.
            tx = crea_dati_bradaren("", False)
            If invio_riga_bradaren(tx, True, "tx2Server") Then
                ' Rows that failed stay in the table to be sent again.
                table.Rows(I).Delete()
            Else
                bErr = True
            End If
        Next
        binvio_dati_bradaren = Not bErr

        ' Rebinding redraws the grid without the rows that were sent.
        If invio_fine() Then
            abilita_remove_invia(False, btnInvia, btnRemove, -1)
            dgCapi.DataSource = Nothing
            dgCapi.DataSource = table
        Else
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
        ' The quantity and garment are reset for the next scan whether or not the send succeeded.
        inizializza()
    End Sub
End Class
