' Looks up a piece by the code typed or scanned into txtOper and shows its details on a panel. On
' load the form is scaled and a menu item is added that leads back, like Escape. After load,
' pressing Enter in txtOper starts a check, but only while the selected operation is idPezze. When
' check_value_pezza accepts the code, the fields of Pez fill the panel. Otherwise the form is
' reset.
Imports MovMag.Mod_Menu_Ordini
Imports MovMag.Mod_Lavorazione
Imports MovMag.Mod_SetupAbbinamenti
Imports MovMag.Mod_Menu_Movimenti
Imports MovMag.Mod_ImportExport
Imports MovMag.Mod_Menu_Produzione

Public Class Frm_dettaglio
    Dim table As DataTable
    Dim NewRow As DataRow
    Private Sub Frm_Dettaglio_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Form has KeyPreview set, so Escape is caught here even while a text box has focus,
        ' and returns to the previous screen.
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
        Else
            ' Other keys are left unhandled so they still reach the focused control.
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_dettaglio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ScaleForm(Me)
        Cursor.Current = Cursors.WaitCursor
        Dim menMovimNuova As MenuItem = Mod_Menu_Movimenti.addMenu(Me)
        AddHandler menMovimNuova.Click, AddressOf indietroClick

        ' The detail panel stays hidden and txtOper takes focus before the configuration and
        ' barcode setup run.
        inizializza()

        inizializza_variabili_configurazione_form()
        tipo_barcode()

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub indietroClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        indietro()
    End Sub
    Private Sub indietro()
        ' Both the menu item and Escape arrive here, so the back action is defined in one place.
        tasto_indietro(0, "G")
    End Sub
    Private Sub inizializza()
        Panel1.Visible = False
        txtOper.Text = ""
        txtOper.Enabled = True
        txtOper.Focus()

    End Sub
    Private Sub txtOper_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOper.KeyPress
        ' Only Enter starts a lookup; other keystrokes just go into the text box.
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub

        ' Under any other operation, Enter does nothing here.
        If (idOperazSel = idPezze) Then
            test_aggiungi_pezza()
        Else
            Exit Sub
        End If

    End Sub
    Private Sub test_aggiungi_pezza()
        If check_value_pezza("G", txtOper, "", "") = True Then
            ' The accepted code moves to txtPezza and txtOper is cleared below, so the next code
            ' can be entered while this detail stays on screen.
            txtPezza.Text = txtOper.Text
            txtArticolo.Text = Pez.sArticolo
            txtColore.Text = Pez.sColore
            txtStagione.Text = Pez.sStagione
            txtOrdine.Text = Pez.sOrdine
            txtCliente.Text = Pez.sCliente
            txtBagno.Text = Pez.sBagno
            txtMagazzino.Text = Pez.sMagazzino
            txtUbicazione.Text = Pez.sUbicazione
            txtMetri.Text = Pez.sMetri
            txtAbbuoni.Text = Pez.sAbbuoni
            txtTipo.Text = Pez.sTipo
            txtQualita.Text = Pez.sQualita
            txtPrezzo.Text = Pez.sPrezzo

            Panel1.Visible = True
            txtOper.Text = ""
            txtOper.Focus()

        Else
            ' A rejected code hides the panel, so the details of an earlier piece are no longer
            ' shown.
            inizializza()
            Exit Sub
        End If
    End Sub


End Class
