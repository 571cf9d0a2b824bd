Imports System.Runtime.InteropServices.Marshal
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Data.Sql
Imports System.Reflection

''' <summary>
''' Holds the program-wide state that the forms and modules share: connection objects for the local
''' SQL Server CE store and for a remote SQL Server, single pre-created form instances,
''' configuration and system settings structures, the logged-in user's profile with enabled
''' operation and movement ids, structures for the fields of a read code, and a large set of tx
''' string fields. All members are module-level, so each one lives for the whole process, and any
''' routine that reads a field depends on an earlier routine having filled it. For example,
''' trova_utente fills idUtente, sUtente, idUtenteBradaren and idStampanteBradaren, and
''' crea_profilo_utente reads the movement id fields to set idMovSel and sTitoloMovimento.
''' </summary>
Module Mod_VarPubbliche

    'stringa di oconnessione al database
    Public rdaoledbconnectstring As String
    ''' <summary>
    ''' Created once, when the module is first accessed, so every caller shares the same remote data
    ''' access object and whatever properties an earlier caller set on it.
    ''' </summary>
    Public rda As New SqlCeRemoteDataAccess
    Public myCmd As New System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' Declared without an As clause, so it is an Object holding True rather than a typed Boolean.
    ''' </summary>
    Public bCaricaProg = True
    'variabile per l'apertura della form di attesa
    Public Fr_attesa As New Frm_attesa
    ''' <summary>
    ''' Each of these forms is built once, when the module is first used, and kept; every caller
    ''' opens the same instance and sees the control values left by its last use.
    ''' </summary>
    Public Fr_dettaglio As New Frm_dettaglio
    Public Fr_dettaglioFilato As New Frm_dettaglioFilato
    Public Fr_assegnazione As New Frm_Assegnazione
    Public Fr_assegnDorneren As New Frm_AssegnDorneren
    Public Fr_taglie As New Frm_Taglie
    Public Fr_carico As New Frm_CaricoScarico
    Public Fr_resi As New Frm_Resi
    Public Fr_etichetta As New Frm_Etichetta
    Public Fr_artcol As New Frm_ArtCol
    Public Fr_lavorazioni As New Frm_Lavorazioni
    Public Fr_rientroscatole As New Frm_RientroScatole
    Public MenuSet As New Frm_SetUp
    Public bOpImporta As Boolean

    'variabili per dati di sistema e log
    Public Numero_errore As Long        'numero di errore in esecuzione
    ''' <summary>
    ''' Flags a failed operation on the SQL database so that later code can check the outcome after
    ''' the call has returned.
    ''' </summary>
    Public errDBSql As Boolean          'errore in operazione su DB sql
    'oggetti per la consultazione del config del DB
    Public myConn As SqlConnection
    Public myReader As SqlDataReader
    Public sNomeAnagrafica As String
    Public sCampo1 As String
    Public sCampo2 As String
    'struttura di appoggio per i dati di configurazione
    Public Cfg As Configurazione
    Public Structure Configurazione
        Public sConcentratore As String
        Public sUrl As String
        Public sDblocale As String
        Public sFile As String
        Public sLog As String
        Public sServer As String
        Public sNomeFile As String
        Public sPathFile As String
        Public sNomeFile_App As String
        Public sDittaDettPez As String
    End Structure
    'variabili per la verifica dell'aggiornamento dei dati dalla LAN
    Public bImporta_Tabelle As Boolean
    'variabile per visualizzazione dell'errore del pull data
    Public bDisplayErrPull As Boolean
    Public bDebugSQLServer As Boolean
    'variabili per dati di sistema (caratteristiche di lavoro)
    Public Sys As Sistema
    Public Structure Sistema
        Public sDitta As String
        Public sSiglaDitta As String
        Public sTipoPezza As String
        Public bLettura_Articoli As Boolean
        Public bLettura_Colori As Boolean
        Public iControllo As Integer
        Public bBarcodeUbicazione As Boolean
        Public bBarcodePezza As Boolean
        Public sCausaleConsumo As String
        Public iPezzaAlternativa As Integer
        Public bPrelievoChkDispo As Boolean
        Public rVenditaPezzePerc As Single
        Public bPezzaDa8a7 As Boolean
        Public iInvioFilatiTess As Integer
    End Structure

    ''' <summary>
    ''' Result and error-kind holders that are set by one routine and read by another afterwards,
    ''' not returned values.
    ''' </summary>
    Public iTipoErrore As Integer
    Public bRisultato_sistema As Boolean
    'generali per la gestione del file di log
    Public Scrivi As StreamWriter
    Public FileLog As FileStream

    'varaibili per legame con il profilo utente
    Public idUtente As Integer
    Public sUtente As String
    Public idUtenteBradaren As String
    Public idStampanteBradaren As Integer
    Public idOperazSel As Integer
    Public idMovSel As Integer
    ''' <summary>
    ''' Operation data for the current user; cerca_profilo branches on iNumOperazioni: above 1 opens
    ''' the operations menu, exactly 1 selects the operation directly, and 0 reports an error.
    ''' </summary>
    Public btipoOperazione() As Boolean
    Public iNumOperazioni As Integer
    Public sCodiceTipoOperazione() As String
    Public sDescrizioneOperazione() As String
    ''' <summary>
    ''' Replaced by a new Frm_Menu_operazioni each time cerca_profilo finds more than one operation.
    ''' </summary>
    Public operazione As Frm_Menu_operazioni      'oggetto operazione per l'apertura del form
    Public idPezze As Integer       'variabili di riferimento per le operazioni
    Public idCarrelli As Integer
    Public idScatole As Integer
    Public idFilato As Integer
    Public idnumero As Integer
    Public idTaglie As Integer
    Public idSubbi As Integer
    Public idArtCol As Integer
    Public idLavorazioni As Integer
    Public max_num_operazioni As Integer
    Public sTitoloOperazione As String
    'variabili di riferimento per i movimenti di magazzino
    Public idStoccaggio As Integer
    Public idPrelievo As Integer
    Public idVendita As Integer
    Public idInventario As Integer
    Public idReso As Integer
    Public idRientroMag As Integer
    Public idInvio As Integer
    Public idAssociazione As Integer
    Public idRientroOrd As Integer
    Public idInvioTess As Integer
    Public idRientroTess As Integer
    Public idInvioOrd As Integer
    Public idDettaglio As Integer               'dati di dettaglio
    Public idAcquisto As Integer
    Public idAssegnazione As Integer
    Public idCarico As Integer
    Public idScarico As Integer
    Public idEtichetta As Integer
    Public idLavorazione As Integer
    ''' <summary>
    ''' Has no As clause, so it is typed Object.
    ''' </summary>
    Public max_num_movimenti                    'max numero di movimenti
    Public sTitoloMovimento As String
    Public btipoMovimento() As Boolean
    Public sCodiceTipoMovimento() As String
    Public sDescrizioneMovimento() As String
    Public iNumMovimenti As Integer
    ''' <summary>
    ''' Replaced by a new Frm_Menu_Movimenti each time crea_profilo_utente finds more than one
    ''' movement.
    ''' </summary>
    Public movimento As Frm_Menu_Movimenti          'oggetto movimento per l'apertura del form

    Public tipo_reso As Integer
    'variabile to check for first time sync
    Public bprova_sincronizza As Boolean
    ''' <summary>
    ''' Unlike the forms above, these start as Nothing and hold a form only after some routine
    ''' assigns one.
    ''' </summary>
    Public Fr_inventario As Frm_Inventario
    Public Fr_stoccaggio As Frm_Stoccaggio
    Public Fr_vendita As Frm_Vendita
    Public Fr_venditaMali As Frm_VenditaMali
    Public Fr_prelievo As Frm_Prelievo
    Public Fr_inviorientro As Frm_InvioRientro
    Public Fr_filatitess As Frm_FilatiTess
    'variabile per la verifica dell'invio dei dati via bradaren
    Public binvio_dati_bradaren As Boolean
    Public berroreInvio As Boolean

    ''' <summary>
    ''' test_connessione clears stato_conn at the start of every test.
    ''' </summary>
    Public stato_conn As Boolean
    Public stato_conn_prec As Boolean
    Public bNotification_Close As Boolean

    ''' <summary>
    ''' When False, prova_sincronizza refuses the download after the user has already confirmed it.
    ''' </summary>
    Public bConnessione_LAN As Boolean
    'oggetti per SQLCE
    Public conn As SqlCeConnection
    Public iNum_campi As Integer
    ''' <summary>
    ''' A VB upper bound of 6 gives seven elements, indices 0 through 6.
    ''' </summary>
    Public iLuncampo(6) As Integer
    Public bMsgAttivo As Boolean

    ''' <summary>
    ''' One shared instance of each structure below; each holds the fields of the current read code,
    ''' and a new read overwrites the previous values.
    ''' </summary>
    Public Pez As CodicePezza
    Public Fil As CodiceFilato
    Public Subb As CodiceSubbio
    Public Cap As CodiceCapo
    Public Vel As Velocizza
    Public Dsp As CodiceDisposizione
    Public bol As Bolla
    Public ordTgl As OrdineTaglie
    ''' <summary>
    ''' Every field, including metres, price and kilograms, is held as a String, so numeric use
    ''' needs an explicit conversion.
    ''' </summary>
    Public Structure CodicePezza
        Public sDitta As String
        Public sArticolo As String
        Public sColore As String
        Public sMagazzino As String
        Public sMetri As String
        Public sStagione As String
        Public sOrdine As String
        Public sCliente As String
        Public sPrezzo As String
        Public sBagno As String
        Public sTipo As String
        Public sQualita As String
        Public sAbbuoni As String
        Public sKg As String
        Public sUbicazione As String
    End Structure
    Public Structure CodiceFilato
        Public sArticolo As String
        Public sColore As String
        Public sPartita As String
        Public sBagno As String
        Public sConfezione As String
        Public sOrdine As String
        Public sTipoLavorante As String
        Public sUbicazione As String
        Public sColli As String
        Public sCodArt As String
    End Structure

    Public Structure CodiceSubbio
        Public sArticolo As String
        Public sColore As String
        Public sBagno As String
        Public sConfezione As String
        Public sOrdine As String
        Public sKg As String
        Public sMetri As String
        Public sMagOut As String
    End Structure
    
    Public Structure CodiceCapo
        Public sArticolo As String
        Public sArtDescr As String
        Public sColore As String
        Public sColDescr As String
        Public sTaglia As String
        Public sTagliaDescr As String
        Public sPosTaglia As String
        Public sUbicazione As String
    End Structure

    Public Structure Velocizza
        Public sVelocizza As String
        Public sCausale As String
        Public sMagIn As String
        Public sMagOut As String
        Public sSiglaMandato As String
        Public sNumeratore As String
    End Structure
    Public Structure CodiceDisposizione
        Public sDisposizione As String
        Public sSigla As String
        Public sprgDFM As String
        Public sTipoRec As String

    End Structure
    Public Structure OrdineTaglie
        Public sArticolo As String
        Public sColore As String
        Public sTipoOrdine As String
        Public sMagOut As String
    End Structure
    ''' <summary>
    ''' The only structure here with a numeric field: the piece count is an Integer while the
    ''' numbers and date stay strings.
    ''' </summary>
    Public Structure Bolla
        Public sNrFalso As String
        Public sNrVero As String
        Public sData As String
        Public iNrPezze As Integer
    End Structure
    'Variabili di visualizzazione/ gestione configurazione
    Public bUbic_digita As Boolean
    Public bUbic_visualizza As Boolean
    Public sUbicazione_default As String
    Public bBoxMagazzino_in As Boolean
    Public bMagazzino_in As Boolean
    Public sMag_in_default As String
    Public bMag_Descrizione_in As Boolean
    Public bBoxMagazzino_out As Boolean
    Public bMagazzino_out As Boolean
    Public sMag_out_default As String
    Public bMag_Descrizione_out As Boolean
    Public bBoxCausale As Boolean
    Public bCausale As Boolean
    Public sCau_default As String
    Public bCau_descrizione As Boolean
    Public bQta_visualizza As Boolean
    Public bCampo2 As Boolean
    Public bTolleranza_visualizza As Boolean
    Public bTolleranza_digita As Boolean
    Public sTolleranza_default As String
    Public sVelocizza_default As String
    Public sVelocizza_scelta As String
    Public bUbicazione_ok As Boolean
    Public bOper_ok As Boolean
    Public bFilato_ok As Boolean

    ''' <summary>
    ''' Fields of one record, each kept as a String; the movement forms fill them before a record is
    ''' written or sent.
    ''' </summary>
    Public txRecord As String
    Public txOperazione As String
    Public txMovimento As String
    Public txCausale As String
    Public txSiglaMandato As String         'sigla del mandato
    Public txData As String
    Public txOra As String
    Public txTipoDispo As String
    Public txSiglaDispo As String
    Public txNumeroDispo As String
    Public txRigoDispo As String
    Public txRigoImpegno As String
    Public txPezza As String
    Public txArticolo As String
    Public txColore As String
    Public txPartita As String
    Public txBagno As String
    Public txConfezione As String
    Public txOrdine As String
    Public txScatola As String
    Public txProgrScatola As String
    Public txOrdineCliente As String
    Public txCliente As String
    Public txTipoOrdine As String
    Public txProgrOrdine As String
    Public txTelata As String
    Public txQuantita As String
    Public txColli As String
    Public txUbicazione As String
    Public txMagIn As String
    Public txMagOut As String
    Public txFlagOffline As String
    Public txFlag1 As String
    Public txFlag2 As String
    Public txFlag3 As String
    Public txUtente As String
    Public txTaglia As String
    Public txCarrello As String
    Public txLibero As String
    Public txUtenteBradaren As String
    Public txOrdineST As String
    Public txScatolaST As String
    Public txProgrScatolaST As String
    Public txPrinter As String
    Public txNrCopie As String
    Public txMetri As String
    Public txNrMand As String               'numeratore
    Public txDataMand As String             'data mandato
    Public txCom1W2P As String              'COM1W da applicazione "Remote" su WinCE (0)
    Public txCom2W2P As String              'COM2W da applicazione "RAPI" min WinCE (1)


End Module
