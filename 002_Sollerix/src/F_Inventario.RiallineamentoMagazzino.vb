Imports System.Data.OleDb
Partial Public Class F_Inventario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: two confirmations, a grid refresh, a delete of this inventory's
    ''' earlier movements, then one movement per row whose two quantity columns differ. Local
    ''' archives write each row at once and update its stock. Cloud archives gather all SQL into
    ''' Query and run it as one batch at the end.
    ''' </summary>
    Public Sub RiallineaMagazzino_Click(sender As System.Object, e As System.EventArgs) Handles RiallineaMagazzino.Click
        Dim ComandoBalanceMagazzino As OleDbCommand = New OleDbCommand

        Dim TempVarSegno As String
        Dim RsCercaMagazzino As OleDbCommand = New OleDbCommand
        Dim Query As String

        Dim TempVar As Integer
        Dim i As Double
        Dim TempVarDiff As Double
        Dim TempVarQta As Double
        Dim EsitoRispostaMsgBox As Boolean

        ' The comparison with vbNo makes EsitoRispostaMsgBox True when the user refuses.
        ' vbDefaultButton2 makes No the default answer, so pressing Enter cancels.
        EsitoRispostaMsgBox = MsgBox("Attenzione, prima di procedere con l'operazione è necessario terminare le eventuali sessioni di lavoro avviate in altri pc che accedono allo stesso database!" & vbCr & "Continuare?", vbExclamation + vbYesNo + vbDefaultButton2) = vbNo
        If EsitoRispostaMsgBox Then
            Exit Sub
        End If

        ' Keystrokes in these three fields trigger AggiornaGriglia. Blanking them before the
        ' refresh rebuilds the grid without what they held, so the loop below walks the rows
        ' produced by that refresh.
        Codice.Text = ""
        CodiceAggiuntivo.Text = ""
        Descrizione.Text = ""

        AggiornaGriglia()

        ' When the global flag is set, the second confirmation is skipped and the operation goes
        ' straight on.
        EsitoRispostaMsgBox = g_NonVisualizzareMessaggioConfermaRiallineamentoInventario = False
        If EsitoRispostaMsgBox Then
            EsitoRispostaMsgBox = MsgBox("Riallineare le quantità di magazzino al " & DataRiferimentoInventario.Text & " in base alle quantità effettive?",
                                         vbQuestion + vbYesNo + vbDefaultButton2) = vbNo
            If EsitoRispostaMsgBox Then
                Exit Sub
            End If
        End If

        ' The bar advances once for every row, including rows whose quantities match and write
        ' nothing, so it ends exactly at RowCount.
        ProgressBar1.Maximum = Griglia.RowCount
        ProgressBar1.Value = 0

        ' On any exception the Catch block unlocks the form, restores the cursor and the cloud
        ' indicator, then rethrows. F_MsgBox is shown only when the whole run succeeds.
        Try
        Cursor = Cursors.WaitCursor

        ' Every path out of the Try block pairs this lock with a BloccaSblocca("Sblocca", ...).
        BloccaSblocca("Blocca", "")

        Label7.Text = "Riallineamento quantità magazzino in corso ... (1 / " & Griglia.RowCount & ")"
        Label7.Visible = True
        Label7.Refresh()

        ' The indicator stays red for the whole cloud run and turns green either after the batch
        ' or in the Catch block.
        EsitoRispostaMsgBox = g_ArchivioinCloud = True
        If EsitoRispostaMsgBox Then
            Semaforo("Rosso")
        End If

        Query = ""

        ' Removes every movement already written for this inventory document, matched on both
        ' index and code. Running the realignment again therefore replaces earlier movements
        ' instead of adding to them. This delete runs immediately, even in cloud mode, and it is
        ' not undone if a later row fails.
        g_Comando = "DELETE from TabellaMovimentiArticoli " &
                    "WHERE IndiceDocumento = " & Val(Indice.Text) & " and " &
                    "CodiceDocumento = '" & ConvertiInStringa(CodiceInventario.Text) & "' "
        ComandoBalanceMagazzino.CommandText = g_Comando
        ComandoBalanceMagazzino.Connection = ConnessioneDB
        ComandoBalanceMagazzino.ExecuteNonQuery()
        ComandoBalanceMagazzino.Dispose()

        For TempVar = 0 To Griglia.RowCount - 1

            ' Column 10 and column 11 decide everything for the row. If they are equal, nothing is
            ' written for it.
            TempVarQta = ConvertiInNumero(Griglia.Rows(TempVar).Cells(10).FormattedValue)
            TempVarDiff = ConvertiInNumero(Griglia.Rows(TempVar).Cells(11).FormattedValue)
            EsitoRispostaMsgBox = TempVarQta <> TempVarDiff

            If EsitoRispostaMsgBox Then
                ' i holds only the magnitude, and the direction goes in TempVarSegno. For example,
                ' column 10 = 12 and column 11 = 9 give i = 3 with "Scarica"; 9 and 12 give i = 3
                ' with "Carica".
                i = Math.Abs(TempVarQta - TempVarDiff)

                TempVarSegno = ""
                EsitoRispostaMsgBox = TempVarQta > TempVarDiff
                If EsitoRispostaMsgBox Then
                    TempVarSegno = "Scarica"
                End If
                EsitoRispostaMsgBox = TempVarQta < TempVarDiff
                If EsitoRispostaMsgBox Then
                    TempVarSegno = "Carica"
                End If

                'AGGIORNAMENTO BALANCE MAGAZZINO 
                g_Comando =
                    "INSERT INTO TabellaMovimentiArticoli (" &
                        "IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, " &
                        "DataDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, " &
                        "Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, " &
                        "PrezzoUnitario, PrezzoTotale, CodiceIva, ValoreIva, " &
                        "Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, " &
                        "Evaso, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, " &
                        "TipoMovimento ) "
                ' The column list names 36 fields and the appends below supply exactly 36 values
                ' in the same order. Adding or removing a column means changing both sides in
                ' step.
                g_Comando = g_Comando & "VALUES ("

                g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
                ' The creation date and the modification date both receive today's date as a
                ' quoted literal.
                g_Comando = g_Comando & "'" & DateValue(Now.Date) & "', "
                g_Comando = g_Comando & "'" & DateValue(Now.Date) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceInventario.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(TipoInventario.Text) & "', "
                g_Comando = g_Comando & "" & Val(NumeroInventario.Text) & ", "
                g_Comando = g_Comando & "'', "
                ' DateValue throws if DataInventario is not a readable date. That exception
                ' reaches the Catch block after the delete above has already run.
                g_Comando = g_Comando & "'" & DateValue(DataInventario.Text) & "', "
                g_Comando = g_Comando & "0, "
                ' Eight empty strings fill the customer/supplier fields, from CodiceAnagrafica
                ' through CodiceFiscale; an inventory movement has no counterpart.
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(TempVar).Cells(1).FormattedValue) & "',"
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(TempVar).Cells(2).FormattedValue) & "',"
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(TempVar).Cells(3).FormattedValue) & "',"
                ' Str always uses a period as decimal separator whatever the regional settings,
                ' which keeps numbers valid inside SQL text. It adds a leading space for
                ' non-negative values, which SQL tolerates.
                g_Comando = g_Comando & "" & Str(i) & ","
                g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(Griglia.Rows(TempVar).Cells(4).FormattedValue)) & ","
                ' The total is the column 4 unit price times the moved quantity. For example, a
                ' price of 2.5 with i = 3 stores 7.5.
                g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(Griglia.Rows(TempVar).Cells(4).FormattedValue) * i) & ","
                g_Comando = g_Comando & "'',"
                g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(Griglia.Rows(TempVar).Cells(8).FormattedValue)) & ","

                ' Exactly one of Scarica and Carica receives i and the other gets null.
                ' TempVarSegno is never empty here, because equal quantities never reach this
                ' branch.
                EsitoRispostaMsgBox = TempVarSegno = "Scarica"
                If EsitoRispostaMsgBox Then
                    g_Comando = g_Comando & "" & Str(i) & ","
                Else
                    g_Comando = g_Comando & "null,"
                End If
                EsitoRispostaMsgBox = TempVarSegno = "Carica"
                If EsitoRispostaMsgBox Then
                    g_Comando = g_Comando & "" & Str(i) & ","
                Else
                    g_Comando = g_Comando & "null,"
                End If
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "0,"
                g_Comando = g_Comando & "'" & DateValue(DataRiferimentoInventario.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzino.Text) & "',"
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "'Inventario'"

                g_Comando = g_Comando & ")"

                ' In cloud mode the INSERT and an UPDATE of the stored stock are appended to
                ' Query, each ended by a semicolon, and nothing runs until after the loop.
                EsitoRispostaMsgBox = g_ArchivioinCloud
                If EsitoRispostaMsgBox Then
                    Query = Query & g_Comando & ";UPDATE TabellaMagazziniAssociataArticoli SET "

                    ' A zero target is stored as Null rather than 0, the same rule
                    ' InserisciGiacenzaArticolo applies in local mode.
                    EsitoRispostaMsgBox = TempVarDiff <> 0
                    If EsitoRispostaMsgBox Then
                        Query = Query & "Qta = " & Str(TempVarDiff) & " "
                    Else
                        Query = Query & "Qta = Null "
                    End If
                    Query = Query & "WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(TempVar).Cells(1).FormattedValue) & "' and CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "'; "
                Else
                    ComandoBalanceMagazzino.CommandText = g_Comando
                    ComandoBalanceMagazzino.Connection = ConnessioneDB
                    ComandoBalanceMagazzino.ExecuteNonQuery()
                    ComandoBalanceMagazzino.Dispose()

                    ' In local mode the article's warehouse quantity is set to the column 11
                    ' value, and only then is AggiornaSaldoArticolo called for the same article
                    ' and warehouse.
                    InserisciGiacenzaArticolo(Griglia.Rows(TempVar).Cells(1).Value, TempVarDiff)
                    AggiornaSaldoArticolo(Griglia.Rows(TempVar).Cells(1).Value, CodiceMagazzino.Text)
                End If
            End If

            ' The label shows the count of rows processed so far, including rows that needed no
            ' movement.
            Label7.Text = "Riallineamento quantità magazzino in corso ... (" & (TempVar + 1) & " / " & Griglia.RowCount & ")"
            Label7.Refresh()

            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()
        Next

        Label7.Visible = False
        Label7.Refresh()
        ProgressBar1.Value = 0

        ' Query stays empty when no row differed, and in that case no batch is sent.
        EsitoRispostaMsgBox = g_ArchivioinCloud = True And Query <> ""
        If EsitoRispostaMsgBox Then

            ' The whole batch passes through TraduciQueryPerSQL once. The delete at the start was
            ' sent without this translation.
            Query = TraduciQueryPerSQL(Query)

            RsCercaMagazzino.CommandText = Query
            RsCercaMagazzino.Connection = ConnessioneDB
            RsCercaMagazzino.ExecuteNonQuery()

            RsCercaMagazzino.Dispose()
        End If

        EsitoRispostaMsgBox = g_ArchivioinCloud = True
        If EsitoRispostaMsgBox Then
            Semaforo("Verde")
            ' Runs only after the batch has executed and the indicator is back to green.
            RiallineaTutteLeGiacenzeInCloud(CodiceMagazzino.Text, False)
        End If

        EsitoRispostaMsgBox = g_DisabilitaLogOperazioni = False
        If EsitoRispostaMsgBox Then
            ScriviLog(g_Utente, My.Computer.Name, Now, "Eseguito riallineamento giacenze inventario (n° " & NumeroInventario.Text & " del " & DataInventario.Text & ")", False)
        End If

        Cursor = Cursors.Default

        ' The button stays disabled until InserimentoVeloceQta records a new quantity and enables
        ' it again.
        RiallineaMagazzino.Enabled = False
        BloccaSblocca("Sblocca", "RiallineamentoGiacenza")
        Griglia.ClearSelection()
        Catch
            If g_ArchivioinCloud = True Then
                Semaforo("Verde")
            End If
            Label7.Visible = False
            Cursor = Cursors.Default
            BloccaSblocca("Sblocca", "")
            Throw
        End Try

        F_MsgBox.Show()
    End Sub

    ''' <summary>
    ''' Overwrites the stored quantity for one article in the warehouse currently shown in
    ''' CodiceMagazzino, not one passed in. Zero becomes Null. In cloud mode the query is translated
    ''' before it runs.
    ''' </summary>
    Public Sub InserisciGiacenzaArticolo(ByVal CodiceArticoloTMP As String, ByVal QtaTMP As Double)
        Dim RelCercaMagazzino As OleDbCommand = New OleDbCommand
        Dim Query As String

        Query = "UPDATE TabellaMagazziniAssociataArticoli SET "
        If QtaTMP <> 0 Then
            Query = Query & "Qta = " & Str(QtaTMP) & " "
        Else
            Query = Query & "Qta = Null "
        End If
        Query = Query & "WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(CodiceArticoloTMP) & "' and CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "'"

        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If

        RelCercaMagazzino.CommandText = Query
        RelCercaMagazzino.Connection = ConnessioneDB
        RelCercaMagazzino.ExecuteNonQuery()
        RelCercaMagazzino.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the purchase price, and the database computes the VAT-inclusive price from the row's
    ''' own ValoreIva. For example, 10 with ValoreIva 22 gives 10 * 1.22 = 12.2. A zero price clears
    ''' both fields to Null. This builds into the shared g_Comando and runs it without
    ''' TraduciQueryPerSQL.
    ''' </summary>
    Public Sub AggiornaPrezzoArticolo(ByVal CodiceArticoloTMP As String, ByVal PrezzoArticoloTMP As Double)
        Dim RelCercaMagazzino As OleDbCommand = New OleDbCommand

        g_Comando = "UPDATE TabellaArticoli SET "
        If PrezzoArticoloTMP = 0 Then
            g_Comando = g_Comando & "PrezzoAcquisto = Null, "
            g_Comando = g_Comando & "PrezzoAcquistoIvaInclusa = Null "
        Else
            g_Comando = g_Comando & "PrezzoAcquisto = " & Str(PrezzoArticoloTMP) & ", "
            g_Comando = g_Comando & "PrezzoAcquistoIvaInclusa = " & Str(PrezzoArticoloTMP) & " * (1 + ValoreIva / 100) "
        End If
        g_Comando = g_Comando & "WHERE Codice = '" & ConvertiInStringa(CodiceArticoloTMP) & "' "

        RelCercaMagazzino.CommandText = g_Comando
        RelCercaMagazzino.Connection = ConnessioneDB
        RelCercaMagazzino.ExecuteNonQuery()
        RelCercaMagazzino.Dispose()
    End Sub

    Private Sub InserimentoVeloceQta_Click(sender As System.Object, e As System.EventArgs) Handles InserimentoVeloceQta.Click
        ' Resume Next covers only the starting-row lookup, so an empty grid or a missing current
        ' row does not stop the method. Normal error handling resumes after it.
        On Error Resume Next
        Dim IndiceSuccessivo As Integer
        Dim CodiceTMP As String
        Dim PosizioneScorrimentoGriglia As Long
        Dim NumRow As Integer

        If Griglia.SelectedRows.Count = 0 Then
            NumRow = 0
            Griglia.FirstDisplayedScrollingRowIndex = 0
        Else
            NumRow = Griglia.CurrentRow.Index
        End If
        On Error GoTo 0

        ' Walks down from the current row to the end, asking for one value per row. An empty
        ' answer leaves the loop at once, and the rows already entered keep their values.
        For IndiceSuccessivo = NumRow To Griglia.RowCount - 1

            Griglia.Rows(IndiceSuccessivo).Selected = True

            CodiceTMP = ConvertiInStringa(Griglia.Rows(IndiceSuccessivo).Cells(0).FormattedValue)

            ' Past row 20 the grid scrolls so the row being edited stays about 20 rows below the
            ' top.
            If IndiceSuccessivo > 20 Then
                Griglia.FirstDisplayedScrollingRowIndex = IndiceSuccessivo - 20
            End If

            F_Password.Titolo.Text = "Inserire quantità effettiva:"
            ' The dialog proposes the row's column 10 value, formatted with g_DecimaliQta
            ' decimals.
            F_Password.ValoreProposto.Text = FormatNumber(ConvertiInNumero(Griglia.Rows(IndiceSuccessivo).Cells(10).FormattedValue), g_DecimaliQta)
            F_Password.AbilitaPasswordChar.Checked = False
            F_Password.ShowDialog()

            If g_PasswordValore = "" Then
                CodiceTMP = ""
                Griglia.ClearSelection()
                Exit Sub
            Else
                ' The row key from column 0 is converted with Val and passed together with the raw
                ' text typed in the dialog.
                InserisciQtaEffettiva(Val(CodiceTMP), g_PasswordValore)

                ' AggiornaGriglia reloads the rows, so the scroll position is saved first and put
                ' back afterwards.
                PosizioneScorrimentoGriglia = Griglia.FirstDisplayedScrollingRowIndex

                AggiornaGriglia()

                Griglia.FirstDisplayedScrollingRowIndex = PosizioneScorrimentoGriglia

                RiallineaMagazzino.Enabled = True
            End If
        Next
    End Sub

    Private Sub StampaInventario_Click(sender As System.Object, e As System.EventArgs) Handles StampaInventario.Click
    End Sub

    Private Sub CalcolaValoreInventario_Click(sender As System.Object, e As System.EventArgs) Handles CalcolaValoreInventario.Click
        Cursor = Cursors.WaitCursor

        Dim RelCercaMagazzino As OleDbCommand = New OleDbCommand

        Dim Query As String
        Dim RS As OleDbDataReader
        Dim EsitoRispostaMsgBox As Boolean

        ' With list prices, each row applies discount 1 and then discount 2 to the
        ' already-discounted price, treating a null discount as 0. For example, Prezzo 100,
        ' Sconto1 10 and Sconto2 5 give 90, then 85.5; times QtaEffettiva 2 that is 171.
        EsitoRispostaMsgBox = PrezzoDaListino.Checked = True
        If EsitoRispostaMsgBox Then
            Query = "Select sum(((Prezzo - ((Prezzo / 100) * IIf(IsNull(Sconto1Acquisto),0,Sconto1Acquisto))) - (((Prezzo - ((Prezzo / 100) * IIf(IsNull(Sconto1Acquisto),0,Sconto1Acquisto))) / 100) * IIf(IsNull(Sconto2Acquisto),0,Sconto2Acquisto))) * QtaEffettiva) as Somma FROM TabellaRigheInventario " &
                                    "where IndiceInventario = " & Val(Indice.Text) & " "
        Else
            Query = "Select sum(Prezzo  * QtaEffettiva) as Somma FROM TabellaRigheInventario " &
                                    "where IndiceInventario = " & Val(Indice.Text) & " "
        End If

        EsitoRispostaMsgBox = g_ArchivioinCloud = True
        If EsitoRispostaMsgBox Then
            Query = TraduciQueryPerSQL(Query)
        End If
        RelCercaMagazzino.CommandText = Query
        RelCercaMagazzino.Connection = ConnessioneDB
        RS = RelCercaMagazzino.ExecuteReader

        ' An aggregate returns one row even when no inventory line matches. In that case SUM is
        ' Null and the display shows 0.
        EsitoRispostaMsgBox = RS.HasRows
        If EsitoRispostaMsgBox Then
            RS.Read()

            EsitoRispostaMsgBox = IsDBNull(RS.Item("Somma")) = False
            If EsitoRispostaMsgBox Then
                Valore.Text = FormatNumber(RS.Item("Somma"), g_DecimaliValuta) & " €"
            Else
                Valore.Text = FormatNumber("0", g_DecimaliValuta) & " €"
            End If
        End If

        RS.Close()

        EsitoRispostaMsgBox = PrezzoDaListino.Checked = True
        If EsitoRispostaMsgBox Then
            Query = "Select sum(((Prezzo - ((Prezzo / 100) * IIf(IsNull(Sconto1Acquisto),0,Sconto1Acquisto))) - (((Prezzo - ((Prezzo / 100) * IIf(IsNull(Sconto1Acquisto),0,Sconto1Acquisto))) / 100) * IIf(IsNull(Sconto2Acquisto),0,Sconto2Acquisto))) * QtaEffettiva) as Somma FROM TabellaRigheInventario " &
                                    "where IndiceInventario = " & Val(Indice.Text) & " "
        Else
            Query = "Select sum(Prezzo  * QtaEffettiva) as Somma FROM TabellaRigheInventario " &
                                    "where IndiceInventario = " & Val(Indice.Text) & " "
        End If
        ' The second total repeats the same formula but counts only rows with a positive effective
        ' quantity.
        Query = Query & " and QtaEffettiva > 0 "

        EsitoRispostaMsgBox = g_ArchivioinCloud = True
        If EsitoRispostaMsgBox Then
            Query = TraduciQueryPerSQL(Query)
        End If
        RelCercaMagazzino.CommandText = Query
        RelCercaMagazzino.Connection = ConnessioneDB
        RS = RelCercaMagazzino.ExecuteReader

        EsitoRispostaMsgBox = RS.HasRows
        If EsitoRispostaMsgBox Then
            RS.Read()

            EsitoRispostaMsgBox = IsDBNull(RS.Item("Somma")) = False
            If EsitoRispostaMsgBox Then
                ValoreArticoliMaggioriDiZero.Text = FormatNumber(RS.Item("Somma"), g_DecimaliValuta) & " €"
            Else
                ValoreArticoliMaggioriDiZero.Text = FormatNumber("0", g_DecimaliValuta) & " €"
            End If
        End If

        RS.Close()

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works the same way as InserimentoVeloceQta, but proposes the column 4 price with
    ''' g_DecimaliPrezzo decimals. The row key goes through IndiceSelezione.Text into
    ''' InserisciPrezzo, and afterwards RiallineaPrezzi is enabled.
    ''' </summary>
    Private Sub InserimentoVelocePrezzo_Click(sender As System.Object, e As System.EventArgs) Handles InserimentoVelocePrezzo.Click
        On Error Resume Next
        Dim IndiceSuccessivo As Integer
        Dim PosizioneScorrimentoGriglia As Long
        Dim NumRow As Integer

        If Griglia.SelectedRows.Count = 0 Then
            NumRow = 0
            Griglia.FirstDisplayedScrollingRowIndex = 0
        Else
            NumRow = Griglia.CurrentRow.Index
        End If
        On Error GoTo 0

        For IndiceSuccessivo = NumRow To Griglia.RowCount - 1

            Griglia.Rows(IndiceSuccessivo).Selected = True

            IndiceSelezione.Text = ConvertiInStringa(Griglia.Rows(IndiceSuccessivo).Cells(0).FormattedValue)

            If IndiceSuccessivo > 20 Then
                Griglia.FirstDisplayedScrollingRowIndex = IndiceSuccessivo - 20
            End If

            F_Password.Titolo.Text = "Inserire Imponibile:"
            F_Password.ValoreProposto.Text = FormatNumber(ConvertiInNumero(Griglia.Rows(IndiceSuccessivo).Cells(4).FormattedValue), g_DecimaliPrezzo)
            F_Password.AbilitaPasswordChar.Checked = False
            F_Password.ShowDialog()

            If g_PasswordValore = "" Then
                IndiceSelezione.Text = ""
                Griglia.ClearSelection()
                Exit Sub
            Else
                InserisciPrezzo(Val(IndiceSelezione.Text), g_PasswordValore)

                PosizioneScorrimentoGriglia = Griglia.FirstDisplayedScrollingRowIndex

                AggiornaGriglia()

                Griglia.FirstDisplayedScrollingRowIndex = PosizioneScorrimentoGriglia

                RiallineaPrezzi.Enabled = True
            End If
        Next
    End Sub

    Private Sub Griglia_DoubleClick(sender As Object, e As System.EventArgs) Handles Griglia.DoubleClick
        ' A zero or empty IndiceSelezione means no row has been selected, so no card is opened.
        If Val(IndiceSelezione.Text) = 0 Then Exit Sub

        ' The article is found by its code in column 1. The card is closed before Show so that it
        ' reopens on the newly chosen article.
        g_IndiceArticolo = TrovaIndiceArticoloDaCodice(Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).Value)

        F_SchedaArticolo.Close()
        F_SchedaArticolo.Show()
    End Sub

    Private Sub Descrizione_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Descrizione.KeyPress
        Dim TastoDaConvertire As Short
        TastoDaConvertire = Asc(e.KeyChar)

        ' Keys.Escape equals character code 27, so Esc calls the clear handler with placeholder
        ' sender and event arguments.
        If TastoDaConvertire = System.Windows.Forms.Keys.Escape Then
            PulisciCampiSpese_Click("", AcceptButton)
        End If
    End Sub

    Private Sub Descrizione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Descrizione.KeyUp
        ' Every key release refreshes the grid, so the grid follows the filter while the user
        ' types.
        AggiornaGriglia()
    End Sub

    Private Sub Codice_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Codice.KeyPress
        Dim TastoDaConvertire As Short
        TastoDaConvertire = Asc(e.KeyChar)

        If TastoDaConvertire = System.Windows.Forms.Keys.Escape Then
            PulisciCampiSpese_Click("", AcceptButton)
        End If
    End Sub

    Private Sub Codice_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Codice.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub CodiceAggiuntivo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAggiuntivo.KeyPress
        Dim TastoDaConvertire As Short
        TastoDaConvertire = Asc(e.KeyChar)

        If TastoDaConvertire = System.Windows.Forms.Keys.Escape Then
            PulisciCampiSpese_Click("", AcceptButton)
        End If
    End Sub

    Private Sub CodiceAggiuntivo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CodiceAggiuntivo.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub Griglia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Griglia.Click
        On Error Resume Next
        ' Resume Next guards against a missing current row. With one column or fewer the grid has
        ' no data rows to read.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub
        ' Stores the row key, the row index and the first visible row in form fields, where other
        ' handlers can read the selection and scroll position back.
        IndiceSelezione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        RigaSelezionata = Griglia.CurrentRow.Index
        PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
        On Error GoTo 0
    End Sub

    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Griglia.SelectionChanged
        If Griglia.SelectedRows.Count > 0 Then
            ' Forwarding to Griglia_Click keeps IndiceSelezione up to date when the selection
            ' moves by keyboard as well as by mouse.
            Griglia_Click("", AcceptButton)
        Else
            IndiceSelezione.Text = ""
        End If
    End Sub

    Private Sub Griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        ' Esc clears the selection.
        If Asc(e.KeyChar) = 27 Then
            IndiceSelezione.Text = ""
            Griglia.ClearSelection()
        End If
    End Sub

    Private Sub Griglia_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        ' Saves the sort after the header click, using the name of this form and this grid as the
        ' key.
        SalvaOrdinamentoGriglia(Name, Griglia.Name, e.ColumnIndex)
    End Sub

    Private Sub Griglia_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Griglia_CellMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' Rows open the item card on double-click.
        If e.RowIndex >= 0 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Stores the clicked column and its direction in TabellaOrdinamentoGriglia (twin of
    ''' F_Magazzino.SalvaOrdinamentoGriglia); AggiornaGriglia and StampaInventario read it back.
    ''' </summary>
    Public Sub SalvaOrdinamentoGriglia(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)
        Dim Comando As New OleDbCommand
        Dim Rec As OleDbDataReader
        Dim Esiste As Boolean
        ' Nothing is saved while the grid has no sorted column.
        If Griglia.SortedColumn Is Nothing Then Exit Sub
        Comando.CommandText = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = ? and Griglia = ?"
        Comando.Parameters.AddWithValue("Form", NomeForm)
        Comando.Parameters.AddWithValue("Griglia", NomeGriglia)
        Comando.Connection = ConnessioneDB
        Rec = Comando.ExecuteReader
        Esiste = Rec.HasRows
        Rec.Close()
        ' OleDb binds ? placeholders by position and ignores parameter names. Parameters are
        ' cleared so the second command starts its ordering afresh.
        Comando.Parameters.Clear()
        If Esiste Then
            ' Both statements put Colonna, NomeColonnaDB and Ordinamento first and Form and
            ' Griglia last, so one sequence of AddWithValue calls fits either statement.
            Comando.CommandText = "UPDATE TabellaOrdinamentoGriglia SET Colonna = ?, NomeColonnaDB = ?, Ordinamento = ? WHERE Form = ? and Griglia = ?"
        Else
            Comando.CommandText = "INSERT INTO TabellaOrdinamentoGriglia (Colonna, NomeColonnaDB, Ordinamento, Form, Griglia) VALUES (?, ?, ?, ?, ?)"
        End If
        Comando.Parameters.AddWithValue("Colonna", CInt(Val(Griglia.SortedColumn.Index)))
        Comando.Parameters.AddWithValue("NomeColonnaDB", Griglia.Columns(NumeroColonnaCliccata).DataPropertyName)
        ' SortOrder is Ascending = 1 and Descending = 2, so the stored value is 0 for ascending
        ' and 1 for descending.
        Comando.Parameters.AddWithValue("Ordinamento", CInt(Val(Griglia.SortOrder) - 1))
        Comando.Parameters.AddWithValue("Form", NomeForm)
        Comando.Parameters.AddWithValue("Griglia", NomeGriglia)
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

End Class
