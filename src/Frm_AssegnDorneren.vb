' Lets the operator assign fabric pieces to one customer order line and send them as rows to
' Bradaren. An order code is length-checked, split into order number and line, and looked up
' through remote commands. Pieces can be scanned in txtPezza or picked from a list of pieces for
' the order's article. Either way they open the piece panel, where the metres are confirmed before
' the piece joins the pick list `table`. sNumOrdine and sPrgOrdine, set by the order check, stay
' in use until sending. bOper_ok stops a piece code from being processed twice, once by Enter and
' again by loss of focus.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient

Public Class Frm_AssegnDorneren
    ''' <summary>
    ''' Pick list for the current order, newest row at index 0; its row count is what the back
    ''' actions pass to tasto_indietro.
    ''' </summary>
    Private table As DataTable      ' La table bradaren

    ''' <summary>
    ''' Result of the last single-piece lookup; set to Nothing before each lookup and before
    ''' sending.
    ''' </summary>
    Private TableRicerca As DataTable
    ''' <summary>
    ''' Pieces available for the order's article, filled once by btnPnl and reused until it is
    ''' cleared after a successful send.
    ''' </summary>
    Private TablePezzeDa As DataTable

    ''' <summary>
    ''' Order number and order line, cut from the order code by controlla_codice_ordine and reused
    ''' in later queries and in the sent rows.
    ''' </summary>
    Private sNumOrdine As String
    Private sPrgOrdine As String
    ''' <summary>
    ''' Colour of the piece now shown in the piece panel; set by visualizza_pezza and read when
    ''' btnOkPez adds the piece.
    ''' </summary>
    Private sCol As String

    Private Sub Frm_AssegnDorneren_KeyPress(ByVal sender As Object, _
                                          ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress


        Select Case Asc(e.KeyChar)
            Case System.Windows.Forms.Keys.Escape
                ' Escape does the same as the Back menu item, passing the pick list's row count.
                Mod_FunzioniGlobali.tasto_indietro(table.Rows.Count, "N")
            Case Else
                e.Handled = False
        End Select

    End Sub

    Private Sub Frm_AssegnDorneren_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ScaleForm(Me)
        Cursor.Current = Cursors.WaitCursor
        Dim mnuBack As MenuItem

        mnuBack = Mod_Menu_Movimenti.addMenu(Me)
        AddHandler mnuBack.Click, AddressOf indietroClick
        Me.Text = sTitoloMovimento


        ' INIZIALIZZAZIONE VARIE
        init_ord(True)
        Mod_FunzioniGlobali.inizializza_variabili_configurazione_form()
        Mod_FunzioniGlobali.tipo_barcode()

        ' Both grids are built here, after the reset, and table must exist before Escape or Back
        ' can read its row count.
        crea_table()
        crea_table_PezzeDa()

        Mod_FunzioniGlobali.configura_form(boxMagIn, boxCau, boxMagOut, True, True)
        Mod_FunzioniGlobali.abilita_box(bBoxMagazzino_in, labMagIn, boxMagIn, sMag_in_default, bMagazzino_in, 6, False)

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Mod_FunzioniGlobali.tasto_indietro(table.Rows.Count, "N")
    End Sub

    ' Creazione della table
    ' ------------------------------------------------------------------------------
    Private Sub crea_table()
        Dim tableStyle As DataGridTableStyle

        table = New DataTable
        table.TableName = "table"
        tableStyle = New DataGridTableStyle()
        ' The grid applies a style only when its MappingName equals the bound table's TableName.
        tableStyle.MappingName = "table"
        Mod_FunzioniGlobali.crea_colonna_table(table, tableStyle, "Pezza", 50)
        Mod_FunzioniGlobali.crea_colonna_table(table, tableStyle, "Articolo", 48)
        Mod_FunzioniGlobali.crea_colonna_table(table, tableStyle, "Colore", 45)
        Mod_FunzioniGlobali.crea_colonna_table(table, tableStyle, "Qta", 32)
        ' Stato gets width 0; it carries the " " or "S" flag set by aggiungi_pezza and read at
        ' send.
        Mod_FunzioniGlobali.crea_colonna_table(table, tableStyle, "Stato", 0)

        With dg
            .TableStyles.Clear()
            .TableStyles.Add(tableStyle)

            .DataSource = table
        End With

    End Sub

    Private Sub crea_table_PezzeDa()
        Dim tableStyle As DataGridTableStyle

        TablePezzeDa = New DataTable
        TablePezzeDa.TableName = "tablePezzeDa"
        tableStyle = New DataGridTableStyle()
        tableStyle.MappingName = "tablePezzeDa"
        ' Column order matters: dgPezzeDa_Click reads cells by index, 0 as piece, 1 as colour and
        ' 2 as quantity.
        Mod_FunzioniGlobali.crea_colonna_table(TablePezzeDa, tableStyle, "Pezza", 50)
        Mod_FunzioniGlobali.crea_colonna_table(TablePezzeDa, tableStyle, "Colore", 50)
        Mod_FunzioniGlobali.crea_colonna_table(TablePezzeDa, tableStyle, "Qta", 45)

        With dgPezzeDa
            .TableStyles.Clear()
            .TableStyles.Add(tableStyle)

            .DataSource = TablePezzeDa
        End With

    End Sub


    Private Sub init_ord(ByVal bInitPnl As Boolean)

        ' Returns the form to order entry: piece panel and order panel hidden, order code cleared
        ' and editable, send and remove disabled.
        init_pezza(False)
        init_ord1(False)
        txtOrd.Text = ""
        txtOrd.Enabled = True
        txtOrd.Focus()

        Mod_FunzioniGlobali.abilita_remove_invia(False, btnInvia, btnRemove, 0)

    End Sub

    Private Sub init_ord1(ByVal bVis As Boolean)

        ' Order panel and piece input are shown or hidden together.
        pnlOrdine.Visible = bVis
        btnPnl.Visible = bVis
        labPezza.Visible = bVis
        txtPezza.Enabled = bVis
        txtPezza.Visible = bVis

        lblQta.Visible = bVis
        ' The running total restarts at "0" either way; aggiorna_qta adds to and subtracts from
        ' this text.
        txtQta.Text = "0"
        txtQta.Visible = bVis


    End Sub

    Private Sub init_pezza(ByVal bVis As Boolean)
        pnlPez.Visible = bVis
        ' Clearing the code and bOper_ok lets the next piece code be processed.
        txtPezza.Text = ""
        bOper_ok = False
        txtPezza.Focus()
    End Sub

    Private Sub txtOrd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrd.KeyPress
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
            controlla_codice_ordine()
        End If
    End Sub

    ''' <summary>
    ''' Enter and loss of focus both run the same order check, which also exits while bMsgAttivo is
    ''' True.
    ''' </summary>
    Private Sub txtOrd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrd.LostFocus
        If bMsgAttivo = True Then Exit Sub
        controlla_codice_ordine()
    End Sub

    ' Valore testo protetto per il comando SQL
    Private Function sql_str(ByVal s As String) As String
        ' Doubles each single quote so the value stays inside a '...' literal of the command text,
        ' e.g. a'b becomes a''b.
        Return Replace(s, "'", "''")
    End Function

    Private Sub controlla_codice_ordine()

        Dim k As Integer
        Dim iLun As Integer

        If bMsgAttivo = True Then Exit Sub

        If txtOrd.Text = "" Then Exit Sub
        txtOrd.Text = txtOrd.Text.TrimEnd
        ' Allineamento lunghezza codice articolo
        iLun = 0
        ' The expected code length is the sum of the configured field lengths.
        For k = 0 To iNum_campi - 1
            iLun = iLun + iLuncampo(k)
        Next
        ' A short code is left-padded with zeros and a long one is refused. Example with lengths 6
        ' and 4: "12340001" becomes "0012340001", so the number is "001234" and the line is
        ' "0001".
        If txtOrd.Text.Length < iLun Then
            txtOrd.Text = txtOrd.Text.PadLeft(iLun, "0")
        ElseIf txtOrd.Text.Length <> iLun Then
            Mod_FunzioniGlobali.messaggio("Lunghezza codice ordine errata", "Ordine")
            txtOrd.Text = ""
            txtOrd.Focus()
            Exit Sub
        End If

        sNumOrdine = txtOrd.Text.Substring(0, iLuncampo(0))
        sPrgOrdine = txtOrd.Text.Substring(iLuncampo(0), iLuncampo(1))

        Dim scmd As String
        Dim tb As New MovPalmDataSet

        ' DatiRigoOrdine takes company, order number and order line; its rows come back in
        ' tb.Tab_Appoggio.
        scmd = "DatiRigoOrdine '" & sql_str(Sys.sDitta) & "','" & sql_str(sNumOrdine) & "','" & sql_str(sPrgOrdine) & "'"

        ' Esecuzione query ordine
        If Mod_importazione.esegui_Pull(scmd, tb.Tab_Appoggio) = False Then Exit Sub

        If Mod_FunzioniGlobali.get_nr_righe(tb.Tab_Appoggio) > 0 Then
            txtCons.Text = Mod_FunzioniGlobali.DataGiulianoDa(tb.Tab_Appoggio.Rows(0).Item("DataConsegna").ToString())
            txtCli.Text = tb.Tab_Appoggio.Rows(0).Item("Cliente").ToString()
            txtArt.Text = tb.Tab_Appoggio.Rows(0).Item("Articolo").ToString()
            txtCol.Text = tb.Tab_Appoggio.Rows(0).Item("Colore").ToString()
            txtQtaAss.Text = tb.Tab_Appoggio.Rows(0).Item("Qta").ToString()
            ' The second query refills tb.Tab_Appoggio; the header fields were already copied, so
            ' the order row is no longer needed.
            scmd = "MetriAssRigoOrdine '" & sql_str(Sys.sDitta) & "','" & sql_str(sNumOrdine) & "','" & _
                    sql_str(txtArt.Text) & "','" & sql_str(txtCol.Text) & "'"
            Dim bOK As Boolean = False
            ' If this pull fails, bOK stays False and the order is neither accepted nor cleared.
            If esegui_Pull(scmd, tb.Tab_Appoggio) = True Then
                ' Se estratta riga
                If get_nr_righe(tb.Tab_Appoggio) > 0 Then
                    ' Se valorizzata
                    Try
                        If tb.Tab_Appoggio.Rows(0).Item("QTAASS").ToString.Length > 0 Then
                            ' Test se qta ordine assegnati = qta ordine
                            txtQtaAss.Text = CSng(txtQtaAss.Text) - CType(tb.Tab_Appoggio.Rows(0).Item("QTAASS"), Single)
                            If CSng(txtQtaAss.Text) <= 0 Then
                                Mod_FunzioniGlobali.messaggio("Ordine " & sNumOrdine & " Rigo " & sPrgOrdine & " già assegnati i metri", "Ordine")
                                txtOrd.Text = ""
                                txtOrd.Focus()
                            Else
                                Mod_FunzioniGlobali.messaggio("Ordine " & sNumOrdine & " Rigo " & sPrgOrdine & " già assegnati metri " & tb.Tab_Appoggio.Rows(0).Item(0).ToString, "Ordine")
                                bOK = True
                            End If
                        Else
                            bOK = True
                        End If
                    Catch ex As Exception
                        bOK = True
                    End Try
                Else
                    ' No row for earlier assignments means the order is accepted.
                    bOK = True
                End If
            End If
            ' An accepted order clears the pick list, shows piece entry and locks the order code
            ' while pieces are collected.
            If bOK = True Then
                table.Clear()
                init_ord1(True)
                txtOrd.Enabled = False
                txtPezza.Focus()
            End If
        Else
            Mod_FunzioniGlobali.messaggio("Ordine " & sNumOrdine & " Rigo " & sPrgOrdine & " non trovato", "Ordine")
            txtOrd.Text = ""
            txtOrd.Focus()
        End If
        Cursor.Current = Cursors.Default

    End Sub
    Private Sub txtPezza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPezza.LostFocus

        ' Skips an empty code and a code already handled by Enter; each keypress clears bOper_ok,
        ' so an edited code is checked again when focus is lost.
        If bMsgAttivo = True Then Exit Sub
        If txtPezza.Text = "" Then Exit Sub
        ' Test se non già eseguito
        If bOper_ok = True Then
            Exit Sub
        End If

        test_aggiungi_pezza()


    End Sub

    Private Sub txtPezza_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPezza.KeyPress

        bOper_ok = False

        If Asc(e.KeyChar) <> System.Windows.Forms.Keys.Enter Then
            Exit Sub
        End If
        test_aggiungi_pezza()


    End Sub

    Private Sub test_aggiungi_pezza()

        ' Test se non già eseguito
        bOper_ok = True
        TableRicerca = Nothing
        ' Se pezza già caricata
        If test_esistenza_pezza(txtPezza.Text) = True Then
            Mod_FunzioniGlobali.messaggio("Pezza già prelevata", "Pezza")
            init_pezza(False)
            Exit Sub
        End If

        ' Lets pending screen messages be processed before the remote lookup.
        Application.DoEvents()

        ' Ricerca della pezza in bradaren 
        ' A refused piece closes the piece panel, so no earlier piece is left there to confirm.
        Dim bOk As Boolean
        If ricerca_pezza() = True Then
            ' Controllo articolo colore
            bOk = True
            ' A wrong article always refuses the piece; a wrong colour only asks for confirmation.
            If txtArt.Text <> TableRicerca.Rows(0).Item("Articolo").ToString() Then
                MsgBox("Articolo " & TableRicerca.Rows(0).Item("Articolo").ToString() & vbCrLf & _
                "non appartiene all'ordine", MsgBoxStyle.Critical)
                bOk = False
            ElseIf txtCol.Text <> TableRicerca.Rows(0).Item("Colore").ToString() Then
                If MsgBox("Colore " & TableRicerca.Rows(0).Item("Colore").ToString() & vbCrLf & _
                "non appartiene all'ordine" & vbCrLf & _
                "Confermi ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    bOk = False
                End If
            End If
            If bOk = True Then
                visualizza_pezza(TableRicerca.Rows(0).Item("Pezza").ToString(), _
                                    TableRicerca.Rows(0).Item("Colore").ToString(), _
                                    TableRicerca.Rows(0).Item("Qta").ToString())
            End If

        End If

        ' Leaves the piece panel open only for an accepted piece; either way it clears the code
        ' and bOper_ok.
        init_pezza(bOk)
    End Sub

    Private Sub visualizza_pezza(ByVal sPezza As String, _
                                ByVal sColore As String, _
                                ByVal sMetri As String)

        lblPez.Text = sPezza
        sCol = sColore
        ' Dots become commas, the same form test_metri_pezza and aggiungi_pezza produce.
        sMetri = sMetri.Replace(".", ",")
        txtQtaPez.Text = sMetri
        ' txtQtaPezV keeps the piece's full metres, used as the upper limit and to decide the "S"
        ' flag.
        txtQtaPezV.Text = sMetri
        txtQtaPez.Focus()
        pnlPez.Visible = True

    End Sub

    Private Function test_esistenza_pezza(ByVal scodice As String) As Boolean

        ' Scans the pick list's first column and returns True at the first match; an empty list
        ' gives False.
        If table.Rows.Count = 0 Then Return False
        Dim cod As String
        Dim j As Integer

        For j = 0 To table.Rows.Count - 1
            cod = table.Rows(j).Item(0)
            ' Leading zeros are left out of the match: a scanned piece is kept without them
            ' ("5001"), one from the "?" list with them ("005001").
            If (cod.TrimStart("0"c).Equals(scodice.TrimStart("0"c))) Then
                Return True
            End If
        Next
        Return False

    End Function


    Private Function ricerca_pezza() As Boolean
        Dim bOK As Boolean = False
        Dim sPezza As String

        ' With piece type "A", a code that is not a number is refused before CInt.
        If Sys.sTipoPezza = "A" Then
            If Not IsNumeric(txtPezza.Text) Then
                MsgBox("Pezza non esiste o non è assegnabile", MsgBoxStyle.Critical, "Pezza")
                Return False
            End If
            ' Codifica a 6 cifre
            sPezza = RicodificaPezzeBradaren.codificaPezza(CInt(txtPezza.Text))
        Else
            ' Other piece types are padded to six digits, e.g. "5001" becomes "005001".
            sPezza = txtPezza.Text.PadLeft(6, "0")
        End If
        Dim scmd As String = "PezzaLiberaPerOrdine"

        TableRicerca = New DataTable
        ' PezzaLiberaPerOrdine takes company and piece; a failed pull returns False with no
        ' message from this method.
        If esegui_Pull(scmd & " '" & sql_str(Sys.sDitta) & "','" & sql_str(sPezza) & "'", TableRicerca) = False Then
        Else
            If get_nr_righe(TableRicerca) > 0 Then

                Dim iProg As Long
                ' The result's second column is replaced by the typed code as a number, so leading
                ' zeros drop: "005001" becomes "5001".
                iProg = CInt(txtPezza.Text)
                sPezza = iProg
                TableRicerca.Rows(0).Item(1) = sPezza
                bOK = True
            Else
                MsgBox("Pezza non esiste o non è assegnabile", MsgBoxStyle.Critical, "Pezza")
            End If
            Cursor.Current = Cursors.Default
        End If
        Return bOK

    End Function


    ''' <summary>
    ''' Enter and loss of focus both check the metres.
    ''' </summary>
    Private Sub txtQtaPez_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtaPez.KeyPress
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
            test_metri_pezza()
        End If

    End Sub

    Private Sub txtQtaPez_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtaPez.LostFocus
        test_metri_pezza()

    End Sub

    Private Sub test_metri_pezza()

        If txtQtaPez.Text = "" Then Exit Sub
        Try

            ' test metri pezza <= metri residui
            txtQtaPez.Text = txtQtaPez.Text.Replace(".", ",")

            ' Metres above the piece's full amount are refused and reset to it; e.g. 50 against
            ' 45,5 goes back to 45,5. Conversion errors are shown as exception text.
            If CSng(txtQtaPez.Text) > CSng(txtQtaPezV.Text) Then
                Mod_FunzioniGlobali.messaggio("Metri pezza errati", "Metri pezza")
                txtQtaPez.Text = txtQtaPezV.Text
            End If
        Catch ex As Exception
            Mod_FunzioniGlobali.messaggio(ex.ToString, "")
        End Try

    End Sub

    Private Sub btnOkPez_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOkPez.Click
        ' Empty metres, or metres that are not a number, add nothing. The panel stays open until
        ' a value is entered.
        If Not IsNumeric(txtQtaPez.Text) Then Exit Sub

        aggiungi_pezza(lblPez.Text, sCol, txtQtaPez.Text)
        init_pezza(False)
    End Sub

    ''' <summary>
    ''' Builds a pick list row from the confirmed piece and the order's article.
    ''' </summary>
    Private Sub aggiungi_pezza(ByVal sPezza As String, ByVal sCol As String, ByVal sMetri As String)

        Dim newRow As DataRow = table.NewRow()
        newRow.Item("Pezza") = sPezza
        newRow.Item("Articolo") = txtArt.Text
        newRow.Item("Colore") = sCol
        newRow.Item("Qta") = Replace(sMetri, ".", ",")
        newRow.Item("Stato") = " "
        ' "S" is set when the entered metres text equals the full-piece text, i.e. the whole piece
        ' is taken; otherwise Stato stays blank.
        If txtQtaPez.Text = txtQtaPezV.Text Then
            newRow.Item("Stato") = "S"
        End If
        ' Inserting at index 0 keeps the newest pick at the top of the grid.
        table.Rows.InsertAt(newRow, 0)
        Mod_FunzioniGlobali.abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        Try
            ' Adds the metres to the running total shown in txtQta.
            aggiorna_qta(CSng(sMetri), 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub btnPnl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPnl.Click
        Dim row As DataRow
        Dim num_righe As Integer
        Dim i As Integer
        Dim scmd As String
        Dim iret As Integer
        Dim tb As New MovPalmDataSet
        Dim bInviaDomanda As Boolean

        ' Only the first press, with an empty list, asks for confirmation and queries; later
        ' presses show the list already loaded.
        If TablePezzeDa.Rows.Count = 0 Then
            iret = MessageBox.Show("Confermi ricerca pezze" & vbCrLf & _
                "Articolo " & txtArt.Text & " ?", _
                "Ricerca pezze", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If iret <> System.Windows.Forms.DialogResult.Yes Then
                bInviaDomanda = False
                Exit Sub
            Else
                bInviaDomanda = True
            End If

        Else
            bInviaDomanda = False
        End If

        If bInviaDomanda = True Then
            ' PezzeArtCol takes company, article, colour and the first six characters of the
            ' warehouse box, which must therefore hold at least six characters.
            scmd = "PezzeArtCol '" & sql_str(Sys.sDitta) & "','" & sql_str(txtArt.Text) & "','" & _
                    sql_str(txtCol.Text) & "','" & sql_str(boxMagIn.Text.Substring(0, 6)) & "'"
            ' Esecuzione query

            If esegui_Pull(scmd, tb.Tab_Appoggio) = False Then Exit Sub


            ' Esecuzione query dataset
            If Mod_FunzioniGlobali.get_nr_righe(tb.Tab_Appoggio) > 0 Then
                ' Situazione trovata
                TablePezzeDa.Clear()

                ' inserimento dati in tabella temp
                num_righe = tb.Tab_Appoggio.Rows.Count
                For i = 0 To num_righe - 1

                    row = TablePezzeDa.NewRow()
                    ' Piece codes are built as ricerca_pezza builds them, so the list shows the
                    ' six-digit form; test_esistenza_pezza ignores leading zeros when matching.
                    If Sys.sTipoPezza = "A" Then
                        ' Codifica a 6 cifre
                        row.Item("Pezza") = RicodificaPezzeBradaren.codificaPezza(CInt(tb.Tab_Appoggio.Rows(i).Item("Pezza").ToString))


                    Else
                        row.Item("Pezza") = tb.Tab_Appoggio.Rows(i).Item("Pezza").ToString.PadLeft(6, "0")
                    End If

                    row.Item("Colore") = tb.Tab_Appoggio.Rows(i).Item("Colore").ToString
                    row.Item("Qta") = Replace(tb.Tab_Appoggio.Rows(i).Item("Quantita"), ".", ",")

                    TablePezzeDa.Rows.Add(row)
                Next i
                abilita_pezzeDa(True)
            Else
                ' With no rows the list stays empty, so the next press asks and queries again.
                MsgBox("Non esistono pezze da assegnare" & vbCrLf & _
                        "Articolo " & txtArt.Text, MsgBoxStyle.Critical)
            End If
            Cursor.Current = Cursors.Default

        Else
            abilita_pezzeDa(True)
        End If

    End Sub

    Private Sub btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChiudi.Click
        abilita_pezzeDa(False)
    End Sub

    Private Sub abilita_pezzeDa(ByVal bVis As Boolean)
        ' Swaps between the piece list and the order and pick-list view; the piece panel is hidden
        ' in both.
        pnlOrdine.Visible = Not bVis
        pnlPez.Visible = False
        dg.Visible = Not bVis
        lblQta.Visible = Not bVis
        txtQta.Visible = Not bVis
        dgPezzeDa.Visible = bVis
        btnChiudi.Visible = bVis
    End Sub

    Private Sub dgPezzeDa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPezzeDa.Click
        ' The list comes from an article query, so only the duplicate check and the colour check
        ' are made before the piece panel opens.
        If test_esistenza_pezza(dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 0)) = True Then
            Mod_FunzioniGlobali.messaggio("Pezza " & dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 0) & " già prelevata", "Pezza")

            Exit Sub
        End If
        If txtCol.Text <> dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 1).ToString Then

            If MsgBox("Colore " & dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 1).ToString & vbCrLf & _
            "non appartiene all'ordine" & vbCrLf & _
            "Confermi ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        abilita_pezzeDa(False)
        visualizza_pezza(dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 0), _
        dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 1), _
        dgPezzeDa.Item(dgPezzeDa.CurrentRowIndex, 2))

    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        Dim iResp As Integer

        ' CurrentRowIndex is -1 when the grid has no rows.
        If dg.CurrentRowIndex = -1 Then
            ' Cancellazione riga che non esiste
            MsgBox("Lista di prelievo vuota", MsgBoxStyle.Exclamation, "Cancellazione")
            Exit Sub
        End If
        If table.Rows(dg.CurrentRowIndex).Item(0) = "" Then Exit Sub

        iResp = MessageBox.Show("Eliminare dalla lista " & vbCrLf & _
        "Pezza " & table.Rows(dg.CurrentRowIndex).Item(0) & vbCrLf & _
        "Quantità " & table.Rows(dg.CurrentRowIndex).Item(3) & _
        " ?", "Cancellazione", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If iResp <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If


        ' The quantity is read and taken off the running total before the row is removed.
        aggiorna_qta(-CSng(table.Rows(dg.CurrentRowIndex).Item("Qta")), -1)

        table.Rows.RemoveAt(dg.CurrentRowIndex)
        Mod_FunzioniGlobali.abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)

        ' Rebinding the data source refreshes the grid after the removal.
        dg.DataSource = Nothing
        dg.DataSource = table
        txtPezza.Focus()

    End Sub

    Private Sub aggiorna_qta(ByVal rQta As Single, ByVal iNum As Integer)
        ' Adds rQta to the displayed total; e.g. "0" plus 45,5 gives 45,5, and removing that piece
        ' adds -45,5 and gives 0.
        txtQta.Text = CSng(txtQta.Text) + rQta
    End Sub

    Private Sub btnInvia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInvia.Click

        Dim iret As Integer
        Dim iRigo As Integer
        Dim bErrTX As Boolean = False

        If table.Rows.Count = 0 Then Exit Sub

        ' Sending needs rows and an entry warehouse.
        If boxMagIn.Text = "" Then
            MsgBox("Definire il magazzino di ingresso delle pezze", MsgBoxStyle.Information)
            boxMagIn.Focus()
            Exit Sub
        End If

        iret = MessageBox.Show("Confermi invio dati a Bradaren?", _
             "Invio dati a Bradaren", MessageBoxButtons.YesNo, _
             MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If iret = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        TableRicerca = Nothing
        Cursor.Current = Cursors.WaitCursor


        ' Ciclo per l'invio di tutte le righe
        errDBSql = False
        bErrTX = False
        ' Rows are visited from last to first, which is oldest first since new rows go to index 0.
        ' Deleting the current row leaves the lower indices still to visit unchanged.
        For iRigo = table.Rows.Count - 1 To 0 Step -1

            ' Rows with Stato "A" are not sent.
            If table.Rows(iRigo).Item("Stato").ToString = "A" Then Continue For


            inizializza_dati_bradaren()
            trova_data_ora()
            tipo_operaz_movimento()
            inserisci_siglaMandato()

            txCausale = boxCau.Text.Substring(0, 2)
            txMagIn = boxMagIn.Text.Substring(0, 6)
            txPezza = inserisci_pezza(table.Rows(iRigo).Item("Pezza").ToString)
            txProgrOrdine = sPrgOrdine.ToString.PadLeft(4, "0")

            txFlag1 = "A"

            txFlag2 = table.Rows(iRigo).Item("Stato").ToString
            txOrdineCliente = sNumOrdine.ToString.PadLeft(6, "0")

            txArticolo = table.Rows(iRigo).Item("Articolo").ToString.ToUpper.PadRight(8)
            txColore = table.Rows(iRigo).Item("Colore")
            txQuantita = decodifica_qta(table.Rows(iRigo).Item("Qta"), 8)
            Dim st As String
            st = crea_dati_bradaren("", False)

            ' A row that was sent is deleted; a failed row stays in the list and marks bErrTX.
            If invio_riga_bradaren(st, True, "tx2protex") = True Then
                table.Rows(iRigo).Delete()

            Else
                bErrTX = True
            End If

        Next
        ' binvio_dati_bradaren is True only when every row was sent.
        binvio_dati_bradaren = Not bErrTX


        ' When invio_fine succeeds the form returns to order entry and the piece list is emptied,
        ' so the next order queries again; otherwise the buttons are restored for the rows still
        ' listed.
        If invio_fine() = True Then

            init_ord(False)
            TablePezzeDa.Rows.Clear()
        Else
            ' Ripristino bottoni e focus
            Mod_FunzioniGlobali.abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If

    End Sub

    Private Sub btnDelQtaPez_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelQtaPez.Click
        ' With the metres cleared, btnOkPez adds nothing until a number is entered.
        txtQtaPez.Text = ""
        txtQtaPez.Focus()
    End Sub
End Class
