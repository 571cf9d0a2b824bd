''' <summary>
''' Acts as a menu of master-data screens: Escape or the added menu item closes it and brings
''' MenuSet back, while each button opens another form. Articoli and colori open their own forms and
''' are disabled at load when the matching Sys read flags are false. The remaining buttons go
''' through mostra_anagrafica, which stores a table name and two field names in sNomeAnagrafica,
''' sCampo1 and sCampo2 and then shows a new Frm_Anagrafica.
''' </summary>
Public Class Frm_Anagrafiche

    Private Sub Frm_Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Asc of the Escape character is 27, the same value as Keys.Escape, so a character code
        ' can be compared with the key code; any other key is left unhandled and passes on
        ' normally.
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_Anagrafiche_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Mnu As MenuItem = addMenu(Me) ' aggiungo il menu
        AddHandler Mnu.Click, AddressOf indietroClick ' creo l'handler
        ScaleForm(Me) ' rendo il form sensibile alla risoluzione
        If Not Sys.bLettura_Articoli Then
            Articoli.Enabled = False
        End If
        If Not Sys.bLettura_Colori Then
            colori.Enabled = False
        End If
    End Sub

    Private Sub indietroClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        indietro()
    End Sub

    ''' <summary>
    ''' Both the Escape key and the menu item end up here, closing this form before showing MenuSet.
    ''' </summary>
    Private Sub indietro()
        Me.Close()
        MenuSet.Show()
    End Sub

    Private Sub Articoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Articoli.Click
        Dim frm_Articoli As New Frm_Articoli
        frm_Articoli.Show()
    End Sub

    Private Sub colori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colori.Click
        Dim frm_Colori As New Frm_Colori
        frm_Colori.Show()
    End Sub

    Private Sub Causali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Causali.Click
        mostra_anagrafica("Causali", "CodiceCausale", "DescrizioneCausale")
    End Sub

    Private Sub Famiglie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Famiglie.Click
        mostra_anagrafica("Famiglie", "Famiglia", "Descrizione")
    End Sub

    Private Sub Magazzini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Magazzini.Click
        mostra_anagrafica("Magazzini", "CodiceMagazzino", "DescrizioneMagazzino")
    End Sub

    Private Sub Bradaren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bradaren.Click
        mostra_anagrafica("ConnessioneAssenteBradaren", "data", "record")
    End Sub

    Private Sub Telai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Telai.Click
        mostra_anagrafica("Telai", "telaio", "fornitore")
    End Sub

    Private Sub mostra_anagrafica(ByVal sTab As String, ByVal sC1 As String, ByVal sC2 As String)
        Dim frm_Anagrafica As New Frm_Anagrafica
        ' The values are assigned after the form is built but before Show, so code reading them
        ' while the form loads sees this call's values, e.g. Telai, telaio and fornitore.
        sNomeAnagrafica = sTab
        sCampo1 = sC1
        sCampo2 = sC2
        frm_Anagrafica.Show()
    End Sub

    Private Sub Velocizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Velocizza.Click
        mostra_anagrafica("Velocizza", "Codice", "Descrizione")
    End Sub
End Class
