''' <summary>
''' Builds the fixed-width record for Bradaren. Every tx field must already hold its exact width,
''' because the fields are joined with no separator or padding.
''' </summary>
Module Mod_InvioBradaren

    ''' <summary>
    ''' An empty sDitta falls back to Sys.sDitta. Mali selects a shorter layout of 46 fields instead
    ''' of 50.
    ''' </summary>
    Public Function crea_dati_bradaren(Optional ByVal sDitta As String = "", Optional ByVal Mali As Boolean = False) As Object

        Dim sditt As String = sDitta
        If sditt = "" Then sditt = Sys.sDitta

        Dim sVettDati As String()
        If Mali = False Then
            ReDim sVettDati(49)
            sVettDati(0) = txRecord
            sVettDati(1) = sditt   'Ditta
            sVettDati(2) = Sys.sSiglaDitta  'Divisione
            sVettDati(3) = txOperazione     'Tipo Operazione
            sVettDati(4) = txMovimento      'Movimento gestito da Bradaren
            sVettDati(5) = txCausale        'Causale gestita da Bradaren
            sVettDati(6) = txSiglaMandato   'Sigla Mandato Ordine del Cliente
            sVettDati(7) = txData           'Data Operazione
            sVettDati(8) = txOra            'Ora Operazione
            sVettDati(9) = txTipoDispo      'Tipo Disponibilita' Filato
            sVettDati(10) = txSiglaDispo     'Indicatore Tipo Disponibilia' Filato
            sVettDati(11) = txNumeroDispo    'Numero Disponibilita' Filato
            sVettDati(12) = txRigoDispo      'Riga Disponibilita' Filato
            sVettDati(13) = txRigoImpegno    'Riga Impegno Filato
            sVettDati(14) = txPezza          'Numero Pezza
            sVettDati(15) = txArticolo       'Codice Articolo
            sVettDati(16) = txColore         'Codice Colore
            sVettDati(17) = txPartita        'Partita Filato
            sVettDati(18) = txBagno          'Codice Bagno
            sVettDati(19) = txConfezione     'Tipo Confezione filato
            sVettDati(20) = txOrdine         'Ordine di Tessitura
            sVettDati(21) = txScatola        'codice scatola
            sVettDati(22) = txProgrScatola   'Progressivo scatola
            sVettDati(23) = txOrdineCliente  'Numero ordine Cliente
            sVettDati(24) = txCliente        'Codice cliente
            sVettDati(25) = txTipoOrdine     'Tipo Ordine (V vendita ; D deposito)
            sVettDati(26) = txProgrOrdine    'Progressivo Ordine
            sVettDati(27) = txTelata         'Codice Telata
            sVettDati(28) = txQuantita       'Quantita' Filato, pezze, scatole, prendere come decimale con punto tra parte intera e frazionaria
            sVettDati(29) = txColli          'Numero Colli
            sVettDati(30) = txUbicazione     'Ubicazione Filato
            sVettDati(31) = txMagIn          'Magazzino di IN
            sVettDati(32) = txMagOut         'Magazzino di Out
            sVettDati(33) = txFlagOffline    'Flag Operazione Avanzamento: 0 on-line 1 off-line
            sVettDati(34) = txFlag1          'Flag Conferma: 0 ok
            sVettDati(35) = txFlag2          'Flag Annullo: 0 ok
            sVettDati(36) = txFlag3          'Flag Sostituzione: 0 ok
            sVettDati(37) = txUtente         'Codice Utente Movimag
            sVettDati(38) = txTaglia         'Taglia Maglia
            sVettDati(39) = txCarrello       'Numero Carrello
            sVettDati(40) = txLibero         'Spazio Libero
            sVettDati(41) = txUtenteBradaren   'Utente Bradaren
            sVettDati(42) = txOrdineST       'Ordine Seconda Tessitura
            sVettDati(43) = txScatolaST      'numero scatola Seconda Tessitura
            sVettDati(44) = txProgrScatolaST 'Progressivo scatola Seconda Tessitura
            sVettDati(45) = txPrinter        'numero Printer
            sVettDati(46) = txNrCopie        'Numero Copie
            sVettDati(47) = txMetri          'Metraggio stampa etichette
            sVettDati(48) = txNrMand         'Numero Protocollo Mandato
            sVettDati(49) = txDataMand       'Data Convalida Mandato Bradaren

            ' Field order here is the record layout. Moving, adding or dropping an element shifts
            ' every later field.
            crea_dati_bradaren = sVettDati(0) & sVettDati(1) & sVettDati(2) & sVettDati(3) & sVettDati(4) & sVettDati(5) & sVettDati(6) & sVettDati(7) & sVettDati(8) & sVettDati(9) _
                           & sVettDati(10) & sVettDati(11) & sVettDati(12) & sVettDati(13) & sVettDati(14) & sVettDati(15) & sVettDati(16) & sVettDati(17) & sVettDati(18) & sVettDati(19) _
                           & sVettDati(20) & sVettDati(21) & sVettDati(22) & sVettDati(23) & sVettDati(24) & sVettDati(25) & sVettDati(26) & sVettDati(27) & sVettDati(28) & sVettDati(29) _
                           & sVettDati(30) & sVettDati(31) & sVettDati(32) & sVettDati(33) & sVettDati(34) & sVettDati(35) & sVettDati(36) & sVettDati(37) & sVettDati(38) & sVettDati(39) _
                           & sVettDati(40) & sVettDati(41) & sVettDati(42) & sVettDati(43) & sVettDati(44) & sVettDati(45) & sVettDati(46) & sVettDati(47) & sVettDati(48) & sVettDati(49)
        Else
            ' The Mali layout drops Partita, Bagno, Confezione, Ordine, Scatola and ScatolaST. It
            ' puts Taglia at 17 and a two-space filler at 18, so its fields after 16 sit at other
            ' offsets.
            ReDim sVettDati(45)
            sVettDati(0) = txRecord
            sVettDati(1) = sditt   'Ditta
            sVettDati(2) = Sys.sSiglaDitta  'Divisione
            sVettDati(3) = txOperazione     'Tipo Operazione
            sVettDati(4) = txMovimento      'Movimento gestito da Bradaren
            sVettDati(5) = txCausale        'Causale gestita da Bradaren
            sVettDati(6) = txSiglaMandato   'Sigla Mandato Ordine del Cliente
            sVettDati(7) = txData           'Data Operazione
            sVettDati(8) = txOra            'Ora Operazione
            sVettDati(9) = txTipoDispo      'Tipo Disponibilita' Filato
            sVettDati(10) = txSiglaDispo     'Indicatore Tipo Disponibilia' Filato
            sVettDati(11) = txNumeroDispo    'Numero Disponibilita' Filato
            sVettDati(12) = txRigoDispo      'Riga Disponibilita' Filato
            sVettDati(13) = txRigoImpegno    'Riga Impegno Filato
            sVettDati(14) = txPezza          'Numero Pezza
            sVettDati(15) = txArticolo       'Codice Articolo
            sVettDati(16) = txColore         'Codice Colore
            sVettDati(17) = txTaglia         'Codice Taglia
            ' Two-space filler in the Mali layout.
            sVettDati(18) = "  "
            sVettDati(19) = txProgrScatola   'Progressivo scatola
            sVettDati(20) = txOrdineCliente  'Numero ordine Cliente
            sVettDati(21) = txCliente        'Codice cliente
            sVettDati(22) = txTipoOrdine     'Tipo Ordine (V vendita ; D deposito)
            sVettDati(23) = txProgrOrdine    'Progressivo Ordine
            sVettDati(24) = txTelata         'Codice Telata
            sVettDati(25) = txQuantita       'Quantita' Filato, pezze, scatole, prendere come decimale con punto tra parte intera e frazionaria
            sVettDati(26) = txColli          'Numero Colli
            sVettDati(27) = txUbicazione     'Ubicazione Filato
            sVettDati(28) = txMagIn          'Magazzino di IN
            sVettDati(29) = txMagOut         'Magazzino di Out
            sVettDati(30) = txFlagOffline    'Flag Operazione Avanzamento: 0 on-line 1 off-line
            sVettDati(31) = txFlag1          'Flag Conferma: 0 ok
            sVettDati(32) = txFlag2          'Flag Annullo: 0 ok
            sVettDati(33) = txFlag3          'Flag Sostituzione: 0 ok
            sVettDati(34) = txUtente         'Codice Utente Movimag
            ' Taglia appears a second time here, at its usual place in the tail of the record.
            sVettDati(35) = txTaglia         'Taglia Maglia
            sVettDati(36) = txCarrello       'Numero Carrello
            sVettDati(37) = txLibero         'Spazio Libero
            sVettDati(38) = txUtenteBradaren   'Utente Bradaren
            sVettDati(39) = txOrdineST       'Ordine Seconda Tessitura
            sVettDati(40) = txProgrScatolaST 'Progressivo scatola Seconda Tessitura
            sVettDati(41) = txPrinter        'numero Printer
            sVettDati(42) = txNrCopie        'Numero Copie
            sVettDati(43) = txMetri          'Metraggio stampa etichette
            sVettDati(44) = txNrMand         'Numero Protocollo Mandato
            sVettDati(45) = txDataMand       'Data Convalida Mandato Bradaren

            crea_dati_bradaren = sVettDati(0) & sVettDati(1) & sVettDati(2) & sVettDati(3) & sVettDati(4) & sVettDati(5) & sVettDati(6) & sVettDati(7) & sVettDati(8) & sVettDati(9) _
                           & sVettDati(10) & sVettDati(11) & sVettDati(12) & sVettDati(13) & sVettDati(14) & sVettDati(15) & sVettDati(16) & sVettDati(17) & sVettDati(18) & sVettDati(19) _
                           & sVettDati(20) & sVettDati(21) & sVettDati(22) & sVettDati(23) & sVettDati(24) & sVettDati(25) & sVettDati(26) & sVettDati(27) & sVettDati(28) & sVettDati(29) _
                           & sVettDati(30) & sVettDati(31) & sVettDati(32) & sVettDati(33) & sVettDati(34) & sVettDati(35) & sVettDati(36) & sVettDati(37) & sVettDati(38) & sVettDati(39) _
                           & sVettDati(40) & sVettDati(41) & sVettDati(42) & sVettDati(43) & sVettDati(44) & sVettDati(45)
        End If

    End Function
    ''' <summary>
    ''' Turns a quantity into iNum integer digits followed by 2 decimal digits, with no separator.
    ''' The result is always iNum + 2 characters for iNum &gt;= 0. Example: "12.5" with iNum 8 gives
    ''' "00000012" &amp; "50" = "0000001250".
    ''' </summary>
    Public Function decodifica_qta(ByVal sqta As String, ByVal iNum As Integer) As String

        Dim spartedecimale As Object
        Dim sparteintera As Object

        decodifica_qta = ""

        ' Dot and comma are both accepted as the separator. Only the first one splits the number,
        ' so "1,234.5" becomes "1,234,5" and gives integer "1" and decimals "23".
        sqta = Replace(sqta, ".", ",")
        Dim iPos As Integer = InStr(sqta, ",")

        If iPos = 0 Then
            ' No separator means a whole number, so the decimals are "00". An empty string gives
            ' all zeros.
            spartedecimale = "00"
            sparteintera = formatta_parte_intera(sqta, iNum)
        Else
            ' Everything after the separator, for example "5" from "12,5". "12," gives "" here,
            ' which becomes "00".
            spartedecimale = sqta.Substring(iPos)

            spartedecimale = formatta_parte_decimale(spartedecimale)

            sparteintera = Mid(sqta, 1, iPos - 1)

            sparteintera = formatta_parte_intera(sparteintera, iNum)
        End If

        decodifica_qta = sparteintera & spartedecimale

    End Function
    ''' <summary>
    ''' Always returns 2 characters. Longer decimals are cut, not rounded, so "999" gives "99".
    ''' Shorter ones are padded on the right, so "5" means 50 hundredths and gives "50".
    ''' </summary>
    Public Function formatta_parte_decimale(ByVal spartedecimale As String) As String

        Dim sdecimale As String = ""

        If spartedecimale.Length >= 2 Then
            For kk As Integer = 0 To 1
                sdecimale += spartedecimale.Chars(kk)
            Next
        Else
            sdecimale = spartedecimale.PadRight(2, "0")
        End If
        formatta_parte_decimale = sdecimale

    End Function
    ''' <summary>
    ''' Always returns iNum characters. Shorter input is zero-padded on the left, so "12" with 8
    ''' gives "00000012". Longer input keeps its leftmost iNum characters, so "1234567890" with 8
    ''' gives "12345678".
    ''' </summary>
    Public Function formatta_parte_intera(ByVal sparteintera As String, ByVal iNum As Integer) As String

        Dim sintera As String

        If sparteintera.Length > iNum Then
            sintera = ""
            For kk As Integer = 0 To iNum - 1
                sintera += sparteintera.Chars(kk)
            Next
            formatta_parte_intera = sintera
        Else
            formatta_parte_intera = sparteintera.PadLeft(iNum, "0")
        End If

    End Function
    ''' <summary>
    ''' Resets every field to its blank value at its fixed width: numeric fields get zeros, text
    ''' fields get spaces. Run it before filling a new record so that fields not set keep the layout
    ''' aligned.
    ''' </summary>
    Public Sub inizializza_dati_bradaren()

        Dim sBlank As String = ""

        txOperazione = Space(1)
        txMovimento = Space(1)
        txCausale = Space(2)
        txSiglaMandato = Space(1)
        txData = sBlank.PadLeft(8, "0")
        txOra = sBlank.PadLeft(6, "0")
        txTipoDispo = Space(1)
        txSiglaDispo = Space(1)
        txNumeroDispo = sBlank.PadLeft(8, "0")
        txRigoDispo = sBlank.PadLeft(3, "0")
        txRigoImpegno = sBlank.PadLeft(3, "0")
        txPezza = sBlank.PadLeft(6, "0")
        txArticolo = Space(8)
        txColore = sBlank.PadLeft(6, "0")
        txPartita = Space(6)
        txBagno = Space(6)
        txConfezione = Space(2)
        txOrdine = sBlank.PadLeft(6, "0")
        txScatola = sBlank.PadLeft(8, "0")
        txProgrScatola = sBlank.PadLeft(6, "0")
        txOrdineCliente = sBlank.PadLeft(6, "0")
        txCliente = sBlank.PadLeft(6, "0")
        txTipoOrdine = Space(1)
        txProgrOrdine = sBlank.PadLeft(4, "0")
        txTelata = sBlank.PadLeft(6, "0")
        txQuantita = sBlank.PadLeft(10, "0")
        txColli = sBlank.PadLeft(5, "0")
        txUbicazione = Space(6)
        txMagIn = sBlank.PadLeft(6, "0")
        txMagOut = sBlank.PadLeft(6, "0")
        ' Defaults to off-line ("1"), following the flag meaning given in the record layout.
        txFlagOffline = "1"
        txFlag1 = Space(1)
        txFlag2 = Space(1)
        txFlag3 = Space(1)
        ' x gestire + utenze su movmag su stessa postazione 
        txUtente = Net.Dns.GetHostName().PadRight(8).Substring(0, 8)

        txTaglia = Space(4)
        txCarrello = Space(10)
        txLibero = Space(12)
        ' Space throws when given a negative count, so idUtenteBradaren must be at most 8
        ' characters.
        txUtenteBradaren = idUtenteBradaren & Space(8 - idUtenteBradaren.Length)
        txOrdineST = sBlank.PadLeft(6, "0")
        txScatolaST = sBlank.PadLeft(8, "0")
        txProgrScatolaST = sBlank.PadLeft(6, "0")
        txPrinter = sBlank.PadLeft(2, "0")
        txNrCopie = sBlank.PadLeft(4, "0")
        txMetri = sBlank.PadLeft(7, "0")
        txNrMand = sBlank.PadLeft(8, "0")
        txDataMand = Space(6)
        ' These two are not part of the record built by crea_dati_bradaren.
        txCom1W2P = ""
        txCom2W2P = ""

    End Sub
    ''' <summary>
    ''' Type "A" numbering goes through the PEZZE recoding and needs a numeric sPezza; CInt throws
    ''' on anything else. Otherwise the number is zero-padded to 6. PadLeft never shortens, so a
    ''' longer value would shift the later fields.
    ''' </summary>
    Public Function inserisci_pezza(ByVal sPezza As String) As String

        ' Durante l´inserimento di un Moviemento devono essere immessi anche i dati della pezza con l´obbligo di inserire manualmente solo alcuni dati.
        ' Si deve prestare molta attenzione alla codifica delle pezze che risultano in tabella PEZTES
        '    con 4 caratteri piu´ anno posti nei campi ANNOPEZ e NROPEZ d´ordine facendo la conversione in base ad il tipo di numerazione delle pezze definito in DITTAWW.
        ' Nelle tabelle Bradaren i numeri di pezza vanno sempre espressi in formato numerico se il parametro DITTAWW.PARAMDT.TIPOPEZZA è nullo.
        ' Nel caso in cui tale parametro abbia valore ´A´, alfanumerico, è necessaria la codifica, mediante la tabella PEZZE (vedi manuale AS.400).

        If Sys.sTipoPezza = "A" Then
            Dim iPezza As Integer
            iPezza = CInt(sPezza)
            inserisci_pezza = RicodificaPezzeBradaren.codificaPezza(iPezza)
        Else
            inserisci_pezza = sPezza.PadLeft(6, "0")
        End If

    End Function
    ''' <summary>
    ''' Takes the first column of the first row found for the selected operation and movement. No
    ''' row, a query error, or a DBNull value (CStr throws) all leave a single space. A found value
    ''' is used as is, not padded or cut.
    ''' </summary>
    Public Sub inserisci_siglaMandato()

        Dim rsMan As New MovPalmDataSetTableAdapters.SiglaMandatoTableAdapter
        Dim ds As New MovPalmDataSet
        Dim dt As DataTable
        Try
            rsMan.Find_Mandato(ds.SiglaMandato, idOperazSel, idMovSel)
            dt = ds.SiglaMandato
            If dt.Rows.Count = 0 Then
                txSiglaMandato = Space(1)
            Else
                txSiglaMandato = CStr(dt.Rows(0)(0))
            End If

        Catch
            txSiglaMandato = Space(1)
        End Try
        rsMan = Nothing
        ds = Nothing
        dt = Nothing

    End Sub
    Public Sub inserisci_sigla_disposizione(ByVal ssigla As String, ByVal sdispo As String)

        txSiglaDispo = ssigla
        ' Zero-padded to 8 but not cut. The sigla is used unpadded.
        txNumeroDispo = sdispo.PadLeft(8, "0")

    End Sub
    Public Sub inserisci_causale(ByVal sBox As String)

        ' Throws when sBox is shorter than 2 characters.
        txCausale = sBox.Substring(0, 2)


    End Sub
    Public Sub messaggio_fine_trasmissione()

        Dim sTitle As String

        sTitle = "Invio dati a Bradaren"

        ' Shows nothing when the send succeeded. A failure is reported as a send error only when
        ' the error flag is set and the LAN was up; every other failure is reported as a missing
        ' LAN.
        If Mod_VarPubbliche.binvio_dati_bradaren = False Then
            If Mod_VarPubbliche.berroreInvio = True And _
                Mod_VarPubbliche.bConnessione_LAN = True Then
                MsgBox("Errore nr. " & Numero_errore & " nell'invio dati, riprovare l'invio", MsgBoxStyle.Critical, sTitle)
            Else
                MsgBox("Manca la connessione alla rete LAN e quindi non è stato possibile inviare i dati", MsgBoxStyle.Critical, sTitle)
            End If

        End If

    End Sub
    Public Function test_invioDatiBradaren() As Boolean

        Dim ds As New MovPalmDataSet
        Dim numRow As Long
        Dim rsTest As New MovPalmDataSetTableAdapters.ConnessioneAssenteBradarenTableAdapter

        ' True when the ConnessioneAssenteBradaren table has no rows. A failed count also returns
        ' True.
        Try
            numRow = rsTest.NumRigheTab
            If numRow = 0 Then
                test_invioDatiBradaren = True
            Else
                test_invioDatiBradaren = False
            End If
        Catch
            test_invioDatiBradaren = True
        End Try

        rsTest = Nothing
        ds = Nothing

    End Function
    Public Sub tipo_operaz_movimento()

        ' An id that matches no case leaves txOperazione or txMovimento at its previous value;
        ' after initialization that value is a space. If two id constants share a value, the first
        ' case wins.
        Select Case Mod_VarPubbliche.idOperazSel
            Case Mod_VarPubbliche.idFilato
                txOperazione = "F"
            Case Mod_VarPubbliche.idScatole
                txOperazione = "S" 'SCATOLE - FINITO - MAGLIE
            Case Mod_VarPubbliche.idPezze
                txOperazione = "P" ' pezze
            Case Mod_VarPubbliche.idCarrelli
                txOperazione = "C"
            Case Mod_VarPubbliche.idnumero
                txOperazione = "N"
            Case Mod_VarPubbliche.idArtCol
                txOperazione = "A"
            Case Mod_VarPubbliche.idTaglie
                txOperazione = "T"
            Case Mod_VarPubbliche.idSubbi
                txOperazione = "B"

        End Select

        Select Case Mod_VarPubbliche.idMovSel
            Case Mod_VarPubbliche.idInventario
                txMovimento = "I"
            Case Mod_VarPubbliche.idStoccaggio
                txMovimento = "S"
            Case Mod_VarPubbliche.idPrelievo
                txMovimento = "P"
            Case Mod_VarPubbliche.idVendita
                txMovimento = "V"
            Case Mod_VarPubbliche.idInvio
                txMovimento = "Y"
            Case Mod_VarPubbliche.idRientroMag
                txMovimento = "X"
            Case Mod_VarPubbliche.idAssociazione
                txMovimento = "A"
            Case Mod_VarPubbliche.idRientroOrd
                txMovimento = "O"
            Case Mod_VarPubbliche.idInvioTess
                txMovimento = "T"
            Case Mod_VarPubbliche.idInvioOrd
                txMovimento = "D"
            Case Mod_VarPubbliche.idRientroTess
                txMovimento = "E"
            Case Mod_VarPubbliche.idAssegnazione
                txMovimento = "N"
            Case Mod_VarPubbliche.idReso
                txMovimento = "R"
            Case Mod_VarPubbliche.idEtichetta
                txMovimento = "L"
            Case Mod_VarPubbliche.idCarico
                txMovimento = "0"
            Case Mod_VarPubbliche.idScarico
                txMovimento = "1"
        End Select

    End Sub
    Public Sub trova_data_ora()

        Dim c As Object

        c = Now

        ' Date as ddMMyyyy (8 characters) and time as HHmmss on a 24-hour clock (6 characters),
        ' matching the initialized widths. For example, 9:05:07 gives "090507".
        txData = Format(DateAndTime.Day(c), "00") & _
            Format(Month(c), "00") & _
            Format(Year(c), "0000")


        txOra = Format(Hour(c), "00") & _
            Format(Minute(c), "00") & _
            Format(Second(c), "00")

    End Sub

End Module
