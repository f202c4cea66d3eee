' Menu and button handlers of the warehouse form that act on the articles now listed in Griglia.
' They cover bulk deletion of every listed article with its dependent records, a valuation of the
' listed stock grouped by the text in column 3, and filling the print table before a report is
' started. Each routine walks the grid row by row, with column 1 as the article code, and advances
' ProgressBarMenu and LabelContatore as it goes. Deletion runs statements on ConnessioneDB, one at
' a time for a local archive or in batches for a cloud archive. Printing writes to
' ConnessioneDBLSollerix, which the click handlers open before filling TabellaStampa and starting
' TimerStampa.
Imports System
Imports System.Data.OleDb
Imports System.Windows
Imports System.Windows.Forms
Imports System.Environment
Imports System.IO.Path
Imports System.IO.File
Imports Microsoft.Win32
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Newtonsoft.Json

Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

#Region "Algoritmi di ricerca"

    ''' <summary>
    ''' Deletes every article shown in the grid, together with its barcodes, PA codes, movements,
    ''' warehouse links, bill-of-materials rows, supplier links, lots and images, and unlinks it
    ''' from document rows. Only the rows currently in Griglia are affected, so the active filter
    ''' decides the scope.
    ''' </summary>
    Private Sub TuttiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TuttiToolStripMenuItem.Click
        Dim cmd1 As OleDbCommand = New OleDbCommand
        Dim cmd2 As OleDbCommand = New OleDbCommand

        Dim I As Integer
        Dim Z As Integer = 0
        Dim Condizione As Integer
        Dim Indice As Integer = 0
        Condizione = 0

        ' Three confirmations must all pass before anything is touched. Two message boxes default
        ' to Cancel/No, then a typed word is required.
        If MsgBox("Attenzione, questa operazione è irreversibile, pertanto se non è stato effettuato un backup del database è consigliato annullare l'operazione!", vbOKCancel + vbCritical + vbDefaultButton2) = vbCancel Then
            Exit Sub
        End If
        If MsgBox("Attenzione, questa operazione cancellerà tutti gli articoli visualizzati in modo irreversibile, continuare?", vbYesNo + vbQuestion + vbDefaultButton2) = vbNo Then
            Exit Sub
        End If

        ' The answer is trimmed and upper-cased, so " confermo " is accepted. An empty answer
        ' reports "not confirmed", and any other text reports a typing error; both exit without
        ' changes.
        Dim Risposta As String = InputBox("Per confermare l'operazione di cancellazione degli articoli visualizzati digitare ""CONFERMO"" nel campo sottostante:", "Conferma")
        If UCase(Trim(Risposta)) <> "" Then
            If UCase(Trim(Risposta)) <> "CONFERMO" Then
                MsgBox("Errore di digitazione!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Else
            MsgBox("Cancellazione degli articoli visualizzati non confermata!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The progress bar counts one step per grid row, so its Maximum equals RowCount.
        Me.Cursor = Cursors.WaitCursor
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        LabelContatore.Text = "0 di " & Griglia.RowCount
        Dim Queries As String = ""


        ' "Blocca" is paired with "Sblocca" in the Finally block, so the form is released even if
        ' a statement throws.
        BloccaSbloccaFormPerCalcoloListini("Blocca")
        Try
        ' Semaforo("Rosso") is inside the Try, so the matching Semaforo("Verde") in Finally runs
        ' whenever the red one did, including on failure.
        If g_ArchivioinCloud = True Then Semaforo("Rosso")
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Avvio procedura di cancellazione multipla articoli di magazzino ...", False)
        End If


        For I = 0 To Griglia.RowCount - 1 Step 1
            ' Local archive: each statement runs immediately through cmd1 on ConnessioneDB, with
            ' no transaction, so a failure midway leaves the earlier articles already deleted.
            If g_ArchivioinCloud = False Then


                ''''''''''''''''''''''''''''''''''''''''''
                '  STATEMENTS CLASSICI MS ACCESS
                ''''''''''''''''''''''''''''''''''''''''''
                g_Comando = "DELETE FROM TabellaArticoli WHERE Codice = '" & ConvertiInStringa(Trim(Griglia.Rows(I).Cells(1).FormattedValue)) & "' "
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "DELETE from TabellaCodiciABarre WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Trim(Griglia.Rows(I).Cells(1).FormattedValue)) & "'"
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "DELETE from TabellaCodiciFatturaPA WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Trim(Griglia.Rows(I).Cells(1).FormattedValue)) & "'"
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "DELETE FROM TabellaMovimentiArticoli WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "' "
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "DELETE from TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "DELETE from TabellaDistintaBase where CodiceArticolo = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "' or CodiceArticoloComposto = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                ' A bill-of-materials row is removed whether the article is the component
                ' (CodiceArticolo) or the assembled item (CodiceArticoloComposto).
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "DELETE from TabellaFornitoriArticoli where CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "DELETE from TabellaLotti WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "DELETE from TabellaImmagini where IndiceAssociato = " & Val(Griglia.Rows(I).Cells(0).FormattedValue) & " and tipo = 'ImmagineArticolo' "
                ' Images are matched by the numeric index in column 0, read with Val, not by the
                ' code in column 1, and only rows of type ImmagineArticolo are removed.
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()
                '
                g_Comando = "UPDATE TabellaRighe SET Articolo = 0 WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "' "
                ' Document rows are kept but their Articolo flag is reset to 0, so existing
                ' documents stay intact after the article is gone.
                cmd1.CommandText = g_Comando
                cmd1.Connection = ConnessioneDB
                cmd1.ExecuteNonQuery()
                cmd1.Dispose()

            Else

                ' Cloud archive: the same ten statements are appended to Queries, each ended by
                ' ";", and sent later as one command per batch of articles.
                g_Comando = "DELETE FROM TabellaArticoli WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "DELETE FROM TabellaCodiciABarre WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "DELETE FROM TabellaCodiciFatturaPA WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "DELETE FROM TabellaMovimentiArticoli WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "DELETE FROM TabellaMagazziniAssociataArticoli WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "DELETE FROM TabellaDistintaBase WHERE CodiceArticolo = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "' or CodiceArticoloComposto = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "DELETE FROM TabellaFornitoriArticoli WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "DELETE FROM TabellaLotti WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "'"
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "DELETE FROM TabellaImmagini WHERE IndiceAssociato = " & Val(Griglia.Rows(I).Cells(0).FormattedValue) & " and tipo = 'ImmagineArticolo' "
                Queries = Queries & g_Comando & ";"
                '
                g_Comando = "UPDATE TabellaRighe SET Articolo = 0 WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "' "
                Queries = Queries & g_Comando & ";"
                ''''''''''''''''''''''''''''''''

                Indice = Indice + 1
                ' Indice counts articles processed in total, while Condizione counts articles in
                ' the current, not yet sent batch and is reset after each send.
                Condizione = Condizione + 1
                ' A full batch of 50 articles (500 statements) is passed through
                ' TraduciQueryPerSQL and executed as one command.
                If Indice Mod 50 = 0 Then
                    Queries = TraduciQueryPerSQL(Queries)
                    cmd2.CommandText = Queries
                    cmd2.Connection = ConnessioneDB
                    cmd2.ExecuteNonQuery()
                    cmd2.Dispose()
                    Queries = ""
                    Condizione = 0
                ElseIf Indice > Val(Griglia.RowCount) - Val(Griglia.RowCount) Mod 50 And Condizione = Val(Griglia.RowCount) Mod 50 Then
                    Queries = TraduciQueryPerSQL(Queries)
                    cmd2.CommandText = Queries
                    cmd2.Connection = ConnessioneDB
                    cmd2.ExecuteNonQuery()
                    cmd2.Dispose()
                    Queries = ""
                    Condizione = 0
                End If

            End If

            ' Label and bar are refreshed explicitly so they repaint inside this long loop.
            LabelContatore.Text = I + 1 & " di " & Griglia.RowCount
            LabelContatore.Refresh()
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()
        Next

        LabelContatore.Text = ""
        If g_DisabilitaLogOperazioni = False Then
            ' The count logged is the grid's row count, taken before the grid is reloaded in
            ' Finally.
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione multipla di " & Griglia.RowCount & " articoli di magazzino eseguita correttamente", False)
        End If

        Finally
        ' Cleanup runs on success and failure alike. AggiornaGrigliaArticoli reloads the grid, so
        ' the deleted rows disappear from view.
        If g_ArchivioinCloud = True Then Semaforo("Verde")
        AggiornaGrigliaArticoli()

        Application.DoEvents()
        BloccaSbloccaFormPerCalcoloListini("Sblocca")
        Me.Cursor = Cursors.Default
        ProgressBarMenu.Value = 0
        End Try
        ' After End Try, so this message appears only when no statement threw; an exception
        ' propagates after the Finally cleanup.
        MsgBox("Tutti gli articoli sono stati cancellati con successo!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, wording the question for all warehouses when Magazzino shows "Tutti",
    ''' then runs the valuation under a wait cursor.
    ''' </summary>
    Private Sub CalcolaValoreMagazzinoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CalcolaValoreMagazzinoToolStripMenuItem.Click
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '  Procedura per il calcolo del valore economico del magazzino
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Magazzino.Text = "Tutti" Then
            If MsgBox("Calcolare il valore di tutti i magazzini?", vbYesNo + vbQuestion) = vbNo Then Exit Sub
        Else
            If MsgBox("Calcolare il valore del magazzino: """ & Magazzino.Text & """ ?", vbYesNo + vbQuestion) = vbNo Then Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        CalcolaValoreMagazzinoNEW()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Values the stock listed in the grid and shows one message with the total value and the
    ''' quantity per group. For each row, value = price (column 4) × quantity (column 10), using
    ''' CalcolaSconto when discount 1 (column 6) is above zero. Rows are grouped by the text in
    ''' column 3. Example without discounts: rows (A, 10, 3), (B, 5, 4), (A, 2, 1) give value 30 +
    ''' 20 + 2 = 52 and groups A: 4 and B: 4.
    ''' </summary>
    Public Sub CalcolaValoreMagazzinoNEW()

        Dim I, Y As Integer

        Const QtaMax As Integer = 20        ' QUANTITA' MASSIMA DI VARIABILITA' PARAMETRICA DELL'ARRAY
        Const Colonne As Integer = 2        ' CONTIENE IL NUMERO MASSIMO DI COLONNE DELLA MATRICE ( Nome e Quantità )
        ' Group table with slots 1..QtaMax in the first index (0 is unused). Column 1 of the
        ' second index holds the group text and column 2 holds the running quantity, stored as a
        ' string.
        Dim Riga(QtaMax, Colonne) As String

        Dim Val1 As Double
        Dim b, b1, b2, b3 As Double
        Dim QtaEnable, TestoLog As String
        Dim TrovatoInArray As Boolean
        Dim c As Double


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '  LUPUS IN FABULA:         array contenente i vari tipi di articoli, e relative quantità, facenti riferimento
        '                           ad un dato magazzino, ad un dato preventivo o cliente (anticipo cassa), o vuoto (esaurito)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Val1 = 0.0
        b = 0.0         ' PREZZO
        b1 = 0.0        ' SCONTO 1
        b2 = 0.0        ' SCONTO 2
        c = 0.0         ' QUANTITA'

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        LabelContatore.Text = "1 di " & Griglia.RowCount

        For Y = 0 To Griglia.RowCount - 1 Step 1

            TrovatoInArray = False
            QtaEnable = CStr(Griglia.Rows(Y).Cells(3).FormattedValue)

            ' Grid text is turned into numbers with ConvertiInNumeroPerDB. Discount 2 is always 0
            ' here, so only discount 1 can trigger the discounted branch.
            b = ConvertiInNumeroPerDB(Griglia.Rows(Y).Cells(4).FormattedValue)    ' prezzo
            b1 = ConvertiInNumeroPerDB(Griglia.Rows(Y).Cells(6).FormattedValue)   ' sc.1
            b2 = 0.0                                                              ' sc.2
            c = ConvertiInNumeroPerDB(Griglia.Rows(Y).Cells(10).FormattedValue)
            b3 = b3 + c

            ' Rows with an empty group text are collected under the label "<?>" instead of
            ' matching an empty slot.
            If QtaEnable = "" Then
                QtaEnable = "<?>"
            End If

            If b1 > 0.0 Or b2 > 0.0 Then       ' SE C'E STATO ALMENO 1 SCONTO                   valore da ordinare
                Val1 = Val1 + (CalcolaSconto(b, b1, b2) * c)
            Else                               ' SE NON C'ERA ALCUNO SCONTO                     valore da ordinare
                Val1 = Val1 + (b * c)
            End If

            '
            '  RICERCA DELL'ELEMENTO ESISTENTE NELL'ARRAY
            '
            For I = 1 To 20
                ' The stored quantity is a string, so it is converted to a number before c is
                ' added, then written back.
                If Riga(I, 1) = QtaEnable Then
                    Riga(I, 2) = ConvertiInNumeroPerDB(Riga(I, 2)) + c
                    TrovatoInArray = True
                    Exit For
                End If
            Next

            ' A new group takes the first empty slot. Past 20 distinct groups no slot is free, so
            ' that group's quantity is left out of the listing while its value still counts in
            ' Val1.
            If TrovatoInArray = False Then
                '
                '  RICERCA DI UNA LOCAZIONE VUOTA NELL'ARRAY
                '
                For I = 1 To 20
                    If Riga(I, 1) = "" Then
                        '   Una locazione vuota è stata trovata, posiziona l'articolo li
                        Riga(I, 1) = QtaEnable
                        Riga(I, 2) = c
                        Exit For
                    End If
                Next
            End If

            LabelContatore.Text = Y + 1 & " di " & Griglia.RowCount
            LabelContatore.Refresh()
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()
        Next

        If Mid(ComboPrezzo.Text, Len(ComboPrezzo.Text) - 3, 4) = "i.i." Then
        Else
        End If

        TestoLog = "Listino: " & ComboPrezzo.Text & _
                   vbNewLine & "Valore: " & FormatNumber(Val1, g_DecimaliValuta) & " €" & vbNewLine & vbNewLine & _
                   "Totale quantità: "

        ' Slots fill in order from 1 and are never cleared, so the first empty slot marks the end
        ' of the used groups.
        For I = 1 To QtaMax
            If Riga(I, 1) <> "" Then
                TestoLog = TestoLog & vbNewLine & Riga(I, 1) & ": " & FormatNumber(Riga(I, 2), g_DecimaliQta)
            Else
                Exit For
            End If
        Next

        MsgBox(TestoLog, MsgBoxStyle.Information)
        LabelContatore.Text = ""
        ProgressBarMenu.Value = 0
    End Sub

    Private Sub ModificaListiniIvaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ModificaListiniIvaToolStripMenuItem.Click
        F_MagazzinoUtility.ShowDialog()
        ' ShowDialog blocks, so this refresh runs only after the utility dialog has closed.
        F_Magazzino_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
    End Sub

    Private Sub Magazzino_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Magazzino.SelectedIndexChanged
        ' CodiceMagazzino's items run parallel to Magazzino's, so the same index gives the
        ' warehouse code for the chosen name.
        CodiceMagazzino.Text = CodiceMagazzino.Items.Item(Magazzino.SelectedIndex)
        ' While NonFareSelectedIndexChangedMagazzini is True, a selection change only syncs the
        ' code combo and leaves the grid as it is.
        If NonFareSelectedIndexChangedMagazzini = False Then AggiornaGrigliaArticoli()
    End Sub

#End Region

#Region "Stampe"

    Private Sub Stampa_Click(sender As System.Object, e As System.EventArgs) Handles Stampa.Click
        ' ConnessioneDBLSollerix must be closed on entry, because Open on an already open
        ' OleDbConnection throws. PreparaStampa needs it open.
        ConnessioneDBLSollerix.Open()
        g_ReportStampa = "StampaMagazzino"
        Me.Cursor = Cursors.WaitCursor
        PreparaStampa()
        ' g_ReportStampa is set before the timer starts, so it names this report for whatever runs
        ' next.
        TimerStampa.Start()
    End Sub

    ''' <summary>
    ''' Rebuilds TabellaStampa from the grid: the table is emptied first, then one row is inserted
    ''' per grid row, in grid order.
    ''' </summary>
    Sub PreparaStampa()
        Dim cmd2 As OleDbCommand = New OleDbCommand
        Dim cmd3 As OleDbCommand = New OleDbCommand
        Dim I As Integer

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        g_Comando = "DELETE from TabellaStampa "
        cmd2.CommandText = g_Comando
        cmd2.Connection = ConnessioneDBLSollerix
        cmd2.ExecuteNonQuery()
        cmd2.Dispose()

        If Griglia.Rows.Count > 0 Then
            For I = 0 To Griglia.RowCount - 1 Step 1
                ' Grid columns 1, 2, 3, 4, 5, 8, 9, 10, 11 and 12 map in order to
                ' Descrizione1..Descrizione10; columns 0, 6 and 7 are not printed. Every value is
                ' stored as quoted text.
                g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5, Descrizione6, Descrizione7, Descrizione8, Descrizione9, Descrizione10, Descrizione11) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(1).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(2).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(3).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(4).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(5).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(8).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(9).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(10).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(11).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(I).Cells(12).FormattedValue) & "', "
                ' Column 13 is read through its Value, not its formatted text, and converted by
                ' ConvertiTrueFalse into Descrizione11.
                g_Comando = g_Comando & "'" & ConvertiTrueFalse(Griglia.Rows(I).Cells(13).Value) & "' "
                g_Comando = g_Comando & ")"
                cmd2.CommandText = g_Comando
                cmd2.Connection = ConnessioneDBLSollerix
                cmd2.ExecuteNonQuery()
                cmd2.Dispose()

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' The progress bar repaints between inserts; other form events do not run here.
                ProgressBarMenu.Refresh()
            Next
        End If
    End Sub

    Private Sub StampaListinoPrezzi_Click(sender As System.Object, e As System.EventArgs) Handles StampaListinoPrezzi.Click
        ' Same sequence as Stampa_Click, with the price-list report name and PreparaStampaListino
        ' filling the print table.
        ConnessioneDBLSollerix.Open()
        g_ReportStampa = "StampaListinoPrezzi"
        Me.Cursor = Cursors.WaitCursor
        PreparaStampaListino()
        TimerStampa.Start()
    End Sub

#End Region

End Class
