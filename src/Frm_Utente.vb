' Startup and entry form for a user name and password. On load it scales itself and blocks on a
' modal wait dialog. If that wait reports an error, it closes and shuts the program down.
' Otherwise it clears the fields and fills the date and info labels. OK hands off to
' cerca_profilo, and the sync button runs prova_sincronizza at most while bprova_sincronizza is
' unset.
Option Explicit On
Option Strict On
Imports System.Runtime.InteropServices
Public Class Frm_Utente

    ''' <summary>
    ''' Native declarations from the Windows CE core library, with window handles typed as Integer.
    ''' </summary>
    Public Declare Function FindWindow Lib "coredll.dll" (ByVal className As String, ByVal windowName As String) As Integer
    Public Declare Function ShowWindow Lib "coredll.dll" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Public Declare Function EnableWindow Lib "coredll.dll" (ByVal hwnd As Integer, ByVal bEnable As Boolean) As Integer

    Private Sub Frm_Utente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Call ScaleForm(Me)
            ok.Focus()
            ' ShowDialog blocks until the wait form closes, so the error test below sees its final
            ' outcome.
            Fr_attesa.ShowDialog()

            ' Exit Sub after shutdown keeps the field and label setup from running on a closed
            ' form.
            If test_Errore_attesa() Then
                Me.Close()
                chiusura_programma(False)
                Exit Sub
            End If
            lblData.Text = Now.ToString
            Call inizializza()
            inizializza_variabili_globali()
            lblInfo.Text = trova_lblInfo()
        Catch ex As Exception
            MsgBox("LoadUtente: " & ex.ToString)
        End Try
    End Sub

    Public Sub inizializza()
        User.Text = ""
        Pass.Text = ""
        User.Focus()
    End Sub

    Private Sub ok_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ok.Click
        ' The sync button is enabled by any OK press, even one rejected for an empty user.
        Sincronizza.Enabled = True
        ' Only the user name is checked, so an empty password still reaches cerca_profilo.
        If User.Text <> "" Then
            cerca_profilo()
        Else
            MsgBox("Inserire utente e password", MsgBoxStyle.Exclamation, "Errore inserimento dati")
            User.Focus()
        End If
    End Sub

    Private Sub Frm_Utente_KeyPress( _
   ByVal sender As Object, _
   ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Enter moves focus from user to password to OK; this form-level handler
        ' relies on KeyPreview being on.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Enter on any other control, including OK itself, is ignored here.
            If User.Focused Then
                Pass.Focus()
            ElseIf Pass.Focused Then
                ok.Focus()
            End If
        End If

    End Sub

    Private Sub Sincronizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sincronizza.Click
        If bprova_sincronizza Then
            MsgBox("Aggiornamento profilo utente già eseguito", MsgBoxStyle.Exclamation, "Sincronizzazione dati")
        Else
            prova_sincronizza()
        End If
    End Sub

    Private Sub picShutdown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picShutdown.Click
        ' This passes True, whereas the load-failure path passes False.
        chiusura_programma(True)
    End Sub

End Class
