' Fills four grids on the start-up form: open due items (debts and credits), articles under
' minimum stock, memos and the latest documents. Each routine returns at once unless
' AggiornareContenutiGroupBoxInfoAvvio is True, empties its grid, and creates columns through its
' Dimensiona routine only when none exist. It then builds SQL text in the shared g_Comando, passes
' it through FunzioniGenerali.TraduciQueryPerSQL when g_ArchivioinCloud is True, and reads it on
' ConnessioneDB with an OleDb reader, adding rows by hand with alternate-row shading. Every
' routine overwrites g_Comando, and each reader is closed before the next query runs on the same
' connection.
Imports System.Data.DataRowState
Imports System.Data.DataRow
Imports System.Data.DataColumn
Imports System.Data.DataTable
Imports System.Xml.Serialization

Imports System.Data.OleDb


Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts open, visible due items into one grid: debts (Dare not null) due up to seven days ahead
    ''' come first, then credits (Avere not null) due up to today. Cell 0 holds Indice, cell 4 the
    ''' full amount and cell 5 the amount still to pay.
    ''' </summary>
    Sub InserisciScadenzeInGriglia()
        Dim CmdRd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim DrReader As OleDb.OleDbDataReader

        Dim CmdReadCR As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim DRC As OleDb.OleDbDataReader

        ' When the flag is False the grid keeps whatever it showed before.
        If AggiornareContenutiGroupBoxInfoAvvio = False Then
            Exit Sub
        End If

        ' Any error while unbinding and emptying the grid is ignored; On Error GoTo 0 turns normal
        ' error raising back on, so a failing query below still raises.
        On Error Resume Next
        GrigliaScadenze.DataSource = Nothing
        GrigliaScadenze.RowCount = 0
        On Error GoTo 0

        ' Columns are built once and reused on later refreshes; the cell indexes 0 to 5 used below
        ' must match the order set by DimensionaGrigliaScadenze.
        If GrigliaScadenze.ColumnCount = 0 Then
            DimensionaGrigliaScadenze()
        End If


        ' Riga is shared by both loops, so credit rows follow debt rows; because the grid was just
        ' emptied and Rows.Add appends, Riga is always the index of the row just added.
        Dim Riga = 0

        ' Elenco debiti
        g_Comando = "Select * from TabellaScadenze where data <= datevalue('" & DateAdd(DateInterval.Day, 7, Now.Date) & "') and not isnull(dare) and aperta = 1 and Visibile = 1 order by data, Indice Desc " ' mostra solo le Quote aperte
        ' The debt cutoff is today plus seven days, so on 10 March rows dated up to 17 March are
        ' listed; the date is joined into the SQL as text using the current culture's date format.
        If g_ArchivioinCloud = True Then
            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)
        End If
        CmdReadCR.CommandText = g_Comando
        CmdReadCR.Connection = ConnessioneDB
        ' If the query fails, the exception leaves the method with the grid partly filled.
        DRC = CmdReadCR.ExecuteReader()

        If DRC.HasRows Then
            While DRC.Read()
                GrigliaScadenze.Rows.Add()
                GrigliaScadenze.Rows(Riga).Cells(0).Value = DRC("Indice")
                GrigliaScadenze.Rows(Riga).Cells(1).Value = "Debito"
                GrigliaScadenze.Rows(Riga).Cells(2).Value = FormatDateTime(DRC("Data"), DateFormat.ShortDate)
                GrigliaScadenze.Rows(Riga).Cells(3).Value = DRC("Anagrafica")
                GrigliaScadenze.Rows(Riga).Cells(4).Value = FormatNumber(DRC("Dare"), g_DecimaliValuta)
                ' A null ResiduoDaPagare falls back to the full Dare amount, so column 5 is never
                ' blank for a debt.
                If IsDBNull(DRC("ResiduoDaPagare")) = False Then
                    GrigliaScadenze.Rows(Riga).Cells(5).Value = FormatNumber(DRC("ResiduoDaPagare"), g_DecimaliValuta)
                Else
                    GrigliaScadenze.Rows(Riga).Cells(5).Value = FormatNumber(DRC("Dare"), g_DecimaliValuta)
                End If


                ' The full amount is greyed and the residue shown in dark red for debts; credits
                ' use green for the residue.
                GrigliaScadenze.Item(4, Riga).Style.ForeColor = Color.Gray
                GrigliaScadenze.Item(5, Riga).Style.ForeColor = Color.FromArgb(192, 0, 0)

                ' Odd indexes (1, 3, 5, …) get WhiteSmoke; since Riga runs on into the credit
                ' loop, the stripes continue unbroken across both lists.
                If Riga Mod 2 <> 0 Then
                    GrigliaScadenze.Rows(Riga).DefaultCellStyle.BackColor = Color.WhiteSmoke
                End If
                Riga = Riga + 1

            End While
        End If

        ' The debt reader must be closed before the credit query opens a new reader on
        ' ConnessioneDB.
        DRC.Close()

        ' Elenco crediti
        g_Comando = "Select * from TabellaScadenze where data <= datevalue('" & Now.Date & "') and not isnull(avere) and aperta = 1 and Visibile = 1 order by data, Indice Desc " ' mostra solo le Quote aperte
        ' Credits use today as the cutoff with no seven-day lead, so a credit due tomorrow is not
        ' listed while a debt due tomorrow is.
        If g_ArchivioinCloud = True Then
            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)
        End If
        CmdRd.CommandText = g_Comando
        CmdRd.Connection = ConnessioneDB
        DrReader = CmdRd.ExecuteReader()

        If DrReader.HasRows Then
            While DrReader.Read()
                GrigliaScadenze.Rows.Add()
                GrigliaScadenze.Rows(Riga).Cells(0).Value = DrReader("Indice")
                GrigliaScadenze.Rows(Riga).Cells(1).Value = "Credito"
                GrigliaScadenze.Rows(Riga).Cells(2).Value = FormatDateTime(DrReader("Data"), DateFormat.ShortDate)
                GrigliaScadenze.Rows(Riga).Cells(3).Value = DrReader("Anagrafica")
                GrigliaScadenze.Rows(Riga).Cells(4).Value = FormatNumber(DrReader("Avere"), g_DecimaliValuta)
                ' Same fallback as for debts, using Avere when ResiduoDaPagare is null.
                If IsDBNull(DrReader("ResiduoDaPagare")) = False Then
                    GrigliaScadenze.Rows(Riga).Cells(5).Value = FormatNumber(DrReader("ResiduoDaPagare"), g_DecimaliValuta)
                Else
                    GrigliaScadenze.Rows(Riga).Cells(5).Value = FormatNumber(DrReader("Avere"), g_DecimaliValuta)
                End If


                GrigliaScadenze.Item(4, Riga).Style.ForeColor = Color.Gray
                GrigliaScadenze.Item(5, Riga).Style.ForeColor = Color.Green
                If Riga Mod 2 <> 0 Then
                    GrigliaScadenze.Rows(Riga).DefaultCellStyle.BackColor = Color.WhiteSmoke
                End If


                Riga = Riga + 1

            End While
        End If
        DrReader.Close()
        ' Clears the selection left by filling, so no row appears highlighted.
        GrigliaScadenze.ClearSelection()
    End Sub

    ''' <summary>
    ''' Lists articles in the warehouse entered in CodiceMagazzino whose stock, minus quantity
    ''' ordered by customers plus quantity ordered from suppliers, is below ScortaMinima, narrowed
    ''' by the code, description and Campo1 to Campo4 filters, with a suggested quantity to order.
    ''' </summary>
    Sub InserisciArticoliSottoScorta()
        Dim CmdRd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim DrReader As OleDb.OleDbDataReader
        Dim Riga = 0
        ' Quantita is loaded from PrimoDiPrezzoAcquisto and shown in column 7 with
        ' g_DecimaliPrezzo.
        Dim Qta, ProdottoOcc, Quantita, ProdottoAcquis, Scortamin, QtaRiord, Arrivo As Double


        If AggiornareContenutiGroupBoxInfoAvvio = False Then
            Exit Sub
        End If

        On Error Resume Next
        GrigliaSottoScorta.DataSource = Nothing
        GrigliaSottoScorta.RowCount = 0
        GrigliaSottoScorta.Refresh()
        On Error GoTo 0

        If GrigliaSottoScorta.ColumnCount = 0 Then DimensionaGrigliaSottoScorta()

        ' Every one of these values is reassigned for each row read, so the reset only sets a
        ' start state.
        Qta = 0
        ProdottoOcc = 0
        Quantita = 0
        ProdottoAcquis = 0
        Scortamin = 0
        QtaRiord = 0
        Arrivo = 0

        ' The LEFT JOIN gives one row per article and warehouse link; GROUP BY Indice folds them
        ' into one row, First() taking a single value of each article field and SUM adding the
        ' linked quantities into SommaDiQtaMagazzino.
        g_Comando = "Select First(TabellaArticoli.Indice) as PrimoDiIndice, first(TabellaArticoli.Codice) as PrimoDiCodice, first(TabellaArticoli.Descrizione255) as PrimoDiDescrizione,  first(TabellaArticoli.UM) as PrimoDiUM, first(TabellaArticoli.PrezzoAcquisto) as PrimoDiPrezzoAcquisto, first(TabellaArticoli.ScortaMinima) as PrimoDiScortaMinima, first(TabellaArticoli.QuantitaRiordino) as PrimoDiQuantitaRiordino, first(IIF(isnull(TabellaMagazziniAssociataArticoli.Qta), 0, TabellaMagazziniAssociataArticoli.Qta)) as PrimoDiQtaMagazzino, first(IIF(isnull(TabellaArticoli.Qta), 0, TabellaArticoli.Qta)) as PrimoDiQtaTotale, SUM(IIF(isnull(TabellaMagazziniAssociataArticoli.Qta), 0, TabellaMagazziniAssociataArticoli.Qta)) as SommaDiQtaMagazzino, first(IIF(isnull(TabellaArticoli.OrdinatiPerCliente), 0, TabellaArticoli.OrdinatiPerCliente)) as PrimoDiOrdinatiPerCliente, first(IIF(isnull(TabellaArticoli.OrdinatiAFornitore), 0, TabellaArticoli.OrdinatiAFornitore)) as PrimoDiOrdinatiAFornitore, first(TabellaArticoli.ArticoloAttivo) as PrimoDiArticoloAttivo From TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice "

        ' The WHERE tests columns of TabellaMagazziniAssociataArticoli, so articles with no active
        ' link to this warehouse are dropped. Example: Qta 3, OrdinatiPerCliente 2,
        ' OrdinatiAFornitore 1, ScortaMinima 5 gives 3 - 2 + 1 = 2 < 5, so the article is kept.
        g_Comando = g_Comando & "WHERE TabellaMagazziniAssociataArticoli.Attivo = 1 and TabellaArticoli.NonMovimentaMagazzino = 0 and TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & FunzioniGenerali.ConvertiInStringa(CodiceMagazzino.Text) & "' and Not isnull(TabellaArticoli.ScortaMinima) and TabellaArticoli.ScortaMinima > 0 and (IIF(isnull(TabellaMagazziniAssociataArticoli.Qta), 0, TabellaMagazziniAssociataArticoli.Qta) - IIF(ISNULL(TabellaArticoli.OrdinatiPerCliente),0,TabellaArticoli.OrdinatiPerCliente) + IIF(ISNULL(TabellaArticoli.OrdinatiAFornitore),0,TabellaArticoli.OrdinatiAFornitore) < TabellaArticoli.ScortaMinima) "

        ' Each search-mode option is tested on its own, and a Codice or Descrizione filter is
        ' added only when its box has text. Prefix match: typing "AB" adds left(Codice, 2) = 'AB'.
        If CercaIniziali.Checked = True Then
            If Codice.Text <> "" Then
                g_Comando = g_Comando & " and left(Codice, " & Len(Codice.Text) & ") = '" & FunzioniGenerali.ConvertiInStringa(Codice.Text) & "' "
            End If
            If Descrizione.Text <> "" Then
                g_Comando = g_Comando & " and left(Descrizione255, " & Len(Descrizione.Text) & ") = '" & FunzioniGenerali.ConvertiInStringa(Descrizione.Text) & "' "
            End If

        End If

        ' Substring match: the text is wrapped in % wildcards for LIKE.
        If CercaInQualunqueParte.Checked = True Then
            If Codice.Text <> "" Then
                g_Comando = g_Comando & " and Codice like '%" & FunzioniGenerali.ConvertiInStringa(Codice.Text) & "%' "
            End If
            If Descrizione.Text <> "" Then
                g_Comando = g_Comando & " and Descrizione255 like '%" & FunzioniGenerali.ConvertiInStringa(Descrizione.Text) & "%' "
            End If
        End If

        ' Exact match on the whole field.
        If CercaEsatta.Checked = True Then
            If Codice.Text <> "" Then
                g_Comando = g_Comando & " and Codice = '" & FunzioniGenerali.ConvertiInStringa(Codice.Text) & "' "
            End If
            If Descrizione.Text <> "" Then
                g_Comando = g_Comando & " and Descrizione255 = '" & FunzioniGenerali.ConvertiInStringa(Descrizione.Text) & "' "
            End If
        End If

        ' Each filled Campo box adds an equality test on the field of the same name in
        ' TabellaArticoli.
        If Campo1.Text <> "" Then
            g_Comando = g_Comando & " and TabellaArticoli.Campo1 = '" & FunzioniGenerali.ConvertiInStringa(Campo1.Text) & "' "
        End If
        If Campo2.Text <> "" Then
            g_Comando = g_Comando & " and TabellaArticoli.Campo2 = '" & FunzioniGenerali.ConvertiInStringa(Campo2.Text) & "' "
        End If
        If Campo3.Text <> "" Then
            g_Comando = g_Comando & " and TabellaArticoli.Campo3 = '" & FunzioniGenerali.ConvertiInStringa(Campo3.Text) & "' "
        End If
        If Campo4.Text <> "" Then
            g_Comando = g_Comando & " and TabellaArticoli.Campo4 = '" & FunzioniGenerali.ConvertiInStringa(Campo4.Text) & "' "
        End If

        ' GROUP BY has to come after every WHERE fragment, so it is appended only once all filters
        ' are in.
        g_Comando = g_Comando & " GROUP BY TabellaArticoli.Indice "

        If g_ArchivioinCloud = True Then
            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)
        End If
        CmdRd.CommandText = g_Comando
        CmdRd.Connection = ConnessioneDB
        DrReader = CmdRd.ExecuteReader()

        If DrReader.HasRows Then
            While DrReader.Read
                ' Each null field is read as 0, so the arithmetic below never meets DBNull.
                If IsDBNull(DrReader("SommaDiQtaMagazzino")) = False Then
                    Qta = DrReader("SommaDiQtaMagazzino")
                Else
                    Qta = 0
                End If
                If IsDBNull(DrReader("PrimoDiOrdinatiAFornitore")) = False Then
                    ProdottoAcquis = DrReader("PrimoDiOrdinatiAFornitore")
                Else
                    ProdottoAcquis = 0
                End If
                If IsDBNull(DrReader("PrimoDiOrdinatiPerCliente")) = False Then
                    ProdottoOcc = DrReader("PrimoDiOrdinatiPerCliente")
                Else
                    ProdottoOcc = 0
                End If
                If IsDBNull(DrReader("PrimoDiScortaMinima")) = False Then
                    Scortamin = DrReader("PrimoDiScortaMinima")
                Else
                    Scortamin = 0

                End If
                If IsDBNull(DrReader("PrimoDiQuantitaRiordino")) = False Then
                    QtaRiord = DrReader("PrimoDiQuantitaRiordino")
                Else
                    QtaRiord = 0

                End If
                If IsDBNull(DrReader("PrimoDiPrezzoAcquisto")) = False Then
                    Quantita = DrReader("PrimoDiPrezzoAcquisto")
                Else
                    Quantita = 0

                End If

                ' Suggested order quantity. Example: ScortaMinima 5, stock 3, ordered from
                ' suppliers 1, ordered by customers 2, reorder quantity 10 gives 5 - 3 - 1 + 2 +
                ' 10 = 13. The article is listed only when the result is above zero.
                Arrivo = (Scortamin - Qta - ProdottoAcquis + ProdottoOcc + QtaRiord)

                If Arrivo > 0 Then
                    GrigliaSottoScorta.Rows.Add()
                    ' Riga grows only when a row is added, so it stays equal to the new row's
                    ' index even when articles are skipped.
                    GrigliaSottoScorta.Rows(Riga).Cells(0).Value = DrReader("PrimoDiIndice")
                    GrigliaSottoScorta.Rows(Riga).Cells(1).Value = DrReader("PrimoDiCodice")
                    GrigliaSottoScorta.Rows(Riga).Cells(2).Value = DrReader("PrimoDiDescrizione")
                    GrigliaSottoScorta.Rows(Riga).Cells(3).Value = DrReader("PrimoDiUM")
                    GrigliaSottoScorta.Rows(Riga).Cells(4).Value = FormatNumber(Qta, g_DecimaliQta)
                    GrigliaSottoScorta.Rows(Riga).Cells(5).Value = FormatNumber(Scortamin, g_DecimaliQta)
                    GrigliaSottoScorta.Rows(Riga).Cells(6).Value = FormatNumber(Arrivo, g_DecimaliQta)
                    GrigliaSottoScorta.Rows(Riga).Cells(7).Value = FormatNumber(Quantita, g_DecimaliPrezzo)
                    If Riga Mod 2 <> 0 Then GrigliaSottoScorta.Rows(Riga).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    Riga = Riga + 1
                Else

                End If
            End While
        Else
            ' With no rows returned, the grid is emptied again, with errors ignored as in the
            ' first clearing.
            On Error Resume Next
            GrigliaSottoScorta.DataSource = Nothing
            GrigliaSottoScorta.RowCount = 0
            GrigliaSottoScorta.Refresh()
            On Error GoTo 0

        End If
        DrReader.Close()
    End Sub

    ''' <summary>
    ''' Loads memos, optionally only pending or only done ones, ordered by date. Pending memos get a
    ''' bold red date, and the Memo tab gets an icon when any pending memo is dated today or
    ''' earlier. The grid then scrolls near its end.
    ''' </summary>
    Sub InserisciMemo()
        Dim CmdRd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim DrReader As OleDb.OleDbDataReader
        Dim Riga = 0

        Dim DatiMemoDaEseguire As Boolean

        If AggiornareContenutiGroupBoxInfoAvvio = False Then
            Exit Sub
        End If

        On Error Resume Next
        GrigliaMemo.DataSource = Nothing
        GrigliaMemo.RowCount = 0
        GrigliaMemo.Refresh()
        On Error GoTo 0

        If GrigliaMemo.ColumnCount = 0 Then DimensionaGrigliaMemo()


        g_Comando = "Select * From TabellaMemo "

        ' With neither option checked, no WHERE is added and every memo is listed.
        If SoloMemoDaEseguire.Checked = True Then
            g_Comando = g_Comando & " Where Eseguita = 0 "
        End If
        If SoloMemoEseguite.Checked = True Then
            g_Comando = g_Comando & " Where Eseguita = 1 "
        End If

        ' The earlier fragments end with a space, so the ORDER BY clause joins cleanly without one
        ' of its own.
        g_Comando = g_Comando & "Order by Data, Indice "

        If g_ArchivioinCloud = True Then
            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)
        End If
        CmdRd.CommandText = g_Comando
        CmdRd.Connection = ConnessioneDB
        DrReader = CmdRd.ExecuteReader()

        If DrReader.HasRows Then
            While DrReader.Read
                ' Rows are addressed as RowCount - 1, the row just appended, rather than by Riga.
                GrigliaMemo.Rows.Add(1)
                GrigliaMemo.Rows(GrigliaMemo.RowCount - 1).Cells(0).Value = DrReader("Indice")
                GrigliaMemo.Rows(GrigliaMemo.RowCount - 1).Cells(1).Value = FormatDateTime(DrReader("Data"), DateFormat.ShortDate)
                GrigliaMemo.Rows(GrigliaMemo.RowCount - 1).Cells(2).Value = DrReader("Descrizione")
                ' Val turns the attachment count into a number; zero shows the blank image,
                ' anything else the attachment icon. Cell 6 keeps the raw count.
                If Val(DrReader("NumeroAllegati")) = 0 Then
                    GrigliaMemo.Rows(GrigliaMemo.RowCount - 1).Cells(3).Value = ImmagineAllegatoBianca.Image
                Else
                    GrigliaMemo.Rows(GrigliaMemo.RowCount - 1).Cells(3).Value = ImmagineAllegato.Image
                End If
                GrigliaMemo.Rows(GrigliaMemo.RowCount - 1).Cells(4).Value = DrReader("Eseguita")
                GrigliaMemo.Rows(GrigliaMemo.RowCount - 1).Cells(6).Value = DrReader("NumeroAllegati")
                ' Only pending memos get the bold dark-red date, and only those dated today or
                ' earlier raise DatiMemoDaEseguire; a pending memo dated tomorrow gets the style
                ' but not the tab icon.
                If DrReader("Eseguita") = 0 Then
                    GrigliaMemo.Item(1, GrigliaMemo.RowCount - 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)
                    GrigliaMemo.Item(1, GrigliaMemo.RowCount - 1).Style.ForeColor = Color.FromArgb(192, 0, 0)

                    If DateValue(DrReader("Data")) <= Now.Date Then DatiMemoDaEseguire = True

                End If

                ' On shaded odd rows a memo without attachments shows ImmagineAllegatoBianca2 in
                ' place of the first blank image.
                If Riga Mod 2 <> 0 Then
                    GrigliaMemo.Rows(Riga).DefaultCellStyle.BackColor = Color.WhiteSmoke
                    If Val(DrReader("NumeroAllegati")) = 0 Then
                        GrigliaMemo.Rows(GrigliaMemo.RowCount - 1).Cells(3).Value = ImmagineAllegatoBianca2.Image
                    End If
                End If

                Riga = Riga + 1
            End While
        End If
        DrReader.Close()

        ' Icon index 0 marks the tab when something is due. Without it the index is -1, and the
        ' text padding changes along with the icon.
        If DatiMemoDaEseguire = True Then
            PanelInfo.TabPages("TabPageMemo").ImageIndex = 0
            PanelInfo.TabPages("TabPageMemo").Text = "  Memo      "
        Else
            PanelInfo.TabPages("TabPageMemo").ImageIndex = -1
            PanelInfo.TabPages("TabPageMemo").Text = "      Memo      "

        End If
        On Error Resume Next
        ' Scrolls so the second-to-last row is at the top; with 10 rows the first displayed index
        ' becomes 8. Any scrolling error is ignored.
        If GrigliaMemo.RowCount > 2 Then GrigliaMemo.FirstDisplayedScrollingRowIndex = GrigliaMemo.RowCount - 2
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Shows the 100 newest documents by Indice, newest first, and adds a final "Altri documenti
    ''' ..." row when the limit is reached.
    ''' </summary>
    Sub InserisciUltimiDocumentiInGriglia()
        Dim CmdReadCR As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim CmdRd As OleDb.OleDbCommand = New OleDb.OleDbCommand

        Dim DrReader As OleDb.OleDbDataReader

        If AggiornareContenutiGroupBoxInfoAvvio = False Then
            Exit Sub
        End If

        On Error Resume Next
        GrigliaUltimiDocumenti.DataSource = Nothing
        GrigliaUltimiDocumenti.RowCount = 0
        On Error GoTo 0

        If GrigliaUltimiDocumenti.ColumnCount = 0 Then
            DimensionaGrigliaUltimiDocumenti()
        End If


        Dim Riga = 0

        ' Ordering by Indice descending makes TOP 100 return the most recently inserted documents.
        g_Comando = "Select TOP 100 * FROM TabellaDocumenti ORDER BY Indice DESC"
        If g_ArchivioinCloud = True Then
            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)
        End If
        CmdRd.CommandText = g_Comando
        CmdRd.Connection = ConnessioneDB
        DrReader = CmdRd.ExecuteReader()

        If DrReader.HasRows Then
            While DrReader.Read()
                GrigliaUltimiDocumenti.Rows.Add()
                GrigliaUltimiDocumenti.Rows(Riga).Cells(0).Value = DrReader("Indice")
                GrigliaUltimiDocumenti.Rows(Riga).Cells(1).Value = DrReader("CodiceDocumento")
                GrigliaUltimiDocumenti.Rows(Riga).Cells(2).Value = DrReader("TipoDocumento")
                GrigliaUltimiDocumenti.Rows(Riga).Cells(3).Value = DrReader("NumeroDocumento")
                GrigliaUltimiDocumenti.Rows(Riga).Cells(4).Value = DrReader("SerieDocumento")
                GrigliaUltimiDocumenti.Rows(Riga).Cells(5).Value = FormatDateTime(DrReader("DataDocumento"), DateFormat.ShortDate)
                GrigliaUltimiDocumenti.Rows(Riga).Cells(6).Value = DrReader("RagioneSociale")
                ' The total comes from TotaleDaVisualizzareInCercaDocumenti and is formatted with
                ' the currency decimals; cell 8 shows ProgressivoInvioFEInviato as stored.
                GrigliaUltimiDocumenti.Rows(Riga).Cells(7).Value = FormatNumber(DrReader("TotaleDaVisualizzareInCercaDocumenti"), g_DecimaliValuta)
                GrigliaUltimiDocumenti.Rows(Riga).Cells(8).Value = DrReader("ProgressivoInvioFEInviato")
                If Riga Mod 2 <> 0 Then
                    GrigliaUltimiDocumenti.Rows(Riga).DefaultCellStyle.BackColor = Color.WhiteSmoke
                End If
                Riga = Riga + 1

            End While
        End If
        DrReader.Close()
        ' Exactly 100 rows means the TOP limit may have cut the list, so a link-styled row is
        ' added with text only in column 2. This row also appears when exactly 100 documents
        ' exist.
        If GrigliaUltimiDocumenti.RowCount = 100 Then
            GrigliaUltimiDocumenti.Rows.Add()
            GrigliaUltimiDocumenti.Rows(GrigliaUltimiDocumenti.RowCount - 1).Cells(2).Value = "Altri documenti ..."
            GrigliaUltimiDocumenti.Item(2, GrigliaUltimiDocumenti.RowCount - 1).Style.ForeColor = Color.FromArgb(1, 103, 186)
            GrigliaUltimiDocumenti.Item(2, GrigliaUltimiDocumenti.RowCount - 1).Style.SelectionForeColor = Color.FromArgb(1, 103, 186)
            GrigliaUltimiDocumenti.Item(2, GrigliaUltimiDocumenti.RowCount - 1).Style.Font = New Font("Arial", 9, FontStyle.Underline Or FontStyle.Italic)
        End If
        ' Clears the selection left by filling, so the grid opens with no row highlighted.
        GrigliaUltimiDocumenti.ClearSelection()
    End Sub

End Class
