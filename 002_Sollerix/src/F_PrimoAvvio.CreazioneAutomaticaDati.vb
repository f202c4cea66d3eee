' Seeds sample data on a first-run form and opens other program windows from its menu and grids.
' Step2 drives the F_Documenti form control by control to build random documents spread over a
' date range, and saves each one. Step3 drives F_Scadenzario and F_InserimentoScadenza to mark due
' dates as paid. Data passes to the forms they open through globals set just before each call:
' g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti, g_IndiceScadenza and
' g_IndiceAutomezzoAziendale. The remaining handlers open forms, and they make column 5 of the
' vehicle due-date grid act like a link.
Imports System.Data.OleDb

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

#Region "Crea Automaticamente Dati"
    ''' <summary>
    ''' Builds and saves the requested number of documents one by one through F_Documenti's own
    ''' methods, so each document goes through the same setup, totals and save path as one entered
    ''' by hand. If the count is not positive, the start date is invalid, or documents are to be
    ''' added but none exist, it does nothing.
    ''' </summary>
    Private Sub Step2CreazioneAutomaticaDati_Click(sender As Object, e As EventArgs) Handles Step2CreazioneAutomaticaDati.Click
        Dim CommandSQL As New OleDbCommand
        Dim ComSQL As New OleDbCommand
        Dim IndArt, CodArt As String
        Dim CodiceIva As String
        Dim DataInizio As Date
        Dim DataFine As Date
        Dim i As Integer
        Dim ProgressivoScadenze As Integer  ' Va calcolato a ogni documento
        Dim DivisoreDate As Integer
        Dim CiclicizzazioneData As Date

        Dim GeneratoreNumero As New Random()
        Dim CodDoc As String
        Dim indice As Integer
        Dim IndiceArticolo As Integer
        Dim CiclicizzazioneDoc As Integer
        Dim CiclicizzazioneDati As Integer
        Dim CiclicizzazioneRighe As Integer
        Dim Riga As Integer
        Dim Quantita As Integer
        Dim CiclicizzazioneEvasione As Integer
        Dim GiorniDaAggiungere As Integer

        ' Val turns non-numeric text into 0, so text such as "abc" ends the method at the next
        ' check.
        Dim Int_NumeroDocumentiDaCreareAutomaticamente As Integer = Val(NumeroDocumentiDaCreareAutomaticamente.Text)

        If Val(Int_NumeroDocumentiDaCreareAutomaticamente) <= 0 Then
            Exit Sub
        End If

        ' Verifica del campo Inizio inserimento documenti
        If AggiungiDocumenti.Checked = False Then
            If IsDateCris(DataInizioInserimentoDocumenti.Text) = False Then
                Exit Sub
            End If
            DataInizio = DateValue(DataInizioInserimentoDocumenti.Text)
        Else
            ' In add mode the start date is the date of the most recent existing document, and the
            ' start date field is ignored.
            If EsistenzaDocumenti() = True Then
                DataInizio = TrovaDataDocumentoPiuRecente()
            Else
                Exit Sub
            End If
        End If

        ' Verifica del campo Data fine inserimento documenti
        If IsDateCris(DataFineInserimentoDocumenti.Text) = False Then
            ' An empty or invalid end date falls back to today with the time part removed.
            Dim Adesso As Date = Now
            DataFine = FormatDateTime(Adesso.Date, DateFormat.ShortDate)
        Else
            DataFine = DateValue(DataFineInserimentoDocumenti.Text)
        End If

        CiclicizzazioneData = DataInizio
        If DateDiff(DateInterval.Day, DataInizio, DataFine) <> 0 Then
            DivisoreDate = Math.Ceiling(Int_NumeroDocumentiDaCreareAutomaticamente / DateDiff(DateInterval.Day, DataInizio, DataFine))
        End If
        ' Counts the documents created so far (0 for the first) and sets where each document's
        ' date falls in the range.
        ProgressivoScadenze = 0

        Quantita = 1
        ' The loop writes directly into F_Documenti's controls, so the form is shown and the
        ' message queue pumped, then the method waits three seconds before the first document.
        F_Documenti.Show()
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(3000)
        For CiclicizzazioneDati = 1 To Int_NumeroDocumentiDaCreareAutomaticamente
            Randomize()
            ' Randomize seeds only VB's Rnd; the System.Random used here is instead chained by
            ' reseeding a new generator from the previous one's next value, and every later random
            ' step repeats this.
            GeneratoreNumero = New Random(GeneratoreNumero.Next())
            ' Type choice: while the counter is 0 to 9, one of four combo indices is drawn at
            ' random; at 10, index 16 is used and the counter restarts. Traced from 0, documents 1
            ' to 10 are random, 11 is index 16, 12 to 20 are random, 21 is index 16, and so on.
            If CiclicizzazioneDoc < 10 Then
                indice = GeneratoreNumero.Next(4)
                Select Case indice
                    Case 0
                        indice = 0 ' fattura
                    Case 1
                        indice = 7 ' Ricevuta Fiscale
                    Case 2
                        indice = 9 ' Fattura Acc.
                    Case 3
                        indice = 11 ' DDT Fornitore
                End Select
            Else
                indice = 16 'Corrispettivo
                CiclicizzazioneDoc = 0
            End If
            CiclicizzazioneDoc = CiclicizzazioneDoc + 1
            ' Doc and CodiceDocumento are read at the same index, so their item lists are treated
            ' as parallel; CodDoc holds the code for the row checks below.
            F_Documenti.Doc.Text = F_Documenti.Doc.Items(indice)
            CodDoc = F_Documenti.CodiceDocumento.Items(indice)
            F_Documenti.PulisciCampi()
            F_Documenti.DimensionaGrigliaRighe()
            F_Documenti.SettaParametriDocumento()
            F_Documenti.CaricaTipoDocumento()
            F_Documenti.CaricaSerie()

            ' Setta la data del documento in modo ciclico
            If Int_NumeroDocumentiDaCreareAutomaticamente > 1 Then
                ' Spreads dates evenly from DataInizio to DataFine, truncated by Int. Example: a
                ' 31-day range and 4 documents give 31/3 × 0, 1, 2, 3 = 0, 10, 20, 31 days, so the
                ' last lands on DataFine. A single document gets offset 0.
                GiorniDaAggiungere = Int(DateDiff(DateInterval.Day, DataInizio, DataFine) / (Int_NumeroDocumentiDaCreareAutomaticamente - 1) * ProgressivoScadenze)
            Else
                GiorniDaAggiungere = 0
            End If
            F_Documenti.DataDocumento.Text = FormatDateTime(DateAdd(DateInterval.Day, GiorniDaAggiungere, DataInizio).Date, DateFormat.ShortDate)
            System.Windows.Forms.Application.DoEvents()
            ' The number is proposed only after the date is written, with the message queue pumped
            ' around it.
            F_Documenti.ProponiNumeroDocumento()
            System.Windows.Forms.Application.DoEvents()

            ' Setta il magazzino (1 o 2)
            Randomize()
            GeneratoreNumero = New Random(GeneratoreNumero.Next())
            ' The flag is raised only while the warehouse code is written and is cleared right
            ' after, so whatever reads it sees True only during that change.
            NonChiedereDiModificareIMgazziniDiOgniArticolo = True
            ' Next(1, 3) returns 1 or 2, giving warehouse code "01" or "02".
            i = GeneratoreNumero.Next(1, 3)
            F_Documenti.CodiceMagazzino.Text = "0" & (i)
            NonChiedereDiModificareIMgazziniDiOgniArticolo = False

            ' Setta il codice Anagrafica
            Randomize()
            GeneratoreNumero = New Random(GeneratoreNumero.Next())
            ' Upper bounds of Next are exclusive, so FAF documents get index 2 to 17 and all
            ' others 19 to 663.
            If F_Documenti.CodiceDocumento.Text = "FAF" Then
                F_Documenti.IndiceAnagrafica.Text = GeneratoreNumero.Next(2, 18) ' Maggiore di 18 i fornitori
            Else
                F_Documenti.IndiceAnagrafica.Text = GeneratoreNumero.Next(19, 664)
            End If
            F_Documenti.CaricaDatiAnagrafica("Indice")
            System.Windows.Forms.Application.DoEvents()

            ' Modifica in modo ciclico la commessa del documento
            Randomize()
            GeneratoreNumero = New Random(GeneratoreNumero.Next())
            ' Next(1, 4) yields 1, 2 or 3, and cases 1 and 2 do the same thing, so two documents
            ' in three get a job code from 0001 to 0199 (for example 42 becomes "0042").
            Select Case GeneratoreNumero.Next(1, 4)
                Case 1
                    ' Setta la commessa
                    F_Documenti.CodiceCommessa.Text = Format(GeneratoreNumero.Next(1, 200), "0000")
                    F_Documenti.CaricaDatiCommessa("Codice")
                    System.Windows.Forms.Application.DoEvents()
                Case 2
                    ' Setta la commessa
                    F_Documenti.CodiceCommessa.Text = Format(GeneratoreNumero.Next(1, 200), "0000")
                    F_Documenti.CaricaDatiCommessa("Codice")
                    System.Windows.Forms.Application.DoEvents()
                Case 3
                    ' Nulla se non il Numero
            End Select

            ' Modifica in modo ciclico il Tipo di Pagamento e Id bancario
            Randomize()
            GeneratoreNumero = New Random(GeneratoreNumero.Next())
            ' Next(Count - 1) picks an index from 0 to Count - 2 of the payment list; the payment
            ' code and bank data are then loaded from the chosen text.
            F_Documenti.Pagamento.Text = F_Documenti.Pagamento.Items(GeneratoreNumero.Next(F_Documenti.Pagamento.Items.Count - 1))
            F_Documenti.CaricaCodicePagamento()
            F_Documenti.CaricaDatiBancari()

            ' Setting the row count to zero first means CreaScadenze fills an empty grid for the
            ' chosen payment.
            F_Documenti.GrigliaScadenze.RowCount = 0
            F_Documenti.CreaScadenze()
            F_Documenti.GrigliaScadenze.ClearSelection()
            System.Windows.Forms.Application.DoEvents()

            ' Caso mai impostare la data di liquidazione del documento
            If F_Documenti.CodiceDocumento.Text = "FAF" Or F_Documenti.CodiceDocumento.Text = "FA" Then
                F_Documenti.DataLiquidazioneIva.Text = F_Documenti.DataDocumento.Text
            End If

            ' Setta le righe
            ' Modifica in modo ciclico il numero di Righe
            If F_Documenti.CodiceDocumento.Text = "FAF" Or F_Documenti.CodiceDocumento.Text = "DDTF" Then
                CiclicizzazioneRighe = GeneratoreNumero.Next(5, 10)
            Else
                CiclicizzazioneRighe = GeneratoreNumero.Next(7)
            End If

            For Riga = 0 To CiclicizzazioneRighe
                ' Setta il codice dell'Articolo
                Randomize()
                GeneratoreNumero = New Random(GeneratoreNumero.Next())
                ' Draws article indices from 1 to 5834 until one exists. If no index in that range
                ' exists, the loop never ends.
                Do
                    IndiceArticolo = GeneratoreNumero.Next(1, 5835)
                Loop Until EsistenzaArticolo(IndiceArticolo)

                CodArt = ConvertiInStringa(TrovaCodiceArticoloDaIndice(IndiceArticolo))

                ' Setta il campo Articolo
                F_Documenti.Righe.Rows.Add(1)
                System.Windows.Forms.Application.DoEvents()
                F_Documenti.Righe.Rows(Riga).Cells(0).Value = CodArt

                ' Setta la descrizione dell'articolo
                F_Documenti.Righe.Rows(Riga).Cells(1).Value = TrovaDatiArticolo(CodArt, "Descrizione")

                ' Setta la Unità Misura
                IndArt = TrovaDatiArticolo(CodArt, "UM")
                ' A unit of measure that cannot be found is replaced by "nr".
                If EsistenzaUM(IndArt) = True Then
                    F_Documenti.Righe.Rows(Riga).Cells(2).Value = IndArt
                Else
                    F_Documenti.Righe.Rows(Riga).Cells(2).Value = "nr"
                End If

                ' Setta la quantità
                Randomize()
                GeneratoreNumero = New Random(GeneratoreNumero.Next())
                ' Purchase documents get a quantity of 5 to 19, all others 1 to 9, formatted with
                ' g_DecimaliQta decimals.
                If CodDoc = "FAF" Or CodDoc = "DDTF" Then
                    Quantita = GeneratoreNumero.Next(5, 20)
                Else
                    Quantita = GeneratoreNumero.Next(1, 10)
                End If
                F_Documenti.Righe.Rows(Riga).Cells(3).Value = FormatNumber(Quantita, g_DecimaliQta)

                ' Setta l'Iva corretta
                CodiceIva = TrovaDatiArticolo(CodArt, "CodiceIva")
                ' VAT choice: an unknown code gives "22". A known code that is fully deductible
                ' (100) is kept. A known code that is not fully deductible is kept only when the
                ' document type creates a "Debito", and otherwise "22" is used.
                If EsistenzaCodiceIva(CodiceIva) = True Then
                    If TrovaPercentualeDetrazioneCodiceIva(CodiceIva) <> 100 Then
                        If DocumentoCreaDebitoCredito(CodDoc) = "Debito" Then
                            F_Documenti.Righe.Rows(Riga).Cells(9).Value = CodiceIva
                        Else
                            F_Documenti.Righe.Rows(Riga).Cells(9).Value = "22"
                        End If
                    Else
                        F_Documenti.Righe.Rows(Riga).Cells(9).Value = CodiceIva
                    End If
                Else
                    F_Documenti.Righe.Rows(Riga).Cells(9).Value = "22"
                End If

                ' Setta il prezzo dell'articolo
                If CodDoc = "FAF" Or CodDoc = "DDTF" Then
                    ' Purchase documents take the purchase price, all others the first sale price,
                    ' each formatted with g_DecimaliPrezzo decimals.
                    F_Documenti.Righe.Rows(Riga).Cells(4).Value = FormatNumber(ConvertiInNumero(TrovaDatiArticolo(CodArt, "PrezzoAcquisto")), g_DecimaliPrezzo)
                Else
                    F_Documenti.Righe.Rows(Riga).Cells(4).Value = FormatNumber(ConvertiInNumero(TrovaDatiArticolo(CodArt, "PrezzoVendita1")), g_DecimaliPrezzo)
                End If

                ' A price that converts to zero is replaced by 3, so the line total is never zero.
                If ConvertiInNumeroPerDB(F_Documenti.Righe.Rows(Riga).Cells(4).Value) = 0 Then
                    F_Documenti.Righe.Rows(Riga).Cells(4).Value = "3"
                End If

                ' Cicliczazione Data di Consegna
                F_Documenti.Righe.Rows(Riga).Cells(7).Value = ""
                F_Documenti.Righe.Rows(Riga).Cells(7).Value = ""

                ' Mette il totale della riga
                F_Documenti.Righe.Rows(Riga).Cells(10).Value = FormatNumber(F_Documenti.TotaleRiga(Riga), g_DecimaliValuta)

                ' Mette la percentuale sconto
                F_Documenti.Righe.Rows(Riga).Cells(13).Value = 1

                ' Mette il magazzino (nessun check di integrità)
                F_Documenti.Righe.Rows(Riga).Cells(26).Value = F_Documenti.CodiceMagazzino.Text & " - " & F_Documenti.Magazzino.Text

                ' Caso in cui l'Ordine Fornitore fosse ancora aperto
                If CodDoc = "OF" Then
                    ' Next(1, 2) can only return 1, so Case Is < 2 always runs when reached. In
                    ' both outer branches column 19 gets the row quantity, parsed back from its
                    ' formatted text.
                    If DateDiff(DateInterval.Day, DataFine, DateValue(F_Documenti.DataDocumento.Text)) < 30 And DateValue(F_Documenti.DataDocumento.Text) < DataFine Then  ' Data di inserimento evasione: in un determinato intervallo di giorni
                        Randomize()
                        GeneratoreNumero = New Random(GeneratoreNumero.Next())
                        CiclicizzazioneEvasione = GeneratoreNumero.Next(1, 2)
                        Select Case CiclicizzazioneEvasione
                            Case Is < 2
                                F_Documenti.Righe.Rows(Riga).Cells(19).Value = ConvertiInNumero(F_Documenti.Righe.Rows(Riga).Cells(3).FormattedValue)
                        End Select
                    Else
                        F_Documenti.Righe.Rows(Riga).Cells(19).Value = ConvertiInNumero(F_Documenti.Righe.Rows(Riga).Cells(3).FormattedValue)
                    End If
                End If

                ' Eliminazione delle Righe che non hanno una descrizione
                If F_Documenti.Righe.Rows(Riga).Cells(1).FormattedValue = "0" Then
                    F_Documenti.Righe.Rows.RemoveAt(Riga)
                    Riga = Riga - 1
                End If
                System.Windows.Forms.Application.DoEvents()
            Next

            ' Setta l'agente
            If F_Documenti.GroupBoxAgente.Visible = True Then
                ' Draws an index from 0 to 3 and mirrors it onto Agente, so the two agent combos
                ' are treated as parallel lists.
                F_Documenti.CodiceAgente.SelectedIndex = GeneratoreNumero.Next(4)
                F_Documenti.Agente.SelectedIndex = F_Documenti.CodiceAgente.SelectedIndex
                F_Documenti.CaricaDatiAgente()
            End If

            ' Inserimento riferimento documento
            If CodDoc = "FAF" Or CodDoc = "DDTF" Then
                ' Purchase documents get one reference row: a number from 1 to 9998, a date 1 to
                ' 19 days before the document date, and type "Fattura" or "Fattura Acc." at even
                ' odds.
                F_Documenti.GrigliaRiferimenti.Rows.Add()
                F_Documenti.GrigliaRiferimenti.Rows(F_Documenti.GrigliaRiferimenti.RowCount - 1).Cells(1).Value = 0
                F_Documenti.GrigliaRiferimenti.Rows(F_Documenti.GrigliaRiferimenti.RowCount - 1).Cells(4).Value = GeneratoreNumero.Next(1, 9999)
                F_Documenti.GrigliaRiferimenti.Rows(F_Documenti.GrigliaRiferimenti.RowCount - 1).Cells(5).Value = FormatDateTime(DateValue(F_Documenti.DataDocumento.Text).Date.AddDays(Val(GeneratoreNumero.Next(1, 20)) * -1), DateFormat.ShortDate)
                Select Case GeneratoreNumero.Next(2)
                    Case 0
                        F_Documenti.GrigliaRiferimenti.Rows(F_Documenti.GrigliaRiferimenti.RowCount - 1).Cells(3).Value = "Fattura"
                    Case 1
                        F_Documenti.GrigliaRiferimenti.Rows(F_Documenti.GrigliaRiferimenti.RowCount - 1).Cells(3).Value = "Fattura Acc."
                End Select
            End If

            ' Calcola il totale documento
            F_Documenti.CalcolaTotali()

            ' Registra il documento senza mostrare il messaggio finale
            g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
            ' The global flag is set before saving so the save runs without the confirmation
            ' message; NuovoDocumento then clears the form for the next pass of the loop.
            F_Documenti.SalvaDocumento_Click("", AcceptButton)

            ' preparazione Nuovo Documento
            F_Documenti.NuovoDocumento_Click("", AcceptButton)

            ' Advancing the counter moves the next document's date forward in the range.
            ProgressivoScadenze = ProgressivoScadenze + 1
        Next

        ' Waits one second after the last document, then closes the document form.
        System.Threading.Thread.Sleep(1000)
        F_Documenti.Close()

    End Sub
#End Region

    ''' <summary>
    ''' Marks due dates paid from the first grid row onward. Example: 10 rows with 3 entered pays
    ''' rows 0 to 6 and leaves 3 open.
    ''' </summary>
    Private Sub Step3CreazioneAutomaticaDati_Click(sender As Object, e As EventArgs) Handles Step3CreazioneAutomaticaDati.Click
        ' A minimum of 1 keeps at least one due date open.
        If Val(NumeroDiScadenzeDaLasciareAperte.Text) < 1 Then ' Ha senso che se uno lo mette deve essere almeno un valore pari a 1
            NumeroDiScadenzeDaLasciareAperte.Text = "1"
        End If
        ' Rows run from 0 to RowCount - N - 1, so when N is at least the row count, no due date is
        ' paid.
        Dim Int_NumeroDiScadenzeDaLasciareAperte As Integer = Val(NumeroDiScadenzeDaLasciareAperte.Text)
        F_Scadenzario.Show()
        ' The schedule form is shown, then the method waits five seconds before reading its grid.
        System.Threading.Thread.Sleep(5000)
        For i As Integer = 0 To F_Scadenzario.Griglia.RowCount - Int_NumeroDiScadenzeDaLasciareAperte - 1
            ' The due date's key from column 0 goes through g_IndiceScadenza before the entry form
            ' is shown for that due date.
            g_IndiceScadenza = Val(F_Scadenzario.Griglia.Rows(i).Cells(0).FormattedValue)
            F_InserimentoScadenza.Show()
            F_InserimentoScadenza.Saldata.Checked = True
            ' The payment date is set to the due date itself, and the residual and total paid are
            ' recalculated before the entry is saved.
            F_InserimentoScadenza.DataSaldo.Text = F_InserimentoScadenza.Data.Text
            F_InserimentoScadenza.AggiornaResiduoETotalePagato()
            F_InserimentoScadenza.Inserisci_Click("", AcceptButton)
        Next
        ' Refreshes the schedule grid after all payments are saved.
        F_Scadenzario.AggiornaGriglia()
    End Sub

    Private Sub DatabaseSQLServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseSQLServer.Click
        Dim VersioneSQLServer As String = TrovaVersioneSQLServer()
        ' On an Express edition, only a warning is shown and the form still opens.
        If UCase(VersioneSQLServer) Like UCase("*Express*") Then
            MsgBox("La funzione di importazione dati non è compatibile con" & vbLf & vbCr & Chr(34) & "SQL Server Express Edition" & Chr(34), MsgBoxStyle.Exclamation)
        End If
        On Error Resume Next
        ' The default instance is disposed before ShowDialog, so a fresh form is created each
        ' time; errors from either call are ignored under On Error Resume Next.
        F_DBSQLServer.Dispose()
        F_DBSQLServer.ShowDialog()
        On Error GoTo 0
    End Sub

    Private Sub DiarioPresenze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiarioPresenze.Click

        Me.Cursor = Cursors.WaitCursor

        ' If the shared-folder ini file exists, the saved width and height are used and the window
        ' is centred; otherwise it opens maximised.
        If Dir(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini") <> "" Then
            F_DiarioPresenze.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini", "ResizeFormDiarioPresenze", "FormDiarioPresenzeWidth", "", False)
            F_DiarioPresenze.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini", "ResizeFormDiarioPresenze", "FormDiarioPresenzeHeight", "", False)
            F_DiarioPresenze.StartPosition = FormStartPosition.CenterScreen
        Else
            F_DiarioPresenze.WindowState = FormWindowState.Maximized
        End If

        F_DiarioPresenze.Show()
        F_DiarioPresenze.Mese.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub SchedaAutomezzo_Click(sender As Object, e As EventArgs) Handles SchedaAutomezzo.Click

        Me.Cursor = Cursors.WaitCursor
        F_SchedaAutomezzo.Show()
        F_SchedaAutomezzo.Codice.Focus()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ElencoAutomezzi_Click(sender As Object, e As EventArgs) Handles ElencoAutomezzi.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        F_ElencoAutomezziAziendali.Show()
        ' Errors are ignored throughout, and the window is reset to normal state in case it was
        ' left minimised or maximised.
        F_ElencoAutomezziAziendali.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        F_ElencoAutomezziAziendali.Tipologia.Focus()
        On Error GoTo 0
    End Sub

    Private Sub GrigliaScadenzeAutomezziAziendali_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaScadenzeAutomezziAziendali.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaScadenzeAutomezziAziendali_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaScadenzeAutomezziAziendali.CellMouseMove
        ' Only column 5 shows the hand cursor, matching the click handler that opens a vehicle
        ' card from that column.
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub GrigliaScadenzeAutomezziAziendali_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaScadenzeAutomezziAziendali.CellContentClick
        GrigliaScadenzeAutomezziAziendali.ClearSelection()
    End Sub

    ''' <summary>
    ''' A click in column 5 reads the vehicle key from column 0 of the current row, passes it
    ''' through g_IndiceAutomezzoAziendale, and closes and reopens the vehicle card so it loads that
    ''' vehicle.
    ''' </summary>
    Private Sub GrigliaScadenzeAutomezziAziendali_Click(sender As Object, e As EventArgs) Handles GrigliaScadenzeAutomezziAziendali.Click

        On Error Resume Next
        Dim IndiceCella As Point = GrigliaScadenzeAutomezziAziendali.CurrentCellAddress

        If IndiceCella.X = 5 Then
            ' Raises a flag that other code reads to refresh the start-up info box.
            AggiornareContenutiGroupBoxInfoAvvio = True
            Me.Cursor = Cursors.WaitCursor
            g_IndiceAutomezzoAziendale = Val(GrigliaScadenzeAutomezziAziendali.Rows(GrigliaScadenzeAutomezziAziendali.CurrentRow.Index).Cells(0).FormattedValue)
            F_SchedaAutomezzo.Close()
            F_SchedaAutomezzo.Show()
            Me.Cursor = Cursors.Default
        End If
        On Error GoTo 0
    End Sub

    Private Sub GrigliaScadenzeAutomezziAziendali_MouseUp(sender As Object, e As MouseEventArgs) Handles GrigliaScadenzeAutomezziAziendali.MouseUp
        GrigliaScadenzeAutomezziAziendali.ClearSelection()
    End Sub

    Private Sub GrigliaScadenzeAutomezziAziendali_SelectionChanged(sender As Object, e As EventArgs) Handles GrigliaScadenzeAutomezziAziendali.SelectionChanged
        ' Selection is cleared on every change, click and mouse release, so the grid never shows a
        ' highlighted row.
        GrigliaScadenzeAutomezziAziendali.ClearSelection()
    End Sub

    Private Sub AccessoPortaleWebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccessoPortaleWebFattureElettroniche.Click
        On Error Resume Next
        ' The page opens only when a URL is configured. It opens with Chrome when ChromeInstallato
        ' returns a path, and with the system default handler otherwise; any error is ignored.
        If g_URLPaginaInformazioniFatturaElettronica <> "" Then
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), g_URLPaginaInformazioniFatturaElettronica)
            Else
                Process.Start(g_URLPaginaInformazioniFatturaElettronica)
            End If
        End If
        On Error GoTo 0
    End Sub

    Private Sub StampaEtichette_Click(sender As Object, e As EventArgs) Handles StampaEtichette.Click
        ' Without activation the user is warned: Cancel stops here, and OK opens the form in
        ' limited mode.
        If g_Attivato = False Then
            If MsgBox("Attenzione! Licenza necessaria per utilizzare questa funzionalità." & vbNewLine & "Non essendo presente una licenza d'uso, verrà aperta in modalità limitata.", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, Nothing) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        F_StampaEtichette.Show()
        F_StampaEtichette.Campo1.Focus()
        Me.Cursor = Cursors.Default

    End Sub

End Class
