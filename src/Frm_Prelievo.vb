' Collects picking and sending movements on a handheld form and sends them as lines to the host.
' idOperazSel selects pezze, scatole, filato or subbi, and idMovSel selects prelievo or invio.
' Each scanned or looked-up item is checked, then stored as a row in the in-memory DataTable that
' the grid shows; crea_table and aggiungi_valori_riga must agree on its column layout.
' btnInvia_Click turns each row into one host line and deletes it once it is sent. Shared flags
' such as bOper_ok, bUbicazione_ok and bCauConsumo stop the Enter and LostFocus handlers of the
' same field from handling one input twice.
Option Explicit On

Imports System.Data.SqlServerCe

Public Class Frm_Prelievo

    Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        'Aggiungere il codice di inizializzazione dopo la chiamata InitializeComponent
    End Sub

    ''' <summary>
    ''' Rows waiting to be sent, newest first. Its columns depend on the operation and on the
    ''' configuration flags at creation time. aggiungi_valori_riga fills them by position and
    ''' btnInvia_Click reads them by name, so both rely on crea_table's layout.
    ''' </summary>
    Private table As DataTable
    ''' <summary>
    ''' Row being filled, shared by aggiungi_riga, aggiungi_valori_riga and the picker in
    ''' cerca_filati; it is only meaningful between NewRow creation and insertion.
    ''' </summary>
    Private NewRow As DataRow
    ''' <summary>
    ''' True only for pezze while the chosen causale equals Sys.sCausaleConsumo. It switches the
    ''' form to typed metres with no location or input warehouse, and it changes which checks
    ''' test_aggiungi_riga and btnAdd_Click apply.
    ''' </summary>
    Private bCauConsumo As Boolean
    Private sTipoRicerca As String

    ''' <summary>
    ''' Search kinds passed to cerca_filati and kept in sTipoRicerca; only TIPO_PARTITA and
    ''' TIPO_BAGNO build a query there.
    ''' </summary>
    Const TIPO_UBICAZIONE = "1"
    Const TIPO_PARTITA = "2"
    Const TIPO_BAGNO = "3"
    Const TIPO_FILATO = "4" 'inutilizzato

    ''' <summary>
    ''' Column indexes into the picker table built in cerca_filati. They must follow the order of
    ''' its crea_colonna_table calls (Articolo 0 through CodArt 9), or dgF_Click copies the wrong
    ''' fields into Fil.
    ''' </summary>
    Const COL_ART = 0
    Const COL_COLORE = 1
    Const COL_BAGNO = 2
    Const COL_PARTITA = 3
    Const COL_UBIC = 4
    Const COL_KG = 5
    Const COL_CONF = 6
    Const COL_NR = 7
    Const COL_MAG = 8
    Const COL_CODART = 9

    ''' <summary>
    ''' Escape anywhere on the form leaves through indietro; every other key is passed on.
    ''' </summary>
    Private Sub Frm_Prelievo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters. inizializza sets LabOper.Text, which crea_table later uses as
    ''' the name of the first column. crea_table also needs bUbic_visualizza and bBoxMagazzino_in,
    ''' which are read by the configuration calls before it.
    ''' </summary>
    Private Sub Frm_prelievo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler addMenu(Me).Click, AddressOf indietroClick
        ScaleForm(Me)

        Cursor.Current = Cursors.WaitCursor

        inizializza(True)

        inizializza_variabili_configurazione_form()
        configura_form(boxMagIn, boxCau, boxMagOut, True, True)

        If idOperazSel = idFilato Or idOperazSel = idPezze Then
            'in caso di filato per il momento si devono digitare i codici ubicazione
            ' For pieces it is the layout of the disposition code read with "Scelta Dispo".
            tipo_barcode()
        End If
        crea_table()  'non si può prima chè si devono ancora caricare i dati
        abilita_form()

        ' Focus starts on the location only when it must be typed and disposition mode is on; in
        ' invio, focus goes to the velocizza box instead.
        If bUbic_digita And chkDispo.Checked Then
            'caso base, OK
            txtUbicazione.Focus()
        End If

        If idMovSel = idInvio Then
            boxVel.Focus()
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As EventArgs)
        indietro()
    End Sub

    ''' <summary>
    ''' Passes the number of rows not yet sent, together with the literal "P", to the shared leave
    ''' routine.
    ''' </summary>
    Private Sub indietro()
        tasto_indietro(table.Rows.Count, "P")
    End Sub

    ''' <summary>
    ''' Clears the location, input warehouse and causale, and drops the consumption mode and the
    ''' location-confirmed flag. With bcancella False (after a send), a disabled location field
    ''' keeps its value, and check_cau_consumo_tessuto rebuilds the non-consumption layout.
    ''' </summary>
    Private Sub reset_dati(ByVal bcancella As Boolean)
        If bcancella Then
            'inserita cos' perchè se sono in inserimento voglio tenere in memoria l'ubic
            txtUbicazione.Text = ""
        Else
            If txtUbicazione.Enabled Then txtUbicazione.Text = ""
        End If
        boxMagIn.SelectedIndex = -1
        bCauConsumo = False
        boxCau.SelectedIndex = -1
        If Not bcancella Then
            check_cau_consumo_tessuto("")
        End If
        bUbicazione_ok = False
    End Sub

    ''' <summary>
    ''' Disables remove and send (the -1 count means no rows), then resets the data and the
    ''' per-operation layout.
    ''' </summary>
    Private Sub inizializza(ByVal bcancella As Boolean)
        abilita_remove_invia(False, btnInvia, btnRemove, -1)

        reset_dati(bcancella)
        inizializza1()
    End Sub

    ''' <summary>
    ''' Lays out the controls for the current operation and empties the code field for the next
    ''' scan. It runs after every added row, every rejected code and every removal, so it leaves the
    ''' causale, the warehouses and the location as they are.
    ''' </summary>
    Private Sub inizializza1()

        labMt.Visible = False
        txtMt.Visible = False

        If idOperazSel = idPezze Then

            LabOper.Text = "Pezza"

            Dim bPosto1 As Boolean
            bPosto1 = False
            ' For pezze, the location shows only in prelievo outside consumption, while velocizza
            ' and the printer panel show only outside prelievo. Metres stay read-only unless the
            ' consumption causale is active, where the operator types them.
            If idMovSel = idPrelievo Then
                bPosto1 = True
            ElseIf idMovSel = idInvio Then
                txtPrinter.Text = idStampanteBradaren
            End If

            labUbicazione.Visible = bPosto1 And Not bCauConsumo
            txtUbicazione.Visible = bPosto1 And Not bCauConsumo

            labMt.Visible = True
            txtMt.Visible = True
            txtMt.ReadOnly = Not bCauConsumo

            labVel.Visible = Not bPosto1
            boxVel.Visible = Not bPosto1
            pnlPrinter.Visible = Not bPosto1

            txtPrinter.Text = idStampanteBradaren
            ' txtKg is hidden here; test_aggiungi_pezza shows it in consumption mode to display
            ' the piece's stock metres for reference.
            txtKg.Visible = False
            txtKg.ReadOnly = True

        ElseIf idOperazSel = idScatole Then
            LabOper.Text = "Scatola"
            pnlPrinter.Visible = True
            txtPrinter.Text = idStampanteBradaren
            ' Scatole defaults: printing on, two copies.
            txtCopie.Text = "2"
            chkStampa.Checked = True
        ElseIf idOperazSel = idFilato Then
            LabOper.Text = "Filato"
            labMt.Text = "Kg." ' per modificare l'etichetta senza creare una label 'Kg.'
            ' For filato, txtMt stays hidden until a lot is found. test_aggiungi_filato or set_kg
            ' then show it holding the stock kg, while txtKg takes the kg actually picked and
            ' txtNrConfOld keeps the stock colli count.
            txtMt.Visible = False
            txtKg.Visible = False
            labNrConf.Visible = True
            txtNrConf.Visible = True
            txtNrConfOld.Visible = True

            ' The bagno and partita search fields are emptied so the next search starts fresh.
            txtBagno.Text = ""
            txtPartita.Text = ""

        ElseIf idOperazSel = idSubbi Then
            LabOper.Text = "Subbio"
        End If
        ' Clearing bOper_ok makes the next Enter or LostFocus on the code field process it again.
        bOper_ok = False

        txtOper.Text = ""
        txtOper.Enabled = True
        txtOper.Focus()
    End Sub

    ''' <summary>
    ''' Builds the pending-rows table and its grid style. Apart from filato, rows start with the
    ''' code column, named after LabOper.Text ("Pezza", "Scatola" or "Subbio", the names
    ''' btnInvia_Click reads), then an optional location and an optional input warehouse. Columns of
    ''' width 0 hold values that are only read at send time.
    ''' </summary>
    Private Sub crea_table()

        table = New DataTable
        table.TableName = "table"
        ' tableStyle per la grid
        Dim tableStyle As New DataGridTableStyle()
        tableStyle.MappingName = "table"

        If idOperazSel <> idFilato Then
            crea_colonna_table(table, tableStyle, LabOper.Text, 50)
            If bUbic_visualizza Then crea_colonna_table(table, tableStyle, "Ubicaz.", 45)
            If bBoxMagazzino_in Or idMovSel = idInvio Then crea_colonna_table(table, tableStyle, "Mag.I", 45)
        End If
        If idOperazSel = idPezze Then
            crea_colonna_table(table, tableStyle, "Articolo", 70)
            crea_colonna_table(table, tableStyle, "Colore", 45)
            crea_colonna_table(table, tableStyle, "Metri", 45)
            ' In invio, each piece row carries its own velocizza and print settings, which
            ' btnInvia_Click reads back per row.
            If idMovSel = idInvio Then
                crea_colonna_table(table, tableStyle, "SiglaMand", 0)
                crea_colonna_table(table, tableStyle, "Numeratore", 0)
                crea_colonna_table(table, tableStyle, "Printer", 0)
                crea_colonna_table(table, tableStyle, "NrCopie", 0)
            End If

        ElseIf idOperazSel = idFilato Then
            crea_colonna_table(table, tableStyle, "Articolo", 70)
            crea_colonna_table(table, tableStyle, "Kg.p.", 32)
            crea_colonna_table(table, tableStyle, "Nr.p.", 45)
            crea_colonna_table(table, tableStyle, "Colore", 45)
            crea_colonna_table(table, tableStyle, "Bagno", 45)
            crea_colonna_table(table, tableStyle, "Partita", 45)
            If bBoxMagazzino_in Or idMovSel = idInvio Then crea_colonna_table(table, tableStyle, "Mag.I", 45)
            crea_colonna_table(table, tableStyle, "Mag.O", 45)
            If bUbic_visualizza Then crea_colonna_table(table, tableStyle, "Ubicaz.", 45)

            ' Codes that the filato lookup needs at send time but the grid does not show.
            crea_colonna_table(table, tableStyle, "CodArt", 0)
            crea_colonna_table(table, tableStyle, "Ordine", 0)
            crea_colonna_table(table, tableStyle, "Confezione", 0)

        ElseIf idOperazSel = idSubbi Then
            crea_colonna_table(table, tableStyle, "Articolo", 45)
            crea_colonna_table(table, tableStyle, "Colore", 45)
            crea_colonna_table(table, tableStyle, "Bagno", 0)
            crea_colonna_table(table, tableStyle, "Confezione", 0)
            crea_colonna_table(table, tableStyle, "Ordine", 0)
            crea_colonna_table(table, tableStyle, "Kg", 32)
            crea_colonna_table(table, tableStyle, "Mt", 32)
            crea_colonna_table(table, tableStyle, "MagOut", 45)

        End If
        ' Causale is always the last column. aggiungi_valori_riga fills it only when bBoxCausale
        ' is set, and otherwise btnInvia_Click falls back to a fixed value.
        crea_colonna_table(table, tableStyle, "Causale", 0)      ' colonna per poter gestire l'invio e cancella riga

        ' Rebinding replaces any earlier table and style on the grid.
        Griglia.TableStyles.Clear()
        Griglia.TableStyles.Add(tableStyle)
        Griglia.DataSource = table
        Griglia.Enabled = True

    End Sub

    ''' <summary>
    ''' Clears consumption mode and configures the causale and warehouse boxes from their defaults.
    ''' Prelievo then gets the location controls and invio gets the velocizza list.
    ''' </summary>
    Private Sub abilita_form()
        bCauConsumo = False

        ' The trailing 2 and 6 match the code lengths cut with Substring elsewhere: 2 for the
        ' causale and 6 for warehouses.
        abilita_box(bBoxCausale, labCau, boxCau, sCau_default, bCausale, 2, True)
        abilita_box(bBoxMagazzino_in, labMagIn, boxMagIn, sMag_in_default, bMagazzino_in, 6, False)
        abilita_box(bBoxMagazzino_out, labMagOut, boxMagOut, sMag_out_default, bMagazzino_out, 6, False)

        If idMovSel = idPrelievo Then
            abilita_Ubicazione1(labUbicazione, txtUbicazione, btnDelUbic)
            btnDelUbic.Visible = True

        ElseIf idMovSel = idInvio Then
            carica_velocizza(boxVel, sVelocizza_default, sVelocizza_scelta)
        End If
    End Sub

    ''' <summary>
    ''' Duplicates are dropped by ricerca_riga on the first column. New rows go in at index 0, so
    ''' the newest is on top and btnInvia_Click sends from the bottom, oldest first. inizializza1
    ''' then clears the code for the next scan, and the buttons get the new row count.
    ''' </summary>
    Private Sub aggiungi_riga(ByVal sOper As String)
        ' aggiunto controllo perchè in caso di errore faveva inserire una riga vuota.
        ' in caso che errore in trova_dati e la funzione ritorni false; la funzione aggiungi_riga già escrichiamata
        ' uno dei tasti nel menu a tendina; anche il testo nella textbox è già svanito
        If Not ricerca_riga(table, sOper, table.Columns(0).ColumnName, Fr_prelievo.txtOper) Then
            NewRow = table.NewRow

            aggiungi_valori_riga(sOper)

            table.Rows.InsertAt(NewRow, 0)

            inizializza1()

            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
    End Sub

    ''' <summary>
    ''' Fills NewRow by position, advancing j through the same conditional column order that
    ''' crea_table uses. A column added, removed or moved in only one of the two shifts values under
    ''' the wrong headers with no error. Example: pezze in prelievo, location shown, no input
    ''' warehouse: code 0, location 1, Articolo 2, Colore 3, Metri 4, Causale 5.
    ''' </summary>
    Private Sub aggiungi_valori_riga(ByVal sOper As String)
        Dim j As Integer
        j = 0
        If idOperazSel <> idFilato Then
            NewRow(j) = sOper
            j = j + 1
            If bUbic_visualizza Then
                NewRow(j) = txtUbicazione.Text
                j += 1
            End If
            If bBoxMagazzino_in Or idMovSel = idInvio Then
                ' A warehouse entry's code is the first six characters of its text.
                NewRow(j) = boxMagIn.Text.Substring(0, 6)
                j = j + 1
            End If

        End If
        If idOperazSel = idPezze Then
            NewRow(j) = Pez.sArticolo
            j = j + 1
            NewRow(j) = Pez.sColore
            j = j + 1
            NewRow(j) = txtMt.Text
            j = j + 1
            If idMovSel = idInvio Then

                NewRow(j) = Vel.sSiglaMandato
                j = j + 1
                NewRow(j) = Vel.sNumeratore
                j = j + 1

                ' Without printing, the printer is sent as "00" and the copies as "0000". With
                ' printing, the typed values are zero-padded, for example printer "3" gives "03"
                ' and copies "2" gives "0002".
                If Not chkStampa.Checked Then
                    NewRow(j) = "00"
                    j = j + 1
                    NewRow(j) = "0000"
                Else
                    NewRow(j) = txtPrinter.Text.PadLeft(2, "0")
                    j = j + 1
                    NewRow(j) = txtCopie.Text.PadLeft(4, "0")
                End If
                ' This advance covers the copies column; the printer column already advanced
                ' inside the branch.
                j = j + 1

            ElseIf bCauConsumo Then
                ' Metres typed above the piece's stock are cut to it, in the metres column.
                If CSng(Pez.sMetri) < CSng(txtMt.Text) Then
                    ' j already points past Metri, so j-1 is the metres cell. Example: stock 12.5
                    ' and typed 20 store "12.5".
                    NewRow(j - 1) = Pez.sMetri
                End If
            End If

        ElseIf idOperazSel = idFilato Then
            NewRow(j) = Fil.sArticolo
            j = j + 1
            ' Kg.p. gets the kg typed in txtKg, not the stock kg shown in txtMt.
            NewRow(j) = txtKg.Text
            j = j + 1
            NewRow(j) = txtNrConf.Text
            j = j + 1
            NewRow(j) = Fil.sColore
            j = j + 1
            NewRow(j) = Fil.sBagno
            j = j + 1
            NewRow(j) = Fil.sPartita
            j = j + 1
            If bBoxMagazzino_in Or idMovSel = idInvio Then
                NewRow(j) = boxMagIn.Text.Substring(0, 6)
                j = j + 1
            End If
            NewRow(j) = boxMagOut.Text.Substring(0, 6)
            j = j + 1
            If bUbic_visualizza Then
                NewRow(j) = txtUbicazione.Text
                j += 1
            End If
            NewRow(j) = Fil.sCodArt
            j = j + 1
            NewRow(j) = Fil.sOrdine
            j = j + 1
            NewRow(j) = Fil.sConfezione
            j = j + 1

        ElseIf idOperazSel = idSubbi Then
            NewRow(j) = Subb.sArticolo
            j = j + 1
            NewRow(j) = Subb.sColore
            j = j + 1
            NewRow(j) = Subb.sBagno
            j = j + 1
            NewRow(j) = Subb.sConfezione
            j = j + 1
            NewRow(j) = Subb.sOrdine
            j = j + 1
            NewRow(j) = Subb.sKg
            j = j + 1
            NewRow(j) = Subb.sMetri
            j = j + 1
            NewRow(j) = boxMagOut.Text.Substring(0, 6)
            j = j + 1

        End If
        ' The causale code is the first two characters of the selection. When the box is not used,
        ' the column stays empty.
        If bBoxCausale Then
            NewRow(j) = boxCau.Text.Substring(0, 2)
            j = j + 1
        End If
    End Sub

    ''' <summary>
    ''' Checks the code with the "S" kind. A valid code is added once the row is complete; otherwise
    ''' focus goes to a missing location, or the form resets when the code is invalid.
    ''' </summary>
    Private Sub test_aggiungi_scatola()
        If check_value_box(txtOper, True, "S") Then
            bOper_ok = True
            If test_aggiungi_riga() Then
                aggiungi_riga(txtOper.Text)
            Else
                'caso base, OK
                If bUbic_visualizza Then
                    If txtUbicazione.Text = "" Then txtUbicazione.Focus()
                End If
            End If
        Else
            inizializza1()
        End If

    End Sub

#Region "gestione Tasti"

    ''' <summary>
    ''' Any keystroke marks the code as unchecked, so LostFocus checks an edited code again. Enter
    ''' on an empty code moves to txtBagno, starting the Oper → Bagno → Partita → Oper focus cycle
    ''' used for filato searches.
    ''' </summary>
    Private Sub oper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress
        bOper_ok = False

        If Asc(e.KeyChar) = Keys.Enter Then
            If txtOper.Text = "" Then
                txtBagno.Focus()
                Exit Sub
            End If
            ' For pezze with chkDispo checked, the scanned code is a disposition, not a single
            ' piece.
            If idOperazSel = idPezze Then
                If Not chkDispo.Checked Then
                    test_aggiungi_pezza()
                Else
                    controlla_codice_disposizione()
                End If

            ElseIf idOperazSel = idScatole Then
                test_aggiungi_scatola()

            ElseIf idOperazSel = idFilato Then
                test_aggiungi_filato()

            ElseIf idOperazSel = idSubbi Then
                test_aggiungi_subbio()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter on an empty partita returns to the code field. A failed search clears the text, so the
    ''' following LostFocus finds it empty and does not search again.
    ''' </summary>
    Private Sub txtPartita_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPartita.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If txtPartita.Text = "" Then
                txtOper.Focus()
            Else
                If Not cerca_filati(TIPO_PARTITA) Then txtPartita.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving the field with a value runs the search too, except while bMsgAttivo is set.
    ''' </summary>
    Private Sub txtPartita_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPartita.LostFocus
        If bMsgAttivo Then Exit Sub

        If txtPartita.Text = "" Then
            Exit Sub
        Else
            If Not cerca_filati(TIPO_PARTITA) Then txtPartita.Text = ""
        End If
    End Sub

    Private Sub txtBagno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBagno.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If txtBagno.Text = "" Then
                txtPartita.Focus()
            Else
                If Not cerca_filati(TIPO_BAGNO) Then txtBagno.Text = ""
            End If
        End If

    End Sub

    Private Sub txtBagno_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBagno.LostFocus
        If bMsgAttivo Then Exit Sub

        If txtBagno.Text = "" Then
            Exit Sub
        Else
            If Not cerca_filati(TIPO_BAGNO) Then txtBagno.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Checks the code with the "B" kind, then checks that the beam comes from an allowed output
    ''' warehouse. check_mag_out already resets the form on failure, so this method just exits.
    ''' </summary>
    Private Sub test_aggiungi_subbio()
        If Not check_value_box(txtOper, True, "B") Then
            inizializza1()
            Exit Sub
        End If
        If Not check_mag_out(Subb.sMagOut) Then Exit Sub
        bOper_ok = True
        If test_aggiungi_riga() Then
            aggiungi_riga(txtOper.Text)
        Else
            inizializza1()
        End If
    End Sub


    ''' <summary>
    ''' Checks the code with the "F" kind and rejects codes already in the table. It then looks up
    ''' the stock kg into txtMt and asks for the picked kg in txtKg.
    ''' </summary>
    Private Sub test_aggiungi_filato()
        If Not check_value_box(txtOper, True, "F") Then
            inizializza1()
            Exit Sub
        End If
        If Not ricerca_riga(table, txtOper.Text, LabOper.Text, Fr_prelievo.txtOper) Then
            If trova_kg_filato(boxMagOut, txtMt) Then
                labMt.Visible = True
                txtMt.Visible = True
                txtKg.Text = ""
                txtKg.Visible = True
                txtKg.Focus()
                ' The output warehouse stays locked until btnAdd_Click unlocks it, so the row
                ' matches the warehouse the stock was read from.
                boxMagOut.Enabled = False
                Try
                    ' A non-numeric colli value leaves the previous count unchanged; the exception
                    ' is ignored.
                    txtNrConfOld.Text = CInt(Fil.sColli).ToString
                Catch ex As Exception

                End Try
                ' caricamento della ubicazione
                If Fil.sUbicazione <> "" Then
                    txtUbicazione.Text = Fil.sUbicazione
                End If
            Else
                inizializza1()
                Exit Sub
            End If
        Else
            inizializza1()
        End If

    End Sub

    ''' <summary>
    ''' Checks the piece and its output warehouse. It then fills the metres and adds the row if
    ''' everything else is present.
    ''' </summary>
    Private Sub test_aggiungi_pezza()
        If Not check_value_pezza("P", txtOper, "", "") Then
            inizializza1()
            Exit Sub
        End If
        If Not check_mag_out(Pez.sMagazzino.ToString) Then Exit Sub

        ' Outside consumption, the read-only metres are copied from stock. In consumption, the
        ' stock goes to txtKg for reference and the metres are cleared for typing, so
        ' test_aggiungi_riga fails on the empty metres and the row waits for Mt_KeyPress or
        ' btnAdd_Click.
        If Not bCauConsumo Then
            txtMt.Text = Pez.sMetri
        Else
            txtKg.Text = Pez.sMetri
            txtKg.Visible = True
            txtMt.Text = ""
            txtMt.Focus()
        End If
        bOper_ok = True
        If test_aggiungi_riga() Then
            aggiungi_riga(txtOper.Text)
        Else
            'caso base, OK
            If bUbic_digita Then
                If txtUbicazione.Text = "" Then txtUbicazione.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' True only when a code is present, a causale is chosen (if that box is used) and then either
    ''' the input warehouse and location are filled where required (normal mode) or the metres are
    ''' numeric (consumption). Example: consumption with metres "" returns False.
    ''' </summary>
    Private Function test_aggiungi_riga() As Boolean
        Dim bRit As Boolean
        bRit = False
        If txtOper.Text = "" Then
            Exit Function
        End If
        If bBoxCausale Then
            If boxCau.Text = "" Then
                Exit Function
            End If
        End If
        If Not bCauConsumo Then
            If bBoxMagazzino_in Then
                If boxMagIn.Text = "" Then
                    Exit Function
                End If
            End If
            If bUbic_digita Then
                If txtUbicazione.Text = "" Then
                    Exit Function
                End If
            End If
        ElseIf Not IsNumeric(txtMt.Text) Then
            Exit Function
        End If

        bRit = True
        Return bRit
    End Function

    ''' <summary>
    ''' Checks run in this order, and the first failure shows its message and moves focus. The code
    ''' may be empty when a partita or bagno was typed.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtOper.Text = "" And txtPartita.Text = "" And txtBagno.Text = "" Then
            MsgBox("Dati incompleti: inserire codice " & LabOper.Text, MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtOper.Focus()
        ElseIf Not bCauConsumo And bUbic_digita And txtUbicazione.Text = "" Then
            MsgBox("Dati incompleti: inserire codice ubicazione", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtUbicazione.Focus()
        ElseIf Not bCauConsumo And bBoxMagazzino_in And boxMagIn.Text = "" Then
            MsgBox("Dati incompleti: inserire codice magazzino", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            boxMagIn.Focus()
        ElseIf bBoxCausale And boxCau.Text = "" Then
            MsgBox("Dati incompleti: inserire codice causale", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            boxCau.Focus()
        ElseIf txtMt.Visible And Not IsNumeric(txtMt.Text) Then
            MsgBox("Dati incompleti: inserire metri", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtMt.Focus()
        ElseIf idOperazSel = idFilato And txtNrConf.Text = "" Then
            MsgBox("Dati incompleti: inserire nr. confezioni", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            txtNrConf.Focus()
        ElseIf idOperazSel = idPezze And chkDispo.Checked Then
            controlla_codice_disposizione()

        Else
            aggiungi_riga(txtOper.Text)
            ' Unlocks the output warehouse that a filato lookup locked.
            boxMagOut.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' tasto_rimuovi gets a description made of the label and the first cell of the current row;
    ''' nothing changes when it returns False.
    ''' </summary>
    Private Sub Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If Not tasto_rimuovi(Griglia, table, LabOper.Text & " " & Griglia.Item(Griglia.CurrentRowIndex, 0)) Then Exit Sub

        If table.Rows.Count = 0 Then
            abilita_remove_invia(False, btnInvia, btnRemove, -1)
        Else
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
        inizializza1()

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sends each row as one line. Sent rows are deleted and failed
    ''' rows stay. The form resets only when the closing step succeeds.
    ''' </summary>
    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click
        Dim bErr As Boolean
        Dim ii As Integer, sRiga As String, sQta As String
        Dim sNrScatola As String
        sNrScatola = ""

        If bBoxCausale And boxCau.Text = "" Then
            MsgBox("Dati incompleti: inserire codice causale", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            If boxCau.Enabled Then boxCau.Focus()
            Exit Sub
        ElseIf MessageBox.Show("Confermi invio dati a Bradaren?", "Invio dati a Bradaren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        ' Scatole share one number built from the host name's 5th and 6th characters and the time.
        ' Example: host "ABCD1234" at 14:05:09 gives "12140509". A short or non-numeric part, for
        ' example "PDA" padded to "PDA     ", becomes "00".
        If idOperazSel = idScatole Then
            sNrScatola = Net.Dns.GetHostName.PadRight(8).Substring(4, 2)
            If Not IsNumeric(sNrScatola) Then
                sNrScatola = "00"
            End If
            sNrScatola &= Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00")

        End If
        Cursor.Current = Cursors.WaitCursor
        errDBSql = False
        bErr = False
        ' Walks backwards, so the oldest row goes first (rows are inserted at the top). Deleting a
        ' row in the Added state removes it from Rows, and going in reverse keeps the remaining
        ' indexes valid.
        For ii = table.Rows.Count - 1 To 0 Step -1

            ' The line fields are reset and the common header values are filled before the
            ' operation-specific ones.
            inizializza_dati_bradaren()

            trova_data_ora()
            tipo_operaz_movimento()
            inserisci_siglaMandato()
            Try
                txCausale = table.Rows(ii).Item("Causale")
            Catch ex As Exception
                txCausale = "CU" 'in teoria non verrà mai eseguito
            End Try

            If idOperazSel = idPezze Then

                txPezza = inserisci_pezza(table.Rows(ii).Item("Pezza").ToString)
                txArticolo = table.Rows(ii).Item("Articolo").ToString.ToUpper.PadRight(8)
                txColore = table.Rows(ii).Item("Colore")
                sQta = table.Rows(ii).Item("Metri")
                ' An empty metres value leaves txQuantita at the value set by the reset.
                If sQta <> "" Then
                    txQuantita = decodifica_qta(sQta, 8)
                End If

                If idMovSel = idInvio Then
                    txFlag1 = table.Rows(ii).Item("SiglaMand")
                    txNrMand = table.Rows(ii).Item("Numeratore")
                    txDataMand = Format(Now, "ddMMyy")
                    txPrinter = table.Rows(ii).Item("Printer")
                    txNrCopie = table.Rows(ii).Item("NrCopie")
                    ' Row 0 is the last one sent, and it is marked "E" only if no earlier row
                    ' failed.
                    If ii = 0 And Not bErr Then
                        txFlag2 = "E"
                    End If

                End If
            ElseIf idOperazSel = idScatole Then
                txScatola = table.Rows(ii).Item("Scatola").ToString.PadLeft(8, "0")
                If chkStampa.Checked Then
                    txNrMand = sNrScatola
                    ' When printing, every box gets the shared number, but only the last row
                    ' carries the printer, the copies and the end mark.
                    If ii = 0 Then
                        txPrinter = txtPrinter.Text.PadLeft(2, "0")
                        txNrCopie = txtCopie.Text.PadLeft(4, "0")
                        If Not bErr Then
                            txFlag2 = "E"
                        End If
                    End If
                End If
            ElseIf idOperazSel = idFilato Then
                txArticolo = table.Rows(ii).Item("CodArt").ToString.ToUpper.PadRight(8)
                txColore = table.Rows(ii).Item("Colore")
                txPartita = table.Rows(ii).Item("Partita")
                txBagno = table.Rows(ii).Item("Bagno")
                txConfezione = table.Rows(ii).Item("Confezione")
                txOrdine = table.Rows(ii).Item("Ordine")
                txQuantita = decodifica_qta(table.Rows(ii).Item("Kg.p."), 8)
                txMagOut = table.Rows(ii).Item("Mag.O")
                txColli = table.Rows(ii).Item("Nr.p.").ToString.PadLeft(5, "0")

            ElseIf idOperazSel = idSubbi Then
                txPartita = table.Rows(ii).Item("Subbio").ToString.PadLeft(6, "0")
                txArticolo = table.Rows(ii).Item("Articolo").ToString.ToUpper.PadRight(8)
                txColore = table.Rows(ii).Item("Colore")
                txBagno = table.Rows(ii).Item("Bagno")
                txConfezione = table.Rows(ii).Item("Confezione")
                txOrdine = table.Rows(ii).Item("Ordine")
                txQuantita = decodifica_qta(table.Rows(ii).Item("Kg"), 8)
                txMetri = decodifica_qta(table.Rows(ii).Item("Mt"), 5)
                txMagOut = table.Rows(ii).Item("MagOut")
            End If

            ' Consumption lines get a fixed sigla and flag and send no input warehouse or
            ' location.
            If txCausale = Sys.sCausaleConsumo Then
                txSiglaMandato = "I"
                txFlag1 = "C"
            Else
                If bBoxMagazzino_in Or idMovSel = idInvio Then
                    txMagIn = table.Rows(ii).Item("Mag.I")
                End If
                If bUbic_visualizza Then
                    txUbicazione = table.Rows(ii).Item("Ubicaz.")
                End If
            End If
            ' For one hard-coded company code and input warehouse, scatole lines are sent with a
            ' fixed causale and sigla that override the values set above.
            If idOperazSel = idScatole And Sys.sSiglaDitta = "MAS" And txMagIn = "000688" Then
                txCausale = "40"
                txSiglaMandato = "W"
            End If
            ' Each row is sent on its own, and a row is deleted only after it is sent
            ' successfully.
            sRiga = crea_dati_bradaren("", False)
            If invio_riga_bradaren(sRiga, True, "tx2protex") Then
                table.Rows(ii).Delete()
            Else
                bErr = True
            End If
        Next
        binvio_dati_bradaren = Not bErr

        ' If the closing step fails, the unsent rows stay in the grid and the buttons reflect
        ' their count.
        If invio_fine() Then
            inizializza(False)
            abilita_form()
            If bUbic_digita And chkDispo.Checked Then
                'caso base, OK
                txtUbicazione.Focus()
            End If
        Else
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
    End Sub

    ''' <summary>
    ''' The first two characters of the selection are the causale code.
    ''' </summary>
    Private Sub boxCau_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxCau.SelectedIndexChanged
        If boxCau.Text = "" Then Exit Sub
        check_cau_consumo_tessuto(boxCau.Text.Substring(0, 2))
    End Sub

    ''' <summary>
    ''' Enter checks the location; any other key marks it unconfirmed, so LostFocus checks it again.
    ''' </summary>
    Private Sub ubicazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbicazione.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            trova_dati_ubicazione()
        Else
            bUbicazione_ok = False
        End If

    End Sub

    ''' <summary>
    ''' Leaving the field checks it only when it has text that is not yet confirmed.
    ''' </summary>
    Private Sub ubicazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUbicazione.LostFocus
        If bMsgAttivo Then Exit Sub

        If txtUbicazione.Text = "" Then Exit Sub
        If bUbicazione_ok Then Exit Sub
        trova_dati_ubicazione()
    End Sub

    ''' <summary>
    ''' The location is upper-cased before it is checked. A valid location moves the flow on through
    ''' test_muoviti_da_ubicazione.
    ''' </summary>
    Private Sub trova_dati_ubicazione()
        txtUbicazione.Text = txtUbicazione.Text.ToUpper
        If check_value_ubicazione(txtUbicazione) Then
            bUbicazione_ok = True
            test_muoviti_da_ubicazione()
        End If
    End Sub

    Private Sub nrConf_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNrConf.LostFocus
        If txtNrConf.Text = "" Then Exit Sub
        If Not IsNumeric(txtNrConf.Text) Then txtNrConf.Text = ""
    End Sub

    ''' <summary>
    ''' After a valid location, pezze and scatole return to the code field if it is empty. Otherwise
    ''' the row is added, or the disposition is loaded in chkDispo mode. Filato moves on to the
    ''' number of packages.
    ''' </summary>
    Private Sub test_muoviti_da_ubicazione()

        If idOperazSel = idPezze Or idOperazSel = idScatole Then
            If txtOper.Text = "" Then
                txtOper.Focus()
                Exit Sub
            End If

            If idOperazSel = idPezze And chkDispo.Checked Then
                controlla_codice_disposizione()
            ElseIf test_aggiungi_riga() Then
                aggiungi_riga(txtOper.Text)
            End If
        ElseIf idOperazSel = idFilato Then
            txtNrConf.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as Enter on the code. It is skipped when the code is already checked
    ''' (bOper_ok), empty, or while bMsgAttivo is set.
    ''' </summary>
    Private Sub oper_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOper.LostFocus
        If bMsgAttivo Then Exit Sub

        If txtOper.Text = "" Then
            Exit Sub
        Else
            If bOper_ok Then Exit Sub
            If idOperazSel = idPezze Then
                If Not chkDispo.Checked Then
                    test_aggiungi_pezza()
                Else
                    controlla_codice_disposizione()
                End If
            ElseIf idOperazSel = idScatole Then
                test_aggiungi_scatola()
            ElseIf idOperazSel = idSubbi Then
                test_aggiungi_subbio()
            ElseIf idOperazSel = idFilato Then
                test_aggiungi_filato()
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only affects pezze. The consumption causale hides the location and input warehouse and
    ''' clears the metres for typing; any other code restores their visibility from the
    ''' configuration flags. reset_dati passes an empty code.
    ''' </summary>
    Private Sub check_cau_consumo_tessuto(ByVal sCau As String)
        If idOperazSel <> idPezze Then Exit Sub
        If sCau = Sys.sCausaleConsumo Then
            bCauConsumo = True
            txtUbicazione.Visible = False
            labUbicazione.Visible = False
            btnDelUbic.Visible = False
            ' Six spaces give the location column a fixed-width blank instead of a location left
            ' from before.
            txtUbicazione.Text = Space(6)
            labMagIn.Visible = False
            boxMagIn.Visible = False
            txtMt.Text = ""
        Else

            bCauConsumo = False
            txtUbicazione.Visible = bUbic_visualizza
            labUbicazione.Visible = bUbic_visualizza
            btnDelUbic.Visible = bUbic_visualizza
            labMagIn.Visible = bBoxMagazzino_in
            boxMagIn.Visible = bBoxMagazzino_in

        End If

        ' Metres can be edited only in consumption, and the disposition checkbox is offered only
        ' outside it.
        txtMt.ReadOnly = Not bCauConsumo

        chkDispo.Visible = Not bCauConsumo

    End Sub

    ''' <summary>
    ''' Returns True when the output-warehouse box is not used. With a fixed output warehouse, or in
    ''' invio, the item's warehouse must equal the selected code. Otherwise it must equal the code
    ''' of any entry. On a mismatch it shows a message, resets the form and returns False.
    ''' </summary>
    Private Function check_mag_out(ByVal sMag As String) As Boolean
        Dim ret, Trovato As Boolean
        Dim ii As Integer
        ret = False

        If bBoxMagazzino_out Then
            If bMagazzino_out Or idMovSel = idInvio Then
                If sMag = boxMagOut.Text.Substring(0, 6) Then
                    'OK
                Else
                    messaggio(LabOper.Text & " non proviene dal magazzino " & boxMagOut.Text, LabOper.Text)
                    inizializza1()
                    Exit Function
                End If
            Else
                Trovato = False
                For ii = 0 To boxMagOut.Items.Count - 1
                    If sMag = boxMagOut.Items.Item(ii).ToString.Substring(0, 6) Then
                        Trovato = True
                        Exit For
                    End If
                Next
                ' ii reaches Count only when the loop ended without a match.
                If ii = boxMagOut.Items.Count Then
                    messaggio(LabOper.Text & " non proviene dal magazzino " & boxMagOut.Text, LabOper.Text)
                    inizializza1()
                    Exit Function
                End If
            End If
        End If
        ret = True
        Return ret
    End Function

    ''' <summary>
    ''' Empties the location and marks it unconfirmed, so the next entry is checked again.
    ''' </summary>
    Private Sub btnDelUbic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelUbic.Click
        txtUbicazione.Text = ""
        bUbicazione_ok = False
        txtUbicazione.Focus()
    End Sub

    ''' <summary>
    ''' Enter on the metres adds a pezze row once it is complete; this is how a consumption row with
    ''' typed metres gets added.
    ''' </summary>
    Private Sub Mt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMt.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If idOperazSel = idPezze Then
                If test_aggiungi_riga() Then
                    aggiungi_riga(txtOper.Text)
                End If
            End If
        End If
    End Sub

#Region "funzioni filato"
    ''' <summary>
    ''' Enter and LostFocus both call test_Kg, and its bOper_ok check stops the second call.
    ''' </summary>
    Private Sub txtKg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKg.KeyPress
        If Asc(e.KeyChar) = Keys.Enter And Not txtKg.Text = "" Then
            test_Kg()
        End If
    End Sub

    Private Sub txtKg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKg.LostFocus
        If bMsgAttivo Then Exit Sub
        If Not txtKg.Text = "" Then
            test_Kg()
        End If
    End Sub

    ''' <summary>
    ''' Checks the picked kg as a number, marks the input as done and moves to the location.
    ''' </summary>
    Private Sub test_Kg()
        If bOper_ok Then
            Exit Sub
        End If
        If Not check_value_numerico(txtKg, 0, False) Then
            Exit Sub
        End If

        bOper_ok = True

        txtUbicazione.Focus()
        Exit Sub
    End Sub


#End Region

    ''' <summary>
    ''' Changes only the label. The grid's first column keeps the name it got in crea_table.
    ''' </summary>
    Private Sub chkDispo_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDispo.CheckStateChanged
        If Not chkDispo.Checked Then
            LabOper.Text = "Pezza"
        Else
            LabOper.Text = "Disposizione"
        End If
        txtOper.Focus()
    End Sub


    ''' <summary>
    ''' The row must be complete (causale, location and so on) before a disposition is looked up.
    ''' The code is cleared in every case, so the next scan starts empty.
    ''' </summary>
    Private Sub controlla_codice_disposizione()

        If Not test_aggiungi_riga() Then Exit Sub

        If check_value_disposizione(txtOper.Text) Then
            If Not ricerca_disposizione() Then
                messaggio("La disposizione non esiste o non è prelevabile", "Disposizione")
            End If
        End If

        txtOper.Text = ""

        txtOper.Focus()
    End Sub

    ''' <summary>
    ''' Asks the server for the pieces of the current disposition and adds a row for each one.
    ''' Returns False when the query fails or no rows come back.
    ''' </summary>
    Private Function ricerca_disposizione() As Boolean

        Dim i, ii, iSiglaProd As Integer
        Dim bFound As Boolean
        Dim ds As MovPalmDataSet
        bFound = False
        ds = New MovPalmDataSet
        Dim sCodice, sUbicazione As String

        ' Single quotes are doubled, so values containing an apostrophe do not end the quoted
        ' arguments early.
        sCodice = "DispoPezzeSposta '" & Replace(Sys.sDitta, "'", "''") & "','" & Replace(Dsp.sSigla, "'", "''") & "','" & Replace(Dsp.sDisposizione, "'", "''") & "'"

        If Not esegui_Pull(sCodice, ds.Tab_Appoggio) Then Exit Function

        If get_nr_righe(ds.Tab_Appoggio) > 0 Then
            ' The typed location is saved and restored for each piece, because the quality check
            ' below may replace it.
            sUbicazione = txtUbicazione.Text
            For i = 0 To ds.Tab_Appoggio.Rows.Count - 1
                Pez.sArticolo = CStr(ds.Tab_Appoggio.Rows(i).Item("ARTICOLO"))
                Pez.sColore = CStr(ds.Tab_Appoggio.Rows(i).Item("COLORE"))
                txtMt.Text = CStr(ds.Tab_Appoggio.Rows(i).Item("QUANTITA"))
                txtUbicazione.Text = sUbicazione

                ' The finished quality is used when present, otherwise the raw quality; "A" or "I"
                ' set the fixed location value used instead of the typed one.
                If ds.Tab_Appoggio.Rows(i).Item("QUALITAFINITO").ToString.Trim <> "" Then
                    If ds.Tab_Appoggio.Rows(i).Item("QUALITAFINITO").ToString = "A" Or ds.Tab_Appoggio.Rows(i).Item("QUALITAFINITO").ToString = "I" Then
                        'STESSA COSA CHE TROVANDO UBIC $TE $E 
                        txtUbicazione.Text = "ubic  "
                    End If
                Else
                    If ds.Tab_Appoggio.Rows(i).Item("QUALITAGREGGIO").ToString = "A" Or ds.Tab_Appoggio.Rows(i).Item("QUALITAGREGGIO").ToString = "I" Then
                        'STESSA COSA CHE TROVANDO UBIC $TE $E 
                        txtUbicazione.Text = "ubic  "
                    End If
                End If


                sCodice = ds.Tab_Appoggio.Rows(i).Item("PEZZA")

                ' The piece code passes through an Integer, so leading zeros are lost. Example:
                ' "000123" becomes 123 and is added as "123".
                If Sys.sTipoPezza = "A" Then
                    iSiglaProd = RicodificaPezzeBradaren.codificaPezza(sCodice)
                Else
                    iSiglaProd = sCodice
                End If
                sCodice = iSiglaProd

                ' aggiungi_riga skips pieces that are already in the table.
                aggiungi_riga(sCodice)

            Next
            txtUbicazione.Text = sUbicazione
            txtMt.Text = ""
            bFound = True
        End If

        Cursor.Current = Cursors.Default

        Return bFound
    End Function


    ''' <summary>
    ''' Only when the output warehouse is freely chosen outside invio: if input and output are the
    ''' same, output moves to the first entry that differs. Example: items A and B, with in = A and
    ''' out = A, gives out = B.
    ''' </summary>
    Private Sub boxMagIn_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxMagIn.SelectedValueChanged

        If idMovSel = idInvio Then Exit Sub
        If Not (bBoxMagazzino_out And Not bMagazzino_out) Then Exit Sub

        If boxMagOut.Text <> boxMagIn.Text Then Exit Sub

        Dim i As Integer
        For i = 0 To boxMagOut.Items.Count - 1
            If boxMagIn.Text <> boxMagOut.Items.Item(i).ToString Then
                boxMagOut.Text = boxMagOut.Items.Item(i).ToString
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Does nothing when the chosen velocizza (first 8 characters) is already active. Otherwise it
    ''' applies it, copies its causale and limits the input warehouse to its single value.
    ''' </summary>
    Private Sub boxVel_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxVel.SelectedValueChanged
        If Not IsNothing(Vel.sVelocizza) Then
            If Vel.sVelocizza = boxVel.Text.Substring(0, 8) Then
                ' OK, non devo intervenire sulla selezione da proporre
                Exit Sub
            End If
        End If

        abilita_velocizza(boxVel)

        boxCau.Text = Vel.sCausale
        boxMagIn.Items.Clear()
        boxMagIn.Items.Add(Vel.sMagIn)
        boxMagIn.Text = Vel.sMagIn

    End Sub

    ''' <summary>
    ''' The printer and copies fields are shown only when printing is checked.
    ''' </summary>
    Private Sub chkStampa_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStampa.CheckedChanged
        labPrinter.Visible = chkStampa.Checked
        txtPrinter.Visible = chkStampa.Checked
        labCopie.Visible = chkStampa.Checked
        txtCopie.Visible = chkStampa.Checked

    End Sub

    ''' <summary>
    ''' The printer number is checked on Enter and on leaving the field.
    ''' </summary>
    Private Sub txtPrinter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrinter.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        check_value_numerico(txtPrinter, 2, True)
    End Sub

    Private Sub txtPrinter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrinter.LostFocus
        If bMsgAttivo Then Exit Sub
        check_value_numerico(txtPrinter, 2, True)
    End Sub

    ''' <summary>
    ''' The copy count gets the same check as the printer number.
    ''' </summary>
    Private Sub txtCopie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCopie.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        check_value_numerico(txtCopie, 2, True)
    End Sub

    Private Sub txtCopie_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCopie.LostFocus
        If bMsgAttivo Then Exit Sub
        check_value_numerico(txtCopie, 2, True)
    End Sub


    ''' <summary>
    ''' Searches yarn stock by partita or bagno, keeping only rows whose MAGAZZINO matches the
    ''' selected output warehouse. One match fills Fil directly; several matches fill the dgF picker
    ''' and show it in place of the main grid. Returns True in both cases and False on no match or
    ''' on an error.
    ''' </summary>
    Private Function cerca_filati(ByVal stipo As String) As Boolean
        Dim sCodice, sCod As String
        Dim dAppoggio As DataTable
        Dim sCampo As String
        cerca_filati = False
        Cursor.Current = Cursors.WaitCursor

        sCampo = ""
        sTipoRicerca = stipo

        cerca_filati = False

        Dim i, ii, iC As Integer
        sCodice = ""
        sCampo = ""

        Try
            Dim bRiempi As Boolean

            bRiempi = False

            If stipo = TIPO_PARTITA Then
                ' The typed value is zero-padded to six characters, for example "123" becomes
                ' "000123".
                txtPartita.Text = txtPartita.Text.PadLeft(6, "0")
                sCodice = "CercaFilatiPartita '" & Replace(Sys.sDitta, "'", "''") & "','" & Replace(txtPartita.Text, "'", "''") & "'"
                sCampo = "Partita"
            ElseIf stipo = TIPO_BAGNO Then
                txtBagno.Text = txtBagno.Text.PadLeft(6, "0")
                sCodice = "CercaFilatiBagno '" & Replace(Sys.sDitta, "'", "''") & "','" & Replace(txtBagno.Text, "'", "''") & "'"
                sCampo = "Bagno"
            End If

            Dim ds As New MovPalmDataSet

            If esegui_Pull(sCodice, ds.Tab_Appoggio) Then

                If get_nr_righe(ds.Tab_Appoggio) = 0 Then
                    messaggio("Nessun filato trovato", "Ricerca per " & sCampo)
                Else
                    dAppoggio = ds.Tables("Tab_Appoggio")

                    If dAppoggio.Rows.Count > 0 Then

                        Dim tableF As New DataTable

                        iC = 0
                        For i = 0 To dAppoggio.Rows.Count - 1
                            ' Counts the matches first; the count decides between direct fill and
                            ' the picker.
                            If dAppoggio.Rows(i).Item("MAGAZZINO") = boxMagOut.Text.Substring(0, 6) Then
                                iC += 1
                            End If
                        Next
                        If iC = 0 Then
                            messaggio("Nessun filato trovato", "Ricerca per " & sCampo)
                        Else
                            If iC > 1 Then
                                tableF.TableName = "table1"
                                ' tableStyle per la grid
                                Dim tableStyleF As New DataGridTableStyle()
                                tableStyleF.MappingName = "table1"
                                crea_colonna_table(tableF, tableStyleF, "Articolo", 70)
                                crea_colonna_table(tableF, tableStyleF, "Colore", 40)
                                crea_colonna_table(tableF, tableStyleF, "Bagno", 45)
                                crea_colonna_table(tableF, tableStyleF, "Partita", 45)
                                crea_colonna_table(tableF, tableStyleF, "Ubicaz.", 40)
                                crea_colonna_table(tableF, tableStyleF, "Kg", 0)
                                crea_colonna_table(tableF, tableStyleF, "Conf.", 0)
                                crea_colonna_table(tableF, tableStyleF, "Nr", 0)
                                crea_colonna_table(tableF, tableStyleF, "Mag.", 0)
                                crea_colonna_table(tableF, tableStyleF, "CodArt", 0)

                                dgF.TableStyles.Clear()
                                dgF.TableStyles.Add(tableStyleF)
                                dgF.DataSource = tableF

                            End If
                            For i = 0 To dAppoggio.Rows.Count - 1
                                If dAppoggio.Rows(i).Item("MAGAZZINO") = boxMagOut.Text.Substring(0, 6) Then
                                    ' With exactly one match, its fields go straight into Fil and
                                    ' the loop stops, so the picker table stays empty.
                                    If iC = 1 Then
                                        '  assegno i dati prelevati
                                        Fil.sArticolo = CStr(dAppoggio.Rows(i).Item("ARTICOLO"))
                                        Fil.sColore = CStr(dAppoggio.Rows(i).Item("COLORE"))
                                        Fil.sBagno = CStr(dAppoggio.Rows(i).Item("BAGNO"))
                                        Fil.sPartita = CStr(dAppoggio.Rows(i).Item("PARTITA"))
                                        Fil.sColli = CStr(dAppoggio.Rows(i).Item("Colli"))
                                        Fil.sConfezione = CStr(dAppoggio.Rows(i).Item("CONFEZIONE"))
                                        Fil.sCodArt = CStr(dAppoggio.Rows(i).Item("CODART"))
                                        Fil.sUbicazione = CStr(dAppoggio.Rows(i).Item("UBICAZIONE"))
                                        set_kg(dAppoggio.Rows(i).Item("QUANTITA").ToString)
                                        Exit For
                                    End If


                                    NewRow = tableF.NewRow()

                                    ii = 0
                                    NewRow(ii) = dAppoggio.Rows(i).Item("ARTICOLO")
                                    ii += 1
                                    NewRow(ii) = dAppoggio.Rows(i).Item("COLORE")
                                    ii += 1
                                    NewRow(ii) = dAppoggio.Rows(i).Item("BAGNO")
                                    ii += 1
                                    NewRow(ii) = dAppoggio.Rows(i).Item("PARTITA")
                                    ii += 1
                                    NewRow(ii) = dAppoggio.Rows(i).Item("UBICAZIONE")
                                    ii += 1
                                    NewRow(ii) = dAppoggio.Rows(i).Item("QUANTITA")
                                    ii += 1
                                    NewRow(ii) = dAppoggio.Rows(i).Item("CONFEZIONE")
                                    ii += 1
                                    ' A non-numeric COLLI value raises an error, which the outer
                                    ' handler reports.
                                    NewRow(ii) = CInt(dAppoggio.Rows(i).Item("COLLI")).ToString
                                    ii += 1
                                    NewRow(ii) = dAppoggio.Rows(i).Item("MAGAZZINO")
                                    ii += 1
                                    NewRow(ii) = dAppoggio.Rows(i).Item("CODART")
                                    ii += 1

                                    tableF.Rows.Add(NewRow)
                                End If
                            Next
                            ' The picker replaces the main grid until dgF_Click restores it.
                            If iC > 1 Then
                                Me.dgF.Visible = True
                                Me.Griglia.Visible = False
                            End If
                            cerca_filati = True
                        End If

                    End If

                End If
            End If
        Catch ex As Exception
            ' Any error is shown with the search kind as the title, and cerca_filati stays False.
            messaggio(ex.ToString, sCampo)
        End Try
        Cursor.Current = Cursors.Default
        ' bFilato_ok is set after every search, whatever the outcome.
        bFilato_ok = True
        Return cerca_filati
    End Function

    ''' <summary>
    ''' Copies the selected picker row into Fil through the COL_ indexes, loads its kg and brings
    ''' back the main grid.
    ''' </summary>
    Private Sub dgF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgF.Click
        Try
            Fil.sArticolo = dgF(dgF.CurrentRowIndex, COL_ART)
            Fil.sColore = dgF(dgF.CurrentRowIndex, COL_COLORE)
            Fil.sBagno = dgF(dgF.CurrentRowIndex, COL_BAGNO)
            Fil.sPartita = dgF(dgF.CurrentRowIndex, COL_PARTITA)
            Fil.sConfezione = dgF(dgF.CurrentRowIndex, COL_CONF)
            Fil.sColli = dgF(dgF.CurrentRowIndex, COL_NR)
            Fil.sUbicazione = dgF(dgF.CurrentRowIndex, COL_UBIC)
            Fil.sCodArt = dgF(dgF.CurrentRowIndex, COL_CODART)

            set_kg(dgF(dgF.CurrentRowIndex, COL_KG).ToString)
            dgF.Visible = False
            Me.Griglia.Visible = True


        Catch ex As Exception
            messaggio(ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form from the chosen yarn. The location and colli counts are copied in and the
    ''' stock kg is shown, then the operator types the picked kg while the output warehouse stays
    ''' locked.
    ''' </summary>
    Private Sub set_kg(ByVal kg As String)
        ' Ordine di default per prelievi C1
        Fil.sOrdine = "000000"

        '  assegno la relativa ubicazione cercata
        txtUbicazione.Text = Fil.sUbicazione

        Try
            ' The typed and the previous package counts both start from the stock colli; a
            ' non-numeric value leaves them unchanged.
            txtNrConf.Text = CInt(Fil.sColli).ToString
            txtNrConfOld.Text = CInt(Fil.sColli).ToString
        Catch ex As Exception

        End Try
        ' txtMt, labelled "Kg." for filato, shows the stock kg; txtKg is cleared for the kg
        ' actually picked.
        txtMt.Text = kg
        labMt.Visible = True
        txtMt.Visible = True
        txtKg.Text = ""
        txtKg.Visible = True
        txtKg.Focus()
        boxMagOut.Enabled = False
    End Sub
End Class
