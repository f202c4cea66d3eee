' Checks whether a text value is one of a fixed list of two-letter codes and returns True or
' False, ignoring the case of the letters. The input is upper-cased once and then compared against
' literal codes in a single Select Case, with a flag carrying the answer back to the caller. No
' database, file or other shared state is touched, so calls can be made in any order and repeated
' freely.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System
Imports System.Security.Cryptography
Imports Newtonsoft.Json

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Returns True only when the upper-cased argument exactly equals one of the literal codes
    ''' listed in the Select Case. For example, "mi" becomes "MI", matches that branch and yields
    ''' True. Spaces are not trimmed, so "MI " or " mi" fall through to Case Else and yield False.
    ''' Input of any other length also yields False, because every listed code is exactly two
    ''' characters.
    ''' </summary>
    Public Function ControllaCorrettezzaProvincia(ByVal ProvinciaTMP As String) As Boolean

        Dim Provincia As String
        ' Starts as False, so the result is negative unless a matching branch sets it.
        Dim mCorretta As Boolean = False

        ' Upper-casing before the comparison is what makes lower-case and mixed-case input valid:
        ' "Rm" and "rm" both become "RM". Without this line only input already typed in capitals
        ' would match, because each Case literal is upper-case.
        Provincia = UCase(ProvinciaTMP)

        ' Each branch only sets the flag, so the order of the cases does not change the result. A
        ' new code can be added either as its own Case or in the comma list of an existing branch.
        Select Case Provincia
            Case "AG"
                mCorretta = True
            Case "AL"
                mCorretta = True
            Case "AN"
                mCorretta = True
            Case "AO"
                mCorretta = True
            Case "AQ"
                mCorretta = True
            Case "AR"
                mCorretta = True
            Case "AP"
                mCorretta = True
            Case "AT"
                mCorretta = True
            Case "AV"
                mCorretta = True
            Case "BA"
                mCorretta = True
            Case "BT"
                mCorretta = True
            Case "BL"
                mCorretta = True
            Case "BN"
                mCorretta = True
            Case "BG"
                mCorretta = True
            Case "BI"
                mCorretta = True
            Case "BO"
                mCorretta = True
            Case "BZ"
                mCorretta = True
            Case "BS"
                mCorretta = True
            Case "BR"
                mCorretta = True
            Case "CA"
                mCorretta = True
            Case "CL"
                mCorretta = True
            Case "CB"
                mCorretta = True
            Case "CI"
                mCorretta = True
            Case "CE"
                mCorretta = True
            Case "CT"
                mCorretta = True
            Case "CZ"
                mCorretta = True
            Case "CH"
                mCorretta = True
            Case "CO"
                mCorretta = True
            Case "CS"
                mCorretta = True
            Case "CR"
                mCorretta = True
            Case "KR"
                mCorretta = True
            Case "CN"
                mCorretta = True
            Case "EN"
                mCorretta = True
            Case "FM"
                mCorretta = True
            Case "FE"
                mCorretta = True
            Case "FI"
                mCorretta = True
            Case "FG"
                mCorretta = True
            ' Either of these two codes is accepted. A Case line with several literals matches
            ' when the value equals any one of them.
            Case "FC", "FO"
                mCorretta = True
            Case "FR"
                mCorretta = True
            Case "GE"
                mCorretta = True
            Case "GO"
                mCorretta = True
            Case "GR"
                mCorretta = True
            Case "IM"
                mCorretta = True
            Case "IS"
                mCorretta = True
            Case "SP"
                mCorretta = True
            Case "LT"
                mCorretta = True
            Case "LE"
                mCorretta = True
            Case "LC"
                mCorretta = True
            Case "LI"
                mCorretta = True
            Case "LO"
                mCorretta = True
            Case "LU"
                mCorretta = True
            Case "MC"
                mCorretta = True
            Case "MN"
                mCorretta = True
            Case "MS"
                mCorretta = True
            Case "MT"
                mCorretta = True
            Case "ME"
                mCorretta = True
            Case "MI"
                mCorretta = True
            Case "MO"
                mCorretta = True
            Case "MB"
                mCorretta = True
            Case "NA"
                mCorretta = True
            Case "NO"
                mCorretta = True
            Case "NU"
                mCorretta = True
            Case "OT"
                mCorretta = True
            Case "OR"
                mCorretta = True
            Case "PD"
                mCorretta = True
            Case "PA"
                mCorretta = True
            Case "PR"
                mCorretta = True
            Case "PV"
                mCorretta = True
            Case "PG"
                mCorretta = True
            ' As with the branch above, both listed codes count as valid.
            Case "PU", "PS"
                mCorretta = True
            Case "PE"
                mCorretta = True
            Case "PC"
                mCorretta = True
            Case "PI"
                mCorretta = True
            Case "PT"
                mCorretta = True
            Case "PN"
                mCorretta = True
            Case "PZ"
                mCorretta = True
            Case "PO"
                mCorretta = True
            Case "RG"
                mCorretta = True
            Case "RA"
                mCorretta = True
            Case "RC"
                mCorretta = True
            Case "RE"
                mCorretta = True
            Case "RI"
                mCorretta = True
            Case "RN"
                mCorretta = True
            Case "RM"
                mCorretta = True
            Case "RO"
                mCorretta = True
            Case "SA"
                mCorretta = True
            Case "VS"
                mCorretta = True
            Case "SS"
                mCorretta = True
            Case "SV"
                mCorretta = True
            Case "SI"
                mCorretta = True
            Case "SR"
                mCorretta = True
            Case "SO"
                mCorretta = True
            Case "SU"
                mCorretta = True
            Case "TA"
                mCorretta = True
            Case "TE"
                mCorretta = True
            Case "TR"
                mCorretta = True
            Case "TO"
                mCorretta = True
            Case "OG"
                mCorretta = True
            Case "TP"
                mCorretta = True
            Case "TN"
                mCorretta = True
            Case "TV"
                mCorretta = True
            Case "TS"
                mCorretta = True
            Case "UD"
                mCorretta = True
            Case "VA"
                mCorretta = True
            Case "VE"
                mCorretta = True
            Case "VB"
                mCorretta = True
            Case "VC"
                mCorretta = True
            Case "VR"
                mCorretta = True
            Case "VV"
                mCorretta = True
            Case "VI"
                mCorretta = True
            Case "VT"
                mCorretta = True
            ' Reached by the empty string, by any unlisted two-letter code, and by any value whose
            ' length is not two. The explicit False repeats the starting value, so the flag is
            ' False on this path whether or not this line is kept.
            Case Else
                mCorretta = False
        End Select

        ' Assigning to the function name sets the return value, which is the flag chosen by the
        ' Select Case above.
        ControllaCorrettezzaProvincia = mCorretta

    End Function

End Module
