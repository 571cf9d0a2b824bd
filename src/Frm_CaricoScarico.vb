' Collects beam ("subbio") codes into a local list and sends them to the database in one batch, as
' either a load or an unload depending on idMovSel. In carico mode the supplier controls are
' hidden; in scarico mode a supplier must be validated before codes are accepted. Each code is
' checked with the SubbioGASTest procedure and, if found, inserted at the top of the in-memory
' table bound to dgPrelievo. btnInvia_Click submits every row through SubbioGASUpdate and deletes
' the rows that succeed, so failed rows stay for a later send.
Imports System.Data
Imports System.Drawing

Public Class Frm_CaricoScarico
    ''' <summary>
    ''' Pending rows with columns Subbio and Fornitore, built by crea_table; NewRow is filled by
    ''' aggiungi_valori_riga between NewRow creation and insertion in aggiungi_riga.
    ''' </summary>
    Dim table As System.Data.DataTable
    Dim NewRow As DataRow

    Private Sub Frm_CaricoScarico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape and the menu item both pass the row count and "0" for carico or "1" for scarico
        ' to tasto_indietro.
        If Asc(e.KeyChar) = Keys.Escape Then
            tasto_indietro(table.Rows.Count, IIf(idMovSel = idCarico, "0", "1"))
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_CaricoScarico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ScaleForm(Me) 'setta le dimensioni del form in base alla risoluzione grafica
        Cursor.Current = Cursors.WaitCursor
        Dim addMenu As MenuItem = Mod_Menu_Movimenti.addMenu(Me)
        AddHandler addMenu.Click, AddressOf indietroClick
        Me.Text = IIf(idMovSel = idCarico, "Carico subbi", "Scarico subbi")
        ' inizializza(False) runs before crea_table, so table is still Nothing here; this only
        ' works because the False branch never reads table.
        inizializza(False)
        inizializza_variabili_configurazione_form()
        crea_table()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        tasto_indietro(table.Rows.Count, IIf(idMovSel = idCarico, "0", "1"))
    End Sub

#Region "gestione fornitore"

    Private Sub btnDelFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelFornitore.Click
        txtFornitore.Text = ""
        txtDescrFornitore.Text = ""
        txtFornitore.Focus()
    End Sub

#End Region

#Region "inizializzazione variabili"

    ''' <summary>
    ''' bFlag False passes -1 instead of table.Rows.Count, so it is safe before the table exists;
    ''' True requires the table. txtSubbio is enabled here only in carico mode, while in scarico
    ''' mode test_fornitore enables it after a valid supplier.
    ''' </summary>
    Private Sub inizializza(ByVal bFlag As Boolean)
        If Not bFlag Then
            abilita_remove_invia(False, btnInvia, btnRemove, -1)
        Else
            abilita_remove_invia(True, btnInvia, btnRemove, table.Rows.Count)
        End If
        If idMovSel = idCarico Then
            labFornitore.Visible = False
            txtFornitore.Visible = False
            btnDelFornitore.Visible = False
            txtDescrFornitore.Visible = False
            txtSubbio.Enabled = True
        End If
        txtSubbio.Text = ""
        txtSubbio.Focus()
        bOper_ok = False
    End Sub

#End Region

#Region "funzioni datagrid"
    Private Sub crea_table()
        table = New DataTable
        table.TableName = "table"
        Dim newTableStyle As New DataGridTableStyle
        newTableStyle.MappingName = "table"
        crea_colonna_table(table, newTableStyle, "Subbio", 70)
        ' In carico mode Fornitore gets width 0, but the column still exists, so btnInvia_Click
        ' can read it for every row.
        crea_colonna_table(table, newTableStyle, "Fornitore", IIf(idMovSel = idCarico, 0, 70))
        dgPrelievo.TableStyles.Clear()
        dgPrelievo.TableStyles.Add(newTableStyle)
        dgPrelievo.DataSource = table
        dgPrelievo.Enabled = True
    End Sub

    Private Sub aggiungi_riga()
        If Not ricerca_riga(table, txtSubbio.Text, labSubbio.Text, Fr_carico.txtSubbio) Then
            NewRow = table.NewRow
            aggiungi_valori_riga(txtFornitore.Text, txtSubbio.Text)
            ' Position 0 puts the newest code at the top of the grid.
            table.Rows.InsertAt(NewRow, 0)
            inizializza(True)
        End If
    End Sub

    ''' <summary>
    ''' Values come straight from the text boxes, in the column order set by crea_table: 0 is
    ''' Subbio, 1 is Fornitore.
    ''' </summary>
    Private Sub aggiungi_valori_riga(ByVal sOper As String, ByVal sUbic As String)
        Dim i As Integer = 0
        NewRow(i) = txtSubbio.Text
        i += 1
        NewRow(i) = txtFornitore.Text
        i += 1
    End Sub

#End Region

#Region "Gestione fornitore"
    Private Sub txtFornitore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFornitore.KeyPress
        ' Any key invalidates a previously validated supplier, so an edited code is checked again;
        ' only Enter triggers the check here.
        bOper_ok = False
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        test_fornitore()
    End Sub

    Private Sub txtFornitore_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFornitore.LostFocus
        ' Skipped while a message is shown, on empty text, or when Enter already validated it,
        ' which avoids checking twice when focus moves to txtSubbio.
        If bMsgAttivo Then Exit Sub
        If txtFornitore.Text = "" Then Exit Sub
        If bOper_ok Then Exit Sub
        test_fornitore()
    End Sub

    Private Sub test_fornitore()
        ' Pads to six digits, e.g. "123" becomes "000123"; single quotes are doubled for the SQL
        ' literal. If esegui_Pull fails, the method exits with nothing changed.
        txtFornitore.Text = txtFornitore.Text.PadLeft(6, "0")
        Dim Ds As New MovPalmDataSet
        If Not esegui_Pull("FornitoreTest '" + Sys.sDitta + "','" + txtFornitore.Text.Replace("'", "''") + "'", Ds.Tab_Appoggio) Then Exit Sub
        If get_nr_righe(Ds.Tab_Appoggio) > 0 Then               'codice fornitore esistente
            bOper_ok = True
            ' The description is taken from the ANRAG column of the first returned row.
            txtDescrFornitore.Text = Ds.Tab_Appoggio.Rows(0)("ANRAG")
            txtSubbio.Enabled = True
            txtSubbio.Focus()
        Else
            messaggio("Fornitore " + txtFornitore.Text + " errato", "Codice fornitore")
            txtFornitore.Text = ""
            txtDescrFornitore.Text = ""
            txtFornitore.Focus()
        End If
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "gestione subbio"
    Private Function test_aggiungi_riga() As Boolean
        test_aggiungi_riga = False
        ' And evaluates both sides; in scarico mode an empty supplier blocks the row, in carico
        ' mode it is allowed.
        If idMovSel = idScarico And txtFornitore.Text = "" Then Exit Function
        If txtSubbio.Text = "" Then Exit Function
        test_aggiungi_riga = True
    End Function

    Private Sub txtSubbio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubbio.KeyPress

        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        test_subbio()
    End Sub

    Private Sub txtSubbio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubbio.LostFocus
    End Sub

    Private Sub test_subbio()
        ' Pads to ten digits, e.g. "4521" becomes "0000004521". In scarico mode without a supplier
        ' a valid code is dropped without a message.
        txtSubbio.Text = txtSubbio.Text.PadLeft(10, "0")
        Dim Ds As New MovPalmDataSet
        If Not esegui_Pull("SubbioGASTest '" + Sys.sDitta + "','" + txtSubbio.Text.Replace("'", "''") + "'", Ds.Tab_Appoggio) Then Exit Sub
        If get_nr_righe(Ds.Tab_Appoggio) > 0 Then             'codice univoco esistente
            If test_aggiungi_riga() Then aggiungi_riga()
        Else
            messaggio("Subbio " + txtSubbio.Text + " errato", "Codice subbio")
        End If
        ' Cleared after either outcome so the next code can be entered at once.
        txtSubbio.Text = ""
        txtSubbio.Focus()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "gestione pulsanti"

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The prompt shows the label and column 0 of the selected row; when tasto_rimuovi returns
        ' False nothing else changes.
        If Not tasto_rimuovi(dgPrelievo, table, labSubbio.Text + " " & dgPrelievo.Item(dgPrelievo.CurrentRowIndex, 0)) Then Exit Sub
        inizializza(IIf(table.Rows.Count = 0, False, True))
    End Sub

    Private Sub btnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvia.Click
        If MessageBox.Show("Confermi invio dati Bradaren?", "Invio dati a Bradaren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        errDBSql = False
        ' Iterating backwards keeps indices valid, because Delete on a row still in the Added
        ' state removes it from the collection.
        For k As Integer = table.Rows.Count - 1 To 0 Step -1
            ' Parameters: company, beam, supplier, DataGiulianoA date, and "1" for carico or "0"
            ' for scarico, the reverse of the flag given to tasto_indietro.
            Dim sSql As String = "SubbioGASUpdate '" + Sys.sDitta + "'," _
                                + "'" & CStr(table.Rows(k)("Subbio")).Replace("'", "''") & "'," _
                                & "'" & CStr(table.Rows(k)("Fornitore")).Replace("'", "''") & "'," _
                                & "'" & DataGiulianoA() & "'," _
                                & "'" & IIf(idMovSel = idCarico, "1", "0") & "'"

            ' Up to three attempts per row; the row is deleted on the first success. A False
            ' result or a logged SqlCeException leads to another try, and rows that fail all three
            ' stay in the table.
            For i As Integer = 0 To 2          'invio tre volte in caso di errore SQL di replica
                Try
                    ' A non-empty Cfg.sUrl selects rda.SubmitSql with rdaoledbconnectstring;
                    ' otherwise the procedure runs through eseguiStoredSqlServer.
                    If Cfg.sUrl <> "" Then
                        rda.SubmitSql(sSql, rdaoledbconnectstring)
                        table.Rows(k).Delete()
                        Exit For
                    Else
                        Dim Ds As New MovPalmDataSet
                        If eseguiStoredSqlServer(sSql, Ds.Tab_Appoggio) Then
                            table.Rows(k).Delete()
                            Exit For
                        End If
                    End If
                Catch ex As System.Data.SqlServerCe.SqlCeException
                    Scrivi.WriteLine(Now & " errore invio_riga_bradaren nr. " & ex.NativeError & " - " & ex.ToString())
                End Try
            Next
        Next
        ' Only a fully sent batch resets the form; rebinding through Nothing makes the grid redraw
        ' the emptied table.
        If table.Rows.Count = 0 Then
            inizializza(False)
            dgPrelievo.DataSource = Nothing
            dgPrelievo.DataSource = table
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same completeness rules as test_aggiungi_riga but with messages; this path neither pads the
    ''' code nor checks it with SubbioGASTest.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If idMovSel = idScarico And txtFornitore.Text = "" Then
            MsgBox("Dati incompleti: inserire codice fornitore", vbOKOnly Or vbExclamation, "Errore inserimento dati")
            txtFornitore.Focus()
        ElseIf txtSubbio.Text = "" Then
            MsgBox("Dati incompleti: inserire codice subbio", vbOKOnly Or vbExclamation, "Errore inserimento dati")
            txtSubbio.Focus()
        Else
            aggiungi_riga()
        End If
    End Sub

#End Region
End Class
