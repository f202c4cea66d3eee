' Recomputes the VAT-inclusive price columns of article rows from their net prices and VAT value.
' It can work on one article, on one VAT code, or on every article with a positive index. A count
' query first sizes the optional progress display. A reader then walks the selected rows. For each
' row it issues six single-column price updates and one update that resets the default-price
' flags. All statements run on the shared ConnessioneDB connection, and the form
' F_RiallineamentoPrezziArticoli is touched only when the caller asks for progress.
Imports System.Web
Imports Newtonsoft.Json
Imports System.Drawing
Imports System.Drawing.Printing
Partial Module FunzioniGenerali

#Region "associazioni articoli IvaInclusa"

    ''' <summary>
    ''' Scope precedence: a positive SoloPerSingoloArticoloIndice wins, then a non-empty
    ''' SoloPerCodiceIva, else all rows with indice &gt; 0. For example (15, "X", False) ignores the
    ''' code and selects only indice 15, while (0, "", True) processes the whole table and shows
    ''' progress.
    ''' </summary>
    Public Sub AllineaPrezziIvaInclusa(ByVal SoloPerCodiceIva As String, ByVal SoloPerSingoloArticoloIndice As Long, ByVal AggiornaProgressBar As Boolean)
        Dim Ccomm As New OleDb.OleDbCommand
        Dim Ccomm1 As New OleDb.OleDbCommand
        Dim Ccomm2 As New OleDb.OleDbCommand
        Dim Ccomm3 As New OleDb.OleDbCommand
        Dim Ccomm4 As New OleDb.OleDbCommand
        Dim Ccomm5 As New OleDb.OleDbCommand
        Dim Ccomm6 As New OleDb.OleDbCommand
        Dim Ccomm7 As New OleDb.OleDbCommand
        Dim StringaSql As String
        Dim RsArticoli As OleDb.OleDbDataReader
        Dim Corrente As Integer
        Dim Totale As Integer

        If SoloPerSingoloArticoloIndice > 0 Then
            StringaSql = "Select * from TabellaArticoli where indice = " & Val(SoloPerSingoloArticoloIndice) & " "
        Else
            If SoloPerCodiceIva <> "" Then
                ' The VAT code passes through ConvertiInStringa before being quoted into the WHERE
                ' clause. This same string later feeds the count query, so both queries share the
                ' filter.
                StringaSql = "Select * from TabellaArticoli where CodiceIva = '" & ConvertiInStringa(SoloPerCodiceIva) & "' "
            Else
                StringaSql = "Select * from TabellaArticoli where indice > 0 "
            End If
        End If
        Corrente = 0
        ' Totale and the bar maximum count the rows of the scope chosen above. Corrente counts
        ' only the rows actually read in this run.
        Ccomm2.CommandText = Replace(StringaSql, "Select *", "Select Count(*)", 1, 1)
        Ccomm2.Connection = ConnessioneDB
        Totale = CInt(Ccomm2.ExecuteScalar)
        Ccomm2.Dispose()
        If AggiornaProgressBar = True Then
            ' Maximum is set before Value is reset, and Value later grows by one per row read. The
            ' bar therefore ends full only if the row set did not change between the count and the
            ' read.
            F_RiallineamentoPrezziArticoli.ProgressBar1.Maximum = Totale
            F_RiallineamentoPrezziArticoli.ProgressBar1.Value = 0
        End If
        Ccomm.CommandText = StringaSql
        Ccomm.Connection = ConnessioneDB
        ' The reader stays open for the whole loop while the update commands execute on the same
        ' ConnessioneDB connection. It is closed only after the last row.
        RsArticoli = Ccomm.ExecuteReader
        ' With an empty scope the loop is skipped, so no update runs, the bar stays at 0 and the
        ' label text is left unchanged.
        If RsArticoli.HasRows Then
            Do While RsArticoli.Read
                Corrente = Corrente + 1
                ' Every price column follows the same three-way rule. A null price, a null
                ' ValoreIva or a zero price stores Null in the matching IvaInclusa column.
                ' Otherwise the column gets AggiungiIva(price, ValoreIva).
                If Not IsDBNull(RsArticoli.Item("PrezzoAcquisto")) Then
                    If Not IsDBNull(RsArticoli.Item("ValoreIva")) Then
                        ' The Object item is compared late-bound with 0, so a stored zero price is
                        ' treated the same as a missing one.
                        If RsArticoli.Item("PrezzoAcquisto") <> 0 Then
                            ' Str always writes a period as the decimal separator whatever the
                            ' current culture, which keeps the SQL literal numeric. For example
                            ' 12.5 becomes " 12.5", with Str's leading space for non-negative
                            ' values.
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = " & Str(AggiungiIva(RsArticoli.Item("PrezzoAcquisto"), RsArticoli.Item("ValoreIva"))) & " Where Indice = " & RsArticoli.Item("Indice")
                        Else
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                        End If
                    Else
                        StringaSql = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                    End If
                Else
                    StringaSql = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                End If
                ' Ccomm1 is reused for all six price updates, so CommandText and Connection are
                ' reassigned before each ExecuteNonQuery.
                Ccomm1.CommandText = StringaSql
                Ccomm1.Connection = ConnessioneDB
                Ccomm1.ExecuteNonQuery()
                Ccomm1.Dispose()

                ' Same rule as the purchase price, applied to the first sale price and its
                ' VAT-inclusive column.
                If Not IsDBNull(RsArticoli.Item("PrezzoVendita1")) Then
                    If Not IsDBNull(RsArticoli.Item("ValoreIva")) Then
                        If RsArticoli.Item("PrezzoVendita1") <> 0 Then
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = " & Str(AggiungiIva(RsArticoli.Item("PrezzoVendita1"), RsArticoli.Item("ValoreIva"))) & " Where Indice = " & RsArticoli.Item("Indice")
                        Else
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                        End If
                    Else
                        StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                    End If
                Else
                    StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                End If
                Ccomm1.CommandText = StringaSql
                Ccomm1.Connection = ConnessioneDB
                Ccomm1.ExecuteNonQuery()
                Ccomm1.Dispose()

                ' Second sale price: same null/zero handling, with one separate UPDATE per column
                ' rather than one combined statement.
                If Not IsDBNull(RsArticoli.Item("PrezzoVendita2")) Then
                    If Not IsDBNull(RsArticoli.Item("ValoreIva")) Then
                        If RsArticoli.Item("PrezzoVendita2") <> 0 Then
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = " & Str(AggiungiIva(RsArticoli.Item("PrezzoVendita2"), RsArticoli.Item("ValoreIva"))) & " Where Indice = " & RsArticoli.Item("Indice")
                        Else
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                        End If
                    Else
                        StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                    End If
                Else
                    StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                End If
                Ccomm1.CommandText = StringaSql
                Ccomm1.Connection = ConnessioneDB
                Ccomm1.ExecuteNonQuery()
                Ccomm1.Dispose()

                ' Third sale price, handled identically.
                If Not IsDBNull(RsArticoli.Item("PrezzoVendita3")) Then
                    If Not IsDBNull(RsArticoli.Item("ValoreIva")) Then
                        If RsArticoli.Item("PrezzoVendita3") <> 0 Then
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = " & Str(AggiungiIva(RsArticoli.Item("PrezzoVendita3"), RsArticoli.Item("ValoreIva"))) & " Where Indice = " & RsArticoli.Item("Indice")
                        Else
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                        End If
                    Else
                        StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                    End If
                Else
                    StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                End If
                Ccomm1.CommandText = StringaSql
                Ccomm1.Connection = ConnessioneDB
                Ccomm1.ExecuteNonQuery()
                Ccomm1.Dispose()

                ' Fourth sale price, handled identically.
                If Not IsDBNull(RsArticoli.Item("PrezzoVendita4")) Then
                    If Not IsDBNull(RsArticoli.Item("ValoreIva")) Then
                        If RsArticoli.Item("PrezzoVendita4") <> 0 Then
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = " & Str(AggiungiIva(RsArticoli.Item("PrezzoVendita4"), RsArticoli.Item("ValoreIva"))) & " Where Indice = " & RsArticoli.Item("Indice")
                        Else
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                        End If
                    Else
                        StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                    End If
                Else
                    StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                End If
                Ccomm1.CommandText = StringaSql
                Ccomm1.Connection = ConnessioneDB
                Ccomm1.ExecuteNonQuery()
                Ccomm1.Dispose()

                ' Fifth and last sale price column, handled identically.
                If Not IsDBNull(RsArticoli.Item("PrezzoVendita5")) Then
                    If Not IsDBNull(RsArticoli.Item("ValoreIva")) Then
                        If RsArticoli.Item("PrezzoVendita5") <> 0 Then
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = " & Str(AggiungiIva(RsArticoli.Item("PrezzoVendita5"), RsArticoli.Item("ValoreIva"))) & " Where Indice = " & RsArticoli.Item("Indice")
                        Else
                            StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                        End If
                    Else
                        StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                    End If
                Else
                    StringaSql = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & RsArticoli.Item("Indice")
                End If
                Ccomm1.CommandText = StringaSql
                Ccomm1.Connection = ConnessioneDB
                Ccomm1.ExecuteNonQuery()
                Ccomm1.Dispose()

                ' After the six price updates, every Predefinito flag is set to 1 and each Ivato
                ' counterpart to 0 for this row. This happens unconditionally, even when all its
                ' IvaInclusa prices were just set to Null.
                StringaSql = "UPDATE TabellaArticoli SET PredefinitoAcquisto = 1, PredefinitoAcquistoIvato = 0, PredefinitoVendita1 = 1, PredefinitoVendita1Ivato = 0, PredefinitoVendita2 = 1, PredefinitoVendita2Ivato = 0, PredefinitoVendita3 = 1, PredefinitoVendita3Ivato = 0, PredefinitoVendita4 = 1, PredefinitoVendita4Ivato = 0, PredefinitoVendita5 = 1, PredefinitoVendita5Ivato = 0 Where Indice = " & RsArticoli.Item("Indice")
                Ccomm7.CommandText = StringaSql
                Ccomm7.Connection = ConnessioneDB
                Ccomm7.ExecuteNonQuery()
                Ccomm7.Dispose()
                ' The progress bar moves one step per row, and Refresh repaints the form inside
                ' the loop so the label stays current. For example, with Totale = 200, after the
                ' third row the label reads "Riallineamento articolo 3 di 200".
                If AggiornaProgressBar = True Then
                    F_RiallineamentoPrezziArticoli.ProgressBar1.Value = F_RiallineamentoPrezziArticoli.ProgressBar1.Value + 1
                    F_RiallineamentoPrezziArticoli.LabelArticoli.Text = "Riallineamento articolo " & Corrente & " di " & Totale
                    F_RiallineamentoPrezziArticoli.Refresh()
                End If
            Loop
        End If
        ' Reached only if every statement succeeded. There is no enclosing transaction, so if an
        ' update throws, the rows already written stay changed.
        RsArticoli.Close()
    End Sub
#End Region

End Module
