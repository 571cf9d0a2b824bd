''' <summary>Pieces of a company with Sistema.TipoPezza "A": the base-36 coding and its inverse.</summary>
Public Class RicodificaPezzeTests

    <Fact>
    Public Sub Codifica_e_decodifica_sono_inverse()
        Assert.Equal("000000", codificaPezza(0))
        Assert.Equal("00000Z", codificaPezza(35))
        Assert.Equal("0000RT", codificaPezza(1001))
        For Each n As Integer In {1, 36, 1001, 46655, 46656, Integer.MaxValue}
            Assert.Equal(n.ToString, codificaPezza(codificaPezza(n)))
        Next
    End Sub

End Class
