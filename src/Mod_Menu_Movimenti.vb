' Takes the user from a chosen operation to the form for one movement type, and back again.
' cerca_movimento fills shared state through cerca_movimenti_abilitati. That state is the per-slot
' enabled flags, codes and descriptions, plus one id variable per movement type, which is -1 when
' absent. It then either shows the movement menu or, when only one movement is enabled, picks it
' and calls apri_movimento. chiudi_movimento closes the form opened for a code, with the operation
' deciding among forms for several codes. trova_menu_precedente and setupMenu both use the
' operation and movement counts to decide which menu is the previous step.
Imports System.Data.sqlserverce
Module Mod_Menu_Movimenti

    ' ABILITA MOVIMENTI ABILITATI
    Public Sub abilita_movimenti()
        Dim i As Integer

        ' Walks every slot from 0 through max_num_movimenti inclusive and stores each enabled
        ' slot's index in the id matching its one-character code; e.g. slot 3 with code "V" sets
        ' idVendita = 3. If two enabled slots share a code, the later index wins, and unknown
        ' codes leave their slot unmapped.
        For i = 0 To max_num_movimenti
            If btipoMovimento(i) = True Then
                If sCodiceTipoMovimento(i).Equals("S") Then
                    idStoccaggio = i
                ElseIf sCodiceTipoMovimento(i).Equals("P") Then
                    idPrelievo = i
                ElseIf sCodiceTipoMovimento(i).Equals("V") Then
                    idVendita = i
                ElseIf sCodiceTipoMovimento(i).Equals("I") Then
                    idInventario = i
                ElseIf sCodiceTipoMovimento(i).Equals("Y") Then
                    idInvio = i
                ElseIf sCodiceTipoMovimento(i).Equals("X") Then
                    idRientroMag = i
                ElseIf sCodiceTipoMovimento(i).Equals("A") Then
                    idAssociazione = i
                ElseIf sCodiceTipoMovimento(i).Equals("O") Then
                    idRientroOrd = i
                ElseIf sCodiceTipoMovimento(i).Equals("T") Then
                    idInvioTess = i
                ElseIf sCodiceTipoMovimento(i).Equals("E") Then
                    idRientroTess = i
                ElseIf sCodiceTipoMovimento(i).Equals("D") Then
                    idInvioOrd = i
                ElseIf sCodiceTipoMovimento(i).Equals("G") Then
                    idDettaglio = i
                ElseIf sCodiceTipoMovimento(i).Equals("N") Then
                    idAssegnazione = i
                ElseIf sCodiceTipoMovimento(i).Equals("0") Then
                    idCarico = i
                ElseIf sCodiceTipoMovimento(i).Equals("1") Then
                    idScarico = i
                ElseIf sCodiceTipoMovimento(i).Equals("R") Then
                    idReso = i
                ElseIf sCodiceTipoMovimento(i).Equals("L") Then
                    idEtichetta = i
                ElseIf sCodiceTipoMovimento(i).Equals("2") Then
                    idLavorazione = i
                End If
            End If
        Next i

    End Sub

    ' APRI MOVIMENTO
    Public Sub apri_movimento()
        ' Resets the wait cursor set by cerca_movimento. Branches are tested in order and the
        ' first match wins, so a return goes to Frm_Resi and otherwise a taglie operation opens
        ' Frm_Taglie whatever the movement. If nothing matches, no form is shown.
        Cursor.Current = Cursors.Default

        If idMovSel = idReso Then

            Fr_resi = New Frm_Resi
            Fr_resi.Show()
        ElseIf idOperazSel = idTaglie Then
            Fr_taglie = New Frm_Taglie
            Fr_taglie.Show()
        ElseIf idMovSel = idInventario Then
            Fr_inventario = New Frm_Inventario
            Fr_inventario.Show()
        ElseIf (idMovSel = idVendita) Or (idMovSel = idAssociazione) Or (idMovSel = idInvioOrd) Then
            Fr_vendita = New Frm_Vendita
            Fr_vendita.Show()
        ElseIf idMovSel = idStoccaggio Then
            Fr_stoccaggio = New Frm_Stoccaggio
            Fr_stoccaggio.Show()
        ElseIf (idMovSel = idPrelievo) Or (idOperazSel = idPezze) And (idMovSel = idInvio) Then
            Fr_prelievo = New Frm_Prelievo
            Fr_prelievo.Show()
        ElseIf (idMovSel = idRientroMag) And (idOperazSel = idScatole) Then
            Fr_rientroscatole = New Frm_RientroScatole
            Fr_rientroscatole.Show()
        ElseIf (idMovSel = idInvio) Or (idMovSel = idRientroMag) Or (idMovSel = idRientroOrd) Or (idOperazSel = idSubbi) And ((idMovSel = idInvioTess) Or (idMovSel = idRientroTess)) Then
            Fr_inviorientro = New Frm_InvioRientro
            Fr_inviorientro.Show()
        ElseIf (idOperazSel = idFilato) And ((idMovSel = idInvioTess) Or (idMovSel = idRientroTess)) Then
            Fr_filatitess = New Frm_FilatiTess
            Fr_filatitess.Show()
        ElseIf (idOperazSel = idFilato) And (idMovSel = idDettaglio) Then
            Fr_dettaglioFilato = New Frm_dettaglioFilato
            Fr_dettaglioFilato.Show()
        ElseIf (idOperazSel = idPezze) And (idMovSel = idDettaglio) Then
            Fr_dettaglio = New Frm_dettaglio
            Fr_dettaglio.Show()
        ElseIf (idMovSel = idEtichetta) Then
            Fr_etichetta = New Frm_Etichetta
            Fr_etichetta.Show()
        ElseIf (idMovSel = idAssegnazione) Then
            ' Scatole gets Frm_Assegnazione; every other operation gets Frm_AssegnDorneren.
            If idOperazSel = idScatole Then
                Fr_assegnazione = New Frm_Assegnazione
                Fr_assegnazione.Show()
            Else
                Fr_assegnDorneren = New Frm_AssegnDorneren
                Fr_assegnDorneren.Show()

            End If
        ElseIf (idMovSel = idCarico) Or (idMovSel = idScarico) Then
            ' Carico and scarico share one form except under idArtCol, which has its own.
            If idOperazSel = idArtCol Then
                Fr_artcol = New Frm_ArtCol
                Fr_artcol.Show()
            Else
                Fr_carico = New Frm_CaricoScarico
                Fr_carico.Show()
            End If


        ElseIf (idMovSel = idLavorazione) Then
            Fr_lavorazioni = New Frm_Lavorazioni
            Fr_lavorazioni.Show()

        End If

    End Sub

    ' CERCA STRUTTURA MOVIMENTO
    Public Sub cerca_movimento()
        ' idMovSel = 0 means no movement is chosen yet, so the enabled list is reloaded for the
        ' current operation and user; otherwise the chosen movement opens directly.
        Cursor.Current = Cursors.WaitCursor
        If idMovSel = 0 Then

            cerca_movimenti_abilitati()

            If iNumMovimenti > 1 Then 'se l'utente può fare più operazioni apre il menu operazioni altrimenti apre il menu setup
                movimento = New Frm_Menu_Movimenti
                movimento.Tipo_operazione.Text = sTitoloOperazione
                Cursor.Current = Cursors.Default
                movimento.Show()
            ElseIf iNumMovimenti = 0 Then
                Cursor.Current = Cursors.Default
                MsgBox("Nessun movimento abilitato per l'operazione scelta", 48)
            Else
                ' Exactly one row was loaded, so at most one id differs from -1 and this fixed
                ' chain only finds it. If that row's code matched no known code, idMovSel stays 0
                ' and apri_movimento can open only the taglie form, which depends on the operation
                ' alone.
                If idInventario <> -1 Then
                    idMovSel = idInventario
                ElseIf idVendita <> -1 Then
                    idMovSel = idVendita
                ElseIf idStoccaggio <> -1 Then
                    idMovSel = idStoccaggio
                ElseIf idPrelievo <> -1 Then
                    idMovSel = idPrelievo
                ElseIf idInvio <> -1 Then
                    idMovSel = idInvio
                ElseIf idRientroMag <> -1 Then
                    idMovSel = idRientroMag
                ElseIf idAssociazione <> -1 Then
                    idMovSel = idAssociazione
                ElseIf idRientroOrd <> -1 Then
                    idMovSel = idRientroOrd
                ElseIf idInvioTess <> -1 Then
                    idMovSel = idInvioTess
                ElseIf idRientroTess <> -1 Then
                    idMovSel = idRientroTess
                ElseIf idInvioOrd <> -1 Then
                    idMovSel = idInvioOrd
                ElseIf idDettaglio <> -1 Then
                    idMovSel = idDettaglio
                ElseIf idAssegnazione <> -1 Then
                    idMovSel = idAssegnazione
                ElseIf idCarico <> -1 Then
                    idMovSel = idCarico
                ElseIf idScarico <> -1 Then
                    idMovSel = idScarico
                ElseIf idReso <> -1 Then
                    idMovSel = idReso
                ElseIf idEtichetta <> -1 Then
                    idMovSel = idEtichetta
                ElseIf idLavorazione <> -1 Then
                    idMovSel = idLavorazione

                End If

                apri_movimento()
            End If
        Else
            apri_movimento()
        End If


    End Sub

    ' CERCA MOVIMENTI ABILITATI
    Public Sub cerca_movimenti_abilitati()
        Dim r As Integer
        Dim MovPalm As New MovPalmDataSet
        Dim TAmovimentiAbilitati As New MovPalmDataSetTableAdapters.Movimenti_AbilitatiTableAdapter
        Dim tabmovimenti As DataTable

        Try
            iNumMovimenti = 0
            ' Reallocated on every call with upper bound max_num_movimenti, so slot indexes from
            ' the database must lie in 0..max_num_movimenti; a larger one raises an exception that
            ' is reported below, leaving later rows unread.
            btipoMovimento = New Boolean(max_num_movimenti) {}
            sCodiceTipoMovimento = New String(max_num_movimenti) {}
            sDescrizioneMovimento = New String(max_num_movimenti) {}

            ' Resets every id to -1 before loading, so movement types missing from the new result
            ' do not carry over from a previous operation.
            inizializza_movimenti()

            ' Loads the enabled movements for the selected operation and user: column 0 is the
            ' slot index, column 1 the type code, column 2 the description.
            TAmovimentiAbilitati.Cerca_movimenti_abilitati(MovPalm.Movimenti_Abilitati, idOperazSel, idUtente)
            tabmovimenti = MovPalm.Movimenti_Abilitati
            If tabmovimenti.Rows.Count <> 0 Then
                For r = 0 To tabmovimenti.Rows.Count - 1
                    btipoMovimento(tabmovimenti.Rows(r).Item(0)) = True
                    sCodiceTipoMovimento(tabmovimenti.Rows(r).Item(0)) = tabmovimenti.Rows(r).Item(1)
                    sDescrizioneMovimento(tabmovimenti.Rows(r).Item(0)) = tabmovimenti.Rows(r).Item(2)
                    ' Counts rows, not distinct slots; cerca_movimento, setupMenu and
                    ' trova_menu_precedente all branch on this count.
                    iNumMovimenti = iNumMovimenti + 1
                Next r

                ' Runs only when rows exist; with none, the ids keep -1 and iNumMovimenti stays 0.
                abilita_movimenti()

            End If
        Catch ex As SqlServerCe.SqlCeException
            ' Both handlers only show the message; counts, arrays and ids keep whatever was set
            ' before the failure.
            MsgBox("cerca_movimenti_abilitati: " & ex.Message)
        Catch ex As Exception
            MsgBox("cerca_movimenti_abilitati: " & ex.Message)
        End Try
        TAmovimentiAbilitati = Nothing
        MovPalm = Nothing
        tabmovimenti = Nothing

    End Sub

    ' CHIUDI MOVIMENTO
    Public Sub chiudi_movimento(ByVal stipo As String)

        Try
            ' Codes are those mapped in abilita_movimenti. Any exception, such as closing a form
            ' variable that was never assigned, is reported through messaggio instead of
            ' propagating to the caller.
            Select Case stipo
                Case "I"
                    Fr_inventario.Close()
                Case "V", "A", "D" 'vendita, associazione a capi specifici, invio in ordinazione
                    Fr_vendita.Close()
                Case "S"
                    Fr_stoccaggio.Close()
                Case "P"
                    Fr_prelievo.Close()
                Case "X" 'rientro da magazzino
                    If idOperazSel = idPezze Or idOperazSel = idSubbi Then
                        Fr_inviorientro.Close()
                    End If
                    If idOperazSel = idScatole Then
                        Fr_rientroscatole.Close()
                    End If
                Case "Y", "O" 'invio in magazzino, rientro da ordinazione
                    Fr_inviorientro.Close()
                Case "T", "E" 'invio in tessitura e rientro da tessitura
                    If idOperazSel = idSubbi Then
                        Fr_inviorientro.Close()
                    End If
                    If idOperazSel = idFilato Then
                        Fr_filatitess.Close()
                    End If
                Case "G" 'dettaglio
                    If idOperazSel = idFilato Then
                        Fr_dettaglioFilato.Close()
                    Else
                        Fr_dettaglio.Close()
                    End If
                Case "L" 'etichetta
                    Fr_etichetta.Close()
                Case "N" 'Assegnazione a cliente
                    If idOperazSel = idScatole Then ' giacenze a scatole
                        Fr_assegnazione.Close()
                    Else 'giacenze a fogli
                        Fr_assegnDorneren.Close()
                    End If
                Case "0", "1" 'Carico e scarico
                    If idOperazSel = idArtCol Then
                        Fr_artcol.Close()
                    Else
                        Fr_carico.Close()
                    End If
                Case "2" 'Lavorazioni
                    Fr_lavorazioni.Close()
                Case "R" 'Resi
                    Fr_resi.Close()

            End Select

        Catch ex As Exception
            messaggio(ex.ToString, "chiudi_movimento")
        End Try

    End Sub

    ' INIZIALIZZA MOVIMENTI
    Private Sub inizializza_movimenti()
        Dim i As Integer
        ' Must run after cerca_movimenti_abilitati allocates the arrays. The -1 set below is the
        ' marker cerca_movimento's priority chain tests for.
        For i = 0 To max_num_movimenti
            btipoMovimento(i) = False
            sCodiceTipoMovimento(i) = ""
            sDescrizioneMovimento(i) = ""
        Next i

        idStoccaggio = -1
        idPrelievo = -1
        idVendita = -1
        idInventario = -1
        idReso = -1
        idRientroMag = -1
        idInvio = -1
        idAssociazione = -1
        idRientroOrd = -1
        idInvioTess = -1
        idRientroTess = -1
        idInvioOrd = -1
        idDettaglio = -1
        idAcquisto = -1
        idAssegnazione = -1
        idEtichetta = -1
        idCarico = -1
        idScarico = -1
        idLavorazione = -1

    End Sub

    ' SETUP MENU
    Public Sub setupMenu(ByRef item As MenuItem)
        ' The label names where the back action leads, matching trova_menu_precedente: one
        ' operation and one movement returns to setup, several operations with one movement to the
        ' operations menu, anything else to the movements menu. E.g. iNumOperazioni = 3 and
        ' iNumMovimenti = 1 gives "Operazioni".
        item.Text = "Movimenti"
        If iNumOperazioni = 1 Then
            If iNumMovimenti = 1 Then
                item.Text = "Setup"
            End If
        Else
            If iNumMovimenti = 1 Then
                item.Text = "Operazioni"
            End If
        End If
    End Sub

    ' AGGIUNGI MENU INDIETRO
    Public Function addMenu(ByRef frm As Form) As MenuItem
        ' Replaces the form's whole menu with a new MainMenu holding only this item, and returns
        ' the item to the caller.
        addMenu = New MenuItem()
        Dim myMenu As New MainMenu
        addMenu.Text = "Indietro"
        myMenu.MenuItems.Add(addMenu)
        frm.Menu = myMenu
    End Function

    ' TORNA AL MENU PRECEDENTE NELL'ALBERO DELLE FORM
    Public Sub trova_menu_precedente(ByVal stipo As String)
        ' With one operation and one movement there is no movement menu to go back to, so idMovSel
        ' is kept and the setup menu is shown. In every other case idMovSel is reset to 0 so the
        ' next cerca_movimento reloads and chooses again. The movement form is closed before a
        ' menu reappears.
        If iNumOperazioni = 1 Then
            If iNumMovimenti = 1 Then
                chiudi_movimento(stipo)
                MenuSet.Show()
            Else
                idMovSel = 0
                chiudi_movimento(stipo)
                movimento.Refresh()
                ' Relies on movimento having been created by cerca_movimento, which happens only
                ' when more than one movement was enabled.
                movimento.Show()

            End If
        Else 'se l'utente può scegliere più operazioni, apro il menu operazioni
            idMovSel = 0
            chiudi_movimento(stipo)
            ' With a single movement, cerca_movimento opened it directly without the movement
            ' menu, so the operations menu is the previous step.
            If iNumMovimenti = 1 Then
                operazione.Refresh()
                operazione.Show()
            Else
                movimento.Refresh()
                movimento.Show()
            End If

        End If

    End Sub

End Module
