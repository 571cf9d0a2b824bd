''' <summary>
''' Lets the user browse and search a list of articles in a data grid. On load it adds a menu item
''' that closes the form, scales the form and calls inizializza. inizializza counts the articles and
''' then closes the form, asks the user, or fills the grid. Filtra turns the code and description
''' boxes into % patterns and runs one of three adapter queries. Each query fills the same
''' Ds.A_Articoli table, and test_risultati either binds it to the grid or reports no matches.
''' chiudi_form disposes Ds and clears Ds and TA_articoli, so it must be the last call made on this
''' form.
''' </summary>
Public Class Frm_Articoli


    Private Ds As New MovPalmDataSet
    Private TA_articoli As New MovPalmDataSetTableAdapters.A_ArticoliTableAdapter

    Private TableArticoli As DataTable
    Private TT As DataGridTableStyle
    Private CC1, CC2, CC3, CC4 As DataGridTextBoxColumn

    Private Sub Frm_Articoli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape: KeyPreview lets the form see it before the focused control.
        If Asc(e.KeyChar) = Keys.Escape Then        'funzione dell'esc
            indietro()
        Else
            ' Any other key is left unhandled, so it still reaches the focused control.
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_Articoli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*************visualizzazione pulsanti di menu
        Dim MenuItem As MenuItem

        ' The menu item built here is wired to the same exit path as the Escape key.
        MenuItem = Mod_Menu_Movimenti.addMenu(Me)
        AddHandler MenuItem.Click, AddressOf indietroClick
        'funzione che ridmensiona la form
        Mod_Resize.ScaleForm(Me)
        '*****operazioni iniziali********
        inizializza()
    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        indietro()
    End Sub

    Private Sub indietro()
        chiudi_form()
    End Sub

    Private Sub Filtra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filtra.Click
        ' Both criteria empty returns early, so exactly one of the three query branches below
        ' always runs.
        If codice.Text = "" And Descr.Text = "" Then
            MsgBox("Definire il criterio di ricerca", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ricerca articoli")
            Exit Sub
        End If

        Dim cod As String = ""
        Dim des As String = ""

        Cursor.Current = Cursors.WaitCursor

        If codice.Text <> "" Then
            ' Checked means "starts with": code AB gives AB%. Unchecked means "contains": AB gives
            ' %AB%.
            If Codice_check.CheckState = CheckState.Checked Then
                cod = codice.Text & "%"
            Else
                cod = "%" & codice.Text & "%"
            End If
        End If

        If Descr.Text <> "" Then
            If Descr_check.CheckState = CheckState.Checked Then
                des = Descr.Text & "%"
            Else
                des = "%" & Descr.Text & "%"
            End If
        End If


        ' The branch is chosen by which patterns are non-empty: code only, description only, or
        ' both combined.
        If cod <> "" And des <> "" Then
            TA_articoli.FiltroArticoloDescrizione(Ds.A_Articoli, cod, des)
            test_risultati()
        ElseIf cod <> "" And des = "" Then
            TA_articoli.FiltroArticolo(Ds.A_Articoli, cod)
            test_risultati()
        ElseIf cod = "" And des <> "" Then
            TA_articoli.FiltroDescrizione(Ds.A_Articoli, des)
            test_risultati()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub test_risultati()

        ' TableArticoli keeps a reference to the table just filled, so the row count reflects the
        ' latest query.
        TableArticoli = Ds.A_Articoli

        If TableArticoli.Rows.Count = 0 Then
            MsgBox("Nessun articolo trovato", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ricerca articoli")
            Exit Sub
        Else

            ' When nothing matches, the grid keeps whatever it showed before.
            DG.DataSource = Ds.Tables("A_articoli")
            Exit Sub
        End If

    End Sub

    Private Sub chiudi_form()

        Ds.Dispose()
        ' Ds becomes Nothing here, so any later use of Ds would fail.
        Ds = Nothing
        TA_articoli = Nothing
        Me.Close()

    End Sub

    Private Sub inizializza()

        Dim numero_articoli_trovati As Long

        ' *****esegue conteggio degli elementi *******
        numero_articoli_trovati = TA_articoli.ContaRighe
        ' With no articles at all, the form closes immediately instead of showing an empty search.
        If numero_articoli_trovati = 0 Then
            MsgBox("Nessun articolo trovato", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ricerca articoli")
            chiudi_form()
            Exit Sub
        End If

        codice.Text = ""
        Descr.Text = ""
        Codice_check.CheckState = CheckState.Unchecked
        Descr_check.CheckState = CheckState.Unchecked
        DG.Enabled = True
        

        ' Only with more than 90 articles is the user asked about the full list. With 1 to 90
        ' the full list is loaded directly.
        If numero_articoli_trovati > 90 Then
            If MessageBox.Show("Visualizzare la lista completa degli articoli?" & vbCrLf & "L'operazione può richiedere alcuni minuti", "Lista articoli", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' Pending messages are processed so the screen can update before the slow fill
                ' starts.
                Application.DoEvents()
                visualizza_tabella_completa()
            Else
                ' When the user declines, the grid is left unbound until a filter is applied.
                DG.DataSource = Nothing
            End If
        Else
            visualizza_tabella_completa()
        End If

    End Sub

    Private Sub visualizza_tabella_completa()

        Cursor.Current = Cursors.WaitCursor

        TA_articoli.Fill(Ds.A_Articoli)

        TT = New DataGridTableStyle()
        ' This style is applied only to the table whose name matches this mapping.
        TT.MappingName = "A_Articoli"

        CC1 = New DataGridTextBoxColumn
        CC1.MappingName = "IdArticolo"
        CC1.HeaderText = "Id"
        ' A width of zero keeps the Id column bound but hides it from view.
        CC1.Width = 0
        TT.GridColumnStyles.Add(CC1)

        CC2 = New DataGridTextBoxColumn
        CC2.MappingName = "Articolo"
        CC2.HeaderText = "Articolo"
        CC2.Width = 60
        TT.GridColumnStyles.Add(CC2)

        CC3 = New DataGridTextBoxColumn
        CC3.MappingName = "DescrizioneArticolo"
        CC3.HeaderText = "Descrizione"
        CC3.Width = 180
        TT.GridColumnStyles.Add(CC3)


        ' Clearing first stops a repeated call, such as from Reset, from adding a second style for
        ' the same table.
        DG.TableStyles.Clear()
        DG.TableStyles.Add(TT)
        DG.DataSource = Ds.Tables("A_Articoli")

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reset.Click
        ' These style objects are dropped, and inizializza builds new ones only if it shows the
        ' full list.
        TT = Nothing
        CC1 = Nothing
        CC2 = Nothing
        CC3 = Nothing
        CC4 = Nothing
        inizializza()
    End Sub

    Private Sub btnDelArt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelArt.Click
        ' Clears the code criterion and its "starts with" flag, leaving the description untouched.
        Codice_check.CheckState = CheckState.Unchecked
        codice.Text = ""
    End Sub


    Private Sub btnDelCol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelCol.Click
        Descr_check.CheckState = CheckState.Unchecked
        Descr.Text = ""
    End Sub

  
End Class
