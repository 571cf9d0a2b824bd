' Records boxes coming back into a warehouse location against one customer order or against one or
' more dispositions, then sends one record per box. The operator enters the order (or ticks the
' disposition mode), a delivery note number and a date, and test_attiva_pnl shows the box panel
' only once every required field is filled. Each scanned box range is looked up box by box: a box
' is matched to an article/colour/line row of TableArtCol, its quantity is added to that row, and
' a row is added to TableScatole. Rows in TableScatole point back into TableArtCol by row
' position, and iRigo carries the matched position from trova_scatola into test_aggiungi_scatola.
' The shared flags bMsgAttivo and bOper_ok keep the LostFocus handlers from running the same check
' a second time.
Imports System.Globalization

Public Class Frm_RientroScatole
    ''' <summary>
    ''' Result of the latest box lookup; only row 0 is read, by trova_scatola and
    ''' test_aggiungi_scatola, and it is replaced on every lookup.
    ''' </summary>
    Dim TableRicerca As DataTable
    ''' <summary>
    ''' One row per article/colour/order line, with the expected quantity (QtaDa) and the running
    ''' total of the boxes taken so far (Qta).
    ''' </summary>
    Dim TableArtCol As DataTable
    Dim TableScatole As DataTable
    ''' <summary>
    ''' Set by the search loop in trova_scatola and read by test_aggiungi_scatola right after, so no
    ''' other lookup may run between the two.
    ''' </summary>
    Dim iRigo As Integer   'selezionata nella tabella_art_Col
    ''' <summary>
    ''' Counts the boxes added minus the boxes removed; it is passed to abilita_remove_invia to
    ''' update the send/list buttons.
    ''' </summary>
    Dim iNrScatole As Integer  'nr di scatole della selezione

    Private Sub Frm_RientroScatole_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'controllo solo se uscita
        If Asc(e.KeyChar) = Keys.Escape Then
            Indietro()
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_RientroScatole_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mnuEsci As MenuItem

        'Ridimensiona la form e centra lo schermo
        ScaleForm(Me)
        Cursor.Current = Cursors.WaitCursor

        mnuEsci = addMenu(Me)
        AddHandler mnuEsci.Click, AddressOf indietroClick

        Me.Text = sTitoloMovimento

        ' init_ord runs before the tables exist, so it must not touch TableArtCol or TableScatole.
        init_ord()
        crea_table_ArtCol()
        crea_table_Scatole()
        configura_form(boxMagIn, Nothing, Nothing, True, False)
        abilita_box(bBoxMagazzino_in, labMagIn, boxMagIn, sMag_in_default, bMagazzino_in, 6, False)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub indietroClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Indietro()
    End Sub

#Region "Crea Tabelle"
    Private Sub crea_table_ArtCol()
        Dim TableStyle As DataGridTableStyle

        TableArtCol = New DataTable
        TableArtCol.TableName = "tableArtCol"

        TableStyle = New DataGridTableStyle
        TableStyle.MappingName = "tableArtCol"
        crea_colonna_table(TableArtCol, TableStyle, "Articolo", 55)
        crea_colonna_table(TableArtCol, TableStyle, "Colore", 45)
        crea_colonna_table(TableArtCol, TableStyle, "QtaDa", 45)
        crea_colonna_table(TableArtCol, TableStyle, "Qta", 45)
        ' Rigo holds the order line number; trova_scatola matches it against the Rigo of the
        ' scanned box.
        crea_colonna_table(TableArtCol, TableStyle, "Rigo", 0)

        'assegnazione della tabella alla griglia
        dgArtCol.TableStyles.Clear()
        dgArtCol.TableStyles.Add(TableStyle)
        dgArtCol.DataSource = TableArtCol
    End Sub

    Private Sub crea_table_Scatole()
        Dim TableStyle As DataGridTableStyle

        TableScatole = New DataTable
        TableScatole.TableName = "tableScatole"

        TableStyle = New DataGridTableStyle
        TableStyle.MappingName = "tableScatole"
        crea_colonna_table(TableScatole, TableStyle, "Scatola", 40)
        crea_colonna_table(TableScatole, TableStyle, "Articolo", 48)
        crea_colonna_table(TableScatole, TableStyle, "Colore", 45)
        crea_colonna_table(TableScatole, TableStyle, "QtaDa", 0)
        crea_colonna_table(TableScatole, TableStyle, "Qta", 32)
        crea_colonna_table(TableScatole, TableStyle, "Rigo", 0)
        ' RigoOrdDsp stores the position of the matching TableArtCol row, used later to subtract
        ' or adjust that row's total and, in order mode, to read the line number when sending.
        crea_colonna_table(TableScatole, TableStyle, "RigoOrdDsp", 0)
        crea_colonna_table(TableScatole, TableStyle, "Ubic", 40)
        ' Dsp keeps the order/disposition code that was current when the box was added, so boxes
        ' from different dispositions can be sent with their own code.
        crea_colonna_table(TableScatole, TableStyle, "Dsp", 0)

        'assegnazione della tabella alla griglia
        dgScatole.TableStyles.Clear()
        dgScatole.TableStyles.Add(TableStyle)
        dgScatole.DataSource = TableScatole
    End Sub
#End Region

    ''' <summary>
    ''' This does not empty the date or the location. TableArtCol is replaced at the next order
    ''' lookup, and emptied when a disposition begins.
    ''' </summary>
    Private Sub init_ord()
        pnl.Visible = False
        pnl.Visible = False
        txtOrdDsp.Enabled = True
        txtOrdDsp.Text = ""
        txtBolla.Enabled = True
        txtBolla.Text = ""
        chkDispo.Checked = False
        txtOrdDsp.Focus()
        iNrScatole = 0
        ' TableScatole is not emptied here; after a send only the rows that failed are left in it.
        abilita_remove_invia(False, btnInvia, btnScatole, 0)
        btnRemove.Visible = False
        btnQta.Visible = False
    End Sub

#Region "Controllo Ordine-Dispo"
    Private Sub chkDispo_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDispo.CheckedChanged
        If chkDispo.Checked = False Then
            labOrd.Text = "Ordine"
            txtOrdDsp.Enabled = True
            txtOrdDsp.Focus()
        Else
            labOrd.Text = "Disp."
            ' Dispositions build up from an empty table, because each scanned box can bring in a
            ' new disposition through controlla_ordine_dispo.
            TableArtCol.Rows.Clear()
            ' In disposition mode the code is never typed: trova_scatola fills it from the Partita
            ' of the scanned box.
            txtOrdDsp.Enabled = False
            ' test_attiva_pnl does not require an order code when the box is checked, so the panel
            ' can open with only note number and date.
            test_attiva_pnl()
        End If
    End Sub

    Private Sub txtOrdDsp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrdDsp.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            controlla_ordine_dispo()
        End If
    End Sub

    Private Sub txtOrdDsp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrdDsp.LostFocus
        If bMsgAttivo Then Exit Sub
        ' An empty field is left alone so that tabbing through it does not raise an error message.
        If txtOrdDsp.Text = "" Then Exit Sub
        If bOper_ok Then Exit Sub

        controlla_ordine_dispo()
    End Sub

    ''' <summary>
    ''' Returns True only when the query gives rows; every error path leaves through Exit Function
    ''' and so returns False, which trova_scatola uses to drop the box.
    ''' </summary>
    Private Function controlla_ordine_dispo() As Boolean
        Dim vpId As MovPalmDataSet
        Dim sSql As String
        Dim nR As Integer
        Dim nS As Integer
        Dim newRowArtCol As DataRow
        Dim Trovato As Boolean

        If chkDispo.Checked = False Then
            'controllo che sia stato immesso solo numeri
            If Not IsNumeric(txtOrdDsp.Text) Then
                messaggio("Codice ordine non numerico", "Ordine")
                txtOrdDsp.Text = ""
                txtOrdDsp.Focus()
                Exit Function
            End If
            ' Only codes longer than 6 are refused; shorter ones are left-padded with zeros, e.g.
            ' "1234" becomes "001234".
            If txtOrdDsp.Text.Length > 6 Then
                messaggio("Lunghezza codice ordine errata (6 char)", "Ordine")
                txtOrdDsp.Text = ""
                txtOrdDsp.Focus()
                Exit Function
            End If
            If Len(txtOrdDsp.Text) <> 6 Then
                txtOrdDsp.Text = txtOrdDsp.Text.PadLeft(6, "0")
            End If

            ' Single quotes in the value are doubled so it stays inside its quoted SQL argument.
            sSql = "OrdineConfezioneScatole '" & Sys.sDitta & "','" & txtOrdDsp.Text.Replace("'", "''") & "'"

        Else
            ' A disposition code is one letter followed by eight digits, as built in
            ' trova_scatola, e.g. "A00000123"; the first character and the rest go to the query as
            ' two separate arguments.
            If txtOrdDsp.Text.Length <> 9 Then
                messaggio("Lunghezza codice disposizione errata (9 char)", "Disposizione")
                txtOrdDsp.Text = ""
                txtOrdDsp.Focus()
                Exit Function
            End If

            txtOrdDsp.Text = txtOrdDsp.Text.ToUpper

            sSql = "DispoConfezioneScatole '" & Sys.sDitta & "','" & txtOrdDsp.Text.Substring(0, 1).Replace("'", "''") & "','" & txtOrdDsp.Text.Substring(1).Replace("'", "''") & "'"
        End If

        vpId = New MovPalmDataSet

        If Not esegui_Pull(sSql, vpId.Tab_Appoggio) Then Exit Function
        ' In order mode the table is reloaded from scratch, while in disposition mode new rows are
        ' appended after the existing ones, so positions stored in RigoOrdDsp stay valid.
        If get_nr_righe(vpId.Tab_Appoggio) > 0 Then
            If Not chkDispo.Checked Then
                'svuota perche lavora solo a ordine
                TableArtCol.Rows.Clear()
            End If
            'scarica tutte le righe dell'ordine
            For nR = 0 To vpId.Tab_Appoggio.Rows.Count - 1
                Trovato = False
                ' The duplicate check compares only article and colour, so a disposition line
                ' whose pair is already present is not added again.
                If chkDispo.Checked Then
                    'verifica esistenza articolo-colore nella table
                    For nS = 0 To TableArtCol.Rows.Count - 1
                        ' Both sides are Objects, so = and And are resolved at run time.
                        If TableArtCol.Rows(nS).Item("Articolo") = vpId.Tab_Appoggio.Rows(nR).Item("Articolo") And _
                                  TableArtCol.Rows(nS).Item("Colore") = vpId.Tab_Appoggio.Rows(nR).Item("Colore") Then
                            Trovato = True
                        End If
                    Next nS
                End If
                If Not Trovato Then

                    newRowArtCol = TableArtCol.NewRow()
                    newRowArtCol.Item("Articolo") = vpId.Tab_Appoggio.Rows(nR).Item("Articolo")
                    newRowArtCol.Item("Colore") = vpId.Tab_Appoggio.Rows(nR).Item("Colore")
                    newRowArtCol.Item("QtaDa") = vpId.Tab_Appoggio.Rows(nR).Item("Qta")
                    ' Qta starts at zero and grows as boxes are added in test_aggiungi_scatola.
                    newRowArtCol.Item("Qta") = "0"
                    newRowArtCol.Item("Rigo") = vpId.Tab_Appoggio.Rows(nR).Item("Rigo")
                    TableArtCol.Rows.Add(newRowArtCol)

                End If

            Next nR
            ' In disposition mode the panel is already open, so only an order lookup goes on to
            ' test_attiva_pnl.
            If Not chkDispo.Checked Then
                test_attiva_pnl()
            End If
            Return True
        Else
            Cursor.Current = Cursors.Default
            messaggio(IIf(chkDispo.Checked = False, "Ordine", "Disposizione") & " " & txtOrdDsp.Text & " non trovato", IIf(chkDispo.Checked = False, "Ordine", "Disposizione"))
            ' A disposition code that is not found is kept in the field, since it came from a box
            ' rather than from typing.
            If Not chkDispo.Checked Then
                txtOrdDsp.Text = ""
                txtOrdDsp.Focus()
            End If
            Exit Function
        End If
    End Function
#End Region

#Region "Controllo Bolla"
    Private Sub txtBolla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBolla.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            controlla_bolla()
        End If
    End Sub

    Private Sub txtBolla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBolla.LostFocus
        If bMsgAttivo Then Exit Sub
        ' Nothing is checked until an order code exists, so focus moving through the note field on
        ' an empty form stays silent.
        If txtOrdDsp.Text = "" Then Exit Sub
        If txtBolla.Text = "" Then Exit Sub
        If bOper_ok Then Exit Sub

        controlla_bolla()
    End Sub

    Private Sub controlla_bolla()
        If Not IsNumeric(txtBolla.Text) Then
            messaggio("Numero bolla " & txtBolla.Text & " non numerico", "Bolla")
            txtBolla.Text = ""
            txtBolla.Focus()
        Else
            test_attiva_pnl()
        End If
    End Sub
#End Region

#Region "Controllo Data Bolla"
    Private Sub txtDataBolla_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDataBolla.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            controlla_data_bolla()
        End If
    End Sub

    Private Sub txtDataBolla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataBolla.LostFocus
        If bMsgAttivo Then Exit Sub
        If txtOrdDsp.Text = "" Then Exit Sub
        If txtDataBolla.Text = "" Then Exit Sub
        If bOper_ok Then Exit Sub

        controlla_data_bolla()
    End Sub

    Private Sub controlla_data_bolla()
        Dim dataControllo As Date
        If Not IsNumeric(txtDataBolla.Text) Then
            messaggio("Data bolla " & txtDataBolla.Text & " non numerico", "Data Bolla")
            txtDataBolla.Text = ""
            txtDataBolla.Focus()
            Exit Sub
        End If

        Try
            dataControllo = Date.ParseExact(txtDataBolla.Text, "ddMMyy", CultureInfo.InvariantCulture)
            ' ParseExact throws on a text that is not a valid ddMMyy date, sending control to the
            ' Catch; the date actually compared is then rebuilt from the day, month and year
            ' digits.
            dataControllo = DateSerial(CInt(Mid(txtDataBolla.Text, 5, 2)), CInt(Mid(txtDataBolla.Text, 3, 2)), CInt(Mid(txtDataBolla.Text, 1, 2)))

            ' A note date later than today is refused, e.g. "311299" passes while any date after
            ' today's is cleared.
            If dataControllo > Now.Date Then
                messaggio("Data bolla " & dataControllo.ToString & " maggiore di oggi " & Now.Date.ToString, "Data Bolla")
                txtDataBolla.Text = ""
                txtDataBolla.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            messaggio("Data bolla " & txtDataBolla.Text & " errata" & vbCrLf & "Formato: ggmmaa", "Data Bolla")
            txtDataBolla.Text = ""
            txtDataBolla.Focus()
            Exit Sub
        End Try

        test_attiva_pnl()
    End Sub
#End Region

    Private Sub test_attiva_pnl()
        ' An empty code is allowed only in disposition mode, where it is filled later from the
        ' first box scanned.
        If txtOrdDsp.Text = "" And chkDispo.Checked = False Then
            txtOrdDsp.Focus()
            Exit Sub
        End If
        If txtBolla.Text = "" Then
            txtBolla.Focus()
            Exit Sub
        End If
        If txtDataBolla.Text = "" Then
            txtDataBolla.Focus()
            Exit Sub
        End If

        ' Once the panel is shown, order and note are locked, so TableArtCol cannot be reloaded
        ' under rows that already point into it.
        txtOrdDsp.Enabled = False
        txtBolla.Enabled = False
        pnl.Visible = True
        txtUbic.Focus()
    End Sub

#Region "Controllo Ubicazione"
    Private Sub txtUbic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUbic.LostFocus
        If bMsgAttivo Then Exit Sub
        If txtUbic.Text = "" Then Exit Sub
        If bOper_ok Then Exit Sub

        ' check_value_ubicazione decides whether the location is accepted; when it returns False
        ' no box search is started.
        If check_value_ubicazione(txtUbic) = False Then
            Exit Sub
        End If

        trova_scatole()
    End Sub
    Private Sub txtUbic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUbic.KeyPress
        ' Any key typed clears bOper_ok, so the LostFocus handlers will run their checks again on
        ' the edited value.
        bOper_ok = False
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If

        If check_value_ubicazione(txtUbic) = False Then
            Exit Sub
        End If

        trova_scatole()

    End Sub
#End Region

    Private Sub init_scatola()
        txtScatolaDa.Text = ""
        txtScatolaA.Text = ""
        ' Clearing bOper_ok here lets the next box range be checked again when the fields lose
        ' focus.
        bOper_ok = False
        txtScatolaDa.Focus()
    End Sub

#Region "Controllo Ricerca Scatole"
    Private Sub txtScatolaDa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScatolaDa.LostFocus
        If bMsgAttivo Then Exit Sub
        If txtScatolaDa.Text = "" Then Exit Sub
        If bOper_ok Then Exit Sub

        txtScatolaA.Focus()
    End Sub

    Private Sub txtScatolaDa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScatolaDa.KeyPress
        bOper_ok = False
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If

        txtScatolaA.Focus()
    End Sub

    Private Sub txtScatolaA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScatolaA.LostFocus
        If bMsgAttivo Then Exit Sub
        If txtScatolaA.Text = "" Then Exit Sub
        If bOper_ok Then Exit Sub

        trova_scatole()
    End Sub

    Private Sub txtScatolaA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScatolaA.KeyPress
        bOper_ok = False
        If Asc(e.KeyChar) <> Keys.Enter Then
            Exit Sub
        End If

        trova_scatole()
    End Sub
    ''' <summary>
    ''' Both ends must be filled and numeric, and start must not exceed end, before any lookup is
    ''' done; each failure puts focus on the field to fix.
    ''' </summary>
    Private Sub trova_scatole()
        Dim i As Integer
        If txtScatolaDa.Text = "" Then
            txtScatolaDa.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtScatolaDa.Text) Then
            txtScatolaDa.Text = ""
            txtScatolaDa.Focus()
            Exit Sub
        End If
        If txtScatolaA.Text = "" Then
            txtScatolaA.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtScatolaA.Text) Then
            txtScatolaA.Text = ""
            txtScatolaA.Focus()
            Exit Sub
        End If

        If CInt(txtScatolaDa.Text) > CInt(txtScatolaA.Text) Then
            messaggio("Scatola da/a errato (" & txtScatolaDa.Text & "/" & txtScatolaA.Text & ")", "")
            txtScatolaA.Text = ""
            txtScatolaA.Focus()
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The bounds are read once when the loop starts, so clearing the fields after a failed box
        ' does not stop the remaining boxes in the range, e.g. 10 to 12 still tries 11 and 12 if
        ' 10 fails.
        For i = CInt(txtScatolaDa.Text) To CInt(txtScatolaA.Text)
            trova_scatola(CStr(i))
        Next i
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Trova Scatola"
    Private Sub trova_scatola(ByVal scatola As String)
        'esiste già?
        If test_esistenza_scatola(scatola) Then
            messaggio("Scatola " & scatola & " già selezionata", labScatola.Text)
            init_scatola()
            Exit Sub
        End If

        ' Lets the form repaint and handle queued messages between the lookups of a range.
        System.Windows.Forms.Application.DoEvents()
        'controllo esistenza e assegnabilità a questa ubicazione
        If ricerca_scatola(scatola) Then
            Dim sTemp As String
            If chkDispo.Checked Then
                ' The disposition code is rebuilt from Partita as its first character plus the
                ' rest padded to 8 digits, e.g. "A123" gives "A00000123", the 9 characters
                ' controlla_ordine_dispo requires.
                sTemp = TableRicerca.Rows(0).Item("Partita").ToString
                txtOrdDsp.Text = sTemp.Substring(0, 1) & sTemp.Substring(1).PadLeft(8, "0")
                If Not controlla_ordine_dispo() Then
                    init_scatola()
                    Exit Sub
                End If
            End If


            'cerca riga ordine solo su art-col
            For iRigo = 0 To TableArtCol.Rows.Count - 1
                If TableArtCol.Rows(iRigo).Item("Articolo").ToString = TableRicerca.Rows(0).Item("Articolo").ToString And _
                TableArtCol.Rows(iRigo).Item("Colore").ToString = TableRicerca.Rows(0).Item("Colore").ToString And _
                CInt(TableArtCol.Rows(iRigo).Item("Rigo").ToString) = CInt(TableRicerca.Rows(0).Item("Rigo").ToString) Then
                    Exit For
                End If
            Next iRigo
            ' When no row matches, the For loop leaves iRigo equal to Rows.Count, which is how a
            ' missing line is detected.
            If iRigo = TableArtCol.Rows.Count Then
                messaggio("Articolo " & TableRicerca.Rows(0).Item("Articolo").ToString & vbCrLf & _
                        "Colore " & TableRicerca.Rows(0).Item("Colore").ToString & vbCrLf & _
                        "Rigo " & TableRicerca.Rows(0).Item("Rigo").ToString & vbCrLf & _
                        "non appartiene " & IIf(chkDispo.Checked = False, "all'ordine", "alla disposizione"), "Scatola")

                init_scatola()
                Exit Sub
            End If

            test_aggiungi_scatola(scatola)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the table is empty, when no box number matches, and after showing the
    ''' message for a conversion error.
    ''' </summary>
    Private Function test_esistenza_scatola(ByVal sCodice As String) As Boolean
        Dim i As Integer
        Try
            If TableScatole.Rows.Count = 0 Then
                Exit Function
            End If

            For i = 0 To TableScatole.Rows.Count - 1
                ' Column 0 is Scatola; both sides go through CInt, so "0057" and "57" count as the
                ' same box.
                If CInt(TableScatole.Rows(i).Item(0)) = CInt(sCodice) Then
                    Return True
                End If
            Next i
            Return False
        Catch ex As Exception
            messaggio("Errore: " & ex.ToString, "test_esistenza_scatola")
        End Try

    End Function

    Private Function ricerca_scatola(ByVal scatola As String) As Boolean
        Dim sSql As String
        Dim sScatola As String

        ricerca_scatola = False

        ' Box numbers are left-padded to 8 digits for the query, e.g. "57" becomes "00000057".
        sScatola = scatola.PadLeft(8, "0")

        TableRicerca = New DataTable

        If Not chkDispo.Checked Then
            ' In order mode the lookup also receives the order code padded to 8 digits, e.g.
            ' "001234" becomes "00001234".
            sSql = "ScatolaLiberaPerRientro '" & Sys.sDitta & "','" & sScatola.Replace("'", "''") & "','" & "*" & "','" & txtOrdDsp.Text.PadLeft(8, "0").Replace("'", "''") & "'"
        Else
            sSql = "ScatolaLiberaPerRientroOrdine '" & Sys.sDitta & "','" & sScatola & "'"
        End If

        If Not esegui_Pull(sSql, TableRicerca) Then Exit Function
        ' Returns True only when at least one row comes back; any other case clears the range and
        ' returns False.
        If get_nr_righe(TableRicerca) > 0 Then
            'trovato
            Return True
        Else
            messaggio("La scatola " & scatola & " non è assegnabile", labScatola.Text)
            txtScatolaDa.Text = ""
            txtScatolaA.Text = ""
            txtScatolaDa.Focus()
            Exit Function
        End If
    End Function

    Private Sub test_aggiungi_scatola(ByVal scatola As String)
        Dim newRowScat As DataRow
        If txtUbic.Text = "" Then
            txtUbic.Focus()
            Exit Sub
        End If

        ' A box with zero quantity is still added after the warning; its quantity can then be
        ' changed with btnQta.
        If CInt(TableRicerca.Rows(0).Item("Qta").ToString) = 0 Then
            messaggio("ATTENZIONE: quantità 0 per scatola " & scatola & ", modificare la quantità", "Scatola")
        End If

        ' The operator must confirm when the new total would exceed the expected quantity, e.g.
        ' QtaDa 100, Qta 90 and a box of 15 gives 105 and a question; answering No drops the box
        ' and leaves the totals as they were.
        If CInt(TableArtCol.Rows(iRigo).Item("Qta").ToString) + CInt(TableRicerca.Rows(0).Item("Qta").ToString) > CInt(TableArtCol.Rows(iRigo).Item("QtaDa").ToString) Then
            ' While the question is open the box fields' LostFocus must not look up the range again.
            bMsgAttivo = True
            If MessageBox.Show("ATTENZIONE" & vbCrLf & _
                               "Qta teorica   = " & TableArtCol.Rows(iRigo).Item("QtaDa").ToString & vbCrLf & _
                                "Qta effettiva = " & CInt(TableArtCol.Rows(iRigo).Item("Qta").ToString) + CInt(TableRicerca.Rows(0).Item("Qta").ToString) & vbCrLf & _
                                "Confermi ?", "Modifica qta scatola", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                bMsgAttivo = False
                init_scatola()
                Exit Sub
            End If
            bMsgAttivo = False
        End If


        ' The art/col total is updated only after any confirmation, so a refused box changes
        ' nothing.
        TableArtCol.Rows(iRigo).Item("Qta") = CInt(TableArtCol.Rows(iRigo).Item("Qta").ToString) + CInt(TableRicerca.Rows(0).Item("Qta").ToString)
        iNrScatole += 1

        newRowScat = TableScatole.NewRow()
        ' CInt then CStr drops leading zeros, so the stored box number is the short form that
        ' test_esistenza_scatola compares.
        newRowScat.Item("Scatola") = CStr(CInt(scatola))
        newRowScat.Item("Articolo") = TableRicerca.Rows(0).Item("Articolo")
        newRowScat.Item("Colore") = TableRicerca.Rows(0).Item("Colore")
        newRowScat.Item("QtaDa") = TableRicerca.Rows(0).Item("Qta")
        newRowScat.Item("Qta") = CStr(CInt(TableRicerca.Rows(0).Item("Qta")))
        newRowScat.Item("Rigo") = TableRicerca.Rows(0).Item("Rigo")
        ' Stores the row position, not the order line number; the same position is used by btnQta,
        ' btnRemove and the send loop.
        newRowScat.Item("RigoOrdDsp") = iRigo
        newRowScat.Item("Ubic") = txtUbic.Text
        newRowScat.Item("Dsp") = txtOrdDsp.Text

        ' Puts the box quantity in txtQta so it can be edited at once with btnQta.
        txtQta.Text = CInt(TableRicerca.Rows(0).Item("Qta").ToString)
        'aggiunge riga in Table in prima posizione
        TableScatole.Rows.InsertAt(newRowScat, 0)

        abilita_remove_invia(True, btnInvia, btnScatole, iNrScatole)
        init_scatola()
    End Sub
#End Region

#Region "Modifica Qta"
    Private Sub btnQta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQta.Click
        If TableScatole.Rows.Count = 0 Then Exit Sub
        If Not IsNumeric(txtQta.Text) Then
            messaggio("Qta non numerica", "")
            Exit Sub
        End If
        ' Nothing happens when the entered quantity equals the current one for the selected box
        ' row.
        If CInt(txtQta.Text) = CInt(TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Qta").ToString) Then
            Exit Sub
        End If

        Dim iRigoOrdDsp As Integer

        iRigoOrdDsp = CInt(TableScatole.Rows(dgScatole.CurrentRowIndex).Item("RigoOrdDsp"))
        ' The art/col total is corrected by the difference between new and old quantity, e.g.
        ' total 50, box 10 changed to 12 gives 52, and exceeding QtaDa asks for confirmation.
        If CInt(TableArtCol.Rows(iRigoOrdDsp).Item("Qta").ToString) + CInt(txtQta.Text) - CInt(TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Qta")) > CInt(TableArtCol.Rows(iRigoOrdDsp).Item("QtaDa").ToString) Then
            If MessageBox.Show("ATTENZIONE" & vbCrLf & _
                               "Qta teorica   = " & TableArtCol.Rows(iRigoOrdDsp).Item("QtaDa").ToString & vbCrLf & _
                                "Qta effettiva = " & CInt(TableArtCol.Rows(iRigoOrdDsp).Item("Qta").ToString) + CInt(txtQta.Text) - CInt(TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Qta")) & vbCrLf & _
                                "Confermi ?", "Modifica qta scatola", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else
            If MessageBox.Show("Confermi per scatola " & TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Scatola") & vbCrLf & _
                                "Qta " & txtQta.Text & " invece di " & TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Qta").ToString & "?", _
                                "Modifica qta scatola", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        TableArtCol.Rows(iRigoOrdDsp).Item("Qta") = CInt(TableArtCol.Rows(iRigoOrdDsp).Item("Qta").ToString) + CInt(txtQta.Text) - CInt(TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Qta"))
        TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Qta") = txtQta.Text
        ' Setting the data source to Nothing and back forces the grid to show the changed value.
        dgScatole.DataSource = Nothing
        dgScatole.DataSource = TableScatole
    End Sub
#End Region

#Region "Invio Dati"
    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click
        ' With no boxes there is nothing to send and no question is asked.
        If TableScatole.Rows.Count = 0 Then Exit Sub
        If MessageBox.Show("Confermi invio dati a Bradaren?", "Invio dati a Bradaren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        dgArtCol.Visible = False
        dgScatole.Visible = True

        'invio dati a bradaren (tx2protex)
        errDBSql = False
        Dim errore As Boolean = False

        Try
            Dim i As Integer
            Dim sRet As String
            Dim bOnlyOneRow As Boolean = False
            Dim bPrimaRiga As Boolean = False

            If TableScatole.Rows.Count = 1 Then
                bOnlyOneRow = True
            End If
            'vanno dal fondo perchè le righe vengono cancellate (non remove per non saltare)
            For i = TableScatole.Rows.Count - 1 To 0 Step -1


                inizializza_dati_bradaren()
                trova_data_ora()
                tipo_operaz_movimento()
                inserisci_siglaMandato()

                ' Substring(0, 6) throws if boxMagIn holds fewer than 6 characters, and the Catch
                ' below then shows the error.
                txMagIn = boxMagIn.Text.Substring(0, 6)
                txUbicazione = TableScatole.Rows(i).Item("Ubic").ToString.PadRight(6)

                If Not chkDispo.Checked Then
                    txOrdineCliente = txtOrdDsp.Text
                    ' In order mode the line number sent is read from TableArtCol through the row
                    ' position stored in RigoOrdDsp.
                    txProgrOrdine = TableArtCol.Rows(CInt(TableScatole.Rows(i).Item("RigoOrdDsp").ToString)).Item("Rigo").ToString

                Else
                    txSiglaDispo = TableScatole.Rows(i).Item("Dsp").ToString.Substring(0, 1)
                    txNumeroDispo = TableScatole.Rows(i).Item("Dsp").ToString.Substring(1).PadLeft(6, "0")
                End If
                txNrMand = txtBolla.Text.PadLeft(8, "0")
                txDataMand = txtDataBolla.Text
                txScatola = TableScatole.Rows(i).Item("Scatola").ToString.PadLeft(8, "0")
                txArticolo = TableScatole.Rows(i).Item("Articolo").ToString.ToUpper.PadRight(8)
                txColore = CStr(TableScatole.Rows(i).Item("Colore"))
                txQuantita = decodifica_qta(CStr(TableScatole.Rows(i).Item("Qta")), 8)

                ' A single row is sent as "U"; with several rows the first one sent (the last
                ' index) is "S" and index 0 is "E", e.g. three rows get S, then no assignment
                ' here, then E.
                If bOnlyOneRow Then
                    txFlag2 = "U"

                Else
                    If Not bPrimaRiga Then
                        txFlag2 = "S"
                        bPrimaRiga = True
                    Else
                        If i = 0 Then
                            txFlag2 = "E"
                        End If
                    End If
                End If
                ' A box whose quantity is zero is removed without being sent.
                If CInt(txQuantita) = 0 Then
                    TableScatole.Rows(i).Delete()
                Else
                    sRet = CStr(crea_dati_bradaren("", False))
                    If invio_riga_bradaren(sRet, True, "tx2protex") Then
                        TableScatole.Rows(i).Delete()
                    Else
                        errore = True
                    End If
                End If
            Next i

            ' The overall result is False if any row failed, even when others were sent.
            binvio_dati_bradaren = Not errore

            ' The form is reset for a new order only when invio_fine returns True.
            If invio_fine() Then init_ord()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            messaggio("Errore: " & ex.ToString, "Invio")
        End Try
    End Sub
#End Region

#Region "Uscita"
    Private Sub Indietro()
        ' Leaving with boxes not yet sent needs an explicit Yes; any other answer keeps the form
        ' open.
        If TableScatole.Rows.Count > 0 Then
            If MessageBox.Show("Ci sono dei movimenti da inviare: uscire lo stesso?", "Conferma Uscita", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If
        trova_menu_precedente("X")
    End Sub
#End Region

#Region "Cancella Singola Riga"
    ''' <summary>
    ''' Switches between the two grids; remove and quantity buttons act on dgScatole, so they are
    ''' shown only while it is visible.
    ''' </summary>
    Private Sub btnLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScatole.Click
        If dgArtCol.Visible = True Then
            dgScatole.Visible = True
            dgArtCol.Visible = False
            btnRemove.Visible = True
            btnQta.Visible = True
            btnScatole.Text = "Art/Col"
        Else
            dgScatole.Visible = False
            dgArtCol.Visible = True
            btnRemove.Visible = False
            btnQta.Visible = False
            btnScatole.Text = "Scatole"
        End If
    End Sub

    Private Sub btnDelUbic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelUbic.Click
        txtUbic.Text = ""
        ' Clearing bUbicazione_ok makes the next location typed be checked again.
        bUbicazione_ok = False
        txtUbic.Focus()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' CurrentRowIndex is -1 when no row is selected, and there is nothing to remove.
        If dgScatole.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        If MessageBox.Show("Eliminare Scatola " & TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Scatola") & vbCrLf & _
                           "Quantità " & TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Qta") & " ?", _
                           "Cancellazione", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim iRigoOrdDsp As Integer
        iRigoOrdDsp = CInt(TableScatole.Rows(dgScatole.CurrentRowIndex).Item("RigoOrdDsp"))
        ' The box quantity is taken off the art/col total it was added to, so the totals stay
        ' equal to the sum of the listed boxes.
        TableArtCol.Rows(iRigoOrdDsp).Item("Qta") = CInt(TableArtCol.Rows(iRigoOrdDsp).Item("Qta").ToString) - CInt(TableScatole.Rows(dgScatole.CurrentRowIndex).Item("Qta"))
        iNrScatole -= 1
        abilita_remove_invia(True, btnInvia, btnScatole, iNrScatole)
        ' RemoveAt takes the row out at once, shifting later rows; the grid is then rebound to
        ' show the new list.
        TableScatole.Rows.RemoveAt(dgScatole.CurrentRowIndex)
        dgScatole.DataSource = Nothing
        dgScatole.DataSource = TableScatole

    End Sub

    Private Sub btnDelData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelData.Click
        txtDataBolla.Text = ""
        txtDataBolla.Focus()
    End Sub
#End Region

End Class
