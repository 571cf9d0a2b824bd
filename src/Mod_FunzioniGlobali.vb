''' <summary>
''' Shared helpers for the handheld movement forms: they read field settings and lookup lists
''' through the dataset adapters, fill and lock combo boxes and text fields from module-level flags,
''' validate scanned codes, and check them on the server through esegui_Pull and get_nr_righe.
''' configura_form sets the flags that the abilita_* routines read, and it only ever turns boolean
''' flags on, so inizializza_variabili_configurazione_form must run before it. Most server checks
''' put their result in a scratch Tab_Appoggio table, and several copy the first row into shared
''' records such as Pez, Fil, Cap and Subb, which later calls such as trova_kg_filato read back.
''' Grid columns are built so that GrigliaPalmare keeps each list grid read-only, unfocusable and
''' bound only while its table has rows.
''' </summary>
Module Mod_FunzioniGlobali
    ''' <summary>
    ''' Shows or hides a label and its combo together, and locks the combo when bSet is true so a
    ''' fixed value can't be changed. A default is applied only when sDef is non-empty and the box
    ''' has no selection yet, or when bForza is set. The first item whose first iLen characters
    ''' equal sDef wins: with iLen 2 and sDef "05", the items "03 Reso" and "05 Vendita" select
    ''' index 1.
    ''' </summary>
    Public Sub abilita_box(ByVal bBox As Boolean, ByRef lab As Label, ByRef box As ComboBox, ByVal sDef As String, ByVal bSet As Boolean, ByVal iLen As Integer, Optional ByVal bForza As Boolean = False)

        lab.Visible = bBox
        box.Visible = bBox
        box.Enabled = Not bSet
        If sDef <> "" Then
            If box.SelectedIndex = -1 Or bForza = True Then
                For i As Integer = 0 To box.Items.Count - 1
                    Dim sApp As String = box.Items(i)
                    ' Each item scanned before a match must be at least iLen characters long,
                    ' because Substring(0, iLen) is applied to it.
                    If sApp.Substring(0, iLen).Equals(sDef) Then
                        box.SelectedIndex = i
                        Exit For
                    End If
                Next i
            End If
        End If

    End Sub
    Public Sub abilita_quantita(ByRef lab As Label, ByRef txt As TextBox, ByRef btn As Button)

        ' Visibility comes from bQta_visualizza, which configura_form sets only when the quantita
        ' field row is both visible and typeable.
        txt.Visible = bQta_visualizza
        lab.Visible = bQta_visualizza
        btn.Visible = bQta_visualizza

    End Sub
    Public Sub abilita_remove_invia(ByVal bVisible As Boolean, ByRef btnInvia As Button, ByRef btnRemove As Button, _
                                    Optional ByVal iNum As Integer = -1)

        ' btnRemove may be Nothing on forms without a remove button, and then only btnInvia is
        ' touched.
        btnInvia.Visible = bVisible
        If Not IsNothing(btnRemove) Then
            btnRemove.Visible = bVisible
        End If
        ' The caption is rebuilt on each call so an old count never stays: iNum 3 gives "Invia 3",
        ' while 0 or the default -1 gives plain "Invia".
        btnInvia.Text = "Invia"
        If iNum > 0 Then
            btnInvia.Text &= " " & iNum
        End If

    End Sub
    Public Sub abilita_Ubicazione(ByRef lab As Label, ByRef txt As TextBox, ByRef chk As CheckBox)

        ' The check box appears only when the field is both shown and typeable, while the text box
        ' follows the visibility flag alone.
        lab.Visible = bUbic_visualizza
        txt.Visible = bUbic_visualizza
        chk.Visible = bUbic_visualizza And bUbic_digita
        If bUbic_visualizza = True Then
            ' The default from configura_form fills the box only when it is empty, so a value
            ' already typed or scanned survives later calls.
            If txt.Text = "" Then
                txt.Text = sUbicazione_default
            End If
            ' Enabled states are set only for a visible field, so a hidden field keeps whatever
            ' enabled state it had.
            txt.Enabled = bUbic_digita
            chk.Enabled = bUbic_digita
        End If


    End Sub
    ''' <summary>
    ''' Same rules as abilita_Ubicazione, with a button in place of the check box.
    ''' </summary>
    Public Sub abilita_Ubicazione1(ByRef lab As Label, ByRef txt As TextBox, ByRef btn As Button)

        lab.Visible = bUbic_visualizza
        txt.Visible = bUbic_visualizza
        btn.Visible = bUbic_visualizza And bUbic_digita
        If bUbic_visualizza = True Then
            If txt.Text = "" Then
                txt.Text = sUbicazione_default
            End If
            txt.Enabled = bUbic_digita
            btn.Enabled = bUbic_digita
        End If

    End Sub
    ''' <summary>
    ''' Finds the shortcut whose Codice equals the first 8 characters of the combo text and copies
    ''' its causale, warehouses and sigla into the shared Vel record. With no match, Vel keeps its
    ''' previous values. The whole A_Velocizza table is read on each call.
    ''' </summary>
    Public Sub abilita_velocizza(ByRef box As ComboBox)

        Dim Ds As New MovPalmDataSet
        Dim i As Integer
        Dim da As New MovPalmDataSetTableAdapters.A_VelocizzaTableAdapter

        da.Fill(Ds.A_Velocizza)
        With Ds.A_Velocizza
            For i = 0 To .Rows.Count - 1
                If .Rows(i)("Codice") = Left(box.Text, 8) Then
                    With Vel
                        .sVelocizza = Left(box.Text, 8)
                        .sCausale = Ds.A_Velocizza.Rows(i)("causale")
                        .sMagIn = Ds.A_Velocizza.Rows(i)("magazzino_in")
                        .sMagOut = Ds.A_Velocizza.Rows(i)("magazzino_out")
                        .sSiglaMandato = Ds.A_Velocizza.Rows(i)("sigla_mandato")
                        ' The counter is the last two characters of the host name followed by six
                        ' time digits from Now. For example, host "TERM12" gives "12" followed by
                        ' the time, so terminals whose names end differently build different
                        ' values at the same moment.
                        .sNumeratore = Right(System.Net.Dns.GetHostName, 2) & Format(Now, "hhmmss")
                    End With
                    Exit For
                End If
            Next i
        End With
        Ds = Nothing
        da = Nothing

    End Sub
    ''' <summary>
    ''' Adds sqta_value to the running total in sqta_somma, or subtracts it, with both passed as
    ''' text. Both strings are first rewritten with commas in place of dots, because the implicit
    ''' String-to-Single conversions read them with the current culture. Adding total "10,5" and
    ''' value "2.5" gives "13". Subtracting value "3" from total "2" gives -1, which is clamped and
    ''' stored as "0".
    ''' </summary>
    Public Sub aggiorna_qta_reale(ByRef sqta_value As String, ByRef sqta_somma As String, ByVal bsomma As Boolean)

        Dim qta_reale As Single
        Dim qta_value As Single

        sqta_value = Replace(sqta_value, ".", ",")
        sqta_somma = Replace(sqta_somma, ".", ",")

        If bsomma Then
            qta_reale = sqta_somma
            qta_value = sqta_value
            qta_reale = qta_reale + qta_value
            sqta_somma = Replace(qta_reale, ".", ",")
        Else
            qta_reale = sqta_somma
            qta_value = sqta_value
            qta_reale = qta_reale - qta_value
            If qta_reale < 0 Then
                sqta_somma = 0
            Else
                sqta_somma = Replace(qta_reale, ".", ",")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Refills the combo from A_Causali. When sDef is non-empty, it is a run of 2-character codes
    ''' that acts as a whitelist, and only codes found in it are added. The description is appended
    ''' only when the caller asks for it and bCau_descrizione, set by configura_form, is also true.
    ''' </summary>
    Public Sub carica_causali(ByRef box As ComboBox, ByVal bDescrCau As Boolean, ByVal sDef As String)

        Dim DsCausali As New MovPalmDataSet
        Dim i, ii, iLen As Integer
        Dim sApp As String
        Dim da As New MovPalmDataSetTableAdapters.A_CausaliTableAdapter

        ' The division result is rounded on assignment to an Integer, so sDef is expected to hold
        ' whole 2-character codes; "0105" gives 2 codes.
        iLen = Len(sDef) / 2
        box.Items.Clear()

        da.Fill(DsCausali.A_Causali)
        With DsCausali.A_Causali
            For i = 0 To .Rows.Count - 1
                sApp = .Rows(i)("CodiceCausale")

                If sDef <> "" Then
                    ' The inner loop stops early on a match, leaving ii below iLen; with no match
                    ' it runs to the end and ii equals iLen. With sDef "0105", code "05" matches
                    ' at ii 1 and is added, while code "03" leaves ii at 2 and is skipped.
                    For ii = 0 To iLen - 1
                        If sDef.Substring(ii * 2, 2) = sApp Then
                            Exit For
                        End If
                    Next
                End If
                If (sDef = "") Or (ii <> iLen) Then
                    If bDescrCau And bCau_descrizione Then
                        sApp &= " " & DsCausali.A_Causali.Rows(i)("DescrizioneCausale")
                    End If
                    box.Items.Add(sApp)
                End If
            Next
        End With
        DsCausali = Nothing
        da = Nothing

    End Sub
    ''' <summary>
    ''' Returns the description of the causale whose code equals sDef, prefixed with a space so the
    ''' caller can append it straight after the code. An unknown code or an empty table gives an
    ''' empty string.
    ''' </summary>
    Public Function set_descr_causale(ByVal sDef As String) As String

        Dim DsCausali As New MovPalmDataSet
        Dim i As Integer
        Dim sApp As String
        Dim sAppo As String = ""
        Dim da As New MovPalmDataSetTableAdapters.A_CausaliTableAdapter

        da.Fill(DsCausali.A_Causali)
        With DsCausali.A_Causali
            For i = 0 To .Rows.Count - 1
                sApp = .Rows(i)("CodiceCausale")
                If sApp = sDef Then
                    sAppo = " " & DsCausali.A_Causali.Rows(i)("DescrizioneCausale")
                    Exit For
                End If
            Next
        End With
        DsCausali = Nothing
        da = Nothing

        Return sAppo

    End Function
    ''' <summary>
    ''' Works like carica_causali but with 6-character warehouse codes in sDef. The description is
    ''' appended only when both bDescrMag and bMagDescr are true.
    ''' </summary>
    Public Sub carica_magazzini(ByRef boxMag As ComboBox, ByVal bDescrMag As Boolean, ByVal bMagDescr As Boolean, ByVal sDef As String)

        Dim DsMagazzini As New MovPalmDataSet
        Dim i, ii, iLen As Integer
        Dim sApp As String
        Dim da As New MovPalmDataSetTableAdapters.A_MagazziniTableAdapter

        ' For example, sDef "MAG001MAG002" gives iLen 2 and restricts the list to those two codes.
        iLen = Len(sDef) / 6
        boxMag.Items.Clear()

        da.Fill(DsMagazzini.A_Magazzini)
        With DsMagazzini.A_Magazzini
            ' Sorting the default view and copying it with ToTable gives the loop its rows in code
            ' order, so the combo lists warehouses sorted whatever order the adapter returned.
            .DefaultView.Sort = "CodiceMagazzino"
            With .DefaultView.ToTable
                For i = 0 To .Rows.Count - 1
                    sApp = .Rows(i)("CodiceMagazzino")

                    If sDef <> "" Then
                        For ii = 0 To iLen - 1
                            If sDef.Substring(ii * 6, 6) = sApp Then
                                Exit For
                            End If
                        Next
                    End If
                    If (sDef = "") Or (ii <> iLen) Then
                        If bDescrMag And bMagDescr Then
                            sApp &= " " & .Rows(i)("DescrizioneMagazzino")
                        End If
                        boxMag.Items.Add(sApp)
                    End If
                Next
            End With
        End With

        DsMagazzini = Nothing
        da = Nothing

    End Sub
    ''' <summary>
    ''' Fills the combo with shortcut codes and their descriptions, then selects the item whose
    ''' first 8 characters equal sDef. Unlike the other loaders, filtering is switched on by
    ''' sScelta, not by sDef. When sScelta is non-empty, sDef is read as a run of 8-character codes
    ''' and only those are listed.
    ''' </summary>
    Public Sub carica_velocizza(ByRef box As ComboBox, ByVal sDef As String, ByVal sScelta As String)

        Dim DsVelocizza As New MovPalmDataSet
        Dim i, ii, iLen As Integer
        Dim sApp As String
        Dim da As New MovPalmDataSetTableAdapters.A_VelocizzaTableAdapter

        iLen = Len(sDef) / 8
        box.Items.Clear()

        da.Fill(DsVelocizza.A_Velocizza)
        With DsVelocizza.A_Velocizza
            For i = 0 To .Rows.Count - 1
                sApp = .Rows(i)("Codice")

                If sScelta <> "" Then
                    For ii = 0 To iLen - 1
                        If sDef.Substring(ii * 8, 8) = sApp Then
                            Exit For
                        End If
                    Next
                End If
                If (sScelta = "") Or (ii <> iLen) Then
                    ' The description is always appended, so each item is the code, a space and
                    ' its description.
                    sApp &= " " & .Rows(i)("Descrizione")
                    box.Items.Add(sApp)
                End If
            Next
        End With

        ' Selection compares the first 8 characters with the whole of sDef. It therefore picks an
        ' item only when sDef is a single 8-character code; a run of several codes leaves the
        ' freshly cleared box with no selection.
        With box
            For i = 0 To .Items.Count - 1
                sApp = .Items(i)
                If sApp.Substring(0, 8).Equals(sDef) Then
                    .SelectedIndex = i
                    Exit For
                End If
            Next
        End With

        DsVelocizza = Nothing
        da = Nothing

    End Sub
    ''' <summary>
    ''' Asks the server's PezzaVecchia command for the piece that matches a scanned one, first under
    ''' the current company. When that gives no rows and Cfg.sDittaDettPez is set, it asks again
    ''' under that second company. Returns the PEZZA value of the first row, or an empty string when
    ''' nothing is found or a pull fails.
    ''' </summary>
    Public Function CercaSuPezzaVecchia(ByVal PezzaLetta As String) As String
        Dim PezzaTrovata As String = ""
        Dim tb As New DataTable

        ' L'implementazione di questa funzione dipenderà dalla ditta
        ' per questa applicazione non ha impatto. La ricerca verrà
        ' tenuta presente nella implementazione custom per le altre ditte

        If Not esegui_Pull("PezzaVecchia '" & sql_testo(Sys.sDitta) & "','" & sql_testo(PezzaLetta) & "'", tb) Then Return PezzaTrovata
        ' get_nr_righe must be called before tb is read, because when a server URL is configured
        ' it is the call that fills the table.
        If get_nr_righe(tb) = 0 And Cfg.sDittaDettPez <> "" Then
            If Not esegui_Pull("PezzaVecchia '" & sql_testo(Cfg.sDittaDettPez) & "','" & sql_testo(PezzaLetta) & "'", tb) Then Return PezzaTrovata
        End If
        If get_nr_righe(tb) > 0 Then PezzaTrovata = tb.Rows(0)("PEZZA")
        ' The wait cursor is reset only on this path; an early Return after a failed pull leaves
        ' it as it was.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Return PezzaTrovata
    End Function
    ''' <summary>
    ''' Splits a scanned order code into the shared Dsp record using the field lengths that
    ''' tipo_barcode loaded into iNum_campi and iLuncampo, so tipo_barcode must run first. Returns
    ''' True only when both the length and the sigla are valid; each Exit Function returns the False
    ''' default.
    ''' </summary>
    Public Function check_value_disposizione(ByVal sBarcode As String) As Boolean
        Dim lun As Integer
        Dim pos As Integer = 0
        Dim chk_value As Boolean = False

        sBarcode = sBarcode.TrimEnd
        lun = 0
        ' The expected length is the sum of all field lengths; fields of 2, 6 and 4 characters
        ' require exactly 12 characters after trailing spaces are trimmed.
        For i = 0 To iNum_campi - 1
            lun += iLuncampo(i)
        Next

        If sBarcode.Length <> lun Then
            messaggio("Lunghezza codice disposizione errata", "Disposizione")
            Exit Function
        End If

        Dsp.sSigla = sBarcode.Substring(pos, iLuncampo(0))
        ' A 2-character sigla is a character code written as digits and becomes that character:
        ' "65" gives "A" and "32" gives a space. The test is a string comparison, so "99" passes
        ' and becomes "c", while "40" is rejected. A sigla of any other length is kept as scanned.
        If Dsp.sSigla.Length = 2 Then
            If Dsp.sSigla >= "65" Or Dsp.sSigla = "32" Then
                Dsp.sSigla = Chr(CInt(Dsp.sSigla))
            Else
                messaggio("Sigla codice disposizione errata", "Disposizione")
                Exit Function
            End If
        End If

        pos = iLuncampo(0)
        Dsp.sDisposizione = sBarcode.Substring(pos, iLuncampo(1))
        ' The third field is read into sprgDFM only when the selected movement is the association
        ' one, which also sets sTipoRec to "P".
        If idMovSel = idAssociazione Then
            pos = iLuncampo(0) + iLuncampo(1)
            Dsp.sprgDFM = sBarcode.Substring(pos, iLuncampo(2))
            Dsp.sTipoRec = "P"
        End If

        chk_value = True

L0:

        Return chk_value

    End Function
    ''' <summary>
    ''' Normalises a scanned or typed piece number to 8 digits, optionally checks on the server that
    ''' it exists, and writes it back to the text box as a plain number. Returns False for an empty
    ''' box, a value that isn't a number (On Error jumps to L1), a code longer than 8 characters in
    ''' the first mode, or a failed existence check.
    ''' </summary>
    Public Function check_value_pezza(ByVal stipo As String, ByRef txt As TextBox, Optional ByRef sArticolo As String = "", Optional ByRef scolore As String = "") As Boolean

        Dim Pezza As Long
        Dim spezza As String
        Dim valid As Boolean = False

        On Error GoTo L1

        spezza = txt.Text
        If spezza = "" Then Return valid

        ' In this mode, "45123456" is above 45000000 and keeps its first digit and its last six,
        ' giving "4123456". "123" is padded to "00000123", and an 8-digit value at or below the
        ' threshold is kept as it is.
        If Sys.bPezzaDa8a7 Then
            ' Da 7 passa a 8 caratteri
            If spezza.Length > 8 Then Exit Function
            If spezza.Length = 8 And CLng(spezza) > 45000000 Then
                spezza = spezza.Substring(0, 1) & spezza.Substring(2, 6)
            Else
                spezza = spezza.PadLeft(8, "0")
            End If
        Else
            ' Da 6 passa a 8 caratteri
            If spezza.Length < 8 Then
                spezza = spezza.PadLeft(8, "0")
            ElseIf Sys.bBarcodePezza Then
                spezza = CercaSuPezzaVecchia(spezza)
                spezza = RicodificaPezzeBradaren.codificaPezza(spezza)
                spezza = spezza.PadLeft(8, "0")
            Else
                ' Otherwise, characters from the second on are dropped until 8 remain:
                ' "1234567890" loses indexes 1 and 2 and gives "14567890". Exactly 8 characters
                ' are left unchanged.
                spezza = spezza.Remove(1, spezza.Length - 8)
            End If
        End If
        ' CLng drops the leading zeros, so the box later shows "123" for "00000123".
        Pezza = CLng(spezza)

        ' Bit 1 of Sys.iControllo turns on the server check, but types V, I, T, X and N skip it.
        ' The check is made only with a LAN connection, so offline entries pass unchecked.
        If Sys.iControllo And 1 Then
            If stipo = "V" Or stipo = "I" Or stipo = "T" Or stipo = "X" Or stipo = "N" Then
                GoTo L0
            End If

            If bConnessione_LAN Then
                If Not test_pezza_inserita(stipo, Pezza, sArticolo, scolore) Then
                    If bConnessione_LAN Then messaggio("La pezza non esiste o non è possibile prelevarla", "Pezza")
                    Exit Function
                End If
            End If

        End If

L0:
        txt.Text = Pezza

        Return True

L1:
        Return False

    End Function
    ''' <summary>
    ''' Validates a container code by type. F, S and B are padded with zeros to 12, 8 and 6 digits
    ''' and must be numeric, while C (10) and T (16) keep their text and only have a length limit.
    ''' An unrecognised type leaves the limit at 0, so any text is rejected as too long. On a length
    ''' or existence failure the box is cleared and focused and False is returned.
    ''' </summary>
    Public Function check_value_box(ByRef txt As TextBox, ByVal bCheck As Boolean, ByVal sTipo As String) As Boolean

        Dim box, valid As Boolean
        Dim lun As Integer
        Dim msg As String
        Dim box1 As Long
        Try

            valid = False
            If txt.Text = "" Then Return valid

            msg = ""
            If sTipo = "F" Then
                msg = "Filato"
                lun = 12
            ElseIf sTipo = "S" Then
                msg = "Scatole"
                lun = 8
            ElseIf sTipo = "B" Then
                msg = "Subbio"
                lun = 6
            ElseIf sTipo = "T" Then
                msg = "Capo"
                lun = 16
            ElseIf sTipo = "C" Then
                msg = "Carrello"
                lun = 10
            End If
            If txt.Text.Length > lun Then
                messaggio("Codice " & msg & " errato (massimo " & lun & " caratteri)", msg)
                GoTo L0
            End If
            ' The zero-padded form is what the server check receives: "123" as type S is tested as
            ' "00000123". CLng throws for non-digits, and the Catch then reports the error and
            ' returns False without clearing the box.
            If sTipo <> "C" And sTipo <> "T" Then
                txt.Text = txt.Text.PadLeft(lun, "0")
                box1 = CLng(txt.Text)
            End If

            ' The server check needs bit 1 of Sys.iControllo, the caller's bCheck and a LAN
            ' connection; otherwise only the length is checked.
            If (Sys.iControllo And 1) And bCheck And bConnessione_LAN Then
                If sTipo = "F" Then
                    box = test_filato_inserito(txt.Text)
                ElseIf sTipo = "S" Then
                    box = test_scatola_inserita(txt.Text)
                ElseIf sTipo = "B" Then
                    box = test_subbio_inserito(txt.Text)
                ElseIf sTipo = "T" Then
                    box = test_capo_inserito(txt.Text)
                ElseIf sTipo = "C" Then
                    box = test_carrello_inserito(txt.Text)
                End If
                If Not box Then
                    messaggio("Codice " & msg & " " & txt.Text & " non definito", msg)
                    GoTo L0
                End If
            End If

            ' The box is rewritten as the plain number, so "00000123" is shown back as "123".
            If sTipo <> "C" And sTipo <> "T" Then
                txt.Text = CStr(box1)
            End If

            valid = True
            Return valid

L0:
            txt.Text = ""
            txt.Focus()

        Catch err As Exception
            messaggio(err.ToString, "check_value_box")
        End Try

        Return valid

    End Function
    ''' <summary>
    ''' Validates a location code in one of two modes. With Sys.bBarcodeUbicazione, a 10-character
    ''' scan is cut to its last 6 characters, nothing else is checked and the result is True.
    ''' Otherwise the code must be exactly 6 characters and, when bit 2 of Sys.iControllo is set,
    ''' must give at least one row from the server's UbicazioneTest. Any failure in this mode clears
    ''' and focuses the box.
    ''' </summary>
    Public Function check_value_ubicazione(ByRef txt As TextBox) As Boolean

        Dim valid As Boolean = True

        If Sys.bBarcodeUbicazione Then
            ' Qua le ubicazioni definite a magazzino sono al piu 6 cifre
            ' Se fosse SD mag si prede gli ultimi 6
            If txt.Text.Length = 10 Then txt.Text = Right(txt.Text, 6)
        Else
            ' Se sono 10 e una ditta nuova, prendi dal 3o char per 6 (2 ditta + 4 ubicazione)
            If RTrim(txt.Text).Length = 10 And Sys.sSiglaDitta = "TORRIRIA" Then
                ' For example, "0123456789" becomes "34" & "6789", that is "346789". This applies
                ' only for the one company abbreviation tested here.
                txt.Text = txt.Text.Substring(3, 2) & txt.Text.Substring(6, 4)
            End If
            If txt.Text.Length <> 6 Then
                messaggio("Il Codice Ubicazione non è composto da " & 6 & " caratteri", "Ubicazione")
                valid = False
                GoTo L0
            End If

            If Sys.iControllo And 2 Then
                Cursor.Current = Cursors.WaitCursor
                Dim Ds As New MovPalmDataSet
                ' If the pull itself fails, valid stays True and the code is accepted unchecked.
                If esegui_Pull("UbicazioneTest '" & sql_testo(Sys.sDitta) & "','" & sql_testo(txt.Text) & "'", Ds.Tab_Appoggio) Then
                    If get_nr_righe(Ds.Tab_Appoggio) = 0 Then valid = False
                End If
            End If

            Cursor.Current = Cursors.Default

            If Not valid Then
                messaggio("Codice ubicazione " & txt.Text & " errato", "Ubicazione")
                GoTo L0
            End If
        End If

        Return valid

L0:
        txt.Text = ""
        txt.Focus()

        Return valid

    End Function
    ''' <summary>
    ''' An empty box returns False with no message. In integer mode the text must be numeric,
    ''' contain no comma or dot and be at most iLen characters; a longer value falls through to the
    ''' error block. In decimal mode any numeric text is accepted and dots become commas, so "2.5"
    ''' becomes "2,5". Every failure, including a runtime error, shows a message, clears the box and
    ''' focuses it.
    ''' </summary>
    Public Function check_value_numerico(ByRef txt As TextBox, ByVal iLen As Integer, ByVal bIntero As Boolean) As Boolean

        Dim msg As String

        On Error GoTo L2

        If txt.Text = "" Then Return False

        If IsNumeric(txt.Text) = False Then
            GoTo L2
        End If

        If bIntero Then
            If InStr(txt.Text, ",") <> 0 Or InStr(txt.Text, ".") <> 0 Then
                GoTo L2
            End If
            If txt.Text.Length <= iLen Then Return True
        Else
            txt.Text = Replace(txt.Text, ".", ",")
            Return True
        End If

L2:
        msg = "Codice non numerico"
        If bIntero Then
            msg &= " (massimo " & iLen & " caratteri numerici"
        End If

        messaggio(msg, "Valore")

        txt.Text = ""
        txt.Focus()

        Return False

    End Function
    ''' <summary>
    ''' Accepts only numeric text of exactly iLen characters. With iLen 6, "12345" shows a length
    ''' message and "12A456" a numeric one; both clear and focus the box and return False. sTipo
    ''' only names the code in the messages.
    ''' </summary>
    Public Function check_value_txt(ByRef txt As TextBox, ByVal iLen As Integer, ByVal sTipo As String) As Boolean

        Dim valid As Boolean = True

        If IsNumeric(txt.Text) = False Then
            messaggio("Codice " & sTipo & " non numerico", "Inserimento codice " & sTipo)
        Else
            If txt.Text.Length <> iLen Then
                messaggio("Il Codice " & sTipo & " non è composto da " & iLen & " caratteri", "Inserimento codice " & sTipo)
            Else
                ' A valid value jumps over the clearing steps and returns the initial True.
                GoTo L0
            End If
        End If

        txt.Text = ""
        txt.Focus()

        valid = False

L0:
        Return valid

    End Function

    ''' <summary>
    ''' Ends the application after an optional Yes/No confirmation; answering No returns without
    ''' closing anything.
    ''' </summary>
    Public Sub chiusura_programma(ByVal bdomanda As Boolean)

        ' Pending window messages are processed before the confirmation box is shown.
        Application.DoEvents()
        If bdomanda Then
            If MessageBox.Show("Confermi la chiusura del programma ?", "Termine applicativo", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then
                Exit Sub
            End If
        End If

        ' Scrivi and FileLog are closed, and rda is disposed when a server URL is configured. Any
        ' error here is swallowed so Application.Exit is always reached.
        Try
            Scrivi.Close()
            FileLog.Close()
            If Cfg.sUrl <> "" Then rda.Dispose()
        Catch err As Exception
        End Try

        Application.Exit()

    End Sub
    ''' <summary>
    ''' Adds a text column style for a column that already exists in the bound table. The width is
    ''' given in units of a 240-pixel-wide screen and scaled to the real width: iLen 60 on a
    ''' 480-pixel screen gives 120 pixels.
    ''' </summary>
    Public Sub configura_colonna_datagrid(ByRef dgts As DataGridTableStyle, ByVal sNome As String, ByVal sHeader As String, ByVal iLen As Integer)

        Dim Colonna As New DataGridTextBoxColumn

        With Colonna
            .MappingName = sNome
            .HeaderText = sHeader
            .Width = iLen * Screen.PrimaryScreen.Bounds.Width / 240
            ' colonna_palmare hooks the column's edit box so that GrigliaPalmare sets up the grid
            ' once the style is added to it.
            colonna_palmare(Colonna)
            dgts.GridColumnStyles.Add(Colonna)
        End With

    End Sub
    ''' <summary>
    ''' A column of a list grid as on the handheld: the cell's edit box is never shown and never
    ''' takes the focus from the field being scanned, and the grid that shows the column works as
    ''' GrigliaPalmare says.
    ''' </summary>
    Private Sub colonna_palmare(ByVal Campo As DataGridTextBoxColumn)

        Campo.TextBox.Enabled = False
        ' Mono shows the box on the cell tapped and leaves it drawn once the list is emptied or hidden.
        AddHandler Campo.TextBox.VisibleChanged, Sub(s, e) Campo.TextBox.Visible = False
        ' Mono puts the edit box in the grid when the column's table style is added to it.
        AddHandler Campo.TextBox.ParentChanged, Sub(s, e) GrigliaPalmare.prepara(TryCast(Campo.TextBox.Parent, DataGrid))

    End Sub
    ''' <summary>
    ''' A list grid as the handheld's: it has no new row, edits nothing, sorts nothing on a header
    ''' tap and takes neither the focus nor keys, while a tap still picks the row tapped; an empty
    ''' list has no current row (CurrentRowIndex -1), nor a list a current row past its end; a list
    ''' emptied and filled again shows its rows from the top; a value the program changes in a row
    ''' shown is painted at once. Mono's grid reports row 0 on an empty list and keeps its current
    ''' cell and first row shown when the list is emptied, which ends the program at the next tap or
    ''' locks the grid's current cell; so the grid is bound to its table only while the table has
    ''' rows.
    ''' </summary>
    Private Class GrigliaPalmare

        ''' <summary>
        ''' The grid being managed; this instance stays reachable only through the handlers it adds
        ''' to the grid and its tables.
        ''' </summary>
        Private ReadOnly dg As DataGrid
        ''' <summary>
        ''' The table the program last bound. It is kept while the grid itself is unbound for an
        ''' empty list, so rows added later can bind the grid again.
        ''' </summary>
        Private tabella As DataTable
        ''' <summary>
        ''' True while this class sets dg.DataSource itself, so the DataSourceChanged event that
        ''' raises is not taken as a new table from the program.
        ''' </summary>
        Private bRilega As Boolean

        ''' <summary>
        ''' Every column of a grid calls this, so the same grid arrives once per column and only the
        ''' first call builds an instance.
        ''' </summary>
        Public Shared Sub prepara(ByVal griglia As DataGrid)
            ' A grid that can't be selected has been set up already.
            If griglia Is Nothing OrElse Not CBool(metodo_controllo("GetStyle").Invoke(griglia, {ControlStyles.Selectable})) Then Exit Sub
            ' The instance is not stored; the grid keeps it alive through its DataSourceChanged
            ' handler.
            Dim g As New GrigliaPalmare(griglia)
        End Sub

        ''' <summary>A protected method of Control (GetStyle, SetStyle).</summary>
        Private Shared Function metodo_controllo(ByVal sNome As String) As Reflection.MethodInfo
            ' NonPublic together with Instance is needed to find these members, because they are
            ' not public on Control.
            Return GetType(Control).GetMethod(sNome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        End Function

        Private Sub New(ByVal griglia As DataGrid)
            dg = griglia
            ' With ReadOnly set and sorting off, the view keeps the table's row order, which
            ' tasto_rimuovi relies on when it removes a row by CurrentRowIndex.
            dg.ReadOnly = True
            dg.AllowSorting = False
            ' A grid that can't be selected takes neither a Tab nor the focus of a tap.
            metodo_controllo("SetStyle").Invoke(dg, {ControlStyles.Selectable, False})
            AddHandler dg.DataSourceChanged, AddressOf fonte_cambiata
            ' Handling the current source at once covers a grid that was bound before its columns
            ' were styled.
            fonte_cambiata(dg, EventArgs.Empty)
        End Sub

        ''' <summary>The program binds the grid to a table: the grid follows that table's rows.</summary>
        Private Sub fonte_cambiata(ByVal sender As Object, ByVal e As EventArgs)
            ' A Nothing from the program is ignored as well, so tabella still names the last
            ' table. tasto_rimuovi's unbind-then-rebind therefore reaches the next step only with
            ' the table itself.
            If bRilega OrElse dg.DataSource Is Nothing Then Exit Sub
            ' Handlers on the previous table are removed first; otherwise binding the same table
            ' again would run each handler twice per change.
            If tabella IsNot Nothing Then
                RemoveHandler tabella.DefaultView.ListChanged, AddressOf lista_cambiata
                RemoveHandler tabella.ColumnChanged, AddressOf valore_cambiato
            End If
            ' The program must bind a DataTable, because another source type makes CType throw.
            tabella = CType(dg.DataSource, DataTable)
            ' A value changed in a row being edited reaches the view only when the edit ends.
            AddHandler tabella.DefaultView.ListChanged, AddressOf lista_cambiata
            AddHandler tabella.ColumnChanged, AddressOf valore_cambiato
            ' Applying the rule at once means an empty table leaves the grid unbound straight
            ' away.
            lista_cambiata(tabella, Nothing)
        End Sub

        Private Sub lista_cambiata(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            ' An empty view unbinds the grid, and the first row added binds it again, so a
            ' refilled list starts from the top.
            Dim fonte As DataTable = If(tabella.DefaultView.Count = 0, Nothing, tabella)
            If dg.DataSource IsNot fonte Then
                bRilega = True
                dg.DataSource = fonte
                bRilega = False
            ElseIf fonte IsNot Nothing AndAlso dg.CurrentRowIndex >= fonte.DefaultView.Count Then
                ' The current row was deleted from the end: Mono keeps it past the end, and at the
                ' next change of the current cell fails and locks it. Bound again, the grid takes
                ' the last row as its current row, as the handheld's does.
                bRilega = True
                dg.DataSource = Nothing
                dg.DataSource = fonte
                ' For example, with 5 rows and row 4 current, deleting row 4 leaves 4 rows. Since
                ' 4 >= 4, the grid is bound again and row 3 becomes current.
                dg.CurrentRowIndex = fonte.DefaultView.Count - 1
                bRilega = False
            End If
            ' The grid is repainted after every list change, including changes that need no
            ' rebinding.
            dg.Invalidate()
        End Sub

        Private Sub valore_cambiato(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            ' The grid is repainted for any column value set in the table, so a value changed by
            ' code shows at once.
            dg.Invalidate()
        End Sub

    End Class
    ''' <summary>
    ''' Reads the GestioneCampi rows for the selected operation, movement and user and turns them
    ''' into module flags, defaults and combo contents. Flags are only ever set to True here, so
    ''' inizializza_variabili_configurazione_form must run first or settings from the previous form
    ''' remain. Any error shows a critical box naming the field row being read and stops the loop.
    ''' </summary>
    Public Sub configura_form(Optional ByRef boxMagIn As ComboBox = Nothing, Optional ByRef boxCau As ComboBox = Nothing, Optional ByRef boxMagOut As ComboBox = Nothing, _
                              Optional ByVal bDescrMag As Boolean = False, Optional ByVal bDescrCau As Boolean = False)

        Dim DsGest As New MovPalmDataSet
        Dim i As Integer
        Dim row As DataRow
        Dim sDef2 As String

        Dim da As New MovPalmDataSetTableAdapters.GestioneCampiTableAdapter
        Dim sCampo As String = ""

        Try
            da.Configura(DsGest.GestioneCampi, idOperazSel, idMovSel, idUtente)
            With DsGest.GestioneCampi
                For i = 0 To .Rows.Count - 1
                    row = .Rows(i)
                    sCampo = row("campo").ToString
                    ' For each warehouse or causale row, Flag_visualizza shows the combo and loads
                    ' it with Default2 as a whitelist, and Default1 becomes the default. Flag_set
                    ' fixes Default1 as the value. A fixed field that is not shown gets Default1
                    ' added as an item and set as its text.
                    If row("campo") = "magazzino_in" Then
                        If row("Flag_MostraDescrizione") = "s" Then
                            bMag_Descrizione_in = True
                        End If
                        If row("Flag_visualizza") = "s" Then
                            bBoxMagazzino_in = True
                            If row.Item("Default1").Equals(System.DBNull.Value) Then
                                sMag_in_default = ""
                            Else
                                sMag_in_default = row("Default1")
                            End If
                            sDef2 = ""
                            If Not row.Item("Default2").Equals(System.DBNull.Value) Then
                                sDef2 = row("Default2")
                            End If
                            carica_magazzini(boxMagIn, bDescrMag, bMag_Descrizione_in, sDef2)
                        End If
                        ' Flag_set is read after the visible branch, so a fixed Default1 replaces
                        ' whatever default that branch stored.
                        If row("Flag_set") = "s" Then
                            bMagazzino_in = True
                            sMag_in_default = row("Default1")
                            If bBoxMagazzino_in = False Then
                                boxMagIn.Items.Add(sMag_in_default)
                                boxMagIn.Text = sMag_in_default
                            End If
                        End If

                    ElseIf row("campo") = "ubicazione" Then
                        ' The location is typeable only if it is shown; Flag_digita on a hidden
                        ' location is ignored.
                        If row("Flag_visualizza") = "s" Then
                            bUbic_visualizza = True
                            If row.Item("Default1").Equals(System.DBNull.Value) Then
                                sUbicazione_default = ""
                            Else
                                sUbicazione_default = row("Default1")
                            End If
                            If row("Flag_digita") = "s" Then
                                bUbic_digita = True
                            End If
                        End If

                    ElseIf row("campo") = "causale" Then
                        If row("Flag_MostraDescrizione") = "s" Then
                            bCau_descrizione = True
                        End If
                        If row("Flag_visualizza") = "s" Then
                            bBoxCausale = True
                            If row.Item("Default1").Equals(System.DBNull.Value) Then
                                sCau_default = ""
                            Else
                                sCau_default = row("Default1")
                            End If
                            sDef2 = ""
                            If Not row.Item("Default2").Equals(System.DBNull.Value) Then
                                sDef2 = row("Default2")
                            End If
                            carica_causali(boxCau, bDescrCau, sDef2)
                        End If
                        If row("Flag_set") = "s" Then
                            bCausale = True
                            sCau_default = row("Default1")
                            If bBoxCausale = False Then
                                boxCau.Items.Add(sCau_default)
                                boxCau.Text = sCau_default
                            End If
                        End If

                    ElseIf row("campo") = "quantita" Then
                        ' Quantity needs both flags, as colli does below: a field that is shown
                        ' but not typeable leaves its flag off.
                        If row("Flag_visualizza") = "s" And row("Flag_digita") = "s" Then
                            bQta_visualizza = True
                        End If

                    ElseIf row("campo") = "colli" Then
                        If row("Flag_visualizza") = "s" And row("Flag_digita") = "s" Then
                            bCampo2 = True
                        End If
                    ElseIf row("Campo") = "magazzino_out" Then
                        If row("Flag_MostraDescrizione") = "s" Then
                            bMag_Descrizione_out = True
                        End If
                        If row("Flag_visualizza") = "s" Then
                            bBoxMagazzino_out = True
                            If row.Item("Default1").Equals(System.DBNull.Value) Then
                                sMag_out_default = ""
                            Else
                                sMag_out_default = row("Default1")
                            End If
                            sDef2 = ""
                            If Not row.Item("Default2").Equals(System.DBNull.Value) Then
                                sDef2 = row("Default2")
                            End If
                            carica_magazzini(boxMagOut, bDescrMag, bMag_Descrizione_out, sDef2)
                        End If
                        If row("Flag_set") = "s" Then
                            bMagazzino_out = True
                            sMag_out_default = row("Default1")
                            If bBoxMagazzino_out = False Then
                                boxMagOut.Items.Add(sMag_out_default)
                                boxMagOut.Text = sMag_out_default
                            End If
                        End If
                    ElseIf row("Campo") = "tolleranza" Then
                        If row("Flag_visualizza") = "s" Then
                            If row.Item("Default1").Equals(System.DBNull.Value) Then
                                ' A missing tolerance default becomes 0.
                                sTolleranza_default = 0
                            Else
                                sTolleranza_default = row("Default1")
                            End If
                            bTolleranza_visualizza = True
                            If row("Flag_digita") = "s" Then
                                bTolleranza_digita = True
                            End If
                        End If
                    End If
                Next
            End With

            DsGest = Nothing
            da = Nothing

        Catch err As Exception
            MsgBox("configura_form " & sCampo & ": " & err.ToString, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Adds a column to the table and a matching style to the grid's table style. The column name
    ''' is used as the header, and the width scaling is the same as in configura_colonna_datagrid.
    ''' The column is added with the default string type.
    ''' </summary>
    Public Sub crea_colonna_table(ByRef tbl As DataTable, ByRef dgts As DataGridTableStyle, ByVal sNome As String, ByVal iLen As Integer)

        Dim Campo As New DataGridTextBoxColumn

        tbl.Columns.Add(sNome)
        With Campo
            .MappingName = sNome
            .HeaderText = sNome
            .Width = iLen * Screen.PrimaryScreen.Bounds.Width / 240
        End With
        colonna_palmare(Campo)

        dgts.GridColumnStyles.Add(Campo)

    End Sub
    ''' <summary>
    ''' Inverse of DataGiulianoA: it subtracts the two fixed offsets from the day number and counts
    ''' the rest as days from the code's epoch, formatted dd/MM/yyyy. For example, 62102 - 36523 -
    ''' 25569 = 10 gives the day 10 days after the epoch.
    ''' </summary>
    Public Function DataGiulianoDa(ByVal sData As String) As String

        Dim sDataout As String
        Dim DeltaGiorni As Long = CLng(sData) - 36523 - 25569

        sDataout = Format(DateAdd(DateInterval.Day, CDbl(DeltaGiorni), #1/1/1970#), "dd/MM/yyyy")
        Return sDataout

    End Function
    ''' <summary>
    ''' Returns today's day number: the whole days since the code's epoch plus 36523 + 25569. A day
    ''' 10 days after the epoch gives 62102, which DataGiulianoDa turns back into the same day.
    ''' </summary>
    Public Function DataGiulianoA() As String

        Dim sdataout As String

        sdataout = (DateDiff(DateInterval.Day, #1/1/1970#, Now) + 36523 + 25569).ToString

        Return sdataout

    End Function
    ''' <summary>
    ''' Resets every flag and default that configura_form can set, plus bOper_ok and bUbicazione_ok,
    ''' so each form starts with all fields hidden and unlocked.
    ''' </summary>
    Public Sub inizializza_variabili_configurazione_form()

        bOper_ok = False
        '
        ' Magazzino destinazione
        '
        bMagazzino_in = False
        bBoxMagazzino_in = False
        bMag_Descrizione_in = False
        sMag_in_default = ""

        '       Magazzino origine
        '
        bMagazzino_out = False
        bBoxMagazzino_out = False
        bMag_Descrizione_out = False
        sMag_out_default = ""

        '   ubicazione
        '
        bUbicazione_ok = False
        bUbic_digita = False
        bUbic_visualizza = False
        sUbicazione_default = ""

        '   causale
        '
        bCau_descrizione = False
        bBoxCausale = False
        bCausale = False
        sCau_default = ""

        '   quantità
        '
        bQta_visualizza = False

        '   campo2
        '
        bCampo2 = False

        bTolleranza_visualizza = False
        bTolleranza_digita = False
        sTolleranza_default = 0

    End Sub
    ''' <summary>
    ''' Restores the normal cursor and shows the end-of-transmission message. Returns False when the
    ''' global send flag tested here is False, and True otherwise.
    ''' </summary>
    Public Function invio_fine() As Boolean

        Dim send_ok As Boolean = True
        Cursor.Current = System.Windows.Forms.Cursors.Default

        messaggio_fine_trasmissione()

        If binvio_dati_bradaren = False Then send_ok = False

        Return send_ok

    End Function
    ''' <summary>
    ''' Every error box in this module goes through here. bMsgAttivo is True only while the modal
    ''' box is open, so code running meanwhile can check whether a message is waiting for the user.
    ''' </summary>
    Public Sub messaggio(ByVal sMsg As String, ByVal sTitle As String)

        bMsgAttivo = True
        MsgBox(sMsg, MsgBoxStyle.Critical, sTitle)
        bMsgAttivo = False

    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value stays inside the quoted arguments of the command text
    ''' passed to esegui_Pull: "d'oro" becomes "d''oro".
    ''' </summary>
    Private Function sql_testo(ByVal sValore As String) As String

        Return Replace(sValore, "'", "''")

    End Function
    ''' <summary>
    ''' Reports whether sOper already appears in the sLabel column of any row. Equals compares the
    ''' stored object, so the column value must be a String equal to sOper. Each match shows a
    ''' message and clears and focuses the box. A runtime error, such as a missing column, returns
    ''' the result found so far.
    ''' </summary>
    Public Function ricerca_riga(ByVal table As DataTable, ByVal sOper As String, ByVal sLabel As String, ByRef txt As TextBox) As Boolean

        Dim i As Integer
        Dim trovato As Boolean = False

        On Error GoTo L0
        ' controllo se il campo  gia stato utilizzato
        For i = 0 To table.Rows.Count - 1
            If table.Rows(i)(sLabel).Equals(sOper) Then
                trovato = True
                messaggio(sLabel & " " & sOper & " già definita", sLabel)
                txt.Text = ""
                txt.Focus()
            End If
        Next
L0:

        Return trovato

    End Function
    ''' <summary>
    ''' Works like ricerca_riga but leaves the box alone and returns the index of the last matching
    ''' row, or -1 when no row matches.
    ''' </summary>
    Public Function ricerca_riga1(ByVal table As DataTable, ByVal sOper As String, ByVal sLabel As String) As Integer

        Dim i As Integer
        Dim irow As Integer = -1

        On Error GoTo L0
        '   controllo se gia stato utilizzato il codice
        For i = 0 To table.Rows.Count - 1
            If table.Rows(i)(sLabel).Equals(sOper) Then
                irow = i
                messaggio(sLabel & " " & sOper & " già definita", sLabel)
            End If
        Next
L0:

        Return irow

    End Function
    ''' <summary>
    ''' Goes back to the previous menu, asking first when iNum movements are still unsent; answering
    ''' No stays on the form.
    ''' </summary>
    Public Sub tasto_indietro(ByVal iNum As Integer, ByVal sTipo As String)

        If iNum > 0 Then
            If MessageBox.Show("Ci sono " & iNum & " movimenti da inviare: uscire lo stesso?", "Conferma Uscita", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                trova_menu_precedente(sTipo)
            End If
        Else
            trova_menu_precedente(sTipo)
        End If

    End Sub
    ''' <summary>
    ''' Asks before removing the grid's current row from the table. The row is removed by
    ''' CurrentRowIndex, so the grid's rows must follow table order. Unbinding and rebinding makes
    ''' the grid reread the table; with GrigliaPalmare, the Nothing is ignored and the rebind
    ''' reapplies its empty-list and past-the-end rules. Returns True only when the user confirmed.
    ''' </summary>
    Public Function tasto_rimuovi(ByVal dg As DataGrid, ByVal table As DataTable, ByVal sMsg As String) As Boolean

        Dim rowTable As DataRow
        Dim bremove As Boolean

        If MessageBox.Show("Rimuovere dalla lista" & vbCrLf & _
            sMsg & " ?", sTitoloMovimento, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            rowTable = table.Rows(dg.CurrentRowIndex)
            table.Rows.RemoveAt(dg.CurrentRowIndex)
            dg.DataSource = Nothing
            dg.DataSource = table
            bremove = True
        Else
            bremove = False
        End If

        Return bremove

    End Function
    ''' <summary>
    ''' Returns True when the server's ScatolaTest gives at least one row for the code. A failed
    ''' pull returns False and leaves the cursor as it was; only a successful pull resets it.
    ''' </summary>
    Public Function test_scatola_inserita(ByVal sScatola As String) As Boolean

        Dim Ds As MovPalmDataSet
        Dim test2 As Boolean = False

        Ds = New MovPalmDataSet
        If Not esegui_Pull("ScatolaTest '" & sql_testo(Sys.sDitta) & "','" & sql_testo(sScatola) & "'", Ds.Tab_Appoggio) Then
        Else
            If get_nr_righe(Ds.Tab_Appoggio) > 0 Then
                test2 = True
            End If
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Return test2

    End Function
    ''' <summary>
    ''' Same pattern for CarrelloTest, with all spaces removed from the code first, so "CR 12" is
    ''' sent as "CR12".
    ''' </summary>
    Public Function test_carrello_inserito(ByVal sCarrello As String) As Boolean

        Dim Ds As MovPalmDataSet
        Dim test2 As Boolean = False

        Ds = New MovPalmDataSet
        If Not esegui_Pull("CarrelloTest '" & sql_testo(Sys.sDitta) & "','" & sql_testo(sCarrello.Replace(" ", "")) & "'", Ds.Tab_Appoggio) Then
        Else
            If get_nr_righe(Ds.Tab_Appoggio) > 0 Then test2 = True
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Return test2

    End Function

    ''' <summary>
    ''' Counts the rows of a server result. When a server URL is configured, the count comes from
    ''' the Tab_Appoggio adapter, and if it is above 0 the same adapter fills the given table, so
    ''' callers must call this before reading rows. Otherwise the table was already filled and its
    ''' row count is returned.
    ''' </summary>
    Public Function get_nr_righe(ByVal table As DataTable)

        Dim da As MovMag.MovPalmDataSetTableAdapters.Tab_AppoggioTableAdapter
        Dim nRighe As Integer

        If Cfg.sUrl <> "" Then
            da = New MovMag.MovPalmDataSetTableAdapters.Tab_AppoggioTableAdapter
            nRighe = da.Numero_Righe
            If nRighe > 0 Then
                da.Fill(table)
            End If

            da = Nothing
        Else
            nRighe = table.Rows.Count
        End If

        Return nRighe

    End Function
    ''' <summary>
    ''' Looks up a garment by the first 12 characters of its code and, on a hit, copies its article,
    ''' colour, size position and size into Cap.
    ''' </summary>
    Public Function test_capo_inserito(ByVal sCapo As String) As Boolean

        Dim Ds As MovPalmDataSet
        Dim test2 As Boolean = False

        Ds = New MovPalmDataSet
        If Not esegui_Pull("CapoTestUnico '" & sql_testo(Sys.sDitta) & "','" & sql_testo(Left(sCapo, 12)) & "'", Ds.Tab_Appoggio) Then
        Else
            If get_nr_righe(Ds.Tab_Appoggio) > 0 Then
                With Cap
                    .sArticolo = Ds.Tab_Appoggio.Rows(0)("ARTICOLO")
                    .sColore = Ds.Tab_Appoggio.Rows(0)("COLORE")
                    ' POSIZIONALE counts from 0 and is kept in two digits, as test_capo_inserito1
                    ' keeps it. Adding 1 picks the size column TAGLIATT1 to TAGLIATT8, and a higher
                    ' position is rejected with a warning.
                    .sPosTaglia = Format(CInt(Ds.Tab_Appoggio.Rows(0)("POSIZIONALE")), "00")
                    If CInt(.sPosTaglia) + 1 > 8 Then
                        messaggio("Attenzione: posizionale taglia > 8" & vbCrLf & "Chiamare l'assistenza", "")
                    Else
                        ' For example, POSIZIONALE 2 is kept as "02" and reads column TAGLIATT3.
                        .sTaglia = Ds.Tab_Appoggio.Rows(0)("TAGLIATT" & CInt(.sPosTaglia) + 1)
                        test2 = True
                    End If
                End With
            End If
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Return test2

    End Function
    ''' <summary>
    ''' Checks a typed size against the article already stored in Cap.sArticolo, as
    ''' test_capo_inserito stores it. On a match the position is stored zero-based in two digits, so
    ''' a match in TAGLIATT3 gives "02". Errors show a message and return False.
    ''' </summary>
    Public Function test_capo_inserito1(ByVal sTaglia As String) As Boolean
        '
        '   dato l'articolo, controllo se la taglia digitata è valida
        '
        Dim test2 As Boolean
        Dim Ds As MovPalmDataSet
        Dim ii As Integer

        Try

            test2 = False
            Ds = New MovPalmDataSet
            If Not esegui_Pull("CapoTest1 '" & sql_testo(Sys.sDitta) & "','" & sql_testo(RTrim(Cap.sArticolo)) & "'", Ds.Tab_Appoggio) Then
            Else
                If get_nr_righe(Ds.Tab_Appoggio) > 0 Then
                    For ii = 1 To 8
                        If Ds.Tab_Appoggio.Rows(0)("TAGLIATT" & ii) = sTaglia Then
                            Cap.sPosTaglia = ii - 1
                            If Cap.sPosTaglia.Length = 1 Then Cap.sPosTaglia = "0" & Cap.sPosTaglia
                            test2 = True
                            Exit For
                        End If
                    Next
                End If
                Cursor.Current = System.Windows.Forms.Cursors.Default
            End If

        Catch err As Exception
            messaggio(err.ToString, "Errore")
        End Try

        Return test2

    End Function
    ''' <summary>
    ''' Looks up a yarn code and splits the CHIAVECHC key of the first row into fixed fields of Fil:
    ''' characters 0-7 go to sArticolo, 8-13 to sPartita and 14-19 to sBagno. The key must have at
    ''' least 20 characters.
    ''' </summary>
    Public Function test_filato_inserito(ByVal sFilato As String) As Boolean

        Dim DsFilato As MovPalmDataSet
        Dim filatoDaTrovare As String
        Dim test2 As Boolean = False

        DsFilato = New MovPalmDataSet
        If Not esegui_Pull("FilatoTest '" & sql_testo(Sys.sDitta) & "','" & sql_testo(sFilato) & "'", DsFilato.Tab_Appoggio) Then
        Else
            If get_nr_righe(DsFilato.Tab_Appoggio) > 0 Then
                filatoDaTrovare = DsFilato.Tab_Appoggio.Rows(0)("CHIAVECHC")
                'QUI TOCCA COSTRUIRE IL FILATO DAL CHIAVECHC
                Fil.sArticolo = filatoDaTrovare.Substring(0, 8).ToString
                Fil.sPartita = filatoDaTrovare.Substring(8, 6).ToString
                Fil.sBagno = filatoDaTrovare.Substring(14, 6).ToString
                ' Colour, packaging and order get fixed filler values, and these are what
                ' trova_kg_filato sends. That call then replaces the packaging, and for one
                ' company also the colour, with server values.
                Fil.sColore = "000000"
                Fil.sConfezione = "  "
                Fil.sOrdine = "000000"
                test2 = True
            End If
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Return test2

    End Function
    ''' <summary>
    ''' Checks a piece on the server. For types A, P, S, G and Y it copies the first row's details
    ''' into Pez; other types only need the row to exist.
    ''' </summary>
    Public Function test_pezza_inserita(ByVal stipo As String, ByVal spezza As String, ByRef sArticolo As String, ByRef sColore As String) As Boolean


        Dim Ds As MovPalmDataSet
        Dim sCall As String
        Dim sDitta As String
        Dim test2 As Boolean = False
        Dim table As DataTable

        Try

            ' The piece number is recoded when Sys.sTipoPezza is A, and otherwise zero-padded to 6
            ' digits, so 123 becomes "000123".
            If Sys.sTipoPezza = "A" Then
                sDitta = RicodificaPezzeBradaren.codificaPezza(CInt(spezza))
            Else
                sDitta = spezza.PadLeft(6, "0")
            End If

            ' Type A also sends the caller's article and colour, through PezzaTestAss.
            If stipo = "A" Then
                'asterisco

                sCall = "PezzaTestAss '" & sql_testo(Sys.sDitta) & "','" & sql_testo(sDitta) & "','" & sql_testo(sArticolo) & "','" & sql_testo(sColore) & "'"
            Else
                sCall = "PezzaTest '" & sql_testo(Sys.sDitta) & "','" & sql_testo(sDitta) & "'"
            End If
            Ds = New MovPalmDataSet
            If Not esegui_Pull(sCall, Ds.Tab_Appoggio) Then
                GoTo L0
            Else
                ' With no rows under the current company and a second company configured, the
                ' plain PezzaTest is retried under that company. Pez.sDitta then records that
                ' company as the owner, whether or not the retry finds rows.
                If get_nr_righe(Ds.Tab_Appoggio) = 0 And Cfg.sDittaDettPez <> "" Then
                    sCall = "PezzaTest '" & sql_testo(Cfg.sDittaDettPez) & "','" & sql_testo(sDitta) & "'"
                    If Not esegui_Pull(sCall, Ds.Tab_Appoggio) Then
                        GoTo L0
                    Else
                        Pez.sDitta = Cfg.sDittaDettPez
                    End If
                Else
                    Pez.sDitta = Sys.sDitta
                End If


                If get_nr_righe(Ds.Tab_Appoggio) > 0 Then
                    If stipo = "A" Or stipo = "P" Or stipo = "S" Or stipo = "G" Or stipo = "Y" Then
                        table = Ds.Tables("Tab_Appoggio")
                        Pez.sMetri = table.Rows(0)("QUANTITA")
                        Pez.sArticolo = table.Rows(0)("ARTICOLO")
                        Pez.sColore = table.Rows(0)("COLORE")
                        Pez.sMagazzino = table.Rows(0)("MAGAZZINO")
                        Pez.sStagione = table.Rows(0)("STAGIONEMA")
                        Pez.sOrdine = table.Rows(0)("ORDINECLIENTE")
                        Pez.sCliente = table.Rows(0)("CLIENTE")
                        Pez.sPrezzo = table.Rows(0)("PREZZO")
                        Pez.sBagno = table.Rows(0)("BAGNO")
                        Pez.sTipo = table.Rows(0)("PEZZATIPO")
                        Pez.sQualita = table.Rows(0)("QUALITAFINITO")
                        Pez.sAbbuoni = table.Rows(0)("ABBUONI")
                        Pez.sKg = table.Rows(0)("KG")
                        Pez.sUbicazione = table.Rows(0)("UBICAZIONE")
                    End If
                    test2 = True
                End If
            End If
        Catch err As Exception
            messaggio(err.ToString, "test_pezza_inserita")
        End Try

        ' A failed pull jumps past this reset to L0, returning False with the cursor unchanged.
        Cursor.Current = System.Windows.Forms.Cursors.Default

L0:

        Return test2

    End Function
    ''' <summary>
    ''' Returns True when SubbioTest finds the code, and copies the first row's fields into Subb.
    ''' </summary>
    Public Function test_subbio_inserito(ByVal sSubbio As String) As Boolean

        Dim Ds As MovPalmDataSet
        Dim test2 As Boolean = False

        Ds = New MovPalmDataSet
        If Not esegui_Pull("SubbioTest '" & sql_testo(Sys.sDitta) & "','" & sql_testo(sSubbio) & "'", Ds.Tab_Appoggio) Then
        Else
            If get_nr_righe(Ds.Tab_Appoggio) > 0 Then
                Subb.sArticolo = Ds.Tab_Appoggio.Rows(0)("Articolo")
                Subb.sColore = Ds.Tab_Appoggio.Rows(0)("Colore")
                Subb.sBagno = Ds.Tab_Appoggio.Rows(0)("Bagno")
                Subb.sConfezione = Ds.Tab_Appoggio.Rows(0)("Confezione")
                Subb.sOrdine = Ds.Tab_Appoggio.Rows(0)("Ordine")
                Subb.sKg = Ds.Tab_Appoggio.Rows(0)("Kg")
                Subb.sMetri = Ds.Tab_Appoggio.Rows(0)("Metri")
                Subb.sMagOut = Ds.Tab_Appoggio.Rows(0)("MagOut")
                test2 = True
            End If
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Return test2

    End Function

    ''' <summary>
    ''' Loads the barcode layout for the selected operation and movement into iNum_campi and
    ''' iLuncampo, which check_value_disposizione then uses. If the layout id can't be read, the sub
    ''' exits silently and the previous layout stays.
    ''' </summary>
    Public Sub tipo_barcode()

        Dim Ds As New MovPalmDataSet
        Dim iBarcode, i As Integer
        Dim row As DataRow
        Dim daIdBarcode As New MovMag.MovPalmDataSetTableAdapters.TipoOperazioneBarcodeTableAdapter
        Dim da As New MovMag.MovPalmDataSetTableAdapters.TipoBarcodeTableAdapter

        Try
            iBarcode = daIdBarcode.IdBarcode(idOperazSel, idMovSel)
        Catch err As Exception
            Exit Sub
        End Try
        daIdBarcode = Nothing

        da.Componenti_Barcode(Ds.TipoBarcode, iBarcode)

        With Ds.TipoBarcode
            If .Rows.Count = 0 Then
                messaggio("Attenzione: non è definito il formato del codice a barre", "MovPalm")
                Exit Sub
            End If
            row = .Rows(0)
            iNum_campi = row("num_campo")
            ' Field lengths are read by column position 1 to num_campo, so the TipoBarcode columns
            ' must be in that order; num_campo 3 with values 2, 6 and 4 gives those three lengths.
            ' A zero length is skipped and leaves the earlier value in that slot.
            For i = 1 To iNum_campi
                If row(i) <> 0 Then
                    iLuncampo(i - 1) = row(i)
                End If
            Next
        End With

        da = Nothing
        Ds = Nothing

    End Sub
    ''' <summary>
    ''' Asks Filatokg for the stock of the yarn held in Fil, in the warehouse whose code is the
    ''' first 6 characters of the combo text, and puts the quantity into txt. test_filato_inserito
    ''' must have filled Fil first.
    ''' </summary>
    Public Function trova_kg_filato(ByRef boxMag As ComboBox, ByVal txt As TextBox) As Boolean

        Dim Ds As MovPalmDataSet
        Dim test2 As Boolean = False

        Ds = New MovPalmDataSet
        If Not esegui_Pull("Filatokg '" & sql_testo(Sys.sDitta) & "','" & sql_testo(boxMag.Text.Substring(0, 6)) & "','" & sql_testo(Fil.sArticolo.Trim) & "','" & _
           sql_testo(Fil.sColore) & "','" & sql_testo(Fil.sPartita.Trim) _
               & "','" & sql_testo(Fil.sBagno.Trim) & "','" & sql_testo(Fil.sConfezione) _
            & "','" & sql_testo(Fil.sOrdine.Trim) & "'", Ds.Tab_Appoggio) Then
        Else
            If get_nr_righe(Ds.Tab_Appoggio) > 0 Then
                txt.Text = Ds.Tab_Appoggio.Rows(0)("QUANTITA")
                Fil.sTipoLavorante = Ds.Tab_Appoggio.Rows(0)("ANTIPOLAVORANTE").ToString()
                Fil.sUbicazione = Ds.Tab_Appoggio.Rows(0)("UBICAZIONE")
                Fil.sConfezione = Ds.Tab_Appoggio.Rows(0)("CONFEZIONE")
                Fil.sColli = Ds.Tab_Appoggio.Rows(0)("COLLI")

                ' The scanned article is kept in sCodArt before the server's article replaces it.
                ' Colour is replaced only for the one company abbreviation tested here.
                Fil.sCodArt = Fil.sArticolo
                Fil.sArticolo = Ds.Tab_Appoggio.Rows(0)("ARTICOLO")
                If Sys.sSiglaDitta = "TORRIRIA" Then Fil.sColore = Ds.Tab_Appoggio.Rows(0)("COLORE")

                test2 = True
            Else
                ' A missing row warns the user and returns False.
                messaggio("Il filato non esiste nel magazzino " & boxMag.Text.Substring(0, 6), "Trova kg filato")
            End If
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Return test2

    End Function
    ''' <summary>
    ''' Builds the info label text: the host name and assembly version, then on a second line the
    ''' user and the host's first IP address. The address part is empty when the host has no
    ''' address.
    ''' </summary>
    Public Function trova_lblInfo() As String
        Dim MyComputer, MyIP As String
        Dim i As Integer
        Dim lblInfo As String

        MyComputer = System.Net.Dns.GetHostName
        MyIP = ""
        ' The loop reads only the first address and then exits.
        For i = 0 To System.Net.Dns.GetHostEntry(MyComputer).AddressList.Length - 1
            MyIP = System.Net.Dns.GetHostEntry(MyComputer).AddressList(i).ToString
            Exit For
        Next

        lblInfo = System.Net.Dns.GetHostName & " V" & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        lblInfo = lblInfo & vbCrLf & "Ut." & sUtente & " - " & MyIP

        Return lblInfo
    End Function
End Module
