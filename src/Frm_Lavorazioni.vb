' Lets an operator start and end work on devices at one fixed machine: a device code typed into
' txtDsp is parsed, checked against the work already open, and sent to stored procedures through
' esegui_Pull. On load, LavAperte fills the grid and the myDsp list with the work open at the
' machine, each later start adds to both, and each confirmed end removes from both. The grid and
' myDsp hold the same items in reverse order, so their indexes must be mapped. The shared flags
' bOper_ok and bMsgAttivo keep the Enter key, the focus loss and the confirmation dialogs from
' processing one code twice, and inizializza1 resets them together with the input box.
#Region " Imports "
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
#End Region


Public Class Frm_Lavorazioni

    ''' <summary>
    ''' Machine code written into every stored procedure call that takes one and stored in each new
    ''' Dsp.
    ''' </summary>
    Private myMac As String = "2901"
    ''' <summary>
    ''' Compared with the gruppo column of the LavTest rows to pick which work rows are considered
    ''' for a new start.
    ''' </summary>
    Private myGrp As String = "5003"

    Private table As DataTable
    Private NewRow As DataRow
    ''' <summary>
    ''' Open work items, one per grid row but in reverse order: myDsp item Count-1-i matches table
    ''' row i. It also holds metri and chili, which the grid rows leave empty, for the LavFine call.
    ''' </summary>
    Private myDsp As New List(Of Dsp)

#Region "Dispositivo"
    ''' <summary>
    ''' One work item: dit, rep, num and prg identify the device, cod is the code shown, ini the
    ''' start time text, and metri and chili are dot-decimal text placed directly into a command.
    ''' </summary>
    Public Structure Dsp
        Dim cod As String
        Dim dit As String
        Dim rep As String
        Dim num As String
        Dim prg As String
        Dim ini As String
        Dim mac As String
        Dim metri As String
        Dim chili As String
    End Structure
#End Region


    Private Sub Frm_Lavorazioni_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so Esc leaves the form from any control.
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
        Else
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' crea_table must run before trova_lav_aperte, because the latter adds rows to table.
    ''' </summary>
    Private Sub Frm_Lavorazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ScaleForm(Me)
        Cursor.Current = Cursors.WaitCursor

        Me.Text = sTitoloMovimento
        Dim mnu As MenuItem = addMenu(Me)
        ' The added menu item leads to the same exit as the Esc key.
        AddHandler mnu.Click, AddressOf indietroClick

        crea_table()

        inizializza1()

        trova_lav_aperte()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Call indietro()
    End Sub

    Private Sub indietro()
        trova_menu_precedente("2")
    End Sub

    ''' <summary>
    ''' Clears and focuses the input box and resets both flags, so the next code can be handled
    ''' either by Enter or by leaving the box.
    ''' </summary>
    Private Sub inizializza1()

        bOper_ok = False
        bMsgAttivo = False

        txtDsp.Text = ""
        txtDsp.Focus()

    End Sub


#Region "Table"

    ''' <summary>
    ''' Builds the grid's backing table: only Disp. and Inizio get a width, while the other seven
    ''' columns get width 0 and carry the keys matched in inizio_fine_lav. The column order must
    ''' match the positional writes in aggiungi_valori_riga.
    ''' </summary>
    Private Sub crea_table()

        table = New DataTable
        table.TableName = "table"

        Dim TableStyle As New DataGridTableStyle
        TableStyle.MappingName = "table"
        crea_colonna_table(table, TableStyle, "Disp.", 60)
        crea_colonna_table(table, TableStyle, "Inizio", 100)
        crea_colonna_table(table, TableStyle, "dit", 0)
        crea_colonna_table(table, TableStyle, "rep", 0)
        crea_colonna_table(table, TableStyle, "num", 0)
        crea_colonna_table(table, TableStyle, "prg", 0)
        crea_colonna_table(table, TableStyle, "mac", 0)
        crea_colonna_table(table, TableStyle, "metri", 0)
        crea_colonna_table(table, TableStyle, "chili", 0)

        ' Clearing first leaves this style as the only one mapped to "table".
        dgDsp.TableStyles.Clear()
        dgDsp.TableStyles.Add(TableStyle)

        dgDsp.DataSource = table
        dgDsp.Enabled = True
    End Sub

    Private Sub aggiungi_riga(ByVal d As Dsp)


        NewRow = table.NewRow()
        aggiungi_valori_riga(d)
        ' Inserting at position 0 puts the newest item first, which is why table row i pairs with
        ' myDsp item Count-1-i; each call follows the matching myDsp.Add.
        table.Rows.InsertAt(NewRow, 0)
        inizializza1()
    End Sub

    ''' <summary>
    ''' Writes the first seven columns by position, so metri and chili stay empty in the grid and
    ''' are read from myDsp instead.
    ''' </summary>
    Private Sub aggiungi_valori_riga(ByVal d As Dsp)

        Dim ii As Integer = 0
        '*** Disp.
        NewRow.Item(ii) = d.cod
        ii += 1
        '*** Inizio
        NewRow.Item(ii) = d.ini
        ii += 1
        '*** dit
        NewRow.Item(ii) = d.dit
        ii += 1
        '*** rep
        NewRow.Item(ii) = d.rep
        ii += 1
        '*** num
        NewRow.Item(ii) = d.num
        ii += 1
        '*** prg
        NewRow.Item(ii) = d.prg
        ii += 1
        '*** mac
        NewRow.Item(ii) = d.mac
        ii += 1

    End Sub

#End Region

#Region "Contr."

    Private Sub txtDsp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDsp.KeyPress

        ' Any key marks the current text as not yet processed, so a later focus loss will handle
        ' it unless Enter does so first.
        bOper_ok = False
        If txtDsp.Text = "" Then Exit Sub

        ' Enter processes the code; empty text was already ignored above.
        If Asc(e.KeyChar) = Keys.Enter Then
            inizio_fine_lav()
        End If
    End Sub

    Private Sub txtDsp_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDsp.LostFocus

        If txtDsp.Text = "" Then Exit Sub
        ' Showing a MessageBox takes focus from txtDsp; bMsgAttivo, set just before each
        ' confirmation, keeps that focus loss from processing the code again.
        If bMsgAttivo = True Then Exit Sub
        If bOper_ok = True Then Exit Sub

        inizio_fine_lav()
    End Sub

#End Region

#Region "Inizio/Fine lav."
    ''' <summary>
    ''' Chooses between ending and starting work for the typed code: first it looks for an item open
    ''' in the grid, then for one reported by LavAperta, and only when neither applies does it try a
    ''' new start checked with LavTest. bOk records that an end was handled or an error was
    ''' reported, which skips the later steps.
    ''' </summary>
    Private Sub inizio_fine_lav()

        Cursor.Current = Cursors.WaitCursor
        Try
            ' Set before any message or dialog appears, so the focus loss they cause does not
            ' re-enter this method.
            bOper_ok = True

            Dim ds As New MovPalmDataSet
            Dim d As New Dsp

            d.dit = Sys.sDitta
            ' rep is the first character upper-cased; num is everything after it up to the
            ' first dot.
            d.rep = txtDsp.Text.Substring(0, 1).ToUpper
            ' With no dot, num is the whole rest of the text; a one-character code gives an empty
            ' num, and so does "A.5", and the check below rejects both.
            d.num = txtDsp.Text.Substring(1)
            d.prg = "1"
            ' prg is the text after the first dot. For example, "A12.3" gives num "12" and prg
            ' "3", while "A12." gives num "12" and keeps the default "1".
            For i As Integer = 1 To txtDsp.Text.Length - 1
                If txtDsp.Text.Substring(i, 1) = "." Then
                    d.num = txtDsp.Text.Substring(1, i - 1)
                    If i = txtDsp.Text.Length - 1 Then
                        Exit For
                    Else
                        d.prg = txtDsp.Text.Substring(i + 1)
                        Exit For
                    End If
                End If
            Next

            ' num must be numeric and digits only, and prg must be digits without dots, so
            ' "A12.3.4" fails because its prg is "3.4". Both are then written unquoted into the
            ' commands.
            If IsNumeric(d.num) = False OrElse solo_cifre(d.num, True) = False OrElse solo_cifre(d.prg, False) = False Then
                messaggio("Formato: Sigla + Numero", "Inizio lav.")
                GoTo uscita
            End If

            Dim bOk As Boolean = False

            '*** Cerco se á giá in lavorazione
            For i As Integer = 0 To table.Rows.Count - 1
                ' Matches on the hidden dit, rep, num and prg columns; num and prg are compared as
                ' text, so "012" and "12" differ.
                If table.Rows(i).Item("dit") = d.dit And _
                    table.Rows(i).Item("rep") = d.rep And _
                    table.Rows(i).Item("num").ToString = d.num And _
                    table.Rows(i).Item("prg").ToString = d.prg Then
                    bMsgAttivo = True
                    ' Example: with three rows, grid row 0 is myDsp item 2, the one added last.
                    Dim iDsp As Integer = myDsp.Count - 1 - i
                    If MessageBox.Show("Confermi fine lav. " & txtDsp.Text & " ?", "Fine lav.", MessageBoxButtons.YesNo, _
                      MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                      = Windows.Forms.DialogResult.Yes Then
                        If esegui_Pull("LavFine '" & sql_str(d.dit) & "','" & sql_str(d.rep) & "'," & d.num & _
                                    "," & d.prg & "," & myMac & "," & myDsp.Item(iDsp).metri & "," & _
                                     myDsp.Item(iDsp).chili & ",'" & sql_str(myDsp.Item(iDsp).ini) & "'", ds.Tab_Appoggio) = True Then
                            ' Rows in this table are only added and never accepted, so Delete
                            ' removes the row outright and Rows.Count stays equal to myDsp.Count.
                            table.Rows(i).Delete()
                            myDsp.RemoveAt(iDsp)
                            dgDsp.Refresh()
                            vis_nr_lav()
                        End If
                    Else
                        ' Declining clears the input and leaves without trying a new start.
                        inizializza1()
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If
                    ' Set even when LavFine fails, so a matched grid item never goes on to a
                    ' start.
                    bOk = True
                    Exit For
                End If
            Next

            If bOk = False Then
                '*** Di solito la modifica avviene prima della 
                '*** stored LavAperta. Poi se OK verrá eseguita LavFine.
                If esegui_Pull("LavAperta " & myMac & ",'" & sql_str(d.dit) & "','" & sql_str(d.rep) & "'," & d.num & _
                            "," & d.prg, ds.Tab_Appoggio) = True Then
                    If get_nr_righe(ds.Tab_Appoggio) > 0 Then
                        bMsgAttivo = True
                        If MessageBox.Show("Confermi fine lav. " & txtDsp.Text & " ?", "Fine lav.", MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                          = Windows.Forms.DialogResult.Yes Then
                            '*** Fine lav.
                            Dim ini As String = ds.Tab_Appoggio.Rows(0).Item("dt_inizio")
                            ' Commas become dots so the numbers can be written as literals in the
                            ' LavFine command.
                            Dim metri As String = ds.Tab_Appoggio.Rows(0).Item("metri").ToString.Replace(",", ".")
                            Dim chili As String = ds.Tab_Appoggio.Rows(0).Item("chili").ToString.Replace(",", ".")
                            If esegui_Pull("LavFine '" & sql_str(d.dit) & "','" & sql_str(d.rep) & "'," & d.num & _
                                        "," & d.prg & "," & myMac & "," & metri & "," & _
                                         chili & ",'" & sql_str(ini) & "'", ds.Tab_Appoggio) = True Then
                                bOk = True
                            End If
                        Else
                            inizializza1()
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                    End If
                Else
                    messaggio("Errore in stored LavAperta", "Inizio lav.")
                    ' An error counts as handled, so no start is attempted.
                    bOk = True
                End If
            End If

            '*** Inizio nuova lav.
            If bOk = False Then
                ' No LavTest rows means the device is unknown, and a first row whose dt_fine is
                ' set or non-empty means it is closed; otherwise the rows are scanned for work to
                ' start.
                If esegui_Pull("LavTest '" & sql_str(d.dit) & "','" & sql_str(d.rep) & "'," & d.num & _
                            "," & d.prg, ds.Tab_Appoggio) = True Then
                    If get_nr_righe(ds.Tab_Appoggio) = 0 Then
                        messaggio("Disp." & txtDsp.Text & " non esiste", "Inizio lav.")
                    Else
                        '*** Disp. esiste. 
                        '*** Stop se giá chiusa 
                        If IsDBNull(ds.Tab_Appoggio.Rows(0).Item("dt_fine")) = False Then
                            messaggio("Disp." & txtDsp.Text & " saldata", "Inizio lav.")
                        ElseIf ds.Tab_Appoggio.Rows(0).Item("dt_fine").ToString <> "" Then
                            messaggio("Disp." & txtDsp.Text & " saldata", "Inizio lav.")
                        Else
                            '*** Inizio lav.
                            Dim idLav As String = "0"
                            Dim numLav As String = "0"
                            Dim lavNext As String = "0"
                            Dim numNext As String = "0"
                            Dim Progr As String = "0"
                            Dim metriLav As String = "0"
                            Dim bCerca As Boolean = False
                            Dim bSaldo As Boolean = False
                            Dim bSaldoMetri As Boolean
                            ' Rows are scanned in order, and only those whose gruppo equals myGrp
                            ' are considered until one is neither marked saldata "1" nor has metri
                            ' at or below metriLav (100 against 120 is closed, 100 against 40 is
                            ' open). That row gives idLav, numLav, metri and chili, and the next
                            ' row with a different lavorazione gives lavNext and numNext. A closed
                            ' row met first sets its flag for good, so no later row can be chosen.
                            For i As Integer = 0 To ds.Tab_Appoggio.Rows.Count - 1
                                If bCerca = True Then
                                    If idLav <> ds.Tab_Appoggio.Rows(i).Item("lavorazione") Then
                                        lavNext = ds.Tab_Appoggio.Rows(i).Item("lavorazione")
                                        numNext = ds.Tab_Appoggio.Rows(i).Item("progressivo")
                                        Exit For
                                    End If
                                Else
                                    If ds.Tab_Appoggio.Rows(i).Item("gruppo") = myGrp Then
                                        If ds.Tab_Appoggio.Rows(i).Item("saldata") = "1" Then
                                            bSaldo = True
                                        Else
                                            If IsDBNull(ds.Tab_Appoggio.Rows(i).Item("metriLav")) = False Then
                                                If ds.Tab_Appoggio.Rows(i).Item("metri") <= ds.Tab_Appoggio.Rows(i).Item("metriLav") Then
                                                    bSaldoMetri = True
                                                End If
                                            End If
                                            If bSaldo = False And bSaldoMetri = False Then
                                                '*** prima lav. non chiusa
                                                bCerca = True
                                                idLav = ds.Tab_Appoggio.Rows(i).Item("lavorazione")
                                                numLav = ds.Tab_Appoggio.Rows(i).Item("progressivo")
                                                d.metri = ds.Tab_Appoggio.Rows(i).Item("metri").ToString.Replace(",", ".")
                                                d.chili = ds.Tab_Appoggio.Rows(i).Item("chili").ToString.Replace(",", ".")
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            ' The messages follow this precedence; bCerca still false with no flag
                            ' set means no row had gruppo equal to myGrp.
                            If bSaldo = True Then
                                messaggio("Lav. saldata per disp." & txtDsp.Text, "Inizio lav.")
                            ElseIf bSaldoMetri = True Then
                                messaggio("Lav. saldata (per metri) per disp." & txtDsp.Text, "Inizio lav.")
                            ElseIf bCerca = False Then
                                messaggio("Nessuna lav. eseguibile alla macchina per disp. " & txtDsp.Text, "Inizio lav.")
                            Else
                                ' Local time text, shown in the grid and later passed back to
                                ' LavFine.
                                d.mac = myMac
                                d.ini = Now.ToString
                                If MessageBox.Show("Confermi inizio lav. " & txtDsp.Text & " ?", "Inizio lav.", MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                                    = Windows.Forms.DialogResult.Yes Then

                                    ' lavNext and numNext stay "0" when no row with a different
                                    ' lavorazione follows the chosen one.
                                    If esegui_Pull("LavInizio '" & sql_str(d.dit) & "','" & sql_str(d.rep) & "'," & d.num & _
                                                "," & d.prg & "," & d.mac & _
                                              ",'" & sql_str(idUtenteBradaren) & "'," & idLav & "," & numLav & _
                                              "," & lavNext & "," & numNext, ds.Tab_Appoggio) = True Then
                                        ' Example: rep "A", num "12", prg "1" gives "A12", while
                                        ' prg "3" gives "A12.3".
                                        d.cod = d.rep & d.num & IIf(d.prg = "1", "", "." & d.prg)
                                        myDsp.Add(d)
                                        aggiungi_riga(d)
                                        vis_nr_lav()
                                    Else
                                        messaggio("Errore in stored LavInizio", "Inizio lav.")
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    messaggio("Errore in stored LavTest", "Inizio lav.")
                End If
            End If

        Catch ex As Exception
            ' Any exception is logged with a timestamp and shown, then falls through to uscita
            ' like a normal finish.
            Scrivi.WriteLine(Now & "InizioFineLav: " & ex.Message)
            messaggio(ex.Message, "InizioFineLav")
        End Try

uscita:
        ' Both the validation jump and normal completion end here, clearing the input and
        ' resetting the flags.
        inizializza1()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

    ''' <summary>
    ''' Loads the work open at this machine. The result is walked from its last row to its first
    ''' because each aggiungi_riga inserts at the top, so the grid ends in result order while myDsp
    ''' ends reversed, matching the index rule in inizio_fine_lav. A failed call or an empty result
    ''' leaves the grid empty and the label blank.
    ''' </summary>
    Private Function trova_lav_aperte() As Boolean
        ' Only myDsp is cleared, since table comes fresh from crea_table.
        If IsNothing(myDsp) = False Then myDsp.Clear()


        Dim ds As New MovPalmDataSet
        ' d is reused for every row, but as a structure it is stored by copy on Add, so later rows
        ' do not alter earlier items.
        Dim d As Dsp
        Dim i As Integer

        lblNrLav.Text = ""

        If esegui_Pull("LavAperte " & myMac, ds.Tab_Appoggio) = False Then

        Else
            If get_nr_righe(ds.Tab_Appoggio) = 0 Then
                Exit Function
            Else
                For i = ds.Tab_Appoggio.Rows.Count - 1 To 0 Step -1
                    d.dit = ds.Tab_Appoggio.Rows(i).Item("dsp_dit")
                    d.rep = ds.Tab_Appoggio.Rows(i).Item("dsp_rep")
                    d.num = ds.Tab_Appoggio.Rows(i).Item("dsp_num")
                    d.prg = ds.Tab_Appoggio.Rows(i).Item("dsp_prg")
                    d.cod = d.rep & d.num & IIf(d.prg = "1", "", "." & d.prg)
                    d.ini = ds.Tab_Appoggio.Rows(i).Item("dt_inizio")
                    d.mac = ds.Tab_Appoggio.Rows(i).Item("macchina")
                    d.metri = ds.Tab_Appoggio.Rows(i).Item("metri").ToString.Replace(",", ".")
                    d.chili = ds.Tab_Appoggio.Rows(i).Item("chili").ToString.Replace(",", ".")

                    myDsp.Add(d)

                    aggiungi_riga(d)
                Next
                vis_nr_lav()
            End If
        End If
    End Function

    Private Sub vis_nr_lav()
        ' Grid rows equal the open items, because deleted rows leave the collection.
        lblNrLav.Text = "Lav.: " & table.Rows.Count
    End Sub

    ''' <summary>
    ''' Doubles single quotes so text can sit inside '...' literals of the commands; Nothing is
    ''' returned unchanged.
    ''' </summary>
    Private Function sql_str(ByVal s As String) As String
        If s Is Nothing Then Return s
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' True only for a non-empty string of digits, also allowing dots when bPunto is set; "12"
    ''' passes, while "1a" and "" fail.
    ''' </summary>
    Private Function solo_cifre(ByVal s As String, ByVal bPunto As Boolean) As Boolean
        If s Is Nothing OrElse s.Length = 0 Then Return False
        For Each c As Char In s
            If Not ((c >= "0"c AndAlso c <= "9"c) OrElse (bPunto AndAlso c = "."c)) Then Return False
        Next
        Return True
    End Function

End Class
