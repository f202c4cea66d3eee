' Fills the label-printing form's article grid with articles read from the database through OleDb.
' AggiornaGrigliaArticoli first empties the grid, then builds one SELECT whose WHERE clause
' depends on the caller. When the caller is F_SchedaArticolo, the query matches that form's single
' article code. Otherwise it adds filters read from the controls of F_Magazzino, then groups the
' joined rows by article. It then runs the query with positional parameters, builds a fixed set of
' text columns in code, and binds them to the result.
Imports System.Data.OleDb
Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

     ''' <summary>
     ''' Rebuilds the grid from scratch on every call: empties the data source, rows and columns,
     ''' queries the articles, recreates 35 columns and rebinds. Errors from the query or the column
     ''' setup are shown in a message box and are not passed to the caller.
     ''' </summary>
     Public Sub AggiornaGrigliaArticoli()

        ' The grid is unbound first because a DataGridView does not accept changes to RowCount or
        ' ColumnCount while a DataSource is set.
        Griglia.DataSource = Nothing
        ' Reduces the rows to one before the columns are removed, so that dropping the columns
        ' works on an almost empty grid.
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        ' With automatic generation off, binding the result adds no column per query field. Only
        ' the columns inserted further down appear, and they pick their data by DataPropertyName.
        Griglia.AutoGenerateColumns = False

        ' Name of the price column used by the price filters. It stays empty on the
        ' F_SchedaArticolo path, where no price filter is built.
        Dim campoPrezzoRicerca As String
        campoPrezzoRicerca = ""
        ' Each article can join several warehouse rows and several barcode rows, so every field is
        ' wrapped in First() and the warehouse quantity in SUM(). This lets the later GROUP BY on
        ' Indice alone give one row per article. The WHERE starts with "Indice > 0" so every later
        ' filter can simply append " and ...".
        Dim SQLString As String = "Select " & _
        "First(TabellaArticoli.Indice) as PrimoDiIndice, " & _
        "first(TabellaArticoli.Codice) as PrimoDiCodice, " & _
        "first(TabellaArticoli.Descrizione255) as PrimoDiDescrizione, " & _
        " first(TabellaArticoli.UM) as PrimoDiUM, " & _
        "first(TabellaArticoli.PrezzoAcquisto) as PrimoDiPrezzoAcquisto, " & _
        "first(TabellaArticoli.PrezzoAcquistoIvaInclusa) as PrimoDiPrezzoAcquistoIvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita1) as PrimoDiPrezzoVendita1, " & _
        "first(TabellaArticoli.PrezzoVendita1IvaInclusa) as PrimoDiPrezzoVendita1IvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita2) as PrimoDiPrezzoVendita2, " & _
        "first(TabellaArticoli.PrezzoVendita2IvaInclusa) as PrimoDiPrezzoVendita2IvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita3) as PrimoDiPrezzoVendita3, " & _
        "first(TabellaArticoli.PrezzoVendita3IvaInclusa) as PrimoDiPrezzoVendita3IvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita4) as PrimoDiPrezzoVendita4, " & _
        "first(TabellaArticoli.PrezzoVendita4IvaInclusa) as PrimoDiPrezzoVendita4IvaInclusa, " & _
        "first(TabellaArticoli.PrezzoVendita5) as PrimoDiPrezzoVendita5, " & _
        "first(TabellaArticoli.PrezzoVendita5IvaInclusa) as PrimoDiPrezzoVendita5IvaInclusa, " & _
        "first(TabellaArticoli.Sconto1Acquisto) as PrimoDiSconto1Acquisto, " & _
        "first(TabellaArticoli.Sconto2Acquisto) as PrimoDiSconto2Acquisto, " & _
        "first(TabellaArticoli.Sconto1Vendita1) as PrimoDiSconto1Vendita1, " & _
        "first(TabellaArticoli.Sconto2Vendita1) as PrimoDiSconto2Vendita1, " & _
        "first(TabellaArticoli.Sconto1Vendita2) as PrimoDiSconto1Vendita2, " & _
        "first(TabellaArticoli.Sconto2Vendita2) as PrimoDiSconto2Vendita2, " & _
        "first(TabellaArticoli.Sconto1Vendita3) as PrimoDiSconto1Vendita3, " & _
        "first(TabellaArticoli.Sconto2Vendita3) as PrimoDiSconto2Vendita3, " & _
        "first(TabellaArticoli.Sconto1Vendita4) as PrimoDiSconto1Vendita4, " & _
        "first(TabellaArticoli.Sconto2Vendita4) as PrimoDiSconto2Vendita4, " & _
        "first(TabellaArticoli.Sconto1Vendita5) as PrimoDiSconto1Vendita5, " & _
        "first(TabellaArticoli.Sconto2Vendita5) as PrimoDiSconto2Vendita5, " & _
        "first(TabellaArticoli.Campo1) as PrimoDiCampo1, " & _
        "first(TabellaArticoli.Campo2) as PrimoDiCampo2, " & _
        "first(TabellaArticoli.Campo3) as PrimoDiCampo3, " & _
        "first(TabellaArticoli.Campo4) as PrimoDiCampo4, " & _
        "first(TabellaArticoli.Campo5) as PrimoDiCampo5, " & _
        "first(TabellaArticoli.CodiceIva) as PrimoDiCodiceIva, " & _
        "first(TabellaMagazziniAssociataArticoli.Qta) as PrimoDiQtaMagazzino, " & _
        "first(TabellaArticoli.Qta) as PrimoDiQtaTotale, " & _
        "SUM(TabellaMagazziniAssociataArticoli.Qta) as SommaDiQtaMagazzino, " & _
        "first(TabellaArticoli.OrdinatiPerCliente) as PrimoDiOrdinatiPerCliente, " & _
        "first(TabellaArticoli.OrdinatiAFornitore) as PrimoDiOrdinatiAFornitore, " & _
        "first(TabellaArticoli.ArticoloAttivo) as PrimoDiArticoloAttivo, " & _
        "first(TabellaArticoli.EscludiDaStampaListino) as PrimoDiEscludiDaStampaListino, " & _
        "first(TabellaCodiciABarre.CodiceABarre) as PrimoDiCodiceABarre " & _
        "From (TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice) LEFT JOIN TabellaCodiciABarre ON " & _
        "TabellaCodiciABarre.CodiceArticoloAssociato = TabellaArticoli.Codice  " & _
        "WHERE TabellaArticoli.Indice > 0 "
        ' OleDb binds parameters by position, not by name. Every "?" appended to SQLString is
        ' followed at once by adding its value here, so the list order always matches the order of
        ' the markers in the text.
        Dim Parametri As New System.Collections.Generic.List(Of OleDbParameter)
        ' When the caller is the article card, only that card's code is matched and none of the
        ' F_Magazzino filters are used. No GROUP BY is appended on this path, so the First() and
        ' SUM() aggregates run over all joined rows of that code.
        If g_ChiChiamaStampaEtichetteNEW = "F_SchedaArticolo" Then
            SQLString = SQLString & " and Codice = ? "
            Parametri.Add(New OleDbParameter("?", F_SchedaArticolo.Codice.Text))
        Else


            ' A specific warehouse (anything but "Tutti") keeps only active warehouse
            ' associations. Because this tests the left-joined table in the WHERE, articles with
            ' no association row have a null Attivo and are dropped.
            If F_Magazzino.CodiceMagazzino.Text <> "Tutti" Then
                SQLString = SQLString & " and TabellaMagazziniAssociataArticoli.Attivo = 1"
            End If

            ' The active and inactive checks are separate Ifs. Each checked box adds its own
            ' condition, joined with AND.
            If F_Magazzino.SoloAttivi.Checked = True Then
                SQLString = SQLString & " and ArticoloAttivo = 1 "
            End If
            If F_Magazzino.SoloNonAttivi.Checked = True Then
                SQLString = SQLString & " and ArticoloAttivo = 0 "
            End If
            ' Tipologia is compared with literal strings. The composite check accepts both the
            ' production kind and the kit kind.
            If F_Magazzino.SoloArticoli.Checked = True Then
                SQLString = SQLString & " and Tipologia = 'Articolo' "
            End If
            If F_Magazzino.SoloArticoliComposti.Checked = True Then
                SQLString = SQLString & " and (Tipologia = 'ArticoloCompostoProduzione' or Tipologia = 'ArticoloCompostoKIT') "
            End If
            ' Prefix search. The text length is written into the SQL as a number and the text
            ' itself is passed as a parameter. For example, "AB1" gives left(Codice, 3) = ? with
            ' value "AB1".
            If F_Magazzino.CercaIniziali.Checked = True Then
                If F_Magazzino.Codice.Text <> "" Then
                    SQLString = SQLString & " and left(Codice, " & Len(F_Magazzino.Codice.Text) & ") = ? "
                    Parametri.Add(New OleDbParameter("?", F_Magazzino.Codice.Text))
                End If
                If F_Magazzino.Descrizione.Text <> "" Then
                    SQLString = SQLString & " and left(Descrizione255, " & Len(F_Magazzino.Descrizione.Text) & ") = ? "
                    Parametri.Add(New OleDbParameter("?", F_Magazzino.Descrizione.Text))
                End If
                ' The barcode field is tested for emptiness after trimming. The length and the
                ' parameter still use the text as typed, so "12 " gives left(..., 3) compared with
                ' "12 ".
                If Trim(F_Magazzino.CodiceAggiuntivo.Text) <> "" Then
                    SQLString = SQLString & " and left(TabellaCodiciABarre.CodiceABarre, " & Len(F_Magazzino.CodiceAggiuntivo.Text) & ") = ? "
                    Parametri.Add(New OleDbParameter("?", F_Magazzino.CodiceAggiuntivo.Text))
                End If
            End If
            ' Contains search. The typed text is wrapped in % on both sides, so "VIT" is sent as
            ' "%VIT%". Any % or _ the user types also acts as a LIKE wildcard.
            If F_Magazzino.CercaInQualunqueParte.Checked = True Then
                If F_Magazzino.Codice.Text <> "" Then
                    SQLString = SQLString & " and Codice like ? "
                    Parametri.Add(New OleDbParameter("?", "%" & F_Magazzino.Codice.Text & "%"))
                End If
                If F_Magazzino.Descrizione.Text <> "" Then
                    SQLString = SQLString & " and Descrizione255 like ? "
                    Parametri.Add(New OleDbParameter("?", "%" & F_Magazzino.Descrizione.Text & "%"))
                End If
                If Trim(F_Magazzino.CodiceAggiuntivo.Text) <> "" Then
                    SQLString = SQLString & " and TabellaCodiciABarre.CodiceABarre like ? "
                    Parametri.Add(New OleDbParameter("?", "%" & F_Magazzino.CodiceAggiuntivo.Text & "%"))
                End If
            End If
            ' Exact search uses plain equality. The three search-mode checks are independent Ifs,
            ' so if more than one is checked, all their conditions are ANDed together.
            If F_Magazzino.CercaEsatta.Checked = True Then
                If F_Magazzino.Codice.Text <> "" Then
                    SQLString = SQLString & " and Codice = ? "
                    Parametri.Add(New OleDbParameter("?", F_Magazzino.Codice.Text))
                End If
                If F_Magazzino.Descrizione.Text <> "" Then
                    SQLString = SQLString & " and Descrizione255 = ? "
                    Parametri.Add(New OleDbParameter("?", F_Magazzino.Descrizione.Text))
                End If
                If Trim(F_Magazzino.CodiceAggiuntivo.Text) <> "" Then
                    SQLString = SQLString & " and TabellaCodiciABarre.CodiceABarre = ? "
                    Parametri.Add(New OleDbParameter("?", F_Magazzino.CodiceAggiuntivo.Text))
                End If
            End If


            ' The five free fields are exact-match filters. Each non-empty box adds one "?" and
            ' its value in field order, 1 to 5.
            If F_Magazzino.Campo1.Text <> "" Then
                SQLString = SQLString & " and campo1 = ?"
                Parametri.Add(New OleDbParameter("?", F_Magazzino.Campo1.Text))
            End If
            If F_Magazzino.Campo2.Text <> "" Then
                SQLString = SQLString & " and campo2 = ?"
                Parametri.Add(New OleDbParameter("?", F_Magazzino.Campo2.Text))
            End If
            If F_Magazzino.Campo3.Text <> "" Then
                SQLString = SQLString & " and campo3 = ?"
                Parametri.Add(New OleDbParameter("?", F_Magazzino.Campo3.Text))
            End If
            If F_Magazzino.Campo4.Text <> "" Then
                SQLString = SQLString & " and campo4 = ?"
                Parametri.Add(New OleDbParameter("?", F_Magazzino.Campo4.Text))
            End If
            If F_Magazzino.Campo5.Text <> "" Then
                SQLString = SQLString & " and campo5 = ?"
                Parametri.Add(New OleDbParameter("?", F_Magazzino.Campo5.Text))
            End If

            ' The price filters test the column of the price list chosen in F_Magazzino's combo:
            ' "Vendita 1 i.i." gives PrezzoVendita1IvaInclusa, "Acquisto" PrezzoAcquisto.
            campoPrezzoRicerca = "Prezzo" & Replace(Replace(F_Magazzino.ComboPrezzo.Text, " i.i.", "IvaInclusa"), " ", "")

            ' The column name is concatenated into the SQL text, because a parameter can only
            ' carry a value, not a column name. This filter keeps rows whose chosen price is
            ' neither null nor zero.
            If (F_Magazzino.NascondiPrezziZero.Checked = True) Then
                SQLString = SQLString & " and not isnull(" & campoPrezzoRicerca & ") and " & campoPrezzoRicerca & " <> 0"
            End If

          ' The opposite filter keeps rows whose chosen price is null or zero. If both boxes were
          ' checked, together they would leave no row.
          If (F_Magazzino.NascondiPrezziDiversiDaZero.Checked = True) Then
                SQLString = SQLString & " and (isnull(" & campoPrezzoRicerca & ") or " & campoPrezzoRicerca & " = 0)"
            End If

            ' A converted value of 0 means "no lower bound", so a bound of exactly 0 cannot be
            ' requested. Str always writes a period as the decimal separator, whatever the locale:
            ' 12.5 becomes " 12.5", with a leading space that SQL ignores. No "?" is added here,
            ' so parameter order is not affected.
            If ConvertiInNumero(F_Magazzino.PrezzoDa.Text) <> 0 Then
                SQLString = SQLString & " and " & campoPrezzoRicerca & " >= " & Str(ConvertiInNumero(F_Magazzino.PrezzoDa.Text)) & " "
            End If
            ' Upper bound, built the same way. 0 means "no upper bound". The bounds are inclusive:
            ' a range of 10 to 20 keeps a price of exactly 20.
            If ConvertiInNumero(F_Magazzino.PrezzoA.Text) <> 0 Then
                SQLString = SQLString & " and " & campoPrezzoRicerca & " <= " & Str(ConvertiInNumero(F_Magazzino.PrezzoA.Text)) & " "
            End If


            ' With a specific warehouse, the quantity filters test the quantity in that
            ' warehouse's association row. With "Tutti" they test the article's total quantity in
            ' TabellaArticoli.
            If F_Magazzino.CodiceMagazzino.Text <> "Tutti" Then
                ' Hiding negatives keeps null quantities on purpose through the isnull() branch,
                ' so articles with no quantity still show.
                If F_Magazzino.NoQtaMinoreDiZero.Checked = True Then
                    SQLString = SQLString & " and (TabellaMagazziniAssociataArticoli.qta >= 0 or isnull(TabellaMagazziniAssociataArticoli.qta))"
                End If
                ' Hiding zeros needs a quantity strictly above or below zero. A null quantity
                ' satisfies neither comparison, so those rows are dropped too, unlike with the
                ' other two filters.
                If F_Magazzino.NoQtaUgualeAZero.Checked = True Then
                    SQLString = SQLString & " and (TabellaMagazziniAssociataArticoli.qta > 0 or TabellaMagazziniAssociataArticoli.qta < 0) "
                End If
                ' Hiding positives keeps zero, negative and null quantities.
                If F_Magazzino.NoQtaMaggioreDiZero.Checked = True Then
                    SQLString = SQLString & " and (TabellaMagazziniAssociataArticoli.qta <= 0 or isnull(TabellaMagazziniAssociataArticoli.qta)) "
                End If
            Else
                ' The same three quantity rules apply to TabellaArticoli.qta when all warehouses
                ' are chosen. Null is handled the same way as in the warehouse branch.
                If F_Magazzino.NoQtaMinoreDiZero.Checked = True Then
                    SQLString = SQLString & " and (TabellaArticoli.qta >= 0 or isnull(TabellaArticoli.qta))"
                End If
                If F_Magazzino.NoQtaUgualeAZero.Checked = True Then
                    SQLString = SQLString & " and (TabellaArticoli.qta > 0 or TabellaArticoli.qta < 0) "
                End If
                If F_Magazzino.NoQtaMaggioreDiZero.Checked = True Then
                    SQLString = SQLString & " and (TabellaArticoli.qta <= 0 or isnull(TabellaArticoli.qta)) "
                End If
            End If

            ' Keeps only articles with a positive customer-order count. A null count fails the
            ' comparison and is dropped.
            If F_Magazzino.VisualizzaOrdinatiDaCliente.Checked = True Then
                SQLString = SQLString & " and OrdinatiPerCliente > 0 "
            End If

            ' Keeps only articles with a positive supplier-order count. Null counts are dropped in
            ' the same way.
            If F_Magazzino.VisualizzaOrdinatiAFornitore.Checked = True Then
                SQLString = SQLString & " and OrdinatiAFornitore > 0 "
            End If

            ' Keeps only articles flagged with NonMovimentaMagazzino = 1.
            If F_Magazzino.VisualizzaNonMovimentano.Checked = True Then
                SQLString = SQLString & " and NonMovimentaMagazzino = 1  "
            End If

            ' The warehouse-code marker comes last in the WHERE text, so its parameter is added
            ' last. Any filter with a "?" added after this point must add its parameter after this
            ' one.
            If F_Magazzino.CodiceMagazzino.Text <> "Tutti" Then
                SQLString = SQLString & " and TabellaMagazziniAssociataArticoli.CodiceMagazzino = ? "
                Parametri.Add(New OleDbParameter("?", F_Magazzino.CodiceMagazzino.Text))
            End If

            ' Grouping only by Indice works because every other selected column is inside First()
            ' or SUM(). The row count becomes the number of matching articles, whatever the number
            ' of warehouse or barcode rows.
            SQLString = SQLString & " GROUP BY TabellaArticoli.Indice "


        End If

        ' For the cloud archive, the finished query text is passed through TraduciQueryPerSQL
        ' before it runs. The parameter list is not touched, so the "?" markers left by the
        ' translation are bound in their original order.
        If G_ArchivioinCloud = True Then SQLString = TraduciQueryPerSQL(SQLString)

        ' If any step fails, the message is shown and the grid is left as cleared above, or with
        ' whatever columns were inserted before the failure.
        Try
            Dim DS As New DataSet
            ' The adapter runs the query on the shared ConnessioneDB. Fill opens the connection
            ' itself if it is closed and closes it again afterwards.
            Dim DAArticoli As New OleDbDataAdapter(SQLString, ConnessioneDB)
            ' Parameters are attached in list order, which is the order of the "?" markers in the
            ' text.
            For Each Parametro As OleDbParameter In Parametri
                DAArticoli.SelectCommand.Parameters.Add(Parametro)
            Next
            ' The result table is named "TabellaArticoli", the name read back when the grid is
            ' bound.
            DAArticoli.Fill(DS, "TabellaArticoli")
            ' Each DataPropertyName must match an alias in the SELECT exactly. Renaming an alias
            ' without changing the matching column leaves that column empty. Name lets other code
            ' find a column by key, for example Griglia.Columns("PrimoDiCodice").
            Dim PrimoDiIndice As New DataGridViewTextBoxColumn()
            PrimoDiIndice.DataPropertyName = "PrimoDiIndice"
            PrimoDiIndice.HeaderText = "Indice"
            PrimoDiIndice.Name = "PrimoDiIndice"
            Dim PrimoDiCodice As New DataGridViewTextBoxColumn()
            PrimoDiCodice.DataPropertyName = "PrimoDiCodice"
            PrimoDiCodice.HeaderText = "Codice"
            PrimoDiCodice.Name = "PrimoDiCodice"
            PrimoDiCodice.Width = 130
            Dim PrimoDiDescrizione As New DataGridViewTextBoxColumn()
            PrimoDiDescrizione.DataPropertyName = "PrimoDiDescrizione"
            PrimoDiDescrizione.HeaderText = "Descrizione"
            PrimoDiDescrizione.Name = "PrimoDiDescrizione"
            PrimoDiDescrizione.Width = 91
            Dim PrimoDiUM As New DataGridViewTextBoxColumn()
            PrimoDiUM.DataPropertyName = "PrimoDiUM"
            PrimoDiUM.HeaderText = "UM"
            PrimoDiUM.Name = "PrimoDiUM"
            ' The numeric format applies only to values that can be formatted as numbers. Plain
            ' text in a cell is shown as it is.
            PrimoDiUM.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiUM.Width = 37

            ' All ten price columns share one style: right-aligned, formatted with
            ' g_FormatoNumeri, bold Arial 9 on a WhiteSmoke background, 91 wide. Keep them
            ' matching when adding another price list.
            Dim PrimoDiPrezzoAcquisto As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoAcquisto.DataPropertyName = "PrimoDiPrezzoAcquisto"
            PrimoDiPrezzoAcquisto.HeaderText = "Acquisto"
            PrimoDiPrezzoAcquisto.Name = "PrimoDiPrezzoAcquisto"
            PrimoDiPrezzoAcquisto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoAcquisto.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoAcquisto.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoAcquisto.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoAcquisto.Width = 91
            Dim PrimoDiPrezzoAcquistoIvaInclusa As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoAcquistoIvaInclusa.DataPropertyName = "PrimoDiPrezzoAcquistoIvaInclusa"
            PrimoDiPrezzoAcquistoIvaInclusa.HeaderText = "Acquisto i.i."
            PrimoDiPrezzoAcquistoIvaInclusa.Name = "PrimoDiPrezzoAcquistoIvaInclusa"
            PrimoDiPrezzoAcquistoIvaInclusa.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoAcquistoIvaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoAcquistoIvaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoAcquistoIvaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoAcquistoIvaInclusa.Width = 91
            Dim PrimoDiPrezzoVendita1 As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita1.DataPropertyName = "PrimoDiPrezzoVendita1"
            PrimoDiPrezzoVendita1.HeaderText = "Vendita 1"
            PrimoDiPrezzoVendita1.Name = "PrimoDiPrezzoVendita1"
            PrimoDiPrezzoVendita1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita1.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita1.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita1.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita1.Width = 91
            Dim PrimoDiPrezzoVendita1IvaInclusa As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita1IvaInclusa.DataPropertyName = "PrimoDiPrezzoVendita1IvaInclusa"
            PrimoDiPrezzoVendita1IvaInclusa.HeaderText = "Vendita 1 i.i."
            PrimoDiPrezzoVendita1IvaInclusa.Name = "PrimoDiPrezzoVendita1IvaInclusa"
            PrimoDiPrezzoVendita1IvaInclusa.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita1IvaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita1IvaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita1IvaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita1IvaInclusa.Width = 91
            Dim PrimoDiPrezzoVendita2 As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita2.DataPropertyName = "PrimoDiPrezzoVendita2"
            PrimoDiPrezzoVendita2.HeaderText = "Vendita 2"
            PrimoDiPrezzoVendita2.Name = "PrimoDiPrezzoVendita2"
            PrimoDiPrezzoVendita2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita2.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita2.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita2.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita2.Width = 91
            Dim PrimoDiPrezzoVendita2IvaInclusa As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita2IvaInclusa.DataPropertyName = "PrimoDiPrezzoVendita2IvaInclusa"
            PrimoDiPrezzoVendita2IvaInclusa.HeaderText = "Vendita 2 i.i."
            PrimoDiPrezzoVendita2IvaInclusa.Name = "PrimoDiPrezzoVendita2IvaInclusa"
            PrimoDiPrezzoVendita2IvaInclusa.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita2IvaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita2IvaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita2IvaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita2IvaInclusa.Width = 91
            Dim PrimoDiPrezzoVendita3 As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita3.DataPropertyName = "PrimoDiPrezzoVendita3"
            PrimoDiPrezzoVendita3.HeaderText = "Vendita 3"
            PrimoDiPrezzoVendita3.Name = "PrimoDiPrezzoVendita3"
            PrimoDiPrezzoVendita3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita3.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita3.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita3.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita3.Width = 91
            Dim PrimoDiPrezzoVendita3IvaInclusa As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita3IvaInclusa.DataPropertyName = "PrimoDiPrezzoVendita3IvaInclusa"
            PrimoDiPrezzoVendita3IvaInclusa.HeaderText = "Vendita 3 i.i."
            PrimoDiPrezzoVendita3IvaInclusa.Name = "PrimoDiPrezzoVendita3IvaInclusa"
            PrimoDiPrezzoVendita3IvaInclusa.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita3IvaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita3IvaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita3IvaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita3IvaInclusa.Width = 91
            Dim PrimoDiPrezzoVendita4 As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita4.DataPropertyName = "PrimoDiPrezzoVendita4"
            PrimoDiPrezzoVendita4.HeaderText = "Vendita 4"
            PrimoDiPrezzoVendita4.Name = "PrimoDiPrezzoVendita4"
            PrimoDiPrezzoVendita4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita4.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita4.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita4.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita4.Width = 91
            Dim PrimoDiPrezzoVendita4IvaInclusa As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita4IvaInclusa.DataPropertyName = "PrimoDiPrezzoVendita4IvaInclusa"
            PrimoDiPrezzoVendita4IvaInclusa.HeaderText = "Vendita 4 i.i."
            PrimoDiPrezzoVendita4IvaInclusa.Name = "PrimoDiPrezzoVendita4IvaInclusa"
            PrimoDiPrezzoVendita4IvaInclusa.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita4IvaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita4IvaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita4IvaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita4IvaInclusa.Width = 91
            Dim PrimoDiPrezzoVendita5 As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita5.DataPropertyName = "PrimoDiPrezzoVendita5"
            PrimoDiPrezzoVendita5.HeaderText = "Vendita 5"
            PrimoDiPrezzoVendita5.Name = "PrimoDiPrezzoVendita5"
            PrimoDiPrezzoVendita5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita5.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita5.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita5.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita5.Width = 91
            Dim PrimoDiPrezzoVendita5IvaInclusa As New DataGridViewTextBoxColumn()
            PrimoDiPrezzoVendita5IvaInclusa.DataPropertyName = "PrimoDiPrezzoVendita5IvaInclusa"
            PrimoDiPrezzoVendita5IvaInclusa.HeaderText = "Vendita 5 i.i."
            PrimoDiPrezzoVendita5IvaInclusa.Name = "PrimoDiPrezzoVendita5IvaInclusa"
            PrimoDiPrezzoVendita5IvaInclusa.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            PrimoDiPrezzoVendita5IvaInclusa.DefaultCellStyle.Format = g_FormatoNumeri
            PrimoDiPrezzoVendita5IvaInclusa.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            PrimoDiPrezzoVendita5IvaInclusa.DefaultCellStyle.BackColor = Color.WhiteSmoke
            PrimoDiPrezzoVendita5IvaInclusa.Width = 91


            ' Discount columns are centred and 46 wide. Every price list uses the same "Sc.1" and
            ' "Sc.2" headers, so only their position right after the price pair they belong to
            ' tells them apart.
            Dim PrimoDiSconto1Acquisto As New DataGridViewTextBoxColumn()
            PrimoDiSconto1Acquisto.DataPropertyName = "PrimoDiSconto1Acquisto"
            PrimoDiSconto1Acquisto.HeaderText = "Sc.1"
            PrimoDiSconto1Acquisto.Name = "PrimoDiSconto1Acquisto"
            PrimoDiSconto1Acquisto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto1Acquisto.Width = 46
            Dim PrimoDiSconto2Acquisto As New DataGridViewTextBoxColumn()
            PrimoDiSconto2Acquisto.DataPropertyName = "PrimoDiSconto2Acquisto"
            PrimoDiSconto2Acquisto.HeaderText = "Sc.2"
            PrimoDiSconto2Acquisto.Name = "PrimoDiSconto2Acquisto"
            PrimoDiSconto2Acquisto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto2Acquisto.Width = 46
            Dim PrimoDiSconto1Vendita1 As New DataGridViewTextBoxColumn()
            PrimoDiSconto1Vendita1.DataPropertyName = "PrimoDiSconto1Vendita1"
            PrimoDiSconto1Vendita1.HeaderText = "Sc.1"
            PrimoDiSconto1Vendita1.Name = "PrimoDiSconto1Vendita1"
            PrimoDiSconto1Vendita1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto1Vendita1.Width = 46
            Dim PrimoDiSconto2Vendita1 As New DataGridViewTextBoxColumn()
            PrimoDiSconto2Vendita1.DataPropertyName = "PrimoDiSconto2Vendita1"
            PrimoDiSconto2Vendita1.HeaderText = "Sc.2"
            PrimoDiSconto2Vendita1.Name = "PrimoDiSconto2Vendita1"
            PrimoDiSconto2Vendita1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto2Vendita1.Width = 46
            Dim PrimoDiSconto1Vendita2 As New DataGridViewTextBoxColumn()
            PrimoDiSconto1Vendita2.DataPropertyName = "PrimoDiSconto1Vendita2"
            PrimoDiSconto1Vendita2.HeaderText = "Sc.1"
            PrimoDiSconto1Vendita2.Name = "PrimoDiSconto1Vendita2"
            PrimoDiSconto1Vendita2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto1Vendita2.Width = 46
            Dim PrimoDiSconto2Vendita2 As New DataGridViewTextBoxColumn()
            PrimoDiSconto2Vendita2.DataPropertyName = "PrimoDiSconto2Vendita2"
            PrimoDiSconto2Vendita2.HeaderText = "Sc.2"
            PrimoDiSconto2Vendita2.Name = "PrimoDiSconto2Vendita2"
            PrimoDiSconto2Vendita2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto2Vendita2.Width = 46
            Dim PrimoDiSconto1Vendita3 As New DataGridViewTextBoxColumn()
            PrimoDiSconto1Vendita3.DataPropertyName = "PrimoDiSconto1Vendita3"
            PrimoDiSconto1Vendita3.HeaderText = "Sc.1"
            PrimoDiSconto1Vendita3.Name = "PrimoDiSconto1Vendita3"
            PrimoDiSconto1Vendita3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto1Vendita3.Width = 46
            Dim PrimoDiSconto2Vendita3 As New DataGridViewTextBoxColumn()
            PrimoDiSconto2Vendita3.DataPropertyName = "PrimoDiSconto2Vendita3"
            PrimoDiSconto2Vendita3.HeaderText = "Sc.2"
            PrimoDiSconto2Vendita3.Name = "PrimoDiSconto2Vendita3"
            PrimoDiSconto2Vendita3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto2Vendita3.Width = 46
            Dim PrimoDiSconto1Vendita4 As New DataGridViewTextBoxColumn()
            PrimoDiSconto1Vendita4.DataPropertyName = "PrimoDiSconto1Vendita4"
            PrimoDiSconto1Vendita4.HeaderText = "Sc.1"
            PrimoDiSconto1Vendita4.Name = "PrimoDiSconto1Vendita4"
            PrimoDiSconto1Vendita4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto1Vendita4.Width = 46
            Dim PrimoDiSconto2Vendita4 As New DataGridViewTextBoxColumn()
            PrimoDiSconto2Vendita4.DataPropertyName = "PrimoDiSconto2Vendita4"
            PrimoDiSconto2Vendita4.HeaderText = "Sc.2"
            PrimoDiSconto2Vendita4.Name = "PrimoDiSconto2Vendita4"
            PrimoDiSconto2Vendita4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto2Vendita4.Width = 46
            Dim PrimoDiSconto1Vendita5 As New DataGridViewTextBoxColumn()
            PrimoDiSconto1Vendita5.DataPropertyName = "PrimoDiSconto1Vendita5"
            PrimoDiSconto1Vendita5.HeaderText = "Sc.1"
            PrimoDiSconto1Vendita5.Name = "PrimoDiSconto1Vendita5"
            PrimoDiSconto1Vendita5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto1Vendita5.Width = 46
            Dim PrimoDiSconto2Vendita5 As New DataGridViewTextBoxColumn()
            PrimoDiSconto2Vendita5.DataPropertyName = "PrimoDiSconto2Vendita5"

            PrimoDiSconto2Vendita5.HeaderText = "Sc.2"
            PrimoDiSconto2Vendita5.Name = "PrimoDiSconto2Vendita5"
            PrimoDiSconto2Vendita5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PrimoDiSconto2Vendita5.Width = 46


            ' The header is the configured field name without its last character. For a name of 6
            ' characters, the header shows the first 5.
            Dim PrimoDiCampo1 As New DataGridViewTextBoxColumn()
            PrimoDiCampo1.DataPropertyName = "PrimoDiCampo1"
            PrimoDiCampo1.HeaderText = Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)
            PrimoDiCampo1.Name = "PrimoDiCampo1"
            PrimoDiCampo1.Width = 132
            Dim PrimoDiCampo2 As New DataGridViewTextBoxColumn()
            PrimoDiCampo2.DataPropertyName = "PrimoDiCampo2"
            PrimoDiCampo2.HeaderText = Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1)
            PrimoDiCampo2.Name = "PrimoDiCampo2"
            PrimoDiCampo2.Width = 132
            Dim PrimoDiCampo3 As New DataGridViewTextBoxColumn()
            PrimoDiCampo3.DataPropertyName = "PrimoDiCampo3"
            PrimoDiCampo3.HeaderText = Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1)
            PrimoDiCampo3.Name = "PrimoDiCampo3"
            PrimoDiCampo3.Width = 132
            Dim PrimoDiCampo4 As New DataGridViewTextBoxColumn()
            PrimoDiCampo4.DataPropertyName = "PrimoDiCampo4"
            PrimoDiCampo4.HeaderText = Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1)
            PrimoDiCampo4.Name = "PrimoDiCampo4"
            PrimoDiCampo4.Width = 132
            ' Unlike the other four free fields, the fifth gets a fixed header instead of one
            ' built from a configured name.
            Dim PrimoDiCampo5 As New DataGridViewTextBoxColumn()
            PrimoDiCampo5.DataPropertyName = "PrimoDiCampo5"
            PrimoDiCampo5.HeaderText = "Gruppo Provv."
            PrimoDiCampo5.Name = "PrimoDiCampo5"
            PrimoDiCampo5.Width = 132
            ' Shows the First() VAT code of the article.
            Dim PrimoDiCodiceIva As New DataGridViewTextBoxColumn()
            PrimoDiCodiceIva.DataPropertyName = "PrimoDiCodiceIva"
            PrimoDiCodiceIva.HeaderText = "Iva"
            PrimoDiCodiceIva.Name = "PrimoDiCodiceIva"
            PrimoDiCodiceIva.Width = 40

            ' Only one barcode per article is shown: the one First() picked from the joined
            ' barcode rows, even when the article has several.
            Dim PrimoDiCodiceABarre As New DataGridViewTextBoxColumn()
            PrimoDiCodiceABarre.DataPropertyName = "PrimoDiCodiceABarre"
            PrimoDiCodiceABarre.HeaderText = "CodiceABarre"
            PrimoDiCodiceABarre.Name = "PrimoDiCodiceABarre"
            PrimoDiCodiceABarre.Width = 40


            ' Insert order sets the display order, which is not the order the columns were
            ' declared in. Each discount pair follows its price pair, and the VAT column comes
            ' before the free fields. Indices run from 0 to 34 without gaps, so each insert lands
            ' at the end.
            Griglia.Columns.Insert(0, PrimoDiIndice)

            Griglia.Columns.Insert(1, PrimoDiCodice)
            Griglia.Columns.Insert(2, PrimoDiDescrizione)
            Griglia.Columns.Insert(3, PrimoDiUM)
            Griglia.Columns.Insert(4, PrimoDiPrezzoAcquisto)
            Griglia.Columns.Insert(5, PrimoDiPrezzoAcquistoIvaInclusa)
            Griglia.Columns.Insert(6, PrimoDiSconto1Acquisto)
            Griglia.Columns.Insert(7, PrimoDiSconto2Acquisto)
            Griglia.Columns.Insert(8, PrimoDiPrezzoVendita1)
            Griglia.Columns.Insert(9, PrimoDiPrezzoVendita1IvaInclusa)
            Griglia.Columns.Insert(10, PrimoDiSconto1Vendita1)
            Griglia.Columns.Insert(11, PrimoDiSconto2Vendita1)
            Griglia.Columns.Insert(12, PrimoDiPrezzoVendita2)
            Griglia.Columns.Insert(13, PrimoDiPrezzoVendita2IvaInclusa)
            Griglia.Columns.Insert(14, PrimoDiSconto1Vendita2)
            Griglia.Columns.Insert(15, PrimoDiSconto2Vendita2)
            Griglia.Columns.Insert(16, PrimoDiPrezzoVendita3)
            Griglia.Columns.Insert(17, PrimoDiPrezzoVendita3IvaInclusa)
            Griglia.Columns.Insert(18, PrimoDiSconto1Vendita3)
            Griglia.Columns.Insert(19, PrimoDiSconto2Vendita3)
            Griglia.Columns.Insert(20, PrimoDiPrezzoVendita4)
            Griglia.Columns.Insert(21, PrimoDiPrezzoVendita4IvaInclusa)
            Griglia.Columns.Insert(22, PrimoDiSconto1Vendita4)
            Griglia.Columns.Insert(23, PrimoDiSconto2Vendita4)
            Griglia.Columns.Insert(24, PrimoDiPrezzoVendita5)
            Griglia.Columns.Insert(25, PrimoDiPrezzoVendita5IvaInclusa)
            Griglia.Columns.Insert(26, PrimoDiSconto1Vendita5)
            Griglia.Columns.Insert(27, PrimoDiSconto2Vendita5)
            Griglia.Columns.Insert(28, PrimoDiCodiceIva)
            Griglia.Columns.Insert(29, PrimoDiCampo1)
            Griglia.Columns.Insert(30, PrimoDiCampo2)
            Griglia.Columns.Insert(31, PrimoDiCampo3)
            Griglia.Columns.Insert(32, PrimoDiCampo4)
            Griglia.Columns.Insert(33, PrimoDiCampo5)
            Griglia.Columns.Insert(34, PrimoDiCodiceABarre)

            ' The data is bound after all columns exist. Fields with no matching column, such as
            ' SommaDiQtaMagazzino or PrimoDiArticoloAttivo, are still present in each bound row
            ' and can be read through the row's DataBoundItem. Binding to a DataView lets the grid
            ' sort by column header.
            Griglia.DataSource = DS.Tables("TabellaArticoli").DefaultView


        Catch ex As Exception
            ' Only the exception message is shown. The exception is not rethrown, so the caller
            ' carries on as if the refresh had worked.
            MessageBox.Show(ex.Message)
        Finally

        End Try

        ' Runs after both success and failure, so the grid never opens with a preselected row that
        ' a print action could pick up without the user choosing it.
        Griglia.ClearSelection()

    End Sub
End Class
