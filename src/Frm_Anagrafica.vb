''' <summary>
''' Shows one lookup table, chosen by the shared name sNomeAnagrafica, in a two-column grid, or
''' closes at once when that table has no rows. Load counts the rows, adds a back menu item, fills
''' the matching table of Ds through its adapter, and maps the grid columns to the shared field
''' names sCampo1 and sCampo2. Escape and the back item both go through indietro, which for
''' ConnessioneAssenteBradaren can first delete every stored row, before chiudi_form disposes Ds and
''' drops the adapter. For that same table, clicking a row decodes fixed positions of its second
''' field into a description and offers to delete the row.
''' </summary>
Public Class Frm_Anagrafica

    ''' <summary>
    ''' Holds whichever table Load fills. chiudi_form disposes it and sets it to Nothing, so no code
    ''' may use Ds after that call.
    ''' </summary>
    Public Ds As New MovPalmDataSet
    Public TA_causali As New MovPalmDataSetTableAdapters.A_CausaliTableAdapter
    Public TA_famiglie As New MovPalmDataSetTableAdapters.A_FamiglieTableAdapter
    Public TA_magazzini As New MovPalmDataSetTableAdapters.A_MagazziniTableAdapter
    Public TA_telai As New MovPalmDataSetTableAdapters.A_TelaiTableAdapter
    Public TA_velocizza As New MovPalmDataSetTableAdapters.A_VelocizzaTableAdapter
    ''' <summary>
    ''' Only the adapter that matches sNomeAnagrafica is used, and chiudi_form clears only that one.
    ''' </summary>
    Public TA_assenteConn As New MovPalmDataSetTableAdapters.ConnessioneAssenteBradarenTableAdapter

    Private Sub Frm_Anagrafica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' The key character's code is compared with the Keys.Escape value (27), so Escape goes
        ' back the same way as the menu item.
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_Anagrafica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dgTsC As New DataGridTableStyle
        Dim dgCs0 As New DataGridTextBoxColumn
        Dim dgCs1 As New DataGridTextBoxColumn
        Dim NumRighe As Long
        Dim nMenuItem As MenuItem

        'Adatto il Form alle dimensioni del monitor in uso
        ScaleForm(Me)

        'Visualizzo il nome dell'anagrafica nella caption
        Me.Text = sNomeAnagrafica

        'Conto i record dell'anagrafica
        Select Case sNomeAnagrafica
            ' NumRighe stays 0 when sNomeAnagrafica matches no case, so an unknown name also takes
            ' the "Nessun record" path.
            Case "Causali"
                NumRighe = TA_causali.ContaRighe
            Case "Famiglie"
                NumRighe = TA_famiglie.ContaRighe
            Case "Magazzini"
                NumRighe = TA_magazzini.ContaRighe
            Case "Telai"
                NumRighe = TA_telai.ContaRighe
            Case "Velocizza"
                NumRighe = TA_velocizza.ContaRighe
            Case "ConnessioneAssenteBradaren"
                NumRighe = TA_assenteConn.NumRigheTab
        End Select

        'Se non ci sono record, messaggio e chiudo il modulo

        If NumRighe = 0 Then
            MsgBox("Nessun record", vbExclamation, "Lista " & sNomeAnagrafica)
            chiudi_form()
            ' Required because chiudi_form has set Ds to Nothing, so the fill and grid setup below
            ' would fail on it.
            Exit Sub
        End If

        ' The menu is set only once the list stays open, so a list that closes in its Load
        ' ("Nessun record") never gets one.
        'Creazione menù
        nMenuItem = addMenu(Me)
        'imposto la freccia stile per tornare indietro
        AddHandler nMenuItem.Click, AddressOf indietroClick

        'Carica i record nella griglia e nel dataset
        Cursor.Current = Cursors.WaitCursor

        Select Case sNomeAnagrafica
            Case "Causali"
                TA_causali.Fill(Ds.A_Causali)
            Case "Famiglie"
                TA_famiglie.Fill(Ds.A_Famiglie)
            Case "Magazzini"
                TA_magazzini.Fill(Ds.A_Magazzini)
            Case "Telai"
                TA_telai.Fill(Ds.A_Telai)
            Case "Velocizza"
                TA_velocizza.Fill(Ds.A_Velocizza)
            Case "ConnessioneAssenteBradaren"
                TA_assenteConn.Fill(Ds.ConnessioneAssenteBradaren)
        End Select
        DG.Enabled = True

        ' The table style's MappingName must equal the DataTable name, for example "Telai" gives
        ' "A_Telai". ConnessioneAssenteBradaren has no prefix and shows its raw field names as
        ' headers.
        dgCs0.MappingName = sCampo1
        If sNomeAnagrafica = "ConnessioneAssenteBradaren" Then
            dgTsC.MappingName = sNomeAnagrafica
            dgCs0.HeaderText = sCampo1
        Else
            dgTsC.MappingName = "A_" & sNomeAnagrafica
            dgCs0.HeaderText = "Codice"
        End If
        dgCs0.Width = 60
        dgTsC.GridColumnStyles.Add(dgCs0)

        dgCs1.MappingName = sCampo2
        If sNomeAnagrafica = "ConnessioneAssenteBradaren" Then
            dgCs1.HeaderText = sCampo2
        ElseIf sNomeAnagrafica = "Telai" Then
            dgCs1.HeaderText = "Fornitore"
        Else
            dgCs1.HeaderText = "Descrizione"
        End If
        dgCs1.Width = 180
        dgTsC.GridColumnStyles.Add(dgCs1)

        ' Clearing first leaves exactly one table style, so the grid shows only the two mapped
        ' columns.
        DG.TableStyles.Clear()
        DG.TableStyles.Add(dgTsC)

        If sNomeAnagrafica = "ConnessioneAssenteBradaren" Then
            ' Uses the same table-name rule as the style above, so the style applies to this
            ' source.
            DG.DataSource = Ds.Tables(sNomeAnagrafica)
        Else
            DG.DataSource = Ds.Tables("A_" & sNomeAnagrafica)
        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        indietro()
    End Sub

    Private Sub indietro()
        If sNomeAnagrafica = "ConnessioneAssenteBradaren" Then
            If MsgBox("Vuoi cancellare tutti i record ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Each row's first column is converted to an Integer key and passed to Delete1,
                ' which deletes in the database. The table is then refilled and the grid rebound.
                For I As Integer = (Ds.Tables(sNomeAnagrafica).Rows.Count - 1) To 0 Step -1
                    Dim rigaDaEliminare As DataRow
                    rigaDaEliminare = Ds.Tables(sNomeAnagrafica).Rows(I)
                    Me.TA_assenteConn.Delete1(CInt(rigaDaEliminare(0)))
                Next 'Cancellazione righe DataGrid
                Me.TA_assenteConn.Fill(Ds.ConnessioneAssenteBradaren) 'Caricamento nuovo Dataset
                ' Clearing DataSource before setting it again makes the grid rebind to the
                ' refilled table.
                Me.DG.DataSource = Nothing 'Reset DataSource
                Me.DG.DataSource = Ds.Tables(sNomeAnagrafica) 'Reimpostazione della DataSource
                MsgBox("Cancellati tutti i record relativi a errori su invio dati a Bradaren", MsgBoxStyle.Information)
            End If
        End If

        ' Runs whether or not deletion was confirmed, and for every other table.
        chiudi_form()

    End Sub

    Private Sub chiudi_form()
        ' Disposes the dataset before dropping the adapter reference, so the form can hold neither
        ' after it closes.
        Ds.Dispose()
        Ds = Nothing

        Select Case sNomeAnagrafica
            Case "Causali"
                TA_causali = Nothing
            Case "Famiglie"
                TA_famiglie = Nothing
            Case "Magazzini"
                TA_magazzini = Nothing
            Case "Telai"
                TA_telai = Nothing
            Case "Velocizza"
                TA_velocizza = Nothing
            Case "ConnessioneAssenteBradaren"
                TA_assenteConn = Nothing
        End Select
        Me.Close()
    End Sub

    Private Sub DG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DG.Click
        If sNomeAnagrafica = "ConnessioneAssenteBradaren" Then
            ' CurrentRowIndex is negative when no row is selected, so the click is ignored.
            If DG.CurrentRowIndex < 0 Then Exit Sub
            Dim rigaTrovata As DataRow
            rigaTrovata = Ds.Tables(sNomeAnagrafica).Rows(DG.CurrentRowIndex)
            Dim descrizioneInvio As String = ""

            ' The character at zero-based position 9 of the second field selects the record type.
            ' For "P", the piece code is characters 44–49. The disposition is character 29 plus
            ' characters 30–37, shown only when those eight are not all zeros. A field shorter
            ' than the positions read raises an exception.
            If rigaTrovata(1).ToString.Substring(9, 1) = "P" Then
                ' When Sys.sTipoPezza is "A", the six characters go through codificaPezza.
                ' Otherwise they are shown as stored.
                If Sys.sTipoPezza = "A" Then
                    descrizioneInvio = "Pezza " & codificaPezza(rigaTrovata(1).ToString.Substring(44, 6))
                Else
                    descrizioneInvio = "Pezza " & rigaTrovata(1).ToString.Substring(44, 6)
                End If
                If Not rigaTrovata(1).ToString.Substring(30, 8) = "00000000" Then
                    descrizioneInvio += vbNewLine & "Disposizione " & rigaTrovata(1).ToString.Substring(29, 1) & rigaTrovata(1).ToString.Substring(30, 8)
                End If
            ElseIf rigaTrovata(1).ToString.Substring(9, 1) = "S" Then
                ' A box ("S") record reads characters 84–91, so the field must be at least 92
                ' characters long.
                descrizioneInvio = "Scatola " & rigaTrovata(1).ToString.Substring(84, 8)
            ElseIf rigaTrovata(1).ToString.Substring(9, 1) = "F" Then
                descrizioneInvio = "Filato Art. " & rigaTrovata(1).ToString.Substring(50, 8) & vbNewLine & "Colore " & rigaTrovata(1).ToString.Substring(58, 6)
            End If
            ' Any other type letter leaves the description empty, so no message appears, but the
            ' delete prompt still follows.
            If Not descrizioneInvio = "" Then
                MsgBox(descrizioneInvio)
            End If

            If MessageBox.Show("Rimuovere la riga selezionata ?", "Record da inviare a Bradaren", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' Deletes by the row's first column, then reloads and rebinds in the same way as
                ' indietro.
                Me.TA_assenteConn.Delete1(CInt(rigaTrovata(0)))
                Me.TA_assenteConn.Fill(Ds.ConnessioneAssenteBradaren) 'Caricamento nuovo Dataset
                Me.DG.DataSource = Nothing 'Reset DataSource
                Me.DG.DataSource = Ds.Tables(sNomeAnagrafica) 'Reimpostazione della DataSource
            End If
        End If
    End Sub

End Class
