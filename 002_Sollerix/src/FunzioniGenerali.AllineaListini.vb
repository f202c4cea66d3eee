' Recalculates the price pairs of articles in TabellaArticoli. There is one purchase pair and five
' sale pairs, and each pair holds a price without VAT and a price with VAT included. For each
' pair, one side is rebuilt from the other, and a flag for that pair picks the direction. The
' SELECT runs on the shared ConnessioneDB connection and can take one article, every article with
' a given VAT code, or every article. For each row it reads, the code runs six UPDATEs, one per
' pair, then a seventh that records which side of each pair was the source. It can also move the
' progress bar and label on F_RiallineamentoPrezziArticoli after each article.
Imports System.Data.OleDb
Imports ActiveReports.Document
Imports ActiveReports
Imports Microsoft.VisualBasic
Imports Newtonsoft
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Module FunzioniGenerali


    ''' <summary>
    ''' A positive SoloPerSingoloArticoloIndice takes priority over SoloPerCodiceIva. Each
    ''' Imponibile flag governs one pair. True means the price without VAT is the source and the
    ''' VAT-inclusive column is rewritten. False means the VAT-inclusive price is the source and the
    ''' taxable column is rewritten.
    ''' </summary>
    Public Sub AllineaListini(ByVal SoloPerCodiceIva As String, ByVal SoloPerSingoloArticoloIndice As Long, ByVal AggiornaProgressBar As Boolean, ByVal ImponibileAcquisto As Boolean, ByVal ImponibileVendita1 As Boolean, ByVal ImponibileVendita2 As Boolean, ByVal ImponibileVendita3 As Boolean, ByVal ImponibileVendita4 As Boolean, ByVal ImponibileVendita5 As Boolean)
        ' RecordSetInterno holds the SELECT. SQL_Update through SQL_Update5 each run one UPDATE
        ' per row, one per price pair, and SqlUpdate6 runs the flags UPDATE.
        Dim RecordSetInterno As New OleDbCommand
        Dim SQL_Update As New OleDbCommand
        Dim SQL_Update1 As New OleDbCommand
        Dim SQL_Update2 As New OleDbCommand
        Dim SQL_Update3 As New OleDbCommand
        Dim SQL_Update4 As New OleDbCommand
        Dim SQL_Update5 As New OleDbCommand
        Dim SqlUpdate6 As New OleDbCommand
        ' SqlCrea first holds the SELECT text. Inside the loop it is reused for each UPDATE and is
        ' fully overwritten before every execution.
        Dim SqlCrea As String
        Dim Letture As OleDbDataReader
        ' Indice counts rows read so far, so it is 1 for the first article. It is used only in the
        ' progress label.
        Dim Indice As Integer
        Dim NumeroTotaleArticoli As Integer
        ' PercentualeIva holds the divisor 1 + rate/100 used when VAT is removed. It is recomputed
        ' in every branch that uses it.
        Dim PercentualeIva As Double
        ' Example: index 57 with VAT code "22" selects only article 57, and the VAT code is
        ' ignored.
        If SoloPerSingoloArticoloIndice > 0 Then
            SqlCrea = "Select * from TabellaArticoli where indice = " & Val(SoloPerSingoloArticoloIndice) & " "
        Else
            If SoloPerCodiceIva <> "" Then
                ' The VAT code is passed through ConvertiInStringa and placed inside quotes,
                ' because CodiceIva is compared as text.
                SqlCrea = "Select * from TabellaArticoli where CodiceIva = '" & ConvertiInStringa(SoloPerCodiceIva) & "' "
            Else
                ' With no filter, every article with a positive Indice is selected. Rows with
                ' Indice 0 or below are never touched.
                SqlCrea = "Select * from TabellaArticoli where indice > 0 "
            End If
        End If
        Indice = 0
        ' The total is counted over all articles, even when a filter is active. With a VAT code
        ' filter the label can therefore read "Riallineamento articolo 3 di 500".
        NumeroTotaleArticoli = NumeroArticoli("Tutti")

        If AggiornaProgressBar = True Then
            ' The maximum comes from the same unfiltered count, and the value is reset to 0 so
            ' each run starts with an empty bar.
            F_RiallineamentoPrezziArticoli.ProgressBar1.Maximum = NumeroArticoli("Tutti")
            F_RiallineamentoPrezziArticoli.ProgressBar1.Value = 0
        End If

        RecordSetInterno.CommandText = SqlCrea
        RecordSetInterno.Connection = ConnessioneDB

        Letture = RecordSetInterno.ExecuteReader
        ' The Try covers only the reading loop, so the reader is closed even if one of the UPDATEs
        ' fails partway.
        Try
        ' If the SELECT returns no rows, nothing is updated and the progress bar stays at 0.
        If Letture.HasRows Then
            Do While Letture.Read()
                Indice = Indice + 1

                ' Purchase pair, forward direction: PrezzoAcquistoIvaInclusa is derived from
                ' PrezzoAcquisto and ValoreIva.
                If ImponibileAcquisto = True Then
                    If Not IsDBNull(Letture.Item("PrezzoAcquisto")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            ' A zero price is stored as Null, not as a zero VAT-inclusive price. A
                            ' Null price or a Null ValoreIva also gives Null.
                            If Letture.Item("PrezzoAcquisto") <> 0 Then
                                ' Str always formats with a period as the decimal separator,
                                ' whatever the regional settings, so the number stays a valid SQL
                                ' literal. AggiungiIva receives the price and the rate.
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = " & Str(AggiungiIva(Letture.Item("PrezzoAcquisto"), Letture.Item("ValoreIva"))) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                    End If
                Else
                    ' Purchase pair, reverse direction: PrezzoAcquisto is derived from the
                    ' VAT-inclusive price by dividing out the VAT.
                    If Not IsDBNull(Letture.Item("PrezzoAcquistoIvaInclusa")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            ' Example: ValoreIva 22 gives PercentualeIva 1.22, so an inclusive
                            ' price of 122 becomes 122 / 1.22 = 100. A rate of 0 gives a divisor
                            ' of 1, and the price is copied unchanged.
                            PercentualeIva = (1 + (Letture.Item("ValoreIva") / 100))
                            ' As in the forward branch, a zero source price produces Null in the
                            ' target column rather than zero.
                            If Letture.Item("PrezzoAcquistoIvaInclusa") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoAcquisto = " & Str(Letture.Item("PrezzoAcquistoIvaInclusa") / PercentualeIva) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & Letture.Item("Indice")
                    End If
                End If
                ' Every branch above assigns SqlCrea, so exactly one UPDATE runs per pair per row.
                ' The source-side column is never written.
                SQL_Update.CommandText = SqlCrea
                SQL_Update.Connection = ConnessioneDB
                SQL_Update.ExecuteNonQuery()
                SQL_Update.Dispose()


                ' Sale list 1 follows the purchase rules: a Null or zero price, or a Null VAT
                ' rate, leaves the target Null.
                If ImponibileVendita1 = True Then
                    If Not IsDBNull(Letture.Item("PrezzoVendita1")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            If Letture.Item("PrezzoVendita1") <> 0 Then
                                ' Forward case for list 1: PrezzoVendita1IvaInclusa is computed by
                                ' AggiungiIva and formatted with Str.
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = " & Str(AggiungiIva(Letture.Item("PrezzoVendita1"), Letture.Item("ValoreIva"))) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                    End If
                Else
                    ' Reverse case for list 1: PrezzoVendita1 is rebuilt by dividing the
                    ' VAT-inclusive price by 1 + rate/100.
                    If Not IsDBNull(Letture.Item("PrezzoVendita1IvaInclusa")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            PercentualeIva = (1 + (Letture.Item("ValoreIva") / 100))
                            If Letture.Item("PrezzoVendita1IvaInclusa") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita1 = " & Str(Letture.Item("PrezzoVendita1IvaInclusa") / PercentualeIva) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & Letture.Item("Indice")
                    End If
                End If
                ' This UPDATE runs before the next pair's text is built, because SqlCrea is reused
                ' for the next statement.
                SQL_Update1.CommandText = SqlCrea
                SQL_Update1.Connection = ConnessioneDB
                SQL_Update1.ExecuteNonQuery()
                SQL_Update1.Dispose()


                ' Sale list 2 uses the same forward and reverse rules, on PrezzoVendita2 and
                ' PrezzoVendita2IvaInclusa.
                If ImponibileVendita2 = True Then
                    If Not IsDBNull(Letture.Item("PrezzoVendita2")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            If Letture.Item("PrezzoVendita2") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = " & Str(AggiungiIva(Letture.Item("PrezzoVendita2"), Letture.Item("ValoreIva"))) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                    End If
                Else
                    ' Reverse case for list 2: for example, 61 at 22% VAT gives 61 / 1.22 = 50.
                    If Not IsDBNull(Letture.Item("PrezzoVendita2IvaInclusa")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            PercentualeIva = (1 + (Letture.Item("ValoreIva") / 100))
                            If Letture.Item("PrezzoVendita2IvaInclusa") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita2 = " & Str(Letture.Item("PrezzoVendita2IvaInclusa") / PercentualeIva) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & Letture.Item("Indice")
                    End If
                End If
                ' Executes the list 2 UPDATE for the current row before list 3 is built.
                SQL_Update2.CommandText = SqlCrea
                SQL_Update2.Connection = ConnessioneDB
                SQL_Update2.ExecuteNonQuery()
                SQL_Update2.Dispose()


                ' Sale list 3 uses the same rules, on PrezzoVendita3 and PrezzoVendita3IvaInclusa.
                If ImponibileVendita3 = True Then
                    If Not IsDBNull(Letture.Item("PrezzoVendita3")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            If Letture.Item("PrezzoVendita3") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = " & Str(AggiungiIva(Letture.Item("PrezzoVendita3"), Letture.Item("ValoreIva"))) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                    End If
                Else
                    ' Reverse case for list 3. A Null ValoreIva clears PrezzoVendita3 even when
                    ' the VAT-inclusive price is present.
                    If Not IsDBNull(Letture.Item("PrezzoVendita3IvaInclusa")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            PercentualeIva = (1 + (Letture.Item("ValoreIva") / 100))
                            If Letture.Item("PrezzoVendita3IvaInclusa") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita3 = " & Str(Letture.Item("PrezzoVendita3IvaInclusa") / PercentualeIva) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & Letture.Item("Indice")
                    End If
                End If
                ' Executes the list 3 UPDATE for the current row.
                SQL_Update3.CommandText = SqlCrea
                SQL_Update3.Connection = ConnessioneDB
                SQL_Update3.ExecuteNonQuery()
                SQL_Update3.Dispose()


                ' Sale list 4 uses the same rules, on PrezzoVendita4 and PrezzoVendita4IvaInclusa.
                If ImponibileVendita4 = True Then
                    If Not IsDBNull(Letture.Item("PrezzoVendita4")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            If Letture.Item("PrezzoVendita4") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = " & Str(AggiungiIva(Letture.Item("PrezzoVendita4"), Letture.Item("ValoreIva"))) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                    End If
                Else
                    ' Reverse case for list 4: the taxable price is rebuilt from the VAT-inclusive
                    ' price and the row's ValoreIva.
                    If Not IsDBNull(Letture.Item("PrezzoVendita4IvaInclusa")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            PercentualeIva = (1 + (Letture.Item("ValoreIva") / 100))
                            If Letture.Item("PrezzoVendita4IvaInclusa") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita4 = " & Str(Letture.Item("PrezzoVendita4IvaInclusa") / PercentualeIva) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & Letture.Item("Indice")
                    End If
                End If
                ' Executes the list 4 UPDATE for the current row.
                SQL_Update4.CommandText = SqlCrea
                SQL_Update4.Connection = ConnessioneDB
                SQL_Update4.ExecuteNonQuery()
                SQL_Update4.Dispose()


                ' Sale list 5 uses the same rules, on PrezzoVendita5 and PrezzoVendita5IvaInclusa.
                If ImponibileVendita5 = True Then
                    If Not IsDBNull(Letture.Item("PrezzoVendita5")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            If Letture.Item("PrezzoVendita5") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = " & Str(AggiungiIva(Letture.Item("PrezzoVendita5"), Letture.Item("ValoreIva"))) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & Letture.Item("Indice")
                    End If
                Else
                    ' Reverse case for list 5, using the same 1 + rate/100 divisor.
                    If Not IsDBNull(Letture.Item("PrezzoVendita5IvaInclusa")) Then
                        If Not IsDBNull(Letture.Item("ValoreIva")) Then
                            PercentualeIva = (1 + (Letture.Item("ValoreIva") / 100))
                            If Letture.Item("PrezzoVendita5IvaInclusa") <> 0 Then
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita5 = " & Str(Letture.Item("PrezzoVendita5IvaInclusa") / PercentualeIva) & " Where Indice = " & Letture.Item("Indice")
                            Else
                                SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & Letture.Item("Indice")
                            End If
                        Else
                            SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & Letture.Item("Indice")
                        End If
                    Else
                        SqlCrea = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & Letture.Item("Indice")
                    End If
                End If
                ' Executes the list 5 UPDATE. This is the last price UPDATE before the flags are
                ' written.
                SQL_Update5.CommandText = SqlCrea
                SQL_Update5.Connection = ConnessioneDB
                SQL_Update5.ExecuteNonQuery()
                SQL_Update5.Dispose()


                ' Records, for each pair, which side was used as the source. The plain flag is 1
                ' when the price without VAT was the input, and the Ivato flag is 1 when the
                ' VAT-inclusive price was. In every pair exactly one of the two is 1.
                SqlCrea = "UPDATE TabellaArticoli SET "
                ' Each fragment ends with ", " so the next pair can be appended directly.
                If ImponibileAcquisto = True Then SqlCrea = SqlCrea & "PredefinitoAcquisto = 1, PredefinitoAcquistoIvato = 0, " Else SqlCrea = SqlCrea & "PredefinitoAcquisto = 0, PredefinitoAcquistoIvato = 1, "
                If ImponibileVendita1 = True Then SqlCrea = SqlCrea & "PredefinitoVendita1 = 1, PredefinitoVendita1Ivato = 0, " Else SqlCrea = SqlCrea & "PredefinitoVendita1 = 0, PredefinitoVendita1Ivato = 1, "
                If ImponibileVendita2 = True Then SqlCrea = SqlCrea & "PredefinitoVendita2 = 1, PredefinitoVendita2Ivato = 0, " Else SqlCrea = SqlCrea & "PredefinitoVendita2 = 0, PredefinitoVendita2Ivato = 1, "
                If ImponibileVendita3 = True Then SqlCrea = SqlCrea & "PredefinitoVendita3 = 1, PredefinitoVendita3Ivato = 0, " Else SqlCrea = SqlCrea & "PredefinitoVendita3 = 0, PredefinitoVendita3Ivato = 1, "
                If ImponibileVendita4 = True Then SqlCrea = SqlCrea & "PredefinitoVendita4 = 1, PredefinitoVendita4Ivato = 0, " Else SqlCrea = SqlCrea & "PredefinitoVendita4 = 0, PredefinitoVendita4Ivato = 1, "
                ' The last fragment has no trailing comma because the WHERE clause follows
                ' immediately. Any pair added after it must move the comma.
                If ImponibileVendita5 = True Then SqlCrea = SqlCrea & "PredefinitoVendita5 = 1, PredefinitoVendita5Ivato = 0 " Else SqlCrea = SqlCrea & "PredefinitoVendita5 = 0, PredefinitoVendita5Ivato = 1 "
                ' All seven UPDATEs for an article target the row by the Indice read from the
                ' current reader row.
                SqlCrea = SqlCrea & "Where Indice = " & Letture.Item("Indice")
                SqlUpdate6.CommandText = SqlCrea
                SqlUpdate6.Connection = ConnessioneDB
                SqlUpdate6.ExecuteNonQuery()
                SqlUpdate6.Dispose()

                ' The bar advances by one for each article processed, whichever filter is active.
                If AggiornaProgressBar = True Then
                    F_RiallineamentoPrezziArticoli.ProgressBar1.Value = F_RiallineamentoPrezziArticoli.ProgressBar1.Value + 1
                    ' Indice is the count of rows read, and NumeroTotaleArticoli is the unfiltered
                    ' total set before the loop.
                    F_RiallineamentoPrezziArticoli.LabelArticoli.Text = "Riallineamento articolo " & Indice & " di " & NumeroTotaleArticoli
                    ' Refresh repaints the form so the bar and label visibly change while this
                    ' synchronous loop runs.
                    F_RiallineamentoPrezziArticoli.Refresh()
                End If

            Loop
        End If
        Finally
        ' Closing the reader here releases it on both normal completion and failure. Any exception
        ' from an UPDATE still propagates to the caller.
        Letture.Close()
        End Try
    End Sub

End Module
