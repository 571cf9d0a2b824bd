' Looks up the garments stored at a warehouse location, lets the operator set how many of each to
' remove, and sends one removal record per row to the server. A location entered in txtUbic, by
' Enter or by leaving the field, runs trova_capi, which fills the module-level table bound to
' dgCapi. Clicking a grid row opens pnlCapo to edit QtaDa, and btnOkCapo writes the value back.
' prepara_invio turns one table row into a send record: btnInvio uses it for the current row and
' btnInviaTutti for every row. bOper_ok is set once rows are loaded, which stops the focus handler
' from running the lookup again.
Option Explicit On

Public Class Frm_VenditaMali
    ''' <summary>
    ''' Created once in crea_table and only cleared, never recreated, by inizializza and trova_capi,
    ''' so the grid style mapped to it stays valid.
    ''' </summary>
    Dim table As DataTable
    Dim NewRow As DataRow

#Region "Gestione Form"
    Private Sub Frm_VenditaMali_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc of the typed character is compared with the Escape key code; every other key passes
        ' through unhandled.
        If Asc(e.KeyChar) = Keys.Escape Then
            ' chiudi_movimento has no case for this form, so it closes itself.
            Me.Close()
            trova_menu_precedente("")
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_VenditaMali_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mnuEliminaRiga As Windows.Forms.MenuItem

        ScaleForm(Me)
        Cursor.Current = Cursors.WaitCursor

        'gestione menu
        mnuEliminaRiga = addMenu(Me)
        ' The added menu item behaves like Escape: it closes the form and returns to the previous
        ' menu.
        AddHandler mnuEliminaRiga.Click, AddressOf indietroClick
        Me.Text = sTitoloMovimento

        ' Must run before inizializza, which clears and rebinds table and would fail on a Nothing
        ' table.
        crea_table()
        inizializza(True)
        inizializza_variabili_configurazione_form()
        configura_form(boxMagIn, Nothing, Nothing, False, False)

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub indietroClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        trova_menu_precedente("")
    End Sub
#End Region

    ''' <summary>
    ''' Returns the form to the location-entry state. Resetting bOper_ok lets the next location
    ''' lookup run, and hiding the send-all button and edit panel leaves nothing to send.
    ''' </summary>
    Private Sub inizializza(ByVal bInit As Boolean)
        'inizializzazioni
        bOper_ok = False

        txtUbic.Text = ""
        txtUbic.Focus()

        table.Clear()


        btnInviaTutti.Visible = False

        ' Clearing and resetting DataSource forces the grid to rebind and redraw from table.
        dgCapi.DataSource = Nothing
        dgCapi.DataSource = table
        pnlCapo.Visible = False
    End Sub

    Private Sub crea_table()
        table = Nothing
        table = New DataTable("table")
        table.TableName = "table"

        Dim tableStyle As New DataGridTableStyle()
        ' The style only applies when MappingName equals the bound table's name, so both are
        ' "table".
        tableStyle.MappingName = "table"
        crea_colonna_table(table, tableStyle, "Articolo", 70)
        crea_colonna_table(table, tableStyle, "Colore", 45)
        crea_colonna_table(table, tableStyle, "Taglia", 45)
        crea_colonna_table(table, tableStyle, "Qta", 32)
        crea_colonna_table(table, tableStyle, "QtaDa", 32)
        ' Ubicazione and PosTaglia get zero width but still carry data that prepara_invio sends.
        crea_colonna_table(table, tableStyle, "Ubicazione", 0)
        crea_colonna_table(table, tableStyle, "PosTaglia", 0)

        dgCapi.TableStyles.Clear()
        dgCapi.TableStyles.Add(tableStyle)
        dgCapi.DataSource = table
    End Sub

    Private Sub txtUbic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbic.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        trova_capi()
    End Sub

    Private Sub txtUbic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUbic.LostFocus
        ' Skips the lookup while a message is showing, on empty text, or once rows are loaded, so
        ' moving focus after an Enter lookup does not repeat it.
        If bMsgAttivo = True Then Exit Sub
        If txtUbic.Text = "" Then Exit Sub

        If bOper_ok = True Then Exit Sub
        trova_capi()
    End Sub

    Private Sub trova_capi()
        Dim sSQL As String
        Dim i As Integer
        Dim NewRow As DataRow

        Cursor.Current = Cursors.WaitCursor

        Dim DSmovPalm As New MovPalmDataSet

        ' Single quotes are doubled in every argument. boxMagIn.Text must be at least six
        ' characters long for Substring(0, 6).
        sSQL = "UbicazioneCapi '" & Replace(Sys.sDitta, "'", "''") & "','" & Replace(boxMagIn.Text.Substring(0, 6), "'", "''") & "','" & Replace(txtUbic.Text, "'", "''") & "'"
        messaggio(sSQL, "")

        ' On a failed pull the method returns and leaves table and bOper_ok untouched.
        If esegui_Pull(sSQL, DSmovPalm.Tab_Appoggio) = False Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If get_nr_righe(DSmovPalm.Tab_Appoggio) > 0 Then
            bOper_ok = True
            table.Clear()
            For i = 0 To DSmovPalm.Tab_Appoggio.Rows.Count - 1
                NewRow = table.NewRow()
                NewRow("Articolo") = DSmovPalm.Tab_Appoggio.Rows(i)("Articolo")
                NewRow("Colore") = DSmovPalm.Tab_Appoggio.Rows(i)("Colore")
                NewRow("Taglia") = DSmovPalm.Tab_Appoggio.Rows(i)("Taglia")
                NewRow("Qta") = DSmovPalm.Tab_Appoggio.Rows(i)("Qta")
                ' QtaDa starts equal to Qta, so by default the whole stored quantity is removed;
                ' the panel lets the operator change it.
                NewRow("QtaDa") = DSmovPalm.Tab_Appoggio.Rows(i)("Qta")
                NewRow("Ubicazione") = txtUbic.Text
                NewRow("PosTaglia") = DSmovPalm.Tab_Appoggio.Rows(i)("PosTaglia")
                table.Rows.Add(NewRow)
            Next

            btnInviaTutti.Visible = True
            dgCapi.Visible = True

        Else
            ' With no rows, bOper_ok stays False and the field is cleared for a new scan.
            messaggio("Nessun capo all'ubicazione " + txtUbic.Text, "")
            txtUbic.Text = ""
            txtUbic.Focus()
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub dgCapi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCapi.Click
        Dim riga As Integer

        riga = dgCapi.CurrentRowIndex
        ' CurrentRowIndex is -1 when no row is current.
        If riga < 0 Then Exit Sub

        ' The grid row index is used directly as the table row index, which relies on the grid
        ' showing table rows in the same order.
        txtArt.Text = CType(table.Rows(riga).Item("Articolo"), String)
        txtCol.Text = CType(table.Rows(riga).Item("Colore"), String)
        txtTag.Text = CType(table.Rows(riga).Item("Taglia"), String)
        numQta.Value = CDec(table.Rows(riga)("QtaDa"))

        pnlCapo.Visible = True

    End Sub

    Private Sub btnOkCapo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOkCapo.Click
        Dim riga As Integer

        riga = dgCapi.CurrentRowIndex

        ' DataTable column lookup ignores case, so "qtaDa" reaches the QtaDa column.
        table.Rows(riga).Item("qtaDa") = numQta.Value
        dgCapi.DataSource = Nothing
        dgCapi.DataSource = table
        ' Mono's grid goes back to the first row on the rebind; the handheld's keeps the chosen one.
        dgCapi.CurrentRowIndex = riga

    End Sub

    Private Function prepara_invio(ByVal i As Integer) As String
        Dim sDati_bradaren As String

        ' Shared send fields are reset first, then stamped with date, time and operation type,
        ' then filled from row i. For example, Colore "12" becomes "000012", Articolo "ab1"
        ' becomes "AB1" padded to 8, and QtaDa 5 becomes "5" right-aligned in 10.
        inizializza_dati_bradaren()

        trova_data_ora()

        tipo_operaz_movimento()

        txArticolo = table.Rows(i)("Articolo").ToString().ToUpper.PadRight(8)
        txColore = table.Rows(i)("Colore").ToString().PadLeft(6, "0"c)
        txFlag3 = CType(table.Rows(i)("PosTaglia"), String)
        txTaglia = table.Rows(i)("Taglia").ToString().PadRight(4)
        txQuantita = table.Rows(i)("QtaDa").ToString().PadLeft(10)
        ' The warehouse comes from the first item of boxMagIn, not from its displayed text as in
        ' trova_capi.
        txMagIn = boxMagIn.Items(0).ToString().Substring(0, 6)
        txUbicazione = CType(table.Rows(i)("Ubicazione"), String)

        sDati_bradaren = CType(crea_dati_bradaren("", False), String)
        prepara_invio = sDati_bradaren

    End Function

    Private Sub btnInviaTutti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInviaTutti.Click
        Dim sDati_bradaren As String
        Dim i As Integer
        Dim iErrori As Boolean = False

        If MessageBox.Show("Confermi eliminazione capi da ubicazione " & txtUbic.Text & " ?", "Invio dati", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            GoTo Fine
        End If

        Cursor.Current = Cursors.WaitCursor
        errDBSql = False

        ' The loop runs backwards so that deleting row i does not shift the rows still to be sent.
        For i = table.Rows.Count - 1 To 0 Step -1

            sDati_bradaren = prepara_invio(i)
            If invio_riga_bradaren(sDati_bradaren, True, "tx2Server") = True Then
                table.Rows(i).Delete()
            Else
                iErrori = True
            End If
        Next

        ' Set True only when every row was sent; rows that failed stay in table.
        binvio_dati_bradaren = Not iErrori

        If invio_fine() = True Then
            inizializza(True)

            dgCapi.DataSource = Nothing
            dgCapi.DataSource = table
        End If
Fine:
    End Sub

    Private Sub btnInvio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInvio.Click
        Dim riga As Integer

        riga = dgCapi.CurrentRowIndex

        ' On success the location is looked up again, and the form is reset when the table ends up
        ' empty.
        If invio_riga_bradaren(prepara_invio(riga), True, "tx2Server") = True Then
            trova_capi()
            If table.Rows.Count = 0 Then
                inizializza(True)
            End If
        End If
    End Sub

    Private Sub btnDelUbic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelUbic.Click
        ' Drops the current location and its rows so a new one can be scanned.
        inizializza(True)
    End Sub
End Class
