' Lays out the start form's info area and builds and sizes its data grids. DisegnaForm positions
' the menu group box and PanelInfo according to whether the news group box is shown. It then gives
' each grid's stretching column whatever width the fixed-width columns leave. Each Dimensiona
' method builds its grid's columns by position only while the grid has none. Some methods insert
' column objects held as fields, such as ColumnClienteFornitore and ColumnDescrizione, without
' setting their width; DisegnaForm sizes those same fields. CaricaContenutiGroupBoxInfo fills only
' the grids whose tab page is still in PanelInfo, then clears
' AggiornareContenutiGroupBoxInfoAvvio.
Partial Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes positions and sizes from the current form size, so it can run again whenever the
    ''' form changes size or the news box is shown or hidden.
    ''' </summary>
    Public Sub DisegnaForm()
        ' While this is active, any statement that raises an error is skipped and execution
        ' continues with the next one. A rejected width or position leaves that property at its
        ' previous value instead of stopping the layout.
        On Error Resume Next
        Dim X As Integer

        ' X is used only in the ColumnDescrizione width below.
        X = 10

        ' Runs before any of the geometry below is computed.
        AggiornaSezionePerMultimagazzino()

        'ridimensiono la Lista
        PanelInfo.Width = Me.Width - 276

        ' Without the news box, the menu starts at y 72 and the panel at y 79. The panel sits 7
        ' pixels lower and is 6 pixels shorter than the menu. For a 700-pixel-high form, the menu
        ' is 586 high and the panel 580.
        If GroupBoxInfoNews.Visible = False Then
            GroupBoxMenu.Location = New Point(3, 72)
            GroupBoxMenu.Height = Me.Height - 114
            PanelInfo.Location = New Point(259, 79)
            PanelInfo.Height = Me.Height - 120
        Else
            ' With the news box at the top, the menu and the panel move down by the news height
            ' less 4, and their heights shrink by the same amount. For a 700-pixel-high form and a
            ' 200-pixel news box, the menu is at y 268 with height 390, and the panel at y 275
            ' with height 386.
            GroupBoxInfoNews.Location = New Point(3, 72)
            GroupBoxMenu.Location = New Point(3, 72 + GroupBoxInfoNews.Height - 4)
            GroupBoxMenu.Height = Me.Height - 114 - GroupBoxInfoNews.Height + 4
            PanelInfo.Location = New Point(259, 79 + GroupBoxInfoNews.Height - 4)
            PanelInfo.Height = Me.Height - 120 - GroupBoxInfoNews.Height + 4
        End If

        ' The four grids stay hidden while their fill columns are resized and are shown again
        ' right after.
        GrigliaScadenze.Visible = False
        GrigliaSottoScorta.Visible = False
        GrigliaUltimiDocumenti.Visible = False
        GrigliaMemo.Visible = False

        ' Subtracts the fixed widths of the visible Scadenze columns (Tipo 60, Data 80, Importo
        ' 90, Residuo 90, and 58 more) from the grid width. A 500-pixel grid gives 500 - 318 = 182
        ' for Cliente / Fornitore. DimensionaGrigliaScadenze inserts this column without a width,
        ' so this is where it gets one.
        ColumnClienteFornitore.Width = GrigliaScadenze.Width - 60 - 80 - 90 - 90 - 58
        ' With X = 10, a 700-pixel grid leaves 700 - 10 - 430 - 46 - 50 = 164 for Descrizione.
        ColumnDescrizione.Width = GrigliaSottoScorta.Width - X - 430 - 46 - 50
        ' Subtracts the fixed columns of the documents grid: 60 + 200 + 50 + 40 + 80 + 95 + 18 +
        ' 40 + 60 = 643. An 800-pixel grid gives 157. DimensionaGrigliaUltimiDocumenti repeats
        ' this formula, so the two must change together.
        ColumnRagioneSociale.Width = GrigliaUltimiDocumenti.Width - 60 - 200 - 50 - 40 - 80 - 95 - 18 - 40 - 60
        ' A 600-pixel memo grid leaves 370 for the description.
        ColumnDescrizioneMemo.Width = GrigliaMemo.Width - 230
        ' A 700-pixel grid leaves 282 for the vehicle description. The 418 includes the three
        ' 120-pixel columns and the 40-pixel button column.
        ColumnDescrizioneAutomezzoAziendale.Width = GrigliaScadenzeAutomezziAziendali.Width - 418

        ' The link column fills the start grid except for 25 pixels.
        ColumnDescrizioneLinkStart.Width = GrigliaStart.Width - 25

        GrigliaScadenze.Visible = True
        GrigliaSottoScorta.Visible = True
        GrigliaUltimiDocumenti.Visible = True
        GrigliaMemo.Visible = True

        ' Both flags are cleared at the end of every layout pass.
        NonEseguireDisegnaBordiPanel = False
        NonEseguireDisegnaBordiPanelAggiornamentoNecessario = False

        'porto giù la barra
        On Error Resume Next
        ' Scrolls the memo grid so that its last two rows are at the top of the visible area. With
        ' 10 rows, the first displayed row becomes index 8. Grids with two rows or fewer are left
        ' as they are. An error from setting the scroll position is skipped by the line above.
        If GrigliaMemo.RowCount > 2 Then
            GrigliaMemo.FirstDisplayedScrollingRowIndex = GrigliaMemo.RowCount - 2
        End If
        ' Turns error trapping off again before leaving.
        On Error GoTo 0

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds the deadlines grid: a hidden key column at index 0, then Tipo, Data, Cliente /
    ''' Fornitore, Importo, Residuo and an Apri button at indexes 1 to 6.
    ''' </summary>
    Public Sub DimensionaGrigliaScadenze()
        Dim ColumnVisualizza As DataGridViewButtonColumn
        Dim ColumnData As DataGridViewTextBoxColumn
        Dim ColumnImporto As DataGridViewTextBoxColumn
        Dim ColumnIndice As New DataGridViewTextBoxColumn
        Dim ColumnTipoScadenza As New DataGridViewTextBoxColumn
        Dim ColumnImportoDaPagare As DataGridViewTextBoxColumn

        ' Columns are added only on the first call. Later calls return at once, so the grid never
        ' gets duplicate columns.
        If GrigliaScadenze.ColumnCount > 0 Then
            Exit Sub
        End If

        ' Keeps the grid hidden while the columns are inserted and shows it again at the end.
        GrigliaScadenze.Visible = False

        ' This column holds the deadline's key. It is inserted first and hidden further down, so
        ' code that reads the key by index finds it at 0.
        ColumnIndice.HeaderText = "IndiceScadenza"
        ColumnIndice.Width = 110
        GrigliaScadenze.Columns.Insert(0, ColumnIndice)

        ColumnTipoScadenza.HeaderText = "Tipo"
        ColumnTipoScadenza.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnTipoScadenza.Width = 60
        GrigliaScadenze.Columns.Insert(1, ColumnTipoScadenza)

        ColumnData = New DataGridViewTextBoxColumn
        ColumnData.HeaderText = "Data"
        ColumnData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnData.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnData.Width = 80
        GrigliaScadenze.Columns.Insert(2, ColumnData)

        ' A shared column object with no width here. DisegnaForm sizes it from the grid width.
        ColumnClienteFornitore.HeaderText = "Cliente / Fornitore"
        ColumnClienteFornitore.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaScadenze.Columns.Insert(3, ColumnClienteFornitore)

        ColumnImporto = New DataGridViewTextBoxColumn
        ColumnImporto.HeaderText = "Importo"
        ColumnImporto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Importo and Residuo share the currency format string held in g_FormatoValuta.
        ColumnImporto.DefaultCellStyle.Format = g_FormatoValuta
        ColumnImporto.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnImporto.Width = 90
        GrigliaScadenze.Columns.Insert(4, ColumnImporto)

        ColumnImportoDaPagare = New DataGridViewTextBoxColumn
        ColumnImportoDaPagare.HeaderText = "Residuo"
        ColumnImportoDaPagare.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColumnImportoDaPagare.DefaultCellStyle.Format = g_FormatoValuta
        ColumnImportoDaPagare.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnImportoDaPagare.Width = 90
        GrigliaScadenze.Columns.Insert(5, ColumnImportoDaPagare)

        ' The button column shows the fixed text Apri in every row because
        ' UseColumnTextForButtonValue is True, not a value taken from the cell.
        ColumnVisualizza = New DataGridViewButtonColumn
        ColumnVisualizza.Text = "Apri"
        ColumnVisualizza.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
        ColumnVisualizza.DataPropertyName = ""
        ColumnVisualizza.UseColumnTextForButtonValue = True
        ColumnVisualizza.HeaderText = ""
        ColumnVisualizza.Name = ""
        ColumnVisualizza.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnVisualizza.Width = 40
        GrigliaScadenze.Columns.Insert(6, ColumnVisualizza)

        ' Column 0 stays in the grid as a data carrier but is never shown. Sorting is disabled on
        ' every column, so rows keep the order in which they were filled.
        GrigliaScadenze.Columns(0).Visible = False
        GrigliaScadenze.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

        GrigliaScadenze.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the under-stock grid: hidden key, Codice, Descrizione, UM, three quantity columns,
    ''' purchase price and a checkbox, at indexes 0 to 8.
    ''' </summary>
    Public Sub DimensionaGrigliaSottoScorta()
        Dim ColumnIndice As New DataGridViewTextBoxColumn
        Dim ColumnCodice As DataGridViewTextBoxColumn
        Dim ColumnUnitàMisura As DataGridViewTextBoxColumn
        Dim ColumnQuantità As DataGridViewTextBoxColumn
        Dim ColumnScortaMinima As DataGridViewTextBoxColumn
        Dim ColumnQuantitàRiordino As DataGridViewTextBoxColumn
        Dim ColumnPrezzoAcquisto As DataGridViewTextBoxColumn
        Dim ColumnStato As DataGridViewCheckBoxColumn

        ' Runs only while the grid has no columns, so repeated calls add nothing.
        If GrigliaSottoScorta.ColumnCount > 0 Then
            Exit Sub
        End If

        GrigliaSottoScorta.Visible = False

        ColumnIndice.HeaderText = "IndiceArticolo"
        ColumnIndice.Width = ColumnIndice.MinimumWidth ' Mono refuses a width under MinimumWidth; .NET clamps 0 to it.
        GrigliaSottoScorta.Columns.Insert(0, ColumnIndice)

        ColumnCodice = New DataGridViewTextBoxColumn
        ColumnCodice.HeaderText = "Codice"
        ColumnCodice.Width = 90
        ColumnCodice.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaSottoScorta.Columns.Insert(1, ColumnCodice)

        ' The description column is a shared field inserted without a width. DisegnaForm gives it
        ' the space left by the other columns.
        ColumnDescrizione.HeaderText = "Descrizione"
        ColumnDescrizione.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaSottoScorta.Columns.Insert(2, ColumnDescrizione)

        ColumnUnitàMisura = New DataGridViewTextBoxColumn
        ColumnUnitàMisura.HeaderText = "UM"
        ColumnUnitàMisura.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnUnitàMisura.Width = 40
        GrigliaSottoScorta.Columns.Insert(3, ColumnUnitàMisura)

        ColumnQuantità = New DataGridViewTextBoxColumn
        ColumnQuantità.HeaderText = "Q.tà"
        ColumnQuantità.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The three quantity columns use the quantity format in g_FormatoQta, while the price
        ' column uses the currency format.
        ColumnQuantità.DefaultCellStyle.Format = g_FormatoQta
        ColumnQuantità.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnQuantità.Width = 90
        GrigliaSottoScorta.Columns.Insert(4, ColumnQuantità)

        ColumnScortaMinima = New DataGridViewTextBoxColumn
        ColumnScortaMinima.HeaderText = "Scor. Min."
        ColumnScortaMinima.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColumnScortaMinima.DefaultCellStyle.Format = g_FormatoQta
        ColumnScortaMinima.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnScortaMinima.Width = 90
        GrigliaSottoScorta.Columns.Insert(5, ColumnScortaMinima)

        ColumnQuantitàRiordino = New DataGridViewTextBoxColumn
        ColumnQuantitàRiordino.HeaderText = "Q.tà Rior."
        ColumnQuantitàRiordino.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColumnQuantitàRiordino.DefaultCellStyle.Format = g_FormatoQta
        ColumnQuantitàRiordino.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnQuantitàRiordino.Width = 90
        GrigliaSottoScorta.Columns.Insert(6, ColumnQuantitàRiordino)

        ColumnPrezzoAcquisto = New DataGridViewTextBoxColumn
        ColumnPrezzoAcquisto.HeaderText = "Prezzo Acq."
        ColumnPrezzoAcquisto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColumnPrezzoAcquisto.DefaultCellStyle.Format = g_FormatoValuta
        ColumnPrezzoAcquisto.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnPrezzoAcquisto.Width = 90
        GrigliaSottoScorta.Columns.Insert(7, ColumnPrezzoAcquisto)

        ColumnStato = New DataGridViewCheckBoxColumn
        ColumnStato.HeaderText = "S"
        ColumnStato.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnStato.Width = 30
        GrigliaSottoScorta.Columns.Insert(8, ColumnStato)

        ' Index 0 carries the article key and is hidden. Sorting is turned off on all nine
        ' columns, so rows keep their fill order.
        GrigliaSottoScorta.Columns(0).Visible = False
        GrigliaSottoScorta.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaSottoScorta.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaSottoScorta.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaSottoScorta.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaSottoScorta.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaSottoScorta.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaSottoScorta.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaSottoScorta.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaSottoScorta.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable

        GrigliaSottoScorta.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the memo grid: hidden key, Data, Descrizione, a 20-pixel image, Eseguita checkbox,
    ''' Apri button and a hidden attachment count, at indexes 0 to 6.
    ''' </summary>
    Public Sub DimensionaGrigliaMemo()
        Dim ColumnVisualizza As DataGridViewButtonColumn
        Dim ColumnData As DataGridViewTextBoxColumn
        Dim ColumnImagine As DataGridViewImageColumn
        Dim ColumnIndice As New DataGridViewTextBoxColumn
        Dim ColumnEseguita As DataGridViewCheckBoxColumn
        Dim i As Integer
        Dim ColumnNumeroAllegati As DataGridViewTextBoxColumn

        ' An existing column set makes the call a no-op.
        If GrigliaMemo.ColumnCount > 0 Then
            Exit Sub
        End If

        GrigliaMemo.Visible = False

        ColumnIndice.HeaderText = "Indice"
        ColumnIndice.Width = ColumnIndice.MinimumWidth ' Mono refuses a width under MinimumWidth; .NET clamps 0 to it.
        GrigliaMemo.Columns.Insert(0, ColumnIndice)

        ColumnData = New DataGridViewTextBoxColumn
        ColumnData.DataPropertyName = ""
        ColumnData.HeaderText = "Data"
        ColumnData.Name = ""
        ColumnData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnData.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnData.Width = 80
        GrigliaMemo.Columns.Insert(1, ColumnData)

        ' The description field gets its width from DisegnaForm, not here.
        ColumnDescrizioneMemo.HeaderText = "Descrizione"
        ColumnDescrizioneMemo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaMemo.Columns.Insert(2, ColumnDescrizioneMemo)

        ColumnImagine = New DataGridViewImageColumn
        ColumnImagine.HeaderText = ""
        ColumnImagine.Width = 20
        GrigliaMemo.Columns.Insert(3, ColumnImagine)

        ColumnEseguita = New DataGridViewCheckBoxColumn
        ColumnEseguita.HeaderText = "Eseguita"
        ColumnEseguita.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnEseguita.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnEseguita.Width = 70
        GrigliaMemo.Columns.Insert(4, ColumnEseguita)

        ColumnVisualizza = New DataGridViewButtonColumn
        ColumnVisualizza.Text = "Apri"
        ColumnVisualizza.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
        ColumnVisualizza.DataPropertyName = ""
        ColumnVisualizza.UseColumnTextForButtonValue = True
        ColumnVisualizza.HeaderText = ""
        ColumnVisualizza.Name = ""
        ColumnVisualizza.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnVisualizza.Width = 40
        GrigliaMemo.Columns.Insert(5, ColumnVisualizza)

        ' Inserted last at index 6 and hidden below, so the attachment count can be stored per row
        ' without being shown.
        ColumnNumeroAllegati = New DataGridViewTextBoxColumn
        ColumnNumeroAllegati.HeaderText = "NumeroAllegati"
        ColumnNumeroAllegati.Width = 100
        GrigliaMemo.Columns.Insert(6, ColumnNumeroAllegati)

        ' Only the key at 0 and the count at 6 are hidden. The loop after them turns sorting off
        ' on every column.
        GrigliaMemo.Columns(0).Visible = False
        GrigliaMemo.Columns(6).Visible = False

        For i = 0 To GrigliaMemo.ColumnCount - 1
            GrigliaMemo.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaMemo.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the recent documents grid with ten columns: hidden key, Codice, Tipo, N°, S., Data,
    ''' Ragione Sociale, Importo, FE and an Apri button.
    ''' </summary>
    Public Sub DimensionaGrigliaUltimiDocumenti()
        Dim ColumnVisualizza As DataGridViewButtonColumn
        Dim ColumnImporto As DataGridViewTextBoxColumn
        Dim ColumnIndice As New DataGridViewTextBoxColumn
        Dim ColumnData As DataGridViewTextBoxColumn
        Dim ColumnTipoDocumento As DataGridViewTextBoxColumn
        Dim ColumnNumero As DataGridViewTextBoxColumn
        Dim ColumnNumeroSezionale As DataGridViewTextBoxColumn
        Dim ColumnCodice As DataGridViewTextBoxColumn
        Dim ColumnStatoFE As DataGridViewTextBoxColumn
        Dim i As Integer

        ' Building happens only on the first call, while ColumnCount is 0.
        If GrigliaUltimiDocumenti.ColumnCount > 0 Then
            Exit Sub
        End If

        GrigliaUltimiDocumenti.Visible = False

        ColumnIndice.DataPropertyName = ""
        ColumnIndice.HeaderText = "Indice"
        ColumnIndice.Name = ""
        GrigliaUltimiDocumenti.Columns.Insert(0, ColumnIndice)

        ColumnCodice = New DataGridViewTextBoxColumn
        ColumnCodice.DataPropertyName = ""
        ColumnCodice.HeaderText = "Codice"
        ColumnCodice.Name = ""
        ColumnCodice.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnCodice.Width = 60
        GrigliaUltimiDocumenti.Columns.Insert(1, ColumnCodice)

        ColumnTipoDocumento = New DataGridViewTextBoxColumn
        ColumnTipoDocumento.DataPropertyName = ""
        ColumnTipoDocumento.HeaderText = "Tipo"
        ColumnTipoDocumento.Name = ""
        ColumnTipoDocumento.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnTipoDocumento.Width = 200
        GrigliaUltimiDocumenti.Columns.Insert(2, ColumnTipoDocumento)

        ColumnNumero = New DataGridViewTextBoxColumn()
        ColumnNumero.DataPropertyName = ""
        ColumnNumero.HeaderText = "N°"
        ColumnNumero.Name = ""
        ColumnNumero.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnNumero.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnNumero.Width = 50
        GrigliaUltimiDocumenti.Columns.Insert(3, ColumnNumero)

        ColumnNumeroSezionale = New DataGridViewTextBoxColumn()
        ColumnNumeroSezionale.DataPropertyName = ""
        ColumnNumeroSezionale.HeaderText = "S."
        ColumnNumeroSezionale.Name = ""
        ColumnNumeroSezionale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnNumeroSezionale.Width = 40
        GrigliaUltimiDocumenti.Columns.Insert(4, ColumnNumeroSezionale)

        ColumnData = New DataGridViewTextBoxColumn
        ColumnData.DataPropertyName = ""
        ColumnData.HeaderText = "Data"
        ColumnData.Name = ""
        ColumnData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnData.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnData.Width = 80
        GrigliaUltimiDocumenti.Columns.Insert(5, ColumnData)

        ' The company-name column is a shared field. Its width here uses the same formula as
        ' DisegnaForm, so it fills the grid before any later layout pass.
        ColumnRagioneSociale.DataPropertyName = ""
        ColumnRagioneSociale.HeaderText = "Ragione Sociale"
        ColumnRagioneSociale.Name = ""
        ColumnRagioneSociale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnRagioneSociale.Width = GrigliaUltimiDocumenti.Width - 60 - 200 - 50 - 40 - 80 - 95 - 18 - 40 - 60
        GrigliaUltimiDocumenti.Columns.Insert(6, ColumnRagioneSociale)

        ColumnImporto = New DataGridViewTextBoxColumn
        ColumnImporto.DataPropertyName = ""
        ColumnImporto.HeaderText = "Importo"
        ColumnImporto.Name = ""
        ColumnImporto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColumnImporto.DefaultCellStyle.Format = g_FormatoValuta
        ColumnImporto.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnImporto.Width = 95
        GrigliaUltimiDocumenti.Columns.Insert(7, ColumnImporto)

        ColumnStatoFE = New DataGridViewTextBoxColumn
        ColumnStatoFE.DataPropertyName = ""
        ColumnStatoFE.HeaderText = "FE"
        ColumnStatoFE.Name = ""
        ColumnStatoFE.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnStatoFE.Width = 60
        GrigliaUltimiDocumenti.Columns.Insert(8, ColumnStatoFE)

        ColumnVisualizza = New DataGridViewButtonColumn
        ColumnVisualizza.Text = "Apri"
        ColumnVisualizza.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
        ColumnVisualizza.DataPropertyName = ""
        ColumnVisualizza.UseColumnTextForButtonValue = True
        ColumnVisualizza.HeaderText = ""
        ColumnVisualizza.Name = ""
        ColumnVisualizza.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnVisualizza.Width = 40
        GrigliaUltimiDocumenti.Columns.Insert(9, ColumnVisualizza)

        ' Index 0 carries the document key and is hidden. Sorting is disabled on all ten columns.
        GrigliaUltimiDocumenti.Columns(0).Visible = False

        For i = 0 To GrigliaUltimiDocumenti.ColumnCount - 1
            GrigliaUltimiDocumenti.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaUltimiDocumenti.Visible = True
        ' Clears any selection, so no row appears highlighted when the grid is first shown.
        GrigliaUltimiDocumenti.ClearSelection()
    End Sub

    ''' <summary>
    ''' Builds the company vehicle deadlines grid: hidden key, Scadenza in bold, Tipo, Automezzo,
    ''' Targa and an Apri button.
    ''' </summary>
    Public Sub DimensionaGrigliaScadenzeAutomezziAziendali()
        Dim ColumnIndice As New DataGridViewTextBoxColumn
        Dim ColumnVisualizza As DataGridViewButtonColumn
        Dim ColumnScadenza As DataGridViewTextBoxColumn
        Dim ColumnTipo As DataGridViewTextBoxColumn
        Dim ColumnTarga As DataGridViewTextBoxColumn
        Dim i As Integer

        ' Returns at once if the columns already exist.
        If GrigliaScadenzeAutomezziAziendali.ColumnCount > 0 Then
            Exit Sub
        End If

        GrigliaScadenzeAutomezziAziendali.Visible = False

        ColumnIndice.HeaderText = "IndiceAutomezzo"
        ColumnIndice.Width = ColumnIndice.MinimumWidth ' Mono refuses a width under MinimumWidth; .NET clamps 0 to it.
        GrigliaScadenzeAutomezziAziendali.Columns.Insert(0, ColumnIndice)

        ColumnScadenza = New DataGridViewTextBoxColumn
        ColumnScadenza.DataPropertyName = ""
        ColumnScadenza.HeaderText = "Scadenza"
        ColumnScadenza.Name = ""
        ColumnScadenza.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        ColumnScadenza.Width = 120
        GrigliaScadenzeAutomezziAziendali.Columns.Insert(1, ColumnScadenza)

        ColumnTipo = New DataGridViewTextBoxColumn
        ColumnTipo.DataPropertyName = ""
        ColumnTipo.HeaderText = "Tipo"
        ColumnTipo.Name = ""
        ColumnTipo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnTipo.Width = 120
        GrigliaScadenzeAutomezziAziendali.Columns.Insert(2, ColumnTipo)

        ' The vehicle description column is a shared field with no width set here. DisegnaForm
        ' sizes it to the grid width minus 418.
        ColumnDescrizioneAutomezzoAziendale.HeaderText = "Automezzo"
        ColumnDescrizioneAutomezzoAziendale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaScadenzeAutomezziAziendali.Columns.Insert(3, ColumnDescrizioneAutomezzoAziendale)

        ColumnTarga = New DataGridViewTextBoxColumn
        ColumnTarga.DataPropertyName = ""
        ColumnTarga.HeaderText = "Targa"
        ColumnTarga.Name = ""
        ColumnTarga.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnTarga.Width = 120
        GrigliaScadenzeAutomezziAziendali.Columns.Insert(4, ColumnTarga)

        ColumnVisualizza = New DataGridViewButtonColumn
        ColumnVisualizza.Text = "Apri"
        ColumnVisualizza.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
        ColumnVisualizza.DataPropertyName = ""
        ColumnVisualizza.UseColumnTextForButtonValue = True
        ColumnVisualizza.HeaderText = ""
        ColumnVisualizza.Name = ""
        ColumnVisualizza.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnVisualizza.Width = 40
        GrigliaScadenzeAutomezziAziendali.Columns.Insert(5, ColumnVisualizza)

        ' Only the key column is hidden. Every column is made unsortable, so row order stays as
        ' filled.
        GrigliaScadenzeAutomezziAziendali.Columns(0).Visible = False

        For i = 0 To GrigliaScadenzeAutomezziAziendali.ColumnCount - 1
            GrigliaScadenzeAutomezziAziendali.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaScadenzeAutomezziAziendali.Visible = True
    End Sub

    ''' <summary>
    ''' Reloads the info area's contents, loading data only for tab pages currently present in
    ''' PanelInfo.
    ''' </summary>
    Public Sub CaricaContenutiGroupBoxInfo()
        Dim VisibileTabImIn As Boolean

        CompilaGrigliaInfoSoftware()

        ' A tab page removed from PanelInfo is skipped, so no data is loaded for it. Each tab is
        ' checked on its own, and the order of the loads follows the order of these checks.
        VisibileTabImIn = Me.PanelInfo.TabPages.Contains(Me.TabPageDocumenti)
        If VisibileTabImIn = True Then InserisciUltimiDocumentiInGriglia()
        VisibileTabImIn = Me.PanelInfo.TabPages.Contains(Me.TabPageScadenze)
        If VisibileTabImIn = True Then InserisciScadenzeInGriglia()
        VisibileTabImIn = Me.PanelInfo.TabPages.Contains(Me.TabPageSottoscorta)
        ' For the under-stock tab, CaricaCampo1 to CaricaCampo4 run in this order before the
        ' articles are inserted.
        If VisibileTabImIn = True Then
            CaricaCampo1()
            CaricaCampo2()
            CaricaCampo3()
            CaricaCampo4()
            InserisciArticoliSottoScorta()
        End If
        VisibileTabImIn = Me.PanelInfo.TabPages.Contains(Me.TabPageMemo)
        If VisibileTabImIn = True Then InserisciMemo()
        VisibileTabImIn = Me.PanelInfo.TabPages.Contains(Me.TabPageAutomezzi)
        If VisibileTabImIn = True Then InserisciScadenzeAutomezziAziendali()

        ' Cleared after every load, whichever tabs were present.
        AggiornareContenutiGroupBoxInfoAvvio = False
    End Sub
End Class
