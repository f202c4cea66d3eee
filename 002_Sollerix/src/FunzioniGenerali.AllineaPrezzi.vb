' Recomputes the paired VAT-exclusive and VAT-inclusive (IVA) prices stored on rows of
' TabellaArticoli: the purchase price and five sale prices. A reader on ConnessioneDB walks the
' chosen rows while a second command issues one UPDATE per price pair per row. Each pair's
' Predefinito flags choose the direction: net to gross through AggiungiIva, or gross to net by
' dividing by the rate. When the caller asks, a progress bar and label on
' F_RiallineamentoPrezziArticoli advance once per row. A Finally block closes the reader and
' disposes the query command, so they are released before an error from any update propagates.
Partial Module FunzioniGenerali
    ''' <summary>
    ''' The filters have a fixed priority: an index above zero wins and SoloPerCodiceIva is then
    ''' ignored. An index of zero or less together with an empty code selects every article with a
    ''' positive index.
    ''' </summary>
    Public Sub AllineaPrezzi(SoloPerCodiceIva As String, SoloPerSingoloArticoloIndice As Long, AggiornaProgressBar As Boolean)
        Dim Comando As New OleDb.OleDbCommand
        Dim Comando1 As New OleDb.OleDbCommand
        Dim ComandoLinkAnagraficaArticolo As New OleDb.OleDbCommand
        Dim ComandoLinkNumeroMagazzini As New OleDb.OleDbCommand
        Dim ComandoLinkNumeroListini As New OleDb.OleDbCommand
        Dim ComandoNumeroLotti As New OleDb.OleDbCommand
        Dim ComandoNumeroLottiArticoloTerminale As New OleDb.OleDbCommand
        ' Holds the total shown in the progress label, read once before any row is processed.
        Dim NumeroArticoliDaRipristinare As Integer
        Dim LettoreDati As OleDb.OleDbDataReader
        Dim CodiceComando As String
        Dim Contatore As Integer
        ' Holds 1 plus the rate as a fraction, recomputed inside each gross-to-net block from the
        ' current row's ValoreIva; for example, a rate of 22 gives 1.22.
        Dim Moltiplicatore As Double

        ' A single article is selected by its numeric index, so the value is concatenated without
        ' quotes.
        If SoloPerSingoloArticoloIndice > 0 Then
            CodiceComando = "Select * from TabellaArticoli where indice = " & Val(SoloPerSingoloArticoloIndice) & " "
        ElseIf SoloPerCodiceIva <> "" Then
            ' The code is passed through ConvertiInStringa before being placed between quotes as a
            ' SQL text literal.
            CodiceComando = "Select * from TabellaArticoli where CodiceIva = '" & ConvertiInStringa(SoloPerCodiceIva) & "' "
        Else
            ' With no filter, every row whose indice is positive is processed.
            CodiceComando = "Select * from TabellaArticoli where indice > 0 "
        End If

        Contatore = 0
        ' The total comes from NumeroArticoli("Tutti") whichever filter built the query above, so
        ' it does not depend on the rows actually selected.
        NumeroArticoliDaRipristinare = NumeroArticoli("Tutti")

        If AggiornaProgressBar = True Then
            ' The bar's Maximum uses the same count, and Value is reset to 0 so that each call
            ' starts the bar from empty.
            F_RiallineamentoPrezziArticoli.ProgressBar1.Maximum = NumeroArticoli("Tutti")
            F_RiallineamentoPrezziArticoli.ProgressBar1.Value = 0
        End If

        Comando.CommandText = CodiceComando
        Comando.Connection = ConnessioneDB
        ' The reader is opened before the Try, so the Finally block runs only once a reader
        ' exists.
        LettoreDati = Comando.ExecuteReader
        ' Each UPDATE below runs on its own with no transaction here, so rows updated before an
        ' exception keep their new prices while the Finally still closes the reader.
        Try

        ' With no matching rows the loop is skipped, nothing is updated, and the bar stays at the
        ' 0 set above.
        If LettoreDati.HasRows = True Then
            Do While LettoreDati.Read = True
                ' This is a one-based count of rows read, used only in the label text.
                Contatore = Contatore + 1

                ' A flag of 1 makes the net purchase price the source, and the gross column is
                ' derived from it. A null price, a null rate or a zero price each clear the gross
                ' column to Null instead of computing it.
                If LettoreDati("PredefinitoAcquisto") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoAcquisto")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            If LettoreDati("PrezzoAcquisto") <> 0 Then
                                ' Str always writes a period as the decimal separator whatever the
                                ' machine's culture, so the number stays a valid SQL literal. The
                                ' leading space Str adds before a positive number does no harm
                                ' inside the statement.
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = " & Str(AggiungiIva(LettoreDati("PrezzoAcquisto"), LettoreDati("ValoreIva"))) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                ' A zero net price clears the gross column rather than storing 0.
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                    End If

                End If
                ' A flag of 1 makes the gross purchase price the source, and the net column is
                ' derived by dividing. If both flags are 1, this assignment replaces the one made
                ' above, so only the gross-to-net statement runs for this pair.
                If LettoreDati("PredefinitoAcquistoIvato") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoAcquistoIvaInclusa")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            ' Worked example: a gross price of 122 with ValoreIva 22 gives 1.22,
                            ' and 122 / 1.22 = 100. A rate of 0 gives a multiplier of 1, so net
                            ' equals gross.
                            Moltiplicatore = 1 + (LettoreDati("ValoreIva") / 100)
                            If LettoreDati("PrezzoAcquistoIvaInclusa") <> 0 Then
                                ' The quotient is not rounded here. Str writes the Double's full
                                ' digits, so 10 / 1.22 is stored as 8.19672131147541.
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoAcquisto = " & Str(LettoreDati("PrezzoAcquistoIvaInclusa") / Moltiplicatore) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoAcquisto = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If

                ' This runs whatever statement CodiceComando holds after the two purchase blocks,
                ' so each pair produces a single execution and each row gets six in all.
                Comando1.CommandText = CodiceComando
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()

                ' Sale price 1 follows the same rule as the purchase pair: the net value is the
                ' source when this flag is 1, and a missing price, a missing rate or a zero price
                ' clears PrezzoVendita1IvaInclusa.
                If LettoreDati("PredefinitoVendita1") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita1")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            If LettoreDati("PrezzoVendita1") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = " & Str(AggiungiIva(LettoreDati("PrezzoVendita1"), LettoreDati("ValoreIva"))) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If
                ' For price list 1, gross becomes the source here. When both flags are set, this
                ' assignment is the one that gets executed below.
                If LettoreDati("PredefinitoVendita1Ivato") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita1IvaInclusa")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            Moltiplicatore = 1 + (LettoreDati("ValoreIva") / 100)
                            If LettoreDati("PrezzoVendita1IvaInclusa") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita1 = " & Str(LettoreDati("PrezzoVendita1IvaInclusa") / Moltiplicatore) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita1 = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If

                ' Every value tested in the blocks comes from the row as it was read before any of
                ' this row's updates. Statements already run for earlier pairs are never re-read
                ' within the same iteration.
                Comando1.CommandText = CodiceComando
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()

                ' Sale price 2 uses the net-to-gross rule, writing PrezzoVendita2IvaInclusa or
                ' Null under the same three conditions.
                If LettoreDati("PredefinitoVendita2") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita2")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            If LettoreDati("PrezzoVendita2") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = " & Str(AggiungiIva(LettoreDati("PrezzoVendita2"), LettoreDati("ValoreIva"))) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If
                ' For price list 2 the gross value is divided by the current rate, for example 61
                ' at rate 22 gives 50.
                If LettoreDati("PredefinitoVendita2Ivato") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita2IvaInclusa")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            Moltiplicatore = 1 + (LettoreDati("ValoreIva") / 100)
                            If LettoreDati("PrezzoVendita2IvaInclusa") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita2 = " & Str(LettoreDati("PrezzoVendita2IvaInclusa") / Moltiplicatore) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita2 = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If

                ' This executes the single statement chosen for price list 2.
                Comando1.CommandText = CodiceComando
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()

                ' Sale price 3 is handled like the lists above; a zero net price clears the gross
                ' column.
                If LettoreDati("PredefinitoVendita3") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita3")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            If LettoreDati("PrezzoVendita3") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = " & Str(AggiungiIva(LettoreDati("PrezzoVendita3"), LettoreDati("ValoreIva"))) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If
                ' For price list 3, a null gross price or a null rate clears PrezzoVendita3
                ' instead of dividing.
                If LettoreDati("PredefinitoVendita3Ivato") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita3IvaInclusa")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            Moltiplicatore = 1 + (LettoreDati("ValoreIva") / 100)
                            If LettoreDati("PrezzoVendita3IvaInclusa") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita3 = " & Str(LettoreDati("PrezzoVendita3IvaInclusa") / Moltiplicatore) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita3 = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If

                ' This executes the single statement chosen for price list 3.
                Comando1.CommandText = CodiceComando
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()

                ' Sale price 4 derives PrezzoVendita4IvaInclusa from the net price through
                ' AggiungiIva when the price and rate are present and the price is non-zero.
                If LettoreDati("PredefinitoVendita4") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita4")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            If LettoreDati("PrezzoVendita4") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = " & Str(AggiungiIva(LettoreDati("PrezzoVendita4"), LettoreDati("ValoreIva"))) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If
                ' For price list 4 the gross value is the source; when both flags are 1 the net
                ' price is recomputed and the gross one is left as stored.
                If LettoreDati("PredefinitoVendita4Ivato") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita4IvaInclusa")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            Moltiplicatore = 1 + (LettoreDati("ValoreIva") / 100)
                            If LettoreDati("PrezzoVendita4IvaInclusa") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita4 = " & Str(LettoreDati("PrezzoVendita4IvaInclusa") / Moltiplicatore) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita4 = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If

                ' This executes the single statement chosen for price list 4.
                Comando1.CommandText = CodiceComando
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()

                ' Sale price 5 is the last net-to-gross pair and follows the same Null rules as
                ' the purchase price.
                If LettoreDati("PredefinitoVendita5") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita5")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            If LettoreDati("PrezzoVendita5") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = " & Str(AggiungiIva(LettoreDati("PrezzoVendita5"), LettoreDati("ValoreIva"))) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If
                ' For price list 5 the same division by 1 plus the rate over 100 applies.
                If LettoreDati("PredefinitoVendita5Ivato") = 1 Then
                    If IsDBNull(LettoreDati("PrezzoVendita5IvaInclusa")) = False Then
                        If IsDBNull(LettoreDati("ValoreIva")) = False Then
                            Moltiplicatore = 1 + (LettoreDati("ValoreIva") / 100)
                            If LettoreDati("PrezzoVendita5IvaInclusa") <> 0 Then
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita5 = " & Str(LettoreDati("PrezzoVendita5IvaInclusa") / Moltiplicatore) & " Where Indice = " & LettoreDati("Indice")
                            Else
                                CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & LettoreDati("Indice")
                            End If
                        Else
                            CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & LettoreDati("Indice")
                        End If
                    Else
                        CodiceComando = "UPDATE TabellaArticoli SET PrezzoVendita5 = Null Where Indice = " & LettoreDati("Indice")
                    End If
                End If

                ' This is the sixth and last update for the current row.
                Comando1.CommandText = CodiceComando
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()

                ' The bar advances by one for each row read, after all six of that row's
                ' statements have run.
                If AggiornaProgressBar = True Then
                    F_RiallineamentoPrezziArticoli.ProgressBar1.Value = F_RiallineamentoPrezziArticoli.ProgressBar1.Value + 1
                    ' For example, the third row of fifty shows "Riallineamento articolo 3 di 50".
                    F_RiallineamentoPrezziArticoli.LabelArticoli.Text = "Riallineamento articolo " & Contatore & " di " & NumeroArticoliDaRipristinare
                    ' Refresh repaints the form at once so the new count and bar position show
                    ' while the loop is still running.
                    F_RiallineamentoPrezziArticoli.Refresh()
                End If
            Loop
        End If

        Finally
        ' The reader is closed before its command is disposed, which releases the query on
        ' ConnessioneDB. The update command was already disposed after each statement inside the
        ' loop.
        LettoreDati.Close()
        Comando.Dispose()
        End Try

    End Sub

End Module
