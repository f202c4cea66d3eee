' Deletes every record dated before the cutoff typed in the Data field across the document,
' due-date, stock, inventory, VAT, production, agenda and accounting tables, removes the matching
' document attachments from disk or from the FTP area, and then writes each article's pre-cutoff
' movement totals back as new manual movements. EseguiCompattazione_Click drives the run: it
' validates the date and asks for confirmation, reloads the movement-totals grid and the
' attachments grid, then calls CancellaDati. CancellaDati runs each delete in turn, logging a row
' per step in GrigliaRecordCancellati and advancing ProgressBarMenu, and ends with
' CancellaAllegatiDocumenti and ComprimiMovimentiArticoli. Those two work only from the grid
' snapshots taken before the deletes, so the grids must be filled first. The g_ArchivioinCloud
' flag switches every statement between the local OleDb dialect and a version passed through
' TraduciQueryPerSQL, and most statements go through the shared g_Comando field.
Imports System.IO
Imports System.Data.OleDb
Imports System.Net

''' <summary>
''' Grids act as working memory: GrigliaMovimentiArticoli holds the per-article totals to rebuild,
''' GrigliaAllegati the documents whose attachments go, and GrigliaRecordCancellati is the visible
''' step log.
''' </summary>
Public Class F_CompattazioneDatabase

    ''' <summary>
    ''' Prepares the form and fills the movement totals at once, so the user sees what will be
    ''' compacted for the default cutoff before pressing the run button.
    ''' </summary>
    Private Sub F_CompattazioneDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The shared form icon is applied only when the global flag says one has been loaded.
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        ' PictureBox2 is hidden whenever PER_Disabilitato is set.
        If PER_Disabilitato = True Then PictureBox2.Visible = False
        ' The step log uses a bold monospaced font in black, so the status text appended by
        ' CancellaDati lines up row under row.
        GrigliaRecordCancellati.DefaultCellStyle.Font = New Font("Courier New", 9, FontStyle.Bold)
        GrigliaRecordCancellati.DefaultCellStyle.ForeColor = Color.Black
        ' The cutoff defaults to the first day of the current year in day/month/year form, so a
        ' run left at the default removes everything dated in earlier years and keeps the current
        ' year.
        Data.Text = "01/01/" & Now.Date.Year
        ' The totals are read again in the click handler just before the run, because the user may
        ' change the date after this first load.
        AggiornaGrigliaMovimentiArticoli()
    End Sub
    ''' <summary>
    ''' Resets the step log to a single text column that fills the grid width; CancellaDati writes
    ''' only to cell 0 of each row it adds, so the log needs no other columns.
    ''' </summary>
    Public Sub DimensionaGrigliaRecordCancellati()
        ' The data source is released first, because RowCount and ColumnCount cannot be set on a
        ' bound grid.
        GrigliaRecordCancellati.DataSource = Nothing
        GrigliaRecordCancellati.RowCount = 1
        ' Setting ColumnCount to zero drops every column, and any old rows with them, so a second
        ' run in the same session starts with an empty log.
        GrigliaRecordCancellati.ColumnCount = 0
        GrigliaRecordCancellati.Refresh()
        Dim ColonnaDesc As New DataGridViewTextBoxColumn()
        ColonnaDesc.HeaderText = "Descrizione"
        ColonnaDesc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        GrigliaRecordCancellati.Columns.Insert(0, ColonnaDesc)
    End Sub
    ''' <summary>
    ''' One-shot handler: on its first tick it empties the progress bar and stops the timer, so it
    ''' never fires again until started anew.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        'Blocco l'aumento della progress bar
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub
   
    ''' <summary>
    ''' Clearing the selection on mouse up and on every selection change keeps the selection
    ''' highlight from covering the green and gray colours CancellaDati gives finished rows.
    ''' </summary>
    Private Sub GrigliaRecordCancellati_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaRecordCancellati.MouseUp
        GrigliaRecordCancellati.ClearSelection()
    End Sub
    Private Sub GrigliaRecordCancellati_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaRecordCancellati.SelectionChanged
        GrigliaRecordCancellati.ClearSelection()
    End Sub
    ''' <summary>
    ''' Loads each document dated before the cutoff together with its attachment rows, giving
    ''' CancellaAllegatiDocumenti the list of folders and files to remove before the documents
    ''' themselves are deleted.
    ''' </summary>
    Public Sub AggiornaGrigliaAllegati()
        GrigliaAllegati.DataSource = Nothing
        GrigliaAllegati.RowCount = 1
        GrigliaAllegati.ColumnCount = 0
        GrigliaAllegati.Refresh()
        GrigliaAllegati.AutoGenerateColumns = False
        ' Because of the LEFT JOIN, a document with three attachments gives three rows with the
        ' same Indice, while a document without attachments gives one row with empty
        ' IndiceAssociato and Tipo, which CancellaAllegatiDocumenti skips.
        Dim comando As String = "Select TabellaDocumenti.Indice, TabellaAllegati.IndiceAssociato, TabellaAllegati.Tipo From TabellaDocumenti LEFT JOIN TabellaAllegati ON TabellaDocumenti.Indice = TabellaAllegati.IndiceAssociato " & _
                   "where DataDocumento < datevalue('" & Data.Text & "')"
        ' Only the cloud archive gets the translated query; the local database runs the text as
        ' written, including the datevalue call.
        If g_ArchivioinCloud = True Then comando = TraduciQueryPerSQL(comando)
        Try
            Dim dstemp As DataSet = New DataSet
            Dim dastemp As OleDbDataAdapter = New OleDbDataAdapter(comando, ConnessioneDB)
            dastemp.Fill(dstemp, "TabellaDocumenti")
            Dim Indice As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            ' In cloud mode the Indice column is bound to the table-qualified name, locally to the
            ' bare name; IndiceAssociato uses the bare name in both cases.
            If g_ArchivioinCloud = True Then
                Indice.DataPropertyName = "TabellaDocumenti.Indice"
                Indice.HeaderText = "Indice"
                Indice.Name = "TabellaDocumenti.Indice"
            Else
                Indice.DataPropertyName = "Indice"
                Indice.HeaderText = "Indice"
                Indice.Name = "Indice"
            End If
            Dim IndiceAssociato As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            IndiceAssociato.DataPropertyName = "IndiceAssociato"
            IndiceAssociato.HeaderText = "IndiceAssociato"
            IndiceAssociato.Name = "IndiceAssociato"
            Dim Tipo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            ' Tipo follows the same rule as Indice: qualified binding in cloud mode, bare name
            ' locally.
            If g_ArchivioinCloud = True Then
                Tipo.DataPropertyName = "TabellaAllegati.Tipo"
                Tipo.HeaderText = "Tipo"
                Tipo.Name = "TabellaAllegati.Tipo"
            Else
                Tipo.DataPropertyName = "Tipo"
                Tipo.HeaderText = "Tipo"
                Tipo.Name = "Tipo"
            End If
            ' Columns are placed at fixed positions 0 Indice, 1 IndiceAssociato, 2 Tipo, and
            ' CancellaAllegatiDocumenti reads cells by these positions, so reordering here would
            ' break that method.
            GrigliaAllegati.Columns.Insert(0, Indice)
            GrigliaAllegati.Columns.Insert(1, IndiceAssociato)
            GrigliaAllegati.Columns.Insert(2, Tipo)
            ' The data source is set only when the fill succeeds; after an error it stays Nothing,
            ' and the click handler treats that as a reason to stop before any delete.
            GrigliaAllegati.DataSource = dstemp.Tables("TabellaDocumenti").DefaultView
        Catch ex2 As Exception
            MessageBox.Show(ex2.Message)
        Finally
        End Try
        ' Runs after the Try, so the selection is cleared whether the load worked or failed.
        GrigliaAllegati.ClearSelection()
    End Sub
    ''' <summary>
    ''' Builds one row per article code and warehouse with the summed unloads and loads dated before
    ''' the cutoff; ComprimiMovimentiArticoli turns each row back into movements after the originals
    ''' are deleted.
    ''' </summary>
    Public Sub AggiornaGrigliaMovimentiArticoli()
        ' The wait cursor is restored at the end whatever the outcome, since the Try block catches
        ' every exception.
        Cursor = Cursors.WaitCursor
        GrigliaMovimentiArticoli.DataSource = Nothing
        GrigliaMovimentiArticoli.RowCount = 1
        GrigliaMovimentiArticoli.ColumnCount = 0
        GrigliaMovimentiArticoli.Refresh()
        GrigliaMovimentiArticoli.AutoGenerateColumns = False
        ' Example: article A in one warehouse with loads of 10 and 5 and an unload of 3 before the
        ' cutoff yields one row with Scarica 3 and Carica 15; rows where both amounts are zero are
        ' filtered out, and FIRST takes code, description and unit from one row of the group.
        Dim comando As String = "Select FIRST(CodiceMagazzino) as CodiceMagazzino, FIRST(TabellaMovimentiArticoli.Codice) as Codice, FIRST(TabellaArticoli.Descrizione255) as Descrizione, FIRST(TabellaMovimentiArticoli.UM) as UM," &
                                "SUM(TabellaMovimentiArticoli.Scarica) as Scarica, SUM(TabellaMovimentiArticoli.Carica) as Carica from TabellaMovimentiArticoli " &
                                "LEFT OUTER JOIN TabellaArticoli ON TabellaArticoli.Codice = TabellaMovimentiArticoli.Codice " &
                                "where TabellaMovimentiArticoli.DataRiferimentoMovimentoArticoli < datevalue('" & Data.Text & "') and (TabellaMovimentiArticoli.Scarica <> 0 or TabellaMovimentiArticoli.Carica <> 0)  GROUP BY TabellaMovimentiArticoli.Codice, TabellaMovimentiArticoli.CodiceMagazzino ORDER BY TabellaMovimentiArticoli.Codice, TabellaMovimentiArticoli.CodiceMagazzino "
        ' The cloud archive receives the translated form of this grouped query; locally the text
        ' runs unchanged.
        If g_ArchivioinCloud = True Then comando = TraduciQueryPerSQL(comando)
        Try
            Dim dstemp As DataSet = New DataSet
            Dim dastemp As OleDbDataAdapter = New OleDbDataAdapter(comando, ConnessioneDB)
            ' On failure the message is shown and the data source stays Nothing, which the click
            ' handler checks before asking for the final confirmation.
            dastemp.Fill(dstemp, "TabellaMovimentiArticoli")
            Dim Codice As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            Codice.DataPropertyName = "CodiceMagazzino"
            Codice.HeaderText = "CodiceMagazzino"
            Codice.Name = "CodiceMagazzino"
            Dim CodiceArticolo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            CodiceArticolo.DataPropertyName = "Codice"
            CodiceArticolo.HeaderText = "Codice"
            CodiceArticolo.Name = "Codice"
            Dim DescrArticolo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            DescrArticolo.DataPropertyName = "Descrizione"
            DescrArticolo.HeaderText = "Descrizione"
            DescrArticolo.Name = "Descrizione"
            Dim UM As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            UM.DataPropertyName = "UM"
            UM.HeaderText = "UM"
            UM.Name = "UM"
            Dim Scarica As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            Scarica.DataPropertyName = "Scarica"
            Scarica.HeaderText = "Scarica"
            Scarica.Name = "Scarica"
            Dim Carica As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            Carica.DataPropertyName = "Carica"
            Carica.HeaderText = "Carica"
            Carica.Name = "Carica"
            ' Positions matter: 0 warehouse, 1 article code, 2 description, 3 unit, 4 summed
            ' unloads, 5 summed loads. ComprimiMovimentiArticoli reads these indexes directly.
            GrigliaMovimentiArticoli.Columns.Insert(0, Codice)
            GrigliaMovimentiArticoli.Columns.Insert(1, CodiceArticolo)
            GrigliaMovimentiArticoli.Columns.Insert(2, DescrArticolo)
            GrigliaMovimentiArticoli.Columns.Insert(3, UM)
            GrigliaMovimentiArticoli.Columns.Insert(4, Scarica)
            GrigliaMovimentiArticoli.Columns.Insert(5, Carica)
            ' Binding to the DefaultView keeps the grid tied to this local DataSet, a snapshot
            ' that is not affected by later deletes on the database.
            GrigliaMovimentiArticoli.DataSource = dstemp.Tables("TabellaMovimentiArticoli").DefaultView
        Catch ex2 As Exception
            MessageBox.Show(ex2.Message)
        Finally
        End Try
        GrigliaMovimentiArticoli.ClearSelection()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' For each totals row, inserts at most two manual movements dated the day before the cutoff,
    ''' one carrying the summed unloads and one the summed loads, so each article keeps its
    ''' pre-cutoff quantities in two rows instead of many. Locally each insert runs at once and the
    ''' article balance is refreshed row by row; in cloud mode the inserts are collected and sent
    ''' per row, and all balances are realigned at the end.
    ''' </summary>
    Public Sub ComprimiMovimentiArticoli()
        Dim ContatoreRighe As Integer
        Dim Contatore As Integer
        Dim qta As Double
        Dim qtascarico As Double
        Dim cmd_aggiorna As New OleDbCommand
        Dim cmd As New OleDbCommand
        Dim Count As Integer
        Dim Comando As String = ""
        For Count = 0 To GrigliaMovimentiArticoli.RowCount - 1
            ' Cell 4 is the summed Scarica and cell 5 the summed Carica from
            ' AggiornaGrigliaMovimentiArticoli; formatted text is converted back to numbers here.
            qtascarico = ConvertiInNumero(GrigliaMovimentiArticoli.Rows(Count).Cells(4).FormattedValue)
            qta = ConvertiInNumero(GrigliaMovimentiArticoli.Rows(Count).Cells(5).FormattedValue)
            ' A zero sum produces no row: an article with Scarica 0 and Carica 15 gets only the
            ' load movement.
            If qtascarico <> 0 Then
                ' The column list and the VALUES list below must stay in the same order, field for
                ' field; adding a column means adding a value at the matching place in both insert
                ' blocks.
                g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, " &
                        "RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, " &
                        "CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TotaleEvasi, TipoMovimento) "
                g_Comando = g_Comando & "VALUES ("
                ' IndiceDocumento 0 and the empty document fields leave the movement tied to no
                ' document, matching the 'Manuale' type written at the end.
                g_Comando = g_Comando & "0, "
                ' Creation and modification dates are set to today.
                g_Comando = g_Comando & "'" & DateValue(CStr(Now.Date)) & "', "
                g_Comando = g_Comando & "'" & DateValue(CStr(Now.Date)) & "', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "Null, "
                g_Comando = g_Comando & "'', "
                ' DataDocumento is the cutoff minus one day, so with the default cutoff the row is
                ' dated the last day of the previous year and falls just before the kept period.
                g_Comando = g_Comando & "'" & DateAdd(DateInterval.Day, -1, DateValue(Data.Text)) & "', "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                ' Cells 1, 2 and 3 supply article code, description and unit, each with quotes
                ' doubled by TestoPerSQL so a text such as l'olio stays inside its SQL literal.
                g_Comando = g_Comando & "'" & TestoPerSQL(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(1).FormattedValue)) & "',"
                g_Comando = g_Comando & "'" & TestoPerSQL(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(2).FormattedValue)) & "',"
                g_Comando = g_Comando & "'" & TestoPerSQL(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(3).FormattedValue)) & "',"
                ' Str always writes a period as decimal separator and puts a leading space before
                ' non-negative numbers, so 2.5 becomes " 2.5" whatever the regional settings.
                g_Comando = g_Comando & "" & Str(qtascarico) & ","
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "'',"
                g_Comando = g_Comando & "Null,"
                ' In the unload row the quantity goes into Scarica, and Carica stays Null.
                g_Comando = g_Comando & "" & Str(qtascarico) & ","
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                ' The movement reference date gets the same day-before-cutoff value, so a later
                ' run with a later cutoff will select and fold this row again.
                g_Comando = g_Comando & "'" & DateAdd(DateInterval.Day, -1, DateValue(Data.Text)) & "', "
                ' Cell 0 supplies the warehouse code for CodiceMagazzino.
                g_Comando = g_Comando & "'" & TestoPerSQL(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(0).FormattedValue)) & "',"
                g_Comando = g_Comando & "'',"
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "'Manuale' "
                g_Comando = g_Comando & ")"
                ' Locally each statement runs at once on the shared connection.
                If g_ArchivioinCloud = False Then
                    cmd.CommandText = g_Comando
                    cmd.Connection = ConnessioneDB
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                Else
                    ' In cloud mode statements are only collected, separated by semicolons, and
                    ' sent together further down.
                    Comando = Comando & g_Comando & ";"
                End If
            End If
            ' Mirrors the unload block, but writes the summed loads into Qta and Carica and leaves
            ' Scarica Null.
            If qta <> 0 Then
                g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, " &
                "RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, " &
                "CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TotaleEvasi, TipoMovimento) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "'" & DateValue(CStr(Now.Date)) & "', "
                g_Comando = g_Comando & "'" & DateValue(CStr(Now.Date)) & "', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "Null, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'" & DateAdd(DateInterval.Day, -1, DateValue(Data.Text)) & "', "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'" & TestoPerSQL(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(1).FormattedValue)) & "',"
                g_Comando = g_Comando & "'" & TestoPerSQL(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(2).FormattedValue)) & "',"
                g_Comando = g_Comando & "'" & TestoPerSQL(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(3).FormattedValue)) & "',"
                g_Comando = g_Comando & "" & Str(qta) & ","
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "'',"
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "null,"
                ' Carica takes the load quantity; the Null before it is Scarica.
                g_Comando = g_Comando & "" & Str(qta) & ","
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "'" & DateAdd(DateInterval.Day, -1, DateValue(Data.Text)) & "', "
                g_Comando = g_Comando & "'" & TestoPerSQL(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(0).FormattedValue)) & "',"
                g_Comando = g_Comando & "'',"
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "Null,"
                g_Comando = g_Comando & "'Manuale' "
                g_Comando = g_Comando & ")"
                If g_ArchivioinCloud = False Then
                    cmd.CommandText = g_Comando
                    cmd.Connection = ConnessioneDB
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                Else
                    Comando = Comando & g_Comando & ";"
                End If
            End If
            ' Locally the balance is refreshed for this row's article code (cell 1) and warehouse
            ' (cell 0) right after its movements are inserted; the cloud archive is realigned in
            ' one call after the loop.
            If g_ArchivioinCloud = False Then AggiornaSaldoArticolo(ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(1).FormattedValue), ConvertiInStringa(GrigliaMovimentiArticoli.Rows(Count).Cells(0).FormattedValue))
            'Anche se vuota, eseguo l'update del comando in caso di database in cloud
            If g_ArchivioinCloud = True Then
                ' Contatore is not changed anywhere in this loop, so the Mod 100 test holds on
                ' every pass and the statements collected for the row are translated and run at
                ' once; Comando and ContatoreRighe are then reset for the next row.
                If Contatore Mod 100 = 0 Then
                    Comando = TraduciQueryPerSQL(Comando)
                    cmd_aggiorna.CommandText = Comando
                    cmd_aggiorna.Connection = ConnessioneDB
                    cmd_aggiorna.ExecuteNonQuery()
                    cmd_aggiorna.Dispose()
                    Comando = ""
                    ContatoreRighe = 0
                ElseIf (Contatore > (Val(GrigliaMovimentiArticoli.RowCount) - (Val(GrigliaMovimentiArticoli.RowCount) Mod 100))) And ContatoreRighe = Val(GrigliaMovimentiArticoli.RowCount) Mod 100 Then
                    Comando = TraduciQueryPerSQL(Comando)
                    cmd_aggiorna.CommandText = Comando
                    cmd_aggiorna.Connection = ConnessioneDB
                    cmd_aggiorna.ExecuteNonQuery()
                    cmd_aggiorna.Dispose()
                    Comando = ""
                    ContatoreRighe = 0
                End If
            End If
        Next
        ' One realignment of all cloud stock balances, run after every grid row has been written
        ' back.
        If g_ArchivioinCloud = True Then RiallineaTutteLeGiacenzeInCloud("", False)
    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value can be placed between quotes in SQL text; Nothing
    ''' becomes an empty string, so an empty grid cell yields ''.
    ''' </summary>
    Private Function TestoPerSQL(ByVal valore As String) As String
        If valore Is Nothing Then Return ""
        Return valore.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Runs the delete steps in a fixed order, each one logged as a new row in the step log and
    ''' advancing ProgressBarMenu by one. There are exactly 25 increments, including the two
    ''' due-date steps whose deletes are optional, which matches the Maximum of 25 set by the click
    ''' handler; adding a step without raising the Maximum would push Value past it and throw. Any
    ''' failed statement raises an error that the click handler's On Error sends to its errore
    ''' label, and steps already run stay done.
    ''' </summary>
    Public Sub CancellaDati()
        'Tabella Riferimenti Documenti
        Dim cmd As New OleDbCommand
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Riferimenti Documenti"
        GrigliaRecordCancellati.Refresh()
        ' The join delete is written in a different form for each engine: the table name alone
        ' after DELETE in cloud mode, the table.* form on the local database.
        If g_ArchivioinCloud = True Then
            g_Comando = "DELETE TabellaRiferimentiDocumenti from "
        Else
            g_Comando = "DELETE TabellaRiferimentiDocumenti.* from "
        End If
        ' Reference rows carry no date of their own; the date comes from the linked document, so
        ' this step must run before TabellaDocumenti is emptied, or the join would find no
        ' documents and nothing would be removed.
        g_Comando = g_Comando & "TabellaRiferimentiDocumenti LEFT JOIN TabellaDocumenti ON TabellaRiferimentiDocumenti.IndiceDocumentoAssociato = TabellaDocumenti.Indice  "
        g_Comando = g_Comando & " where TabellaDocumenti.DataDocumento < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' Finished steps turn light green with gray text and get " ... Eseguita" appended to their
        ' description.
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella Documenti
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Documenti"
        GrigliaRecordCancellati.Refresh()
        ' Documents are removed by their own DataDocumento.
        g_Comando = "DELETE from TabellaDocumenti where DataDocumento < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella Documenti IN Ingresso
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Documenti in Ingresso"
        GrigliaRecordCancellati.Refresh()
        ' Targets documents whose type parameters have DocumentoDaTerzi = 1, with the same date
        ' bound as the other document steps.
        If g_ArchivioinCloud = True Then
            g_Comando = "DELETE TabellaDocumenti from "
        Else
            g_Comando = "DELETE TabellaDocumenti.* from "
        End If
        g_Comando = g_Comando & "TabellaDocumenti LEFT JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento " &
                                "where DataDocumento < datevalue('" & Data.Text & "') and TabellaParametriDocumenti.DocumentoDaTerzi = 1 "
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaRighe
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Righe Documenti"
        GrigliaRecordCancellati.Refresh()
        ' Document lines, due dates and VAT rows are selected by their own DataDocumento column,
        ' not through the parent document, so they can be removed after it.
        g_Comando = "DELETE from TabellaRighe where DataDocumento < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella ScadenzeDocumenti
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Scadenze Documenti"
        GrigliaRecordCancellati.Refresh()
        g_Comando = "DELETE from TabellaScadenzeDocumenti where DataDocumento < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella Iva del Documento
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Iva del Documento"
        GrigliaRecordCancellati.Refresh()
        g_Comando = "DELETE from TabellaIvaDelDocumento where DataDocumento < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella PagamentoScadenza
        If ScadenzeManuali.Checked = True Then
            GrigliaRecordCancellati.Rows.Add()
            GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Scadenze (Manuali)"
            GrigliaRecordCancellati.Refresh()
            ' Payments are deleted before their due dates because their filter reads Data, Saldata
            ' and IndiceDocumentoAssociato from TabellaScadenze through the join.
            If g_ArchivioinCloud = True Then
                g_Comando = "DELETE TabellaPagamentiScadenza from "
            Else
                g_Comando = "DELETE TabellaPagamentiScadenza.* from "
            End If
            g_Comando = g_Comando & "TabellaPagamentiScadenza LEFT JOIN TabellaScadenze ON TabellaPagamentiScadenza.IndiceAssociatoScadenza = TabellaScadenze.Indice "
            ' With NonCancellareScadenzeNonSaldate checked only settled items (Saldata = 1) go: a
            ' pre-cutoff due date with Saldata 0 and its payments are kept.
            If NonCancellareScadenzeNonSaldate.Checked = True Then
                g_Comando = g_Comando & "where Data < datevalue('" & Data.Text & "') and Saldata = 1 and (IndiceDocumentoAssociato = 0 or isnull(IndiceDocumentoAssociato)) "
            Else
                g_Comando = g_Comando & "where Data < datevalue('" & Data.Text & "') and (IndiceDocumentoAssociato = 0 or isnull(IndiceDocumentoAssociato))"
            End If
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' The due dates themselves are deleted with the same conditions used for their
            ' payments just above.
            g_Comando = "DELETE from TabellaScadenze "
            If NonCancellareScadenzeNonSaldate.Checked = True Then
                g_Comando = g_Comando & "where Data < datevalue('" & Data.Text & "') and Saldata = 1 and (IndiceDocumentoAssociato = 0 or isnull(IndiceDocumentoAssociato)) "
            Else
                g_Comando = g_Comando & "where Data < datevalue('" & Data.Text & "') and (IndiceDocumentoAssociato = 0 or isnull(IndiceDocumentoAssociato))"
            End If
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
        ' Runs whether or not the box is checked, so the progress bar still advances one step when
        ' this deletion is skipped.
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella Scadenze Automatiche
        If ScadenzeAutomatiche.Checked = True Then
            GrigliaRecordCancellati.Rows.Add()
            GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Scadenze (automatiche)"
            GrigliaRecordCancellati.Refresh()
            If g_ArchivioinCloud = True Then
                g_Comando = "DELETE TabellaPagamentiScadenza from "
            Else
                g_Comando = "DELETE TabellaPagamentiScadenza.* from "
            End If
            g_Comando = g_Comando & "TabellaPagamentiScadenza LEFT JOIN TabellaScadenze ON TabellaPagamentiScadenza.IndiceAssociatoScadenza = TabellaScadenze.Indice "
            If NonCancellareScadenzeNonSaldate.Checked = True Then
                g_Comando = g_Comando & "where Data < datevalue('" & Data.Text & "') and Saldata = 1 "
            Else
                g_Comando = g_Comando & "where Data < datevalue('" & Data.Text & "') "
            End If
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            g_Comando = "DELETE from TabellaScadenze "
            If NonCancellareScadenzeNonSaldate.Checked = True Then
                g_Comando = g_Comando & "where Data < datevalue('" & Data.Text & "') and Saldata = 1 "
            Else
                g_Comando = g_Comando & "where Data < datevalue('" & Data.Text & "') "
            End If
            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
        ' As with the manual step, the progress bar advances even when the box is unchecked.
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella MovimentiArticoli
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Movimenti Articoli"
        GrigliaRecordCancellati.Refresh()
        ' The pre-cutoff movements can be removed because their totals were read into
        ' GrigliaMovimentiArticoli before CancellaDati started; ComprimiMovimentiArticoli writes
        ' them back at the end.
        g_Comando = "DELETE from TabellaMovimentiArticoli where DataRiferimentoMovimentoArticoli < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella RigheInventario
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Righe Inventario"
        GrigliaRecordCancellati.Refresh()
        If g_ArchivioinCloud = True Then
            g_Comando = "DELETE TabellaRigheInventario from "
        Else
            g_Comando = "DELETE TabellaRigheInventario.* from "
        End If
        ' Inventory rows are selected through their inventory's date. They must be deleted
        ' before TabellaInventario below.
        g_Comando = g_Comando & "TabellaRigheInventario LEFT JOIN TabellaInventario ON TabellaRigheInventario.IndiceInventario = TabellaInventario.Indice where TabellaInventario.DataRiferimentoInventario < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella Inventario
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Inventario"
        GrigliaRecordCancellati.Refresh()
        ' Inventory headers go only after their rows, whose selection needs these headers' dates.
        g_Comando = "DELETE from TabellaInventario where DataRiferimentoInventario < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella Ri.Ba.
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Ri.Ba."
        GrigliaRecordCancellati.Refresh()
        ' Ri.Ba. rows are selected by their own DataDocumento.
        g_Comando = "DELETE from TabellaRiba where DataDocumento < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaLiquidazioneIva
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Liquidazione Iva"
        GrigliaRecordCancellati.Refresh()
        ' VAT settlement rows and the other rows below that use a plain Data column are removed by
        ' that column alone.
        g_Comando = "DELETE from TabellaLiquidazioneIva where Data < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaRiepilogoIva
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Riepilogo Iva"
        GrigliaRecordCancellati.Refresh()
        If g_ArchivioinCloud = True Then
            ' The VAT summary is kept per year, so the comparison is on the year number: any
            ' cutoff within a year keeps every summary row of that year and removes earlier years;
            ' the text column Anno is turned into a number by each engine's own function.
            g_Comando = "DELETE from TabellaRiepilogoIva where CONVERT(INT,Anno) < " & Val(DateValue(Data.Text).Year) & ""
        Else
            g_Comando = "DELETE from TabellaRiepilogoIva where val(Anno) < " & Val(DateValue(Data.Text).Year) & ""
        End If
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaMovimentiAgenti
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Movimenti Agenti"
        GrigliaRecordCancellati.Refresh()
        ' Agent movements are selected by their own DataDocumento.
        g_Comando = "DELETE from TabellaMovimentiAgenti where DataDocumento < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella AssociataSchedaProduzione
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Associata Scheda Produzione"
        GrigliaRecordCancellati.Refresh()
        If g_ArchivioinCloud = True Then
            g_Comando = "DELETE TabellaAssociataSchedaProduzione from "
        Else
            g_Comando = "DELETE TabellaAssociataSchedaProduzione.* from "
        End If
        ' Rows linked to a production sheet take their date from the sheet, so they are removed
        ' before TabellaSchedaProduzione in the next step.
        g_Comando = g_Comando & "TabellaAssociataSchedaProduzione LEFT JOIN TabellaSchedaProduzione ON TabellaAssociataSchedaProduzione.IndiceAssociatoSchedaProduzione = TabellaSchedaProduzione.Indice "
        g_Comando = g_Comando & "where TabellaSchedaProduzione.DataSchedaProduzione < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Tabella SchedaProduzione
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Scheda Produzione"
        GrigliaRecordCancellati.Refresh()
        g_Comando = "DELETE From TabellaSchedaProduzione where DataSchedaProduzione < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'PrimaNota
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Prima Nota"
        GrigliaRecordCancellati.Refresh()
        g_Comando = "DELETE from TabellaPrimaNota where Data < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaSpostamentoArticoli
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Spostamento Articoli"
        GrigliaRecordCancellati.Refresh()
        ' Transfer headers and transfer rows each carry DataRiferimentoSpostamentoArticoli, so the
        ' two steps are independent of each other's order.
        g_Comando = "DELETE from TabellaSpostamentoArticoli where DataRiferimentoSpostamentoArticoli < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaRigheSpostamentoArticoli
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Righe Spostamento Articoli"
        GrigliaRecordCancellati.Refresh()
        g_Comando = "DELETE from TabellaRigheSpostamentoArticoli where DataRiferimentoSpostamentoArticoli < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaMemo
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Memo"
        GrigliaRecordCancellati.Refresh()
        g_Comando = "DELETE from TabellaMemo where Data < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaRigheAutomezziAziendali
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Movimenti Automezzi Aziendali"
        GrigliaRecordCancellati.Refresh()
        ' Company vehicle rows are removed by their own Data column.
        g_Comando = "DELETE from TabellaRigheAutomezziAziendali where Data < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'TabellaAppuntamenti
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Tabella Appuntamenti"
        GrigliaRecordCancellati.Refresh()
        g_Comando = "DELETE from TabellaAppuntamenti where Data < datevalue('" & Data.Text & "')"
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Cancellazione allegati
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Cancellazione --> Allegati Documenti"
        GrigliaRecordCancellati.Refresh()
        ' Works only from GrigliaAllegati, filled by the click handler before CancellaDati
        ' started, since the documents it lists are already deleted by now.
        CancellaAllegatiDocumenti()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
        'Compressione Giacenze Articoli
        GrigliaRecordCancellati.Rows.Add()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = "Compressione  --> Movimenti Articoli"
        GrigliaRecordCancellati.Refresh()
        ' Must stay last: the new movements are dated before the cutoff, so running this before
        ' the movement delete step would delete them again.
        ComprimiMovimentiArticoli()
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).DefaultCellStyle.ForeColor = Color.Gray
        GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).Value = GrigliaRecordCancellati.Rows(GrigliaRecordCancellati.RowCount - 1).Cells(0).FormattedValue & " ... Eseguita"
        ProgressBarMenu.Value = ProgressBarMenu.Value + 1
    End Sub
    ''' <summary>
    ''' Removes attachment files and their table rows for the pre-cutoff documents listed in
    ''' GrigliaAllegati. The first pass deals with storage: locally it deletes the document's
    ''' attachment folder and its rows, in cloud mode it deletes each listed file and then the
    ''' folder over FTP. The second pass deletes all matching TabellaAllegati rows in one statement,
    ''' which also covers local documents whose folder was already missing.
    ''' </summary>
    Public Sub CancellaAllegatiDocumenti()
        'Cancello gli allegati associati ai documenti
        Dim cmd As New OleDbCommand
        Dim comando As String
        ' A document with three attachments appears in three grid rows; locally the first row
        ' deletes the folder and the others find none, while in cloud mode each of the three rows
        ' asks for and deletes the same files again, with the repeat failures ignored by
        ' DeleteFileFTP.
        For count = 0 To GrigliaAllegati.RowCount - 1
            ' Only rows with a real attachment link (Val of the empty IndiceAssociato from the
            ' LEFT JOIN is 0) and Tipo "Documenti" are handled.
            If Val(GrigliaAllegati.Rows(count).Cells(1).FormattedValue) > 0 And GrigliaAllegati.Rows(count).Cells(2).FormattedValue = "Documenti" Then
                If g_ArchivioinCloud = False Then
                    ' The folder name is the numeric document index, so document 42 maps to the
                    ' Documenti\42 folder under PercorsoAllegati.
                    If Directory.Exists(PercorsoAllegati & "\Documenti\" & Val(GrigliaAllegati.Rows(count).Cells(0).FormattedValue)) Then
                        ' The recursive flag removes the folder with all its files; the table rows
                        ' for this document are then deleted in the same branch.
                        Directory.Delete(PercorsoAllegati & "\Documenti\" & Val(GrigliaAllegati.Rows(count).Cells(0).FormattedValue), True)
                        g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(GrigliaAllegati.Rows(count).Cells(0).FormattedValue) & " and Tipo = 'Documenti'"
                        cmd.CommandText = g_Comando
                        cmd.Connection = ConnessioneDB
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                Else
                    ' Cloud attachments are listed from the table first, because each file must be
                    ' deleted by name before the remote folder can be removed.
                    comando = " select * from TabellaAllegati where IndiceAssociato = " & Val(GrigliaAllegati.Rows(count).Cells(0).FormattedValue) & " and Tipo = 'Documenti'"
                    comando = TraduciQueryPerSQL(comando)
                    'Prima di procedere alla cancellazione delle Tabelle su SQLServer, mi assicuro che non esistano allegati
                    cmd.CommandText = comando
                    cmd.Connection = ConnessioneDB
                    ' The Nome column of each row gives the file name, placed after the document
                    ' index in the FTP path built from URLGeneraleFTP and g_CloudCode.
                    Dim TestoDaTrovareInFile As OleDbDataReader = cmd.ExecuteReader()
                    If TestoDaTrovareInFile.HasRows Then
                        While TestoDaTrovareInFile.Read()
                            DeleteFileFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Documenti/" & Val(GrigliaAllegati.Rows(count).Cells(0).FormattedValue) & "/" & TestoDaTrovareInFile.Item("Nome"), UserFTP, PasswordFTP)
                        End While
                    End If
                    ' The reader is closed before the connection is used for the next command.
                    TestoDaTrovareInFile.Close()
                    ' Issued after the file deletes; if the folder cannot be removed the error is
                    ' swallowed by DeleteCartellaFTP and the loop goes on.
                    DeleteCartellaFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Documenti/" & Val(GrigliaAllegati.Rows(count).Cells(0).FormattedValue), UserFTP, PasswordFTP)
                End If
            End If
        Next
        comando = ""
        ' The second pass rebuilds the same selection as the first and joins the document indexes
        ' with OR.
        If GrigliaAllegati.RowCount > 0 Then
            For count = 0 To GrigliaAllegati.RowCount - 1
                If Val(GrigliaAllegati.Rows(count).Cells(1).FormattedValue) > 0 And GrigliaAllegati.Rows(count).Cells(2).FormattedValue = "Documenti" Then
                    If comando <> "" Then
                        comando = comando & " or IndiceAssociato = " & Val(GrigliaAllegati.Rows(count).Cells(0).FormattedValue)
                    Else
                        comando = "IndiceAssociato = " & Val(GrigliaAllegati.Rows(count).Cells(0).FormattedValue)
                    End If
                End If
            Next
            If comando <> "" Then
                ' Example: indexes 7 and 9 give DELETE from TabellaAllegati where Tipo =
                ' 'Documenti' and ( IndiceAssociato = 7 or IndiceAssociato = 9); the parentheses
                ' keep the Tipo condition applying to every index. A repeated index only repeats
                ' its term.
                g_Comando = "DELETE from TabellaAllegati where Tipo = 'Documenti' and ( " & comando
                g_Comando = g_Comando & ")"
                If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
                cmd.CommandText = g_Comando
                cmd.Connection = ConnessioneDB
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends one FTP delete for the file at URL; a malformed URL or a server error response is
    ''' ignored, so a missing file does not stop the compaction, and any other exception type still
    ''' propagates to the caller.
    ''' </summary>
    Public Sub DeleteFileFTP(ByVal URL As String, ByVal Utente As String, ByVal Password As String)
        Dim ftpRequest As FtpWebRequest = Nothing
        Dim ftpResponse As FtpWebResponse = Nothing
        Try
            ftpRequest = DirectCast(WebRequest.Create(URL), FtpWebRequest)
            ftpRequest.Credentials = New NetworkCredential(Utente, Password)
            ftpRequest.Method = WebRequestMethods.Ftp.DeleteFile
            ftpResponse = DirectCast(ftpRequest.GetResponse(), FtpWebResponse)
        Catch ex As UriFormatException
        Catch ex2 As WebException
        Finally
            ' The response is closed in Finally, whether the delete worked or not.
            If ftpResponse IsNot Nothing Then
                ftpResponse.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as DeleteFileFTP, but removes a directory; malformed URLs and server errors are
    ''' silently ignored.
    ''' </summary>
    Public Sub DeleteCartellaFTP(ByVal URL As String, ByVal Utente As String, ByVal Password As String)
        Dim ftpRequest As FtpWebRequest = Nothing
        Dim ftpResponse As FtpWebResponse = Nothing
        Try
            ftpRequest = DirectCast(WebRequest.Create(URL), FtpWebRequest)
            ftpRequest.Credentials = New NetworkCredential(Utente, Password)
            ftpRequest.Method = WebRequestMethods.Ftp.RemoveDirectory
            ftpResponse = DirectCast(ftpRequest.GetResponse(), FtpWebResponse)
        Catch ex As UriFormatException
        Catch ex2 As WebException
        Finally
            If ftpResponse IsNot Nothing Then
                ftpResponse.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the newest steps in view: with 10 log rows the first displayed row becomes index 7, so
    ''' the last three rows stay visible while CancellaDati adds more.
    ''' </summary>
    Private Sub GrigliaRecordCancellati_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaRecordCancellati.RowsAdded
        If GrigliaRecordCancellati.RowCount > 3 Then GrigliaRecordCancellati.FirstDisplayedScrollingRowIndex = GrigliaRecordCancellati.RowCount - 3
    End Sub

    ''' <summary>
    ''' Runs the whole compaction. On Error GoTo also catches errors raised inside the called
    ''' procedures, so a failing statement in CancellaDati lands in errore.
    ''' </summary>
    Private Sub EseguiCompattazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EseguiCompattazione.Click

        On Error GoTo errore

        ' The date is checked before any dialog, so an empty or invalid cutoff never reaches the
        ' queries.
        If IsDateCris(Data.Text) = False Then
            MsgBox("Attenzione, inserire la data in modo corretto!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' First prompt: Cancel leaves without touching anything.
        If MsgBox("Attenzione, prima di procedere, è necessario:" & Chr(13) & _
                  " - effettuare un backup (copia di consultazione) del database" & Chr(13) & _
                  " - assicurarsi che non siano aperte altre sessioni di Sollerix", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = vbCancel Then
            Exit Sub
        End If

        ' Reloads the per-article totals for the date now in the field, before anything is
        ' deleted. ComprimiMovimentiArticoli rebuilds the balances only from this grid, and after
        ' the deletes the totals can no longer be read from the table. If they could not be read
        ' (the error is already shown), the grid has no data source and nothing is deleted.
        AggiornaGrigliaMovimentiArticoli()
        If GrigliaMovimentiArticoli.DataSource Is Nothing Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the irreversible
        ' step.
        If MsgBox("Attenzione, OPERAZIONE IRREVERSIBILE!" & Chr(10) & Chr(13) & _
                  "Eseguire la cancellazione dei dati antecedenti al " & Me.Data.Text & "?" & Chr(10) & Chr(13) & Chr(10) & _
                  Chr(13) & "(N.B. questa operazione potrebbe richiedere diversi minuti)", _
                  MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The form is disabled for the whole run so no button can start a second compaction or
        ' change the date.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' 25 equals the number of progress increments CancellaDati makes; the two must change
        ' together.
        Me.ProgressBarMenu.Maximum = 25
        Me.ProgressBarMenu.Value = 0

        ' The start of the run is written to the log only when operation logging is enabled.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Avvio procedura di Ottimizzazione / Cancellazione dati antecedenti al: " & Me.Data.Text)
        End If
        ' Clears the step log left by any earlier run in the same session.
        DimensionaGrigliaRecordCancellati()
        ' Collects documents and their attachments while TabellaDocumenti still holds them.
        ' CancellaAllegatiDocumenti works only from this grid, so filling it after CancellaDati
        ' would find nothing to remove. A failed read stops the run here.
        AggiornaGrigliaAllegati()
        If GrigliaAllegati.DataSource Is Nothing Then GoTo errore
        ' From this point deletes are committed one by one; an error leaves the database partly
        ' compacted.
        CancellaDati()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Procedura di Ottimizzazione / Cancellazione avvenuta con successo")
        End If
        ' The disconnect entry is written regardless of g_DisabilitaLogOperazioni.
        ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Disconnessione")
        'Scrive il Log su Database
        ScriviLogSuDatabase()

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        MsgBox("Cancellazione dati completata con successo!", MsgBoxStyle.Information)
        MsgBox("ATTENZIONE! E' necessario riavviare Sollerix!", MsgBoxStyle.Information)
        ' Locally a flag is set for the next start, where the database can be optimised; the cloud
        ' archive does not set it.
        If g_ArchivioinCloud = False Then g_OttimizzaAlRiavvio = True
        ' The database selection form is shown first, and its name is passed to
        ' ChiudiTuttiFormAperti, with g_PuoiChiudereFormPrimoAvvio set to True only for the
        ' duration of that call.
        F_SelezioneDatabase.Show()
        g_PuoiChiudereFormPrimoAvvio = True
        ChiudiTuttiFormAperti("F_SelezioneDatabase")
        g_PuoiChiudereFormPrimoAvvio = False
        On Error GoTo 0
        Exit Sub

' Reached from any error in the run, including the failed attachment load; deletes already
' executed are not undone, hence the advice to restore a backup.
errore:

        ' The form is re-enabled, the failure is logged when logging is on, and the log is saved
        ' to the database before the application ends.
        Me.Enabled = True
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Errore procedura di Ottimizzazione / Cancellazione dati")
        End If
        MsgBox("La funzione di ottimizzazione / cancellazione dati è andata in errore, è consigliato ripristinare un backup del database.", MsgBoxStyle.Critical)
        'Scrive il Log su Database
        ScriviLogSuDatabase()
        End
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the calendar dialog seeded with the current text through the shared g_DataSelezionata;
    ''' an empty result leaves the field as it was, and On Error Resume Next ignores any failure of
    ''' the dialog.
    ''' </summary>
    Private Sub Data_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data.DoubleClick
        On Error Resume Next
        g_DataSelezionata = Data.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Data.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' On leaving the field the text is normalised by ConvertiInData and cleared if still not a
    ''' valid date, so the run button then meets an empty field and shows its date warning.
    ''' </summary>
    Private Sub Data_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.LostFocus
        Data.Text = ConvertiInData(Data.Text)
        If IsDateCris(Data.Text) = False Then
            Data.Text = ""
        End If
    End Sub

End Class
