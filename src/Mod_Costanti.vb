' Shared constants: one-character type codes, fixed field lengths, table and error numbers, and
' size values under LENDG and LENDG7 names. Some codes reuse a letter from another group, so a
' letter only has meaning together with the field it is compared against.
Option Strict Off
Option Explicit On
Module Mod_Costanti
	
	Public Const MAXGIORNI As Integer = 7
	Public Const RIGHE_MAX As Integer = 90
	''' <summary>
	''' Object-type codes, one character each. "P", "S", "A", "N" and "L" also appear below as
	''' movement or piece codes, so never decide the group from the letter alone.
	''' </summary>
	Public Const PEZZE As String = "P"
	Public Const SCATOLE As String = "S"
	Public Const CARRELLI As String = "C"
	Public Const FILATI As String = "F"
	Public Const NUMERO As String = "N"
	Public Const TAGLIE As String = "T"
	Public Const SUBBI As String = "B"
	Public Const ARTCOL As String = "A"
    Public Const LAVORAZIONI As String = "L"
	' 1° carattere tipo movimento
	Public Const ASSOCIAZIONE As String = "A"
	Public Const INVIOORD As String = "D"
	Public Const RIENTROTESS As String = "E"
	Public Const DETTAGLIO As String = "G"
	Public Const INVENTARIO As String = "I"
	Public Const ASSEGNAZIONE As String = "N"
	Public Const RIENTROORD As String = "O"
	Public Const PRELIEVO As String = "P"
	Public Const RESO As String = "R"
	Public Const STOCCAGGIO As String = "S"
	Public Const INVIOTESS As String = "T"
	Public Const VENDITA As String = "V"
	Public Const RIENTROMAG As String = "X"
	Public Const INVIO As String = "Y"
	' Costruzione pezze
	Public Const ETICHETTA As String = "L"
	Public Const CARICO As String = "0"
	Public Const SCARICO As String = "1"
	Public Const LAVORAZIONE As String = "2"
	
	''' <summary>
	''' Field lengths in characters, all positive, from 2 (LUN_CAUSALE, LUN_CONFEZIONE) to 20
	''' (LUN_ARTICOLO_MALI).
	''' </summary>
	Public Const LUN_PEZZA As Integer = 8
	Public Const LUN_FILATO As Integer = 12
    Public Const LUN_DISPO As Integer = 6
    Public Const LUN_CLIENTE As Integer = 6
	Public Const LUN_SUBBIO As Integer = 10
    Public Const LUN_ORDINE_RIENTRO As Integer = 6
    ''' <summary>
    ''' Three characters longer than LUN_DISPO, while LUN_ORDINE_RIENTRO equals LUN_ORDINE.
    ''' </summary>
    Public Const LUN_DISPO_RIENTRO As Integer = 9
	Public Const LUN_CAPO As Integer = 13
	Public Const LUN_SCATOLA As Integer = 8
	Public Const LUN_MAGAZZINO As Integer = 6
	Public Const LUN_CAUSALE As Integer = 2
	Public Const LUN_UBICAZIONE As Integer = 6
	Public Const LUN_QUANTITA As Integer = 10
	Public Const LUN_TELAIO As Integer = 4
	Public Const LUN_COLLI As Integer = 5
	Public Const LUN_ARTICOLO As Integer = 8
    ''' <summary>
    ''' The _MALI lengths exceed their plain pairs: article 20 against 8, colour 10 against 6, size
    ''' 10 against 4.
    ''' </summary>
    Public Const LUN_ARTICOLO_MALI As Integer = 20
    Public Const LUN_COLORE As Integer = 6
    Public Const LUN_COLORE_MALI As Integer = 10
    Public Const LUN_TAGLIA As Integer = 4
    Public Const LUN_TAGLIA_MALI As Integer = 10
    Public Const LUN_PARTITA As Integer = 6
	Public Const LUN_BAGNO As Integer = 6
	Public Const LUN_CONFEZIONE As Integer = 2
	Public Const LUN_ORDINE As Integer = 6
	Public Const LUN_PRGORDINE As Integer = 4
    Public Const LUN_NRMAND As Integer = 8
    Public Const LUN_METRI As Integer = 7
    Public Const LUN_VELOCIZZA As Integer = 8
    Public Const LUN_CARRELLO As Integer = 10

    Public Const LUN_BARCODE_TAGLIA As Integer = 16
	
	''' <summary>
	''' Each is smaller than its total length: 8 of LUN_QUANTITA's 10 and 5 of LUN_METRI's 7,
	''' leaving 2 positions in both.
	''' </summary>
	Public Const INTERI_QUANTITA As Integer = 8
    Public Const INTERI_METRI As Integer = 5

    ''' <summary>
    ''' Consecutive table numbers 0, 1 and 2.
    ''' </summary>
    Public Const TABELLE_DATI As Integer = 0
    Public Const TABELLE_UTENTI As Integer = 1
    Public Const TABELLE_BRADAREN As Integer = 2


    ''' <summary>
    ''' NESSUN_ERRORE is -1 so that 0 can be a real error code; the others run 0 to 6 without gaps.
    ''' </summary>
    Public Const NESSUN_ERRORE As Integer = -1
    Public Const ERRORE_SINCR_AVVIO As Integer = 0
    Public Const RIAVVIO_SERVIZIO_AVVIO As Integer = 1
    Public Const ERRORE_FILE_CONFIG As Integer = 2
    Public Const ERRORE_FILE_SDF As Integer = 3
    Public Const ERRORE_LETTURA_SISTEMA As Integer = 4
    Public Const ERRORE_NUM_MOVIMENTI As Integer = 5
    Public Const ERRORE_NUM_OPERAZIONI As Integer = 6

    ''' <summary>
    ''' Lies far outside the 0 to 6 range, so range checks on the codes above leave it out.
    ''' </summary>
    Public Const ERRORE_RIAVVIARE_IIS As Integer = 28022

    ''' <summary>
    ''' Size values, from 20 (LENDG_NRPEZZE) to 180 (LENDG_DESCRIZIONE).
    ''' </summary>
    Public Const LENDG_PEZZA As Integer = 50
    Public Const LENDG_ARTICOLO As Integer = 70
    Public Const LENDG_SCATOLA As Integer = 40
    Public Const LENDG_CODICE As Integer = 60
    Public Const LENDG_DESCRIZIONE As Integer = 180
    Public Const LENDG_QUANTITA As Integer = 32
    Public Const LENDG_GENERICA As Integer = 45
    Public Const LENDG_NRPEZZE As Integer = 20
    Public Const LENDG_TAGLIA As Integer = 30
    Public Const LENDG_DATA As Integer = 100

    ''' <summary>
    ''' A separate set with its own values; LENDG7_ARTICOLO is 55 where LENDG_ARTICOLO is 70.
    ''' </summary>
    Public Const LENDG7_ARTICOLO As Integer = 55
    Public Const LENDG7_COLORE As Integer = 40
    Public Const LENDG7_COLDESCR As Integer = 140
    Public Const LENDG7_MAGAZZINO As Integer = 40
    Public Const LENDG7_UBICAZIONE As Integer = 40
    Public Const LENDG7_RIGO As Integer = 30

    Public Const PEZZA_ALFANUMERICA As String = "A"
	
End Module
