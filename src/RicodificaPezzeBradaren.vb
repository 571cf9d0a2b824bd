''' <summary>
''' Coding of piece numbers for a company whose Sistema.TipoPezza is "A" (alphanumeric pieces).
''' The coding is base 36 over the digits 0-9 and the letters A-Z, 6 characters wide, padded
''' with leading zeros: piece 0 is "000000", 35 is "00000Z", 36 is "000010".
''' codificaPezza(Integer) gives the code of a piece number; codificaPezza(String) turns such a
''' code back into the piece number. The two are each other's inverse.
''' </summary>
Module RicodificaPezzeBradaren

    Private Const CIFRE As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"

    Public Function codificaPezza(ByVal iPezza As Integer) As String
        Dim sCodice As String = ""
        Do
            sCodice = CIFRE.Chars(iPezza Mod 36) & sCodice
            iPezza \= 36
        Loop While iPezza > 0
        Return sCodice.PadLeft(6, "0"c)
    End Function

    Public Function codificaPezza(ByVal sCodice As String) As String
        Dim lPezza As Long = 0
        For Each c As Char In sCodice.Trim.ToUpper
            lPezza = lPezza * 36 + CIFRE.IndexOf(c)
        Next
        Return lPezza.ToString
    End Function

End Module
