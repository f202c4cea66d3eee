' Copies program variables between TabellaVariabili and three INI files, one each for string,
' integer and double values, and checks the check character of Italian tax codes (codice fiscale)
' and VAT numbers (partita IVA). It also reads the custom field names for customer records and
' articles. The load direction clears the three INI files and refills them from the table. The
' save direction empties the table and refills it from the files inside one transaction. Both
' directions, like the field-name loader, use the shared ConnessioneDB, and they pass SQL text
' through the shared g_Comando. OttieniDatiVariabile hands each parsed name and value to the save
' routine through g_NomeVariabile and g_ValoreVariabile.
Imports System
Imports System.IO
Imports System.Math
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports ionic.Zip
Imports System.Web.HttpUtility
Imports ActiveReports
Imports ActiveReports.Viewer
Imports ActiveReports.Export.Pdf.Section
Imports ActiveReports.Document
Imports com.google.zxing
Imports com.google.zxing.datamatrix
Imports com.google.zxing.common
Imports Newtonsoft.Json

Partial Module FunzioniGenerali

    Public Sub CaricaVariabiliDaDBaIni()
        ' A failing query ends the sub and leaves the INI files as they are. With Resume Next, a
        ' failing file or write is skipped, and execution carries on with the next statement.
        On Error Resume Next
        Dim ComandoOleDB As New OleDbCommand
        ComandoOleDB = New OleDbCommand

        ' Only rows with Indice above zero are copied, so any row with a zero or negative Indice
        ' never reaches the INI files.
        g_Comando = "Select * FROM TabellaVariabili where Indice > 0 "
        ComandoOleDB.CommandText = g_Comando
        ComandoOleDB.Connection = ConnessioneDB
        Dim Lettore As OleDbDataReader = ComandoOleDB.ExecuteReader()
        ' If ExecuteReader fails under Resume Next, Lettore stays Nothing, and leaving here keeps
        ' the delete and the loop from running on a missing reader.
        If Lettore Is Nothing Then Exit Sub

        ' The files are deleted once the query has run, so that after the loop they hold only what the table holds.
        ' A row with several non-null value columns is written to each matching file.
        File.Delete(g_PercorsoFileIniVariabiliDouble)
        File.Delete(g_PercorsoFileIniVariabiliInteger)
        File.Delete(g_PercorsoFileIniVariabiliString)

        ' When the table has no rows, the three files have still been deleted, so the INI side
        ' ends up empty.
        If Lettore.HasRows Then
            While Lettore.Read()
                ' Each value column is checked for DBNull on its own, and the row's name and value
                ' are passed to the matching ScriviVar routine.
                If Not IsDBNull(Lettore("ValoreInteger")) Then
                    ScriviVarInteger(Lettore("NomeVariabile"), Lettore("ValoreInteger"))
                End If
                If Not IsDBNull(Lettore("ValoreDouble")) Then
                    ScriviVarDouble(Lettore("NomeVariabile"), Lettore("ValoreDouble"))
                End If
                If Not IsDBNull(Lettore("ValoreString")) Then
                    ScriviVarString(Lettore("NomeVariabile"), Lettore("ValoreString"))
                End If
            End While
        End If

        ' The reader is closed before the error mode is reset, because the connection is reused by
        ' the other routines in this module.
        Lettore.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The files are read in full first, then every row of TabellaVariabili is deleted and the rows
    ''' are rebuilt from the files, strings first, then integers, then doubles, all in one
    ''' transaction.
    ''' </summary>
    Public Sub SalvaVariabiliDaIniaDB() 'Fa l'opposto della partte nel caricaVariabiliDaDbaIni 
        On Error Resume Next
        Dim ComandoOleDB As New OleDbCommand
        ComandoOleDB = New OleDbCommand

        g_Comando = ""
        Dim StringaTotale As String

        ' Each file array starts empty, so a file that does not exist gives no inserts instead of
        ' a null array in the loops below.
        Dim FileChiocioleIni() As String = New String() {}
        Dim FileIntegerIni() As String = New String() {}
        Dim FileDoubleIni() As String = New String() {}

        If File.Exists(g_PercorsoFileIniVariabiliString) Then
            FileChiocioleIni = File.ReadAllLines(g_PercorsoFileIniVariabiliString)
        End If

        If File.Exists(g_PercorsoFileIniVariabiliInteger) Then
            FileIntegerIni = File.ReadAllLines(g_PercorsoFileIniVariabiliInteger)
        End If

        If File.Exists(g_PercorsoFileIniVariabiliDouble) Then
            FileDoubleIni = File.ReadAllLines(g_PercorsoFileIniVariabiliDouble)
        End If
        ' Under Resume Next a failed read sets Err, and stopping here keeps the table from being
        ' emptied when the file contents could not be loaded.
        If Err.Number <> 0 Then Exit Sub

        'ripulisco tutto
        Dim TransazioneTMP As OleDbTransaction = ConnessioneDB.BeginTransaction()
        ' Resume Next is still active, so a failed BeginTransaction leaves Nothing here, and the
        ' sub stops before touching the table.
        If TransazioneTMP Is Nothing Then Exit Sub
        ' From here on any error jumps to the rollback, which undoes the delete and any inserts
        ' made so far, so the table keeps its old rows.
        On Error GoTo AnnullaSalvataggio
        g_Comando = "DELETE from TabellaVariabili "
        ComandoOleDB.CommandText = g_Comando
        ComandoOleDB.Connection = ConnessioneDB
        ComandoOleDB.Transaction = TransazioneTMP
        ' The delete runs inside the transaction, so it becomes permanent only at the Commit at
        ' the end.
        ComandoOleDB.ExecuteNonQuery()
        ComandoOleDB.Dispose()
        'ripulisco tutto

        Dim StringaTMP As String

        StringaTotale = ""

        ' The local archive runs one INSERT per INI line, while the cloud branch joins all the
        ' INSERTs into one batch and sends it in a single call.
        If g_ArchivioinCloud = False Then

            'prima le stringhe
            If FileChiocioleIni.Length > 0 Then
                For Each StringaTMP In FileChiocioleIni
                    ' Section header lines and blank lines are skipped, and every other line is
                    ' treated as a name=value pair.
                    If StringaTMP <> "[VarString]" And StringaTMP <> "" Then
                        ' This sets g_NomeVariabile and g_ValoreVariabile, and both are empty if
                        ' the line has no "=" character.
                        OttieniDatiVariabile(StringaTMP)
                        g_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
                        g_Comando = g_Comando & "VALUES ("
                        g_Comando = g_Comando & "'" & ConvertiInStringa(g_NomeVariabile) & "',"
                        ' Names and string values go through ConvertiInStringa and are wrapped in
                        ' single quotes, so they are stored as text literals.
                        g_Comando = g_Comando & "'" & ConvertiInStringa(g_ValoreVariabile) & "'"
                        g_Comando = g_Comando & ")"
                        ComandoOleDB.CommandText = g_Comando
                        ComandoOleDB.Connection = ConnessioneDB
                        ComandoOleDB.Transaction = TransazioneTMP
                        ComandoOleDB.ExecuteNonQuery()
                        ComandoOleDB.Dispose()
                    End If
                Next
            End If

            If FileIntegerIni.Length > 0 Then
                For Each StringaTMP In FileIntegerIni
                    If StringaTMP <> "[VarInteger]" And StringaTMP <> "" Then
                        OttieniDatiVariabile(StringaTMP)
                        g_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
                        g_Comando = g_Comando & "VALUES ("
                        g_Comando = g_Comando & "'" & ConvertiInStringa(g_NomeVariabile) & "',"
                        ' Val reads the leading numeric part of the text, so "12abc" is stored as
                        ' 12 and a value with no leading number is stored as 0.
                        g_Comando = g_Comando & "" & Val(g_ValoreVariabile) & ""
                        g_Comando = g_Comando & ")"
                        ComandoOleDB.CommandText = g_Comando
                        ComandoOleDB.Connection = ConnessioneDB
                        ComandoOleDB.Transaction = TransazioneTMP
                        ComandoOleDB.ExecuteNonQuery()
                        ComandoOleDB.Dispose()
                    End If
                Next
            End If
            If FileDoubleIni.Length > 0 Then
                For Each StringaTMP In FileDoubleIni

                    If StringaTMP <> "[VarDouble]" And StringaTMP <> "" Then

                        OttieniDatiVariabile(StringaTMP)
                        g_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreDouble)"
                        g_Comando = g_Comando & "VALUES ("
                        g_Comando = g_Comando & "'" & ConvertiInStringa(g_NomeVariabile) & "',"
                        ' Double values go through ConvertiInNumero rather than Val before being
                        ' written into the statement text.
                        g_Comando = g_Comando & "" & ConvertiInNumero(g_ValoreVariabile) & ""
                        g_Comando = g_Comando & ")"
                        ComandoOleDB.CommandText = g_Comando
                        ComandoOleDB.Connection = ConnessioneDB
                        ComandoOleDB.Transaction = TransazioneTMP
                        ComandoOleDB.ExecuteNonQuery()
                        ComandoOleDB.Dispose()
                    End If
                Next
            End If
        Else 'versione cloud
            ' In the cloud branch each statement ends with ";" and is appended to StringaTotale
            ' instead of being run at once.
            If FileChiocioleIni.Length > 0 Then

                For Each StringaTMP In FileChiocioleIni
                    If StringaTMP <> "[VarString]" And StringaTMP <> "" Then
                        OttieniDatiVariabile(StringaTMP)
                        g_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreString)"
                        g_Comando = g_Comando & "VALUES ("
                        g_Comando = g_Comando & "'" & ConvertiInStringa(g_NomeVariabile) & "',"
                        g_Comando = g_Comando & "'" & ConvertiInStringa(g_ValoreVariabile) & "'"
                        g_Comando = g_Comando & ");"
                        StringaTotale = StringaTotale & g_Comando
                    End If
                Next
            End If

            If FileIntegerIni.Length > 0 Then
                For Each StringaTMP In FileIntegerIni
                    If StringaTMP <> "[VarInteger]" And StringaTMP <> "" Then
                        OttieniDatiVariabile(StringaTMP)
                        g_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreInteger)"
                        g_Comando = g_Comando & "VALUES ("
                        g_Comando = g_Comando & "'" & ConvertiInStringa(g_NomeVariabile) & "',"
                        g_Comando = g_Comando & "" & Val(g_ValoreVariabile) & ""
                        g_Comando = g_Comando & ");"
                        StringaTotale = StringaTotale & g_Comando
                    End If
                Next
            End If
            If FileDoubleIni.Length > 0 Then
                For Each StringaTMP In FileDoubleIni

                    If StringaTMP <> "[VarDouble]" And StringaTMP <> "" Then

                        OttieniDatiVariabile(StringaTMP)
                        g_Comando = "INSERT INTO TabellaVariabili (NomeVariabile, ValoreDouble)"
                        g_Comando = g_Comando & "VALUES ("
                        g_Comando = g_Comando & "'" & ConvertiInStringa(g_NomeVariabile) & "',"
                        g_Comando = g_Comando & "" & ConvertiInNumero(g_ValoreVariabile) & ""
                        g_Comando = g_Comando & ");"
                        StringaTotale = StringaTotale & g_Comando
                    End If
                Next
            End If

            ' If every file was missing or empty, no batch is sent, yet the DELETE above still
            ' commits, and the table is left empty.
            If g_ArchivioinCloud = True And Not StringaTotale = "" Then
                ' TraduciQueryPerSQL is applied once to the whole batch, after all three files
                ' have been appended.
                StringaTotale = TraduciQueryPerSQL(StringaTotale)
                ComandoOleDB.CommandText = StringaTotale
                ComandoOleDB.Connection = ConnessioneDB
                ComandoOleDB.Transaction = TransazioneTMP
                ComandoOleDB.ExecuteNonQuery()
                ComandoOleDB.Dispose()
            End If
        End If
        ' The delete and all inserts become permanent together only at this point.
        TransazioneTMP.Commit()
        On Error GoTo 0
        Exit Sub
AnnullaSalvataggio:
        ' This is reached from any error raised after the handler was set at the start of the
        ' transaction, and the rollback restores the rows that were there before the DELETE.
        TransazioneTMP.Rollback()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Splits a line at its first "=", so any later "=" stays in the value. For example, "A=B=C"
    ''' gives the name "A" and the value "B=C".
    ''' </summary>
    Public Sub OttieniDatiVariabile(ByVal StringaTMP As String)
        Dim IndiceTMP As Integer = 1
        Dim LunghezzaStringaTMP As Integer = Len(StringaTMP)
        For IndiceTMP = 1 To LunghezzaStringaTMP
            If Mid(StringaTMP, IndiceTMP, 1) = "=" Then
                ' Passing the full string length as the count simply takes the rest of the line,
                ' and a line ending in "=" gives an empty value.
                g_ValoreVariabile = Mid(StringaTMP, IndiceTMP + 1, Len(StringaTMP))
                g_NomeVariabile = Mid(StringaTMP, 1, IndiceTMP - 1)
                Exit Sub
            End If
        Next
        ' With no "=" both shared fields are cleared, so the caller never reuses a name or value
        ' from the previous line.
        g_ValoreVariabile = ""
        g_NomeVariabile = ""
    End Sub

    ''' <summary>
    ''' An empty code is accepted as valid, while any other length than 16 is rejected, and only
    ''' characters 1 to 15 feed the sum that gives the check letter in character 16.
    ''' </summary>
    Public Function ControllaCF(ByVal CF As String) As Boolean
        On Error Resume Next
        Dim CarattereTMP
        Dim Pari
        Dim Dispari
        Dim IndiceTMP
        Dim Somma
        ControllaCF = True
        If CF = "" Then
            Exit Function
        End If
        If Len(CF) <> 16 Then
            ControllaCF = False
            Exit Function
        End If
        ' The text is upper-cased first, so lowercase letters match the letter cases in the table
        ' below.
        CF = UCase(CF)

        ' per i caratteri nelle posizioni dispari
        Dispari = 0
        ' Characters 2, 4, ..., 14 add their digit value or their distance from "A". For example,
        ' "7" adds 7 and "C" adds 2.
        For IndiceTMP = 2 To 14 Step 2
            CarattereTMP = Mid(CF, IndiceTMP, 1)
            If "0" <= CarattereTMP And CarattereTMP <= "9" Then
                ' A character that is neither a digit nor a capital letter still adds its
                ' character code minus 65, which can be negative.
                Dispari = Dispari + Asc(CarattereTMP) - 48
            Else
                Dispari = Dispari + Asc(CarattereTMP) - 65
            End If
        Next

        'per i carratteri nelle posizioni pari
        Pari = 0
        ' Characters 1, 3, ..., 15 add the weight from this table, and any character not listed
        ' adds nothing.
        For IndiceTMP = 1 To 15 Step 2
            CarattereTMP = Mid(CF, IndiceTMP, 1)
            Select Case CarattereTMP
                Case "0"
                    Pari = Pari + 1
                Case "1"
                    Pari = Pari + 0
                Case "2"
                    Pari = Pari + 5
                Case "3"
                    Pari = Pari + 7
                Case "4"
                    Pari = Pari + 9
                Case "5"
                    Pari = Pari + 13
                Case "6"
                    Pari = Pari + 15
                Case "7"
                    Pari = Pari + 17
                Case "8"
                    Pari = Pari + 19
                Case "9"
                    Pari = Pari + 21
                Case "A"
                    Pari = Pari + 1
                Case "B"
                    Pari = Pari + 0
                Case "C"
                    Pari = Pari + 5
                Case "D"
                    Pari = Pari + 7
                Case "E"
                    Pari = Pari + 9
                Case "F"
                    Pari = Pari + 13
                Case "G"
                    Pari = Pari + 15
                Case "H"
                    Pari = Pari + 17
                Case "I"
                    Pari = Pari + 19
                Case "J"
                    Pari = Pari + 21
                Case "K"
                    Pari = Pari + 2
                Case "L"
                    Pari = Pari + 4
                Case "M"
                    Pari = Pari + 18
                Case "N"
                    Pari = Pari + 20
                Case "O"
                    Pari = Pari + 11
                Case "P"
                    Pari = Pari + 3
                Case "Q"
                    Pari = Pari + 6
                Case "R"
                    Pari = Pari + 8
                Case "S"
                    Pari = Pari + 12
                Case "T"
                    Pari = Pari + 14
                Case "U"
                    Pari = Pari + 16
                Case "V"
                    Pari = Pari + 10
                Case "W"
                    Pari = Pari + 22
                Case "X"
                    Pari = Pari + 25
                Case "Y"
                    Pari = Pari + 24
                Case "Z"
                    Pari = Pari + 23
            End Select
        Next

        Somma = (Dispari + Pari)
        ' The check letter is the sum modulo 26 counted from "A". For example, a sum of 57 gives
        ' 57 Mod 26 = 5, which is "F", and that must equal character 16.
        If Chr((Somma Mod 26) + 65) = Mid(CF, 16, 1) Then
            ControllaCF = True
        Else
            ControllaCF = False
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' An empty or all-blank value is accepted as valid, and a 13-character value keeps only
    ''' characters 3 to 13 before the 11-digit check.
    ''' </summary>
    Public Function ControllaPIVA(ByVal PIVA As String) As Boolean
        On Error Resume Next
        ' The array is indexed from 1 to 11 to follow the character positions, so element 0 is
        ' never used.
        Dim VUsoTMP(11) As Long
        Dim IndiceTMP As Long
        Dim SommaPariTMP As Long
        Dim SommaDispariTMP As Long

        PIVA = Trim(PIVA)

        If Trim(PIVA) = "" Then
            ControllaPIVA = True
            Exit Function
        End If

        If Len(PIVA) = 13 Then
            PIVA = Mid(PIVA, 3, 11)
        End If

        If Len(PIVA) <> 11 Then
            ControllaPIVA = False
            Exit Function
        End If

        For IndiceTMP = 1 To Len(PIVA)
            ' Val returns 0 for a non-digit, so a 0 from any character other than "0" marks the
            ' value as not all digits and rejects it.
            If Val(Mid(PIVA, IndiceTMP, 1)) = 0 And Mid(PIVA, IndiceTMP, 1) <> "0" Then
                ControllaPIVA = False
                Exit Function
            End If
        Next

        For IndiceTMP = 1 To 11
            VUsoTMP(IndiceTMP) = Val(Mid(PIVA, IndiceTMP, 1))
        Next

        ' Digits 1, 3, 5, 7 and 9 are added as they are.
        SommaDispariTMP = VUsoTMP(1) + VUsoTMP(3) + VUsoTMP(5) + VUsoTMP(7) + VUsoTMP(9)

        For IndiceTMP = 2 To 10 Step 2
            ' Digits 2, 4, ..., 10 are doubled, and 9 is taken off any result above 9. For
            ' example, 7 becomes 14 and then 5.
            SommaPariTMP = 2 * VUsoTMP(IndiceTMP)
            If SommaPariTMP > 9 Then
                SommaPariTMP = SommaPariTMP - 9
            End If
            SommaDispariTMP = SommaDispariTMP + SommaPariTMP
        Next
        ' The check digit is (10 - sum Mod 10) Mod 10. For example, a sum of 43 needs 7 as digit
        ' 11, and a sum of 40 needs 0, because the outer Mod turns the 10 into 0.
        ControllaPIVA = ((10 - (SommaDispariTMP Mod 10)) Mod 10) = VUsoTMP(11)
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Only the first row returned is used, and with no rows the global field names keep their
    ''' previous values. With no error handler here, a failed query or read raises to the caller.
    ''' </summary>
    Sub CaricaNomiCampi()

        Dim ComandoOleDB As New OleDbCommand
        ' This local g_Comando hides the shared one, so the query text here is not left in the
        ' shared variable the way it is in the other routines.
        Dim g_Comando As String

        g_Comando = "Select NomeCampo1, NomeCampo2, NomeCampo3, NomeCampo4, NomeCampo5, NomeCampo6, NomeCampo7, NomeCampo8, NomeCampo9, NomeCampo1Articoli, NomeCampo2Articoli, NomeCampo3Articoli, NomeCampo4Articoli FROM TabellaConfigurazioni where indice > 0 "
        ComandoOleDB.CommandText = g_Comando
        ComandoOleDB.Connection = ConnessioneDB
        Dim Lettore As OleDbDataReader = ComandoOleDB.ExecuteReader()

        If Lettore.HasRows Then
            Lettore.Read()
            g_NomeCampo1Anagrafica = Lettore("NomeCampo1")
            g_NomeCampo2Anagrafica = Lettore("NomeCampo2")
            g_NomeCampo3Anagrafica = Lettore("NomeCampo3")
            g_NomeCampo4Anagrafica = Lettore("NomeCampo4")
            g_NomeCampo5Anagrafica = Lettore("NomeCampo5")
            g_NomeCampo6Anagrafica = Lettore("NomeCampo6")
            g_NomeCampo7Anagrafica = Lettore("NomeCampo7")
            g_NomeCampo8Anagrafica = Lettore("NomeCampo8")
            g_NomeCampo9Anagrafica = Lettore("NomeCampo9")
            g_NomeCampo1Articolo = Lettore("NomeCampo1Articoli")
            g_NomeCampo2Articolo = Lettore("NomeCampo2Articoli")
            g_NomeCampo3Articolo = Lettore("NomeCampo3Articoli")
            g_NomeCampo4Articolo = Lettore("NomeCampo4Articoli")
        End If
        Lettore.Close()
    End Sub
End Module
