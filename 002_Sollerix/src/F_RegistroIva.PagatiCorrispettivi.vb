' Fills the form's VAT register grid Griglia with three kinds of rows read through ConnessioneDB:
' payments on deferred-VAT sales, payments on deferred-VAT purchases, and fee (Corrispettivo)
' entries from TabellaLiquidazioneIva. Each routine builds its SQL in the shared g_Comando from
' the form's period and sort controls, translates it when g_ArchivioinCloud is set, and reads the
' result. It adds one grey caption row before the first record and then one grid row per record.
' For payments, the VAT shown is the document's VAT scaled by the share of the document total that
' the payment covers. All routines add into running totals (TotaleADebitoTMP, TotaleACreditoTMP,
' the *TMP subtotals and the g_Iva... globals) without resetting them, so the caller sets their
' starting values and each routine should run once per fill to avoid counting twice.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks


Partial Public Class F_RegistroIva
    Inherits System.Windows.Forms.Form

    '*******************************************************************************
    'Variabile per la memorizzazione del totale iva.
    '*******************************************************************************


    '*******************************************************************************
    'Procedura che permette di inserire i pagamenti relativi alle vendite.
    '*******************************************************************************
    Public Sub InserisciVenditePagate()
        Dim VenditeCorrispettiviDiff As New OleDbCommand
        Dim VenditePagate As New OleDbCommand
        Dim RisultatoVenditePagate As OleDbDataReader
        Dim Riferimento As String
        ' IvaDestinata holds the VAT due for one payment, rounded to two decimals. It is written
        ' to cells 5 and 7 and added to the three totals at the end of the loop.
        Dim IvaDestinata As Double
        Dim ImportoVenduto As Double
        Dim AliquotaIva As String
        Dim AliquotaIvaTMP As Double
        Dim ImportoPagato As String
        Dim RigaDidascalia As Boolean

        ' RigaDidascalia starts False so the caption row is added once, just before the first
        ' payment row. It is never added when the query returns nothing.
        RigaDidascalia = False

        '*******************************************************************************
        'Pagamenti legati a vendite fatte con esigibilita iva ad esigibilità differita.
        '*******************************************************************************
        g_Comando = "Select * FROM (TabellaScadenze INNER JOIN TabellaPagamentiScadenza ON TabellaPagamentiScadenza.IndiceAssociatoScadenza = TabellaScadenze.Indice) " & _
                    " INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaScadenze.IndiceDocumentoAssociato " & _
                    " where TabellaScadenze.EsigibilitaIva = 'Differita' " & _
                    "and TabellaScadenze.RegistroIva = 'Vendita' " & _
                    "and not isnull(TabellaScadenze.Avere) " & _
                    "and Year(TabellaPagamentiScadenza.DataPagamento) = " & Val(Anno.Text) & " "


        ' The base query joins each due-date entry to its payments and to its document. It keeps
        ' deferred-VAT sale entries with a non-null Avere, limited to payments in year
        ' Val(Anno.Text). Val turns non-numeric text into 0, which matches no payment year.
        ' Mensile narrows this to the single month returned by ConvertiMeseInNumero(Mese.Text).
        If Mensile.Checked = True Then
            g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) = " & ConvertiMeseInNumero(Mese.Text) & " "
        End If


        ' Quarter ranges depend on Trimestre.Text matching one of the four labels exactly. Any
        ' other text adds no month filter and leaves the whole year. Example: "2° Trimestre" keeps
        ' payment months 4 to 6.
        If Trimestrale.Checked = True Then
            If Trimestre.Text = "1° Trimestre" Then
                g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 1 and month(TabellaPagamentiScadenza.DataPagamento) <= 3 "
            End If
            If Trimestre.Text = "2° Trimestre" Then
                g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 4 and month(TabellaPagamentiScadenza.DataPagamento) <= 6 "
            End If
            If Trimestre.Text = "3° Trimestre" Then
                g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 7 and month(TabellaPagamentiScadenza.DataPagamento) <= 9 "
            End If
            If Trimestre.Text = "4° Trimestre" Then
                g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 10 and month(TabellaPagamentiScadenza.DataPagamento) <= 12 "
            End If
        End If


        ' ORDER BY must be appended after every period clause because those are plain WHERE
        ' conditions concatenated onto the string. Payments are listed by payment date, ascending
        ' or descending.
        If OrdinamentoDecrescente.Checked = True Then
            g_Comando = g_Comando & " ORDER BY TabellaPagamentiScadenza.DataPagamento DESC "
        Else
            g_Comando = g_Comando & " ORDER BY TabellaPagamentiScadenza.DataPagamento "
        End If

        ' The query uses desktop-database functions such as isnull(), Year() and month(). It is
        ' rewritten by TraduciQueryPerSQL only after all clauses, including ORDER BY, are in
        ' place, so a clause appended after this point would skip the translation.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If


        '*******************************************************************************
        'Preparo la connessione al database per la query.
        '*******************************************************************************
        VenditePagate.CommandText = g_Comando
        ' ConnessioneDB must already be open: ExecuteReader fails on a closed connection and
        ' nothing in this routine opens it.
        VenditePagate.Connection = ConnessioneDB


        '*******************************************************************************
        'Procedo all'esecuzione della query.
        '*******************************************************************************
        RisultatoVenditePagate = VenditePagate.ExecuteReader
        ' With no matching payments the grid is left untouched: no caption row is added and no
        ' total changes.
        If RisultatoVenditePagate.HasRows = True Then
            Do While (RisultatoVenditePagate.Read = True)
                ' Both String variables start each record at "0" and are then replaced by this
                ' record's Avere amount and document VAT value.
                ImportoPagato = 0
                AliquotaIva = 0
                ' Avere is the amount shown as paid in cell 3. The query's not-isnull condition on
                ' Avere keeps this read from meeting DBNull.
                ImportoPagato = RisultatoVenditePagate.Item("Avere")
                ' The value returned for the document's IvaADebito, looked up by document index,
                ' is the base that is scaled by the paid share below.
                AliquotaIva = TrovaIvaADebitoCreditoDaIndiceDocumento(RisultatoVenditePagate.Item("IndiceDocumentoAssociato"), "IvaADebito")
                ' TotaleIva is taken from the joined row and shown unscaled in cell 4.
                ImportoVenduto = RisultatoVenditePagate.Item("TotaleIva")
                ' The caption row carries only a title in cell 2, styled grey, bold and italic, in
                ' a taller bottom-aligned row. The ImmagineBianca picture goes in cell 0 so the
                ' image column matches the data rows.
                If RigaDidascalia = False Then
                    '*******************************************************************************
                    'Inseriamo una riga con didascalia per poter inserire le vendite pagate. 
                    '*******************************************************************************
                    Griglia.Rows.Add(1)
                    Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Pagamenti vendite con iva ad esigibilità differita »"
                    Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = Color.DimGray
                    Griglia.Item(2, Griglia.RowCount - 1).Style.Font = New Font("Arial", 8, FontStyle.Bold Or FontStyle.Italic)
                    Griglia.Rows(Griglia.RowCount - 1).Height = 30
                    Griglia.Rows(Griglia.RowCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image
                    RigaDidascalia = True
                End If
                '*******************************************************************************
                'Mi ricavo il calcolo della percentuale relativo all'importo pagato rispetto al 
                'totale fattura.
                '*******************************************************************************
                AliquotaIvaTMP = RisultatoVenditePagate.Item("ImportoPagamento") / ConvertiInNumero(TrovaDatiDocumentoDaIndice(RisultatoVenditePagate.Item("IndiceDocumentoAssociato"), "TotaleONetto")) * 100
                '*******************************************************************************
                'Mi ricavo il totale pagato e su quella base vado a calcolarmi l'iva a debito visto
                'che è ad esigibilità differita.
                '*******************************************************************************
                IvaDestinata = FormatNumber((AliquotaIva / 100) * AliquotaIvaTMP, 2)

                '*******************************************************************************
                'Cotrollo che cosa devo mettere come riferimento nella tabella liquidazione iva.
                '*******************************************************************************
                If g_ArchivioinCloud = True Then
                    ' On the local archive the joined reader exposes the reference under its
                    ' table-qualified name. After translation for the cloud archive the column is
                    ' read as plain Riferimento. Using the wrong form would fail to find the
                    ' column.
                    Riferimento = RisultatoVenditePagate.Item("Riferimento")
                Else
                    Riferimento = RisultatoVenditePagate.Item("TabellaScadenze.Riferimento")
                End If

                '*******************************************************************************
                'Aggiunta la scelta per l'inserimento in griglia per ogni singola vendita pagata.
                '*******************************************************************************
                Griglia.Rows.Add(1)
                ' Payment rows leave cell 1 empty, whereas fee rows store the document index
                ' there.
                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = ""


                ' The description segment is inserted between the reference and the bracket only
                ' when Descrizione is neither DBNull nor empty. Otherwise the row reads
                ' "Riferimento (DataPagamento - DescrizionePagamento) - Anagrafica". The DBNull
                ' test is nested outside so the string comparison only sees real text.
                If Not IsDBNull(RisultatoVenditePagate.Item("Descrizione")) Then
                    If RisultatoVenditePagate.Item("Descrizione") = "" Then
                        Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Riferimento & " (" & RisultatoVenditePagate.Item("DataPagamento") & " - " & RisultatoVenditePagate.Item("DescrizionePagamento") & ") - " & RisultatoVenditePagate.Item("Anagrafica")
                    Else
                        Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Riferimento & " - " & RisultatoVenditePagate.Item("Descrizione") & " (" & RisultatoVenditePagate.Item("DataPagamento") & " - " & RisultatoVenditePagate.Item("DescrizionePagamento") & ") - " & RisultatoVenditePagate.Item("Anagrafica")
                    End If
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Riferimento & " (" & RisultatoVenditePagate.Item("DataPagamento") & " - " & RisultatoVenditePagate.Item("DescrizionePagamento") & ") - " & RisultatoVenditePagate.Item("Anagrafica")
                End If

                ' The paid amount and the document VAT are shown with two decimals regardless of
                ' g_DecimaliValuta.
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = FormatNumber(ImportoPagato, 2)
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = FormatNumber(ImportoVenduto, 2)
                ' IvaDestinata comes from ImportoPagamento divided by the document's TotaleONetto,
                ' giving the paid share in percent, with the document VAT then scaled by that
                ' share. Example: 610 paid on a total of 1220 gives 50, and a document VAT of 220
                ' gives (220 / 100) * 50 = 110. FormatNumber rounds this to 2 decimals before it
                ' is stored back in the Double.
                Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = IvaDestinata
                ' Cell 6 shows the paid share itself, e.g. "50,00 %" or "50.00 %" depending on
                ' regional settings.
                Griglia.Rows(Griglia.RowCount - 1).Cells(6).Value = FormatNumber(AliquotaIvaTMP, 2) & " %"
                ' For sales the VAT due goes into the debit column 7 and the credit column 8 stays
                ' empty. The purchase routine fills them the other way round.
                Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = IvaDestinata
                Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = ""
                ' Cell 9 tags each row with its kind: "Vendita" here, "Acquisto" for purchases and
                ' "Corrispettivo" for fee entries.
                Griglia.Rows(Griglia.RowCount - 1).Cells(9).Value = "Vendita"


                '*******************************************************************************
                'Totalizziamo le vendite e andiamo a toccare la variabile globale che mi servirà
                'per stampare il numero 1 Rigo 1 sui riquadri.
                '*******************************************************************************
                TotaleADebitoTMP = TotaleADebitoTMP + IvaDestinata
                ' Each sale payment adds its VAT to TotaleADebitoTMP (the line above),
                ' TotaleVenditeTMP and the global g_IvaVenditePagate. None of these is reset here,
                ' so they grow across calls.
                TotaleVenditeTMP = TotaleVenditeTMP + IvaDestinata
                g_IvaVenditePagate = g_IvaVenditePagate + IvaDestinata
            Loop
        End If

        '*******************************************************************************
        'Chiudo il reader per liberare la risorsa.
        '*******************************************************************************
        RisultatoVenditePagate.Close()
    End Sub


    '*******************************************************************************
    'Procedura che permette di inserire i pagamenti relativi agli acquisti.
    '*******************************************************************************
    Public Sub InserisciAcquistiPagati()
        Dim AcquistiPagati As New OleDbCommand
        Dim VenditeCorrispettiviDiff As New OleDbCommand
        Dim AcquistiPagatiReader As OleDbDataReader
        Dim Riferimento As String
        ' Riferimento1 is the reference as shown in the grid, with any leading "Rif." removed.
        Dim Riferimento1 As String
        Dim IvaDestinata As Double
        ' ImportoAcquistato receives the row's TotaleIva and is shown unscaled in cell 4.
        Dim ImportoAcquistato As String
        Dim AliquotaIva As String
        Dim AliquotaIvaTMP As Double
        Dim ImportoPagato As String
        Dim LineaBianca As Boolean

        ' LineaBianca plays the same role as RigaDidascalia in the sales routine: it ensures a
        ' single caption row, added only when a first purchase payment is read.
        LineaBianca = False

        '***************************************************************************************************************
        'Pagamenti legati ad acquisti fatti con iva ad esigibilità differita.
        '***************************************************************************************************************
        g_Comando = "Select * FROM (TabellaScadenze INNER JOIN TabellaPagamentiScadenza ON TabellaPagamentiScadenza.IndiceAssociatoScadenza = TabellaScadenze.Indice) " & _
                    " INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaScadenze.IndiceDocumentoAssociato " & _
                    " where TabellaScadenze.EsigibilitaIva = 'Differita' " & _
                    "and TabellaScadenze.RegistroIva = 'Acquisto' " & _
                    "and not isnull(TabellaScadenze.Dare) " & _
                    "and Year(TabellaPagamentiScadenza.DataPagamento) = " & Val(Anno.Text) & " "


        ' The period filter works exactly as in the sales routine. The base query instead keeps
        ' deferred-VAT purchase entries with a non-null Dare, the amount later shown as paid.
        If Mensile.Checked = True Then
            g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) = " & ConvertiMeseInNumero(Mese.Text) & " "
        End If


        ' The quarter labels must match exactly; unmatched text leaves only the year filter.
        If Trimestrale.Checked = True Then
            If Trimestre.Text = "1° Trimestre" Then
                g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 1 and month(TabellaPagamentiScadenza.DataPagamento) <= 3 "
            End If
            If Trimestre.Text = "2° Trimestre" Then
                g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 4 and month(TabellaPagamentiScadenza.DataPagamento) <= 6 "
            End If
            If Trimestre.Text = "3° Trimestre" Then
                g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 7 and month(TabellaPagamentiScadenza.DataPagamento) <= 9 "
            End If
            If Trimestre.Text = "4° Trimestre" Then
                g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 10 and month(TabellaPagamentiScadenza.DataPagamento) <= 12 "
            End If
        End If


        If OrdinamentoDecrescente.Checked = True Then
            g_Comando = g_Comando & " ORDER BY TabellaPagamentiScadenza.DataPagamento DESC "
        Else
            g_Comando = g_Comando & " ORDER BY TabellaPagamentiScadenza.DataPagamento "
        End If

        ' Translation again runs last so that the ORDER BY clause is translated too.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        '*******************************************************************************
        'Preparo la connessione al database per la query.
        '*******************************************************************************
        AcquistiPagati.CommandText = g_Comando
        AcquistiPagati.Connection = ConnessioneDB


        '*******************************************************************************
        'Procedo all'esecuzione della query.
        '*******************************************************************************
        AcquistiPagatiReader = AcquistiPagati.ExecuteReader
        ' No matching rows means no caption row and no change to the credit totals.
        If AcquistiPagatiReader.HasRows = True Then

            Do While (AcquistiPagatiReader.Read = True)
                ImportoPagato = 0
                AliquotaIva = 0
                ImportoPagato = AcquistiPagatiReader.Item("Dare")
                ' This uses the same lookup as for sales but reads the document's IvaACredito
                ' value, which becomes the base for the credit VAT.
                AliquotaIva = TrovaIvaADebitoCreditoDaIndiceDocumento(AcquistiPagatiReader.Item("IndiceDocumentoAssociato"), "IvaACredito")
                ImportoAcquistato = AcquistiPagatiReader.Item("TotaleIva")

                ' The caption row is styled like the sales caption so the two sections look alike
                ' in the grid.
                If LineaBianca = False Then
                    '*******************************************************************************
                    'Inseriamo una riga con didascalia per poter inserire gli acquisti pagati. 
                    '*******************************************************************************
                    Griglia.Rows.Add(1)
                    Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Pagamenti acquisti con iva ad esigibilità differita »"
                    Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = Color.DimGray
                    Griglia.Item(2, Griglia.RowCount - 1).Style.Font = New Font("Arial", 8, FontStyle.Bold Or FontStyle.Italic)
                    Griglia.Rows(Griglia.RowCount - 1).Height = 30
                    Griglia.Rows(Griglia.RowCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image
                    LineaBianca = True
                End If
                '*******************************************************************************
                'Mi ricavo il calcolo della percentuale relativo all'importo pagato rispetto al 
                'totale fattura.
                '*******************************************************************************
                AliquotaIvaTMP = AcquistiPagatiReader.Item("ImportoPagamento") / ConvertiInNumero(TrovaDatiDocumentoDaIndice(AcquistiPagatiReader.Item("IndiceDocumentoAssociato"), "TotaleONetto")) * 100
                '*******************************************************************************
                'Mi ricavo il totale pagato e su quella base vado a calcolarmi l'iva a credito visto
                'che è ad esigibilità differita.
                '*******************************************************************************
                IvaDestinata = FormatNumber((AliquotaIva / 100) * AliquotaIvaTMP, 2)

                '*******************************************************************************
                'Cotrollo che cosa devo mettere come riferimento nella tabella liquidazione iva.
                '*******************************************************************************
                If g_ArchivioinCloud = True Then
                    ' The same column-naming difference between the cloud and local archives
                    ' applies here as for sales.
                    Riferimento = AcquistiPagatiReader.Item("Riferimento")
                Else
                    Riferimento = AcquistiPagatiReader.Item("TabellaScadenze.Riferimento")
                End If

                '*******************************************************************************
                'Aggiunta la scelta per l'inserimento in griglia per ogni singolo acquisto pagato.
                '*******************************************************************************
                Griglia.Rows.Add(1)
                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = ""

                ' Example: "Rif.45/B" becomes "45/B". Mid starting at position 5 with length
                ' Len(Riferimento) simply takes the rest, since Mid stops at the end of the
                ' string. Sale references are shown unstripped.
                If Mid(Riferimento, 1, 4) = "Rif." Then
                    Riferimento1 = Mid(Riferimento, 5, Len(Riferimento))
                Else
                    Riferimento1 = Riferimento
                End If

                ' OrElse short-circuits, so the comparison with "" runs only when Descrizione255
                ' is not DBNull. Purchases read Descrizione255, whereas sales read Descrizione.
                If IsDBNull(AcquistiPagatiReader.Item("Descrizione255")) OrElse AcquistiPagatiReader.Item("Descrizione255") = "" Then
                    Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Riferimento1 & " (" & AcquistiPagatiReader.Item("DataPagamento") & " - " & AcquistiPagatiReader.Item("DescrizionePagamento") & ") - " & AcquistiPagatiReader.Item("Anagrafica")
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Riferimento1 & " - " & AcquistiPagatiReader.Item("Descrizione255") & " (" & AcquistiPagatiReader.Item("DataPagamento") & " - " & AcquistiPagatiReader.Item("DescrizionePagamento") & ") - " & AcquistiPagatiReader.Item("Anagrafica")
                End If
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = FormatNumber(ImportoPagato, 2)
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = FormatNumber(ImportoAcquistato, 2)
                ' The calculation is the same as for sales. Example: 300 paid on a total of 1200
                ' gives 25 %, and a credit VAT of 200 gives (200 / 100) * 25 = 50.00.
                Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = IvaDestinata
                Griglia.Rows(Griglia.RowCount - 1).Cells(6).Value = FormatNumber(AliquotaIvaTMP, 2) & " %"
                ' Purchase VAT goes into the credit column 8, leaving debit column 7 empty.
                Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = ""
                Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = IvaDestinata
                Griglia.Rows(Griglia.RowCount - 1).Cells(9).Value = "Acquisto"

                '*******************************************************************************
                'Totalizziamo gli acquisti e andiamo a toccare la variabile globale che mi servirà
                'per stampare il numero 6 Rigo 4 sui riquadri.
                '*******************************************************************************
                TotaleACreditoTMP = TotaleACreditoTMP + IvaDestinata
                ' Each purchase payment adds its VAT to TotaleACreditoTMP (the line above),
                ' TotaleAcquistiTMP and g_IvaAcquistiPagate, none of which is reset here.
                TotaleAcquistiTMP = TotaleAcquistiTMP + IvaDestinata
                g_IvaAcquistiPagate = g_IvaAcquistiPagate + IvaDestinata
            Loop
        End If

        '*******************************************************************************
        'Chiudo il reader per liberare la risorsa.
        '*******************************************************************************
        AcquistiPagatiReader.Close()


    End Sub

    ''*******************************************************************************
    'Procedura inserimento corrispettivi.
    ''*******************************************************************************
    Public Sub InserisciCorrispettivi(ByVal Tipo As String)
        Dim Corrispettivi As New OleDbCommand
        Dim CIva As New OleDbCommand
        Dim CIva1 As New OleDbCommand
        Dim CorrispettiviRisultato As OleDbDataReader
        Dim NumeroDocumento As String
        Dim TipoDocumento As String
        Dim NumeroDoc As String
        Dim DataDocumento As String
        Dim Cliente As String
        Dim Descrizione As String
        Dim Totale As String
        Dim Iva As String
        Dim ImportoIva As String
        Dim ImportoAliquota As String
        Dim ImportoIvaADebito As String
        Dim ImportoIvaACredito As String
        Dim SerieDocumento As String


        '*******************************************************************************
        'Selezione dei corrispettivi in base all'esigibilità iva.
        '*******************************************************************************
        If Tipo = "Immediata" Then
            ' Any Tipo other than "Immediata" selects deferred entries. Both queries read only
            ' Documento movements of type Corrispettivo with a non-null IvaADebito. The text from
            ' QueryGenerale is appended straight after, so it must continue the WHERE clause.
            g_Comando = "Select * FROM TabellaLiquidazioneIva where not isnull(IvaADebito) and Tipo = 'Corrispettivo' and EsigibilitaIva = 'Immediata' and TipoMovimento = 'Documento' " & QueryGenerale()
        Else
            g_Comando = "Select * FROM TabellaLiquidazioneIva where not isnull(IvaADebito) and Tipo = 'Corrispettivo' and EsigibilitaIva = 'Differita' and TipoMovimento = 'Documento' " & QueryGenerale()
        End If


        ' Entries are sorted by liquidation date and then by Numero, so documents on the same day
        ' stay in number order.
        If OrdinamentoDecrescente.Checked = True Then
            g_Comando = g_Comando & " ORDER BY DataLiquidazioneIva DESC, Numero DESC "
        Else
            g_Comando = g_Comando & " ORDER BY DataLiquidazioneIva, Numero "
        End If

        ' The same cloud translation is applied once the whole query, including ORDER BY, is
        ' built.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If


        '*******************************************************************************
        'Preparo la connessione al database per la query.
        '*******************************************************************************
        Corrispettivi.CommandText = g_Comando
        Corrispettivi.Connection = ConnessioneDB


        '*******************************************************************************
        'Procedo all'esecuzione della query.
        '*******************************************************************************
        CorrispettiviRisultato = Corrispettivi.ExecuteReader
        ' EsistenzaCorrispettivi is set, and the caption added, only when at least one entry
        ' exists. Because HasRows already guarantees a first row, the caption is placed before the
        ' loop instead of behind a flag.
        If CorrispettiviRisultato.HasRows = True Then

            '*******************************************************************************
            'Andiamo ad inserire una riga con didascalia in griglia.
            '*******************************************************************************
            EsistenzaCorrispettivi = True
            Griglia.Rows.Add(1)
            ' Only the caption text depends on Tipo; the styling is the same for both.
            If Tipo = "Immediata" Then
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Corrispettivi con iva ad esigibilità immediata »"
                Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = Color.DimGray
            Else
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Corrispettivi con iva ad esigibilità differita »"
                Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = Color.DimGray
            End If
            Griglia.Item(2, Griglia.RowCount - 1).Style.Font = New Font("Arial", 8, FontStyle.Bold Or FontStyle.Italic)
            Griglia.Rows(Griglia.RowCount - 1).Height = 30
            Griglia.Rows(Griglia.RowCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image


            Do While (CorrispettiviRisultato.Read = True)
                '*******************************************************************************
                'Vado a ricavarmi tutti i campi che mi serviranno per l'inserimento.
                '*******************************************************************************
                NumeroDoc = CorrispettiviRisultato.Item("IndiceDocumento")
                TipoDocumento = CorrispettiviRisultato.Item("Documento")
                NumeroDocumento = CorrispettiviRisultato.Item("Numero")
                SerieDocumento = CorrispettiviRisultato.Item("Serie")
                DataDocumento = CorrispettiviRisultato.Item("Data")
                Cliente = CorrispettiviRisultato.Item("Cliente")
                'Se la fattura fatta è uno split payment allora aggiungiamo la dicitura "split payment
                If CorrispettiviRisultato.Item("SplitPayment") = 1 Then
                    Descrizione = TipoDocumento & " n° " & NumeroDocumento & " " & SerieDocumento & " del " & DataDocumento & " (""Split Payment"")" & "  -  " & Cliente
                Else
                    Descrizione = TipoDocumento & " n° " & NumeroDocumento & " " & SerieDocumento & " del " & DataDocumento & "  -  " & Cliente
                End If
                ' Fee amounts use g_DecimaliValuta decimals, unlike the fixed two decimals of the
                ' payment rows.
                Totale = FormatNumber(CorrispettiviRisultato.Item("Totale"), g_DecimaliValuta)
                Iva = FormatNumber(CorrispettiviRisultato.Item("Iva"), g_DecimaliValuta)
                ImportoIva = ""
                ImportoAliquota = ""
                ImportoIvaADebito = FormatNumber(CorrispettiviRisultato.Item("IvaADebito"), g_DecimaliValuta)
                ImportoIvaACredito = ""
                ' Immediate entries feed TotaleADebitoTMP and TotaleCorrispettiviTMP. Deferred
                ' entries go only to g_IvaVenditeRegistrate, so they appear in the grid but do not
                ' enter the debit total here. The totals add the raw field value, so the display
                ' rounding above does not affect them.
                If Tipo = "Immediata" Then
                    TotaleADebitoTMP = TotaleADebitoTMP + CorrispettiviRisultato.Item("IvaADebito")
                    TotaleCorrispettiviTMP = TotaleCorrispettiviTMP + CorrispettiviRisultato.Item("IvaADebito")
                Else
                    g_IvaVenditeRegistrate = g_IvaVenditeRegistrate + CorrispettiviRisultato.Item("IvaADebito")
                End If
                ' Each entry gets its own row, appended after the caption and any earlier rows.
                Griglia.Rows.Add(1)
                '*******************************************************************************
                'Vado ad inserire l'id documento (numerico)
                '*******************************************************************************
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = NumeroDoc
                '*******************************************************************************
                'Primo campo descrizione posizionato nella cella numero 2.
                '*******************************************************************************
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Descrizione

                '*******************************************************************************
                'Terzo campo totale posizionato nella cella numero 3. (Valore importo).
                '*******************************************************************************
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = Totale

                '*******************************************************************************
                'Quarto campo iva posizionato nella cella numero 4.
                '*******************************************************************************
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = Iva

                '*******************************************************************************
                'Aliquota.
                '*******************************************************************************
                If Tipo = "Immediata" Then
                    ' Immediate rows leave cells 5 and 6 empty and show IvaADebito in debit column
                    ' 7, greyed when it converts to zero. ImportoIvaACredito is always empty here,
                    ' and cell 8 is greyed whenever ConvertiInNumeroPerDB gives 0 for it.
                    Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = ImportoIva
                    Griglia.Rows(Griglia.RowCount - 1).Cells(6).Value = ImportoAliquota
                    Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = ImportoIvaADebito     'Iva a debito
                    If ConvertiInNumeroPerDB(ImportoIvaADebito) = 0 Then
                        Griglia.Item(7, Griglia.RowCount - 1).Style.ForeColor = Color.LightGray
                    End If
                    Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = ImportoIvaACredito    'Iva a credito
                    If ConvertiInNumeroPerDB(ImportoIvaACredito) = 0 Then
                        Griglia.Item(8, Griglia.RowCount - 1).Style.ForeColor = Color.LightGray
                    End If
                Else
                    ' Deferred rows fill only the debit cell, always in bold light grey; as set
                    ' above, their VAT stays out of TotaleADebitoTMP.
                    Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = ImportoIvaADebito     'Iva a debito
                    Griglia.Item(7, Griglia.RowCount - 1).Style.Font = New Font("Arial", 8, FontStyle.Bold)
                    Griglia.Item(7, Griglia.RowCount - 1).Style.ForeColor = Color.LightGray
                End If
                ' Fee rows are tagged "Corrispettivo", distinct from the "Vendita" and "Acquisto"
                ' payment rows.
                Griglia.Rows(Griglia.RowCount - 1).Cells(9).Value = "Corrispettivo"
            Loop
        End If
        ' The reader is closed whether or not rows were found, releasing it before the next query
        ' on ConnessioneDB.
        CorrispettiviRisultato.Close()
    End Sub


End Class
