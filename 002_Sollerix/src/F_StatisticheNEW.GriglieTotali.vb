Imports System.Data.OleDb

Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form


#Region "Aggiorna Campi"

#Region "Aggiorna Campi Totali"

    '1 FANCY 
    '        ----------------
    '        -   DOCUMENTI  -
    '        ----------------
    '        1 - Uscita  IMP - Ingresso IMP
    '        2 - Uscita  IVA - Ingresso IVA
    '        3 - Uscita  TOT - Ingresso TOT

    '        ----------------
    '        -   TOTALI IVA -
    '        ----------------
    '        3 - Uscita  IVA - Ingresso IVA

    '        ----------------
    '        -   ARTICOLI   -
    '        ----------------
    '        1 - Uscita  IMP - Ingresso IMP
    '        Declino Solo Quantita

    Sub AggiornaCampiTotali()

        ' Sets which total boxes are highlighted (bold, with the TipoDocumentoUscita background)
        ' and which are plain, blank or hidden, according to the view chosen in
        ' TipoVisualizzazione. It then resets the boxes of any empty grid. The three tests use
        ' Contains and are not exclusive, so if the text held more than one keyword the later
        ' block would win. The method reads the grids' row counts and TotaleRitenutaUscita.Text,
        ' which the grid and total methods fill, so its result depends on running after them.
        If (TipoVisualizzazione.Text.Contains("Documenti")) Then

            '1 - Uscita  IMP - Ingresso IMP
            TotaleImponibileUscita.BackColor = Color.WhiteSmoke
            ' A Font cannot be changed in place, so each box gets a new Font with the same name
            ' and size and only the style switched; the same pattern repeats for every box below.
            TotaleImponibileUscita.Font = New Font(TotaleImponibileUscita.Font.Name, TotaleImponibileUscita.Font.Size, FontStyle.Regular)
            TotaleIvaUscita.BackColor = Color.WhiteSmoke
            TotaleIvaUscita.Font = New Font(TotaleIvaUscita.Font.Name, TotaleIvaUscita.Font.Size, FontStyle.Regular)

            '2 - Uscita  IVA - Ingresso IVA
            TotaleUscita.BackColor = TipoDocumentoUscita.BackColor
            ' In the documents view the document total is the highlighted figure on both sides,
            ' matching the bold, coloured Totale column built in AggiornaGrigliaDocumentiUscita.
            TotaleUscita.Font = New Font(TotaleUscita.Font.Name, TotaleUscita.Font.Size, FontStyle.Bold)
            TotaleRitenutaUscita.BackColor = Color.WhiteSmoke
            TotaleRitenutaUscita.Font = New Font(TotaleRitenutaUscita.Font.Name, TotaleRitenutaUscita.Font.Size, FontStyle.Regular)
            ' This is the same flag that decides whether the outgoing grid gets its withholding
            ' column and whether the incoming one shows it. With the flag off the box is hidden
            ' and emptied, so no earlier total stays on screen.
            If EsistenzaDocumentiConRitenutaTMP = True Then
                TotaleRitenutaUscita.Visible = True
            Else
                TotaleRitenutaUscita.Visible = False
                TotaleRitenutaUscita.Text = ""
            End If

            '3 - Uscita  IMP - Ingresso IMP
            TotaleImponibileIngresso.BackColor = Color.WhiteSmoke
            TotaleImponibileIngresso.Font = New Font(TotaleImponibileIngresso.Font.Name, TotaleImponibileIngresso.Font.Size, FontStyle.Regular)
            TotaleIvaIngresso.BackColor = Color.WhiteSmoke
            TotaleIvaIngresso.Font = New Font(TotaleIvaIngresso.Font.Name, TotaleIvaIngresso.Font.Size, FontStyle.Regular)

            '4 - Uscita  IVA - Ingresso IVA
            TotaleIngresso.BackColor = TipoDocumentoUscita.BackColor
            TotaleIngresso.Font = New Font(TotaleIngresso.Font.Name, TotaleIngresso.Font.Size, FontStyle.Bold)
            TotaleRitenutaIngresso.BackColor = Color.WhiteSmoke
            TotaleRitenutaIngresso.Font = New Font(TotaleRitenutaIngresso.Font.Name, TotaleRitenutaIngresso.Font.Size, FontStyle.Regular)
            ' On the incoming side the withholding box is enabled or disabled instead of shown or
            ' hidden, and its text is cleared when disabled.
            If EsistenzaDocumentiConRitenutaTMP = True Then
                TotaleRitenutaIngresso.Enabled = True
            Else
                TotaleRitenutaIngresso.Enabled = False
                TotaleRitenutaIngresso.Text = ""
            End If

            ' The quantity boxes belong to the article view; here they are hidden, emptied and
            ' given the plain style, so a later switch to Articoli starts from a known state.
            TotaleQuantitaArticoliUscita.Visible = False
            TotaleQuantitaArticoliUscita.Text = ""
            TotaleQuantitaArticoliIngresso.Visible = False
            TotaleQuantitaArticoliIngresso.Text = ""
            TotaleQuantitaArticoliUscita.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliUscita.Font = New Font(TotaleQuantitaArticoliUscita.Font.Name, TotaleQuantitaArticoliUscita.Font.Size, FontStyle.Regular)
            TotaleQuantitaArticoliIngresso.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliIngresso.Font = New Font(TotaleQuantitaArticoliIngresso.Font.Name, TotaleQuantitaArticoliIngresso.Font.Size, FontStyle.Regular)

        End If

        ' In the VAT view the VAT boxes are highlighted. Withholding is hidden (outgoing) or
        ' disabled (incoming) and emptied, because the VAT summary grid has no withholding column
        ' and CalcolaTotaliIvaUscita and CalcolaTotaliIvaIngresso write blanks there.
        If (TipoVisualizzazione.Text.Contains("Iva")) Then

            '1 - Uscita  IMP - Ingresso IMP
            TotaleImponibileUscita.BackColor = Color.WhiteSmoke
            TotaleImponibileUscita.Font = New Font(TotaleImponibileUscita.Font.Name, TotaleImponibileUscita.Font.Size, FontStyle.Regular)
            '2 - Uscita  IVA - Ingresso IVA
            TotaleIvaUscita.BackColor = TipoDocumentoUscita.BackColor
            TotaleIvaUscita.Font = New Font(TotaleIvaUscita.Font.Name, TotaleIvaUscita.Font.Size, FontStyle.Bold)
            TotaleUscita.BackColor = Color.WhiteSmoke
            TotaleUscita.Font = New Font(TotaleUscita.Font.Name, TotaleUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.BackColor = Color.WhiteSmoke
            TotaleRitenutaUscita.Font = New Font(TotaleRitenutaUscita.Font.Name, TotaleRitenutaUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.Visible = False
            TotaleRitenutaUscita.Text = ""

            '3 - Uscita  IMP - Ingresso IMP
            TotaleImponibileIngresso.BackColor = Color.WhiteSmoke
            TotaleImponibileIngresso.Font = New Font(TotaleImponibileIngresso.Font.Name, TotaleImponibileIngresso.Font.Size, FontStyle.Regular)
            '4 - Uscita  IVA - Ingresso IVA
            TotaleIvaIngresso.BackColor = TipoDocumentoUscita.BackColor
            TotaleIvaIngresso.Font = New Font(TotaleIvaIngresso.Font.Name, TotaleIvaIngresso.Font.Size, FontStyle.Bold)
            TotaleIngresso.BackColor = Color.WhiteSmoke
            TotaleIngresso.Font = New Font(TotaleIngresso.Font.Name, TotaleIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.BackColor = Color.WhiteSmoke
            TotaleRitenutaIngresso.Font = New Font(TotaleRitenutaIngresso.Font.Name, TotaleRitenutaIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.Enabled = False
            TotaleRitenutaIngresso.Text = ""

            TotaleQuantitaArticoliUscita.Visible = False
            TotaleQuantitaArticoliUscita.Text = ""
            TotaleQuantitaArticoliIngresso.Visible = False
            TotaleQuantitaArticoliIngresso.Text = ""
            TotaleQuantitaArticoliUscita.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliUscita.Font = New Font(TotaleQuantitaArticoliUscita.Font.Name, TotaleQuantitaArticoliUscita.Font.Size, FontStyle.Regular)
            TotaleQuantitaArticoliIngresso.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliIngresso.Font = New Font(TotaleQuantitaArticoliIngresso.Font.Name, TotaleQuantitaArticoliIngresso.Font.Size, FontStyle.Regular)

        End If

        ' In the article view the taxable amount and quantity boxes carry the highlight colour.
        ' VAT, total and withholding boxes are emptied because the article grid has only quantity
        ' and taxable columns.
        If (TipoVisualizzazione.Text.Contains("Articoli")) Then

            '1 - Uscita  IMP - Ingresso IMP
            TotaleImponibileUscita.BackColor = TipoDocumentoUscita.BackColor
            TotaleImponibileUscita.Font = New Font(TotaleImponibileUscita.Font.Name, TotaleImponibileUscita.Font.Size, FontStyle.Bold)

            TotaleIvaUscita.BackColor = Color.WhiteSmoke
            TotaleIvaUscita.Font = New Font(TotaleIvaUscita.Font.Name, TotaleIvaUscita.Font.Size, FontStyle.Regular)
            TotaleUscita.BackColor = Color.WhiteSmoke
            TotaleUscita.Font = New Font(TotaleUscita.Font.Name, TotaleUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.BackColor = Color.WhiteSmoke
            TotaleRitenutaUscita.Font = New Font(TotaleRitenutaUscita.Font.Name, TotaleRitenutaUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.Visible = False
            TotaleRitenutaUscita.Text = ""
            TotaleUscita.Text = ""
            TotaleIvaUscita.Text = ""

            '2 - Uscita  IVA - Ingresso IVA
            TotaleImponibileIngresso.BackColor = TipoDocumentoUscita.BackColor
            TotaleImponibileIngresso.Font = New Font(TotaleImponibileIngresso.Font.Name, TotaleImponibileIngresso.Font.Size, FontStyle.Bold)

            TotaleIvaIngresso.BackColor = Color.WhiteSmoke
            TotaleIvaIngresso.Font = New Font(TotaleIvaIngresso.Font.Name, TotaleIvaIngresso.Font.Size, FontStyle.Regular)
            TotaleIngresso.BackColor = Color.WhiteSmoke
            TotaleIngresso.Font = New Font(TotaleIngresso.Font.Name, TotaleIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.BackColor = Color.WhiteSmoke
            TotaleRitenutaIngresso.Font = New Font(TotaleRitenutaIngresso.Font.Name, TotaleRitenutaIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.Enabled = False
            TotaleRitenutaIngresso.Text = ""
            TotaleIngresso.Text = ""
            TotaleIvaIngresso.Text = ""

            ' Only the background changes here; the quantity boxes keep the font style they
            ' already had, which the other two views set to Regular.
            TotaleQuantitaArticoliUscita.BackColor = TipoDocumentoUscita.BackColor
            TotaleQuantitaArticoliIngresso.BackColor = TipoDocumentoUscita.BackColor
            TotaleQuantitaArticoliUscita.Visible = True
            TotaleQuantitaArticoliIngresso.Visible = True

        End If

        '0 - RECORD ZERO
        If GrigliaUscita.RowCount = 0 Then
            ' This check follows the view blocks so that it can override them: with no outgoing
            ' rows every outgoing box is emptied and returned to the plain style, whatever
            ' highlight was set above.
            TotaleImponibileUscita.Text = ""
            TotaleImponibileUscita.BackColor = Color.WhiteSmoke
            TotaleImponibileUscita.Font = New Font(TotaleImponibileUscita.Font.Name, TotaleImponibileUscita.Font.Size, FontStyle.Regular)
            TotaleUscita.Text = ""
            TotaleUscita.BackColor = Color.WhiteSmoke
            TotaleUscita.Font = New Font(TotaleUscita.Font.Name, TotaleUscita.Font.Size, FontStyle.Regular)
            TotaleRitenutaUscita.Text = ""
            TotaleRitenutaUscita.Visible = False
            TotaleRitenutaUscita.BackColor = Color.WhiteSmoke
            TotaleRitenutaUscita.Font = New Font(TotaleRitenutaUscita.Font.Name, TotaleRitenutaUscita.Font.Size, FontStyle.Regular)
            TotaleIvaUscita.Text = ""
            TotaleIvaUscita.BackColor = Color.WhiteSmoke
            TotaleIvaUscita.Font = New Font(TotaleIvaUscita.Font.Name, TotaleIvaUscita.Font.Size, FontStyle.Regular)
            TotaleQuantitaArticoliUscita.Text = ""
            TotaleQuantitaArticoliUscita.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliUscita.Font = New Font(TotaleQuantitaArticoliUscita.Font.Name, TotaleQuantitaArticoliUscita.Font.Size, FontStyle.Regular)

        End If
        ' The same reset applies to the incoming side; here too the withholding box is disabled
        ' rather than hidden.
        If GrigliaIngresso.RowCount = 0 Then
            TotaleImponibileIngresso.Text = ""
            TotaleImponibileIngresso.BackColor = Color.WhiteSmoke
            TotaleImponibileIngresso.Font = New Font(TotaleImponibileIngresso.Font.Name, TotaleImponibileIngresso.Font.Size, FontStyle.Regular)
            TotaleIngresso.Text = ""
            TotaleIngresso.BackColor = Color.WhiteSmoke
            TotaleIngresso.Font = New Font(TotaleIngresso.Font.Name, TotaleIngresso.Font.Size, FontStyle.Regular)
            TotaleRitenutaIngresso.Text = ""
            TotaleRitenutaIngresso.Enabled = False
            TotaleRitenutaIngresso.BackColor = Color.WhiteSmoke
            TotaleRitenutaIngresso.Font = New Font(TotaleRitenutaIngresso.Font.Name, TotaleRitenutaIngresso.Font.Size, FontStyle.Regular)
            TotaleIvaIngresso.Text = ""
            TotaleIvaIngresso.BackColor = Color.WhiteSmoke
            TotaleIvaIngresso.Font = New Font(TotaleIvaIngresso.Font.Name, TotaleIvaIngresso.Font.Size, FontStyle.Regular)

            TotaleQuantitaArticoliIngresso.Text = ""
            TotaleQuantitaArticoliIngresso.BackColor = Color.WhiteSmoke
            TotaleQuantitaArticoliIngresso.Font = New Font(TotaleQuantitaArticoliIngresso.Font.Name, TotaleQuantitaArticoliIngresso.Font.Size, FontStyle.Regular)

        End If
        ' A visible outgoing withholding box whose text converts to zero is emptied, matching the
        ' blank-for-zero rule of ScriviTotaleStatistiche.
        If TotaleRitenutaUscita.Visible = True Then
            If ConvertiInNumero(TotaleRitenutaUscita.Text) = 0 Then
                TotaleRitenutaUscita.Text = ""
            End If
        End If
    End Sub

#End Region


#End Region

#Region "Aggiorna Griglia"

    ''' <summary>
    ''' Rebuilds the outgoing documents grid in a fixed order: build the query text, fill a DataSet,
    ''' insert fixed columns, bind, then compute the totals with CalcolaTotaliDocumentiUscita.
    ''' </summary>
    Sub AggiornaGrigliaDocumentiUscita()
        Dim StringaCreditoDebito As String
        Dim Stringa As String
        Dim TotDocumento As String

        ' A bound DataGridView does not accept RowCount changes, so the data source is dropped
        ' first. The grid is then brought to one row, its current cell is cleared and all columns
        ' are removed before the new ones are inserted.
        GrigliaUscita.DataSource = Nothing
        GrigliaUscita.RowCount = 1
        GrigliaUscita.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaUscita.ColumnCount = 0
        GrigliaUscita.Refresh()
        ' With automatic columns off, binding shows only the columns inserted below; query fields
        ' without a column stay out of the grid.
        GrigliaUscita.AutoGenerateColumns = False

        ' The multiplier is written into the SQL text. Example: a document whose parameters have
        ' CreaDebito = 1 and CreaCredito = 0, with taxable 100, shows -100 in the credit/debit
        ' view and 100 in any other view.
        If TipoVisualizzazione.Text = "Documenti (che creano credito/debito)" Then
            StringaCreditoDebito = "-1"
        Else
            StringaCreditoDebito = "1"
        End If

        ' Chooses which stored total feeds TotaleDocumentoTMP; the name is pasted into the query
        ' as a field of TabellaDocumenti.
        If VisualizzaTotaleDocumento.Checked Then
            TotDocumento = "TotaleDocumento"
        Else
            TotDocumento = "TotaleDaVisualizzareInCercaDocumenti"
        End If

        ' Only documents whose parameters have DocumentoDaTerzi = 0 are listed. In each amount the
        ' nested IIF returns the field unchanged in every branch except CreaDebito = 1 with
        ' CreaCredito not 1, where it is multiplied by StringaCreditoDebito. A nonzero withholding
        ' is negated, and a zero one becomes an empty string, leaving the cell blank. The result
        ' of QueryGenerale is appended right after the WHERE condition, so it must continue that
        ' clause.
        Stringa = "Select TabellaDocumenti.CodiceDocumento, TabellaDocumenti.TipoDocumento, TabellaDocumenti.NumeroDocumento," +
            " TabellaDocumenti.SerieDocumento, TabellaDocumenti.DataDocumento, TabellaDocumenti.CodiceAnagrafica, " +
            "TabellaDocumenti.RagioneSociale, " +
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti.TotaleImponibile, IIF(TabellaParametriDocumenti.CreaDebito = 1, TabellaDocumenti.TotaleImponibile * " + StringaCreditoDebito + ", IIF(TabellaParametriDocumenti.CreaDebito = 0 and TabellaParametriDocumenti.CreaCredito = 0, TabellaDocumenti.TotaleImponibile, TabellaDocumenti.TotaleImponibile))) as TotaleImponibileTMP, " +
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti.TotaleIva, IIF(TabellaParametriDocumenti.CreaDebito = 1, TabellaDocumenti.TotaleIva * " + StringaCreditoDebito + ", IIF(TabellaParametriDocumenti.CreaDebito = 0 and TabellaParametriDocumenti.CreaCredito = 0, TabellaDocumenti.TotaleIva, TabellaDocumenti.TotaleIva))) as TotaleIvaTMP, " +
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti." + TotDocumento + ", IIF(TabellaParametriDocumenti.CreaDebito = 1, TabellaDocumenti." + TotDocumento + " * " + StringaCreditoDebito + ", IIF(TabellaParametriDocumenti.CreaDebito = 0 and TabellaParametriDocumenti.CreaCredito = 0, TabellaDocumenti." + TotDocumento + ", TabellaDocumenti." + TotDocumento + "))) as TotaleDocumentoTMP, " +
            "IIF(TabellaDocumenti.TotaleRitenuta <> 0, TabellaDocumenti.TotaleRitenuta * -1,'') as TotaleRitenutaTMP " +
            "From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) " +
            "LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica " +
            "WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 0 " + QueryGenerale()
        ' Each non-empty Campo box adds an equality on the matching TabellaAnagrafiche field.
        ' TabellaAnagrafiche is left-joined, so documents without a matching party record pass the
        ' join but drop out once any of these conditions is present.
        If Campo1Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo1 = '" + ConvertiInStringa(Campo1Anagrafiche.Text) + "' "
        End If
        If Campo2Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo2 = '" + ConvertiInStringa(Campo2Anagrafiche.Text) + "' "
        End If
        If Campo3Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo3 = '" + ConvertiInStringa(Campo3Anagrafiche.Text) + "' "
        End If
        If Campo4Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo4 = '" + ConvertiInStringa(Campo4Anagrafiche.Text) + "' "
        End If
        If Campo5Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo5 = '" + ConvertiInStringa(Campo5Anagrafiche.Text) + "' "
        End If
        If Campo6Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo6 = '" + ConvertiInStringa(Campo6Anagrafiche.Text) + "' "
        End If
        If Campo7Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo7 = '" + ConvertiInStringa(Campo7Anagrafiche.Text) + "' "
        End If
        If Campo8Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo8 = '" + ConvertiInStringa(Campo8Anagrafiche.Text) + "' "
        End If
        If Campo9Anagrafiche.Text <> "" Then
            Stringa = Stringa + " and TabellaAnagrafiche.Campo9 = '" + ConvertiInStringa(Campo9Anagrafiche.Text) + "' "
        End If

        If CodiceAgente.Text <> "" Then
            Stringa = Stringa + " and TabellaDocumenti.CodiceAgente = '" + ConvertiInStringa(CodiceAgente.Text) + "'"
        End If
        ' The combo text is compared with the TabellaDocumenti field of the same name.
        If ComboRiferimentoDocumento.Text <> "" Then
            Stringa = Stringa + " and TabellaDocumenti.ComboRiferimentoDocumento = '" + ConvertiInStringa(ComboRiferimentoDocumento.Text) + "' "
        End If
        If CodiceDocumentoUscita.Text <> "" Then
            Stringa = Stringa + " and TabellaDocumenti.CodiceDocumento = '" + ConvertiInStringa(CodiceDocumentoUscita.Text) + "' "
        End If
        ' This is an exact text comparison, while SegnoStatistiche and AggiornaGrigliaIva test the
        ' same view with Contains("credito/debito").
        If TipoVisualizzazione.Text = "Documenti (che creano credito/debito)" Then
            Stringa = Stringa + " and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If
        ' Rows come out by date and then number; sorting is later disabled on every column, so
        ' this is the order on screen.
        Stringa = Stringa + " order by TabellaDocumenti.datadocumento, TabellaDocumenti.numerodocumento "

        ' Translation runs on the finished text, so every condition and the order by must be
        ' appended before it.
        If g_ArchivioinCloud = True Then
            Stringa = TraduciQueryPerSQL(Stringa)
        End If

        ' Any exception in the fill or the column setup is shown in a message box. The method then
        ' carries on after the Try, so hiding, scrolling and totals run on whatever columns were
        ' inserted.
        Try
            Dim dtsSource As DataSet = New DataSet
            Dim dtaSource As OleDbDataAdapter = New OleDbDataAdapter(Stringa, ConnessioneDB)
            dtaSource.Fill(dtsSource, "TabellaDocumenti")

            Dim ColonnaIndice As New DataGridViewTextBoxColumn
            Dim ColonnaCodiceDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaDataDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaCodice As New DataGridViewTextBoxColumn
            Dim ColonnaNumeroDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaSerieDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaTipoDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaRagioneSociale As New DataGridViewTextBoxColumn
            Dim ColonnaTotaleImponibile As New DataGridViewTextBoxColumn
            Dim ColonnaTotIva As New DataGridViewTextBoxColumn
            Dim ColonnaTotDocumento As New DataGridViewTextBoxColumn
            Dim ColonnaTotRitenuta As New DataGridViewTextBoxColumn

            ' Column 0 is hidden after binding; placing it first puts the amount columns at
            ' indices 8 to 11.
            ColonnaIndice.DataPropertyName = "Indice"
            ColonnaIndice.HeaderText = "Indice"
            ColonnaIndice.Name = "Indice"

            Dim Contatore As Integer = 1

            ColonnaCodiceDocumento.DataPropertyName = "CodiceDocumento"
            ColonnaCodiceDocumento.HeaderText = "Cod."
            ColonnaCodiceDocumento.Name = "CodiceDocumento"
            ColonnaCodiceDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaCodiceDocumento.DefaultCellStyle.SelectionBackColor = Color.White
            ColonnaCodiceDocumento.Width = 50

            ColonnaTipoDocumento.DataPropertyName = "TipoDocumento"
            ColonnaTipoDocumento.HeaderText = "Documento"
            ColonnaTipoDocumento.Name = "TipoDocumento"
            ColonnaTipoDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaTipoDocumento.DefaultCellStyle.SelectionBackColor = Color.White

            ColonnaTipoDocumento.Width = 150

            ColonnaNumeroDocumento.DataPropertyName = "NumeroDocumento"
            ColonnaNumeroDocumento.HeaderText = "N°"
            ColonnaNumeroDocumento.Name = "NumeroDocumento"
            ColonnaNumeroDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaNumeroDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaNumeroDocumento.DefaultCellStyle.SelectionBackColor = Color.White
            ColonnaNumeroDocumento.Width = 40

            ColonnaSerieDocumento.DataPropertyName = "SerieDocumento"
            ColonnaSerieDocumento.HeaderText = "S."
            ColonnaSerieDocumento.Name = "SerieDocumento"
            ColonnaSerieDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaSerieDocumento.DefaultCellStyle.SelectionBackColor = Color.White
            ColonnaSerieDocumento.Width = 30

            ColonnaDataDocumento.DataPropertyName = "DataDocumento"
            ColonnaDataDocumento.HeaderText = "Data"
            ColonnaDataDocumento.Name = "DataDocumento"
            ColonnaDataDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaDataDocumento.DefaultCellStyle.BackColor = Color.White
            ColonnaDataDocumento.DefaultCellStyle.SelectionBackColor = Color.White
            ColonnaDataDocumento.Width = 70

            ColonnaCodice.DataPropertyName = "CodiceAnagrafica"
            ColonnaCodice.HeaderText = "Codice"
            ColonnaCodice.Name = "CodiceAnagrafica"
            ColonnaCodice.Width = 60

            ColonnaRagioneSociale.DataPropertyName = "RagioneSociale"
            ColonnaRagioneSociale.HeaderText = "Ragione Sociale"
            ColonnaRagioneSociale.Name = "RagioneSociale"
            ColonnaRagioneSociale.Width = 240
            ' Fill mode lets Ragione Sociale take the width left over by the fixed-width columns.
            ColonnaRagioneSociale.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ColonnaTotaleImponibile.DataPropertyName = "TotaleImponibileTMP"
            ColonnaTotaleImponibile.HeaderText = "Imponibile"
            ColonnaTotaleImponibile.Name = "TotaleImponibileTMP"
            ColonnaTotaleImponibile.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotaleImponibile.DefaultCellStyle.Format = g_FormatoValuta
            ColonnaTotaleImponibile.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTotaleImponibile.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            ColonnaTotaleImponibile.Width = 100

            ColonnaTotIva.DataPropertyName = "TotaleIvaTMP"
            ColonnaTotIva.HeaderText = "Iva"
            ColonnaTotIva.Name = "TotaleIvaTMP"
            ColonnaTotIva.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotIva.DefaultCellStyle.Format = g_FormatoValuta
            ColonnaTotIva.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTotIva.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            ColonnaTotIva.Width = 70

            ColonnaTotDocumento.DataPropertyName = "TotaleDocumentoTMP"
            ColonnaTotDocumento.HeaderText = "Totale"
            ColonnaTotDocumento.Name = "TotaleDocumentoTMP"
            ColonnaTotDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotDocumento.DefaultCellStyle.Format = g_FormatoValuta
            ' The total column uses the same colour that AggiornaCampiTotali gives the highlighted
            ' total box.
            ColonnaTotDocumento.DefaultCellStyle.BackColor = TipoDocumentoUscita.BackColor
            ColonnaTotDocumento.DefaultCellStyle.SelectionBackColor = TipoDocumentoUscita.BackColor
            ColonnaTotDocumento.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColonnaTotDocumento.Width = 100

            ColonnaTotRitenuta.DataPropertyName = "TotaleRitenutaTMP"
            ColonnaTotRitenuta.HeaderText = "Ritenuta"
            ColonnaTotRitenuta.Name = "TotaleRitenutaTMP"
            ColonnaTotRitenuta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotRitenuta.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTotRitenuta.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            ColonnaTotRitenuta.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            ColonnaTotRitenuta.Width = 60
            ColonnaTotRitenuta.DefaultCellStyle.Format = g_FormatoValuta

            ' The insert positions fix the cell indices read by CalcolaTotaliDocumentiUscita (8
            ' taxable, 9 VAT, 10 total, 11 withholding); moving a column here means updating those
            ' indices.
            GrigliaUscita.Columns.Insert(0, ColonnaIndice)
            GrigliaUscita.Columns.Insert(1, ColonnaCodiceDocumento)
            GrigliaUscita.Columns.Insert(2, ColonnaTipoDocumento)
            GrigliaUscita.Columns.Insert(3, ColonnaNumeroDocumento)
            GrigliaUscita.Columns.Insert(4, ColonnaSerieDocumento)
            GrigliaUscita.Columns.Insert(5, ColonnaDataDocumento)
            GrigliaUscita.Columns.Insert(6, ColonnaCodice)
            GrigliaUscita.Columns.Insert(7, ColonnaRagioneSociale)
            GrigliaUscita.Columns.Insert(8, ColonnaTotaleImponibile)
            GrigliaUscita.Columns.Insert(9, ColonnaTotIva)
            GrigliaUscita.Columns.Insert(10, ColonnaTotDocumento)
            ' Without withholding documents, column 11 is not added. CalcolaTotaliDocumentiUscita
            ' skips that index under the same flag, and SommaColonnaStatistiche returns 0 for a
            ' missing column anyway.
            If EsistenzaDocumentiConRitenutaTMP = True Then
                GrigliaUscita.Columns.Insert(11, ColonnaTotRitenuta)
            End If

            ' Binding happens after all columns exist, so each DataPropertyName links its column
            ' to the query field of that name.
            GrigliaUscita.DataSource = dtsSource.Tables("TabellaDocumenti").DefaultView

        Catch es As Exception
            MessageBox.Show(es.Message)

        Finally

        End Try

        ' The guard is needed because a failure inside the Try can leave the grid with no columns.
        If GrigliaUscita.ColumnCount > 0 Then GrigliaUscita.Columns(0).Visible = False
        GrigliaUscita.PerformLayout() ' Mono: the Ragione Sociale fill column is sized again only on a layout

        Dim iColIndex As Integer
        ' No column can be sorted from its header, so the query order stays.
        For iColIndex = 0 To GrigliaUscita.ColumnCount - 1
            GrigliaUscita.Columns(iColIndex).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        GrigliaUscita.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[False]

        ' Rows are resized to their content. With more than two rows the grid scrolls to bring the
        ' end of the list into view; for example, 30 rows set the first displayed row to index 28.
        GrigliaUscita.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells)
        If GrigliaUscita.RowCount > 2 Then
            GrigliaUscita.FirstDisplayedScrollingRowIndex = GrigliaUscita.RowCount - 2
        End If

        ' Totals are read back from the bound cells, so they match the rows and signs shown.
        CalcolaTotaliDocumentiUscita()

        TotaleRecordUscita.Visible = True
        ' The label shows the grid's RowCount as it stands after binding.
        TotaleRecordUscita.Text = "... visualizzati: " & GrigliaUscita.RowCount

        GrigliaUscita.Visible = True
        GrigliaUscita.ClearSelection()
    End Sub

#End Region

#Region "Griglie e totali (ingresso, iva, articoli)"

    ''' <summary>
    ''' Appends to Sql the filters shown on screen, as "?" conditions whose values go into Comando in
    ''' the same order. Ingresso picks the incoming side (date field DataRiferimento and the incoming
    ''' document code); Articoli adds the article fields and the warehouse.
    ''' </summary>
    Private Function AggiungiFiltriStatistiche(ByVal Sql As String, ByVal Comando As OleDbCommand, ByVal Ingresso As Boolean, ByVal Articoli As Boolean, ByVal ConAgente As Boolean) As String
        ' IIf returns Object, and the chosen field name is converted to String. Incoming documents
        ' are dated by DataRiferimento, outgoing ones by DataDocumento.
        Dim CampoData As String = IIf(Ingresso, "TabellaDocumenti.DataRiferimento", "TabellaDocumenti.DataDocumento")
        ' OleDb binds "?" markers by position, so each condition appended to Sql is followed by
        ' exactly one parameter, in the same order. Callers add their own "?" conditions only
        ' after this call, which keeps the pairs aligned.
        If CodiceAnagrafica.Text <> "" Then
            Sql &= " and TabellaDocumenti.CodiceAnagrafica = ? "
            Comando.Parameters.AddWithValue("?", CodiceAnagrafica.Text)
        End If
        ' Dates are bound as OleDbType.Date values rather than text. A box whose text IsDateCris
        ' rejects adds no condition, so an empty or invalid Dal leaves the range open at that end.
        If IsDateCris(Dal.Text) Then
            Sql &= " and " & CampoData & " >= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Dal.Text)
        End If
        If IsDateCris(Al.Text) Then
            Sql &= " and " & CampoData & " <= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Al.Text)
        End If
        ' Index c maps to field number c + 1: Campo3Anagrafiche, at c = 2, gives " and
        ' TabellaAnagrafiche.Campo3 = ? ".
        Dim CampiAnagrafiche() As ComboBox = {Campo1Anagrafiche, Campo2Anagrafiche, Campo3Anagrafiche, Campo4Anagrafiche, Campo5Anagrafiche, Campo6Anagrafiche, Campo7Anagrafiche, Campo8Anagrafiche, Campo9Anagrafiche}
        For c As Integer = 0 To CampiAnagrafiche.Length - 1
            If CampiAnagrafiche(c).Text <> "" Then
                Sql &= " and TabellaAnagrafiche.Campo" & (c + 1) & " = ? "
                Comando.Parameters.AddWithValue("?", CampiAnagrafiche(c).Text)
            End If
        Next
        ' The VAT summary passes ConAgente = False, so the agent box does not filter it.
        If ConAgente And CodiceAgente.Text <> "" Then
            Sql &= " and TabellaDocumenti.CodiceAgente = ? "
            Comando.Parameters.AddWithValue("?", CodiceAgente.Text)
        End If
        ' The document code box is picked by side: CodiceDocumentoIngresso for incoming,
        ' CodiceDocumentoUscita for outgoing.
        If Ingresso Then
            If CodiceDocumentoIngresso.Text <> "" Then
                Sql &= " and TabellaDocumenti.CodiceDocumento = ? "
                Comando.Parameters.AddWithValue("?", CodiceDocumentoIngresso.Text)
            End If
        Else
            If CodiceDocumentoUscita.Text <> "" Then
                Sql &= " and TabellaDocumenti.CodiceDocumento = ? "
                Comando.Parameters.AddWithValue("?", CodiceDocumentoUscita.Text)
            End If
        End If
        ' Article filters reference TabellaArticoli and TabellaRighe, so Articoli must be True
        ' only for queries that join both, as AggiornaGrigliaArticoli does. A CodiceMagazzino of
        ' "Tutti" or empty adds no warehouse condition.
        If Articoli Then
            Dim CampiArticoli() As ComboBox = {Campo1, Campo2, Campo3, Campo4, Campo5}
            For c As Integer = 0 To CampiArticoli.Length - 1
                If CampiArticoli(c).Text <> "" Then
                    Sql &= " and TabellaArticoli.Campo" & (c + 1) & " = ? "
                    Comando.Parameters.AddWithValue("?", CampiArticoli(c).Text)
                End If
            Next
            If CodiceMagazzino.Text <> "Tutti" And CodiceMagazzino.Text <> "" Then
                Sql &= " and TabellaRighe.CodiceMagazzino = ? "
                Comando.Parameters.AddWithValue("?", CodiceMagazzino.Text)
            End If
        End If
        Return Sql
    End Function

    ''' <summary>
    ''' Runs Sql with the parameters of Comando and shows the result in Griglia with the given
    ''' columns (field, header, format, width); the first column is 0 and may be hidden.
    ''' </summary>
    Private Sub RiempiGrigliaStatistiche(ByVal Griglia As DataGridView, ByVal Sql As String, ByVal Comando As OleDbCommand, ByVal Colonne(,) As String, ByVal NascondiPrima As Boolean)
        ' The reset follows the same order as in AggiornaGrigliaDocumentiUscita: unbind, shrink to
        ' one row, clear the current cell, then drop every column.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1 : Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        Griglia.AutoGenerateColumns = False

        ' Translation is applied to the complete text, after the caller has appended all filters,
        ' the group by and the order by.
        If g_ArchivioinCloud = True Then Sql = TraduciQueryPerSQL(Sql)

        Try
            ' Comando already carries the parameters added by AggiungiFiltriStatistiche and by the
            ' caller. Only the text and the connection are set here, and the adapter uses it as
            ' its select command.
            Comando.CommandText = Sql
            Comando.Connection = ConnessioneDB
            Dim dtsSource As New DataSet
            Dim dtaSource As New OleDbDataAdapter(Comando)
            dtaSource.Fill(dtsSource, "Statistiche")

            ' Each row of Colonne holds field, header, format and width. A non-empty format also
            ' right-aligns and shades the column, and a width of "0" makes it a fill column.
            ' Example: {"SommaIva", "Iva", g_FormatoValuta, "0"} gives a right-aligned, shaded
            ' fill column, while {"Codice", "Codice Iva", "", "90"} gives a plain 90-pixel one.
            For c As Integer = 0 To Colonne.GetLength(0) - 1
                Dim Colonna As New DataGridViewTextBoxColumn
                Colonna.DataPropertyName = Colonne(c, 0)
                Colonna.Name = Colonne(c, 0)
                Colonna.HeaderText = Colonne(c, 1)
                If Colonne(c, 2) <> "" Then
                    Colonna.DefaultCellStyle.Format = Colonne(c, 2)
                    Colonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Colonna.DefaultCellStyle.BackColor = Color.WhiteSmoke
                End If
                If Val(Colonne(c, 3)) = 0 Then
                    Colonna.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Else
                    Colonna.Width = Val(Colonne(c, 3))
                End If
                Colonna.SortMode = DataGridViewColumnSortMode.NotSortable
                ' Inserting at c makes the grid cell index equal to the row index in Colonne,
                ' which the CalcolaTotali methods rely on.
                Griglia.Columns.Insert(c, Colonna)
            Next

            Griglia.DataSource = dtsSource.Tables("Statistiche").DefaultView
        Catch es As Exception
            MessageBox.Show(es.Message)
        End Try

        ' Of the callers here, only the incoming documents grid passes True, hiding its Indice
        ' column.
        If NascondiPrima And Griglia.ColumnCount > 0 Then Griglia.Columns(0).Visible = False
        Griglia.PerformLayout() ' Mono: the fill column is sized again only on a layout
        Griglia.Visible = True
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' Adds up one column of a grid (its numbers as shown).
    ''' </summary>
    Private Function SommaColonnaStatistiche(ByVal Griglia As DataGridView, ByVal Colonna As Integer) As Double
        Dim Somma As Double = 0
        ' A column index past the last column gives 0 at once instead of failing on Cells.
        If Colonna >= Griglia.ColumnCount Then Return 0
        ' Cells holding Nothing or DBNull are skipped, and the rest go through CStr and
        ' ConvertiInNumero. Example: 100, DBNull and -40 add up to 60.
        For r As Integer = 0 To Griglia.RowCount - 1
            If Not IsNothing(Griglia.Rows(r).Cells(Colonna).Value) AndAlso Not IsDBNull(Griglia.Rows(r).Cells(Colonna).Value) Then
                Somma += ConvertiInNumero(CStr(Griglia.Rows(r).Cells(Colonna).Value))
            End If
        Next
        Return Somma
    End Function

    ''' <summary>
    ''' Shows a total in its box, blank when zero.
    ''' </summary>
    Private Sub ScriviTotaleStatistiche(ByVal Casella As Control, ByVal Valore As Double, ByVal Decimali As Integer)
        ' Zero gives an empty box rather than a formatted 0. Other values are formatted with
        ' Decimali decimals; for example, 1234.5 with 2 shows two decimal digits, with separators
        ' from the regional settings.
        If Valore = 0 Then Casella.Text = "" Else Casella.Text = FormatNumber(Valore, Decimali)
    End Sub

    ''' <summary>
    ''' Sign applied to credit notes when the view keeps only the documents that create a credit or
    ''' a debit, as in AggiornaGrigliaDocumentiUscita.
    ''' </summary>
    Private Function SegnoStatistiche() As String
        ' The multiplier is returned as text because callers paste it into SQL.
        If TipoVisualizzazione.Text.Contains("credito/debito") Then Return "-1" Else Return "1"
    End Function

    ''' <summary>
    ''' The cell indices follow the insert positions in AggiornaGrigliaDocumentiUscita.
    ''' </summary>
    Sub CalcolaTotaliDocumentiUscita()
        ' Cells 8 to 11 of the outgoing grid: taxable amount, VAT, total, withholding.
        ScriviTotaleStatistiche(TotaleImponibileUscita, SommaColonnaStatistiche(GrigliaUscita, 8), g_DecimaliValuta)
        ScriviTotaleStatistiche(TotaleIvaUscita, SommaColonnaStatistiche(GrigliaUscita, 9), g_DecimaliValuta)
        ScriviTotaleStatistiche(TotaleUscita, SommaColonnaStatistiche(GrigliaUscita, 10), g_DecimaliValuta)
        If EsistenzaDocumentiConRitenutaTMP Then
            ScriviTotaleStatistiche(TotaleRitenutaUscita, SommaColonnaStatistiche(GrigliaUscita, 11), g_DecimaliValuta)
        Else
            TotaleRitenutaUscita.Text = ""
        End If
        ' The documents view has no quantity total, so the box is emptied.
        TotaleQuantitaArticoliUscita.Text = ""
    End Sub

    Sub AggiornaGrigliaDocumentiIngresso()
        ' Rebuilds the incoming documents grid with parameters. NumeroDocumento and SerieDocumento
        ' are joined into one NumeroSerie text, dates come from DataRiferimento, and the sign
        ' applies to documents with CreaCredito = 1. Example: in the credit/debit view an incoming
        ' document with CreaCredito = 1 and taxable 50 shows -50. Withholding is negated for every
        ' row, so a zero withholding shows as 0 rather than blank.
        Dim Comando As New OleDbCommand
        Dim Segno As String = SegnoStatistiche()
        Dim TotDocumento As String = IIf(VisualizzaTotaleDocumento.Checked, "TotaleDocumento", "TotaleDaVisualizzareInCercaDocumenti")

        Dim Sql As String = "Select TabellaDocumenti.Indice, TabellaDocumenti.TipoDocumento, " &
            "TabellaDocumenti.NumeroDocumento & TabellaDocumenti.SerieDocumento as NumeroSerie, TabellaDocumenti.DataRiferimento, " &
            "TabellaDocumenti.CodiceAnagrafica, TabellaDocumenti.RagioneSociale, " &
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti.TotaleImponibile * " & Segno & ", TabellaDocumenti.TotaleImponibile) as TotaleImponibileTMP, " &
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti.TotaleIva * " & Segno & ", TabellaDocumenti.TotaleIva) as TotaleIvaTMP, " &
            "IIF(TabellaParametriDocumenti.CreaCredito = 1, TabellaDocumenti." & TotDocumento & " * " & Segno & ", TabellaDocumenti." & TotDocumento & ") as TotaleDocumentoTMP, " &
            "TabellaDocumenti.TotaleRitenuta * -1 as TotaleRitenutaTMP " &
            "From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) " &
            "LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica " &
            "WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 1 "
        ' ComboRiferimentoDocumento is appended after the shared filters, so its parameter follows
        ' theirs, in the same order as its "?".
        Sql = AggiungiFiltriStatistiche(Sql, Comando, True, False, True)
        If ComboRiferimentoDocumento.Text <> "" Then
            Sql &= " and TabellaDocumenti.ComboRiferimentoDocumento = ? "
            Comando.Parameters.AddWithValue("?", ComboRiferimentoDocumento.Text)
        End If
        ' This is the same exact text test as on the outgoing side.
        If TipoVisualizzazione.Text = "Documenti (che creano credito/debito)" Then
            Sql &= " and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If
        Sql &= " order by TabellaDocumenti.DataRiferimento, TabellaDocumenti.NumeroDocumento "

        ' Cells 1 to 5 make the description of the print, 6 to 9 are the amounts (PreparaStampaIngresso).
        Dim Colonne(,) As String = {{"Indice", "Indice", "", "40"}, {"TipoDocumento", "Documento", "", "150"}, {"NumeroSerie", "N°", "", "60"},
            {"DataRiferimento", "Data", "", "80"}, {"CodiceAnagrafica", "Codice", "", "60"}, {"RagioneSociale", "Ragione Sociale", "", "0"},
            {"TotaleImponibileTMP", "Imponibile", g_FormatoValuta, "100"}, {"TotaleIvaTMP", "Iva", g_FormatoValuta, "70"},
            {"TotaleDocumentoTMP", "Totale", g_FormatoValuta, "100"}, {"TotaleRitenutaTMP", "Ritenuta", g_FormatoValuta, "60"}}
        ' True hides column 0, the document Indice.
        RiempiGrigliaStatistiche(GrigliaIngresso, Sql, Comando, Colonne, True)
        ' The withholding column is kept but hidden when the flag is off, so the amount columns
        ' keep indices 6 to 9 for CalcolaTotaliDocumentiIngresso.
        If Not EsistenzaDocumentiConRitenutaTMP And GrigliaIngresso.ColumnCount > 9 Then GrigliaIngresso.Columns(9).Visible = False
        GrigliaIngresso.PerformLayout() ' Mono: the Ragione Sociale fill column is sized again only on a layout

        ' Totals are read from the bound cells after the grid is filled.
        CalcolaTotaliDocumentiIngresso()
        TotaleRecordIngresso.Visible = True
        TotaleRecordIngresso.Text = "... visualizzati: " & GrigliaIngresso.RowCount
    End Sub

    Sub CalcolaTotaliDocumentiIngresso()
        ' Index 6 is taxable, 7 VAT, 8 total and 9 withholding, following the order of Colonne in
        ' AggiornaGrigliaDocumentiIngresso.
        ScriviTotaleStatistiche(TotaleImponibileIngresso, SommaColonnaStatistiche(GrigliaIngresso, 6), g_DecimaliValuta)
        ScriviTotaleStatistiche(TotaleIvaIngresso, SommaColonnaStatistiche(GrigliaIngresso, 7), g_DecimaliValuta)
        ScriviTotaleStatistiche(TotaleIngresso, SommaColonnaStatistiche(GrigliaIngresso, 8), g_DecimaliValuta)
        If EsistenzaDocumentiConRitenutaTMP Then
            ScriviTotaleStatistiche(TotaleRitenutaIngresso, SommaColonnaStatistiche(GrigliaIngresso, 9), g_DecimaliValuta)
        Else
            TotaleRitenutaIngresso.Text = ""
        End If
        ' The documents view has no quantity total on the incoming side either.
        TotaleQuantitaArticoliIngresso.Text = ""
    End Sub

    ''' <summary>
    ''' VAT summary of one side: one row per VAT code with rate, taxable amount, VAT and total, from
    ''' TabellaIvaDelDocumento of the documents that pass the filters.
    ''' </summary>
    Private Sub AggiornaGrigliaIva(ByVal Griglia As DataGridView, ByVal Ingresso As Boolean)
        Dim Comando As New OleDbCommand
        Dim Segno As String = SegnoStatistiche()
        ' Credit notes: outgoing ones create a debit, incoming ones a credit.
        Dim CampoNota As String = IIf(Ingresso, "TabellaParametriDocumenti.CreaCredito", "TabellaParametriDocumenti.CreaDebito")
        ' The query returns one row per VAT code and rate pair. The sign applies to each
        ' TabellaIvaDelDocumento row whose document has the CampoNota flag at 1. Example, outgoing
        ' side in the credit/debit view: a 100 + 22 row and a 40 + 8.8 row under the same code,
        ' the second from a document with CreaDebito = 1, give 60, 13.2 and 73.2.
        Dim Sql As String = "Select TabellaIvaDelDocumento.Codice, TabellaIvaDelDocumento.Valore, " &
            "Sum(IIF(" & CampoNota & " = 1, TabellaIvaDelDocumento.Imponibile * " & Segno & ", TabellaIvaDelDocumento.Imponibile)) as SommaImponibile, " &
            "Sum(IIF(" & CampoNota & " = 1, TabellaIvaDelDocumento.Importo * " & Segno & ", TabellaIvaDelDocumento.Importo)) as SommaIva, " &
            "Sum(IIF(" & CampoNota & " = 1, (TabellaIvaDelDocumento.Imponibile + TabellaIvaDelDocumento.Importo) * " & Segno & ", TabellaIvaDelDocumento.Imponibile + TabellaIvaDelDocumento.Importo)) as SommaTotale " &
            "From ((TabellaIvaDelDocumento INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaIvaDelDocumento.IndiceDocumento) " &
            "INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) " &
            "LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDocumenti.CodiceAnagrafica " &
            "WHERE TabellaParametriDocumenti.DocumentoDaTerzi = " & IIf(Ingresso, "1", "0") & " "
        ' Agent and article filters are both off here; the date field follows the side.
        Sql = AggiungiFiltriStatistiche(Sql, Comando, Ingresso, False, False)
        If TipoVisualizzazione.Text.Contains("credito/debito") Then
            Sql &= " and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If
        ' Grouping by both code and rate means a code recorded with two rates yields two rows.
        Sql &= " group by TabellaIvaDelDocumento.Codice, TabellaIvaDelDocumento.Valore order by TabellaIvaDelDocumento.Valore, TabellaIvaDelDocumento.Codice "

        ' The amount columns are at indices 2, 3 and 4, which CalcolaTotaliIvaUscita and
        ' CalcolaTotaliIvaIngresso read; no column is hidden.
        Dim Colonne(,) As String = {{"Codice", "Codice Iva", "", "90"}, {"Valore", "Aliquota %", "", "90"},
            {"SommaImponibile", "Imponibile", g_FormatoValuta, "0"}, {"SommaIva", "Iva", g_FormatoValuta, "0"}, {"SommaTotale", "Totale", g_FormatoValuta, "0"}}
        RiempiGrigliaStatistiche(Griglia, Sql, Comando, Colonne, False)
    End Sub

    Sub AggiornaGrigliaIvaUscita()
        ' Outgoing VAT summary: the outgoing grid with the outgoing date field and document code
        ' box.
        AggiornaGrigliaIva(GrigliaUscita, False)
    End Sub

    Sub AggiornaGrigliaIvaIngresso()
        ' Incoming VAT summary: the incoming grid, filtered on DataRiferimento and
        ' CodiceDocumentoIngresso.
        AggiornaGrigliaIva(GrigliaIngresso, True)
    End Sub

    Sub CalcolaTotaliIvaUscita()
        ' Indices 2 to 4 of the VAT summary grid; withholding and quantity have no column there
        ' and are emptied.
        ScriviTotaleStatistiche(TotaleImponibileUscita, SommaColonnaStatistiche(GrigliaUscita, 2), g_DecimaliValuta)
        ScriviTotaleStatistiche(TotaleIvaUscita, SommaColonnaStatistiche(GrigliaUscita, 3), g_DecimaliValuta)
        ScriviTotaleStatistiche(TotaleUscita, SommaColonnaStatistiche(GrigliaUscita, 4), g_DecimaliValuta)
        TotaleRitenutaUscita.Text = ""
        TotaleQuantitaArticoliUscita.Text = ""
    End Sub

    Sub CalcolaTotaliIvaIngresso()
        ' These are the same indices as on the outgoing side, read from the incoming grid.
        ScriviTotaleStatistiche(TotaleImponibileIngresso, SommaColonnaStatistiche(GrigliaIngresso, 2), g_DecimaliValuta)
        ScriviTotaleStatistiche(TotaleIvaIngresso, SommaColonnaStatistiche(GrigliaIngresso, 3), g_DecimaliValuta)
        ScriviTotaleStatistiche(TotaleIngresso, SommaColonnaStatistiche(GrigliaIngresso, 4), g_DecimaliValuta)
        TotaleRitenutaIngresso.Text = ""
        TotaleQuantitaArticoliIngresso.Text = ""
    End Sub

    ''' <summary>
    ''' Articles of one side: code, description, quantity and taxable amount of the article rows,
    ''' with the same row rules as CalcolaTotaliArticoliIngresso; "solo movimentati" keeps the
    ''' document types that move the warehouse.
    ''' </summary>
    Private Sub AggiornaGrigliaArticoli(ByVal Griglia As DataGridView, ByVal Ingresso As Boolean)
        Dim Comando As New OleDbCommand
        ' Totals are computed per article code. Only rows with Articolo = 1 and a non-negative
        ' unit price count, and quantities and taxable amounts are summed with no sign applied.
        ' The parameters join uses TabellaRighe.CodiceDocumento and the party join uses
        ' TabellaRighe.CodiceAnagrafica, so the row's own values decide document type and party.
        Dim Sql As String = "Select TabellaRighe.Codice, TabellaArticoli.Descrizione, Sum(TabellaRighe.Qta) as SommaDiQta, Sum(TabellaRighe.Imponibile) as SommaDiTotale " &
            "From (((TabellaRighe INNER JOIN TabellaArticoli ON TabellaArticoli.Codice = TabellaRighe.Codice) " &
            "INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaRighe.IndiceDocumento) " &
            "INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaRighe.CodiceDocumento) " &
            "LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaRighe.CodiceAnagrafica " &
            "WHERE TabellaParametriDocumenti.DocumentoDaTerzi = " & IIf(Ingresso, "1", "0") & " and TabellaRighe.Articolo = 1 and TabellaRighe.PrezzoUnitario >= 0 "
        ' Any view other than exactly "Articoli (tutti)" keeps only the document types that load
        ' the warehouse (incoming) or unload it (outgoing).
        If TipoVisualizzazione.Text <> "Articoli (tutti)" Then
            Sql &= IIf(Ingresso, " and TabellaParametriDocumenti.CaricaMagazzino = 1 ", " and TabellaParametriDocumenti.ScaricaMagazzino = 1 ")
        End If
        ' Both the article filters and the agent filter apply here.
        Sql = AggiungiFiltriStatistiche(Sql, Comando, Ingresso, True, True)
        Sql &= " group by TabellaRighe.Codice, TabellaArticoli.Descrizione "
        ' The sums are repeated in the order by. Any text not listed falls back to ordering by
        ' article code. Example: "Ordina per quantità decrescente" puts the largest summed
        ' quantity first.
        Select Case OrdinamentoArticoli.Text
            Case "Ordina per descrizione" : Sql &= " order by TabellaArticoli.Descrizione "
            Case "Ordina per prezzo crescente" : Sql &= " order by Sum(TabellaRighe.Imponibile) "
            Case "Ordina per prezzo decrescente" : Sql &= " order by Sum(TabellaRighe.Imponibile) DESC "
            Case "Ordina per quantità crescente" : Sql &= " order by Sum(TabellaRighe.Qta) "
            Case "Ordina per quantità decrescente" : Sql &= " order by Sum(TabellaRighe.Qta) DESC "
            Case Else : Sql &= " order by TabellaRighe.Codice "
        End Select

        ' Quantity at index 2 uses g_FormatoQta and taxable at index 3 uses the currency format;
        ' CalcolaTotaliArticoliUscita reads those indices.
        Dim Colonne(,) As String = {{"Codice", "Codice", "", "120"}, {"Descrizione", "Descrizione", "", "0"},
            {"SommaDiQta", "Quantità", g_FormatoQta, "100"}, {"SommaDiTotale", "Imponibile", g_FormatoValuta, "110"}}
        RiempiGrigliaStatistiche(Griglia, Sql, Comando, Colonne, False)
    End Sub

    Sub AggiornaGrigliaArticoliUscita()
        ' Outgoing articles: rows of documents with DocumentoDaTerzi = 0, filtered on
        ' DataDocumento.
        AggiornaGrigliaArticoli(GrigliaUscita, False)
    End Sub

    Sub AggiornaGrigliaArticoliIngresso()
        ' Incoming articles: rows of documents with DocumentoDaTerzi = 1, filtered on
        ' DataRiferimento.
        AggiornaGrigliaArticoli(GrigliaIngresso, True)
    End Sub

    Sub CalcolaTotaliArticoliUscita()
        ' The quantity total uses g_DecimaliQta and the taxable total the currency decimals. VAT,
        ' total and withholding boxes are emptied because the article grid has no such columns.
        ScriviTotaleStatistiche(TotaleQuantitaArticoliUscita, SommaColonnaStatistiche(GrigliaUscita, 2), g_DecimaliQta)
        ScriviTotaleStatistiche(TotaleImponibileUscita, SommaColonnaStatistiche(GrigliaUscita, 3), g_DecimaliValuta)
        TotaleIvaUscita.Text = ""
        TotaleUscita.Text = ""
        TotaleRitenutaUscita.Text = ""
    End Sub

#End Region

End Class
