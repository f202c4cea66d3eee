Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' Prints, or exports to PDF files, the documents of one type in a date range: each ticked
''' document is loaded in F_Documenti (opened minimised) and printed with its StampaAutomatica or
''' exported with its PDF export (g_EsportazioneMultiplaDocumentiInPDF). Both need the licence,
''' as the single print and PDF of F_Documenti do.
''' </summary>
Public Class F_StampaAutomaticaDocumenti

    ''' <summary>
    ''' Fills the type list with active document types in their sort order, presets the range from
    ''' the first of this month to today, lists the installed printers, restores the last PDF folder
    ''' and builds the grid; the other handlers read grid cells by these column positions.
    ''' </summary>
    Private Sub F_StampaAutomaticaDocumenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        CodiceDocumento.Items.Clear()
        Comando.CommandText = "Select Codice FROM TabellaTipiDiDocumenti WHERE Attivo = 1 ORDER BY Ordinamento"
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            CodiceDocumento.Items.Add(Lettore("Codice").ToString)
        End While
        Lettore.Close()
        ' Selecting the first type gives Cerca a code to filter on as soon as the form opens; with
        ' no active types the box stays empty.
        If CodiceDocumento.Items.Count > 0 Then CodiceDocumento.SelectedIndex = 0

        Dal.Text = FormatDateTime(New Date(Now.Year, Now.Month, 1), DateFormat.ShortDate)
        Al.Text = FormatDateTime(Now.Date, DateFormat.ShortDate)

        Stampante.Items.Clear()
        ' An exception while listing printers is swallowed, so the list may be empty or partial,
        ' and the printer text is still set from g_StampantePredefinita.
        Try
            For Each Nome As String In PrinterSettings.InstalledPrinters
                Stampante.Items.Add(Nome)
            Next
        Catch
        End Try
        Stampante.Text = g_StampantePredefinita
        CartellaPDF.Text = LeggiVarString("F_StampaAutomaticaDocumenti_CartellaPDF")

        ' Rows come only from Cerca, so the blank new-row line is turned off; the checkbox at
        ' index 0 is the only editable column.
        Griglia.AllowUserToAddRows = False
        Griglia.Columns.Clear()
        Dim Scelta As New DataGridViewCheckBoxColumn
        Scelta.HeaderText = ""
        Scelta.Width = 30
        Griglia.Columns.Add(Scelta)
        For Each Intestazione As String In New String() {"Indice", "Documento", "Numero", "Data", "Intestatario", "Totale"}
            Griglia.Columns.Add(Intestazione, Intestazione)
            Griglia.Columns(Griglia.ColumnCount - 1).ReadOnly = True
        Next
        ' Index 1 holds Indice, the key PerOgniDocumento passes to F_Documenti, so it is kept but
        ' hidden; index 5, Intestatario, takes the leftover width.
        Griglia.Columns(1).Visible = False
        Griglia.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub Cerca_Click(sender As Object, e As EventArgs) Handles Cerca.Click
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        Griglia.Rows.Clear()
        g_Comando = "Select Indice, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, RagioneSociale, TotaleDocumento FROM TabellaDocumenti WHERE CodiceDocumento = ? "
        ' OleDb placeholders are positional, so parameters must be added in the same order as
        ' their ? marks are appended; the names play no part in matching.
        Comando.Parameters.AddWithValue("@CodiceDocumento", CodiceDocumento.Text)
        ' A bound that IsDateCris rejects is left out, so an empty Dal gives no lower limit.
        If IsDateCris(Dal.Text) Then
            g_Comando &= " and DataDocumento >= ? "
            Comando.Parameters.AddWithValue("@Dal", DateValue(Dal.Text))
        End If
        If IsDateCris(Al.Text) Then
            g_Comando &= " and DataDocumento <= ? "
            Comando.Parameters.AddWithValue("@Al", DateValue(Al.Text))
        End If
        g_Comando &= " ORDER BY DataDocumento, NumeroDocumento"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            ' Values follow the column order from Load, and every row starts ticked; number and
            ' series are joined, so 12 with series "/A" shows "12/A".
            Griglia.Rows.Add(True, Lettore("Indice"), Lettore("TipoDocumento").ToString, Lettore("NumeroDocumento").ToString & Lettore("SerieDocumento").ToString,
                             FormatDateTime(Lettore("DataDocumento"), DateFormat.ShortDate), Lettore("RagioneSociale").ToString,
                             FormatNumber(ConvertiInNumero(Lettore("TotaleDocumento").ToString), g_DecimaliValuta))
        End While
        Lettore.Close()
    End Sub

    ''' <summary>
    ''' Every row gets the opposite of the first row's tick, so one click clears all when the first
    ''' is ticked and ticks all otherwise.
    ''' </summary>
    Private Sub SelezionaTutti_Click(sender As Object, e As EventArgs) Handles SelezionaTutti.Click
        Dim Valore As Boolean = True
        If Griglia.RowCount > 0 Then Valore = Not CBool(Griglia.Rows(0).Cells(0).Value)
        For R As Integer = 0 To Griglia.RowCount - 1
            Griglia.Rows(R).Cells(0).Value = Valore
        Next
    End Sub

    Private Sub SfogliaCartella_Click(sender As Object, e As EventArgs) Handles SfogliaCartella.Click
        Dim Scelta As New FolderBrowserDialog
        If Directory.Exists(CartellaPDF.Text) Then Scelta.SelectedPath = CartellaPDF.Text
        If Scelta.ShowDialog() = DialogResult.OK Then CartellaPDF.Text = Scelta.SelectedPath
    End Sub

    ''' <summary>
    ''' Loads every ticked document in F_Documenti and runs Azione on it; True when at least one ran.
    ''' </summary>
    Private Function PerOgniDocumento(ByVal Azione As Action) As Integer
        ' Returns how many documents Azione ran on, 0 when nothing is ticked or the licence check
        ' fails; both callers report only when the count is above zero.
        Dim Fatti As Integer = 0
        Dim Selezionati As Integer = 0
        For R As Integer = 0 To Griglia.RowCount - 1
            If CBool(Griglia.Rows(R).Cells(0).Value) Then Selezionati += 1
        Next
        If Selezionati = 0 Then
            MsgBox("Attenzione, nessun documento selezionato!", MsgBoxStyle.Critical)
            Return 0
        End If

        ' VerificaLicenza sets g_Attivato, which is read right after it.
        VerificaLicenza("DaDatabase", "", "")
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Return 0
        End If

        Cursor = Cursors.WaitCursor
        ' The bar counts ticked rows only, so its maximum is Selezionati rather than RowCount.
        ProgressBarMenu.Maximum = Selezionati
        ProgressBarMenu.Value = 0
        If Not VerificaFormAperto("F_Documenti") Then
            F_Documenti.WindowState = FormWindowState.Minimized
            F_Documenti.Show()
            F_Documenti.WindowState = FormWindowState.Minimized
        End If
        For R As Integer = 0 To Griglia.RowCount - 1
            If Not CBool(Griglia.Rows(R).Cells(0).Value) Then Continue For
            ' Writing the row's Indice into F_Documenti and calling CaricaDocumento before Azione
            ' means each action works on that row's document.
            F_Documenti.Indice.Text = Griglia.Rows(R).Cells(1).Value.ToString
            F_Documenti.CaricaDocumento()
            Azione()
            Fatti += 1
            ProgressBarMenu.Value = Fatti
            ' DoEvents lets the progress bar repaint between documents.
            Application.DoEvents()
        Next
        ' F_Documenti is closed at the end even when it was already open before the run.
        F_Documenti.Close()
        Cursor = Cursors.Default
        Return Fatti
    End Function

    Private Sub Stampa_Click(sender As Object, e As EventArgs) Handles Stampa.Click
        ' Empty, non-numeric or zero text gives Val 0, which Math.Max raises to 1; "3.7" rounds to
        ' 4 copies.
        g_NumeroCopieStampaAutomaticaDocumenti = Math.Max(1, CInt(Val(NumeroCopie.Text)))
        g_StampanteStampaAutomaticaDocumenti = Stampante.Text
        Dim Fatti As Integer = PerOgniDocumento(Sub() F_Documenti.StampaAutomatica())
        If Fatti > 0 Then
            ' The log line is written only after at least one document printed and when logging is
            ' not disabled.
            If Not g_DisabilitaLogOperazioni Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Stampa multipla documenti (" & Fatti & " - " & CodiceDocumento.Text & ")", False)
            MsgBox("Stampati " & Fatti & " documenti!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub EsportaPDF_Click(sender As Object, e As EventArgs) Handles EsportaPDF.Click
        ' The folder is checked before anything runs, and it is saved for the next session only
        ' once it is known to exist.
        If Not Directory.Exists(CartellaPDF.Text) Then
            MsgBox("Attenzione, selezionare una cartella esistente per i PDF!", MsgBoxStyle.Critical)
            CartellaPDF.Focus()
            Exit Sub
        End If
        ScriviVarString("F_StampaAutomaticaDocumenti_CartellaPDF", CartellaPDF.Text)
        ' The export flag and folder are set before the loop, and the flag and file name are
        ' cleared after it.
        g_EsportazioneMultiplaDocumentiInPDF = True
        g_PercorsoFileDaEsportareInPDF = CartellaPDF.Text
        Dim Fatti As Integer = PerOgniDocumento(Sub()
                                                    ' The file name is rebuilt from F_Documenti's fields
                                                    ' after each document is loaded; slashes in the date
                                                    ' become dashes, so the date adds no folder
                                                    ' separators to the name.
                                                    g_NomeFileDaEsportareInPDF = F_Documenti.TipoDocumento.Text & " N° " & F_Documenti.NumeroDocumento.Text & F_Documenti.PulisciSerieDocumento(F_Documenti.SerieDocumento.Text) & " del " & Replace(F_Documenti.DataDocumento.Text, "/", "-") & ".pdf"
                                                    ' The PDF button's handler is called directly, with
                                                    ' an empty string as sender.
                                                    F_Documenti.StampaPdf_Click("", EventArgs.Empty)
                                                End Sub)
        g_EsportazioneMultiplaDocumentiInPDF = False
        g_NomeFileDaEsportareInPDF = ""
        ' Unlike printing, export writes no log line.
        If Fatti > 0 Then MsgBox("Esportati " & Fatti & " documenti in " & CartellaPDF.Text, MsgBoxStyle.Information)
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Close()
    End Sub

End Class
