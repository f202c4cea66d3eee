' Deletes the warehouse articles listed in the grid that are not in use, after a triple
' confirmation, along with their rows in the linked barcode, FatturaPA code, movement, warehouse,
' bill-of-materials, supplier, lot and image tables. With a local archive, each row is checked in
' code through ArticoloUtilizzato and its DELETE statements run one by one. With a cloud archive,
' every DELETE is wrapped in a server-side IF NOT EXISTS guard, queued into one
' semicolon-separated text and sent in batches of fifty articles. For the whole run the form is
' locked and, in cloud mode, Semaforo is set to red; a Finally block restores both and reloads the
' grid.
Option Explicit On

Imports System
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports ZXing
Imports System.Object

Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

    Private Sub SoloArticoliNonUtilizzatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloArticoliNonUtilizzatiToolStripMenuItem.Click

        Dim I As Integer
        ' TotaleDaEliminare counts every article queued in cloud mode since the loop started, and
        ' TotaleEliminato only those queued since the last batch was sent; both stay at zero in
        ' local mode.
        Dim TotaleDaEliminare As Integer
        Dim TotaleEliminato As Integer
        Dim ListaComandi As String
        Dim c As OleDbCommand
        Dim d As OleDbCommand
        Dim Qry As String = ""
        Dim Conf As String
        Dim MaxRiga As Integer

        c = New OleDbCommand
        d = New OleDbCommand

        TotaleDaEliminare = 0
        TotaleEliminato = 0
        ' The row count is captured before the loop and used to size the last, partial cloud
        ' batch.
        MaxRiga = Griglia.RowCount

        ' Three gates must all pass: OK on the backup warning, Yes on the second prompt (both
        ' default to the negative button), then typing the confirmation word.
        If MsgBox("Attenzione, questa operazione è irreversibile, pertanto se non è stato effettuato un backup del database è consigliato annullare l'operazione!", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2) = vbCancel Then
            Exit Sub
        End If

        If MsgBox("Attenzione, questa operazione cancellerà tutti gli articoli visualizzati in modo irreversibile, continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = vbNo Then
            Exit Sub
        End If

        Conf = InputBox("Per confermare l'operazione di cancellazione degli articoli visualizzati digitare ""CONFERMO"" nel campo sottostante:", "Conferma")

        ' InputBox returns an empty string when cancelled, so a blank or cancelled entry is
        ' treated as not confirmed. Any other text is trimmed and upper-cased, so " confermo " is
        ' accepted and anything else aborts with a typing-error message.
        If UCase(Trim(Conf)) <> "" Then

            If UCase(Trim(Conf)) <> "CONFERMO" Then
                MsgBox("Errore di digitazione!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        Else

            MsgBox("Cancellazione degli articoli visualizzati non confermata!", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        Me.Cursor = Cursors.WaitCursor
        ' The bar advances once for every grid row, eligible or not, so a full run ends at
        ' Maximum.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        LabelContatore.Text = "0 di " & Griglia.RowCount
        ListaComandi = ""

        ' The form is locked before the Try, so the matching unlock in Finally runs even if a
        ' delete throws.
        BloccaSbloccaFormPerCalcoloListini("Blocca")
        Try

        'Rendo la tabella rossa
        If g_ArchivioinCloud = True Then
            Semaforo("Rosso")
        End If

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Avvio procedura di cancellazione multipla degli articoli di magazzino non utilizzati ...", False)
        End If

        For I = 0 To Griglia.RowCount - 1

            ' Only rows whose cell at index 9 is blank are candidates; the others are skipped but
            ' still advance the progress display.
            If Trim(Griglia.Rows(I).Cells(9).FormattedValue) = "" Then

                If g_ArchivioinCloud = False Then

                    ' Usage is decided in code here. The code in cell 1 is the key for every
                    ' DELETE, while images are matched on the numeric value of cell 0.
                    If ArticoloUtilizzato(Griglia.Rows(I).Cells(1).FormattedValue) = False Then

                        ' Each statement runs on the shared connection as soon as it is built. If
                        ' one throws, the deletions already done for this and earlier articles
                        ' stay, the loop stops, and the Finally block takes over.
                        g_Comando = "DELETE FROM TabellaArticoli WHERE Codice = '" & ConvertiInStringa(Trim(Griglia.Rows(I).Cells(1).FormattedValue)) & "' "
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()

                        'cancellazione in TabellaCodiciABarre
                        g_Comando = "DELETE from TabellaCodiciABarre WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Trim(Griglia.Rows(I).Cells(1).FormattedValue)) & "'"
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()

                        'cancellazione in TabellaCodiciFatturaPA
                        g_Comando = "DELETE from TabellaCodiciFatturaPA WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Trim(Griglia.Rows(I).Cells(1).FormattedValue)) & "'"
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()

                        g_Comando = "DELETE FROM TabellaMovimentiArticoli WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "' "
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()

                        'cancellazione in TabellaMagazziniAssociataArticoli
                        g_Comando = "DELETE from TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()

                        'cancellazione in TabellaDistintaBase
                        g_Comando = "DELETE from TabellaDistintaBase where CodiceArticolo = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "' or CodiceArticoloComposto = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()

                        'cancellazione in TabellaFornitoriArticoli
                        g_Comando = "DELETE from TabellaFornitoriArticoli where CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()

                        'cancellazione in TabellaLotti
                        g_Comando = "DELETE from TabellaLotti WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()

                        'cancellazione immagini associate in TabellaImmagini
                        g_Comando = "DELETE from TabellaImmagini where IndiceAssociato = " & Val(Griglia.Rows(I).Cells(0).FormattedValue) & " and tipo = 'ImmagineArticolo' "
                        c.CommandText = g_Comando
                        c.Connection = ConnessioneDB
                        c.ExecuteNonQuery()
                        c.Dispose()


                    End If

                Else

                    ' In cloud mode the usage test moves to the server. The same guard, true only
                    ' when the code appears in none of the seven listed tables, is prefixed to
                    ' each DELETE below, so every statement re-checks it on its own when the batch
                    ' executes.
                    Qry = "IF NOT EXISTS (Select TOP 1 * FROM TabellaRighe where Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "') " _
                        & "AND  NOT EXISTS (Select TOP 1 * FROM TabellaMovimentiArticoli where Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "') " _
                        & "AND NOT EXISTS (Select TOP 1 * FROM TabellaRigheInventario where Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "') " _
                        & "AND NOT EXISTS (Select TOP 1 * FROM TabellaDistintaBase where CodiceArticolo = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "') " _
                        & "AND NOT EXISTS (Select TOP 1 * FROM TabellaSchedaProduzione where CodiceArticoloDaProdurre = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "') " _
                        & "AND NOT EXISTS (Select TOP 1 * FROM TabellaAssociataSchedaProduzione where CodiceArticolo = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "') " _
                        & "AND NOT EXISTS (Select TOP 1 * FROM TabellaRigheSpostamentoArticoli where Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "') "

                    g_Comando = Qry & "DELETE FROM TabellaArticoli WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                    ' Statements accumulate in ListaComandi, separated by semicolons, nine per
                    ' article, until a batch is sent.
                    ListaComandi &= g_Comando & ";"

                    'cancellazione in TabellaCodiciABarre
                    g_Comando = Qry & "DELETE FROM TabellaCodiciABarre WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                    ListaComandi &= g_Comando & ";"

                    'cancellazione in TabellaCodiciFatturaPA
                    g_Comando = Qry & "DELETE FROM TabellaCodiciFatturaPA WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                    ListaComandi &= g_Comando & ";"

                    g_Comando = Qry & "DELETE FROM TabellaMovimentiArticoli WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                    ListaComandi &= g_Comando & ";"

                    'cancellazione in TabellaMagazziniAssociataArticoli
                    g_Comando = Qry & "DELETE FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                    ListaComandi &= g_Comando & ";"

                    'cancellazione in TabellaDistintaBase
                    g_Comando = Qry & "DELETE FROM TabellaDistintaBase WHERE CodiceArticolo = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "' or CodiceArticoloComposto = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                    ListaComandi &= g_Comando & ";"

                    'cancellazione in TabellaFornitoriArticoli
                    g_Comando = Qry & "DELETE FROM TabellaFornitoriArticoli WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                    ListaComandi &= g_Comando & ";"

                    'cancellazione in TabellaLotti
                    g_Comando = Qry & "DELETE FROM TabellaLotti WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                    ListaComandi &= g_Comando & ";"

                    'cancellazione immagini associate in TabellaImmagini
                    g_Comando = Qry & "DELETE FROM TabellaImmagini WHERE IndiceAssociato = " & Val(Griglia.Rows(I).Cells(0).FormattedValue) & " and tipo = 'ImmagineArticolo' "
                    ListaComandi &= g_Comando & ";"

                    ' These count queued articles, not confirmed deletions, because the server
                    ' guard may still skip an article that turns out to be in use.
                    TotaleDaEliminare += 1
                    TotaleEliminato += 1

                    ' At every fiftieth queued article, the accumulated text is passed through
                    ' TraduciQueryPerSQL, sent as one command and cleared, and the pending count
                    ' is reset.
                    If TotaleDaEliminare Mod 50 = 0 Then

                        ListaComandi = TraduciQueryPerSQL(ListaComandi)
                        d.CommandText = ListaComandi
                        d.Connection = ConnessioneDB
                        d.ExecuteNonQuery()
                        d.Dispose()
                        ListaComandi = ""
                        TotaleEliminato = 0

                    Else

                        ' This sends the final partial batch early once the total passes the last
                        ' multiple of fifty and the pending count equals the remainder. With 120
                        ' rows the remainder is 20, so after the batches at 50 and 100, the 120th
                        ' queued article triggers this send. The condition can be met only when
                        ' every grid row qualified; otherwise the leftover statements go out after
                        ' the loop.
                        If TotaleDaEliminare > MaxRiga - (MaxRiga Mod 50) And TotaleEliminato = MaxRiga Mod 50 Then

                            ListaComandi = TraduciQueryPerSQL(ListaComandi)
                            d.CommandText = ListaComandi
                            d.Connection = ConnessioneDB
                            d.ExecuteNonQuery()
                            d.Dispose()
                            ListaComandi = ""
                            TotaleEliminato = 0

                        End If

                    End If

                End If

            End If

            ' The counter and bar are refreshed explicitly because the loop runs on the UI thread
            ' without yielding.
            LabelContatore.Text = I + 1 & " di " & Griglia.RowCount
            LabelContatore.Refresh()
            ProgressBarMenu.Value += 1
            ProgressBarMenu.Refresh()

        Next

        LabelContatore.Text = ""

        ' This flushes whatever is still queued, which covers any leftovers the in-loop batching
        ' did not send.
        If ListaComandi <> "" Then
            ListaComandi = TraduciQueryPerSQL(ListaComandi)
            d.CommandText = ListaComandi
            d.Connection = ConnessioneDB
            d.ExecuteNonQuery()
            d.Dispose()
            ListaComandi = ""
        End If

        Finally
        'Rendo la tabella verde
        If g_ArchivioinCloud = True Then
            ' This runs in Finally, so the red state set at the start is cleared even when a
            ' command fails.
            Semaforo("Verde")
        End If

        ' The grid is reloaded so deleted articles disappear from it; DoEvents lets pending
        ' messages run before the form is unlocked.
        AggiornaGrigliaArticoli()
        Application.DoEvents()
        BloccaSbloccaFormPerCalcoloListini("Sblocca")
        Me.Cursor = Cursors.Default
        ProgressBarMenu.Value = 0
        End Try

        ' This sits after End Try, so the completion log entry and the success message appear only
        ' when no exception escaped the loop.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Cancellazione multipla degli articoli di magazzino non utilizzati eseguita correttamente", False)
        End If

        MsgBox("Articoli non utilizzati cancellati con successo!", MsgBoxStyle.Information)

    End Sub

End Class
