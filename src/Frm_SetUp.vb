Public Class Frm_SetUp

    ' MenuSet is a single instance that the menus show again each time the user goes back, so
    ' this form is only hidden, never closed (a closed form is disposed and cannot be shown again).

    Private Sub Frm_SetUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ScaleForm(Me) ' rendo il form sensibile alla risoluzione
    End Sub

    Private Sub Frm_SetUp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Shown again by a menu's Indietro, it comes to the front, as Show does on the handheld:
        ' once it is on the screen, as Mono raises only a window that is mapped.
        If Me.Visible Then Me.BeginInvoke(New MethodInvoker(AddressOf BringToFront))
    End Sub

    Private Sub Lavorob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lavorob.Click
        Me.Hide()
        If iNumOperazioni > 1 Then
            operazione.Refresh()
            operazione.Show()
        Else
            ' idMovSel is kept, so with a single movement the same movement opens again.
            cerca_movimento()
        End If
    End Sub

    Private Sub Anagraficheb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anagraficheb.Click
        Dim frm_Anagrafiche As New Frm_Anagrafiche
        Me.Hide()
        frm_Anagrafiche.Show()
    End Sub

    Private Sub InvioBradarenb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvioBradarenb.Click
        invia_dati_a_Bradaren(True)
    End Sub

    Private Sub Configurazioneb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Configurazioneb.Click
        rileggi_tabella_sistema()
    End Sub

    Private Sub AggAnagraficheb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggAnagraficheb.Click
        importa_tabelle_bradaren()
    End Sub

    Private Sub Downloadb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Downloadb.Click
        Dim nForm As Integer = Application.OpenForms.Count
        prova_sincronizza()
        ' A download that finds the user opens the user's menu anew: the set-up is hidden then, as
        ' Torna al lavoro does, so that going back shows it again.
        If Application.OpenForms.Count > nForm Then Me.Hide()
    End Sub

    Private Sub TestServerb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestServerb.Click
        test_connessione(True, False)
    End Sub

    Private Sub TestBradarenb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestBradarenb.Click
        test_connessione(True, True)
    End Sub

    Private Sub Escib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Escib.Click
        chiusura_programma(True)
    End Sub

End Class
