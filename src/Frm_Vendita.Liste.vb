' Builds and fills the DataTables behind the sale form's picking grids: the theoretical list of
' what a disposition asks for, the real list of what has been picked, the per-article summary and
' the association list. Data comes from command strings such as DispoPezze, run through
' esegui_Pull into the Tab_Appoggio table of a MovPalmDataSet, with every text argument passed
' through sql_valore. The methods share the form-level tables tableTeorica, tableReale,
' tableArtCol and tableRigOrd, so call order matters. The real list sizes itself on the
' theoretical one, and the sold-quantity lookup needs the summary and order tables filled first.
' The layout is chosen by idOperazSel and, for pieces, by Sys.iPezzaAlternativa.
Option Explicit On 

Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Windows.Forms.DatagridTableStyle

Partial Public Class Frm_Vendita
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione Variabili"
#End Region

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside the quoted arguments of the command
    ''' strings built below, e.g. D'ORO becomes D''ORO.
    ''' </summary>
    Private Function sql_valore(ByVal sValore As String) As String
        Return Replace(sValore, "'", "''")
    End Function

    ''' <summary>
    ''' Recreates tableTeorica empty, with a column layout for the current operation, and binds it
    ''' to dgPrelievoTeorico through a table style whose MappingName equals the table name; the grid
    ''' is left disabled until a fill method enables it.
    ''' </summary>
    Private Sub crea_lista_teorica()
        tableTeorica = Nothing
        tableTeorica = New DataTable()
        tableTeorica.TableName = "table_teorica"
        Dim PrelTeoricoStyle As New DataGridTableStyle()
        PrelTeoricoStyle.MappingName = "table_teorica"
        Dim iWidthMaggiore As Integer
        ' In the alternative pieces mode only piece number and quantity get a width; the article,
        ' colour, lot and order keys are added with width 0 and are filled by
        ' riempi_lista_prelievo_teorico and trova_pezze_forzate.
        If idOperazSel = idPezze And Sys.iPezzaAlternativa > 0 Then
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Pezza", 50)
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Qta", 32)
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Articolo", 0)
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Colore", 0)
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Bagno", 0)
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "NumOrdine", 0)
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "PrgOrdine", 0)
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "PrgCDI", 0)
        Else
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Numero", 0)
            ' The code column is 40 wide for idScatole and 50 otherwise, and its header is
            ' whatever labOper shows at the time of the call.
            iWidthMaggiore = CInt(IIf(idOperazSel = idScatole, 40, 50))
            crea_colonna_table(tableTeorica, PrelTeoricoStyle, labOper.Text, iWidthMaggiore)

            crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Qta", 32)
            If idOperazSel = idScatole Then
                crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Partita", 0)
                crea_colonna_table(tableTeorica, PrelTeoricoStyle, "Nazione", 0)
            End If
        End If

        dgPrelievoTeorico.TableStyles.Clear()
        dgPrelievoTeorico.TableStyles.Add(PrelTeoricoStyle)
        dgPrelievoTeorico.DataSource = tableTeorica

        dgPrelievoTeorico.Enabled = False
    End Sub

    ''' <summary>
    ''' Recreates tableReale and binds it, enabled, to dgPrelievoReale. Outside the alternative
    ''' pieces layout it reads tableTeorica.Rows.Count, so tableTeorica must already exist;
    ''' riempi_lista_prelievo_teorico_vuota and the first branch of riempi_lista_prelievo_teorico
    ''' set it before calling here.
    ''' </summary>
    Private Sub crea_lista_reale()
        tableReale = Nothing
        tableReale = New DataTable()
        tableReale.TableName = "table_reale"
        Dim PrelRealeStyle As New DataGridTableStyle()
        PrelRealeStyle.MappingName = "table_reale"
        If idOperazSel = idPezze And Sys.iPezzaAlternativa > 0 Then
            crea_colonna_table(tableReale, PrelRealeStyle, "Pezza", 50)
            crea_colonna_table(tableReale, PrelRealeStyle, "Qta", 32)
            crea_colonna_table(tableReale, PrelRealeStyle, "Articolo", 0)
            crea_colonna_table(tableReale, PrelRealeStyle, "Colore", 0)
            crea_colonna_table(tableReale, PrelRealeStyle, "Bagno", 0)
            crea_colonna_table(tableReale, PrelRealeStyle, "NumOrdine", 0)
            crea_colonna_table(tableReale, PrelRealeStyle, "PrgOrdine", 0)
            crea_colonna_table(tableReale, PrelRealeStyle, "PrgCDI", 0)
        Else
            crea_colonna_table(tableReale, PrelRealeStyle, labOper.Text, 50)
            crea_colonna_table(tableReale, PrelRealeStyle, "Qta", 32)
            If idOperazSel = idScatole Then
                crea_colonna_table(tableReale, PrelRealeStyle, "CambioCollo", 0)
            End If
            'Nuova ----------------------------------------------------------------------
            Dim I As Integer
            Dim J As Integer
            Dim Riga As DataRow
            ' Adds one blank row per theoretical row, with the code and quantity columns set to
            ' empty text; with 3 theoretical rows the real grid opens with 3 empty rows. Inserting
            ' at index 0 makes no difference while all rows are identical.
            For I = 0 To tableTeorica.Rows.Count - 1
                Riga = tableReale.NewRow
                For J = 0 To 1
                    Riga(J) = ""
                Next
                tableReale.Rows.InsertAt(Riga, 0)
            Next
        End If

        dgPrelievoReale.TableStyles.Clear()
        dgPrelievoReale.TableStyles.Add(PrelRealeStyle)
        dgPrelievoReale.DataSource = tableReale

        dgPrelievoReale.Enabled = True
    End Sub

    ''' <summary>
    ''' Replaces tableReale with the association layout and binds it to dgAssociazione instead of
    ''' dgPrelievoReale; the Pezza column exists only for idPezze, so other operations get just
    ''' Quantita.
    ''' </summary>
    Private Sub abilita_lista_associazione()
        bcreateTabelle = True
        tableReale = New DataTable()
        tableReale.TableName = "table_reale"
        Dim PrelRealeStyle As New DataGridTableStyle()
        PrelRealeStyle.MappingName = "table_reale"
        If idOperazSel = idPezze Then
            crea_colonna_table(tableReale, PrelRealeStyle, "Pezza", 50)
        End If
        crea_colonna_table(tableReale, PrelRealeStyle, "Quantita", 45)

        dgAssociazione.TableStyles.Clear()
        dgAssociazione.TableStyles.Add(PrelRealeStyle)
        dgAssociazione.DataSource = tableReale

        dgAssociazione.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the form to an empty pick: the theoretical list is built first because
    ''' crea_lista_reale sizes itself on it, then both quantity labels are zeroed and bListaOff is
    ''' set.
    ''' </summary>
    Private Sub riempi_lista_prelievo_teorico_vuota()
        bcreateTabelle = True
        crea_lista_teorica()
        crea_lista_reale()
        Me.labQtaTeorica.Text = "0"
        Me.labQtaReale.Text = "0"
        bListaOff = True
    End Sub

    'Riempe la lista teorica con la lista che arriva dal pc
    Private Sub riempi_lista_prelievo_teorico(ByVal ds As MovPalmDataSet)
        Dim i As Integer
        Dim p As Integer
        Dim RigaProd As DataRow        'Dichiarazione della riga
        Dim sArtProd As String
        Dim sColProd As String
        Dim sBagnoProd As String
        Dim sPezzaProd As String
        Dim sqtaProd As String

        Dim Sigla As String
        Dim Kg As String

        Dim fQta, fTotTeorico As Single
        bcreateTabelle = True

        ' ds.Tab_Appoggio must already hold the rows returned for the disposition. The MappingName
        ' matches that table's name so the style applies when the grid is bound straight to it in
        ' the first branch.
        Dim PrelTeoricoStyle As New DataGridTableStyle()
        PrelTeoricoStyle.MappingName = "Tab_Appoggio"

        Sigla = ""
        Kg = ""
        bPezzeForzate = False
        ' First branch, idScatole or pieces without the alternative mode: Sigla and Kg name the
        ' source columns for the code and the weight, which configura_colonna_datagrid shows under
        ' the labOper header and Qta.
        If idOperazSel = idScatole Or (idOperazSel = idPezze And Sys.iPezzaAlternativa = 0) Then
            If idOperazSel = idScatole Then
                Sigla = "KEYSDI"
                Kg = "KGNETTO"
            Else
                Sigla = "PEZZAFRDI2"
                Kg = "FINITOMT"
            End If
            configura_colonna_datagrid(PrelTeoricoStyle, Sigla, labOper.Text, 50)
            configura_colonna_datagrid(PrelTeoricoStyle, Kg, "Qta", 32)

            dgPrelievoTeorico.TableStyles.Clear()
            dgPrelievoTeorico.TableStyles.Add(PrelTeoricoStyle)

            ' Normalises each code in place through an integer, dropping leading zeros: "000123"
            ' becomes "123". With Sys.sTipoPezza = "A" a piece code is first passed through
            ' RicodificaPezzeBradaren.codificaPezza; a code that does not convert makes CInt
            ' throw.
            For i = 0 To ds.Tables("Tab_Appoggio").Rows.Count - 1
                sPezzaProd = CType(ds.Tables("Tab_Appoggio").Rows(i).Item(Sigla), String) 'numero di pezza di stringa
                If idOperazSel = idPezze Then
                    If Sys.sTipoPezza = "A" Then
                        p = CInt(RicodificaPezzeBradaren.codificaPezza(sPezzaProd))
                    Else
                        p = CInt(sPezzaProd)
                    End If
                    sPezzaProd = CStr(p)
                ElseIf idOperazSel = idScatole Then
                    p = CInt(sPezzaProd)
                    sPezzaProd = CStr(p)
                End If
                ds.Tables("Tab_Appoggio").Rows(i).Item(Sigla) = sPezzaProd
            Next i 'fine del for che riempe la griglia con dati presi da PC
            ' The grid and tableTeorica now reference the same Tab_Appoggio table, so changes
            ' through one are seen by the other; crea_lista_reale then creates one blank real row
            ' per theoretical row.
            dgPrelievoTeorico.DataSource = ds.Tables("Tab_Appoggio")
            dgPrelievoTeorico.Enabled = True
            tableTeorica = CType(ds.Tables("Tab_Appoggio"), DataTable)
            titolo_lista_teorica.Text = tableTeorica.Rows.Count.ToString & " da prelevare"
            crea_lista_reale()
            ' Sums the Kg column as Single into the theoretical total: rows of 12.5 and 7.5 give
            ' 20. Each value must convert to Single.
            fTotTeorico = 0
            If idOperazSel = idScatole Or idOperazSel = idPezze Then
                For i = 0 To tableTeorica.Rows.Count - 1
                    fQta = CType(tableTeorica.Rows(i).Item(Kg), Single)
                    fTotTeorico = fTotTeorico + fQta
                Next
            End If

            labQtaTeorica.Text = fTotTeorico

        ElseIf idOperazSel = idPezze And Sys.iPezzaAlternativa > 0 Then
            tableArtCol = Nothing
            tableArtCol = New DataTable()
            tableArtCol.TableName = "table_ArtCol"
            Dim ArtColStyle As New DataGridTableStyle()
            ArtColStyle.MappingName = "table_ArtCol"
            crea_colonna_table(tableArtCol, ArtColStyle, "Nr.", 20)
            crea_colonna_table(tableArtCol, ArtColStyle, "Qta", 32)
            crea_colonna_table(tableArtCol, ArtColStyle, "Prel", 32)
            crea_colonna_table(tableArtCol, ArtColStyle, "Articolo", 65)
            crea_colonna_table(tableArtCol, ArtColStyle, "Colore", 40)
            crea_colonna_table(tableArtCol, ArtColStyle, "Bagno", 40)
            sArtProd = ""
            sColProd = ""
            sBagnoProd = ""
            For i = 0 To ds.Tables("Tab_Appoggio").Rows.Count - 1
                If ds.Tables("Tab_Appoggio").Rows(i).Item("Articolo").ToString = sArtProd And ds.Tables("Tab_Appoggio").Rows(i).Item("Colore").ToString = sColProd And ds.Tables("Tab_Appoggio").Rows(i).Item("Bagno").ToString = sBagnoProd Then
                    sqtaProd = ds.Tables("Tab_Appoggio").Rows(i).Item("Qta").ToString
                    ' A repeat of the previous key passes its Qta and the last summary row's Qta
                    ' to aggiorna_qta_reale instead of adding a row.
                    aggiorna_qta_reale(sqtaProd, tableArtCol.Rows(tableArtCol.Rows.Count - 1).Item("Qta"), True)
                Else
                    RigaProd = tableArtCol.NewRow
                    ' Nr. and Prel start at "0" and empty; trova_quantita_vendute later
                    ' accumulates sold pieces and quantities into them.
                    RigaProd("Nr.") = "0" 'resetta
                    RigaProd("Qta") = ds.Tables("Tab_Appoggio").Rows(i).Item("Qta")
                    RigaProd("Prel") = ""
                    RigaProd("Articolo") = ds.Tables("Tab_Appoggio").Rows(i).Item("Articolo")
                    RigaProd("Colore") = ds.Tables("Tab_Appoggio").Rows(i).Item("Colore")
                    RigaProd("Bagno") = ds.Tables("Tab_Appoggio").Rows(i).Item("Bagno")
                    tableArtCol.Rows.Add(RigaProd)
                End If
                sArtProd = ds.Tables("Tab_Appoggio").Rows(i).Item("Articolo").ToString
                sColProd = ds.Tables("Tab_Appoggio").Rows(i).Item("Colore").ToString
                sBagnoProd = ds.Tables("Tab_Appoggio").Rows(i).Item("Bagno").ToString
            Next i

            dgArtCol.TableStyles.Clear()
            dgArtCol.TableStyles.Add(ArtColStyle)
            dgArtCol.DataSource = tableArtCol
            dgArtCol.Enabled = True

            ' tableRigOrd keeps the order rows, whose QtaPrel column trova_quantita_vendute
            ' updates, so it must be set before that call.
            tableRigOrd = ds.Tables("Tab_Appoggio")

            ' Mode 1 counts what was already sold, then trova_pezze_forzate rebuilds the
            ' theoretical list with the unsold pieces of the disposition.
            If Sys.iPezzaAlternativa = 1 Then
                trova_quantita_vendute()
                crea_lista_reale()
                labNrPezze.Visible = True
                trova_pezze_forzate()
            ElseIf Sys.iPezzaAlternativa = 2 Then
                crea_lista_reale()
                crea_lista_teorica()
                labNrPezze.Text = "0"
                For i = 0 To ds.Tables("Tab_Appoggio").Rows.Count - 1
                    RigaProd = tableTeorica.NewRow
                    sPezzaProd = CType(ds.Tables("Tab_Appoggio").Rows(i).Item("Pezza"), String) 'numero di pezza di stringa
                    If Sys.sTipoPezza = "A" Then
                        p = CInt(RicodificaPezzeBradaren.codificaPezza(sPezzaProd))
                    Else
                        p = CInt(sPezzaProd)
                    End If
                    sPezzaProd = CStr(p)
                    RigaProd("Pezza") = sPezzaProd
                    ' The decimal point is turned into a comma, so 12.5 is stored as 12,5.
                    RigaProd("Qta") = Replace(CStr(ds.Tables("Tab_Appoggio").Rows(i).Item("Qta")), ".", ",")
                    RigaProd("Articolo") = ds.Tables("Tab_Appoggio").Rows(i).Item("Articolo")
                    RigaProd("Colore") = ds.Tables("Tab_Appoggio").Rows(i).Item("Colore")
                    RigaProd("Bagno") = ds.Tables("Tab_Appoggio").Rows(i).Item("Bagno")
                    RigaProd("NumOrdine") = ds.Tables("Tab_Appoggio").Rows(i).Item("NumOrdine")
                    RigaProd("PrgOrdine") = ds.Tables("Tab_Appoggio").Rows(i).Item("PrgOrdine")
                    RigaProd("PrgCDI") = ds.Tables("Tab_Appoggio").Rows(i).Item("PrgCDI")
                    tableTeorica.Rows.Add(RigaProd)
                Next i 'fine del for che riempe la griglia artcol
                dgPrelievoTeorico.Enabled = True
            End If
        End If

        ' Both branches end with the real total at zero and bListaOff cleared, whereas the empty
        ' fill sets bListaOff.
        labQtaReale.Text = "0"
        bListaOff = False
    End Sub

    ''' <summary>
    ''' Rebuilds tableTeorica from the DispoPezze2 result, keeping only pieces whose PezzaVenduta is
    ''' blank, and records their normalised numbers in lstForzate. iNrPezzeForzate first holds the
    ''' row count that drives the loop, then the number kept: 5 rows with 2 sold end at 3. When no
    ''' row comes back, lstForzate is left as it was.
    ''' </summary>
    Private Sub trova_pezze_forzate()
        Dim Pezza, p As Integer
        Dim RigaProd As DataRow
        Dim sPezzaProd As String
        crea_lista_teorica()
        Dim T_dispo As New MovPalmDataSet

        ' On a failed pull the method returns with tableTeorica just rebuilt and empty, without
        ' calling display_pezze_forzate or resetting the cursor.
        If esegui_Pull("DispoPezze2 '" & sql_valore(Sys.sDitta) & "','" & sql_valore(Dsp.sSigla) & "','" & sql_valore(Dsp.sDisposizione) & "'", T_dispo.Tab_Appoggio) = False Then Exit Sub
        iNrPezzeForzate = CInt(get_nr_righe(T_dispo.Tab_Appoggio))
        If iNrPezzeForzate > 0 Then
            Dim Indice As Integer = 0
            For Pezza = 0 To iNrPezzeForzate - 1
                If T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("PezzaVenduta").ToString.Trim = "" Then
                    RigaProd = tableTeorica.NewRow
                    sPezzaProd = CType(T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("Pezza"), String) 'numero di pezza di stringa
                    If Sys.sTipoPezza = "A" Then
                        p = CInt(RicodificaPezzeBradaren.codificaPezza(sPezzaProd))
                    Else
                        p = CInt(sPezzaProd)
                    End If
                    sPezzaProd = CStr(p)
                    RigaProd("Pezza") = sPezzaProd
                    RigaProd("Qta") = Replace(CStr(T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("Qta")), ".", ",")
                    RigaProd("Articolo") = T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("Articolo")
                    RigaProd("Colore") = T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("Colore")
                    RigaProd("Bagno") = T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("Bagno")
                    RigaProd("NumOrdine") = T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("NumOrdine")
                    RigaProd("PrgOrdine") = T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("PrgOrdine")
                    RigaProd("PrgCDI") = T_dispo.Tables("Tab_Appoggio").Rows(Pezza).Item("PrgCDI")
                    tableTeorica.Rows.Add(RigaProd)
                    ' The array grows by one slot per kept piece, so its upper bound always equals
                    ' the index just written.
                    ReDim Preserve lstForzate(Indice)
                    lstForzate(Indice) = CInt(sPezzaProd)
                    Indice += 1
                End If
            Next
            iNrPezzeForzate = Indice
            dgPrelievoTeorico.Enabled = True
        End If
        ' display_pezze_forzate(0) runs even when no piece was kept.
        display_pezze_forzate(0)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Picks the command for the current operation, loads its rows into ds.Tab_Appoggio and returns
    ''' True only when at least one row came back; a failed pull returns False at once. For
    ''' idAssociazione it also takes article and colour from the first row and shows its SOMMA in
    ''' labMtDispo.
    ''' </summary>
    Private Function ricerca_disposizione(ByVal ds As MovPalmDataSet) As Boolean
        Dim bRit As Boolean = False
        Dim strQuery As String
        If idOperazSel = idScatole Then  'if usato per  i prelievi da magazzino scatole
            strQuery = "DispoScatole '" & sql_valore(Sys.sDitta) & "','" & sql_valore(Dsp.sSigla) & "','" & sql_valore(Dsp.sDisposizione) & "'"
        ElseIf idOperazSel = idPezze Then  'if usato per  i prelievi da magazzino pezze 
            If idMovSel = idAssociazione Then
                ' The association variant passes two further arguments, Dsp.sTipoRec and
                ' Dsp.sprgDFM.
                strQuery = "DispoPezzeAss '" & sql_valore(Sys.sDitta) & "','" & sql_valore(Dsp.sSigla) & "','" & sql_valore(Dsp.sDisposizione) & "','" & sql_valore(Dsp.sTipoRec) & "','" & sql_valore(Dsp.sprgDFM) & "'"
            Else
                strQuery = "DispoPezze '" & sql_valore(Sys.sDitta) & "','" & sql_valore(Dsp.sSigla) & "','" & sql_valore(Dsp.sDisposizione) & "'"
            End If
        Else    'if usato per  i prelievi da magazzino filati   
            ' Any operation other than idScatole and idPezze uses DispoFilati.
            strQuery = "DispoFilati '" & sql_valore(Sys.sDitta) & "','" & sql_valore(Dsp.sSigla) & "','" & sql_valore(Dsp.sDisposizione) & "'"
        End If

        If esegui_Pull(strQuery, ds.Tab_Appoggio) = False Then Exit Function
        If get_nr_righe(ds.Tab_Appoggio) > 0 Then
            If idMovSel = idAssociazione Then
                sArticolo = CStr(ds.Tab_Appoggio.Rows(0).Item("ARTICOLO"))
                sColore = CStr(ds.Tab_Appoggio.Rows(0).Item("COLORE"))
                labMtDispo.Text = CStr(ds.Tab_Appoggio.Rows(0).Item("SOMMA"))
            End If
            bRit = True
        End If
        Cursor.Current = Cursors.Default
        Return bRit
    End Function

    ''' <summary>
    ''' Loads the quantities already sold for the disposition (DispoPezze1) and applies them twice:
    ''' to the tableArtCol summary and the labNrPezze count, then to the QtaPrel of the order rows
    ''' in tableRigOrd. Both tables must be filled by riempi_lista_prelievo_teorico first.
    ''' </summary>
    Private Sub trova_quantita_vendute()
        Dim Dispo As New MovPalmDataSet
        Dim i, J, iRigaOrd As Integer
        Dim T_RecOrd As DataTable
        If esegui_Pull("DispoPezze1 '" & sql_valore(Sys.sDitta) & "','" & sql_valore(Dsp.sSigla) & "','" & sql_valore(Dsp.sDisposizione) & "'", _
        Dispo.Tab_Appoggio) = False Then Exit Sub
        labNrPezze.Text = "0"
        If get_nr_righe(Dispo.Tab_Appoggio) > 0 Then
            T_RecOrd = Dispo.Tables("Tab_Appoggio")
            For i = 0 To T_RecOrd.Rows.Count - 1
                ' Each sold row goes to the first summary row with the same article, colour and
                ' lot; the Exit For keeps it from being counted twice.
                For J = 0 To tableArtCol.Rows.Count - 1
                    If (T_RecOrd.Rows(i).Item("Articolo").ToString = tableArtCol.Rows(J).Item("Articolo").ToString And _
                    T_RecOrd.Rows(i).Item("Colore").ToString = tableArtCol.Rows(J).Item("Colore").ToString And _
                    T_RecOrd.Rows(i).Item("Bagno").ToString = tableArtCol.Rows(J).Item("Bagno").ToString) Then 'TROVATA LA RIGA
                        Dim sQta As String = T_RecOrd.Rows(i).Item("Qta").ToString
                        Dim sTotRealeTemp As String = CType(tableArtCol.Rows(J).Item("Prel"), String)
                        ' aggiorna_qta_reale gets the amount first and the running total second,
                        ' and the total is written back to Prel; the next call uses the same order
                        ' to add NrPezze into Nr.
                        aggiorna_qta_reale(sQta, sTotRealeTemp, True)
                        tableArtCol.Rows(J).Item("Prel") = sTotRealeTemp

                        sTotRealeTemp = T_RecOrd.Rows(i).Item("NrPezze").ToString
                        sQta = CType(tableArtCol.Rows(J).Item("Nr."), String)
                        aggiorna_qta_reale(sTotRealeTemp, sQta, True)
                        tableArtCol.Rows(J).Item("Nr.") = sQta

                        ' labNrPezze keeps a running count of sold pieces: starting at 0, rows of
                        ' 2 and 3 pieces show 5.
                        labNrPezze.Text = CStr(CDbl(labNrPezze.Text) + CInt(T_RecOrd.Rows(i).Item("NrPezze").ToString))
                        Exit For
                    End If
                Next
            Next
            For i = 0 To T_RecOrd.Rows.Count - 1
                iRigaOrd = -1
                ' J stops on the first row with the same article, colour and lot that still has
                ' room. iRigaOrd remembers the last such row already full, which takes the
                ' quantity when none has room. J reaches Rows.Count only when no order row
                ' matches.
                For J = 0 To tableRigOrd.Rows.Count - 1
                    If (T_RecOrd.Rows(i).Item("Articolo").ToString = tableRigOrd.Rows(J).Item("Articolo").ToString And _
                       T_RecOrd.Rows(i).Item("Colore").ToString = tableRigOrd.Rows(J).Item("Colore").ToString And _
                       T_RecOrd.Rows(i).Item("Bagno").ToString = tableRigOrd.Rows(J).Item("Bagno").ToString) Then 'TROVATA LA RIGA
                        ' A row has room while QtaPrel is below Qta; both are read as text and
                        ' converted to Single, so each must hold a number.
                        If CType(tableRigOrd.Rows(J).Item("QtaPrel").ToString, Single) < CType(tableRigOrd.Rows(J).Item("Qta").ToString, Single) Then
                            Exit For
                        Else
                            iRigaOrd = J
                        End If
                    End If
                Next
                ' Example: two matching order rows with Qta 10 and 5 and QtaPrel 10 and 5 leave J
                ' at Rows.Count and iRigaOrd at 1, so row 1 takes the sold quantity even though it
                ' is already full.
                If J = tableRigOrd.Rows.Count And iRigaOrd <> -1 Then J = iRigaOrd
                If J <> -1 And J <> tableRigOrd.Rows.Count Then       'TROVATA LA RIGA
                    Dim sQta As String = T_RecOrd.Rows(i).Item("Qta").ToString
                    Dim sTotRealeTemp As String = CType(tableRigOrd.Rows(J).Item("QtaPrel"), String)
                    aggiorna_qta_reale(sQta, sTotRealeTemp, True)
                    tableRigOrd.Rows(J).Item("QtaPrel") = sTotRealeTemp
                Else
                    ' A sold row with no matching order row only raises a warning and nothing is
                    ' recorded for it.
                    MsgBox("Attenzione: Articolo " & T_RecOrd.Rows(i).Item("Articolo").ToString & " - Colore " & T_RecOrd.Rows(i).Item("Colore").ToString & " - Bagno " & T_RecOrd.Rows(i).Item("Bagno").ToString & vbCrLf & " venduto " & T_RecOrd.Rows(i).Item("Qta").ToString & " kg) ma non appartiene alla disposizione", MsgBoxStyle.Exclamation, "")
                End If
            Next
        End If
        Cursor.Current = Cursors.Default
    End Sub

#Region "creamenu"

    ''' <summary>
    ''' Goes back to the previous menu with "V"; when bTableReale_vuota is False it asks first and
    ''' stays on the form unless the user answers Yes, which is also the default button.
    ''' </summary>
    Private Sub indietro()

        If bTableReale_vuota = False Then
            Dim msg As DialogResult = MessageBox.Show("Ci sono dei movimenti da inviare: uscire lo stesso?", "Conferma Uscita", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If msg = DialogResult.Yes Then
                trova_menu_precedente("V")
            End If
        Else
            trova_menu_precedente("V")
        End If

    End Sub

#End Region

End Class
