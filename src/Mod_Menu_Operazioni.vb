' Loads the operations enabled for the user idUtente into three parallel module-level arrays
' indexed by each operation's numeric id, then derives state from them. cerca_operazioni_abilitate
' reallocates and clears the arrays through inizializza_operazioni, fills them from the query
' result and counts the rows in iNumOperazioni. trova_operazione must run afterwards: it reads the
' arrays and records which operation type is enabled in an id variable and sTitoloOperazione. The
' remaining routines set connection flags and turn the error code iTipoErrore into a message box
' and a Boolean.
Imports MovMag.MovPalmDataSet
Imports System.Data.SqlServerCe
Imports MovMag.MovPalmDataSetTableAdapters

Module Mod_Menu_Operazioni

    ''' <summary>
    ''' Returns True only when the query yields at least one row; with no rows or on any exception
    ''' it returns False, and an exception is reported in a message box.
    ''' </summary>
    Function cerca_operazioni_abilitate() As Boolean

        Dim myOps_ds As New MovPalmDataSet
        Dim i As Integer
        Dim myOpTableAdapter As New MovPalmDataSetTableAdapters.Operazioni_AbilitateTableAdapter
        Dim tmpTable As DataTable
        iNumOperazioni = 0
        cerca_operazioni_abilitate = False
        Try
            ReDim btipoOperazione(max_num_operazioni)
            ReDim sCodiceTipoOperazione(max_num_operazioni)
            ReDim sDescrizioneOperazione(max_num_operazioni)
            inizializza_operazioni()
            ' Column 0 supplies the slot index, column 1 the description and column 2 the code.
            myOpTableAdapter.Cerca_Operazioni_Abilitate(myOps_ds.Operazioni_Abilitate, idUtente)

            tmpTable = myOps_ds.Operazioni_Abilitate
            If tmpTable.Rows.Count <> 0 Then
                For i = 0 To tmpTable.Rows.Count - 1
                    ' For example, a row with id 3 and code P sets slot 3. An id above
                    ' max_num_operazioni raises an index exception that the generic Catch reports.
                    ' A repeated id overwrites its slot but still increments the count.
                    btipoOperazione(CInt(tmpTable.Rows(i).Item(0))) = True
                    sCodiceTipoOperazione(CInt(tmpTable.Rows(i).Item(0))) = CStr(tmpTable.Rows(i).Item(2))
                    sDescrizioneOperazione(CInt(tmpTable.Rows(i).Item(0))) = CStr(tmpTable.Rows(i).Item(1))
                    iNumOperazioni += 1
                Next
                cerca_operazioni_abilitate = True
            End If

        Catch ex As SqlServerCe.SqlCeException
            MsgBox("cerca_operazioni_abilitate: " & ex.Message)

        Catch ex As Exception
            MsgBox("cerca_operazioni_abilitate1: " & ex.Message)

        End Try

        tmpTable = Nothing
        myOps_ds = Nothing
        myOpTableAdapter = Nothing

    End Function

    ''' <summary>
    ''' Resetting every id variable to -1 marks each operation type as absent until trova_operazione
    ''' assigns it.
    ''' </summary>
    Sub inizializza_operazioni()

        Dim i As Integer

        For i = 0 To (max_num_operazioni - 1)
            btipoOperazione(i) = False
            sCodiceTipoOperazione(i) = ""
            sDescrizioneOperazione(i) = ""
        Next

        idPezze = -1
        idCarrelli = -1
        idScatole = -1
        idFilato = -1
        idnumero = -1
        idTaglie = -1
        idSubbi = -1
        idArtCol = -1
        idLavorazioni = -1
    End Sub


    Sub inizializza_variabili_globali()


        bNotification_Close = True
        stato_conn = True
        bConnessione_LAN = True

    End Sub

    ''' <summary>
    ''' Returns False for -1, 5 and 6, and True for every other value, including unlisted codes such
    ''' as 7.
    ''' </summary>
    Function test_Errore_attesa() As Boolean

        test_Errore_attesa = True
        If iTipoErrore = -1 Then
            test_Errore_attesa = False
        ElseIf iTipoErrore = 4 Then
            MsgBox("Errore nella importazione/lettura della tabella Sistema", MsgBoxStyle.Critical, "Tabella Sistema")

        ElseIf iTipoErrore = 2 Then
            MsgBox("Errore nel file di configurazione" & vbCrLf & "Chiamare l'assistenza", MsgBoxStyle.Critical, "File di Configurazione")

        ElseIf iTipoErrore = 3 Then
            MsgBox("Il file MovPalm.sdf non è stato trovato" & vbCrLf & "Chiamare l'assistenza", MsgBoxStyle.Critical, "File sdf")

        ElseIf iTipoErrore = 1 Then
            MsgBox("Errore di sincronizzazione: riavviare il servizio IIS sul server e riprovare", MsgBoxStyle.Critical, "Sincronizzazione")

        ElseIf iTipoErrore = 0 Then
            MsgBox("Errore generico di sincronizzazione", MsgBoxStyle.Critical, "Sincronizzazione")

        ElseIf iTipoErrore = 5 Then '5	movimenti non definiti
            test_Errore_attesa = False
            MsgBox("Nessun movimento definito" & vbCrLf & "Chiamare l'assistenza", MsgBoxStyle.Critical, "Tabella TipoMovimento")

        ElseIf iTipoErrore = 6 Then
            test_Errore_attesa = False
            MsgBox("Nessuna operazione definita" & vbCrLf & "Chiamare l'assistenza", MsgBoxStyle.Critical, "Tabella TipoOperazione")
        End If

    End Function

    ''' <summary>
    ''' Stops at the lowest enabled slot, so only that operation is classified. Codes are matched
    ''' case-sensitively, and an unknown code still returns its index. With no enabled slot, the
    ''' function returns the Integer default 0.
    ''' </summary>
    Function trova_operazione() As Integer

        Dim i As Integer

        For i = 0 To max_num_operazioni
            If btipoOperazione(i) Then
                If sCodiceTipoOperazione(i).Equals("P") Then
                    idPezze = i
                    sTitoloOperazione = "Pezze"
                ElseIf sCodiceTipoOperazione(i).Equals("S") Then
                    idScatole = i
                    sTitoloOperazione = "Scatole"
                ElseIf sCodiceTipoOperazione(i).Equals("C") Then
                    idCarrelli = i
                    sTitoloOperazione = "Capi"
                ElseIf sCodiceTipoOperazione(i).Equals("F") Then
                    idFilato = i
                    sTitoloOperazione = "Filato"
                ElseIf sCodiceTipoOperazione(i).Equals("N") Then
                    idnumero = i
                    sTitoloOperazione = "Numero"
                ElseIf sCodiceTipoOperazione(i).Equals("T") Then
                    idTaglie = i
                    sTitoloOperazione = "Taglie"
                ElseIf sCodiceTipoOperazione(i).Equals("B") Then
                    idSubbi = i
                    sTitoloOperazione = "Subbi"
                ElseIf sCodiceTipoOperazione(i).Equals("A") Then
                    idArtCol = i
                    sTitoloOperazione = "Campionario"
                ElseIf sCodiceTipoOperazione(i).Equals("L") Then 'lavorazioni
                    idLavorazioni = i
                    sTitoloOperazione = "Lavorazioni"
                End If
                trova_operazione = i
                Exit For
            End If
        Next

    End Function

End Module
