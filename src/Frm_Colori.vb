''' <summary>
''' Lets the user browse and search colours: on load it counts rows through the table adapter and
''' closes if there are none. If there are 90 or fewer rows it loads them all; above that it asks
''' first. Searches turn the code and description boxes into % wildcard patterns and call one of
''' three adapter filter queries, all filling the same A_Colori table of the shared dataset that the
''' grid shows. Grid column styles are built only on the full-load path. chiudi_form disposes the
''' dataset and drops the adapter, so it must be the last step that touches them.
''' </summary>
Public Class Frm_Colori

    Public Ds As New MovPalmDataSet
    Public TA_colori As New MovPalmDataSetTableAdapters.A_ColoriTableAdapter
    Public TableColori As DataTable

    ''' <summary>
    ''' Table style and column styles built by visualizza_tabella_completa; Reset clears these
    ''' references before rebuilding.
    ''' </summary>
    Private TT As DataGridTableStyle
    Private CC1 As DataGridTextBoxColumn
    Private CC2 As DataGridTextBoxColumn
    Private CC3 As DataGridTextBoxColumn
    Private CC4 As DataGridTextBoxColumn

    Private Sub Frm_Colori_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape: KeyPreview is set on the form, so it sees the key even when a text box has
        ' focus.
        If Asc(e.KeyChar) = Keys.Escape Then
            Call indietro()
        Else
            ' Any other key is left unhandled, so it reaches the focused control as normal.
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_Colori_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim M As MenuItem
        M = MovMag.Mod_Menu_Movimenti.addMenu(Me)
        AddHandler M.Click, AddressOf indietroClick
        ScaleForm(Me)

        Call inizializza()

    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Call indietro()
    End Sub
    Private Sub indietro()
        Call chiudi_form()
    End Sub


    Private Sub Filtra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Filtra.Click

        ' Both boxes empty is rejected before the wait cursor is set, so no query runs.
        If codice.Text = "" And Descr.Text = "" Then
            MsgBox("Definire il criterio di ricerca", MsgBoxStyle.Exclamation, "Ricerca colori")
            Exit Sub
        End If

        Dim Cod As String = ""
        Dim DescrFiltro As String = ""

        Cursor.Current = Cursors.WaitCursor

        If Me.codice.Text <> "" Then

            ' A CheckState of 1 means checked, which gives a starts-with pattern: "RO" becomes
            ' "RO%". Unchecked gives a contains pattern, "%RO%".
            If Me.Codice_check.CheckState = 1 Then
                Cod = Me.codice.Text + "%"
            Else
                Cod = "%" + Me.codice.Text + "%"

            End If
        End If

        If Me.Descr.Text <> "" Then

            If Me.Descr_check.CheckState = 1 Then
                DescrFiltro = Me.Descr.Text + "%"
            Else
                DescrFiltro = "%" + Me.Descr.Text + "%"
            End If
        End If

        ' Exactly one branch runs here, since the case with both boxes empty already returned
        ' above.
        If Cod <> "" And DescrFiltro <> "" Then
            TA_colori.FiltroColoreDescrizione(Ds.A_Colori, Cod, DescrFiltro)
            Call test_risultati()
        ElseIf Cod <> "" And DescrFiltro = "" Then
            TA_colori.FiltroColore(Ds.A_Colori, Cod)
            Call test_risultati()
        ElseIf Cod = "" And DescrFiltro <> "" Then
            TA_colori.FiltroDescrizione(Ds.A_Colori, DescrFiltro)
            Call test_risultati()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Binds the grid only when the filter returned rows; on zero rows only the message is shown
    ''' and the DataSource assignment is skipped.
    ''' </summary>
    Private Sub test_risultati()
        TableColori = Ds.A_Colori

        If TableColori.Rows.Count = 0 Then
            MsgBox("Nessun colore trovato", MsgBoxStyle.Exclamation, "Ricerca colori")
            Exit Sub
        End If

        ' DataTableCollection name lookup ignores case when only one table matches, so "A_colori"
        ' finds A_Colori.
        Me.DG.DataSource = Ds.Tables("A_colori")

    End Sub

    Private Sub chiudi_form()

        ' After this, Ds and TA_colori are Nothing, which is why inizializza exits straight after
        ' calling it.
        Ds.Dispose()
        Ds = Nothing
        TA_colori = Nothing
        Me.Close()

    End Sub

    Private Sub inizializza()

        Dim Cont As Long
        Cont = TA_colori.ContaRighe

        If Cont = 0 Then
            MsgBox("Nessun colore trovato", MsgBoxStyle.Exclamation, "Ricerca colori")
            chiudi_form()
            Exit Sub
        End If

        Me.codice.Text = ""
        Me.Descr.Text = ""
        Me.Codice_check.CheckState = 0
        Me.Descr_check.CheckState = 0
        Me.DG.Enabled = True

        If Cont > 90 Then
            ' Above 90 rows the full load is offered rather than done;
            ' declining leaves the grid empty until a search is made.
            If MessageBox.Show("Visualizzare la lista completa dei colori?" + vbCrLf + "L'operazione può richiedere alcuni minuti", "Lista colori", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                ' Lets the message box disappear and the form repaint before the long Fill blocks
                ' the UI thread.
                Application.DoEvents()

                Call visualizza_tabella_completa()

            Else

                DG.DataSource = Nothing
                Exit Sub
            End If

        Else

            Call visualizza_tabella_completa()

        End If

    End Sub

    Private Sub visualizza_tabella_completa()

        Cursor.Current = Cursors.WaitCursor

        TA_colori.Fill(Ds.A_Colori)

        TT = New DataGridTableStyle

        ' The style is applied only while its MappingName matches the bound table's name.
        TT.MappingName = "A_Colori"

        CC1 = New DataGridTextBoxColumn
        CC1.MappingName = "Id"
        CC1.HeaderText = "Id"
        ' A width of 0 hides Id on screen while keeping it in the style.
        CC1.Width = 0
        TT.GridColumnStyles.Add(CC1)

        CC2 = New DataGridTextBoxColumn
        CC2.MappingName = "Colore"
        CC2.HeaderText = "Colore"
        CC2.Width = 60
        TT.GridColumnStyles.Add(CC2)

        CC3 = New DataGridTextBoxColumn
        CC3.MappingName = "Descrizione"
        CC3.HeaderText = "Descrizione"
        CC3.Width = 180
        TT.GridColumnStyles.Add(CC3)

        CC4 = New DataGridTextBoxColumn
        CC4.MappingName = "idArticolo"
        CC4.HeaderText = "Id_Articolo"
        TT.GridColumnStyles.Add(CC4)


        ' Clearing first means each call, including the one after Reset, leaves exactly one style
        ' mapped to A_Colori.
        Me.DG.TableStyles.Clear()

        Me.DG.TableStyles.Add(TT)

        Me.DG.DataSource = Ds.Tables("A_Colori")


        Cursor.Current = Cursors.Default

    End Sub

    Private Sub Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reset.Click
        TT = Nothing
        CC1 = Nothing
        CC2 = Nothing
        CC3 = Nothing
        CC4 = Nothing

        ' inizializza recounts rows, so Reset can also close the form if the table is now empty.
        Call inizializza()
    End Sub
    ''' <summary>
    ''' Clears both criteria together; btnDelArt and btnDelCol below each clear one half.
    ''' </summary>
    Private Sub Cancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Codice_check.CheckState = 0
        Me.codice.Text = ""
        Me.Descr_check.CheckState = 0
        Me.Descr.Text = ""

    End Sub

    Private Sub btnDelArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelArt.Click
        Me.Codice_check.CheckState = 0
        Me.codice.Text = ""
    End Sub

    Private Sub btnDelCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelCol.Click
        Me.Descr_check.CheckState = 0
        Me.Descr.Text = ""
    End Sub
End Class
