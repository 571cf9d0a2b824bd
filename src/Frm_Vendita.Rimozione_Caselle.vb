' Removes a picked item from the pick list on the sale form and handles a few small UI toggles.
' The remove handler first checks that a row is selected and asks for confirmation. For box or
' piece operations it then updates the quantities and either deletes the row from tableReale or
' blanks its first two cells. A forced piece also goes back to the top of tableTeorica. Every
' confirmed removal then refreshes the title and recomputes bTableReale_vuota, which the next
' removal checks first. The other handlers switch grid visibility with the piece-detail box, run
' test_valori on Enter and return focus to txtOper.
Partial Public Class Frm_Vendita
    Inherits System.Windows.Forms.Form



    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        'Leva la riga dalla lista
        Dim bForzata As Boolean = False
        Try
            ' CurrentRowIndex is -1 when no row is selected, so either condition means there is
            ' nothing to remove.
            If dgPrelievoReale.CurrentRowIndex = -1 Or bTableReale_vuota = True Then 'indice di riga dipende da dg che contiene Focus
                MsgBox("Lista di prelievo vuota", MsgBoxStyle.Exclamation, "Cancellazione")
                Exit Sub
            End If
            ' With detail off, dgPrelievoReale is hidden (see chkPezze_CheckStateChanged), so no
            ' piece row can be chosen on screen.
            If chkPezze.Checked = False And idOperazSel = idPezze And Sys.iPezzaAlternativa > 0 Then
                MsgBox("Per rimuovere una pezza abilitare il Dettaglio Pezze", MsgBoxStyle.Exclamation, "Cancellazione")
                Exit Sub
            End If
            cancella_tableRicerca()

            ' A blank first cell marks a slot already cleared by the blanking branch further down,
            ' so there is nothing left to remove.
            If tableReale.Rows(dgPrelievoReale.CurrentRowIndex)(0) = "" Then Exit Sub

            Dim strMessaggio As String = ""
            'controllo se è una pezza forzata
            If idOperazSel = idPezze And Sys.iPezzaAlternativa = 1 Then
                ' Forced pieces are looked up only when iPezzaAlternativa is exactly 1; for other
                ' positive values bForzata stays False and the piece is not returned to
                ' tableTeorica.
                If Not IsNothing(lstForzate) Then
                    For i As Integer = 0 To UBound(lstForzate)
                        If lstForzate(i) = tableReale.Rows(dgPrelievoReale.CurrentRowIndex)("Pezza") Then
                            bForzata = True
                            Exit For
                        End If
                    Next

                End If
            End If

            strMessaggio &= "Eliminare dalla lista " & labOper.Text & " " & tableReale.Rows(dgPrelievoReale.CurrentRowIndex)(0)

            If MessageBox.Show(strMessaggio & "?", "Cancellazione", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then Exit Sub

            ' Other operations skip the quantity and row handling but still get the title refresh
            ' and the empty-list test.
            If idOperazSel = idScatole Or idOperazSel = idPezze Then
                If bListaOff = True Then
                    If bQta_visualizza Then 'qta visibile
                        ' Column 1 of the selected row holds the quantity passed to
                        ' aggiorna_qta_reale along with the total currently shown.
                        aggiorna_qta_reale(CStr(tableReale.Rows(dgPrelievoReale.CurrentRowIndex)(1)), labQtaReale.Text, False)
                    Else
                        'niente qtà
                    End If
                Else
                    'qtà non visibile, perchè risulterebbe sempre 0
                    aggiorna_qta_reale(CStr(tableReale.Rows(dgPrelievoReale.CurrentRowIndex)(1)), labQtaReale.Text, False)
                End If

                If bListaOff = True Then
                    Dim rowSel As DataRow = tableReale.Rows(dgPrelievoReale.CurrentRowIndex)
                    tableReale.Rows.RemoveAt(dgPrelievoReale.CurrentRowIndex)
                    ' Clearing and rebinding DataSource makes the grid redisplay the table after
                    ' the row is removed.
                    dgPrelievoReale.DataSource = Nothing
                    dgPrelievoReale.DataSource = tableReale
                Else
                    'Pezze su SIl , come Accessori
                    If idOperazSel = idPezze And Sys.iPezzaAlternativa > 0 Then
                        Dim rowSel As DataRow = tableReale.Rows(dgPrelievoReale.CurrentRowIndex)
                        aggiorna_qta_ArtCol(rowSel("Qta"), False, rowSel("Articolo"), rowSel("Colore"), rowSel("Bagno"))
                        'aggiorno qtaPrelevata per righe ordini
                        Dim i As Integer
                        ' Exit For leaves i on the order line whose PrgCDI matches column 7 of the
                        ' removed row.
                        For i = 0 To tableRigOrd.Rows.Count - 1
                            If rowSel(7) = (tableRigOrd.Rows(i)("PrgCDI")).ToString Then Exit For
                        Next
                        ' QtaPrel is stored as text, for example "10" minus a piece Qta of 3 is
                        ' written back as "7".
                        tableRigOrd.Rows(i)("QtaPrel") = CStr(CSng(tableRigOrd.Rows(i)("QtaPrel").ToString) - rowSel("Qta"))
                        'rimetto pezza in tableTeorica
                        If bForzata = True Then
                            display_pezze_forzate(1)
                            Dim row As DataRow
                            row = tableTeorica.NewRow
                            row("Pezza") = rowSel("Pezza")
                            row("Qta") = rowSel("Qta")
                            row("Articolo") = rowSel("Articolo")
                            row("Colore") = rowSel("Colore")
                            row("Bagno") = rowSel("Bagno")
                            row("NumOrdine") = rowSel("NumOrdine")
                            row("PrgOrdine") = rowSel("PrgOrdine")
                            row("PrgCDI") = rowSel("PrgCDI")
                            ' InsertAt 0 puts the returned piece at the top of the theoretical
                            ' list.
                            tableTeorica.Rows.InsertAt(row, 0)
                        End If

                        'aggiorno numero pezze
                        labNrPezze.Text = CInt(labNrPezze.Text) - 1

                        'rimuovo riga nella lista reale
                        tableReale.Rows.RemoveAt(dgPrelievoReale.CurrentRowIndex)
                        dgPrelievoReale.DataSource = Nothing
                        dgPrelievoReale.DataSource = tableReale
                    Else
                        ' In this mode the row stays in the table with its first two cells
                        ' emptied, so the slot remains visible and later counts as empty.
                        tableReale.Rows(dgPrelievoReale.CurrentRowIndex)(0) = ""
                        tableReale.Rows(dgPrelievoReale.CurrentRowIndex)(1) = ""
                        dgPrelievoReale.UnSelect(dgPrelievoReale.CurrentRowIndex)
                    End If
                End If

                inizializza1()

            End If

            titolo_prelevate(-1)

            ' Recomputed here because the selection check at the start of this handler relies on
            ' it.
            bTableReale_vuota = test_tabella_reale_vuota(dgPrelievoReale)

        Catch ex As Exception
            MsgBox("Errore: " & ex.ToString)
        End Try

    End Sub

    Private Sub chkPezze_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPezze.CheckStateChanged
        ' The detail box switches between the two pick grids and dgArtCol, so only one view is
        ' shown at a time.
        dgPrelievoTeorico.Visible = chkPezze.Checked
        titolo_lista_teorica.Visible = True
        dgPrelievoReale.Visible = chkPezze.Checked
        dgArtCol.Visible = (chkPezze.Checked = False)

    End Sub

    Private Sub txtQta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQta.KeyPress
        ' Enter triggers test_valori on the typed quantity.
        If Asc(e.KeyChar) = Keys.Enter Then
            test_valori()
        End If

    End Sub

    Private Sub chk1collo_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk1collo.CheckedChanged
        ' The package-change box is offered only when single package is not checked.
        chkCambioCollo.Visible = Not (chk1collo.Checked)
        txtOper.Focus()
    End Sub

    Private Sub chkCambioCollo_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCambioCollo.CheckedChanged
        txtOper.Focus()
    End Sub


End Class
