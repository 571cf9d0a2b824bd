' Handles a handheld data-entry screen for return and inventory movements: rows of scanned or
' manually keyed garments are built in an in-memory DataTable shown in dgCapi, then sent one by
' one with the crea_dati_bradaren and invio_riga_bradaren helpers. For returns, the outgoing store
' box decides whether a customer code must be decoded before garments can be scanned. Each scan
' flows through decodifica_capo, then test_spostamento, which focuses the first missing field or
' calls aggiungi_riga. The table, NewRow and myCod fields carry state between these handlers, and
' the shared idMovSel value picks which columns and fields are used.
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Net
Public Class Frm_Resi

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Built once by crea_table at load; rows are added at index 0, so the newest row is first and
    ''' the oldest is last.
    ''' </summary>
    Dim table As DataTable
    ''' <summary>
    ''' Shared between aggiungi_riga, which creates and inserts it, and aggiungi_valori_riga, which
    ''' fills it in between.
    ''' </summary>
    Dim NewRow As DataRow
    Dim Tipo As Integer
    ''' <summary>
    ''' Holds the last scanned code so the manual entry panel can show it and link a barcode to the
    ''' typed article.
    ''' </summary>
    Dim myCod As String

    ''' <summary>
    ''' Asc of the key char is compared with the Keys enum value, which works because Escape is
    ''' character code 27 in both.
    ''' </summary>
    Private Sub Frm_Resi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' ESC goes back to the previous menu.
        If Asc(e.KeyChar) = Keys.Escape Then
            ' Tasto ESC 
            trova_menu_precedente("R")
        Else
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' crea_table runs after inizializza(True) and after the form is set up; like
    ''' aggiungi_valori_riga, it reads idMovSel to decide whether an Ubicazione column exists.
    ''' </summary>
    Private Sub Frm_Resi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mnu As MenuItem
        mnu = addMenu(Me)
        AddHandler mnu.Click, AddressOf indietroClick
        ScaleForm(Me)

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' setto il titolo corrente
        Me.Text = sTitoloMovimento
        setupMenu(Indietro)

        ' Inizializza la form con lo stato di partenza dei vari controlli
        inizializza(True)

        ' Inizializzo maschera  
        inizializza_variabili_configurazione_form()
        configura_form(boxMagIn, boxCau, boxMagOut, True, False)

        ' lista articoli
        crea_table()

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub Indietro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indietro.Click
        trova_menu_precedente("R")
    End Sub
    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        trova_menu_precedente("R")
    End Sub

    ''' <summary>
    ''' bInit is True only from Load, where the controls are shown by movement type; every later
    ''' call passes False, which resets quantity to "1", clears the garment code and focuses it for
    ''' the next scan.
    ''' </summary>
    Private Sub inizializza(ByVal bInit As Boolean)

        ' Cleared at start, and whenever the customer text changes, so a new customer entry is
        ' decoded on LostFocus.
        If bInit Then bOper_ok = False
        txtQta.Text = "1"
        txtCapo.Text = ""

        If bInit Then
            If idMovSel = idInventario Then
                ' spostamento inventario
                lblMag.Visible = True
                boxMagIn.Visible = True
                lblUbic.Visible = True
                txtUbic.Visible = True
                txtCapo.Focus()
            ElseIf idMovSel = idReso Then
                ' visualizza cliente se reso
                pnlCapo.Visible = False
                boxMagOut.Visible = True
            End If
        Else
            txtCapo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Column order here fixes the positional indexes used by aggiungi_valori_riga and the column
    ''' indexes 1 and 2 read by btnRemove_Click; a new column must be added in both places in the
    ''' same position.
    ''' </summary>
    Private Sub crea_table()
        table = Nothing
        ' Produce la tabella usata dalla grid
        table = New System.Data.DataTable("table")
        table.TableName = "table"
        ' Crea le colonne della griglia articoli che verranno aggiunte alla tabella
        Dim appoStyle As New System.Windows.Forms.DataGridTableStyle
        appoStyle.MappingName = "table"
        crea_colonna_table(table, appoStyle, "Capo", 0)
        crea_colonna_table(table, appoStyle, "Articolo", 60)
        crea_colonna_table(table, appoStyle, "Colore", 45)
        crea_colonna_table(table, appoStyle, "Tgl", 30)
        crea_colonna_table(table, appoStyle, "PosTaglia", 0)
        crea_colonna_table(table, appoStyle, "Qta", 25)
        ' Aggiunge colonna Ubicazione x inventario 
        If idMovSel = idInventario Then
            crea_colonna_table(table, appoStyle, "Ubicazione", 45)
        End If
        crea_colonna_table(table, appoStyle, "Mag.", 45)
        crea_colonna_table(table, appoStyle, "Cliente", 0)

        dgCapi.TableStyles.Clear()
        dgCapi.TableStyles.Add(appoStyle)
        dgCapi.DataSource = table
    End Sub

    ''' <summary>
    ''' index is set to 0 just before the test, so each call takes the first branch and inserts a
    ''' new row at the top of the grid.
    ''' </summary>
    Private Sub aggiungi_riga()
        Dim index As Integer

        index = 0
        If index = 0 Then
            ' Inserisce la riga in testa alla tabella
            NewRow = table.NewRow()
            aggiungi_valori_riga()
            ' Values are filled before InsertAt so the row enters the table complete;
            ' abilita_remove_invia then receives the new row count.
            table.Rows.InsertAt(NewRow, 0)
            inizializza(False)
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        Else
            ' Aggiorna la qta 
            table.Rows.Item(index).Item("Qta") = CStr(CInt(table.Rows.Item(index).Item("Qta").ToString) + CInt(txtQta.Text))
        End If

    End Sub

    ''' <summary>
    ''' Writes by position, not by name, so the order must follow crea_table: Capo, Articolo,
    ''' Colore, Tgl, PosTaglia, Qta, optional Ubicazione, Mag., Cliente. Cap holds the garment data
    ''' from the lookup or the manual panel.
    ''' </summary>
    Private Sub aggiungi_valori_riga()
        Dim index As Integer
        index = 0

        NewRow.Item(index) = txtCapo.Text
        index = index + 1
        NewRow.Item(index) = Cap.sArticolo
        index = index + 1
        NewRow.Item(index) = Cap.sColore
        index = index + 1
        NewRow.Item(index) = Cap.sTaglia
        index = index + 1
        NewRow.Item(index) = Cap.sPosTaglia
        index = index + 1
        NewRow.Item(index) = txtQta.Text
        index = index + 1
        If idMovSel = idInventario Then
            NewRow.Item(index) = txtUbic.Text
            index = index + 1
        End If
        ' Stores only the first six characters of the selected store entry, which is the code
        ' compared later in btnInvia_Click.
        NewRow.Item(index) = boxMagOut.Text.Substring(0, 6)
        index = index + 1
        NewRow.Item(index) = txtCliente.Text
        index = index + 1

    End Sub

    ''' <summary>
    ''' For store code 009167 no customer is needed and scanning starts at once; for any other store
    ''' the customer is cleared, and the garment panel stays hidden until decodifica_cliente
    ''' succeeds.
    ''' </summary>
    Private Sub boxMagOut_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxMagOut.SelectedValueChanged
        If boxMagOut.Text.Substring(0, 6) = "009167" Then
            ' scatolo
            pnlCliente.Visible = False
            pnlCapo.Visible = True
            txtCapo.Focus()
        Else
            txtCliente.Text = ""
            labCliente.Text = ""
            pnlCapo.Visible = False
            pnlCliente.Visible = True
            txtCliente.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order and focuses the first empty one: garment code, then
    ''' quantity (only when bQta_visualizza is set), then location (inventory only). A row is added
    ''' only when all needed fields are filled.
    ''' </summary>
    Private Sub test_spostamento()
        ' Test se tutto inserito x passare all'aggiunta riga
        If txtCapo.Text = "" Then
            txtCapo.Focus()
        Else
            If bQta_visualizza And txtQta.Text = "" Then
                txtQta.Focus()
            Else
                If idMovSel = idInventario And txtUbic.Text = "" Then
                    txtUbic.Focus()
                Else
                    aggiungi_riga()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keys.Enter equals character code 13, the carriage return sent by the Enter key; a customer
    ''' that is already decoded is not looked up again.
    ''' </summary>
    Private Sub txtCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        If bOper_ok Then Exit Sub
        decodifica_cliente()
    End Sub
    Private Sub txtCliente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged
        bOper_ok = False
    End Sub
    ''' <summary>
    ''' Skips when a message box is open, when the customer is already decoded, or when the field is
    ''' empty, so leaving an empty field shows no error.
    ''' </summary>
    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        If bMsgAttivo Then Exit Sub
        If bOper_ok Then Exit Sub
        If txtCliente.Text = "" Then Exit Sub
        decodifica_cliente()
    End Sub
    Private Sub btnDelCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelCliente.Click
        labCliente.Text = ""
        txtCliente.Text = ""

        txtCliente.Focus()
    End Sub
    ''' <summary>
    ''' Turns the typed number into a full six-digit customer code, checks it on the server and, if
    ''' found, shows the name and opens the garment panel; any failure clears the field and sends
    ''' focus back to it.
    ''' </summary>
    Private Sub decodifica_cliente()
        Dim myIntCliente As Integer
        Try

            If Not IsNumeric(txtCliente.Text) Then
                messaggio("Codice cliente non numerico", "Codice cliente")
                txtCliente.Text = ""
                txtCliente.Focus()
                Exit Sub
            End If

            If Not IsNumeric(txtCliente.Text) Then
                messaggio("Codice cliente errato (non numerico)", "Codice cliente")
                txtCliente.Text = ""
                txtCliente.Focus()
                Exit Sub
            End If
            myIntCliente = CInt(txtCliente.Text)

            ' Example: typed 123 becomes 960123 for store 009169, and 950123 for any other store.
            If boxMagOut.Text.Substring(0, 6) = "009169" Then
                ' ricambi
                myIntCliente += 960000
            Else
                myIntCliente += 950000
            End If
            ' Setting Text raises TextChanged, which clears bOper_ok, so the flag is set to True
            ' only later, after the lookup succeeds.
            txtCliente.Text = Format(myIntCliente, "000000")
            Dim dataAppoggio As New MovPalmDataSet
            ' The customer code is already numeric and formatted here, so it is the only user
            ' value put into the command text.
            Dim cmd As String = "FornitoreTest '" & Sys.sDitta & "','" & txtCliente.Text & "'"
            If Not esegui_Pull(cmd, dataAppoggio.Tab_Appoggio) Then
                messaggio("Codice cliente errato", "Codice cliente")
                txtCliente.Text = ""
                txtCliente.Focus()
            Else
                ' A successful call can still return no rows, and an empty result counts as an
                ' unknown customer.
                If get_nr_righe(dataAppoggio.Tab_Appoggio) > 0 Then
                    bOper_ok = True
                    labCliente.Text = dataAppoggio.Tab_Appoggio.Rows.Item(0)("ANRAG")
                    pnlCapo.Visible = True
                    txtCapo.Focus()
                Else
                    messaggio("Codice cliente errato", "Codice cliente")
                    txtCliente.Text = ""
                    txtCliente.Focus()
                End If
                Windows.Forms.Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            messaggio(ex.ToString, "decodifica_cliente")
            txtCliente.Text = ""
            txtCliente.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' bCheck is True for scans, when the code is saved in myCod and checked with check_value_box;
    ''' False skips the check.
    ''' </summary>
    Private Sub decodifica_capo(ByVal bCheck As Boolean)
        Dim bOp_ok As Boolean
        If bCheck Then
            myCod = txtCapo.Text
            bOp_ok = check_value_box(txtCapo, True, "T")
        Else
            bOp_ok = True
        End If
        ' After a scan in inventory mode the location is cleared whether or not a row was added.
        If bOp_ok Then test_spostamento()
        ' The location is cleared after every scan, so inventory needs it entered again for each
        ' item.
        If bCheck And idMovSel = idInventario Then txtUbic.Text = ""
        inizializza(False)
    End Sub
    Private Sub txtCapo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCapo.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        decodifica_capo(True)
    End Sub
    Private Sub txtCapo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCapo.LostFocus
        ' evita recursive loop quando si fa msg box
        If bMsgAttivo Then Exit Sub
        If txtCapo.Text = "" Then Exit Sub
        decodifica_capo(True)
    End Sub
    Private Sub txtQta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQta.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then test_qta()
    End Sub
    Private Sub txtQta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQta.LostFocus
        ' evita recursive loop quando si fa msg box
        If bMsgAttivo Then Exit Sub
        test_qta()
    End Sub
    ''' <summary>
    ''' An invalid quantity is reset to "1" rather than left for the user to fix.
    ''' </summary>
    Private Sub test_qta()
        If check_value_numerico(txtQta, 0, False) Then
            ' passa al successivo check
            test_spostamento()
        Else
            ' reimposta
            txtQta.Text = "1"
        End If
    End Sub
    Private Sub txtUbic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbic.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then test_ubic()
    End Sub
    Private Sub txtUbic_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUbic.LostFocus
        ' evita recursive loop quando si fa msg box
        If bMsgAttivo Then Exit Sub
        test_ubic()
    End Sub
    ''' <summary>
    ''' An empty location does nothing, so leaving the field blank does not add a row.
    ''' </summary>
    Private Sub test_ubic()
        If txtUbic.Text <> "" Then test_spostamento()
    End Sub
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Test se tutto inserito x passare all'aggiunta riga
        test_spostamento()
    End Sub
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Columns 1 and 2 are Articolo and Colore, based on the order set in crea_table; they are
        ' used only in the confirmation text.
        Dim sART As String = CType(dgCapi.Item(dgCapi.CurrentRowIndex, 1), String)
        Dim sCOL As String = CType(dgCapi.Item(dgCapi.CurrentRowIndex, 2), String)
        If Not tasto_rimuovi(dgCapi, table, "Articolo " & sART & " Colore " & sCOL) Then Exit Sub
        ' The buttons are turned off only when the last row is removed.
        If table.Rows.Count = 0 Then abilita_remove_invia(False, btnInvia, btnRemove, -1)
        inizializza(False)
    End Sub
    ''' <summary>
    ''' Sends every row after confirmation; rows that are sent are deleted, while rows that fail
    ''' stay in the grid so they can be sent again.
    ''' </summary>
    Private Sub btnInvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInvia.Click

        If MessageBox.Show("Confermi invio dati Bradaren?", "Invio dati", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        errDBSql = False
        ' The host name is padded to 8 so Substring(4, 2) does not throw on short names; for
        ' example "TERM0012" gives "00", and "PDA" gives two spaces.
        Dim sID As String = Dns.GetHostName.PadRight(8).Substring(4, 2)
        Dim sora As String = Format(Now.Hour, "00")
        ' Example: host part "00" at 14:05:09 gives "00140509", used as the order number for store
        ' 009167 rows.
        Dim nr_mand As String = sID & sora & Format(Now.Minute, "00") & Format(Now.Second, "00")

        Dim bErr As Boolean = False
        Dim I As Integer
        Dim tx As String
        ' Goes backward because deleting a row that was added and never accepted removes it from
        ' Rows at once; going forward would skip the row after it. Since rows are stored newest
        ' first, the oldest row is sent first.
        For I = table.Rows.Count - 1 To 0 Step -1
            inizializza_dati_bradaren()
            trova_data_ora()
            tipo_operaz_movimento()
            inserisci_siglaMandato()

            ' Reperisce tutto numerico
            txCausale = boxCau.Text.Substring(0, 2)
            ' Fields are padded to fixed widths: article "ab12" becomes "AB12    ", colour "45"
            ' becomes "000045", a PosTaglia of "05" keeps only "5", and size "XL" becomes "XL  "
            ' while longer sizes are cut to four characters.
            txArticolo = (table.Rows(I).Item("Articolo")).ToString.ToUpper.PadRight(8)
            txColore = (table.Rows(I).Item("Colore")).ToString.PadLeft(6, "0")
            txFlag3 = table.Rows(I).Item("PosTaglia")
            If txFlag3.Length > 1 Then txFlag3 = txFlag3.Substring(1, 1)
            txTaglia = (table.Rows(I).Item("Tgl")).ToString.PadRight(4).Substring(0, 4)
            txQuantita = decodifica_qta(table.Rows(I).Item("Qta"), 8)

            If idMovSel = idReso Then
                ' RESO CLI
                txMagOut = (table.Rows(I).Item("Mag.")).ToString.Substring(0, 6)
                ' setta numero mandato
                If txMagOut = "009167" Then
                    txSiglaMandato = "D"
                    txNrMand = nr_mand
                Else
                    txNrMand = "00" + (table.Rows(I).Item("Cliente")).ToString.Substring(0, 6)
                End If
                ' For returns the incoming store is always the first entry in boxMagIn, not the
                ' one selected.
                txMagIn = (boxMagIn.Items(0)).ToString.Substring(0, 6)
                txDataMand = Format(Now, "ddMMyy")
            End If
            If idMovSel = idInventario Then
                ' setta numero mandato
                txUbicazione = table.Rows(I).Item("Ubicazione")
                txMagIn = table.Rows(I).Item("Mag.")
            End If
            tx = crea_dati_bradaren("", False)
            If invio_riga_bradaren(tx, True, "tx2Server") Then
                table.Rows(I).Delete()
            Else
                bErr = True
            End If
        Next
        ' True only if every row was sent in this pass.
        binvio_dati_bradaren = Not bErr

        If invio_fine() Then
            inizializza(False)
            abilita_remove_invia(False, btnInvia, btnRemove, -1)
            ' aggiorna grid
            dgCapi.DataSource = Nothing
            dgCapi.DataSource = table
        End If
    End Sub

    Private Sub btnPnlCapo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPnlCapo1.Click
        visualizza_capo()
    End Sub

    ''' <summary>
    ''' Opens the manual entry panel with empty fields and quantity 1, and shows the last scanned
    ''' code on the barcode check box.
    ''' </summary>
    Private Sub visualizza_capo()
        txtArt.Text = ""
        txtCol.Text = ""
        txtTag.Text = ""
        txtUbic.Text = ""
        numQta.Value = 1
        pnlCapo1.Visible = True
        txtArt.Focus()
        chkBarcode.Checked = False
        chkBarcode.Text = "Barcode " & myCod
    End Sub

    Private Sub btnAnnullaCapo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnullaCapo.Click
        pnlCapo1.Visible = False
    End Sub

    ''' <summary>
    ''' Accepts a garment typed by hand and, if asked, links the scanned code to it as a new
    ''' barcode, then goes on through test_spostamento as a scan would.
    ''' </summary>
    Private Sub btnOkCapo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkCapo.Click
        Dim codiceBarre As String

        Try

            If Not IsNumeric(txtCol.Text) Then
                messaggio("Colore non numerico", "")
                txtCol.Focus()
            Else
                ' Article and colour use the same padding as in btnInvia_Click, so the stored row
                ' and the barcode match the sent format.
                Cap.sArticolo = txtArt.Text.ToUpper.PadRight(8)
                Cap.sColore = txtCol.Text.PadLeft(6, "0")
                Cap.sTaglia = txtTag.Text.ToUpper

                If test_capo_inserito1(Cap.sTaglia) Then
                    ' Capo scaricato
                    txtQta.Text = numQta.Value
                    txtCapo.Text = myCod

                    ' Attiva la scrittura codice a barre
                    If chkBarcode.Checked And Not myCod = "" Then
                        ' azzera tabella
                        Dim dataAppoggio As New MovPalmDataSet

                        ' Example: article "AB12" and colour "45" give "AB12    000045" followed
                        ' by the size position in Cap.
                        codiceBarre = Cap.sArticolo & Cap.sColore & Cap.sPosTaglia

                        ' Single quotes are doubled so the values stay inside their quoted parts
                        ' in the command text.
                        Dim cmd As String = "CapoAddBarcode '" & Sys.sDitta & "','" & codiceBarre.Replace("'", "''") & "','" & myCod.Replace("'", "''") & "'"
                        If esegui_Pull(cmd, dataAppoggio.Tab_Appoggio) Then
                            Windows.Forms.Cursor.Current = Cursors.Default
                            MsgBox("Barcode " & myCod & " inserito con successo", MsgBoxStyle.Information)
                        Else
                            MsgBox("Errore inserimento Barcode " & myCod, MsgBoxStyle.Critical)
                        End If
                    End If

                    ' txtCapo already holds myCod and txtQta the chosen quantity, so
                    ' test_spostamento can add the row straight away.
                    pnlCapo1.Visible = False
                    test_spostamento()
                    inizializza(False)
                    ' azzera cod a barre
                    myCod = ""
                Else
                    messaggio("Taglia " & txtTag.Text & " non trovata per articolo " & txtArt.Text, "")
                End If
            End If
        Catch ex As Exception
            messaggio(ex.ToString, "Errore")
        End Try

    End Sub
End Class
