Public Class Frm_attesa

    Dim ivalue As Integer
    Public Sub attesa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ScaleForm(Me)

        ' Load runs before the form is shown, so it is shown and painted here before the slow
        ' loading starts.
        Me.Visible = True
        Me.Show()
        Application.DoEvents()
        abilita_attesa(True)
        ' The loading starts once the form is on the screen, so its progress bar is seen.
        BeginInvoke(New MethodInvoker(AddressOf inizializza))

    End Sub

    ''' <summary>
    ''' funzione che abilita e disabilita gli oggetti della progress bar
    ''' </summary>
    ''' <param name="tipo">False per disabilitare, True per abilitare gli elementi</param>
    ''' <remarks></remarks>
    Public Sub abilita_attesa(ByVal tipo As Boolean)
        TitoloLoad.Enabled = tipo
        Car_fine.Enabled = tipo
    End Sub

    ''' <summary>
    ''' funzione che ingrandisce il valore massimo ed incrementa il valore corrente della progress bar
    ''' </summary>
    ''' <param name="ivalue">incremento da applicare</param>
    ''' <remarks></remarks>
    Public Sub aumenta(ByVal ivalue As Integer)
        Try
            ' Maximum is raised before Value so Value never passes it; e.g. Maximum 100 and Value
            ' 100 with aumenta(5) give 105 and 105. Any exception is ignored.
            Attesa_Bar.Maximum = Attesa_Bar.Maximum + ivalue
            Attesa_Bar.Value = Attesa_Bar.Value + ivalue
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' procedura che imposta il valore massimo della progress bar
    ''' </summary>
    ''' <param name="num">imposta il valore massimo della progress bar </param>
    ''' <remarks></remarks>
    Public Sub def_max(ByVal num As Integer)
        Attesa_Bar.Maximum = num
    End Sub
    ''' <summary>
    '''  funzione che inizializza le varibili e la barra della finestra
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub inizializza()

        Attesa_Bar.Minimum = 0
        Attesa_Bar.Maximum = 100
        Attesa_Bar.Value = 0
        TitoloLoad.Visible = True
        Car_fine.Visible = False
        Application.DoEvents()
        bOpImporta = False
        ' -1 means no error code has been set yet.
        iTipoErrore = -1

        If leggi_file_config() = False Then GoTo uscita

        If leggi_file_sdf() = False Then GoTo uscita
        apri_file_log()

        inizializza_RDA()
        If test_invioDatiBradaren() = False Then
            MsgBox("Attenzione: ci sono record da inviare a Bradaren")
        End If

        ' Code 4 skips both counts.
        If iTipoErrore = 4 Then GoTo uscita

        leggi_numero_operazioni()
        If iTipoErrore = 6 Then GoTo uscita

        leggi_numero_movimenti()

uscita:
        ' This runs on every path, early exits included, so the bar always ends full.
        Attesa_Bar.Value = Attesa_Bar.Maximum
        TitoloLoad.Visible = False
        Car_fine.Visible = True

        ' Only bOpImporta True opens Frm_Utente; codes 2 to 6, error 28022 or a failed system
        ' result close the form as fatal.
        If bOpImporta = False Then
            If iTipoErrore = 2 Or iTipoErrore = 3 Or iTipoErrore = 4 Or iTipoErrore = 6 Or iTipoErrore = 5 _
            Or Numero_errore = 28022 Or bRisultato_sistema = False Then
                MsgBox("Errore fatale " & CStr(iTipoErrore), MsgBoxStyle.Critical)
                Me.Close()
                Exit Sub
            Else
                If bRisultato_sistema = True Then
                    MsgBox("Aggiornamento dei dati non riuscito, errore sulla sincronizzazione", MsgBoxStyle.Critical, "Sincronizzazione dati")
                End If
            End If
        Else
            Frm_Utente.Visible = True
            Me.Close()
        End If

    End Sub
End Class
