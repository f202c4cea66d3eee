#Region "Imports"

Imports System.data
Imports System.Data.OleDb
Imports System.Linq
Imports System.Drawing
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic

#End Region 'Imports

Partial Public Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Rebuilds this sheet's component rows from the bill of materials of the article being
    ''' produced. The rows for Val(Indice.Text) are deleted first. Then one row is inserted for each
    ''' TabellaDistintaBase row joined to TabellaArticoli for CodiceArticoloDaProdurre, or one row
    ''' per unit when the component uses lots and UnaRigaPerUnita is ticked. Because of the delete,
    ''' repeated calls replace the set instead of duplicating it.
    ''' </summary>
    Sub SalvaArticoli()
        Dim Comando As New OleDbCommand
        Dim ComandoInserimentoArticoli As New OleDbCommand
        Dim PrezzoAcquistoArticolo As Double
        Dim LeggiDatiArticolo As OleDbDataReader
        Dim X As Object
        Dim Z As Object
        ' Both conditions must hold: a produced sheet with the state group visible keeps its
        ' existing rows, and with them any lot numbers assigned through the grid.
        If StatoSchedaProduzione.Text = "Produzione Effettuata" And GroupBoxStatoSchedaPrenotazione.Visible = True Then
            Exit Sub
        End If
        PrezzoAcquistoArticolo = 0
        ' Lot numbers stored on these rows (NumeroLottoOK, ScadenzaLottoOK) are lost with the
        ' delete, since the inserts below never write those columns.
        g_Comando = "DELETE FROM TabellaAssociataSchedaProduzione WHERE IndiceAssociatoSchedaProduzione = " & Val(Indice.Text) & ""
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        ' Components arrive in Ordinamento order, and the rows are inserted in that same order.
        g_Comando = "Select * from TabellaDistintaBase INNER JOIN TabellaArticoli ON TabellaArticoli.Codice = TabellaDistintaBase.CodiceArticolo where CodiceArticoloComposto = '" & ConvertiInStringa(CodiceArticoloDaProdurre.Text) & "' ORDER BY Ordinamento "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        LeggiDatiArticolo = Comando.ExecuteReader
        Try
        If LeggiDatiArticolo.HasRows = True Then
            Do While LeggiDatiArticolo.Read
                ' The purchase price is read once per component and then reused for both the unit
                ' cost and the total cost columns.
                PrezzoAcquistoArticolo = ConvertiInNumero(TrovaDatiArticolo(LeggiDatiArticolo("CodiceArticolo"), "PrezzoAcquisto"))
                ' Per-unit branch. The loop runs component quantity times quantity to produce, so
                ' 2 per unit with 3 to produce gives 6 rows of quantity 1.
                If ArticoloConLotti(LeggiDatiArticolo("CodiceArticolo")) = True And UnaRigaPerUnita.Checked = True Then
                    For X = 1 To (LeggiDatiArticolo("QuantitaArticolo") * ConvertiInNumero(QuantitaArticoloDaProdurre.Text))

                        g_Comando = "INSERT INTO TabellaAssociataSchedaProduzione (IndiceAssociatoSchedaProduzione, IndiceArticolo, CodiceArticolo, DescrizioneArticolo, UMArticolo, QuantitaArticolo, TotaleQuantitaArticolo, PrezzoArticolo, PrezzoAcquistoArticolo, Giacenza, TotalePrezzoAcquistoArticolo, CodiceIvaArticolo, CodiceMagazzino, ArticoloNonMovimentaMagazzino) "
                        g_Comando = g_Comando & "VALUES ("
                        g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
                        g_Comando = g_Comando & "" & LeggiDatiArticolo("IndiceArticolo") & ", "
                        g_Comando = g_Comando & "'" & ConvertiInStringa(LeggiDatiArticolo("CodiceArticolo")) & "', "
                        g_Comando = g_Comando & "'" & ConvertiInStringa(LeggiDatiArticolo("DescrizioneArticolo")) & "', "
                        g_Comando = g_Comando & "'" & ConvertiInStringa(LeggiDatiArticolo("UMArticolo")) & "', "
                        ' QuantitaArticolo and TotaleQuantitaArticolo are both 1 because each row
                        ' stands for a single unit.
                        g_Comando = g_Comando & "1" & ","
                        g_Comando = g_Comando & "1" & ","
                        ' The price source depends on the produced article's
                        ' TipologiaPrezziDistinta. "Manuali" takes the price saved on the
                        ' bill-of-materials row. Any other value looks up the component's price in
                        ' that row's Listino.
                        If TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloDaProdurre.Text), "TipologiaPrezziDistinta") = "Manuali" Then
                            g_Comando = g_Comando & "" & Str(LeggiDatiArticolo("PrezzoArticolo")) & ", "
                        Else
                            g_Comando = g_Comando & "" & Str(TrovaPrezzoArticoloDaCodice(ConvertiInStringa(LeggiDatiArticolo("CodiceArticolo")), ConvertiInStringa(LeggiDatiArticolo("Listino")), False, "")) & ", "
                        End If
                        g_Comando = g_Comando & "" & Str(PrezzoAcquistoArticolo) & ", "
                        ' Stock shown per unit is the stock before that unit is taken. With stock
                        ' 4, X = 1 to 4 gives 4, 3, 2, 1. At X = 5 the value would be 0, so the
                        ' else branch writes 4 - 5 = -1, and X = 6 writes -2.
                        If ConvertiInNumero(TrovaDatiArticolo(LeggiDatiArticolo("CodiceArticolo"), "Giacenza") - (X) + 1) > 0 Then
                            g_Comando = g_Comando & "" & Str(ConvertiInNumero(TrovaDatiArticolo(LeggiDatiArticolo("CodiceArticolo"), "Giacenza") - (X) + 1)) & ", "
                        Else
                            g_Comando = g_Comando & "" & Str(ConvertiInNumero(TrovaDatiArticolo(LeggiDatiArticolo("CodiceArticolo"), "Giacenza") - (X))) & ", "
                        End If
                        ' The total purchase cost equals the unit cost here because the row's
                        ' quantity is 1.
                        g_Comando = g_Comando & "" & Str(PrezzoAcquistoArticolo) & ", "
                        g_Comando = g_Comando & "'" & ConvertiInStringa(TrovaDatiArticolo(LeggiDatiArticolo("CodiceArticolo"), "CodiceIva")) & "', "
                        g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzino.Text) & "', "
                        ' The flag goes into the statement unquoted, exactly as the reader returns
                        ' it.
                        g_Comando = g_Comando & "" & LeggiDatiArticolo("NonMovimentaMagazzino") & " "
                        g_Comando = g_Comando & ") "

                        ' Each row is executed as soon as its text is built, so rows inserted
                        ' before a failure stay in the table.
                        ComandoInserimentoArticoli.CommandText = g_Comando
                        ComandoInserimentoArticoli.Connection = ConnessioneDB
                        ComandoInserimentoArticoli.ExecuteNonQuery()
                        ComandoInserimentoArticoli.Dispose()

                    Next X
                Else
                    ' Single-row branch: one row per component, holding the per-unit quantity and
                    ' the total for the whole run.
                    g_Comando = "INSERT INTO TabellaAssociataSchedaProduzione (IndiceAssociatoSchedaProduzione, IndiceArticolo, CodiceArticolo, DescrizioneArticolo, UMArticolo, QuantitaArticolo, TotaleQuantitaArticolo, PrezzoArticolo, PrezzoAcquistoArticolo, Giacenza, TotalePrezzoAcquistoArticolo, CodiceIvaArticolo, CodiceMagazzino, ArticoloNonMovimentaMagazzino) "
                    g_Comando = g_Comando & "VALUES ("
                    g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
                    g_Comando = g_Comando & "" & LeggiDatiArticolo("IndiceArticolo") & ", "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(LeggiDatiArticolo("CodiceArticolo")) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(LeggiDatiArticolo("DescrizioneArticolo")) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(LeggiDatiArticolo("UMArticolo")) & "', "
                    g_Comando = g_Comando & "" & Str(LeggiDatiArticolo("QuantitaArticolo")) & ","
                    ' The total quantity is the bill quantity times the quantity to produce, for
                    ' example 2 × 3 = 6.
                    g_Comando = g_Comando & "" & Str(LeggiDatiArticolo("QuantitaArticolo") * ConvertiInNumero(QuantitaArticoloDaProdurre.Text)) & ","
                    If TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloDaProdurre.Text), "TipologiaPrezziDistinta") = "Manuali" Then
                        g_Comando = g_Comando & "" & Str(LeggiDatiArticolo("PrezzoArticolo")) & ", "
                    Else
                        g_Comando = g_Comando & "" & Str(TrovaPrezzoArticoloDaCodice(ConvertiInStringa(LeggiDatiArticolo("CodiceArticolo")), ConvertiInStringa(LeggiDatiArticolo("Listino")), False, "")) & ", "
                    End If
                    g_Comando = g_Comando & "" & Str(PrezzoAcquistoArticolo) & ", "
                    ' Unlike the per-unit rows, this branch writes the article's full current
                    ' stock.
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(TrovaDatiArticolo(LeggiDatiArticolo("CodiceArticolo"), "Giacenza"))) & ", "
                    ' The total purchase cost is price × quantity to produce × bill quantity, for
                    ' example 1.50 × 3 × 2 = 9. CalcolaCostoProduzioneArticolo sums this column to
                    ' get the production cost.
                    g_Comando = g_Comando & "" & Str((PrezzoAcquistoArticolo * ConvertiInNumero(QuantitaArticoloDaProdurre.Text)) * (LeggiDatiArticolo("QuantitaArticolo"))) & ", "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(TrovaDatiArticolo(LeggiDatiArticolo("CodiceArticolo"), "CodiceIva")) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzino.Text) & "', "
                    g_Comando = g_Comando & "" & LeggiDatiArticolo("NonMovimentaMagazzino") & " "
                    g_Comando = g_Comando & ") "

                    ComandoInserimentoArticoli.CommandText = g_Comando
                    ComandoInserimentoArticoli.Connection = ConnessioneDB
                    ComandoInserimentoArticoli.ExecuteNonQuery()
                    ComandoInserimentoArticoli.Dispose()

                End If

            Loop
        End If
        Finally
            ' The reader and command are closed here even when an insert raises; the exception
            ' still reaches the caller.
            LeggiDatiArticolo.Close()
            Comando.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Records a 'QuantitaImpegnataProduzione' movement for each row currently in
    ''' GrigliaComponenti, replacing the sheet's earlier movements of that type, and refreshes each
    ''' article's balance after its insert. The values come from the grid as displayed, not from
    ''' TabellaAssociataSchedaProduzione.
    ''' </summary>
    Sub ImpegnaArticoli()
        Dim ComandoImpegnoQuantita As New OleDbCommand
        ' This local shadows the form's Indice control, so the sheet index is read through
        ' Me.Indice.Text. Names are case-insensitive, which means "indice" in the loop is this
        ' same counter.
        Dim Indice As Integer

        ' The delete is limited to this sheet, this movement type and this document type.
        ' Re-running therefore does not double the commitment, and other movements of the sheet
        ' are kept.
        g_Comando = "DELETE FROM TabellaMovimentiArticoli WHERE IndiceDocumento = " & Val(Me.Indice.Text) & " and " &
                    "TipoMovimento = 'QuantitaImpegnataProduzione' and " &
                    "TipoDocumento = '" & ConvertiInStringa(Me.TipoSchedaProduzione.Text) & "'"

        ComandoImpegnoQuantita.CommandText = g_Comando
        ComandoImpegnoQuantita.Connection = ConnessioneDB
        ComandoImpegnoQuantita.ExecuteNonQuery()
        ComandoImpegnoQuantita.Dispose()

        ' With an empty grid the loop does not run, and only the delete above takes effect.
        For Indice = 0 To (Me.GrigliaComponenti.RowCount - 1)

            g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, " &
                        "RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, CodiceIva, ValoreIva, Scarica, " &
                        "Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, Evaso, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TipoMovimento) "
            g_Comando = g_Comando & "VALUES ("

            g_Comando = g_Comando & "" & Val(Me.Indice.Text) & ", "
            ' The creation and modification dates are both set to today.
            g_Comando = g_Comando & "'" & DateValue(Now.Date) & "', "
            g_Comando = g_Comando & "'" & DateValue(Now.Date) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Me.CodiceSchedaProduzione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Me.TipoSchedaProduzione.Text) & "', "
            g_Comando = g_Comando & "" & Val(Me.NumeroSchedaProduzione.Text) & ", "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'" & DateValue(Me.DataSchedaProduzione.Text) & "', "
            ' IndiceAnagrafica is 0 and the eight fields after it are empty, because the movement
            ' has no customer or supplier.
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "

            ' Grid columns are read by position: 3 code, 4 description, 5 unit, 7 quantity, 9 unit
            ' price, 10 VAT code, 12 lot, 13 expiry. Moving a grid column changes what is stored.
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(indice).Cells(3).FormattedValue) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(indice).Cells(4).FormattedValue) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(indice).Cells(5).FormattedValue) & "',"

            g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(indice).Cells(7).FormattedValue)) & ","
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(indice).Cells(9).FormattedValue)) & ","
            ' PrezzoTotale is the unit price times the quantity, for example 2.00 × 6 = 12.
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(indice).Cells(9).FormattedValue) * ConvertiInNumero(GrigliaComponenti.Rows(indice).Cells(7).FormattedValue)) & ","

            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(indice).Cells(10).FormattedValue) & "',"

            ' ValoreIva is looked up from the VAT code in column 10.
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(TrovaValoreCodiceIva(ConvertiInStringa(GrigliaComponenti.Rows(indice).Cells(10).FormattedValue)))) & ","

            ' Scarica and Carica stay Null, and the quantity goes only into Impegna, which is what
            ' makes this a commitment rather than a stock movement.
            g_Comando = g_Comando & "null,"
            g_Comando = g_Comando & "null,"

            g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(indice).Cells(7).FormattedValue)) & ","

            ' OrdinaPerCliente and OrdinaAFornitore are Null, and Evaso starts at 0.
            g_Comando = g_Comando & "null,"
            g_Comando = g_Comando & "null,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "'" & DateValue(Me.DataRiferimento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Me.CodiceMagazzino.Text) & "',"

            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(indice).Cells(12).FormattedValue) & "', "

            ' The expiry is written only when column 13 holds a date; otherwise the column gets
            ' Null.
            If IsDateCris(GrigliaComponenti.Rows(indice).Cells(13).FormattedValue) = True Then
                g_Comando = g_Comando & "'" & DateValue(GrigliaComponenti.Rows(indice).Cells(13).FormattedValue) & "', "
            Else
                g_Comando = g_Comando & "Null, "
            End If

            g_Comando = g_Comando & "'QuantitaImpegnataProduzione' "

            g_Comando = g_Comando & ")"

            ComandoImpegnoQuantita.CommandText = g_Comando
            ComandoImpegnoQuantita.Connection = ConnessioneDB
            ComandoImpegnoQuantita.ExecuteNonQuery()
            ComandoImpegnoQuantita.Dispose()

            ' The balance is recalculated row by row, so an article that appears on several rows
            ' is updated once per row. This call uses the cell's Value rather than its
            ' FormattedValue.
            AggiornaSaldoArticolo(GrigliaComponenti.Rows(Indice).Cells(3).Value, Me.CodiceMagazzino.Text)

        Next

    End Sub

#End Region 'Methods

End Class
