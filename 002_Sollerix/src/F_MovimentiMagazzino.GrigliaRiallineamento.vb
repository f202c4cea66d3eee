' Builds the data grids and runs the stock realignment for the warehouse movements form, all
' driven by the filter controls on the form. AggiornaGrigliaTemp fills GrigliaTemp with one row
' per joined movement for the chosen warehouse, while AggiornaGrigliaTempRiallineamento refills
' the same grid with one row per article code holding article and warehouse quantities. On the
' local archive the realign button runs that grouped load first, then RiallineaGiacenzeDBAccess
' walks its rows calling AggiornaSaldoArticolo and counts the balances that changed, and then
' Aggiorna_Click reloads the normal view; on the cloud archive RiallineaTutteLeGiacenzeInCloud
' runs instead. The counters NumeroArticoliRiallineati, SaldoAttualeArticolo and
' g_SaldoArticoloDopoRiallineamento are shared between that loop and the click handler that
' reports the result. Changing a filter enables Aggiorna and disables the realign button, and the
' button also disables itself once a run ends.
Partial Public Class F_MovimentiMagazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column positions in GrigliaTemp as built by AggiornaGrigliaTemp, with those of
    ''' F_MovimentiMagazzino.vb (0 to 9 and 16). They must equal the insertion order there, so
    ''' moving one column means shifting the others too.
    ''' </summary>
    Private Const NumeroColonnaSerieDocumentoMovimenti As Integer = 10
    Private Const NumeroColonnaDataDocumentoMovimenti As Integer = 11
    Private Const NumeroColonnaRagioneSocialeMovimenti As Integer = 12
    Private Const NumeroColonnaDataRiferimentoMovimenti As Integer = 13
    Private Const NumeroColonnaCaricaMovimenti As Integer = 14
    Private Const NumeroColonnaScaricaMovimenti As Integer = 15
    ''' <summary>
    ''' The Riferimento column goes between Scarica at 15 and NumeroRiferimento at 17, using
    ''' NumeroColonnaRiferimentoDocumento for its position.
    ''' </summary>
    Private Const NumeroColonnaNumeroRiferimentoDocumento As Integer = 17
    Private Const NumeroColonnaDataRiferimentoDocumento As Integer = 18
    Private Const NumeroColonnaCodiceMagazzino As Integer = 19
    Private Const NumeroColonnaQtaMagazzino As Integer = 20
    Private Const NumeroColonnaTipoMovimento As Integer = 21
    Private Const NumeroColonnaNumeroLotto As Integer = 22
    ''' <summary>
    ''' Despite the name, this position receives the ScadenzaLotto column, the last of the 24
    ''' columns built by AggiornaGrigliaTemp.
    ''' </summary>
    Private Const NumeroColonnaDataLotto As Integer = 23

    ''' <summary>
    ''' Rebuilds GrigliaTemp as a detailed movement list: it clears the grid, assembles one SQL
    ''' string from the filter controls, fills a DataSet and inserts 24 typed columns at the fixed
    ''' positions before binding the DataView. TipoDocumento is selected but gets no column, so with
    ''' AutoGenerateColumns off it is reachable only through the bound DataView.
    ''' </summary>
    Public Sub AggiornaGrigliaTemp()

        ' The data source is detached first so that the column count can be set to zero below
        ' without the binding recreating columns.
        GrigliaTemp.DataSource = Nothing
        GrigliaTemp.RowCount = 1
        GrigliaTemp.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        ' Dropping every column lets each refresh start from an empty layout, so the Insert calls
        ' below always begin at position 0.
        GrigliaTemp.ColumnCount = 0
        GrigliaTemp.Refresh()
        ' With automatic generation off, binding the DataView adds no columns of its own, and only
        ' the columns inserted below appear, at the expected positions.
        GrigliaTemp.AutoGenerateColumns = False

        ' CREO IL DATAGRID
        ' ********************************************************************
        Dim Condizioni As String = "Select TabellaArticoli.Indice,  TabellaArticoli.Codice, " &
                               "TabellaArticoli.Descrizione, TabellaArticoli.Qta as QtaArticoli, TabellaParametriDocumenti.DocumentoDaTerzi,TabellaMovimentiArticoli.UM,  TabellaMovimentiArticoli.Qta as QtaMovimentiArticoli, TabellaMovimentiArticoli.PrezzoUnitario, TabellaMovimentiArticoli.CodiceDocumento, TabellaMovimentiArticoli.TipoDocumento, TabellaMovimentiArticoli.NumeroDocumento, " &
                               "TabellaMovimentiArticoli.SerieDocumento, TabellaMovimentiArticoli.DataDocumento, " &
                               " TabellaMovimentiArticoli.RagioneSociale, TabellaMovimentiArticoli.DataRiferimentoMovimentoArticoli, " &
                               "TabellaMovimentiArticoli.Carica, TabellaMovimentiArticoli.Scarica, TabellaDocumenti.Riferimento, " &
                               "TabellaDocumenti.NumeroRiferimento, TabellaDocumenti.DataRiferimento, " &
                               "TabellaMovimentiArticoli.CodiceMagazzino, " &
                               "TabellaMagazziniAssociataArticoli.Qta as QtaMagazzino, " &
                               "TabellaMovimentiArticoli.TipoMovimento, TabellaMovimentiArticoli.NumeroLotto, TabellaMovimentiArticoli.ScadenzaLotto " &
                               "FROM (((TabellaArticoli " &
                               "LEFT JOIN TabellaMovimentiArticoli ON TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice) " &
                               "LEFT JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaMovimentiArticoli.CodiceDocumento) " &
                               "LEFT JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaMovimentiArticoli.IndiceDocumento) " &
                               "LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaMovimentiArticoli.Codice " &
                               "Where TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' " &
                               "and TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' "
        'Solo articoli con movimenti (scarica o carica diversi da zero)
        If SoloMovimentati.Checked = True Then
            ' The WHERE conditions on TabellaMovimentiArticoli and
            ' TabellaMagazziniAssociataArticoli reject the NULLs that the LEFT JOINs give for
            ' unmatched rows. As a result, articles with no movement in the chosen warehouse never
            ' appear, with or without this extra filter.
            Condizioni = Condizioni & " and (TabellaMovimentiArticoli.Scarica <> 0 or TabellaMovimentiArticoli.Carica <> 0) "
        End If
        'Selezione Ragione Sociale
        If CodiceRagioneSociale.Text <> "" Then
            ' The customer filter matches the movement's CodiceAnagrafica, and an empty code box
            ' adds no condition.
            Condizioni = Condizioni & " and TabellaMovimentiArticoli.CodiceAnagrafica = '" & ConvertiInStringa(CodiceRagioneSociale.Text) & "' "
        End If
        'Condizioni di data
        If IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then
            ' Each bound is used only when IsDateCris accepts it, and both bounds are
            ' inclusive. A bound that fails the check is ignored, so two invalid dates give no
            ' date filter at all. For example, a valid Dal with an empty Al keeps every movement
            ' from Dal onward.
            Condizioni = Condizioni & " and TabellaMovimentiArticoli.DataRiferimentoMovimentoArticoli >= datevalue( '" & Dal.Text & "') " &
                                       " and TabellaMovimentiArticoli.DataRiferimentoMovimentoArticoli <= datevalue( '" & Al.Text & "') "
        ElseIf IsDateCris(Dal.Text) And IsDateCris(Al.Text) = False Then
            ' Only Dal is accepted here, so the range is open at the top.
            Condizioni = Condizioni & " and TabellaMovimentiArticoli.DataRiferimentoMovimentoArticoli >= datevalue( '" & Dal.Text & "') "
        ElseIf IsDateCris(Dal.Text) = False And IsDateCris(Al.Text) Then
            ' Only Al is accepted here, so every movement up to that date is kept.
            Condizioni = Condizioni & " and TabellaMovimentiArticoli.DataRiferimentoMovimentoArticoli <= datevalue( '" & Al.Text & "') "
        End If
        'Selezione Articolo
        If Not DescrizioneArticolo.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Codice = '" & ConvertiInStringa(CodiceArticolo.Text) & "' "
        ' Each Campo box adds an exact-match condition on its article field when it is not empty.
        ' All the conditions are joined with AND, so filling two boxes keeps only articles that
        ' match both.
        If Not Campo1.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Campo1 = '" & ConvertiInStringa(Campo1.Text) & "' "
        If Not Campo2.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Campo2 = '" & ConvertiInStringa(Campo2.Text) & "' "
        If Not Campo3.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Campo3 = '" & ConvertiInStringa(Campo3.Text) & "' "
        If Not Campo4.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Campo4 = '" & ConvertiInStringa(Campo4.Text) & "' "
        ' The entry "Manuale" filters on TipoMovimento rather than on a document code, and any
        ' other value is compared with CodiceDocumento.
        If Not CodiceDocumento.Text = "" Then
            If CodiceDocumento.Text = "Manuale" Then
                Condizioni = Condizioni & " and TabellaMovimentiArticoli.TipoMovimento = 'Manuale' "
            Else
                Condizioni = Condizioni & " and TabellaMovimentiArticoli.CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "' "
            End If
        End If

        ' Every earlier fragment ends with a space, so ORDER BY joins cleanly. Rows are sorted by
        ' article code and then newest movement first, so for one article a movement dated 10
        ' March lists above one dated 2 March.
        Condizioni = Condizioni & "ORDER BY TabellaArticoli.Codice, TabellaMovimentiArticoli.DataRiferimentoMovimentoArticoli DESC "

        ' The cloud translation is applied only after the whole string is built, so every optional
        ' fragment above passes through it as well.
        If g_ArchivioinCloud = True Then Condizioni = TraduciQueryPerSQL(Condizioni)
        Dim ds As DataSet
        Dim da As OleDb.OleDbDataAdapter

        Try
            ds = New DataSet
            da = New OleDb.OleDbDataAdapter(Condizioni, ConnessioneDB)
            ' The table name given here is the one that the DataSource line reads back, so the two
            ' must match.
            da.Fill(ds, "TabellaArticoli")

            Dim TextColumnIndice As New DataGridViewTextBoxColumn
            TextColumnIndice.DataPropertyName = "Indice"
            TextColumnIndice.HeaderText = "Indice"
            TextColumnIndice.Name = "Indice"
            TextColumnIndice.Width = 100
            Dim TextColumnCodice As New DataGridViewTextBoxColumn
            TextColumnCodice.DataPropertyName = "Codice"
            TextColumnCodice.HeaderText = "Codice"
            TextColumnCodice.Name = "Codice"
            TextColumnCodice.Width = 100
            Dim TextColumnDescrizione As New DataGridViewTextBoxColumn
            TextColumnDescrizione.DataPropertyName = "Descrizione"
            TextColumnDescrizione.HeaderText = "Descrizione"
            TextColumnDescrizione.Name = "Descrizione"
            TextColumnDescrizione.Width = 250
            Dim TextColumnQtaArticoli As New DataGridViewTextBoxColumn
            TextColumnQtaArticoli.DataPropertyName = "QtaArticoli"
            TextColumnQtaArticoli.HeaderText = "Qta"
            TextColumnQtaArticoli.Name = "QtaArticoli"
            TextColumnQtaArticoli.Width = 100
            Dim TextColumnDaTerzi As New DataGridViewTextBoxColumn
            TextColumnDaTerzi.DataPropertyName = "DocumentoDaTerzi"
            TextColumnDaTerzi.HeaderText = "DaTerzi"
            TextColumnDaTerzi.Name = "DocumentoDaTerzi"
            TextColumnDaTerzi.Width = 100
            Dim TextColumnUM As New DataGridViewTextBoxColumn
            TextColumnUM.DataPropertyName = "UM"
            TextColumnUM.HeaderText = "UM"
            TextColumnUM.Name = "UM"
            TextColumnUM.Width = 100
            Dim TextColumnQtaMovimentiArticoli As New DataGridViewTextBoxColumn
            TextColumnQtaMovimentiArticoli.DataPropertyName = "QtaMovimentiArticoli"
            TextColumnQtaMovimentiArticoli.HeaderText = "Qta"
            TextColumnQtaMovimentiArticoli.Name = "QtaMovimentiArticoli"
            TextColumnQtaMovimentiArticoli.Width = 100
            Dim TextColumnPrezzoUnitario As New DataGridViewTextBoxColumn
            TextColumnPrezzoUnitario.DataPropertyName = "PrezzoUnitario"
            TextColumnPrezzoUnitario.HeaderText = "PrezzoUnitario"
            TextColumnPrezzoUnitario.Name = "PrezzoUnitario"
            TextColumnPrezzoUnitario.Width = 100
            Dim TextColumnCodiceDocumento As New DataGridViewTextBoxColumn
            TextColumnCodiceDocumento.DataPropertyName = "CodiceDocumento"
            TextColumnCodiceDocumento.HeaderText = "CodiceDocumento"
            TextColumnCodiceDocumento.Name = "CodiceDocumento"
            TextColumnCodiceDocumento.Width = 100
            Dim TextColumnNumeroDocumento As New DataGridViewTextBoxColumn
            TextColumnNumeroDocumento.DataPropertyName = "NumeroDocumento"
            TextColumnNumeroDocumento.HeaderText = "NumeroDocumento"
            TextColumnNumeroDocumento.Name = "NumeroDocumento"
            TextColumnNumeroDocumento.Width = 100
            Dim TextColumnSerieDocumento As New DataGridViewTextBoxColumn
            TextColumnSerieDocumento.DataPropertyName = "SerieDocumento"
            TextColumnSerieDocumento.HeaderText = "SerieDocumento"
            TextColumnSerieDocumento.Name = "SerieDocumento"
            TextColumnSerieDocumento.Width = 100
            Dim TextColumnDataDocumento As New DataGridViewTextBoxColumn
            TextColumnDataDocumento.DataPropertyName = "DataDocumento"
            TextColumnDataDocumento.HeaderText = "DataDocumento"
            TextColumnDataDocumento.Name = "DataDocumento"
            TextColumnDataDocumento.Width = 100
            Dim TextColumnRagioneSociale As New DataGridViewTextBoxColumn
            TextColumnRagioneSociale.DataPropertyName = "RagioneSociale"
            TextColumnRagioneSociale.HeaderText = "RagioneSociale"
            TextColumnRagioneSociale.Name = "RagioneSociale"
            TextColumnRagioneSociale.Width = 100
            Dim TextColumnDataRiferimentoMovimentoArticoli As New DataGridViewTextBoxColumn
            TextColumnDataRiferimentoMovimentoArticoli.DataPropertyName = "DataRiferimentoMovimentoArticoli"
            TextColumnDataRiferimentoMovimentoArticoli.HeaderText = "Data"
            TextColumnDataRiferimentoMovimentoArticoli.Name = "DataRiferimentoMovimentoArticoli"
            TextColumnDataRiferimentoMovimentoArticoli.Width = 100
            Dim TextColumnCarica As New DataGridViewTextBoxColumn
            TextColumnCarica.DataPropertyName = "Carica"
            TextColumnCarica.HeaderText = "Carica"
            TextColumnCarica.Name = "Carica"
            TextColumnCarica.Width = 100
            Dim TextColumnScarica As New DataGridViewTextBoxColumn
            TextColumnScarica.DataPropertyName = "Scarica"
            TextColumnScarica.HeaderText = "Scarica"
            TextColumnScarica.Name = "Scarica"
            TextColumnScarica.Width = 100
            Dim TextColumnRiferimento As New DataGridViewTextBoxColumn
            TextColumnRiferimento.DataPropertyName = "Riferimento"
            TextColumnRiferimento.HeaderText = "Riferimento"
            TextColumnRiferimento.Name = "Riferimento"
            TextColumnRiferimento.Width = 100
            Dim TextColumnNumeroRiferimento As New DataGridViewTextBoxColumn
            TextColumnNumeroRiferimento.DataPropertyName = "NumeroRiferimento"
            TextColumnNumeroRiferimento.HeaderText = "NumeroRiferimento"
            TextColumnNumeroRiferimento.Name = "NumeroRiferimento"
            TextColumnNumeroRiferimento.Width = 100
            Dim TextColumnDataRiferimento As New DataGridViewTextBoxColumn
            TextColumnDataRiferimento.DataPropertyName = "DataRiferimento"
            TextColumnDataRiferimento.HeaderText = "DataRiferimento"
            TextColumnDataRiferimento.Name = "DataRiferimento"
            TextColumnDataRiferimento.Width = 100
            Dim TextColumnCodiceMagazzino As New DataGridViewTextBoxColumn
            TextColumnCodiceMagazzino.DataPropertyName = "CodiceMagazzino"
            TextColumnCodiceMagazzino.HeaderText = "CodiceMagazzino"
            TextColumnCodiceMagazzino.Name = "CodiceMagazzino"
            TextColumnCodiceMagazzino.Width = 100
            Dim TextColumnQtaMagazzino As New DataGridViewTextBoxColumn
            TextColumnQtaMagazzino.DataPropertyName = "QtaMagazzino"
            TextColumnQtaMagazzino.HeaderText = "QtaMagazzino"
            TextColumnQtaMagazzino.Name = "QtaMagazzino"
            TextColumnQtaMagazzino.Width = 100
            Dim TextColumnTipoMovimento As New DataGridViewTextBoxColumn
            TextColumnTipoMovimento.DataPropertyName = "TipoMovimento"
            TextColumnTipoMovimento.HeaderText = "TipoMovimento"
            TextColumnTipoMovimento.Name = "TipoMovimento"
            TextColumnTipoMovimento.Width = 100
            Dim TextColumnNumeroLotto As New DataGridViewTextBoxColumn
            TextColumnNumeroLotto.DataPropertyName = "NumeroLotto"
            TextColumnNumeroLotto.HeaderText = "NumeroLotto"
            TextColumnNumeroLotto.Name = "NumeroLotto"
            TextColumnNumeroLotto.Width = 100
            Dim TextColumnScadenzaLotto As New DataGridViewTextBoxColumn
            TextColumnScadenzaLotto.DataPropertyName = "ScadenzaLotto"
            TextColumnScadenzaLotto.HeaderText = "ScadenzaLotto"
            TextColumnScadenzaLotto.Name = "ScadenzaLotto"
            TextColumnScadenzaLotto.Width = 100

            ' Columns.Insert needs an index no larger than the current column count. The constants
            ' therefore have to run 0 to 23 without gaps in this call order, since a gap would
            ' fail, the Catch would show the message, and the grid would be left without a data
            ' source.
            GrigliaTemp.Columns.Insert(NumeroColonnaIndiceArticolo, TextColumnIndice)
            GrigliaTemp.Columns.Insert(NumeroColonnaCodiceArticolo, TextColumnCodice)
            GrigliaTemp.Columns.Insert(NumeroColonnaDescrizioneArticolo, TextColumnDescrizione)
            GrigliaTemp.Columns.Insert(NumeroColonnaQtaArticolo, TextColumnQtaArticoli)
            GrigliaTemp.Columns.Insert(NumeroColonnaDaTerzi, TextColumnDaTerzi)
            GrigliaTemp.Columns.Insert(NumeroColonnaUMMovimenti, TextColumnUM)
            GrigliaTemp.Columns.Insert(NumeroColonnaQtaMovimenti, TextColumnQtaMovimentiArticoli)
            GrigliaTemp.Columns.Insert(NumeroColonnaPrezzoUnitarioMovimenti, TextColumnPrezzoUnitario)
            GrigliaTemp.Columns.Insert(NumeroColonnaCodiceDocumentoMovimenti, TextColumnCodiceDocumento)
            GrigliaTemp.Columns.Insert(NumeroColonnaNumeroDocumentoMovimenti, TextColumnNumeroDocumento)
            GrigliaTemp.Columns.Insert(NumeroColonnaSerieDocumentoMovimenti, TextColumnSerieDocumento)
            GrigliaTemp.Columns.Insert(NumeroColonnaDataDocumentoMovimenti, TextColumnDataDocumento)
            GrigliaTemp.Columns.Insert(NumeroColonnaRagioneSocialeMovimenti, TextColumnRagioneSociale)
            GrigliaTemp.Columns.Insert(NumeroColonnaDataRiferimentoMovimenti, TextColumnDataRiferimentoMovimentoArticoli)
            GrigliaTemp.Columns.Insert(NumeroColonnaCaricaMovimenti, TextColumnCarica)
            GrigliaTemp.Columns.Insert(NumeroColonnaScaricaMovimenti, TextColumnScarica)
            GrigliaTemp.Columns.Insert(NumeroColonnaRiferimentoDocumento, TextColumnRiferimento)
            GrigliaTemp.Columns.Insert(NumeroColonnaNumeroRiferimentoDocumento, TextColumnNumeroRiferimento)
            GrigliaTemp.Columns.Insert(NumeroColonnaDataRiferimentoDocumento, TextColumnDataRiferimento)
            GrigliaTemp.Columns.Insert(NumeroColonnaCodiceMagazzino, TextColumnCodiceMagazzino)
            GrigliaTemp.Columns.Insert(NumeroColonnaQtaMagazzino, TextColumnQtaMagazzino)
            GrigliaTemp.Columns.Insert(NumeroColonnaTipoMovimento, TextColumnTipoMovimento)
            GrigliaTemp.Columns.Insert(NumeroColonnaNumeroLotto, TextColumnNumeroLotto)
            GrigliaTemp.Columns.Insert(NumeroColonnaDataLotto, TextColumnScadenzaLotto)

            ' The grid is bound only after all the columns exist, so each DataPropertyName links
            ' to the matching query field.
            GrigliaTemp.DataSource = ds.Tables("TabellaArticoli").DefaultView
        Catch myerror As System.Exception
            ' A failure in either the query or the column setup is shown only as a message box,
            ' and the method then continues to ClearSelection.
            MessageBox.Show(myerror.Message)
        Finally
        End Try

        ' Clearing after binding leaves no row highlighted when the grid first appears.
        GrigliaTemp.ClearSelection()
    End Sub
    ''' <summary>
    ''' Rebuilds GrigliaTemp with one row per article code for the chosen warehouse: code in column
    ''' 0, article quantity in column 1 and warehouse quantity in column 2.
    ''' RiallineaGiacenzeDBAccess reads cells 0 and 2 by position, so this column order has to stay.
    ''' Date, customer and document filters do not apply here.
    ''' </summary>
    Public Sub AggiornaGrigliaTempRiallineamento()

        GrigliaTemp.DataSource = Nothing
        GrigliaTemp.RowCount = 1
        GrigliaTemp.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaTemp.ColumnCount = 0
        GrigliaTemp.Refresh()
        GrigliaTemp.AutoGenerateColumns = False

        ' CREO IL DATAGRID
        ' ********************************************************************
        Dim Condizioni As String = "Select TabellaArticoli.Codice, " &
                               "FIRST(TabellaArticoli.Qta) as QuantitaArticolo, " &
                               "FIRST(TabellaMagazziniAssociataArticoli.Qta) as QuantitaMagazzino " &
                               "FROM ((TabellaArticoli " &
                               "LEFT JOIN TabellaMovimentiArticoli ON TabellaMovimentiArticoli.Codice = TabellaArticoli.Codice) " &
                               "LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaMovimentiArticoli.Codice) " &
                               "LEFT JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaMovimentiArticoli.IndiceDocumento " &
                               "Where TabellaArticoli.Codice <> '' and TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' " &
                               "and TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' "
        'Solo articoli con movimenti (scarica o carica diversi da zero)
        If SoloMovimentati.Checked = True Then
            ' The same NULL rule applies as in the detailed query: only articles with movements in
            ' this warehouse are grouped.
            Condizioni = Condizioni & " and (TabellaMovimentiArticoli.Scarica <> 0 or TabellaMovimentiArticoli.Carica <> 0) "
        End If
        'Selezione Articolo
        Condizioni = Condizioni & QuerySelezione()

        ' The joins give one row per movement, and grouping collapses them. For example, an
        ' article with three movements in the warehouse yields three joined rows, and FIRST picks
        ' a single quantity from each group, giving one grid row.
        Condizioni = Condizioni & " GROUP BY TabellaArticoli.Codice  ORDER BY TabellaArticoli.Codice "

        ' FIRST is a grouping function of the local database dialect, so the cloud archive relies
        ' on TraduciQueryPerSQL to handle it.
        If g_ArchivioinCloud = True Then Condizioni = TraduciQueryPerSQL(Condizioni)
        Dim ds As DataSet
        Dim da As OleDb.OleDbDataAdapter

        Try
            ds = New DataSet
            da = New OleDb.OleDbDataAdapter(Condizioni, ConnessioneDB)
            da.Fill(ds, "TabellaArticoli")

            Dim TextColumnCodice As New DataGridViewTextBoxColumn
            TextColumnCodice.DataPropertyName = "Codice"
            TextColumnCodice.HeaderText = "Codice"
            TextColumnCodice.Name = "Codice"
            TextColumnCodice.Width = 100
            Dim TextColumnQuantitaArticolo As New DataGridViewTextBoxColumn
            TextColumnQuantitaArticolo.DataPropertyName = "QuantitaArticolo"
            TextColumnQuantitaArticolo.HeaderText = "Qta Totali"
            TextColumnQuantitaArticolo.Name = "QuantitaArticolo"
            TextColumnQuantitaArticolo.Width = 150
            Dim TextColumnQuantitaMagazzino As New DataGridViewTextBoxColumn
            TextColumnQuantitaMagazzino.DataPropertyName = "QuantitaMagazzino"
            TextColumnQuantitaMagazzino.HeaderText = "Qta Magazzino"
            TextColumnQuantitaMagazzino.Name = "QuantitaMagazzino"
            TextColumnQuantitaMagazzino.Width = 150

            ' These fixed positions match the cell indexes that the realignment loop reads: 0 for
            ' the code and 2 for the warehouse quantity.
            GrigliaTemp.Columns.Insert(0, TextColumnCodice)
            GrigliaTemp.Columns.Insert(1, TextColumnQuantitaArticolo)
            GrigliaTemp.Columns.Insert(2, TextColumnQuantitaMagazzino)

            GrigliaTemp.DataSource = ds.Tables("TabellaArticoli").DefaultView
        Catch myerror As System.Exception
            MessageBox.Show(myerror.Message)
        Finally
        End Try

        GrigliaTemp.ClearSelection()
    End Sub
    ''' <summary>
    ''' Runs the irreversible realignment after a Yes answer. It deletes rows with an empty article
    ''' code, recomputes balances by the local or cloud route, then logs and reports how many
    ''' articles changed.
    ''' </summary>
    Private Sub VerificaERiallineaGiacenze_Click(sender As Object, e As EventArgs) Handles VerificaERiallineaGiacenze.Click
        Dim MyCommand As New OleDb.OleDbCommand

        ' Answering No leaves the method before anything is deleted or recomputed.
        If MsgBox("ATTENZIONE COMANDO IRREVERSIBILE!" & vbCr & "Verificare e riallineare le giacenze degli articoli visualizzati?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.No Then
            'Risposto No al messaggio
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        'CANCELLO TUTTI GLI ARTICOLI CHE HANNO CODICE DI ARTICOLO VUOTO
        g_Comando = "DELETE from TabellaMovimentiArticoli where Codice = ''"
        MyCommand.CommandText = g_Comando
        MyCommand.Connection = ConnessioneDB
        MyCommand.ExecuteNonQuery()
        MyCommand.Dispose()

        ' The same command object is reused, with only its text replaced.
        g_Comando = "DELETE from TabellaArticoli where Codice = ''"
        MyCommand.CommandText = g_Comando
        MyCommand.Connection = ConnessioneDB
        MyCommand.ExecuteNonQuery()
        MyCommand.Dispose()
        ' The local route replaces whatever the user was viewing with the grouped grid, recomputes
        ' balances from it, and then reloads the normal view through Aggiorna_Click. The cloud
        ' route hands the warehouse code to a single call instead.
        If g_ArchivioinCloud = False Then
            AggiornaGrigliaTempRiallineamento()
            RiallineaGiacenzeDBAccess()
            Aggiorna_Click("", AcceptButton)
        Else
            RiallineaTutteLeGiacenzeInCloud(CodiceMagazzino.Text, False)
        End If

        ' A count of zero means every recomputed balance equalled the warehouse quantity shown
        ' before the run, and the two branches differ only in the log and message text.
        If NumeroArticoliRiallineati = 0 Then
            ' The log is written only when g_DisabilitaLogOperazioni is False, while the message
            ' box always appears.
            If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Now, "Riallineamento giacenze di magazzino (Risultato: le giacenze erano già tutte coerenti)", False)
            MsgBox("Riallinemanto avvenuto con successo (le giacenze erano già tutte coerenti)!", MsgBoxStyle.Information)
        Else
            If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Now, "Riallineamento giacenze di magazzino (Risultato: riallineate giacenze di " & NumeroArticoliRiallineati & " articoli)", False)
            MsgBox("Riallinemanto avvenuto con successo (riallineate giacenze di " & NumeroArticoliRiallineati & " articoli)!", MsgBoxStyle.Information)
        End If
        ' The wait cursor stays on until the user closes the result message.
        Me.Cursor = Cursors.Default

        ' The button stays disabled after a run until other code enables it again, and each filter
        ' handler below also keeps it disabled.
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
    ''' <summary>
    ''' Expects GrigliaTemp to hold the grouped layout from AggiornaGrigliaTempRiallineamento. For
    ''' each row it stores cell 2 as the current balance, calls AggiornaSaldoArticolo with the code
    ''' in cell 0 and the warehouse, and compares the result left in
    ''' g_SaldoArticoloDopoRiallineamento. For example, if cell 2 shows 10 and the value after the
    ''' call is 8, the row is counted, while 10 again is not.
    ''' </summary>
    Public Sub RiallineaGiacenzeDBAccess()
        NumeroArticoliRiallineati = 0
        SaldoAttualeArticolo = 0
        g_SaldoArticoloDopoRiallineamento = 0
        ' The form is disabled so that the user cannot act on it while Application.DoEvents below
        ' processes pending messages.
        Me.Enabled = False
        ' The maximum equals the row count, and the value grows by one per row, so it reaches but
        ' never exceeds the maximum.
        ProgressBarMenu.Maximum = GrigliaTemp.RowCount
        ProgressBarMenu.Value = 0

        Dim CodiceArticoloCorrente As String = ""
        Dim Contatore As Integer = 0
        For I As Integer = 0 To GrigliaTemp.RowCount - 1
            ' FormattedValue is the displayed text, which ConvertiInNumero turns into the number
            ' that is compared after the update.
            SaldoAttualeArticolo = ConvertiInNumero(GrigliaTemp.Rows(I).Cells(2).FormattedValue)
            AggiornaSaldoArticolo(GrigliaTemp.Rows(I).Cells(0).FormattedValue, CodiceMagazzino.Text)
            If g_SaldoArticoloDopoRiallineamento <> SaldoAttualeArticolo Then NumeroArticoliRiallineati = NumeroArticoliRiallineati + 1
            Contatore = Contatore + 1
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()
            ' Messages are processed only every 50 rows. For example, 120 rows give two pauses,
            ' after rows 50 and 100.
            If Contatore Mod 50 = 0 Then Application.DoEvents()
        Next
        ' Re-enabling the form and resetting the bar happen only when the loop finishes.
        Me.Enabled = True
        ProgressBarMenu.Value = 0
    End Sub
    ''' <summary>
    ''' Reloads Campo1 with the distinct non-empty values from TabellaArticoli, sorted. On Error
    ''' GoTo FineCaricamento ends the load, so a failed query leaves an empty or partly filled
    ''' list with no message.
    ''' </summary>
    Public Sub CaricaCampo1()
        On Error GoTo FineCaricamento
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        'Salvo il testo presente nella combo prima di caricare gli elementi
        Dim ValoreAttuale As String = Campo1.Text
        Campo1.Text = ""
        Campo1.Items.Clear()
        Campo1.Text = ValoreAttuale

        ' GROUP BY yields each value once, and the <> '' condition drops both empty strings and
        ' NULLs.
        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "
        MyCommand.CommandText = g_Comando
        MyCommand.Connection = ConnessioneDB
        MyReader = MyCommand.ExecuteReader
        If MyReader.HasRows Then
            Do While MyReader.Read
                Campo1.Items.Add(MyReader.Item("Campo1"))
            Loop
        End If
' This label is reached both at the normal end and on any error. The reader is therefore checked
' for Nothing, since it has not been created yet when ExecuteReader fails, and On Error GoTo 0
' then turns the handler off.
FineCaricamento:
        If MyReader IsNot Nothing Then MyReader.Close()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Reloads Campo2 with its distinct non-empty values in the same way as CaricaCampo1, keeping
    ''' the typed text and ending silently at FineCaricamento on any error.
    ''' </summary>
    Public Sub CaricaCampo2()
        On Error GoTo FineCaricamento
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        'Salvo il testo presente nella combo prima di caricare gli elementi
        Dim ValoreAttuale As String = Campo2.Text
        Campo2.Text = ""
        Campo2.Items.Clear()
        Campo2.Text = ValoreAttuale

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "
        MyCommand.CommandText = g_Comando
        MyCommand.Connection = ConnessioneDB
        MyReader = MyCommand.ExecuteReader
        If MyReader.HasRows Then
            Do While MyReader.Read
                Campo2.Items.Add(MyReader.Item("Campo2"))
            Loop
        End If
FineCaricamento:
        If MyReader IsNot Nothing Then MyReader.Close()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Reloads Campo3 with its distinct non-empty values in the same way as CaricaCampo1, keeping
    ''' the typed text and ending silently at FineCaricamento on any error.
    ''' </summary>
    Public Sub CaricaCampo3()
        On Error GoTo FineCaricamento
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        'Salvo il testo presente nella combo prima di caricare gli elementi
        Dim ValoreAttuale As String = Campo3.Text
        Campo3.Text = ""
        Campo3.Items.Clear()
        Campo3.Text = ValoreAttuale

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "
        MyCommand.CommandText = g_Comando
        MyCommand.Connection = ConnessioneDB
        MyReader = MyCommand.ExecuteReader
        If MyReader.HasRows Then
            Do While MyReader.Read
                Campo3.Items.Add(MyReader.Item("Campo3"))
            Loop
        End If
FineCaricamento:
        If MyReader IsNot Nothing Then MyReader.Close()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Reloads Campo4 with its distinct non-empty values in the same way as CaricaCampo1, keeping
    ''' the typed text and ending silently at FineCaricamento on any error.
    ''' </summary>
    Public Sub CaricaCampo4()
        On Error GoTo FineCaricamento
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        'Salvo il testo presente nella combo prima di caricare gli elementi
        Dim ValoreAttuale As String = Campo4.Text
        Campo4.Text = ""
        Campo4.Items.Clear()
        Campo4.Text = ValoreAttuale

        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "
        MyCommand.CommandText = g_Comando
        MyCommand.Connection = ConnessioneDB
        MyReader = MyCommand.ExecuteReader
        If MyReader.HasRows Then
            Do While MyReader.Read
                Campo4.Items.Add(MyReader.Item("Campo4"))
            Loop
        End If
FineCaricamento:
        If MyReader IsNot Nothing Then MyReader.Close()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Clearing on mouse up, together with clearing on every selection change, keeps Griglia from
    ''' showing a selected row.
    ''' </summary>
    Private Sub Griglia_MouseUp(sender As Object, e As MouseEventArgs) Handles Griglia.MouseUp
        Griglia.ClearSelection()
    End Sub
    Private Sub Griglia_SelectionChanged(sender As Object, e As EventArgs) Handles Griglia.SelectionChanged
        Griglia.ClearSelection()
    End Sub
    ''' <summary>
    ''' A filter change makes the loaded data out of date, so Aggiorna is enabled and the realign
    ''' button is disabled before ColoraCheck runs.
    ''' </summary>
    Private Sub Tutti_CheckedChanged(sender As Object, e As EventArgs) Handles Tutti.CheckedChanged
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
        ColoraCheck()
    End Sub

    ''' <summary>
    ''' Same button handling as the Tutti handler, since this box changes which movements the
    ''' queries keep.
    ''' </summary>
    Private Sub SoloMovimentati_CheckedChanged(sender As Object, e As EventArgs) Handles SoloMovimentati.CheckedChanged
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
        ColoraCheck()
    End Sub

    ''' <summary>
    ''' Only choosing a list item raises this event, so typing a value into Campo1 leaves both
    ''' buttons as they were.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Campo1.SelectedIndexChanged
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
    Private Sub Campo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Campo2.SelectedIndexChanged
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
    Private Sub Campo3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Campo3.SelectedIndexChanged
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
    Private Sub Campo4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Campo4.SelectedIndexChanged
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub
End Class
