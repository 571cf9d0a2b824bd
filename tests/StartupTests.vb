Imports System.IO

''' <summary>A1 start-up, A2 login, A3 download of the user data.</summary>
Public Class StartupTests

    <Fact>
    Public Sub Avvio_con_db_vuoto_importa_tutto_e_apre_il_login()
        AvviaProgramma(nuovoDb:=True)
        Ui(Sub()
               Dim f = Global.MovMag.My.MyProject.Forms.Frm_Utente
               Assert.True(f.Visible)
               Assert.NotEqual("Info", f.lblInfo.Text)
               Assert.True(bOpImporta)
           End Sub)
        Assert.True(File.Exists("/configurazione/MovMag.sdf"))
        Assert.True(max_num_operazioni >= 9)
        Assert.Equal("001", Sys.sDitta)
    End Sub

    <Fact>
    Public Sub Login_vuoto_sconosciuto_e_menu_fino_al_movimento()
        AvviaProgramma()
        Login("", "")
        Assert.True(Messaggio("Inserire utente e password"))
        Risposte.Enqueue(DialogResult.No)
        Login("NESSUNO", "x")
        Assert.True(Messaggio("Utente non trovato"))
        ApriMovimento("Pezze", "Inventario")
        Ui(Sub() Assert.NotNull(Aperto(Of Frm_Inventario)()))
    End Sub

    <Fact>
    Public Sub Utente_con_una_operazione_e_un_movimento_apre_il_form()
        AvviaProgramma()
        Login("UNO", "2")
        Ui(Sub()
               Assert.Null(Aperto(Of Frm_Menu_operazioni)())
               Assert.NotNull(Aperto(Of Frm_Inventario)())
           End Sub)
    End Sub

End Class
