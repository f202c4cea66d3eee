' Rebuilds the article grid of the warehouse form from scratch each time AggiornaGrigliaArticoli
' runs. The form's filter controls become one OLE DB SELECT over the articles table, left-joined
' to the per-warehouse quantity table and to the barcode table. The query groups by article index
' so that each article gives one row, and the result fills a DataSet. The grid columns are then
' built by hand at fixed positions 0 to 15, showing only the price block picked in ComboPrezzo and
' the group field picked in ComboGruppo. Finally the result is bound, columns are hidden and
' locked by position, the saved sort order is restored and the row count is written into the form
' title.
Imports System.Data.OleDb
Imports ActiveReports.Viewer
Imports ActiveReports
Imports ActiveReports.Export.Pdf
Imports System.Drawing.Printing
Imports System.IO
Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

#Region "DBROSSA"

    ''' <summary>
    ''' Reads the filter controls, ComboPrezzo, ComboGruppo and CodiceMagazzino, and rewrites
    ''' Griglia and the form title. It touches the form's controls directly, so it runs on the UI
    ''' thread. The column layout it leaves behind (0 index, 1 code, 2 description, 3 UM, 4 to 7
    ''' price and discounts, 8 group field, 9 VAT, 10 quantity, 11 and 12 ordered quantities, 13
    ''' active flag, 14 image, 15 price-list flag) is the one the hide and sort steps at its end
    ''' rely on.
    ''' </summary>
    Sub AggiornaGrigliaArticoli()
        ' Becomes True only when ComboGruppo matches one of the five group fields. Otherwise it
        ' keeps its default False, which triggers the fallback to the first group field.
        Dim ControlloOK As Boolean
        ' Holds the name of the price column that the price filters test. It stays empty when the
        ' ComboPrezzo text matches none of the twelve captions.
        Dim TestoQueryPrezzo As String = ""
        Dim TestoQuery As String

        ' The wait cursor is put back both on the normal path at the end and in the Catch, so
        ' every exit of the method restores it.
        Me.Cursor = Cursors.WaitCursor

        ' The grid stays hidden while columns are removed and re-inserted, so it is not repainted
        ' after each change. It is shown again at the end or in the Catch.
        Griglia.Visible = False

        ' Unbinding comes first so that clearing rows and columns does not act on a bound source.
        ' ColumnCount = 0 then removes every column left by the previous call. This matters
        ' because the columns are inserted again at fixed indices 0 to 15, and any leftover column
        ' would shift them.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()

        ' Without this, binding the DataView would also add a column for every alias in the
        ' SELECT, next to the hand-built ones. That is more than forty extra columns.
        Griglia.AutoGenerateColumns = False

        ' Maps the ComboPrezzo caption to a column of TabellaArticoli. The comparisons are exact,
        ' so at most one matches. For example, "Vendita 3 i.i." gives PrezzoVendita3IvaInclusa,
        ' which the zero-price and price-range conditions below then use.
        If ComboPrezzo.Text = "Acquisto" Then
            TestoQueryPrezzo = "PrezzoAcquisto"
        End If
        If ComboPrezzo.Text = "Vendita 1" Then
            TestoQueryPrezzo = "PrezzoVendita1"
        End If
        If ComboPrezzo.Text = "Vendita 2" Then
            TestoQueryPrezzo = "PrezzoVendita2"
        End If
        If ComboPrezzo.Text = "Vendita 3" Then
            TestoQueryPrezzo = "PrezzoVendita3"
        End If
        If ComboPrezzo.Text = "Vendita 4" Then
            TestoQueryPrezzo = "PrezzoVendita4"
        End If
        If ComboPrezzo.Text = "Vendita 5" Then
            TestoQueryPrezzo = "PrezzoVendita5"
        End If
        If ComboPrezzo.Text = "Acquisto i.i." Then
            TestoQueryPrezzo = "PrezzoAcquistoIvaInclusa"
        End If
        If ComboPrezzo.Text = "Vendita 1 i.i." Then
            TestoQueryPrezzo = "PrezzoVendita1IvaInclusa"
        End If
        If ComboPrezzo.Text = "Vendita 2 i.i." Then
            TestoQueryPrezzo = "PrezzoVendita2IvaInclusa"
        End If
        If ComboPrezzo.Text = "Vendita 3 i.i." Then
            TestoQueryPrezzo = "PrezzoVendita3IvaInclusa"
        End If
        If ComboPrezzo.Text = "Vendita 4 i.i." Then
            TestoQueryPrezzo = "PrezzoVendita4IvaInclusa"
        End If
        If ComboPrezzo.Text = "Vendita 5 i.i." Then
            TestoQueryPrezzo = "PrezzoVendita5IvaInclusa"
        End If

        ' Only TabellaArticoli.Indice is grouped, so every other field is wrapped in First() and
        ' aliased with a PrimoDi prefix. The two LEFT JOINs give one joined row per combination of
        ' warehouse row and barcode. For example, an article stored in 2 warehouses with 3
        ' barcodes yields 6 joined rows, which the grouping collapses back into 1. The base
        ' condition Indice > 0 lets every later filter be appended starting with " and ".
        TestoQuery = _
                  "Select First(TabellaArticoli.Indice) as PrimoDiIndice, first(TabellaArticoli.Codice) as PrimoDiCodice, " +
                  "first(TabellaArticoli.Descrizione255) as PrimoDiDescrizione, " +
                  " first(TabellaArticoli.UM) as PrimoDiUM, first(TabellaArticoli.PrezzoAcquisto) as PrimoDiPrezzoAcquisto, first(TabellaArticoli.PrezzoAcquistoIvaInclusa) as PrimoDiPrezzoAcquistoIvaInclusa, " +
                  "first(TabellaArticoli.PrezzoVendita1) as PrimoDiPrezzoVendita1, " +
                  "first(TabellaArticoli.PrezzoVendita1IvaInclusa) as PrimoDiPrezzoVendita1IvaInclusa, first(TabellaArticoli.PrezzoVendita2) as PrimoDiPrezzoVendita2, " +
                  "first(TabellaArticoli.PrezzoVendita2IvaInclusa) as PrimoDiPrezzoVendita2IvaInclusa, first(TabellaArticoli.PrezzoVendita3) as PrimoDiPrezzoVendita3, " +
                  "first(TabellaArticoli.PrezzoVendita3IvaInclusa) as PrimoDiPrezzoVendita3IvaInclusa, first(TabellaArticoli.PrezzoVendita4) as PrimoDiPrezzoVendita4, " +
                  "first(TabellaArticoli.PrezzoVendita4IvaInclusa) as PrimoDiPrezzoVendita4IvaInclusa, first(TabellaArticoli.PrezzoVendita5) as PrimoDiPrezzoVendita5, " +
                  "first(TabellaArticoli.PrezzoVendita5IvaInclusa) as PrimoDiPrezzoVendita5IvaInclusa, first(TabellaArticoli.ScontoAcquistoTEXT) as PrimoDiScontoAcquistoTEXT, " +
                  "first(TabellaArticoli.ScontoVendita1TEXT) as PrimoDiScontoVendita1TEXT, first(TabellaArticoli.ScontoVendita2TEXT) as PrimoDiScontoVendita2TEXT, first(TabellaArticoli.ScontoVendita3TEXT) as PrimoDiScontoVendita3TEXT, " +
                  "first(TabellaArticoli.ScontoVendita4TEXT) as PrimoDiScontoVendita4TEXT, first(TabellaArticoli.ScontoVendita5TEXT) as PrimoDiScontoVendita5TEXT, " +
                  "first(TabellaArticoli.Sconto1Acquisto) as PrimoDiSconto1Acquisto, first(TabellaArticoli.Sconto2Acquisto) as PrimoDiSconto2Acquisto, " +
                  "first(TabellaArticoli.Sconto1Vendita1) as PrimoDiSconto1Vendita1, first(TabellaArticoli.Sconto2Vendita1) as PrimoDiSconto2Vendita1, " +
                  "first(TabellaArticoli.Sconto1Vendita2) as PrimoDiSconto1Vendita2, first(TabellaArticoli.Sconto2Vendita2) as PrimoDiSconto2Vendita2, " +
                  "first(TabellaArticoli.Sconto1Vendita3) as PrimoDiSconto1Vendita3, first(TabellaArticoli.Sconto2Vendita3) as PrimoDiSconto2Vendita3, " +
                  "first(TabellaArticoli.Sconto1Vendita4) as PrimoDiSconto1Vendita4, first(TabellaArticoli.Sconto2Vendita4) as PrimoDiSconto2Vendita4, " +
                  "first(TabellaArticoli.Sconto1Vendita5) as PrimoDiSconto1Vendita5, first(TabellaArticoli.Sconto2Vendita5) as PrimoDiSconto2Vendita5, " +
                  "first(TabellaArticoli.Campo1) as PrimoDiCampo1, first(TabellaArticoli.Campo2) as PrimoDiCampo2, " +
                  "first(TabellaArticoli.Campo3) as PrimoDiCampo3, first(TabellaArticoli.Campo4) as PrimoDiCampo4, " +
                  "first(TabellaArticoli.Campo5) as PrimoDiCampo5, " +
                  "first(TabellaArticoli.CodiceIva) as PrimoDiCodiceIva, first(TabellaMagazziniAssociataArticoli.Qta) as PrimoDiQtaMagazzino, " +
                  "first(TabellaArticoli.Qta) as PrimoDiQtaTotale, " +
                  "SUM(TabellaMagazziniAssociataArticoli.Qta) as SommaDiQtaMagazzino, " +
                  "first(TabellaArticoli.OrdinatiPerCliente) as PrimoDiOrdinatiPerCliente, " +
                  "first(TabellaArticoli.OrdinatiAFornitore) as PrimoDiOrdinatiAFornitore, first(TabellaArticoli.ArticoloAttivo) as PrimoDiArticoloAttivo, " +
                 "first(TabellaArticoli.EscludiDaStampaListino) as PrimoDiEscludiDaStampaListino " +
                "From (TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice) LEFT JOIN TabellaCodiciABarre ON TabellaCodiciABarre.CodiceArticoloAssociato = TabellaArticoli.Codice " +
                " WHERE TabellaArticoli.Indice > 0 "

        ' Applies only when a single warehouse is chosen. This condition tests a column of the
        ' left-joined warehouse table, so articles with no association row drop out of the result
        ' in that case.
        If Not CodiceMagazzino.Text = "Tutti" Then
            TestoQuery += " and TabellaMagazziniAssociataArticoli.Attivo = 1"
        End If


        ' This and the next option are independent conditions. With both checked, ArticoloAttivo
        ' would have to be 1 and 0 at once, and no row would come back.
        If SoloAttivi.Checked = True Then
            TestoQuery += " and ArticoloAttivo = 1 "
        End If

        If SoloNonAttivi.Checked = True Then
            TestoQuery += " and ArticoloAttivo = 0 "
        End If

        ' Keeps plain articles only. The next option keeps the two composite types, production and
        ' KIT, through an OR in parentheses so that it stays inside the AND chain.
        If SoloArticoli.Checked = True Then
            TestoQuery += " and Tipologia = 'Articolo' "
        End If

        If SoloArticoliComposti.Checked = True Then
            TestoQuery += " and (Tipologia = 'ArticoloCompostoProduzione' or Tipologia = 'ArticoloCompostoKIT') "
        End If

        ' Prefix search: left() cuts each field to the length of the typed text. For example,
        ' typing "AB" in Codice appends left(Codice, 2) = 'AB'. Each typed value passes through
        ' ConvertiInStringa before it is placed between quotes.
        If CercaIniziali.Checked = True Then
            If Not Codice.Text = "" Then
                TestoQuery += " and left(Codice, " + CStr(Len(Codice.Text)) + ") = '" + ConvertiInStringa(Codice.Text) + "' "
            End If
            If Not Descrizione.Text = "" Then
                TestoQuery += " and left(Descrizione255, " + CStr(Len(Descrizione.Text)) + ") = '" + ConvertiInStringa(Descrizione.Text) + "' "
            End If
            ' Only the additional code is trimmed before the emptiness check, so a value made only
            ' of spaces is ignored here but not in Codice or Descrizione.
            If Not Trim(CodiceAggiuntivo.Text) = "" Then
                TestoQuery += " and left(TabellaCodiciABarre.CodiceABarre, " + CStr(Len(CodiceAggiuntivo.Text)) + ") = '" + ConvertiInStringa(CodiceAggiuntivo.Text) + "' "
            End If
        End If

        ' Substring search: typing "AB" appends Codice like '%AB%', which matches the text
        ' anywhere in the field. A filter on the barcode keeps only articles that have a matching
        ' row in the barcode table.
        If CercaInQualunqueParte.Checked = True Then
            If Not Codice.Text = "" Then
                TestoQuery += " and Codice like '%" + ConvertiInStringa(Codice.Text) + "%' "
            End If

            If Not Descrizione.Text = "" Then
                TestoQuery += " and Descrizione255 like '%" + ConvertiInStringa(Descrizione.Text) + "%' "
            End If

            If Not Trim(CodiceAggiuntivo.Text) = "" Then
                TestoQuery += " and TabellaCodiciABarre.CodiceABarre like '%" + ConvertiInStringa(CodiceAggiuntivo.Text) + "%' "
            End If
        End If

        ' Whole-value match. The three search modes each add their own conditions, so if more than
        ' one were checked, all of their conditions would apply together.
        If CercaEsatta.Checked = True Then
            If Not Codice.Text = "" Then
                TestoQuery += " and Codice = '" + ConvertiInStringa(Codice.Text) + "' "
            End If

            If Not Descrizione.Text = "" Then
                TestoQuery += " and Descrizione255 = '" + ConvertiInStringa(Descrizione.Text) + "' "
            End If

            If Not Trim(CodiceAggiuntivo.Text) = "" Then
                TestoQuery += " and TabellaCodiciABarre.CodiceABarre = '" + ConvertiInStringa(CodiceAggiuntivo.Text) + "' "
            End If
        End If

        ' The five extra fields filter by exact equality. Any non-empty combination is ANDed, so
        ' filling Campo1 and Campo3 requires both to match.
        If Not Campo1.Text = "" Then
            TestoQuery += " and campo1 = '" + ConvertiInStringa(Campo1.Text) + "'"
        End If

        If Not Campo2.Text = "" Then
            TestoQuery += " and campo2 = '" + ConvertiInStringa(Campo2.Text) + "'"
        End If

        If Not Campo3.Text = "" Then
            TestoQuery += " and campo3 = '" + ConvertiInStringa(Campo3.Text) + "'"
        End If

        If Not Campo4.Text = "" Then
            TestoQuery += " and campo4 = '" + ConvertiInStringa(Campo4.Text) + "'"
        End If

        If Not Campo5.Text = "" Then
            TestoQuery += " and campo5 = '" + ConvertiInStringa(Campo5.Text) + "'"
        End If

        ' A NULL price and a price stored as 0 both count as empty here. They are dropped by
        ' NascondiPrezziZero and kept by NascondiPrezziDiversiDaZero.
        If NascondiPrezziZero.Checked = True Then
            TestoQuery += " and not isnull(" + TestoQueryPrezzo + ") and " + TestoQueryPrezzo + " <> 0"
        End If

        ' Checking this together with NascondiPrezziZero asks for a price that is both empty and
        ' non-empty, which returns no rows.
        If NascondiPrezziDiversiDaZero.Checked = True Then
            TestoQuery += " and (isnull(" + TestoQueryPrezzo + ") or " + TestoQueryPrezzo + " = 0)"
        End If

        ' A value of 0 means no lower bound, so a bound of exactly zero cannot be set. Str always
        ' writes a period as the decimal separator and puts a leading space before non-negative
        ' numbers. For example, 12.5 becomes " 12.5", so the SQL literal does not depend on the
        ' regional settings.
        If Not ConvertiInNumero(PrezzoDa.Text) = 0 Then
            TestoQuery += " and " + TestoQueryPrezzo + " >= " + Str(ConvertiInNumero(PrezzoDa.Text)) + " "
        End If

        ' Upper bound with the same zero rule. With PrezzoDa 10 and PrezzoA 20 the query gains ">=
        ' 10" and "<= 20", so both ends are included.
        If Not ConvertiInNumero(PrezzoA.Text) = 0 Then
            TestoQuery += " and " + TestoQueryPrezzo + " <= " + Str(ConvertiInNumero(PrezzoA.Text)) + " "
        End If


        ' The quantity filters test the same quantity the grid will show: the row for the selected
        ' warehouse, or the article's total in TabellaArticoli when "Tutti" is selected.
        If Not CodiceMagazzino.Text = "Tutti" Then
            If NoQtaMinoreDiZero.Checked = True Then
                ' A missing quantity counts as not negative, so articles with a NULL quantity stay
                ' in.
                TestoQuery += " and (TabellaMagazziniAssociataArticoli.qta >= 0 or isnull(TabellaMagazziniAssociataArticoli.qta))"
            End If

            If NoQtaUgualeAZero.Checked = True Then
                ' A comparison with NULL is never true, so this removes NULL quantities as well as
                ' zero ones.
                TestoQuery += " and (TabellaMagazziniAssociataArticoli.qta > 0 or TabellaMagazziniAssociataArticoli.qta < 0) "
            End If

            If NoQtaMaggioreDiZero.Checked = True Then
                ' Keeps zero, negative and NULL quantities, so it is the mirror of hiding
                ' quantities below zero only in how it handles positives.
                TestoQuery += " and (TabellaMagazziniAssociataArticoli.qta <= 0 or isnull(TabellaMagazziniAssociataArticoli.qta)) "
            End If
        Else
            ' Same three rules, applied to the article's own total quantity instead of a warehouse
            ' row.
            If NoQtaMinoreDiZero.Checked = True Then
                TestoQuery += " and (TabellaArticoli.qta >= 0 or isnull(TabellaArticoli.qta))"
            End If

            If NoQtaUgualeAZero.Checked = True Then
                TestoQuery += " and (TabellaArticoli.qta > 0 or TabellaArticoli.qta < 0) "
            End If

            If NoQtaMaggioreDiZero.Checked = True Then
                TestoQuery += " and (TabellaArticoli.qta <= 0 or isnull(TabellaArticoli.qta)) "
            End If
        End If

        ' These three flags each add a condition on a field referenced without a table name.
        ' Together they can narrow the result to articles with open customer orders, open supplier
        ' orders, or that do not move stock.
        If VisualizzaOrdinatiDaCliente.Checked = True Then
            TestoQuery += " and OrdinatiPerCliente > 0 "
        End If

        If VisualizzaOrdinatiAFornitore.Checked = True Then
            TestoQuery += " and OrdinatiAFornitore > 0 "
        End If

        If VisualizzaNonMovimentano.Checked = True Then
            TestoQuery += " and NonMovimentaMagazzino = 1  "
        End If

        ' Restricts the joined warehouse rows to the chosen warehouse.
        ' First(TabellaMagazziniAssociataArticoli.Qta) therefore returns that warehouse's
        ' quantity, which the Q.tà column shows when a single warehouse is selected.
        If Not CodiceMagazzino.Text = "Tutti" Then
            TestoQuery += " and TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" + ConvertiInStringa(CodiceMagazzino.Text) + "' "
        End If

        ' This grouping is what turns the multiplied join rows back into one row per article. It
        ' also forces the First() wrappers on every other selected field.
        TestoQuery += " GROUP BY TabellaArticoli.Indice "

        ' When the archive is in the cloud, the whole text, including the First() and isnull()
        ' functions and the filters, passes through TraduciQueryPerSQL before it is run.
        If g_ArchivioinCloud Then
            TestoQuery = TraduciQueryPerSQL(TestoQuery)
        End If
        Dim Risultato As DataSet


        ' The Try covers both the query and the building of the columns. A failure in either
        ' leaves the method through the Catch, before any hiding or sorting is done.
        Try
            Risultato = New DataSet
            Dim Adattatore As OleDb.OleDbDataAdapter
            ' OleDbDataAdapter.Fill opens ConnessioneDB itself if it is closed and closes it again
            ' afterwards. If the connection is already open, it is left open.
            Adattatore = New OleDb.OleDbDataAdapter(TestoQuery, ConnessioneDB)
            ' The DataTable name "TabellaArticoli" is the key used to fetch the table again when
            ' binding the grid.
            Adattatore.Fill(Risultato, "TabellaArticoli")


            ' Each column is bound by DataPropertyName, which must match an alias in the SELECT
            ' exactly, such as "PrimoDiIndice". Each column's Name repeats that alias.
            Dim CreaIndice As New DataGridViewTextBoxColumn

            CreaIndice.DataPropertyName = "PrimoDiIndice"
            CreaIndice.HeaderText = "Indice"
            CreaIndice.Name = "PrimoDiIndice"

            Dim CreaCodice As New DataGridViewTextBoxColumn

            CreaCodice.DataPropertyName = "PrimoDiCodice"
            CreaCodice.HeaderText = "Codice"
            CreaCodice.Name = "PrimoDiCodice"
            CreaCodice.Width = 130

            Dim CreaDescrizione As New DataGridViewTextBoxColumn

            CreaDescrizione.DataPropertyName = "PrimoDiDescrizione"
            CreaDescrizione.HeaderText = "Descrizione"
            CreaDescrizione.Name = "PrimoDiDescrizione"
            ' Fill mode makes the description column take whatever width the fixed-width columns
            ' leave free.
            CreaDescrizione.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill

            Dim CreaUM As New DataGridViewTextBoxColumn

            CreaUM.DataPropertyName = "PrimoDiUM"
            CreaUM.HeaderText = "UM"
            CreaUM.Name = "PrimoDiUM"
            CreaUM.DefaultCellStyle.Format = g_FormatoNumeri
            CreaUM.Width = 37

            ' The twelve price columns share one style: right-aligned, formatted with
            ' g_FormatoNumeri, bold, on a WhiteSmoke background, 91 pixels wide. Only the one
            ' matching ComboPrezzo is inserted.
            Dim CreaPrezzoAcquisto As New DataGridViewTextBoxColumn

            CreaPrezzoAcquisto.DataPropertyName = "PrimoDiPrezzoAcquisto"
            CreaPrezzoAcquisto.HeaderText = "Acquisto"
            CreaPrezzoAcquisto.Name = "PrimoDiPrezzoAcquisto"
            CreaPrezzoAcquisto.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzoAcquisto.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzoAcquisto.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzoAcquisto.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzoAcquisto.Width = 91

            Dim CreaPrezzoAcquistoIVaInclusa As New DataGridViewTextBoxColumn

            CreaPrezzoAcquistoIVaInclusa.DataPropertyName = "PrimoDiPrezzoAcquistoIvaInclusa"
            ' The VAT-inclusive columns reuse the header of the plain column, so the header alone
            ' does not show whether VAT is included.
            CreaPrezzoAcquistoIVaInclusa.HeaderText = "Acquisto"
            CreaPrezzoAcquistoIVaInclusa.Name = "PrimoDiPrezzoAcquistoIvaInclusa"
            CreaPrezzoAcquistoIVaInclusa.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzoAcquistoIVaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzoAcquistoIVaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzoAcquistoIVaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzoAcquistoIVaInclusa.Width = 91

            Dim CreaPrezzo1 As New DataGridViewTextBoxColumn

            CreaPrezzo1.DataPropertyName = "PrimoDiPrezzoVendita1"
            CreaPrezzo1.HeaderText = "Vendita 1"
            CreaPrezzo1.Name = "PrimoDiPrezzoVendita1"
            CreaPrezzo1.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo1.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo1.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo1.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo1.Width = 91

            Dim CreaPrezzo1IVaInclusa As New DataGridViewTextBoxColumn

            CreaPrezzo1IVaInclusa.DataPropertyName = "PrimoDiPrezzoVendita1IvaInclusa"
            CreaPrezzo1IVaInclusa.HeaderText = "Vendita 1"
            CreaPrezzo1IVaInclusa.Name = "PrimoDiPrezzoVendita1IvaInclusa"
            CreaPrezzo1IVaInclusa.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo1IVaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo1IVaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo1IVaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo1IVaInclusa.Width = 91

            Dim CreaPrezzo2 As New DataGridViewTextBoxColumn

            CreaPrezzo2.DataPropertyName = "PrimoDiPrezzoVendita2"
            CreaPrezzo2.HeaderText = "Vendita 2"
            CreaPrezzo2.Name = "PrimoDiPrezzoVendita2"
            CreaPrezzo2.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo2.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo2.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo2.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo2.Width = 91

            Dim CreaPrezzo2IVaInclusa As New DataGridViewTextBoxColumn

            CreaPrezzo2IVaInclusa.DataPropertyName = "PrimoDiPrezzoVendita2IvaInclusa"
            CreaPrezzo2IVaInclusa.HeaderText = "Vendita 2"
            CreaPrezzo2IVaInclusa.Name = "PrimoDiPrezzoVendita2IvaInclusa"
            CreaPrezzo2IVaInclusa.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo2IVaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo2IVaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo2IVaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo2IVaInclusa.Width = 91

            Dim CreaPrezzo3 As New DataGridViewTextBoxColumn

            CreaPrezzo3.DataPropertyName = "PrimoDiPrezzoVendita3"
            CreaPrezzo3.HeaderText = "Vendita 3"
            CreaPrezzo3.Name = "PrimoDiPrezzoVendita3"
            CreaPrezzo3.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo3.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo3.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo3.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo3.Width = 91

            Dim CreaPrezzo3IVaInclusa As New DataGridViewTextBoxColumn

            CreaPrezzo3IVaInclusa.DataPropertyName = "PrimoDiPrezzoVendita3IvaInclusa"
            CreaPrezzo3IVaInclusa.HeaderText = "Vendita 3"
            CreaPrezzo3IVaInclusa.Name = "PrimoDiPrezzoVendita3IvaInclusa"
            CreaPrezzo3IVaInclusa.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo3IVaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo3IVaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo3IVaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo3IVaInclusa.Width = 91

            Dim CreaPrezzo4 As New DataGridViewTextBoxColumn

            CreaPrezzo4.DataPropertyName = "PrimoDiPrezzoVendita4"
            CreaPrezzo4.HeaderText = "Vendita 4"
            CreaPrezzo4.Name = "PrimoDiPrezzoVendita4"
            CreaPrezzo4.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo4.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo4.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo4.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo4.Width = 91

            Dim CreaPrezzo4IVaInclusa As New DataGridViewTextBoxColumn

            CreaPrezzo4IVaInclusa.DataPropertyName = "PrimoDiPrezzoVendita4IvaInclusa"
            CreaPrezzo4IVaInclusa.HeaderText = "Vendita 4"
            CreaPrezzo4IVaInclusa.Name = "PrimoDiPrezzoVendita4IvaInclusa"
            CreaPrezzo4IVaInclusa.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo4IVaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo4IVaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo4IVaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo4IVaInclusa.Width = 91

            Dim CreaPrezzo5 As New DataGridViewTextBoxColumn

            CreaPrezzo5.DataPropertyName = "PrimoDiPrezzoVendita5"
            CreaPrezzo5.HeaderText = "Vendita 5"
            CreaPrezzo5.Name = "PrimoDiPrezzoVendita5"
            CreaPrezzo5.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo5.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo5.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo5.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo5.Width = 91

            Dim CreaPrezzo5IVaInclusa As New DataGridViewTextBoxColumn

            CreaPrezzo5IVaInclusa.DataPropertyName = "PrimoDiPrezzoVendita5IvaInclusa"
            CreaPrezzo5IVaInclusa.HeaderText = "Vendita 5"
            CreaPrezzo5IVaInclusa.Name = "PrimoDiPrezzoVendita5IvaInclusa"
            CreaPrezzo5IVaInclusa.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaPrezzo5IVaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            CreaPrezzo5IVaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaPrezzo5IVaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaPrezzo5IVaInclusa.Width = 91

            ' Each price has a text column of discounts and two numeric discount columns. The
            ' numeric ones land at positions 6 and 7 and are hidden after binding, so only the
            ' text "Sconti" column stays visible.
            Dim CreaScontiPrimoCosto As New DataGridViewTextBoxColumn

            CreaScontiPrimoCosto.DataPropertyName = "PrimoDiScontoAcquistoTEXT"
            CreaScontiPrimoCosto.HeaderText = "Sconti"
            CreaScontiPrimoCosto.Name = "PrimoDiScontoAcquistoTEXT"
            CreaScontiPrimoCosto.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            CreaScontiPrimoCosto.Width = 92

            Dim CreaSconto1Acquisto As New DataGridViewTextBoxColumn

            CreaSconto1Acquisto.DataPropertyName = "PrimoDiSconto1Acquisto"
            CreaSconto1Acquisto.HeaderText = "Sc.1"
            CreaSconto1Acquisto.Name = "PrimoDiSconto1Acquisto"
            CreaSconto1Acquisto.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto1Acquisto.Width = 46

            Dim CreaSconto2Acquisto As New DataGridViewTextBoxColumn

            CreaSconto2Acquisto.DataPropertyName = "PrimoDiSconto2Acquisto"
            CreaSconto2Acquisto.HeaderText = "Sc.2"
            CreaSconto2Acquisto.Name = "PrimoDiSconto2Acquisto"
            CreaSconto2Acquisto.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto2Acquisto.Width = 46

            Dim CreaSconti1 As New DataGridViewTextBoxColumn

            CreaSconti1.DataPropertyName = "PrimoDiScontoVendita1TEXT"
            CreaSconti1.HeaderText = "Sconti"
            CreaSconti1.Name = "PrimoDiScontoVendita1TEXT"
            CreaSconti1.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            CreaSconti1.Width = 92

            Dim CreaSconto1Prezzo1 As New DataGridViewTextBoxColumn

            CreaSconto1Prezzo1.DataPropertyName = "PrimoDiSconto1Vendita1"
            CreaSconto1Prezzo1.HeaderText = "Sc.1"
            CreaSconto1Prezzo1.Name = "PrimoDiSconto1Vendita1"
            CreaSconto1Prezzo1.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto1Prezzo1.Width = 46

            Dim CreaSconto2Prezzo1 As New DataGridViewTextBoxColumn

            CreaSconto2Prezzo1.DataPropertyName = "PrimoDiSconto2Vendita1"
            CreaSconto2Prezzo1.HeaderText = "Sc.2"
            CreaSconto2Prezzo1.Name = "PrimoDiSconto2Vendita1"
            CreaSconto2Prezzo1.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto2Prezzo1.Width = 46

            Dim CreaSconti2 As New DataGridViewTextBoxColumn

            CreaSconti2.DataPropertyName = "PrimoDiScontoVendita2TEXT"
            CreaSconti2.HeaderText = "Sconti"
            CreaSconti2.Name = "PrimoDiScontoVendita2TEXT"
            CreaSconti2.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            CreaSconti2.Width = 92

            Dim CreaSconto1Prezzo2 As New DataGridViewTextBoxColumn

            CreaSconto1Prezzo2.DataPropertyName = "PrimoDiSconto1Vendita2"
            CreaSconto1Prezzo2.HeaderText = "Sc.1"
            CreaSconto1Prezzo2.Name = "PrimoDiSconto1Vendita2"
            CreaSconto1Prezzo2.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto1Prezzo2.Width = 46

            Dim CreaSconto2Prezzo2 As New DataGridViewTextBoxColumn

            CreaSconto2Prezzo2.DataPropertyName = "PrimoDiSconto2Vendita2"
            CreaSconto2Prezzo2.HeaderText = "Sc.2"
            CreaSconto2Prezzo2.Name = "PrimoDiSconto2Vendita2"
            CreaSconto2Prezzo2.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto2Prezzo2.Width = 46

            Dim CreaSconti3 As New DataGridViewTextBoxColumn

            CreaSconti3.DataPropertyName = "PrimoDiScontoVendita3TEXT"
            CreaSconti3.HeaderText = "Sconti"
            CreaSconti3.Name = "PrimoDiScontoVendita3TEXT"
            CreaSconti3.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            CreaSconti3.Width = 92

            Dim CreaSconto1Prezzo3 As New DataGridViewTextBoxColumn

            CreaSconto1Prezzo3.DataPropertyName = "PrimoDiSconto1Vendita3"
            CreaSconto1Prezzo3.HeaderText = "Sc.1"
            CreaSconto1Prezzo3.Name = "PrimoDiSconto1Vendita3"
            CreaSconto1Prezzo3.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto1Prezzo3.Width = 46

            Dim CreaSconto2Prezzo3 As New DataGridViewTextBoxColumn

            CreaSconto2Prezzo3.DataPropertyName = "PrimoDiSconto2Vendita3"
            CreaSconto2Prezzo3.HeaderText = "Sc.2"
            CreaSconto2Prezzo3.Name = "PrimoDiSconto2Vendita3"
            CreaSconto2Prezzo3.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto2Prezzo3.Width = 46

            Dim CreaSconti4 As New DataGridViewTextBoxColumn

            CreaSconti4.DataPropertyName = "PrimoDiScontoVendita4TEXT"
            CreaSconti4.HeaderText = "Sconti"
            CreaSconti4.Name = "PrimoDiScontoVendita4TEXT"
            CreaSconti4.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            CreaSconti4.Width = 92

            Dim CreaSconto1Prezzo4 As New DataGridViewTextBoxColumn

            CreaSconto1Prezzo4.DataPropertyName = "PrimoDiSconto1Vendita4"
            CreaSconto1Prezzo4.HeaderText = "Sc.1"
            CreaSconto1Prezzo4.Name = "PrimoDiSconto1Vendita4"
            CreaSconto1Prezzo4.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto1Prezzo4.Width = 46

            Dim CreaSconto2Prezzo4 As New DataGridViewTextBoxColumn

            CreaSconto2Prezzo4.DataPropertyName = "PrimoDiSconto2Vendita4"
            CreaSconto2Prezzo4.HeaderText = "Sc.2"
            CreaSconto2Prezzo4.Name = "PrimoDiSconto2Vendita4"
            CreaSconto2Prezzo4.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto2Prezzo4.Width = 46

            Dim CreaSconti5 As New DataGridViewTextBoxColumn

            CreaSconti5.DataPropertyName = "PrimoDiScontoVendita5TEXT"
            CreaSconti5.HeaderText = "Sconti"
            CreaSconti5.Name = "PrimoDiScontoVendita5TEXT"
            CreaSconti5.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            CreaSconti5.Width = 92

            Dim CreaSconto1Prezzo5 As New DataGridViewTextBoxColumn

            CreaSconto1Prezzo5.DataPropertyName = "PrimoDiSconto1Vendita5"
            CreaSconto1Prezzo5.HeaderText = "Sc.1"
            CreaSconto1Prezzo5.Name = "PrimoDiSconto1Vendita5"
            CreaSconto1Prezzo5.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto1Prezzo5.Width = 46

            Dim CreaSconto2Prezzo5 As New DataGridViewTextBoxColumn

            CreaSconto2Prezzo5.DataPropertyName = "PrimoDiSconto2Vendita5"
            CreaSconto2Prezzo5.HeaderText = "Sc.2"
            CreaSconto2Prezzo5.Name = "PrimoDiSconto2Vendita5"
            CreaSconto2Prezzo5.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaSconto2Prezzo5.Width = 46

            Dim CreaCampo1 As New DataGridViewTextBoxColumn

            CreaCampo1.DataPropertyName = "PrimoDiCampo1"
            ' The header is the global field name with its final character dropped; a 6-character
            ' name yields its first 5. The same expression is used to match ComboGruppo, so the
            ' header and the combo text agree.
            CreaCampo1.HeaderText = Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)
            CreaCampo1.Name = "PrimoDiCampo1"
            CreaCampo1.Width = 132

            Dim CreaCampo2 As New DataGridViewTextBoxColumn

            CreaCampo2.DataPropertyName = "PrimoDiCampo2"
            CreaCampo2.HeaderText = Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1)
            CreaCampo2.Name = "PrimoDiCampo2"
            CreaCampo2.Width = 132

            Dim CreaCampo3 As New DataGridViewTextBoxColumn

            CreaCampo3.DataPropertyName = "PrimoDiCampo3"
            CreaCampo3.HeaderText = Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1)
            CreaCampo3.Name = "PrimoDiCampo3"
            CreaCampo3.Width = 132

            Dim CreaCampo4 As New DataGridViewTextBoxColumn

            CreaCampo4.DataPropertyName = "PrimoDiCampo4"
            CreaCampo4.HeaderText = Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1)
            CreaCampo4.Name = "PrimoDiCampo4"
            CreaCampo4.Width = 132

            Dim CreaCampo5 As New DataGridViewTextBoxColumn

            CreaCampo5.DataPropertyName = "PrimoDiCampo5"
            ' The fifth group field has a fixed header, and the ComboGruppo match for it compares
            ' against the same literal.
            CreaCampo5.HeaderText = "Gruppo Provv."
            CreaCampo5.Name = "PrimoDiCampo5"
            CreaCampo5.Width = 132

            Dim CreaIVA As New DataGridViewTextBoxColumn

            CreaIVA.DataPropertyName = "PrimoDiCodiceIva"
            CreaIVA.HeaderText = "Iva"
            CreaIVA.Name = "PrimoDiCodiceIva"
            CreaIVA.Width = 40

            ' The quantity column changes source with the warehouse choice. A single warehouse
            ' shows that warehouse's row, while "Tutti" shows the article total. Its name
            ' therefore differs between the two cases, but its position (10) does not.
            Dim CreaQtaMagazzino As New DataGridViewTextBoxColumn

            If Not CodiceMagazzino.Text = "Tutti" Then
                CreaQtaMagazzino.DataPropertyName = "PrimoDiQtaMagazzino"
                CreaQtaMagazzino.HeaderText = "Q.tà"
                CreaQtaMagazzino.Name = "PrimoDiQtaMagazzino"
            Else
                CreaQtaMagazzino.DataPropertyName = "PrimoDiQtaTotale"
                CreaQtaMagazzino.HeaderText = "Q.tà"
                CreaQtaMagazzino.Name = "PrimoDiQtaTotale"
            End If
            CreaQtaMagazzino.DefaultCellStyle.Format = g_FormatoQta
            CreaQtaMagazzino.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaQtaMagazzino.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CreaQtaMagazzino.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            CreaQtaMagazzino.Width = 67

            ' The ordered-by-customer and ordered-to-supplier columns land at positions 11 and 12.
            ' Those are the two positions the menu option hides after binding.
            Dim CreaQtaOrdinatiCliente As New DataGridViewTextBoxColumn

            CreaQtaOrdinatiCliente.DataPropertyName = "PrimoDiOrdinatiPerCliente"
            CreaQtaOrdinatiCliente.HeaderText = "O.C."
            CreaQtaOrdinatiCliente.Name = "PrimoDiOrdinatiPerCliente"
            CreaQtaOrdinatiCliente.DefaultCellStyle.Format = g_FormatoQta
            CreaQtaOrdinatiCliente.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaQtaOrdinatiCliente.Width = 62

            Dim CreaQtaOrdinatiFornitore As New DataGridViewTextBoxColumn

            CreaQtaOrdinatiFornitore.DataPropertyName = "PrimoDiOrdinatiAFornitore"
            CreaQtaOrdinatiFornitore.HeaderText = "O.F."
            CreaQtaOrdinatiFornitore.Name = "PrimoDiOrdinatiAFornitore"
            CreaQtaOrdinatiFornitore.DefaultCellStyle.Format = g_FormatoQta
            CreaQtaOrdinatiFornitore.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            CreaQtaOrdinatiFornitore.Width = 62

            ' Check box bound to the active flag. It lands at position 13, which is made not
            ' sortable.
            Dim CreaArticoloAttivo As New DataGridViewCheckBoxColumn

            CreaArticoloAttivo.DataPropertyName = "PrimoDiArticoloAttivo"
            CreaArticoloAttivo.HeaderText = ""
            CreaArticoloAttivo.Name = "PrimoDiArticoloAttivo"
            CreaArticoloAttivo.DefaultCellStyle.BackColor = Color.LightYellow
            CreaArticoloAttivo.Width = 25

            ' An image column with no data property and a fixed Image shows the image of
            ' PulsantePerImmagine in every row.
            Dim CreaImmagine As New DataGridViewImageColumn

            CreaImmagine.Image = PulsantePerImmagine.Image
            CreaImmagine.DataPropertyName = ""
            CreaImmagine.HeaderText = ""
            CreaImmagine.Name = ""
            CreaImmagine.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            CreaImmagine.Width = 25

            Dim CreaFantasmaTraPrezzi1e2 As New DataGridViewTextBoxColumn

            CreaFantasmaTraPrezzi1e2.DataPropertyName = ""
            CreaFantasmaTraPrezzi1e2.HeaderText = ""
            CreaFantasmaTraPrezzi1e2.Name = ""
            CreaFantasmaTraPrezzi1e2.Width = 46

            Dim CreaFantasmaTraPrezzi2e3 As New DataGridViewTextBoxColumn

            CreaFantasmaTraPrezzi2e3.DataPropertyName = ""
            CreaFantasmaTraPrezzi2e3.HeaderText = ""
            CreaFantasmaTraPrezzi2e3.Name = ""
            CreaFantasmaTraPrezzi2e3.Width = 46

            ' Bound to the price-list exclusion flag. It is inserted at position 15 and hidden
            ' after binding, so its value is carried in the grid but not shown.
            Dim CreaStampaListino As New DataGridViewCheckBoxColumn

            CreaStampaListino.DataPropertyName = "PrimoDiEscludiDaStampaListino"
            CreaStampaListino.HeaderText = "PrimoDiEscludiDaStampaListino"
            CreaStampaListino.Name = "PrimoDiEscludiDaStampaListino"
            CreaStampaListino.DefaultCellStyle.BackColor = Color.LightYellow
            CreaStampaListino.Width = 50


            ' Columns are inserted at explicit indices in ascending order, so each one lands
            ' exactly at its number. Code after the Try hides columns and changes their sort mode
            ' by these indices, so moving a column means updating those steps too.
            Griglia.Columns.Insert(0, CreaIndice)
            Griglia.Columns.Insert(1, CreaCodice)
            Griglia.Columns.Insert(2, CreaDescrizione)
            Griglia.Columns.Insert(3, CreaUM)


            ' Exactly one of these twelve blocks fires for a recognised caption. Each fills
            ' positions 4 to 7 with the price, its discount text and its two numeric discounts.
            If ComboPrezzo.Text = "Acquisto" Then
                Griglia.Columns.Insert(4, CreaPrezzoAcquisto)
                Griglia.Columns.Insert(5, CreaScontiPrimoCosto)
                Griglia.Columns.Insert(6, CreaSconto1Acquisto)
                Griglia.Columns.Insert(7, CreaSconto2Acquisto)
            End If

            If ComboPrezzo.Text = "Acquisto i.i." Then
                Griglia.Columns.Insert(4, CreaPrezzoAcquistoIVaInclusa)
                Griglia.Columns.Insert(5, CreaScontiPrimoCosto)
                Griglia.Columns.Insert(6, CreaSconto1Acquisto)
                Griglia.Columns.Insert(7, CreaSconto2Acquisto)
            End If

            If ComboPrezzo.Text = "Vendita 1" Then
                Griglia.Columns.Insert(4, CreaPrezzo1)
                Griglia.Columns.Insert(5, CreaSconti1)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo1)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo1)
            End If

            If ComboPrezzo.Text = "Vendita 1 i.i." Then
                Griglia.Columns.Insert(4, CreaPrezzo1IVaInclusa)
                Griglia.Columns.Insert(5, CreaSconti1)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo1)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo1)
            End If

            If ComboPrezzo.Text = "Vendita 2" Then
                Griglia.Columns.Insert(4, CreaPrezzo2)
                Griglia.Columns.Insert(5, CreaSconti2)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo2)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo2)
            End If

            If ComboPrezzo.Text = "Vendita 2 i.i." Then
                Griglia.Columns.Insert(4, CreaPrezzo2IVaInclusa)
                Griglia.Columns.Insert(5, CreaSconti2)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo2)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo2)
            End If

            If ComboPrezzo.Text = "Vendita 3" Then
                Griglia.Columns.Insert(4, CreaPrezzo3)
                Griglia.Columns.Insert(5, CreaSconti3)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo3)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo3)
            End If

            If ComboPrezzo.Text = "Vendita 3 i.i." Then
                Griglia.Columns.Insert(4, CreaPrezzo3IVaInclusa)
                Griglia.Columns.Insert(5, CreaSconti3)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo3)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo3)
            End If

            If ComboPrezzo.Text = "Vendita 4" Then
                Griglia.Columns.Insert(4, CreaPrezzo4)
                Griglia.Columns.Insert(5, CreaSconti4)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo4)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo4)
            End If

            If ComboPrezzo.Text = "Vendita 4 i.i." Then
                Griglia.Columns.Insert(4, CreaPrezzo4IVaInclusa)
                Griglia.Columns.Insert(5, CreaSconti4)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo4)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo4)
            End If

            If ComboPrezzo.Text = "Vendita 5" Then
                Griglia.Columns.Insert(4, CreaPrezzo5)
                Griglia.Columns.Insert(5, CreaSconti5)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo5)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo5)
            End If

            If ComboPrezzo.Text = "Vendita 5 i.i." Then
                Griglia.Columns.Insert(4, CreaPrezzo5IVaInclusa)
                Griglia.Columns.Insert(5, CreaSconti5)
                Griglia.Columns.Insert(6, CreaSconto1Prezzo5)
                Griglia.Columns.Insert(7, CreaSconto2Prezzo5)
            End If

            ' The group field is chosen by comparing ComboGruppo with the same trimmed names used
            ' for the headers. The matching column goes into position 8.
            If ComboGruppo.Text = Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1) Then
                Griglia.Columns.Insert(8, CreaCampo1)
                ControlloOK = True
            End If

            If ComboGruppo.Text = Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1) Then
                Griglia.Columns.Insert(8, CreaCampo2)
                ControlloOK = True
            End If

            If ComboGruppo.Text = Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1) Then
                Griglia.Columns.Insert(8, CreaCampo3)
                ControlloOK = True
            End If

            If ComboGruppo.Text = Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1) Then
                Griglia.Columns.Insert(8, CreaCampo4)
                ControlloOK = True
            End If

            If ComboGruppo.Text = "Gruppo Provv." Then
                Griglia.Columns.Insert(8, CreaCampo5)
                ControlloOK = True
            End If

            ' When no group field matches, the first one is used, and ComboGruppo is rewritten to
            ' show its name. Position 8 is therefore filled in every case.
            If ControlloOK = False Then
                ComboGruppo.Text = Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)
                Griglia.Columns.Insert(8, CreaCampo1)
            End If

            ' The remaining columns fill positions 9 to 15 after the group field. That completes
            ' the sixteen positions that the hide steps below address.
            Griglia.Columns.Insert(9, CreaIVA)
            Griglia.Columns.Insert(10, CreaQtaMagazzino)
            Griglia.Columns.Insert(11, CreaQtaOrdinatiCliente)
            Griglia.Columns.Insert(12, CreaQtaOrdinatiFornitore)
            Griglia.Columns.Insert(13, CreaArticoloAttivo)
            Griglia.Columns.Insert(14, CreaImmagine)
            Griglia.Columns.Insert(15, CreaStampaListino)

            ' Binding to the DataView of the filled table lets the grid sort through the view.
            ' Because AutoGenerateColumns is off, only the inserted columns appear.
            Griglia.DataSource = Risultato.Tables("TabellaArticoli").DefaultView

        Catch ex As Exception
            ' On failure the message is shown, and the grid and cursor are restored before
            ' leaving. The grid keeps whatever columns were inserted so far, stays unbound, and
            ' the hide, sort and title steps are skipped.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Me.Cursor = Cursors.Default
            Exit Sub
        Finally

        End Try

        ' The index column stays in the grid as a value that code can read, but the user does not
        ' see it.
        Griglia.Columns(0).Visible = False

        ' The ordered-quantity columns at 11 and 12 are hidden only when the menu option is
        ' checked.
        If NascondiColonneOrdinatiToolStripMenuItem.Checked = True Then
            Griglia.Columns(11).Visible = False
            Griglia.Columns(12).Visible = False
        End If

        ' Hides the price-list exclusion flag at position 15.
        Griglia.Columns(15).Visible = False

        ' Positions 6 and 7 are the two numeric discount columns of whichever price block was
        ' inserted.
        Griglia.Columns(6).Visible = False
        Griglia.Columns(7).Visible = False

        ' The active flag, the image and the price-list flag cannot be sorted by clicking their
        ' headers.
        Griglia.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable

        ' CaricaOrdinamentoGriglia is called twice, keyed by form name and grid name. The
        ' "Colonna" result indexes Columns, and the "Ordinamento" result is the direction passed
        ' to Sort, so the user's last sort is restored on each rebuild.
        Griglia.Sort(Griglia.Columns(CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Colonna")), CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Ordinamento"))

        PosizionaCombo()

        ' The grid is shown only after columns, hiding and sort are final, so the user never sees
        ' the intermediate layout.
        Griglia.Visible = True

        Me.Cursor = Cursors.Default

        ' The title is rebuilt from scratch with the grid's current RowCount, so it reflects the
        ' filters just applied.
        Me.Text = "Sollerix    -    Magazzino   -   (N° Articoli visualizzati: " + CStr(Griglia.RowCount) + ")"

        ' Adds the company name according to the database type. For Access it is the database file
        ' name without its extension, for a local SQL Server the configured database name, and for
        ' "SQLServer" nothing is added.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text += "    -    Azienda: " + """" + System.IO.Path.GetFileNameWithoutExtension(g_DBNome) + """"
            Case "SQLServerLocale"
                Me.Text += "    -    Azienda: " + """" + g_NomeDatabaseSQLLocale + """"
            Case "SQLServer"

        End Select
        ' Binding and sorting can leave a cell selected, so the selection is cleared to leave no
        ' row highlighted after the refresh.
        Griglia.ClearSelection()

    End Sub

#End Region

End Class
