''' <summary>Etichette scatole (Frm_Etichetta).</summary>
Public Class EtichettaTests

    <Fact>
    Public Sub Etichette_scatole_con_stampante_e_copie()
        AvviaProgramma()
        ApriMovimento("Scatole", "Etichetta")
        Ui(Sub()
               Dim f = Aperto(Of Frm_Etichetta)()
               Assert.Equal("1", f.txtPrinter.Text)
               ' A copy count that is not a number is cleared and shows "Codice non numerico".
               Scansiona(f.txtCopie, "x")
               Assert.Equal("", f.txtCopie.Text)
               Scansiona(f.txtCopie, "3")
               ' 9999 is padded to eight digits in its message; the second 1003 is refused as
               ' already defined, so only one record is sent.
               Scansiona(f.txtOper, "9999")
               Scansiona(f.txtOper, "1003")
               Scansiona(f.txtOper, "1003")
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Codice non numerico"))
        Assert.True(Messaggio("Codice Scatole 00009999 non definito"))
        Assert.True(Messaggio("Scatola 1003 già definita"))
        Dim r = Ricevuti()
        Assert.Equal(1, r.Count)
        Assert.Equal("SL", Campo(r(0), 3) & Campo(r(0), 4))
        Assert.Equal("00001003", Campo(r(0), 21))
        ' Fields 45 and 46, two and four characters wide, read 01 and 0003: the printer 1 and the
        ' 3 copies set above.
        Assert.Equal("010003", Campo(r(0), 45) & Campo(r(0), 46))
    End Sub

End Class
