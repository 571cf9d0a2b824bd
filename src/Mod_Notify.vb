''' <summary>
''' Tracks LAN connection transitions: Cambio_stato_Conn compares stato_conn with stato_conn_prec,
''' updates bConnessione_LAN on a change, and sets bNotification_Close through Close_Notification if
''' it was False.
''' </summary>
Module Mod_Notify

    Sub Close_Notification()
        bNotification_Close = True
    End Sub
    Sub Cambio_stato_Conn()

        Dim bCambio_stato As Boolean

        System.Windows.Forms.Application.DoEvents()

        bCambio_stato = False

        'Connessione LAN FuoriRete -> InRete
        If stato_conn And Not stato_conn_prec Then
            bConnessione_LAN = True

            bCambio_stato = True

        End If
        'Connessione LAN InRete -> FuoriRete
        If Not stato_conn And stato_conn_prec Then
            bConnessione_LAN = False

            bCambio_stato = True
        End If

        ' An unchanged state leaves all flags untouched; stato_conn_prec is not updated here.
        If bCambio_stato Then
            If bNotification_Close = False Then
                Close_Notification()
            End If

            System.Windows.Forms.Application.DoEvents()

        End If

        Return

    End Sub

End Module
