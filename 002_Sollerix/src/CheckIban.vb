''' <summary>
''' IBAN check used by the customer card, the documents and the e-invoice export
''' (CheckIban.ValidateIBAN): country letters, two check digits, then the ISO 7064 mod 97 test.
''' </summary>
Public Class CheckIban

    ''' <summary>
    ''' True when the text is a well-formed IBAN (spaces are ignored), e.g.
    ''' "IT60 X054 2811 1010 0000 0123 456".
    ''' </summary>
    Public Shared Function ValidateIBAN(ByVal Iban As String) As Boolean
        Dim Testo As String = UCase(Replace(Iban, " ", ""))

        If Len(Testo) < 15 Or Len(Testo) > 34 Then Return False
        If Not (Char.IsLetter(Testo(0)) And Char.IsLetter(Testo(1)) And Char.IsDigit(Testo(2)) And Char.IsDigit(Testo(3))) Then Return False

        ' The first four characters go to the end; letters become 10..35; the number mod 97 is 1.
        Dim Riordinato As String = Mid(Testo, 5) & Left(Testo, 4)
        Dim Resto As Integer = 0
        For Each C As Char In Riordinato
            Dim Valore As Integer
            If C >= "0"c And C <= "9"c Then
                Valore = AscW(C) - AscW("0"c)
                Resto = (Resto * 10 + Valore) Mod 97
            ElseIf C >= "A"c And C <= "Z"c Then
                Valore = AscW(C) - AscW("A"c) + 10
                Resto = (Resto * 100 + Valore) Mod 97
            Else
                Return False
            End If
        Next
        Return Resto = 1
    End Function

End Class
