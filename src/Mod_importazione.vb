' Keeps a local SQL Server CE database in step with a remote source: it builds the schema, empties
' and refills groups of tables, reads the single-row Sistema settings into Sys, and sends text
' rows to a stored procedure. When Cfg.sUrl is set, data moves through the rda object (Pull,
' SubmitSql) with rdaoledbconnectstring; when it is empty, importaTabellaSqlServer and
' eseguiStoredSqlServer do the work. A reload runs cancella_dati and then crea_dati with the same
' itipo. salva_file_sdf copies the database file first, so recupera_file_sdf can restore it if the
' import fails. The methods share the module-level conn and the flags bOpImporta,
' bImporta_Tabelle, binvio_dati_bradaren, berroreInvio and Numero_errore. Rows that cannot be sent
' are queued in ConnessioneAssenteBradaren and resent later by invia_dati_a_Bradaren.
Imports System.Data.SqlServerCe

Module Mod_importazione

    ''' <summary>
    ''' Creates an empty database file at Cfg.sDblocale and then builds its tables; it returns True
    ''' once crea_tabelle_sdf comes back, and an exception from CreateDatabase reaches the caller.
    ''' </summary>
    Public Function crea_file_sdf()
        ' SqlCeEngine.CreateDatabase needs the target file not to exist yet.
        Dim objconn As New SqlCeEngine(Cfg.sDblocale)
        objconn.CreateDatabase()
        crea_tabelle_sdf()
        Return True
    End Function
    ''' <summary>
    ''' Runs every CREATE TABLE on one connection opened here, in the order shown; the first
    ''' statement that throws skips all the later ones. No table gets a key, and only a few columns
    ''' are marked NOT NULL.
    ''' </summary>
    Public Sub crea_tabelle_sdf()
        Dim strSQL As String
        Dim Cmd As SqlCeCommand
        Dim cn As New SqlCeConnection(Cfg.sDblocale)
        cn.Open()
        Try
            ' Sistema is read back by leggi_tabella_sistema, which uses only its first row.
            strSQL = "Create Table Sistema (Ditta nvarchar(10),Sigla nvarchar(10),TipoPezza nvarchar(1)," & _
                     "Data_aggiornamento nvarchar(20),Aggiornamento int,Articoli_Bradaren smallint," & _
                     "Colori_Bradaren smallint,Controllo_Attivato int,PezzaVecchia smallint,BarcodePezza bit," & _
                     "BarcodeUbicazione bit,CausaleConsumo nchar(2),PezzaAlternativa tinyint,PrelievoChkDispo bit,VenditaPezzePerc real," & _
                     "PezzaDa8a7 bit,InvioFilatiTess tinyint)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE A_Articoli (idArticolo int ,CodiceArticolo nchar(10),DescrizioneArticolo nvarchar(30)," & _
                     "idFamiglia int)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE A_Causali (idCausale int,CodiceCausale nchar(2),DescrizioneCausale nvarchar(40))"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE A_Colori(idColore int,CodiceColore nchar(10),DescrizioneColore nvarchar(40),idArticolo int)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE A_Famiglie (idFamiglia int,CodiceFamiglia nchar(8),DescrizioneFamiglia nvarchar(30))"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE A_Magazzini (idMagazzino int,CodiceMagazzino nchar(6),DescrizioneMagazzino nvarchar(40))"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE A_Telai (telaio nchar(4),fornitore nchar(6))"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE A_Velocizza (codice nchar(8),descrizione nvarchar(40)," & _
                 "sigla_mandato nchar(1), utente nchar(8),causale nchar(2), magazzino_in nchar(6),magazzino_out nchar(6))"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            ' This table is the outgoing queue: idInvio is the counter set by
            ' invia_riga_tabella_ausiliaria, record is the text sent by invio_riga_bradaren, and
            ' data is the time it was queued.
            strSQL = "CREATE TABLE ConnessioneAssenteBradaren (idInvio int,record nvarchar(250),data datetime)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE GestioneCampi (idTipoOperazione int,idTipoMOvimento int,idUtente int," & _
                     "Campo nvarchar(50),Flag_Visualizza nchar(1),Flag_Digita nchar(1),Flag_Set nchar(1)," & _
                     "Flag_MostraDescrizione nchar(1),Default1 nvarchar(20),Default2 nvarchar(50))"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE InvioRientro (idTipoOperazione int,idTipoMovimento int,descrizione nvarchar(50)," & _
             "data_mandato bit,sigla_mandato nchar(1),causale nchar(2),causale_aus nchar(2)," & _
             "nome_stored nvarchar(20),magazzino_in nchar(6) NULL,magazzino_out nchar(6) NULL,idUtente int,telaio bit,modifica bit)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE SiglaMandato(SiglaMandato nchar(1),IdTipoOperazione int,idTipoMOvimento int)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE TipoBarcode (idBarcode int,lun_campo1 int ,lun_campo2 int ,lun_campo3 int " & _
                     ",lun_campo4 int ,lun_campo5 int ,lun_campo6 int ,lun_campo7 int ,Num_campo int)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE TipoMovimento (idTipoMovimento int,CodiceTipoMovimento nchar(1)," & _
                     "DescrizioneTipoMovimento nvarchar(30))"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE TipoOperazione (idTipoOperazione int,CodiceTipoOperazione nchar(1)," & _
                     "DescrizioneTipoOperazione nvarchar(30))"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE TipoOperazioneBarcode (Ditta_id nvarchar(50),Ditta_descr nvarchar(50)" & _
                            ",IdTipoOperazione int NOT NULL,IdTipoMovimento int NOT NULL" & _
                            ",idBarcode int)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE TipoOperazioneUtente (idTipoOperazione int,idUtente int)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

            strSQL = "CREATE TABLE Utenti (idUtente int,CodiceUtente nvarchar(50),Password nvarchar(50)" & _
                          ",DescrizioneUtente nchar(30),idUtenteBradaren nvarchar(8),stampante tinyint)"
            Cmd = New SqlCeCommand(strSQL, cn)
            Cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("crea_tabelle_sdf: " & ex.ToString)
            ' The half-built database file is closed and deleted, so that a later crea_file_sdf
            ' can start from an empty file.
            cn.Close()
            System.IO.File.Delete(Cfg.sDblocale)
        End Try
        ' On the error path the connection is already closed; a second Close on a closed
        ' SqlCeConnection does nothing.
        cn.Close()

    End Sub

    ''' <summary>
    ''' Replaces the module-level conn with a new connection that the other methods share. It
    ''' returns True only when the state after Open is Open; any exception is swallowed and leads to
    ''' the error box and False.
    ''' </summary>
    Public Function apri_connessione() As Boolean
        Try
            conn = New SqlCeConnection(Cfg.sDblocale)
            conn.Open()
            If (conn.State = ConnectionState.Open) Then 'apertura della connessione
                Return True
            End If
        Catch ex As Exception
        End Try
        MsgBox("Impossibile aprire la connessione al DB" & vbCrLf & "Chiamare l'assistenza", 16, "Errore di apertura del DB locale")
        conn.Close()
        Return False
    End Function

    ''' <summary>
    ''' Opens conn and snapshots the database file before anything is removed. crea_dati later
    ''' either restores that snapshot or deletes it. cancella_tabelle_barcode and
    ''' cancella_tabelle_bradaren set their result to True and never change it, so only the user
    ''' group can make this return False. conn is closed only on the path that reaches the end.
    ''' </summary>
    Public Function cancella_dati(ByVal itipo As Integer) As Boolean
        Dim cmd As SqlCeCommand
        cancella_dati = False
        If apri_connessione() = False Then
            Exit Function
        End If
        cmd = conn.CreateCommand()
        salva_file_sdf()
        ' itipo 0 reloads everything, 1 reloads the user and barcode tables, and 2 reloads the
        ' Bradaren tables.
        If itipo = 1 Or itipo = 0 Then 'importo le tebelle utente
            ' When InvioRientro can't be emptied, the tables emptied before it are given back.
            If cancella_tabelle_utente(cmd) = False Then
                recupera_file_sdf()
                Exit Function
            End If
            If cancella_tabelle_barcode(cmd) = False Then
                Exit Function
            End If
        End If

        If itipo = 0 Or itipo = 2 Then 'importo le tebelle bradaren
            If cancella_tabelle_bradaren(cmd) = False Then
                Exit Function
            End If
        End If
        conn.Close()
        cancella_dati = True
    End Function

    ''' <summary>
    ''' Clears the user tables in a fixed order and ignores each result except the last one,
    ''' InvioRientro, which becomes the return value.
    ''' </summary>
    Private Function cancella_tabelle_utente(ByVal cmd As SqlCeCommand) As Boolean
        Dim iDif As TimeSpan 'attesa
        cancella_tabelle_utente = True
        Dim tInizio, tFine As Date 'attesa
        tInizio = Date.Now

        cancella_tabella(cmd, "Utenti")
        cancella_tabella(cmd, "TipoMovimento")
        cancella_tabella(cmd, "TipoOperazione")
        cancella_tabella(cmd, "TipoOperazioneUtente")
        cancella_tabella(cmd, "GestioneCampi")
        cancella_tabella(cmd, "SiglaMandato")
        cancella_tabelle_utente = cancella_tabella(cmd, "InvioRientro")


        tFine = Date.Now
        ' TimeSpan.Seconds is only the seconds part of the span, so an elapsed 1 min 15 s adds 15.
        iDif = tFine.Subtract(tInizio)
        Fr_attesa.aumenta(iDif.Seconds)

    End Function

    ''' <summary>
    ''' Clears the Bradaren tables; the result of each cancella_tabella call is ignored.
    ''' </summary>
    Private Function cancella_tabelle_bradaren(ByVal cmd As SqlCeCommand) As Boolean
        Dim iDif As TimeSpan 'attesa
        Dim tInizio, tFine As Date 'attesa
        cancella_tabelle_bradaren = True
        tInizio = Date.Now
        cancella_tabella(cmd, "A_articoli")
        cancella_tabella(cmd, "A_colori")
        cancella_tabella(cmd, "A_causali")
        cancella_tabella(cmd, "A_magazzini")
        cancella_tabella(cmd, "A_Telai")
        cancella_tabella(cmd, "A_Velocizza")

        tFine = Date.Now
        iDif = tFine.Subtract(tInizio)
        Fr_attesa.aumenta(iDif.Seconds)

    End Function

    Private Function cancella_tabelle_barcode(ByVal cmd As SqlCeCommand) As Boolean
        Dim iDif As TimeSpan 'attesa
        Dim tInizio, tFine As Date 'attesa
        cancella_tabelle_barcode = True
        tInizio = Date.Now
        cancella_tabella(cmd, "TipoOperazioneBarcode")
        cancella_tabella(cmd, "TipoBarcode")
        tFine = Date.Now 'attesa
        iDif = tFine.Subtract(tInizio) 'attesa
        Fr_attesa.aumenta(iDif.Seconds) 'attesa
    End Function

    ''' <summary>
    ''' With Cfg.sUrl empty the rows are deleted and the table stays, so importaTabellaSqlServer can
    ''' refill it. Otherwise the table is dropped, because rda.Pull builds the local table it pulls
    ''' into. Any exception, such as a missing table, gives False.
    ''' </summary>
    Public Function cancella_tabella(ByVal cmd As SqlCeCommand, ByVal strNomeTab As String) As Boolean
        cancella_tabella = True
        Try
            cmd.CommandText = IIf(Cfg.sUrl = "", "delete from ", "drop table ") & strNomeTab
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub cancella_file_sdf_appoggio()
        ' File.Delete does not throw when the file is absent, so this is harmless after
        ' recupera_file_sdf has already removed the copy.
        System.IO.File.Delete(Cfg.sNomeFile_App)
    End Sub

    ''' <summary>
    ''' itipo has the same meaning as in cancella_dati, and any other value leaves the result False,
    ''' which restores the snapshot. conn is opened only for the local path, because rda works
    ''' through its own LocalConnectionString. bOpImporta is False during the import and True once
    ''' the branch ends without a SqlCeException, whether or not the tables loaded.
    ''' </summary>
    Private Function crea_dati(ByVal itipo As Integer) As Boolean
        crea_dati = False
        bOpImporta = False
        If Cfg.sUrl = "" Then 'Non è DB remoto: provo ad aprire il DB
            If apri_connessione() = False Then
                Exit Function
            End If
        End If

        Try
            ' Each group runs only if the one before it succeeded, so a failure in the user tables
            ' leaves the barcode and Bradaren tables untouched.
            If itipo = 1 Then 'solo utente
                If crea_tabelle_utente() Then
                    crea_dati = crea_tabelle_barcode() 'Non importo tabelle bradaren
                End If

            ElseIf itipo = 0 Then 'utente+bradaren
                If crea_tabelle_utente() Then
                    If crea_tabelle_barcode() Then
                        crea_dati = crea_tabelle_bradaren()
                    End If
                End If

            ElseIf itipo = 2 Then 'bradaren 
                crea_dati = crea_tabelle_bradaren()
            End If
            ' Clearing bImporta_Tabelle here means a later check in inizializza_RDA will not start
            ' a second full reload.
            bImporta_Tabelle = False
            bOpImporta = True
            ' On failure the file saved by cancella_dati replaces the partly filled one; on
            ' success that copy is no longer needed.
            If crea_dati = False Then
                recupera_file_sdf()
            Else
                cancella_file_sdf_appoggio()

            End If

        Catch ex As SqlCeException
            bOpImporta = False
            Numero_errore = ex.NativeError
            Scrivi.WriteLine(Now & " errore importazione tabelle nr. " & Numero_errore & " - " & ex.ToString)
            recupera_file_sdf()
        End Try
        If Cfg.sUrl = "" Then
            conn.Close()
        End If

    End Function

    ''' <summary>
    ''' Loads one table from the source. rda.Pull is called with change tracking on, and
    ''' importaTabellaSqlServer is used when there is no URL. Any exception is reported through
    ''' messaggio and turns the result to False. Callers that time a whole group pass bAttesa False,
    ''' so the elapsed time is not counted twice.
    ''' </summary>
    Private Function crea_tabella(ByVal strNomeTab As String, Optional ByVal bAttesa As Boolean = True) As Boolean
        Dim iDif As TimeSpan 'attesa
        Dim tInizio, tFine As Date
        crea_tabella = True
        If bAttesa Then
            tInizio = Date.Now
        End If
        Try
            If Cfg.sUrl <> "" Then
                rda.Pull(strNomeTab, "select * from " & strNomeTab, rdaoledbconnectstring, RdaTrackOption.TrackingOn)
            Else
                crea_tabella = importaTabellaSqlServer(strNomeTab)
            End If
        Catch ex As Exception
            crea_tabella = False
            messaggio(ex.Message, "crea_tabella")
        End Try
        If bAttesa Then
            tFine = Date.Now 'attesa
            iDif = tFine.Subtract(tInizio) 'attesa
            Fr_attesa.aumenta(iDif.Seconds) 'attesa
        End If
    End Function

    ''' <summary>
    ''' Imports the user tables in a chain, so the first failure stops the rest. The result is that
    ''' of InvioRientro, the last table in the chain.
    ''' </summary>
    Private Function crea_tabelle_utente() As Boolean
        Dim iDif As TimeSpan 'attesa
        Dim tInizio, tFine As Date 'attesa
        crea_tabelle_utente = False
        tInizio = Date.Now

        If crea_tabella("TipoMovimento", False) Then
            If crea_tabella("utenti", False) Then
                If crea_tabella("TipoOperazione", False) Then
                    If crea_tabella("TipoOperazioneUtente", False) Then
                        If crea_tabella("GestioneCampi", False) Then
                            If crea_tabella("SiglaMandato", False) Then
                                crea_tabelle_utente = crea_tabella("InvioRientro", False)
                            End If
                        End If
                    End If
                End If
            End If
        End If

        tFine = Date.Now 'attesa
        iDif = tFine.Subtract(tInizio) 'attesa
        Fr_attesa.aumenta(iDif.Seconds) 'attesa

    End Function

    ''' <summary>
    ''' TipoBarcode is imported only after TipoOperazioneBarcode succeeds.
    ''' </summary>
    Private Function crea_tabelle_barcode() As Boolean
        Dim iDif As TimeSpan 'attesa
        Dim tInizio, tFine As Date ' attesa

        crea_tabelle_barcode = False
        tInizio = Date.Now 'attesa
        If crea_tabella("TipoOperazioneBarcode", False) Then
            crea_tabelle_barcode = crea_tabella("TipoBarcode", False)
        End If
        tFine = Date.Now 'attesa
        iDif = tFine.Subtract(tInizio) 'attesa
        Fr_attesa.aumenta(iDif.Seconds) 'attesa
    End Function

    ''' <summary>
    ''' A_Articoli and A_Colori are imported only when the matching Sys flags, read from Sistema,
    ''' are set; a failure in either one stops the import with False. The result comes from A_Telai.
    ''' The result of A_Velocizza is kept in bris and does not change the return value.
    ''' </summary>
    Private Function crea_tabelle_bradaren() As Boolean
        Dim bris As Boolean
        crea_tabelle_bradaren = False
        If Sys.bLettura_Articoli = True Then
            bris = crea_tabella("A_Articoli", True)
            If bris = False Then
                Exit Function
            End If
        End If
        If Sys.bLettura_Colori = True Then
            bris = crea_tabella("A_Colori", True)
            If bris = False Then
                Exit Function
            End If
        End If
        If crea_tabella("A_Causali", True) Then
            If crea_tabella("A_Magazzini", True) Then
                crea_tabelle_bradaren = crea_tabella("A_Telai", True)
                bris = crea_tabella("A_Velocizza", True)
            End If
        End If

    End Function
    ''' <summary>
    ''' Marks the import as not done, stores 4 in iTipoErrore and puts back the saved database file.
    ''' </summary>
    Private Sub errore_importazione_tab_sistema()
        bOpImporta = False
        iTipoErrore = 4
        recupera_file_sdf()
    End Sub

    ''' <summary>
    ''' Clears Tab_appoggio and refills it with the output of the stored procedure named in sStored;
    ''' the result of the clear is ignored. table is used only on the local SQL Server path, where
    ''' eseguiStoredSqlServer receives it. Only a SqlCeException is caught; it is shown only when
    ''' bDisplayErrPull is set.
    ''' </summary>
    Public Function esegui_Pull(ByVal sStored As String, ByVal table As DataTable) As Boolean
        Dim cmd As SqlCeCommand
        esegui_Pull = False
        If apri_connessione() = False Then
            Exit Function
        End If
        Cursor.Current = Cursors.WaitCursor

        Try
            cmd = conn.CreateCommand()
            cancella_tabella(cmd, "Tab_appoggio")
            If Cfg.sUrl <> "" Then
                rda.Pull("Tab_Appoggio", "exec " & sStored, rdaoledbconnectstring)
            Else
                If eseguiStoredSqlServer(sStored, table) = False Then
                    Cursor.Current = Cursors.Default
                    conn.Close()
                    Exit Function
                End If
            End If
        Catch ex As SqlCeException
            Cursor.Current = Cursors.Default
            If bDisplayErrPull Then
                messaggio(ex.NativeError & " - " & ex.ToString, "Pull")
            End If
            conn.Close()
            Exit Function
        End Try
        conn.Close()
        esegui_Pull = True

    End Function

    ''' <summary>
    ''' Reloads only the Bradaren tables: they are emptied first and imported only if that
    ''' succeeded.
    ''' </summary>
    Public Function importa_tabelle_bradaren() As Boolean
        importa_tabelle_bradaren = False
        bOpImporta = False
        If cancella_dati(2) Then
            importa_tabelle_bradaren = crea_dati(2)
        End If

    End Function

    ''' <summary>
    ''' Reads the local Sistema row. If that fails, Sistema is fetched again from the source and
    ''' bImporta_Tabelle is set, so that inizializza_RDA reloads every other table as well. If the
    ''' local row is readable, no reload is asked for. It returns False only when the re-read fails.
    ''' </summary>
    Private Function importa_tabella_sistema() As Boolean
        Dim iDif As TimeSpan
        Dim tInizio, tFine As Date
        tInizio = Date.Now
        importa_tabella_sistema = False
        bRisultato_sistema = leggi_tabella_sistema()
        If bRisultato_sistema = False Then
            Try
                If rileggi_tabella_sistema() = False Then
                    Exit Function
                End If
            Catch ex As Exception
                Scrivi.WriteLine(Now & " errore importazione tabella sistema nr. " & ex.ToString)
                Exit Function
            End Try
            bImporta_Tabelle = True
        Else
            bImporta_Tabelle = False

        End If
        importa_tabella_sistema = True
        tFine = Date.Now 'attesa
        iDif = tFine.Subtract(tInizio) 'attesa
        Fr_attesa.aumenta(iDif.Seconds) 'attesa
    End Function

    ''' <summary>
    ''' Reloads the user and barcode tables with the same empty-then-import sequence.
    ''' </summary>
    Public Function importa_tabelle_utenti() As Boolean

        importa_tabelle_utenti = False
        bOpImporta = False
        If cancella_dati(1) Then
            importa_tabelle_utenti = crea_dati(1)
        End If
    End Function

    ''' <summary>
    ''' Startup sequence. It first sets up either RDA (source connection string, URL and local
    ''' database) or the direct SQL Server connection. Then it loads Sistema and picks one of three
    ''' outcomes: an error state, a full reload when Sistema had to be fetched again, or plain
    ''' readiness with bOpImporta True.
    ''' </summary>
    Public Sub inizializza_RDA()
        If Cfg.sUrl <> "" Then
            rdaoledbconnectstring = Cfg.sConcentratore
            rda.InternetUrl = Cfg.sUrl
            rda.LocalConnectionString = Cfg.sDblocale
        Else
            apriDBSqlServer(True)
        End If
        If importa_tabella_sistema() = False Then
            errore_importazione_tab_sistema()
        ElseIf bImporta_Tabelle = True Then
            If cancella_dati(0) Then
                crea_dati(0)
            End If
        Else
            bOpImporta = True
        End If
    End Sub

    ''' <summary>
    ''' When btipo is True, the user confirms and sees the outcome. When it is False, queued rows
    ''' are sent silently and only binvio_dati_bradaren reports the result.
    ''' </summary>
    Public Sub invia_dati_a_Bradaren(ByVal btipo As Boolean)
        ' The table adapter and the typed data set read and delete rows of the queue table
        ' ConnessioneAssenteBradaren.
        Dim tavTEMP As New MovPalmDataSetTableAdapters.ConnessioneAssenteBradarenTableAdapter
        Dim dsTEMP As New MovPalmDataSet
        Dim dtTEMP As System.Data.DataTable

        Dim ransdf As Boolean
        Dim i As Integer
        Dim sDatiInvio As String
        Dim lCodice As Long
        Dim bInviaABradaren As Boolean
        Dim sTitolo As String = "Invio dati a Bradaren"
        bInviaABradaren = False
        tavTEMP.Fill(dsTEMP.ConnessioneAssenteBradaren)
        dtTEMP = dsTEMP.ConnessioneAssenteBradaren
        If dtTEMP.Rows.Count = 0 Then
            If btipo Then
                MsgBox("Nessun dato da inviare a Bradaren", 64, sTitolo)
            End If
        Else
            ' This network check runs even when btipo is False, so a silent send can still show
            ' this message.
            If bConnessione_LAN = False Then
                MsgBox("Manca la connessione alla rete: non è possibile inviare i dati", 48, sTitolo)
                Exit Sub
            End If
            If btipo Then
                If MessageBox.Show("Confermi l'invio dati a Bradaren (" & dtTEMP.Rows.Count & " record) ?", sTitolo, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    bInviaABradaren = True
                    Application.DoEvents()
                Else
                    Exit Sub
                End If
            End If
            ' Rows are sent in table order; each row is deleted from the queue by its id in column
            ' 0 right after it is sent, and the loop stops at the first failure so the remaining
            ' rows stay queued.
            If bInviaABradaren Or btipo = False Then
                Cursor.Current = Cursors.WaitCursor
                For i = 0 To dtTEMP.Rows.Count - 1
                    sDatiInvio = dtTEMP.Rows(i)(1)
                    ' bMem False keeps a row that fails from being queued a second time, since it
                    ' is already in the table.
                    If invio_riga_bradaren(sDatiInvio, False) Then
                        ransdf = True
                        lCodice = dtTEMP.Rows(i)(0)
                        tavTEMP.Delete1(CInt(lCodice))
                    Else
                        ransdf = False
                        Exit For
                    End If
                Next
                If bInviaABradaren And ransdf Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Dati inviati correttamente a Bradaren", 64, sTitolo)
                End If
                ' berroreInvio tells a send error, shown with Numero_errore, apart from a missing
                ' network, which invio_riga_bradaren reports with berroreInvio left False.
                If ransdf = False Then
                    binvio_dati_bradaren = False
                    If berroreInvio Then 'errore di connessione con bradaren
                        If bInviaABradaren Then
                            If bConnessione_LAN Then
                                Cursor.Current = Cursors.Default
                                MsgBox("Errore nr. " & Numero_errore & ": contattare l'assistenza tecnica", 16, sTitolo)
                            Else
                                Cursor.Current = Cursors.Default
                                MsgBox("Manca la connessione alla rete: non è stato possibile inviare i dati", 48, sTitolo)
                            End If
                        End If
                    Else
                        If bInviaABradaren Then
                            Cursor.Current = Cursors.Default
                            MsgBox("Manca la connessione alla rete: non è stato possibile inviare i dati", 48, sTitolo)
                        End If
                    End If
                Else
                    binvio_dati_bradaren = True
                End If
            End If
            Cursor.Current = Cursors.Default
        End If
        tavTEMP = Nothing
        dsTEMP = Nothing
        dtTEMP = Nothing
    End Sub

    ''' <summary>
    ''' Appends sdati to the queue with the next id: 0 for an empty table, otherwise the largest id
    ''' plus one. For example, with ids 0, 1 and 4 the new row gets 5, so gaps left by deleted rows
    ''' are not reused.
    ''' </summary>
    Public Sub invia_riga_tabella_ausiliaria(ByVal sdati As String)
        Dim tavTEMP As New MovPalmDataSetTableAdapters.ConnessioneAssenteBradarenTableAdapter
        Dim dsTEMP As New MovPalmDataSet
        Dim dtTEMP As System.Data.DataTable
        Dim liConta As Long

        tavTEMP.Fill(dsTEMP.ConnessioneAssenteBradaren)
        dtTEMP = dsTEMP.ConnessioneAssenteBradaren
        If dtTEMP.Rows.Count = 0 Then
            liConta = 0
        Else
            Dim liUltimo As Nullable(Of Long)
            liUltimo = tavTEMP.maxvalue()
            liConta = liUltimo + 1
        End If
        tavTEMP.Insert1(liConta, sdati, Now)
        tavTEMP = Nothing
        dsTEMP = Nothing
        dtTEMP = Nothing
    End Sub

    ''' <summary>
    ''' Sends one row through the stored procedure named in stored. The result and
    ''' binvio_dati_bradaren start as True and are cleared on any failure. Both loops run exactly
    ''' once. A row that fails is queued unless bMem is False.
    ''' </summary>
    Public Function invio_riga_bradaren(ByVal sDati As String, Optional ByVal bMem As Boolean = True, Optional ByVal stored As String = "tx2protex") As Boolean
        Dim sStored As String
        Dim conta_tentativi As Integer
        Dim recupera_errore As Integer
        Dim dsTx As MovPalmDataSet
        If bConnessione_LAN Then
            invio_riga_bradaren = True
            binvio_dati_bradaren = True
            For conta_tentativi = 1 To 1
                Try
                    ' Builds "stored '00','000000','data',..." and doubles every single quote
                    ' inside each value, so sDati "ab'c" becomes 'ab''c' and cannot end the string
                    ' literal early.
                    sStored = stored & " '00','000000','" & Replace(sDati, "'", "''") & "','" & _
                            Replace(txCom1W2P, "'", "''") & "','" & Replace(txCom2W2P, "'", "''") & "','" & Replace(idUtenteBradaren, "'", "''") & "'"
                    If Cfg.sUrl <> "" Then
                        ' SubmitSql returns nothing to check, so reaching the next line counts as
                        ' success and the function returns True without queuing.
                        rda.SubmitSql(sStored, rdaoledbconnectstring)
                        berroreInvio = False
                        Exit Function
                    Else
                        For recupera_errore = 1 To 1
                            dsTx = New MovPalmDataSet

                            If eseguiStoredSqlServer(sStored, dsTx.Tab_Appoggio) Then
                                Exit For
                            End If
                        Next
                        ' Exit For leaves recupera_errore at 1; only when eseguiStoredSqlServer
                        ' returned False does the loop run to its end, which leaves the counter at
                        ' 2.
                        If recupera_errore = 2 Then
                            invio_riga_bradaren = False
                            binvio_dati_bradaren = False
                            Scrivi.WriteLine(Now & " errore invio_riga_bradaren")
                            berroreInvio = True
                        Else
                            berroreInvio = False
                        End If

                    End If
                    ' A successful send returns here so the row is not queued below.
                    If binvio_dati_bradaren Then Exit Function
                Catch ex As SqlCeException
                    If conta_tentativi = 1 Then
                        invio_riga_bradaren = False
                        binvio_dati_bradaren = False
                        If Not (berroreInvio) Then
                            Scrivi.WriteLine(Now & " errore invio_riga_bradaren nr. " & ex.NativeError & " - " & ex.ToString)
                            berroreInvio = True
                        End If
                        Numero_errore = ex.NativeError
                    End If
                End Try
            Next
        Else
            invio_riga_bradaren = False
            binvio_dati_bradaren = False
            ' berroreInvio stays False when there is no network. invia_dati_a_Bradaren uses this
            ' flag to show "no network" instead of the error-number message.
            berroreInvio = False
        End If
        ' A row that could not be sent is queued in ConnessioneAssenteBradaren, unless the caller
        ' asked not to store it (bMem False).
        If binvio_dati_bradaren = False And bMem Then
            invia_riga_tabella_ausiliaria(sDati)
        End If
    End Function

    ''' <summary>
    ''' Loads the number of operation types into max_num_operazioni. A count of 0 or an exception
    ''' stores 6 in iTipoErrore and clears bOpImporta; the exception is also shown in a message box.
    ''' </summary>
    Public Sub leggi_numero_operazioni()
        Dim tavTNumOp As New MovPalmDataSetTableAdapters.TipoOperazioneTableAdapter
        Try
            max_num_operazioni = tavTNumOp.numero_operazioni

            tavTNumOp = Nothing
            If max_num_operazioni <> 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("leggi_numero_operazioni: " & ex.Message)
        End Try
        iTipoErrore = 6
        bOpImporta = False
    End Sub

    ''' <summary>
    ''' Same check for movement types, storing 5 in iTipoErrore; here an exception is swallowed
    ''' without a message.
    ''' </summary>
    Public Sub leggi_numero_movimenti()
        Dim tavTNumMov As New MovPalmDataSetTableAdapters.TipoMovimentoTableAdapter
        Try
            max_num_movimenti = tavTNumMov.numero_movimenti
            tavTNumMov = Nothing

            If max_num_movimenti <> 0 Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        iTipoErrore = 5
        bOpImporta = False
    End Sub

    ''' <summary>
    ''' Copies the first Sistema row into the Sys settings, relying on implicit conversion of each
    ''' column. An empty table returns False without a message. A null or unconvertible column
    ''' throws to the outer handler, which shows it and returns False. PezzaAlternativa and
    ''' InvioFilatiTess have their own handlers that fall back to 0.
    ''' </summary>
    Private Function leggi_tabella_sistema() As Boolean
        Dim adp As New MovPalmDataSetTableAdapters.SistemaTableAdapter
        Dim ds As MovPalmDataSet
        Dim dt As DataTable
        ds = New MovPalmDataSet
        Try
            adp.Fill(ds.Sistema)
            dt = ds.Sistema
            If dt.Rows.Count = 0 Then
                leggi_tabella_sistema = False
                Exit Try
            End If
            Sys.sDitta = dt.Rows(0).Item("Ditta")
            Sys.sSiglaDitta = dt.Rows(0).Item("Sigla")
            Sys.sTipoPezza = dt.Rows(0).Item("TipoPezza")
            Sys.bLettura_Articoli = dt.Rows(0).Item("Articoli_Bradaren")
            Sys.bLettura_Colori = dt.Rows(0).Item("Colori_Bradaren")
            Sys.iControllo = dt.Rows(0).Item("Controllo_Attivato")
            Sys.bBarcodeUbicazione = dt.Rows(0).Item("BarcodeUbicazione")
            Sys.bBarcodePezza = dt.Rows(0).Item("BarcodePezza")
            Sys.sCausaleConsumo = dt.Rows(0).Item("CausaleConsumo")
            Try
                Sys.iPezzaAlternativa = (dt.Rows(0).Item("PezzaAlternativa")).ToString
            Catch ex As Exception
                Sys.iPezzaAlternativa = 0
                MsgBox("Attenzione: check valore 'PezzaAlternativa' di tabella Sistema" & vbCrLf & "Rilanciare da Setup la funzione 'Aggiorna Configurazione'", 16)
            End Try
            Sys.bPrelievoChkDispo = dt.Rows(0).Item("PrelievoChkDispo")
            Sys.rVenditaPezzePerc = dt.Rows(0).Item("VenditaPezzePerc")
            Sys.bPezzaDa8a7 = dt.Rows(0).Item("PezzaDa8a7")
            Try
                Sys.iInvioFilatiTess = (dt.Rows(0).Item("InvioFilatiTess")).ToString
            Catch ex As Exception
                Sys.iInvioFilatiTess = 0
            End Try
            txRecord = "PAL"
            leggi_tabella_sistema = True
        Catch ex As Exception
            MsgBox("leggi tabella Sistema: " & ex.ToString)
            leggi_tabella_sistema = False
        End Try
        adp = Nothing
        ds = Nothing
    End Function

    ''' <summary>
    ''' Saves the database file, replaces the local Sistema table with a fresh import when it can be
    ''' cleared, and then reads it back. Success is judged only by leggi_tabella_sistema, because
    ''' the result of crea_tabella is ignored. conn is closed before the read, which goes through a
    ''' table adapter.
    ''' </summary>
    Public Function rileggi_tabella_sistema() As Boolean
        Dim cmd As SqlCeCommand
        rileggi_tabella_sistema = False
        salva_file_sdf()
        If apri_connessione() = False Then
            Exit Function
        End If
        Try
            cmd = conn.CreateCommand()
            If cancella_tabella(cmd, "Sistema") Then
                crea_tabella("Sistema", False)
            End If
            conn.Close()
            If leggi_tabella_sistema() = False Then
                Exit Function
            End If
        Catch ex As SqlCeException
            conn.Close()
            Numero_errore = ex.NativeError
            MsgBox("Errore importazione tabella sistema nr. " & Numero_errore & " - " & ex.ToString)
            Exit Function
        End Try
        rileggi_tabella_sistema = True
    End Function

    ''' <summary>
    ''' Needs a copy made earlier by salva_file_sdf; File.Copy throws when Cfg.sNomeFile_App does
    ''' not exist.
    ''' </summary>
    Public Sub recupera_file_sdf()
        ' The saved copy overwrites the live database file, once the connection has let go of it,
        ' and the copy is then deleted.
        conn.Close()
        System.IO.File.Copy(Cfg.sNomeFile_App, Cfg.sPathFile & Cfg.sNomeFile, True)
        cancella_file_sdf_appoggio()
    End Sub

    Private Sub salva_file_sdf()
        ' Copies the live file Cfg.sPathFile & Cfg.sNomeFile to the backup path, overwriting any
        ' older copy; recupera_file_sdf copies it back to the same path.
        System.IO.File.Copy(Cfg.sPathFile & Cfg.sNomeFile, Cfg.sNomeFile_App, True)
    End Sub

End Module
