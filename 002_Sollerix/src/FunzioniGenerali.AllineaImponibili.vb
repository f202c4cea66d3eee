' Recomputes the net (VAT-exclusive) purchase price and five sale prices of articles in
' TabellaArticoli from their stored VAT-inclusive prices, then marks the VAT-inclusive price as
' the default for each. A single procedure builds a SELECT for one article, one VAT code or every
' article, and reads it row by row. For each row it issues six single-column UPDATEs and one
' UPDATE of the Predefinito flags, all on ConnessioneDB while the reader on that same connection
' is still open. When asked, it also advances the progress bar and label on
' F_RiallineamentoPrezziArticoli.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Math
Imports System.Diagnostics.Process
Imports ActiveReports
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Module FunzioniGenerali
    ''' <summary>
    ''' The row filter is chosen by precedence: a positive SoloPerSingoloArticoloIndice wins over
    ''' SoloPerCodiceIva, and with an index of zero or less and an empty code every row with a
    ''' positive indice is processed. For example, index 57 with code "22" touches only article 57.
    ''' </summary>
    Sub AllineaImponibili(ByVal SoloPerCodiceIva As String, ByVal SoloPerSingoloArticoloIndice As Long, ByVal AggiornaProgressBar As Boolean)
        Dim OleDbSelectCommand22 As New OleDbCommand
        Dim OleDbUpdateCommand As New OleDbCommand
        Dim OleDbSelectCommandUpdate As New OleDbCommand
        Dim OleDbSelectCodiceIVACommand As New OleDbCommand
        Dim OleDbUpdateCodiceIVACommand As New OleDbCommand
        Dim OleDbUpdateArticoloCommand As New OleDbCommand
        Dim NumeroArticoliTotali As Integer
        Dim OleDbSelectPredefinitiCommand As New OleDbCommand
        Dim OleDbUpdatePredefinitoCommand As New OleDbCommand
        Dim Comando As String
        Dim OleDbReader22 As OleDbDataReader
        Dim ArticoliTrattati As Integer
        Dim rtValoreIvaDouble As Double

        If SoloPerSingoloArticoloIndice > 0 Then
            Comando = "Select * from TabellaArticoli where indice = " & Val(SoloPerSingoloArticoloIndice) & " "
        Else
            If SoloPerCodiceIva <> "" Then
                ' The code is passed through ConvertiInStringa before being wrapped in single
                ' quotes inside the SQL text.
                Comando = "Select * from TabellaArticoli where CodiceIva = '" & ConvertiInStringa(SoloPerCodiceIva) & "' "
            Else
                Comando = "Select * from TabellaArticoli where indice > 0 "
            End If
        End If
        ArticoliTrattati = 0

        ' The total always counts every article ("Tutti"), whatever filter was chosen. A
        ' single-article run therefore shows "Riallineamento articolo 1 di N", where N is the
        ' whole catalogue, and the bar stops well short of its maximum.
        NumeroArticoliTotali = NumeroArticoli("Tutti")

        If AggiornaProgressBar = True Then
            F_RiallineamentoPrezziArticoli.ProgressBar1.Maximum = NumeroArticoli("Tutti")
            F_RiallineamentoPrezziArticoli.ProgressBar1.Value = 0
        End If

        OleDbSelectCommand22.CommandText = Comando
        OleDbSelectCommand22.Connection = ConnessioneDB
        ' The reader stays open for the whole loop. The Finally block closes it even when one of
        ' the UPDATEs inside the loop throws.
        OleDbReader22 = OleDbSelectCommand22.ExecuteReader()
        Try

        If OleDbReader22.HasRows Then
            Do While OleDbReader22.Read()
                ArticoliTrattati = ArticoliTrattati + 1

                ' The purchase price is derived only when both the inclusive price and the
                ' article's own ValoreIva column are present. The rate is read from the row
                ' itself, not looked up by CodiceIva.
                If Not (IsDBNull(OleDbReader22.Item("PrezzoAcquistoIvaInclusa"))) Then
                    If Not (IsDBNull(OleDbReader22.Item("ValoreIva"))) Then
                        ' The rate is a percentage turned into a multiplier. ValoreIva 22 gives
                        ' 1.22, so an inclusive price of 12.20 yields a net price of 10.
                        rtValoreIvaDouble = CDbl(1 + OleDbReader22.Item("ValoreIva") / 100)
                        ' An inclusive price of exactly zero is stored as a Null net price, not as
                        ' 0.
                        If OleDbReader22.Item("PrezzoAcquistoIvaInclusa") <> 0 Then
                            ' Str writes the quotient with a period as decimal separator whatever
                            ' the regional settings are, and adds a leading space for positive
                            ' values, so the text is a valid SQL numeric literal. The full double
                            ' precision is written, with no rounding to cents.
                            Comando = "UPDATE TabellaArticoli SET PrezzoAcquisto = " & Str(OleDbReader22.Item("PrezzoAcquistoIvaInclusa") / rtValoreIvaDouble) & " Where Indice = " & OleDbReader22.Item("Indice")
                        Else
                            Comando = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & OleDbReader22.Item("Indice")
                        End If
                    Else
                        ' A missing VAT rate clears the net price instead of leaving a stale value
                        ' computed from an older rate.
                        Comando = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & OleDbReader22.Item("Indice")
                    End If
                Else
                    ' A missing inclusive price also clears the net price, so after the run every
                    ' net column either derives from its inclusive column or is Null.
                    Comando = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & OleDbReader22.Item("Indice")
                End If

                ' The same command object is reused for every price column. Its text and
                ' connection are reassigned before each execution.
                OleDbUpdateCommand.CommandText = Comando
                OleDbUpdateCommand.Connection = ConnessioneDB
                OleDbUpdateCommand.ExecuteNonQuery()
                OleDbUpdateCommand.Dispose()


                ' Sale price 1 follows exactly the same three-way rule as the purchase price:
                ' derived when price and rate are present and the price is non-zero, Null
                ' otherwise.
                If Not (IsDBNull(OleDbReader22.Item("PrezzoVendita1IvaInclusa"))) Then
                    If Not (IsDBNull(OleDbReader22.Item("ValoreIva"))) Then
                        rtValoreIvaDouble = CDbl(1 + OleDbReader22.Item("ValoreIva") / 100)
                        If OleDbReader22.Item("PrezzoVendita1IvaInclusa") <> 0 Then
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita1 = " & Str(OleDbReader22.Item("PrezzoVendita1IvaInclusa") / rtValoreIvaDouble) & " Where Indice = " & OleDbReader22.Item("Indice")
                        Else
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & OleDbReader22.Item("Indice")
                        End If
                    Else
                        Comando = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & OleDbReader22.Item("Indice")
                    End If
                Else
                    Comando = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & OleDbReader22.Item("Indice")
                End If

                OleDbUpdateCommand.CommandText = Comando
                OleDbUpdateCommand.Connection = ConnessioneDB
                OleDbUpdateCommand.ExecuteNonQuery()
                OleDbUpdateCommand.Dispose()


                ' Sale price 2 uses the same rule. Zero, missing price and missing rate all end up
                ' as Null.
                If Not (IsDBNull(OleDbReader22.Item("PrezzoVendita2IvaInclusa"))) Then
                    If Not (IsDBNull(OleDbReader22.Item("ValoreIva"))) Then
                        rtValoreIvaDouble = CDbl(1 + OleDbReader22.Item("ValoreIva") / 100)
                        If OleDbReader22.Item("PrezzoVendita2IvaInclusa") <> 0 Then
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita2 = " & Str(OleDbReader22.Item("PrezzoVendita2IvaInclusa") / rtValoreIvaDouble) & " Where Indice = " & OleDbReader22.Item("Indice")
                        Else
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & OleDbReader22.Item("Indice")
                        End If

                    Else
                        Comando = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & OleDbReader22.Item("Indice")
                    End If
                Else
                    Comando = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & OleDbReader22.Item("Indice")
                End If
                OleDbUpdateCommand.CommandText = Comando
                OleDbUpdateCommand.Connection = ConnessioneDB
                OleDbUpdateCommand.ExecuteNonQuery()
                OleDbUpdateCommand.Dispose()



                ' Sale price 3 uses the same rule, reading the row's ValoreIva again for its own
                ' division.
                If Not (IsDBNull(OleDbReader22.Item("PrezzoVendita3IvaInclusa"))) Then
                    If Not (IsDBNull(OleDbReader22.Item("ValoreIva"))) Then
                        rtValoreIvaDouble = CDbl(1 + OleDbReader22.Item("ValoreIva") / 100)
                        If OleDbReader22.Item("PrezzoVendita3IvaInclusa") <> 0 Then
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita3 = " & Str(OleDbReader22.Item("PrezzoVendita3IvaInclusa") / rtValoreIvaDouble) & " Where Indice = " & OleDbReader22.Item("Indice")
                        Else
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & OleDbReader22.Item("Indice")
                        End If
                    Else
                        Comando = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & OleDbReader22.Item("Indice")
                    End If
                Else
                    Comando = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & OleDbReader22.Item("Indice")
                End If
                OleDbUpdateCommand.CommandText = Comando
                OleDbUpdateCommand.Connection = ConnessioneDB
                OleDbUpdateCommand.ExecuteNonQuery()
                OleDbUpdateCommand.Dispose()



                ' Sale price 4 uses the same rule and runs its own UPDATE, so each column is
                ' written in a separate statement against the same Indice.
                If Not (IsDBNull(OleDbReader22.Item("PrezzoVendita4IvaInclusa"))) Then
                    If Not (IsDBNull(OleDbReader22.Item("ValoreIva"))) Then
                        rtValoreIvaDouble = CDbl(1 + OleDbReader22.Item("ValoreIva") / 100)
                        If OleDbReader22.Item("PrezzoVendita4IvaInclusa") <> 0 Then
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita4 = " & Str(OleDbReader22.Item("PrezzoVendita4IvaInclusa") / rtValoreIvaDouble) & " Where Indice = " & OleDbReader22.Item("Indice")
                        Else
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & OleDbReader22.Item("Indice")
                        End If
                    Else
                        Comando = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & OleDbReader22.Item("Indice")
                    End If
                Else
                    Comando = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & OleDbReader22.Item("Indice")
                End If
                OleDbUpdateCommand.CommandText = Comando
                OleDbUpdateCommand.Connection = ConnessioneDB
                OleDbUpdateCommand.ExecuteNonQuery()
                OleDbUpdateCommand.Dispose()


                ' Sale price 5 is the last of the six per-row price UPDATEs before the default
                ' flags are reset.
                If Not (IsDBNull(OleDbReader22.Item("PrezzoVendita5IvaInclusa"))) Then
                    If Not (IsDBNull(OleDbReader22.Item("ValoreIva"))) Then
                        rtValoreIvaDouble = CDbl(1 + OleDbReader22.Item("ValoreIva") / 100)
                        If OleDbReader22.Item("PrezzoVendita5IvaInclusa") <> 0 Then
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita5 = " & Str(OleDbReader22.Item("PrezzoVendita5IvaInclusa") / rtValoreIvaDouble) & " Where Indice = " & OleDbReader22.Item("Indice")
                        Else
                            Comando = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & OleDbReader22.Item("Indice")
                        End If
                    Else
                        Comando = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & OleDbReader22.Item("Indice")
                    End If
                Else
                    Comando = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & OleDbReader22.Item("Indice")
                End If
                OleDbUpdateCommand.CommandText = Comando
                OleDbUpdateCommand.Connection = ConnessioneDB
                OleDbUpdateCommand.ExecuteNonQuery()
                OleDbUpdateCommand.Dispose()

                ' For all six prices, the net flag is set to 0 and the VAT-inclusive flag to 1, so
                ' the inclusive value becomes the reference one. This runs for every selected row,
                ' including rows whose net prices were just set to Null.
                Comando = "UPDATE TabellaArticoli SET PredefinitoAcquisto = 0, PredefinitoAcquistoIvato = 1, PredefinitoVendita1 = 0, PredefinitoVendita1Ivato = 1, PredefinitoVendita2 = 0, PredefinitoVendita2Ivato = 1, PredefinitoVendita3 = 0, PredefinitoVendita3Ivato = 1, PredefinitoVendita4 = 0, PredefinitoVendita4Ivato = 1, PredefinitoVendita5 = 0, PredefinitoVendita5Ivato = 1 Where Indice = " & OleDbReader22.Item("Indice")
                OleDbSelectPredefinitiCommand.CommandText = Comando
                OleDbSelectPredefinitiCommand.Connection = ConnessioneDB
                OleDbSelectPredefinitiCommand.ExecuteNonQuery()
                OleDbSelectPredefinitiCommand.Dispose()

                If AggiornaProgressBar = True Then
                    ' The bar advances once per processed row, starting from the 0 set before the
                    ' loop. Refresh repaints the form because the loop keeps the calling thread
                    ' busy until every row is done.
                    F_RiallineamentoPrezziArticoli.ProgressBar1.Value = F_RiallineamentoPrezziArticoli.ProgressBar1.Value + 1
                    F_RiallineamentoPrezziArticoli.LabelArticoli.Text = "Riallineamento articolo " & ArticoliTrattati & " di " & NumeroArticoliTotali
                    F_RiallineamentoPrezziArticoli.Refresh()
                End If
            Loop
        End If
        Finally
            ' Closing the reader ends the SELECT. The commands created at the top are not reused
            ' after this point.
            OleDbReader22.Close()
        End Try
    End Sub

End Module
