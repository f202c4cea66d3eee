' Computes totals for incoming documents, exports the grid on the current tab to a tab-separated
' text file, and starts printing. CalcolaTotaliArticoliIngresso builds an aggregate query in the
' shared g_Comando from the form's filter boxes, runs it on ConnessioneDB and writes formatted
' sums into the total boxes. The export menu picks EsportaUscite or EsportaIngressi by tab name.
' Both use SaveFileDialog1 and ProgressBarMenu, and both start TimerProgressBarEsportazione, whose
' tick resets the bar. Printing opens ConnessioneDBLSollerix, sets g_ReportStampa, prepares the
' report for the tab and then starts TimerStampa.
Imports System.IO
Imports System.Data.OleDb
Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces whatever g_Comando held with a query that returns one aggregate row: the sums of
    ''' Imponibile and Qta over article rows of documents flagged DocumentoDaTerzi, with no negative
    ''' unit price. Each non-empty filter box adds one more AND condition.
    ''' </summary>
    Sub CalcolaTotaliArticoliIngresso()

        Dim CmdLeggiTotali As New OleDbCommand()

        'Definizione di Variabili locali.
        Dim RecordsetLeggiTotali As OleDbDataReader
        Dim Filtro As String

        ' Only the exact text "Articoli (tutti)" drops the CaricaMagazzino = 1 restriction; any
        ' other selection keeps only documents whose parameters load stock.
        If TipoVisualizzazione.Text = "Articoli (tutti)" Then
            Filtro = " "
        Else
            Filtro = " and TabellaParametriDocumenti.CaricaMagazzino = 1 "
        End If

        ' TabellaAnagrafiche is LEFT JOINed, so rows with no matching party still count. Once a
        ' Campo1..Campo9 filter is set, its equality on a missing party's NULL column fails, and
        ' those rows drop out.
        g_Comando = "Select sum(TabellaRighe.Imponibile) as SommaDiTotale, sum(TabellaRighe.Qta) as SommaDiQta " _
        & " From (((TabellaRighe INNER JOIN TabellaArticoli ON TabellaArticoli.Codice = TabellaRighe.Codice) " _
        & " INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaRighe.IndiceDocumento ) " _
        & " INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaRighe.CodiceDocumento) " _
        & "  LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaRighe.CodiceAnagrafica " _
        & " WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 1 and TabellaRighe.Articolo = 1 and TabellaRighe.PrezzoUnitario >= 0 " _
        & Filtro

        'filtro per intestatario.
        If CodiceAnagrafica.Text <> "" Then g_Comando = g_Comando & " and TabellaDocumenti.CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "

        ' The party fields Campo1 to Campo9 each add an equality on TabellaAnagrafiche. Every
        ' value passes through ConvertiInStringa before it is placed between quotes.
        If Campo1Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo1 = '" & ConvertiInStringa(Campo1Anagrafiche.Text) & "' "
        If Campo2Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo2 = '" & ConvertiInStringa(Campo2Anagrafiche.Text) & "' "
        If Campo3Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo3 = '" & ConvertiInStringa(Campo3Anagrafiche.Text) & "' "
        If Campo4Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo4 = '" & ConvertiInStringa(Campo4Anagrafiche.Text) & "' "
        If Campo5Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo5 = '" & ConvertiInStringa(Campo5Anagrafiche.Text) & "' "
        If Campo6Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo6 = '" & ConvertiInStringa(Campo6Anagrafiche.Text) & "' "
        If Campo7Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo7 = '" & ConvertiInStringa(Campo7Anagrafiche.Text) & "' "
        If Campo8Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo8 = '" & ConvertiInStringa(Campo8Anagrafiche.Text) & "' "
        If Campo9Anagrafiche.Text <> "" Then g_Comando = g_Comando & " and TabellaAnagrafiche.Campo9 = '" & ConvertiInStringa(Campo9Anagrafiche.Text) & "' "

        'filtri per data.
        If IsDate(Dal.Text) And IsDate(Al.Text) Then
            ' If both dates are valid, the query gets a closed range. If only Dal is valid, it
            ' gets DataRiferimento >= Dal; if only Al, DataRiferimento <= Al; if neither is valid,
            ' there is no date filter. Each date is turned into text here and parsed again by
            ' datevalue inside the query.
            g_Comando = g_Comando & " and DataRiferimento >= datevalue( '" & DateValue(Dal.Text) & "') " _
            & " and DataRiferimento <= datevalue( '" & DateValue(Al.Text) & "') "
        End If
        If IsDate(Dal.Text) And IsDate(Al.Text) = False Then
            g_Comando = g_Comando & " and DataRiferimento >= datevalue( '" & DateValue(Dal.Text) & "') "
        End If
        If IsDate(Dal.Text) = False And IsDate(Al.Text) Then
            g_Comando = g_Comando & " and DataRiferimento <= datevalue( '" & DateValue(Al.Text) & "') "
        End If

        'filtri per Articolo.
        If Campo1.Text <> "" Then g_Comando = g_Comando & " and TabellaArticoli.Campo1 = '" & ConvertiInStringa(Campo1.Text) & "' "
        If Campo2.Text <> "" Then g_Comando = g_Comando & " and TabellaArticoli.Campo2 = '" & ConvertiInStringa(Campo2.Text) & "' "
        If Campo3.Text <> "" Then g_Comando = g_Comando & " and TabellaArticoli.Campo3 = '" & ConvertiInStringa(Campo3.Text) & "' "
        If Campo4.Text <> "" Then g_Comando = g_Comando & " and TabellaArticoli.Campo4 = '" & ConvertiInStringa(Campo4.Text) & "' "
        If Campo5.Text <> "" Then g_Comando = g_Comando & " and TabellaArticoli.Campo5 = '" & ConvertiInStringa(Campo5.Text) & "' "
        ' Limits the totals to rows of one incoming document code.
        If CodiceDocumentoIngresso.Text <> "" Then g_Comando = g_Comando & " and TabellaRighe.CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoIngresso.Text) & "' "
        ' Only the literal "Tutti" skips this filter. An empty box still adds CodiceMagazzino =
        ' ''.
        If CodiceMagazzino.Text <> "Tutti" Then g_Comando = g_Comando & " and TabellaRighe.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' "

        ' The translation runs after every filter has been appended, so they are all part of the
        ' converted text.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        CmdLeggiTotali.CommandText = g_Comando
        CmdLeggiTotali.Connection = ConnessioneDB
        RecordsetLeggiTotali = CmdLeggiTotali.ExecuteReader

        ' SUM gives NULL when no row matches, and each NULL becomes an empty box, as does a reader
        ' with no rows.
        If RecordsetLeggiTotali.HasRows Then
            RecordsetLeggiTotali.Read()
            If Not IsDBNull(RecordsetLeggiTotali("SommaDiQta")) Then
                TotaleQuantitaArticoliIngresso.Text = RecordsetLeggiTotali("SommaDiQta")
            Else
                TotaleQuantitaArticoliIngresso.Text = ""
            End If
            If Not IsDBNull(RecordsetLeggiTotali("SommaDiTotale")) Then
                TotaleImponibileIngresso.Text = RecordsetLeggiTotali("SommaDiTotale")
            Else
                TotaleImponibileIngresso.Text = ""
            End If
        Else
            TotaleQuantitaArticoliIngresso.Text = ""
            TotaleImponibileIngresso.Text = ""
        End If

        RecordsetLeggiTotali.Close()

        'formatto visualizzazione.
        TotaleQuantitaArticoliIngresso.Text = FormatNumber(ConvertiInNumero(TotaleQuantitaArticoliIngresso.Text), g_DecimaliQta)
        TotaleImponibileIngresso.Text = FormatNumber(ConvertiInNumero(TotaleImponibileIngresso.Text), g_DecimaliValuta)

        'pulizia totali che non si usano.
        TotaleIvaIngresso.Text = ""
        TotaleIngresso.Text = ""
        TotaleRitenutaIngresso.Text = ""

    End Sub

    ''' <summary>
    ''' Dispatches on the selected TabPage's Name; on any other tab the menu does nothing.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click

        'controlliamo qual'è la TabPage presente.
        If TabControl1.SelectedTab.Name = "TabPageInUscita" Then EsportaUscite()
        If TabControl1.SelectedTab.Name = "TabPageInIngresso" Then EsportaIngressi()

    End Sub

    ''' <summary>
    ''' Writes one line per row of GrigliaUscita. Visible, non-image cells are joined by tabs, check
    ''' boxes become 1 or 0, and other values are trimmed and passed through
    ''' PulisciStringaPerEsportazioniInTXT.
    ''' </summary>
    Sub EsportaUscite()
        'Esportazione su file di testo.

        'Definizione di Variabili locali.
        Dim ErroreSegnalato As Boolean
        Dim ScritturaFile As StreamWriter = Nothing
        On Error GoTo CtrlError
        Dim ValoreCella As String
        Dim Riga As Integer
        Dim Colonna As Integer
        Dim RecordDaScrivere As String
        Dim StringaSeparatoreTesto As String
        Dim PercorsoSalvataggioTXT As String

        RecordDaScrivere = ""
        StringaSeparatoreTesto = ""
        ' Without activation, nothing is written. The license form is closed before ShowDialog so
        ' that it opens modally from a closed state.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        ' An empty grid stops here with a message, before the save dialog opens.
        If GrigliaUscita.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            StringaSeparatoreTesto = vbTab
            ' The maximum equals the row count, and the loop adds one per row written, so the bar
            ' is full when the loop ends.
            ProgressBarMenu.Maximum = GrigliaUscita.RowCount
            ProgressBarMenu.Value = 0
            SaveFileDialog1.Filter = "File di Testo|*.txt"
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                PercorsoSalvataggioTXT = SaveFileDialog1.FileName
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            ' CreateText creates the file or truncates an existing one before writing.
            ScritturaFile = File.CreateText(PercorsoSalvataggioTXT)
            For Riga = 0 To GrigliaUscita.RowCount - 1
                RecordDaScrivere = ""
                ValoreCella = ""
                For Colonna = 0 To GrigliaUscita.ColumnCount - 1
                    ' Visibility is read from the column, while the Image test is made per cell on
                    ' its formatted value type.
                    If GrigliaUscita.Columns.Item(Colonna).Visible = True And GrigliaUscita.Rows(Riga).Cells(Colonna).FormattedValueType.Name <> "Image" Then
                        If GrigliaUscita.Rows(Riga).Cells(Colonna).FormattedValueType.Name = "Boolean" Then
                            ' A checked box formats as True and is written as "1"; anything else
                            ' is written as "0".
                            If GrigliaUscita.Rows(Riga).Cells(Colonna).FormattedValue = "True" Then
                                ValoreCella = "1"
                            Else
                                ValoreCella = "0"
                            End If
                        Else
                            ValoreCella = PulisciStringaPerEsportazioniInTXT(Trim(GrigliaUscita.Rows(Riga).Cells(Colonna).FormattedValue))
                        End If
                        If RecordDaScrivere = "" Then
                            RecordDaScrivere = ValoreCella
                        Else
                            RecordDaScrivere = RecordDaScrivere & StringaSeparatoreTesto & ValoreCella
                        End If
                    End If
                Next
                ScritturaFile.WriteLine(RecordDaScrivere)
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' Lets the progress bar repaint and the form respond while a long grid is written.
                Application.DoEvents()
            Next
            ScritturaFile.Close()
            Me.Cursor = Cursors.Default
            ' ErroreSegnalato becomes True only in the error handler, so this message appears only
            ' when no error was raised.
            If ErroreSegnalato = False Then MsgBox("Esportazione completata!", MsgBoxStyle.Information)
            ' The timer zeroes the bar on its first tick, so the finished bar stays visible for
            ' one interval.
            TimerProgressBarEsportazione.Start()
        End If

        On Error GoTo 0
        Exit Sub

CtrlError:
        ' Visual Basic sets Err.Number 57 for an IOException, for example when the chosen file is
        ' held by another program. The writer is closed and the export ends.
        If Err.Number = 57 Then
            ChiudiFileEsportazione(ScritturaFile)
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            ' Any other error shows its warning only once, marks the export as flawed and resumes
            ' at the next statement, so the remaining rows are still written.
            If ErroreSegnalato = False Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
            ErroreSegnalato = True
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Does the same as EsportaUscite, but reads GrigliaIngresso; the two must be changed together
    ''' to keep the exported formats alike.
    ''' </summary>
    Sub EsportaIngressi()
        'Esportazione su file di testo.

        'Definizione di Variabili locali.
        Dim ErroreSegnalato As Boolean
        Dim ScritturaFile As StreamWriter = Nothing
        On Error GoTo CtrlError
        Dim ValoreCella As String
        Dim Riga As Integer
        Dim Colonna As Integer
        Dim RecordDaScrivere As String
        Dim StringaSeparatoreTesto As String
        Dim PercorsoSalvataggioTXT As String

        RecordDaScrivere = ""
        StringaSeparatoreTesto = ""
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If GrigliaIngresso.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            StringaSeparatoreTesto = vbTab
            ProgressBarMenu.Maximum = GrigliaIngresso.RowCount
            ProgressBarMenu.Value = 0
            SaveFileDialog1.Filter = "File di Testo|*.txt"
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
            SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                PercorsoSalvataggioTXT = SaveFileDialog1.FileName
            Else
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()
            ScritturaFile = File.CreateText(PercorsoSalvataggioTXT)
            For Riga = 0 To GrigliaIngresso.RowCount - 1
                RecordDaScrivere = ""
                ValoreCella = ""
                For Colonna = 0 To GrigliaIngresso.ColumnCount - 1
                    If GrigliaIngresso.Columns.Item(Colonna).Visible = True And GrigliaIngresso.Rows(Riga).Cells(Colonna).FormattedValueType.Name <> "Image" Then
                        If GrigliaIngresso.Rows(Riga).Cells(Colonna).FormattedValueType.Name = "Boolean" Then
                            If GrigliaIngresso.Rows(Riga).Cells(Colonna).FormattedValue = "True" Then
                                ValoreCella = "1"
                            Else
                                ValoreCella = "0"
                            End If
                        Else
                            ValoreCella = PulisciStringaPerEsportazioniInTXT(Trim(GrigliaIngresso.Rows(Riga).Cells(Colonna).FormattedValue))
                        End If
                        If RecordDaScrivere = "" Then
                            RecordDaScrivere = ValoreCella
                        Else
                            RecordDaScrivere = RecordDaScrivere & StringaSeparatoreTesto & ValoreCella
                        End If
                    End If
                Next
                ScritturaFile.WriteLine(RecordDaScrivere)
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                Application.DoEvents()
            Next
            ScritturaFile.Close()
            Me.Cursor = Cursors.Default
            If ErroreSegnalato = False Then MsgBox("Esportazione completata!", MsgBoxStyle.Information)
            TimerProgressBarEsportazione.Start()
        End If

        On Error GoTo 0
        Exit Sub

CtrlError:
        If Err.Number = 57 Then
            ChiudiFileEsportazione(ScritturaFile)
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            If ErroreSegnalato = False Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
            ErroreSegnalato = True
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Called by both export handlers on error 57. The writer is Nothing when File.CreateText
    ''' itself failed, and then there is nothing to close.
    ''' </summary>
    Private Sub ChiudiFileEsportazione(ByVal Scrittore As StreamWriter)
        ' Closes the export file; an error raised while flushing is ignored.
        If Scrittore Is Nothing Then Exit Sub
        Try
            Scrittore.Close()
        Catch
        End Try
    End Sub

    Private Sub InformazioneEsportazione_Click(sender As Object, e As EventArgs) Handles InformazioneEsportazione.Click
        ' Any error while the information dialog is shown is ignored; g_TestoInformazioni is set
        ' before the dialog opens.
        On Error Resume Next
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Acts as a one-shot: the first tick zeroes the bar and switches the timer off.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick

        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False

    End Sub

    ''' <summary>
    ''' Unlike the export menu, any tab other than TabPageInUscita prints the incoming report. The
    ''' wait cursor is set here and is not restored by this handler.
    ''' </summary>
    Private Sub Stampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stampa.Click

        ConnessioneDBLSollerix.Open()

        'routine di stampa.
        g_ReportStampa = "StampaStatistiche"

        Me.Cursor = Cursors.WaitCursor

        If TabControl1.SelectedTab.Name = "TabPageInUscita" Then PreparaStampaUscita() Else PreparaStampaIngresso()

        TimerStampa.Start()

    End Sub

End Class
