' Sets up the sale form and resets it between operations. Load shows either the association panel
' or the sale panel depending on whether idMovSel equals idAssociazione, clears flags, runs the
' configuration and initialisation helpers, and leaves the focus in txtDisposizione. The reset
' helpers clear the disposition data in Dsp and the operation box, and each helper moves the focus
' to the box the user must fill next. The two disposition checks query ricerca_disposizione only
' when bConnessione_LAN is True; without a connection they let work go on without any check.
Partial Public Class Frm_Vendita
    Inherits System.Windows.Forms.Form

    Private Sub Frm_Vendita_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape acts like the back menu item; every other key is left
        ' unhandled so the focused control still gets it.
        If Asc(e.KeyChar) = Keys.Escape Then
            indietro()
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub Frm_Vendita_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clicking the menu item returned by addMenu goes through indietro, the same path as
        ' Escape.
        AddHandler addMenu(Me).Click, AddressOf indietroClick
        ScaleForm(Me)

        Cursor.Current = Cursors.WaitCursor

        Me.Text = sTitoloMovimento
        ' bseleziona_riga is reset only in sale mode; association mode leaves it as it was.
        If idMovSel = idAssociazione Then
            Panel_Vendita.Visible = False
            Panel_Associazione.Visible = True
        Else
            Panel_Vendita.Visible = True
            Panel_Associazione.Visible = False
            bseleziona_riga = False
        End If
        bTableReale_vuota = True
        bListaOff = False
        ' The tolerance box stays empty unless abilita_form later finds bTolleranza_visualizza
        ' True and refills it with sTolleranza_default.
        Me.txtTolleranza.Text = ""
        inizializza_variabili_configurazione_form()
        inizializza_form()
        configura_form(Nothing, boxCau, Nothing, False, False)
        abilita_form()
        tipo_barcode()
        'Imposta il focus sulla casella della disposizione
        set_quantita(False)
        ' set_quantita(False) has just put the focus on txtOper, so this call moves it back to the
        ' disposition box.
        txtDisposizione.Focus()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        indietro()
    End Sub

    Private Sub btnDelQta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelQta.Click
        Me.txtQta.Text = ""
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        test_valori()
    End Sub

    Private Sub abilita_form()

        abilita_box(bBoxCausale, labCau, boxCau, sCau_default, bCausale, 2, False)
        abilita_quantita(labQta, txtQta, btnOk)
        If bTolleranza_visualizza = True Then
            labTolleranza.Enabled = bTolleranza_digita
            txtTolleranza.Enabled = bTolleranza_digita
            txtTolleranza.Text = sTolleranza_default
        End If

    End Sub

    ''' <summary>
    ''' Pass False to keep the disposition already typed while every other field and flag is reset.
    ''' The call to inizializza2 at the end leaves txtOper disabled until inizializza1 enables it.
    ''' </summary>
    Private Sub inizializza_form(Optional ByVal binizializza_Disposizione As Boolean = True)

        If binizializza_Disposizione Then
            txtDisposizione.Text = ""
        End If
        'Imposta il focus sulla casella della disposizione
        txtDisposizione.Focus()
        Dsp.sDisposizione = ""
        Dsp.sSigla = ""
        Dsp.sprgDFM = ""
        sArticolo = ""
        sColore = ""

        bOper_ok = False
        bUbicazione_ok = False
        chkPezze.Visible = False
        labNrPezze.Visible = False
        If idMovSel = idAssociazione Then
            labMtPezze.Text = "0"
            labMtDispo.Text = "0"
            abilita_remove_invia(False, btnInviaAss, btnRemove, 0)
            btnAdd.Enabled = False
        Else
            ' The grid is shown for any positive iPezzaAlternativa, but chkPezze only when it is
            ' exactly 1. For example, a value of 2 shows the grid without the checkbox.
            If idOperazSel = idPezze And Sys.iPezzaAlternativa > 0 Then
                dgArtCol.Visible = True
                If Sys.iPezzaAlternativa = 1 Then
                    chkPezze.Visible = True
                End If
                labQtaTeorica.Visible = False
                labQtaReale.Visible = False
            Else
                labQtaTeorica.Text = ""
                labQtaReale.Text = ""
            End If
            If idOperazSel = idScatole Then
                chk1collo.Checked = True
                chk1collo.Visible = True
            End If
            abilita_remove_invia(False, btnInvia, btnRemove, 0)

        End If
        bcreateTabelle = False
        inizializza2()

    End Sub

    ''' <summary>
    ''' Pass a negative incr to undo a pick. For example, with nrPrelevate at 3 and incr at -1, the
    ''' title reads "2 prelevate".
    ''' </summary>
    Private Sub titolo_prelevate(ByVal incr As Integer)

        nrPrelevate = nrPrelevate + incr
        titolo_lista_reale.Text = nrPrelevate.ToString + " prelevate"

    End Sub

    Private Sub inizializza2()

        If idOperazSel = idPezze Then
            labOper.Text = "Pezza"
        ElseIf idOperazSel = idScatole Then
            labOper.Text = "Scatola"
        End If
        txtOper.Text = ""
        txtOper.Enabled = False

    End Sub

    ''' <summary>
    ''' Unlike inizializza2, this enables txtOper and clears bOper_ok, so a new operation code must
    ''' be read. For scatole it also empties txtQta.
    ''' </summary>
    Private Sub inizializza1()
        If idOperazSel = idPezze Then
            labOper.Text = "Pezza"
        ElseIf idOperazSel = idScatole Then
            labOper.Text = "Scatola"
            txtQta.Text = ""
        End If
        bOper_ok = False

        txtOper.Text = ""
        txtOper.Enabled = True
        'Imposta il focus sulla casella del collo
        txtOper.Focus()
    End Sub

    ''' <summary>
    ''' Switches the input between the quantity panel and the operation box, clearing whichever one
    ''' receives the focus.
    ''' </summary>
    Private Sub set_quantita(ByVal bVis As Boolean)

        pnlQta.Visible = bVis
        If bVis Then
            Me.txtQta.Text = ""
            Me.txtQta.Focus()
        Else
            Me.txtOper.Text = ""
            Me.txtOper.Focus()
        End If

    End Sub

    Private Sub inizializza_quantita()

        txtQta.Text = ""
        txtQta.Focus()

    End Sub

    ''' <summary>
    ''' Offline, the association list is enabled with no check and True is returned. Online, it is
    ''' enabled only when ricerca_disposizione succeeds, and dsPrelev is not used after that.
    ''' </summary>
    Private Function test_disposizione_esistente() As Boolean

        Dim bPrelev As Boolean = True

        If bConnessione_LAN = False Then
            abilita_lista_associazione()
        Else
            Dim dsPrelev As New MovPalmDataSet
            If ricerca_disposizione(dsPrelev) = False Then

                MsgBox("La disposizione non esiste o non è prelevabile", _
                        MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Disposizione")
                bPrelev = False
            Else
                abilita_lista_associazione()
            End If
        End If

        Return bPrelev

    End Function

    Private Function ricerca_lista_disposizione() As Boolean

        Dim bPrelev As Boolean = True

        ' Offline, the user is warned but True is still returned, with an empty theoretical list,
        ' so picking can go on.
        If bConnessione_LAN = False Then
            MsgBox("Impossibile ricercare la lista di prelievo: è comunque possibile eseguire i prelievi", _
             MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Disposizione")
            riempi_lista_prelievo_teorico_vuota()

        Else
            Dim dsPrelev As New MovPalmDataSet
            If ricerca_disposizione(dsPrelev) = False Then
                MsgBox("La disposizione non esiste o non è prelevabile", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Disposizione")
                bPrelev = False
            Else
                ' Only reached when the search succeeded, so dsPrelev holds the disposition data
                ' used to fill the list.
                riempi_lista_prelievo_teorico(dsPrelev)

            End If
        End If
        Return bPrelev

    End Function

End Class
