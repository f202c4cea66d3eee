' Loads the stored rows of one document into the Righe grid and then registers lot numbers from
' those grid rows in TabellaLotti. CaricaRighe reads TabellaRighe for the document whose index is
' in Indice and writes one grid row per record, blanking zero or null values. It passes each row
' to ColoraFontCellaEvasi and calls CompilaGrigliaIva once at the end. CreaLotti later walks the
' grid and checks each lot number with ControllaNumeroLotto. When allowed, it inserts missing lots
' one at a time on the local connection, or as one batched command when g_ArchivioinCloud is set.
Imports System.Data.OleDb
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Public Sub CaricaRighe()
        Dim Comando As New OleDbCommand
        Dim DatiRighe As OleDbDataReader
        Dim Conta As Integer
        Dim Stringa As String

        ' The flag stays raised for the whole fill and is lowered only after CompilaGrigliaIva, so
        ' anything reading it during programmatic cell writes sees that a load is running.
        NonFareControlloEsistenzaArticoloRipetuto = True

        ' Resetting to a single row discards rows left from a previously shown document before the
        ' new ones are added.
        Righe.RowCount = 1
        ' Val turns the index text into a number, so non-numeric text gives 0. Ordering by indice
        ' keeps the rows in their saved order.
        Stringa = "Select * FROM TabellaRighe where IndiceDocumento = " & Val(Indice.Text) & " order by indice "
        Comando.CommandText = Stringa
        Comando.Connection = ConnessioneDB
        DatiRighe = Comando.ExecuteReader()
        Conta = 0
        If DatiRighe.HasRows = True Then
            While DatiRighe.Read()
                ' Conta counts up from 0 independently of the row Add creates. Starting from one
                ' row, record n is written to row n and a blank row stays after the last filled
                ' one.
                Righe.Rows.Add()
                Righe.Rows(Conta).Cells(0).Value = DatiRighe("Codice")
                Righe.Rows(Conta).Cells(1).Value = DatiRighe("Descrizione")
                Righe.Rows(Conta).Cells(2).Value = DatiRighe("UM")
                If Not IsDBNull(DatiRighe("Qta")) Then
                    ' The text formatted with DecimaliQtaDocumento is compared with 0 through
                    ' implicit conversion. With two decimals, a stored 0 formats as 0.00 (in the
                    ' current culture) and is blanked, while 1.5 stays visible as 1.50.
                    Righe.Rows(Conta).Cells(3).Value = FormatNumber(DatiRighe("Qta"), DecimaliQtaDocumento)
                    If Righe.Rows(Conta).Cells(3).Value = 0 Then
                        Righe.Rows(Conta).Cells(3).Value = ""
                    End If
                Else
                    Righe.Rows(Conta).Cells(3).Value = ""
                End If
                If Not IsDBNull(DatiRighe("PrezzoUnitario")) Then
                    Righe.Rows(Conta).Cells(4).Value = FormatNumber(DatiRighe("PrezzoUnitario"), DecimaliPrezzoDocumento)
                    If Righe.Rows(Conta).Cells(4).Value = 0 Then
                        Righe.Rows(Conta).Cells(4).Value = ""
                    End If
                Else
                    Righe.Rows(Conta).Cells(4).Value = ""
                End If
                If Not IsDBNull(DatiRighe("PercentualeProvvigioneAgente")) Then
                    Righe.Rows(Conta).Cells(5).Value = DatiRighe("PercentualeProvvigioneAgente")
                    ' Here FormattedValue is compared rather than Value, because the commission
                    ' percentage is stored unformatted.
                    If Righe.Rows(Conta).Cells(5).FormattedValue = 0 Then
                        Righe.Rows(Conta).Cells(5).Value = ""
                    End If
                Else
                    Righe.Rows(Conta).Cells(5).Value = ""
                End If
                If Not IsDBNull(DatiRighe("ScontoTEXT")) Then
                    Righe.Rows(Conta).Cells(6).Value = DatiRighe("ScontoTEXT")
                Else
                    Righe.Rows(Conta).Cells(6).Value = ""
                End If
                If Not IsDBNull(DatiRighe("Sconto1")) Then
                    Righe.Rows(Conta).Cells(7).Value = DatiRighe("Sconto1")
                    If Righe.Rows(Conta).Cells(7).Value = 0 Then
                        Righe.Rows(Conta).Cells(7).Value = ""
                    End If
                Else
                    Righe.Rows(Conta).Cells(7).Value = ""
                End If
                If Not IsDBNull(DatiRighe("Sconto2")) Then
                    Righe.Rows(Conta).Cells(8).Value = DatiRighe("Sconto2")
                    If Righe.Rows(Conta).Cells(8).Value = 0 Then
                        Righe.Rows(Conta).Cells(8).Value = ""
                    End If
                Else
                    Righe.Rows(Conta).Cells(8).Value = ""
                End If
                ' Unlike the fields above, the VAT code is copied without a DBNull check.
                Righe.Rows(Conta).Cells(9).Value = DatiRighe("CodiceIva")
                If Not IsDBNull(DatiRighe("Totale")) Then
                    ' The line total uses g_DecimaliValuta rather than the document's price
                    ' decimals.
                    Righe.Rows(Conta).Cells(NumColPrezzoTotale).Value = FormatNumber(DatiRighe("Totale"), g_DecimaliValuta)
                    If Righe.Rows(Conta).Cells(NumColPrezzoTotale).Value = 0 Then
                        Righe.Rows(Conta).Cells(NumColPrezzoTotale).Value = ""
                    End If
                Else
                    Righe.Rows(Conta).Cells(NumColPrezzoTotale).Value = ""
                End If
                Righe.Rows(Conta).Cells(NumColRitenuta).Value = Converti10(CInt(DatiRighe("Ritenuta")))
                If Not IsDBNull(DatiRighe("TotaleEvasi")) Then
                    ' The fulfilled quantity is shown even when it is zero, unlike Qta, which is
                    ' blanked.
                    Righe.Rows(Conta).Cells(NumColEvaso).Value = FormatNumber(DatiRighe("TotaleEvasi"), DecimaliQtaDocumento)
                Else
                    Righe.Rows(Conta).Cells(NumColEvaso).Value = ""
                End If
                Righe.Rows(Conta).Cells(NumColArticolo).Value = DatiRighe("Articolo")
                Righe.Rows(Conta).Cells(NumColScarica).Value = DatiRighe("Scarica")
                Righe.Rows(Conta).Cells(NumColCarica).Value = DatiRighe("Carica")
                ' Column 16 is addressed by a literal index, while its neighbours use NumCol
                ' constants.
                Righe.Rows(Conta).Cells(16).Value = DatiRighe("Impegna")
                Righe.Rows(Conta).Cells(NumColOrdinaPerCliente).Value = DatiRighe("OrdinaPerCliente")
                Righe.Rows(Conta).Cells(NumColOrdinaAFornitore).Value = DatiRighe("OrdinaAFornitore")
                Righe.Rows(Conta).Cells(NumColSeriale).Value = DatiRighe("Seriale")

                If Not IsDBNull(DatiRighe("Imponibile")) Then
                    Righe.Rows(Conta).Cells(NumColImponibile).Value = DatiRighe("Imponibile")
                Else
                    Righe.Rows(Conta).Cells(NumColImponibile).Value = ""
                End If
                If Not IsDBNull(DatiRighe("Iva")) Then
                    Righe.Rows(Conta).Cells(NumColIva).Value = DatiRighe("Iva")
                Else
                    Righe.Rows(Conta).Cells(NumColIva).Value = ""
                End If
                If Not IsDBNull(DatiRighe("Ivato")) Then
                    Righe.Rows(Conta).Cells(NumColIvato).Value = DatiRighe("Ivato")
                Else
                    Righe.Rows(Conta).Cells(NumColIvato).Value = ""
                End If
                If DatiRighe("CodiceMagazzino") <> "" Then
                    ' The cell combines the code with its looked-up description, as code, then " -
                    ' ", then description.
                    Righe.Rows(Conta).Cells(NumColCodiceMagazzino).Value = DatiRighe("CodiceMagazzino") & " - " & TrovaDescrizioneCodiceMagazzino(DatiRighe("CodiceMagazzino"))
                Else
                    Righe.Rows(Conta).Cells(NumColCodiceMagazzino).Value = ""
                End If
                If DatiRighe("NumeroLotto") <> "" Then
                    Righe.Rows(Conta).Cells(NumColNumeroLotto).Value = DatiRighe("NumeroLotto")
                Else
                    Righe.Rows(Conta).Cells(NumColNumeroLotto).Value = ""
                End If
                If Not IsDBNull(DatiRighe("ScadenzaLotto")) Then
                    ' An expiry date that fails IsDateCris is shown as empty instead of being
                    ' kept as invalid text.
                    If IsDateCris(DatiRighe("ScadenzaLotto")) = True Then
                        Righe.Rows(Conta).Cells(NumColScadenzaLotto).Value = DatiRighe("ScadenzaLotto")
                    Else
                        Righe.Rows(Conta).Cells(NumColScadenzaLotto).Value = ""
                    End If
                Else
                    Righe.Rows(Conta).Cells(NumColScadenzaLotto).Value = ""
                End If

                If Not IsDBNull(DatiRighe("Enasarco")) Then
                    Righe.Rows(Conta).Cells(NumColEnasarco).Value = Converti10(CInt(DatiRighe("Enasarco")))
                Else
                    ' A null Enasarco value sets False rather than an empty string.
                    Righe.Rows(Conta).Cells(NumColEnasarco).Value = False
                End If

                ' Called after every cell of the row, including NumColEvaso, has been filled.
                ColoraFontCellaEvasi(Conta)
                Conta = Conta + 1
            End While
        End If
        DatiRighe.Close()

        ' Clears the selection left by the programmatic fill.
        Righe.ClearSelection()

        CompilaGrigliaIva()
        NonFareControlloEsistenzaArticoloRipetuto = False
    End Sub
    Public Sub CreaLotti()
        Dim Comando As New OleDbCommand
        Dim ComandoWEB As New OleDbCommand
        Dim Stringa As String
        Dim StringaWEB As String = ""
        Dim Conta As Integer
        Dim RisultatoControllo As String
        Dim ChiaveLotto As String = ""

        ' More than one row means at least one row besides the trailing blank row.
        If Righe.RowCount > 1 Then
            For Conta = 0 To Righe.RowCount - 1
                If Trim(Righe.Rows(Conta).Cells(NumColNumeroLotto).FormattedValue) <> "" Then
                    ' DataDocumento must hold a parseable date, or DateValue raises an error
                    ' before any insert.
                    RisultatoControllo = ControllaNumeroLotto(Trim(Righe.Rows(Conta).Cells(NumColNumeroLotto).FormattedValue), 0, Trim(ConvertiInStringa(Righe.Rows(Conta).Cells(0).FormattedValue)), DateValue(DataDocumento.Text))
                    ' A lot is inserted only when it is not found, automatic creation is checked,
                    ' and the row's NumColArticolo cell holds 1.
                    If RisultatoControllo = "NonTrovato" And CreaAutomaticamenteLotto.Checked = True And Righe.Rows(Conta).Cells(NumColArticolo).Value = 1 Then
                        Stringa = "INSERT INTO TabellaLotti (IndiceArticoloAssociato, CodiceArticoloAssociato, NumeroLotto, ScadenzaLotto, Attivo) "
                        Stringa = Stringa & "VALUES ("
                        ' Val turns whatever TrovaIndiceArticoloDaCodice returns into a number, so
                        ' a non-numeric result is stored as 0.
                        Stringa = Stringa & "" & Val(TrovaIndiceArticoloDaCodice(Trim(ConvertiInStringa(Righe.Rows(Conta).Cells(0).FormattedValue)))) & ", "
                        ' Doubling single quotes keeps codes such as L'7 from ending the SQL
                        ' literal early.
                        Stringa = Stringa & "'" & Replace(Trim(ConvertiInStringa(Righe.Rows(Conta).Cells(0).FormattedValue)), "'", "''") & "', "
                        Stringa = Stringa & "'" & Replace(Trim(ConvertiInStringa(Righe.Rows(Conta).Cells(NumColNumeroLotto).FormattedValue)), "'", "''") & "', "
                        ' ChiaveLotto holds the statement text up to the lot number, so it
                        ' identifies one article and lot pair regardless of the expiry date.
                        ChiaveLotto = Stringa
                        If IsDateCris(Righe.Rows(Conta).Cells(NumColScadenzaLotto).FormattedValue) Then
                            ' An expiry date that fails IsDateCris is stored as Null instead of
                            ' being rejected.
                            Stringa = Stringa & "'" & DateValue(Righe.Rows(Conta).Cells(NumColScadenzaLotto).FormattedValue) & "', "
                        Else
                            Stringa = Stringa & "Null, "
                        End If
                        ' New lots are always inserted with Attivo set to 1.
                        Stringa = Stringa & "1 "
                        Stringa = Stringa & ")"
                        If g_ArchivioinCloud = False Then
                            Comando.CommandText = Stringa
                            Comando.Connection = ConnessioneDB
                            Comando.ExecuteNonQuery()
                            Comando.Dispose()
                        ElseIf InStr(StringaWEB, ChiaveLotto) = 0 Then
                            StringaWEB = StringaWEB & Stringa & ";"
                        End If
                    End If
                End If
            Next

        End If

        ' The queued statements, each ending with ";", are passed through TraduciQueryPerSQL and
        ' run as one command after the scan.
        If g_ArchivioinCloud = True And StringaWEB <> "" Then
            StringaWEB = TraduciQueryPerSQL(StringaWEB)
            ComandoWEB.CommandText = StringaWEB
            ComandoWEB.Connection = ConnessioneDB
            ComandoWEB.ExecuteNonQuery()
            ComandoWEB.Dispose()
        End If
    End Sub

End Class
