''' <summary>
''' Builds the Italian fiscal code (codice fiscale) of a person from surname, name, birth date,
''' cadastral code of the birthplace and sex, by the rules of the fiscal code: three letters of
''' the surname, three of the name, year, month letter, day (plus 40 for women), cadastral code
''' and the check letter. Used by F_SchedaAnagrafica.CalcolaCF_Click.
''' </summary>
Public Class CodiceFiscale

    Private ReadOnly Cognome As String
    Private ReadOnly Nome As String
    Private ReadOnly DataNascita As Date
    Private ReadOnly CodiceCatastale As String
    Private ReadOnly Sesso As String

    Private Const LettereMese As String = "ABCDEHLMPRST"
    ' Values of the characters in odd positions (1st, 3rd, ...), for 0-9 then A-Z.
    Private Shared ReadOnly ValoriDispari() As Integer = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21,
        1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}

    Public Sub New(ByVal Cognome As String, ByVal Nome As String, ByVal DataNascita As Date, ByVal CodiceCatastale As String, ByVal Sesso As String)
        Me.Cognome = Cognome
        Me.Nome = Nome
        Me.DataNascita = DataNascita
        Me.CodiceCatastale = CodiceCatastale
        Me.Sesso = Sesso
    End Sub

    ''' <summary>
    ''' Returns the 16-character code. Sesso is "M" or "F".
    ''' </summary>
    Public Function calcolaCF(ByVal Cognome As String, ByVal Nome As String, ByVal DataNascita As Date, ByVal Sesso As String, ByVal CodiceCatastale As String) As String
        Dim Codice As String
        Dim Giorno As Integer = DataNascita.Day

        If UCase(Sesso) = "F" Then Giorno = Giorno + 40

        Codice = ParteCognome(Cognome) & ParteNome(Nome) &
                 Right(CStr(DataNascita.Year), 2) &
                 Mid(LettereMese, DataNascita.Month, 1) &
                 Giorno.ToString("00") &
                 UCase(Trim(CodiceCatastale))

        Return Codice & CarattereControllo(Codice)
    End Function

    ' Letters only, upper case, accents removed (e.g. "D'Àmico" gives "DAMICO").
    Private Shared Function SoloLettere(ByVal Testo As String) As String
        Dim Normale As String = UCase(Testo).Normalize(System.Text.NormalizationForm.FormD)
        Dim Risultato As New System.Text.StringBuilder
        For Each C As Char In Normale
            If C >= "A"c And C <= "Z"c Then Risultato.Append(C)
        Next
        Return Risultato.ToString
    End Function

    Private Shared Function Consonanti(ByVal Testo As String) As String
        Dim Risultato As String = ""
        For Each C As Char In Testo
            If "AEIOU".IndexOf(C) < 0 Then Risultato &= C
        Next
        Return Risultato
    End Function

    Private Shared Function Vocali(ByVal Testo As String) As String
        Dim Risultato As String = ""
        For Each C As Char In Testo
            If "AEIOU".IndexOf(C) >= 0 Then Risultato &= C
        Next
        Return Risultato
    End Function

    ' Surname: consonants, then vowels, then X up to three letters.
    Private Shared Function ParteCognome(ByVal Cognome As String) As String
        Dim Lettere As String = SoloLettere(Cognome)
        Return Left(Consonanti(Lettere) & Vocali(Lettere) & "XXX", 3)
    End Function

    ' Name: with four or more consonants the 1st, 3rd and 4th; otherwise as the surname.
    Private Shared Function ParteNome(ByVal Nome As String) As String
        Dim Lettere As String = SoloLettere(Nome)
        Dim Cons As String = Consonanti(Lettere)
        If Len(Cons) >= 4 Then Return Mid(Cons, 1, 1) & Mid(Cons, 3, 1) & Mid(Cons, 4, 1)
        Return Left(Cons & Vocali(Lettere) & "XXX", 3)
    End Function

    ' Check letter over the first 15 characters: odd positions use ValoriDispari, even positions
    ' count digits 0-9 and letters A-Z as 0-25; the sum modulo 26 gives the letter.
    Private Shared Function CarattereControllo(ByVal Codice As String) As String
        Dim Somma As Integer = 0
        For i As Integer = 0 To 14
            Dim C As Char = Codice(i)
            Dim Posizione As Integer
            If Char.IsDigit(C) Then
                Posizione = AscW(C) - AscW("0"c)
            Else
                Posizione = 10 + AscW(C) - AscW("A"c)
            End If
            If i Mod 2 = 0 Then
                Somma += ValoriDispari(Posizione)
            Else
                Somma += IIf(Char.IsDigit(C), Posizione, Posizione - 10)
            End If
        Next
        Return ChrW(AscW("A"c) + Somma Mod 26)
    End Function

End Class
