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

End Class
