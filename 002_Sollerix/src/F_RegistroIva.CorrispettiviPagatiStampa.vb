' Turns deferred-VAT payments on sales receipts into rows of the VAT register grid, and copies
' grid rows into TabellaStampa for the VAT settlement print and for the sales, purchases and
' receipts registers. Each menu handler asks for a starting page number, opens the print
' connection and sets the report name and selection. It then rebuilds TabellaStampa from the rows
' now in Griglia and shows the preview. The grid's state decides what gets printed: row height 30
' marks bold rows, cell colours and empty cells in columns 7 and 8 pick the rows, and column 9
' holds the register type. g_Comando is one shared string that every query builder overwrites, so
' each command must take its text before the next helper runs.
Imports System.Data.OleDb

Partial Public Class F_RegistroIva
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region


#Region "Procedure"

    ''' <summary>
    ''' Adds to Griglia one header row and then one row per payment on deferred-VAT receipts within
    ''' the period chosen in the form. It adds the paid share of each document's VAT to the running
    ''' totals.
    ''' </summary>
    Sub InserisciCorrispettiviPagati()
        'Aggiunge i corrispettivi con scadenza ad imposta differita pagati

        Dim CmdPagamenti = New OleDb.OleDbCommand
        Dim CmdDescrizione = New OleDb.OleDbCommand
        Dim CmdIvaDelDocumento = New OleDb.OleDbCommand
        Dim IvaPagataTMP As Double
        Dim IntestazionePagamentoGiaInserita As Boolean = False

        ' Keeps only schedule rows with deferred VAT in the receipts register and a non-null
        ' Avere, joined to their payments and to the owning document. Payments must fall in the
        ' year Val(Anno.Text); non-numeric text gives 0 and matches nothing.
        g_Comando = "Select * FROM (TabellaScadenze INNER JOIN TabellaPagamentiScadenza ON TabellaPagamentiScadenza.IndiceAssociatoScadenza = TabellaScadenze.Indice) " _
                    & " INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaScadenze.IndiceDocumentoAssociato " _
                    & " where TabellaScadenze.EsigibilitaIva = 'Differita' and TabellaScadenze.RegistroIva = 'Corrispettivo' and not isnull(TabellaScadenze.Avere) " _
                    & "and Year(TabellaPagamentiScadenza.DataPagamento) = " & Val(Anno.Text) & " "

        ' A monthly period narrows to the single month that ConvertiMeseInNumero derives from the
        ' month name.
        If Mensile.Checked Then
            g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) = " & ConvertiMeseInNumero(Mese.Text) & " "
        End If

        If Trimestrale.Checked Then
            ' The quarter is matched on its exact label text. Any other text adds no month filter,
            ' so the whole year is read.
            If Trimestre.Text = "1° Trimestre" Then g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 1 and month(TabellaPagamentiScadenza.DataPagamento) <= 3 "
            If Trimestre.Text = "2° Trimestre" Then g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 4 and month(TabellaPagamentiScadenza.DataPagamento) <= 6 "
            If Trimestre.Text = "3° Trimestre" Then g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 7 and month(TabellaPagamentiScadenza.DataPagamento) <= 9 "
            If Trimestre.Text = "4° Trimestre" Then g_Comando = g_Comando & " and month(TabellaPagamentiScadenza.DataPagamento) >= 10 and month(TabellaPagamentiScadenza.DataPagamento) <= 12 "
        End If
        'Aggiunge un ordinamento per la stampa
        If OrdinamentoDecrescente.Checked = True Then
            ' This ordering decides the order of the rows in the grid, and so in any print built
            ' from it.
            g_Comando = g_Comando & " ORDER BY TabellaPagamentiScadenza.DataPagamento DESC "
        Else
            g_Comando = g_Comando & " ORDER BY TabellaPagamentiScadenza.DataPagamento "
        End If

        If g_ArchivioinCloud Then
            ' For the cloud archive, the Access-style SQL (isnull, Year, month) goes through
            ' TraduciQueryPerSQL before it runs.
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        ' The text is copied into the command here because
        ' TrovaIvaADebitoCreditoDaIndiceDocumento, called inside the loop, reassigns g_Comando.
        CmdPagamenti.CommandText = g_Comando
        CmdPagamenti.Connection = ConnessioneDB
        Dim ReadPagamenti As OleDb.OleDbDataReader = CmdPagamenti.ExecuteReader()

        ' When no payment matches, nothing is added, not even the header row.
        If ReadPagamenti.HasRows Then
            Do While ReadPagamenti.Read()
                Dim CodiceIvaDelDocumento, ImportoIvaDelDocumento As String
                CodiceIvaDelDocumento = 0
                ImportoIvaDelDocumento = 0

                ' Avere is the amount shown in column 3 under the taxable-amount heading.
                CodiceIvaDelDocumento = CStr(ReadPagamenti("Avere"))
                ' Takes the VAT debit recorded in the settlement table for the document. It is 0
                ' when there is no row or the value is null.
                ImportoIvaDelDocumento = TrovaIvaADebitoCreditoDaIndiceDocumento(CLng(ReadPagamenti("IndiceDocumentoAssociato")), "IvaADebito")
                ' The document's TotaleIva goes to column 4 as its VAT amount.
                Dim ImportoIvaDelDocumentoDouble = CDbl(ReadPagamenti("TotaleIva"))

                'Carica l'intestazione Corrispettivi pagati (a scadenza con esigibilità differita)
                If IntestazionePagamentoGiaInserita = False Then
                    ' Inserted only once, before the first payment row. Its text is DimGray and
                    ' columns 7 and 8 stay empty, so PreparaStampa leaves it out even though its
                    ' height is 30.
                    Griglia.Rows.Add(1)
                    Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = "« Pagamenti corrispettivi con iva ad esigibilità differita »"
                    'Colora la riga come intestazione
                    Griglia.Item(2, Griglia.RowCount - 1).Style.ForeColor = Color.DimGray
                    Griglia.Item(2, Griglia.RowCount - 1).Style.Font = New Font("Arial", 8, FontStyle.Bold Or FontStyle.Italic)
                    Griglia.Rows(Griglia.RowCount - 1).Height = 30
                    Griglia.Rows(Griglia.RowCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image
                    'Fine colorazione
                    IntestazionePagamentoGiaInserita = True
                End If

                ' Share of the document total covered by this payment, as a percentage. For
                ' example, 500 paid on a TotaleONetto of 1000 gives 50.
                Dim ImponibilePercentuale As Double = CDbl(ReadPagamenti("ImportoPagamento") / ConvertiInNumero(TrovaDatiDocumentoDaIndice(CLng(ReadPagamenti("IndiceDocumentoAssociato")), "TotaleONetto")) * 100)
                ' Paid VAT is the debit VAT times the percentage over 100, rounded to 2 decimals.
                ' For example, 180 of debit at 50% gives 90.00.
                IvaPagataTMP = CDbl(FormatNumber(CDbl(ImportoIvaDelDocumento) / 100 * ImponibilePercentuale, 2, , , ))

                Dim Riferimento As String
                ' Access qualifies join columns that exist in more than one table with the table
                ' name, while the translated cloud query returns the plain column name.
                If g_ArchivioinCloud Then
                    Riferimento = ReadPagamenti("Riferimento")
                Else
                    Riferimento = ReadPagamenti("TabellaScadenze.Riferimento")
                End If

                'Posizione prima riga, cella zero
                Griglia.Rows.Add(1)
                'Immagine bianca
                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ImmagineBianca.Image
                'N° del documento
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = ""
                'Data e Descrizione
                If Not IsDBNull(ReadPagamenti("Descrizione")) Then
                    ' An empty or null description is left out, so the text becomes Riferimento
                    ' (date - payment description) - Anagrafica.
                    If ReadPagamenti("Descrizione") = "" Then
                        Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Riferimento & " (" & ReadPagamenti("DataPagamento") & " - " & ReadPagamenti("DescrizionePagamento") & ") - " & ReadPagamenti("Anagrafica")
                    Else
                        Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Riferimento & " - " & ReadPagamenti("Descrizione") & " (" & ReadPagamenti("DataPagamento") & " - " & ReadPagamenti("DescrizionePagamento") & ") - " & ReadPagamenti("Anagrafica")
                    End If
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Riferimento & " (" & ReadPagamenti("DataPagamento") & " - " & ReadPagamenti("DescrizionePagamento") & ") - " & ReadPagamenti("Anagrafica")
                End If
                'Imponibile
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = FormatNumber(CodiceIvaDelDocumento, 2, , , )
                'Importo dell'IVA
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = FormatNumber(ImportoIvaDelDocumentoDouble, 2, , , )
                'Iva a debito Pagata
                Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = IvaPagataTMP
                'Percentuale di imponibile annuale pagato
                Griglia.Rows(Griglia.RowCount - 1).Cells(6).Value = FormatNumber(ImponibilePercentuale, 2, , , ) & " %"
                'Iva a debito Pagata mensile (Presumo l'imponibile tutto nell'anno corrente)
                Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = IvaPagataTMP
                'Iva a debito Saldo progressivo
                Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = ""
                'Registro
                Griglia.Rows(Griglia.RowCount - 1).Cells(9).Value = "Corrispettivo"
                'Aggiorna il totale da Inserire dell'iva pagata
                TotaleADebitoTMP += IvaPagataTMP
                ' The same paid amount is added to the debit total, the receipts total and
                ' g_IvaVenditePagate, which carries it to the settlement print.
                TotaleCorrispettiviTMP += IvaPagataTMP
                'Infine salva l'iva pagata per la stampa della liquidazione
                g_IvaVenditePagate += IvaPagataTMP
            Loop
        End If

        ' Closing the reader releases ConnessioneDB for the next command run on it.
        ReadPagamenti.Close()
    End Sub

    ''' <summary>
    ''' Reads the first TabellaLiquidazioneIva row for the document index. Tipo equal to
    ''' "IvaACredito" returns the credit column, and any other value returns the debit column. It
    ''' returns 0 when there is no row or the chosen value is null.
    ''' </summary>
    Function TrovaIvaADebitoCreditoDaIndiceDocumento(IndiceDocumentoTMP As Long, Tipo As String) As Double
        'Restituitsce l'iva a credito o a debito in base all'indice del documento
        Dim CmdLiquidazioneIva = New OleDb.OleDbCommand
        ' Unlike the other queries, this one is not passed through TraduciQueryPerSQL.
        g_Comando = "Select * FROM TabellaLiquidazioneIva where IndiceDocumento = " & IndiceDocumentoTMP
        CmdLiquidazioneIva.CommandText = g_Comando
        CmdLiquidazioneIva.Connection = ConnessioneDB
        Dim Read As OleDb.OleDbDataReader = CmdLiquidazioneIva.ExecuteReader()
        Dim TotaleIva As Double = 0
        If Read.HasRows Then
            ' Only the first matching row is read; any further rows for the same document are
            ' ignored.
            Read.Read()
            If Tipo = "IvaACredito" Then
                If Not IsDBNull(Read("IvaACredito")) Then TotaleIva = CDbl(Read("IvaACredito"))
            Else
                If Not IsDBNull(Read("IvaADebito")) Then TotaleIva = CDbl(Read("IvaADebito"))
            End If
        End If
        Read.Close()
        Return TotaleIva
    End Function

#End Region

#Region "Apertura del report Anteprima di Stampa"

    ''' <summary>
    ''' Prints the settlement from the grid rows that PreparaStampa selects, with page numbers
    ''' starting at the number the user enters.
    ''' </summary>
    Private Sub LiquidazioneIvaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LiquidazioneIvaToolStripMenuItem.Click

        'Recupera il numero di pagina dal quale partire per la numerazione delle pagine
        g_NumeroDiPartenzaPagina = CInt(Val(InputBox("Inserire il n° di partenza della pagina:", "Numerazione pagine", "1")))
        ' Val turns non-numeric input, or the empty string from a cancelled InputBox, into 0. That
        ' value, like any negative one, is raised to 1.
        If g_NumeroDiPartenzaPagina <= 0 Then g_NumeroDiPartenzaPagina = 1

        'Apre con i gestionali per la stampa (report Personalizzato)
        ConnessioneDBLSollerix.Open()
        ' The report name and selection string are left in shared globals for the preview form to
        ' pick up.
        g_ReportStampa = "StampaLiquidazioneIva"
        g_QuerySelezioneReport = ""
        ' PreparaStampa writes through ConnessioneDBLSollerix, so the connection must be opened
        ' before this call.
        PreparaStampa()
        'Mostra la stampa (report Personalizzato)
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
        ' The print connection is closed again once the preview has been shown.
        ConnessioneDBLSollerix.Close()

    End Sub

    ''' <summary>
    ''' Same sequence as the settlement print, but it selects only the grid rows whose column 9
    ''' reads "Vendita".
    ''' </summary>
    Private Sub RegistroIvaVenditeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistroIvaVenditeToolStripMenuItem.Click

        'Recupera il numero di pagina dal quale partire per la numerazione delle pagine
        g_NumeroDiPartenzaPagina = CInt(Val(InputBox("Inserire il n° di partenza della pagina:", "Numerazione pagine", "1")))
        If g_NumeroDiPartenzaPagina <= 0 Then g_NumeroDiPartenzaPagina = 1
        'Apre con i gestionali per la stampa (report Personalizzato)
        ConnessioneDBLSollerix.Open()
        g_ReportStampa = "StampaRegistroIva"
        g_QuerySelezioneReport = "VENDITE"
        ' Tipo has to equal the text stored in grid column 9 exactly, or no row is printed.
        PreparaStampaRegistroVenditeAcquisti("Vendita")
        'Mostra la stampa (report Personalizzato)
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
        ConnessioneDBLSollerix.Close()

    End Sub

    ''' <summary>
    ''' Purchases register: the same sequence with the selection "ACQUISTI" and grid rows marked
    ''' "Acquisto".
    ''' </summary>
    Private Sub RegistroIvaAcquistiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistroIvaAcquistiToolStripMenuItem.Click
        'Recupera il numero di pagina dal quale partire per la numerazione delle pagine
        g_NumeroDiPartenzaPagina = CInt(Val(InputBox("Inserire il n° di partenza della pagina:", "Numerazione pagine", "1")))
        If g_NumeroDiPartenzaPagina <= 0 Then g_NumeroDiPartenzaPagina = 1
        'Apre con i gestionali per la stampa (report Personalizzato)
        ConnessioneDBLSollerix.Open()
        g_ReportStampa = "StampaRegistroIva"
        g_QuerySelezioneReport = "ACQUISTI"
        PreparaStampaRegistroVenditeAcquisti("Acquisto")
        'Mostra la stampa (report Personalizzato)
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
        ConnessioneDBLSollerix.Close()
    End Sub

    ''' <summary>
    ''' Receipts register: the same sequence with the selection "CORRISPETTIVI" and grid rows marked
    ''' "Corrispettivo".
    ''' </summary>
    Private Sub RegistroIvaCorrispettiviToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistroIvaCorrispettiviToolStripMenuItem.Click
        'Recupera il numero di pagina dal quale partire per la numerazione delle pagine
        g_NumeroDiPartenzaPagina = CInt(Val(InputBox("Inserire il n° di partenza della pagina:", "Numerazione pagine", "1")))
        If g_NumeroDiPartenzaPagina <= 0 Then g_NumeroDiPartenzaPagina = 1
        'Apre con i gestionali per la stampa (report Personalizzato)
        ConnessioneDBLSollerix.Open()
        g_ReportStampa = "StampaRegistroIva"
        g_QuerySelezioneReport = "CORRISPETTIVI"
        PreparaStampaRegistroVenditeAcquisti("Corrispettivo")
        'Mostra la stampa (report Personalizzato)
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
        ConnessioneDBLSollerix.Close()
    End Sub

#End Region

#Region "Preparazione dati per la stampa"

    ''' <summary>
    ''' Empties TabellaStampa and then copies each selected grid row into it as description, column
    ''' 7, column 8 and a bold flag.
    ''' </summary>
    Sub PreparaStampa()

        Dim CmdEliminaStampa = New OleDb.OleDbCommand
        Dim CmdScritturaStampa = New OleDb.OleDbCommand

        'Prepara l'eliminazione delle stampe precedenti
        g_Comando = "DELETE from TabellaStampa "
        'Esegue il comando
        CmdEliminaStampa.CommandText = g_Comando
        CmdEliminaStampa.Connection = ConnessioneDBLSollerix
        ' Deleting first means each print shows only the rows from this run.
        CmdEliminaStampa.ExecuteNonQuery()
        CmdEliminaStampa.Dispose()

        'Prepara l'esecuzione della stampa
        Dim RigaDescrizione As String = ""

        Dim i As Integer
        ' A row is kept when column 7 or column 8 has a value not drawn in LightGray. It is also
        ' kept when its description is Maroon or Green and both columns are empty. A payment row
        ' with 90.00 in column 7 in the default colour is printed.
        For i = 0 To Griglia.RowCount - 1 Step 1
            'Carica nella stampa solo le righe che non contengono cifre nella riga Saldo Progressivo
            If (Griglia.Rows(i).Cells(7).FormattedValue <> "" And Griglia.Item(7, i).Style.ForeColor <> Color.LightGray) Or (Griglia.Rows(i).Cells(8).FormattedValue <> "" And Griglia.Item(8, i).Style.ForeColor <> Color.LightGray) Or ((Griglia.Item(2, i).Style.ForeColor = Color.Maroon Or Griglia.Item(2, i).Style.ForeColor = Color.Green) And Griglia.Rows(i).Cells(7).FormattedValue = "" And Griglia.Rows(i).Cells(8).FormattedValue = "") Then

                'Prepara l'inserimento riga dettaglio
                g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Grassetto)"
                ' Descrizione1 takes the grid description, Descrizione2 and Descrizione3 take
                ' columns 7 and 8, and Grassetto takes the bold flag.
                g_Comando = g_Comando & "VALUES ("
                'Dati Anagrafici - Testata della tabella
                'Caso segue il dettaglio
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(i).Cells(2).FormattedValue) & "',"
                'Saldo Progressivo (dettaglio)
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(i).Cells(7).FormattedValue) & "',"
                g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(i).Cells(8).FormattedValue) & "',"
                'Grassetto
                If Griglia.Rows(i).Height = 30 Then
                    ' A row height of 30 is how the grid marks header rows, so those rows are
                    ' printed in bold.
                    g_Comando = g_Comando & "" & ConvertiTrueFalse(True) & ""
                Else
                    g_Comando = g_Comando & "" & ConvertiTrueFalse(False) & ""
                End If
                g_Comando = g_Comando & ")"
                'Esegue il comando
                CmdEliminaStampa.CommandText = g_Comando
                CmdEliminaStampa.Connection = ConnessioneDBLSollerix
                ' Each insert runs at once, reusing the same command object for every row.
                CmdEliminaStampa.ExecuteNonQuery()
                CmdEliminaStampa.Dispose()

            End If
        Next

    End Sub

    ''' <summary>
    ''' Empties TabellaStampa and writes one print row per VAT line of each document in the grid
    ''' whose column 9 equals Tipo. Only the first line of a document carries its description.
    ''' </summary>
    Sub PreparaStampaRegistroVenditeAcquisti(Tipo As String)

        Dim CmdEliminaStampa = New OleDb.OleDbCommand
        Dim CmdScritturaStampa = New OleDb.OleDbCommand
        Dim CmdIvaDelDocumento = New OleDb.OleDbCommand
        Dim IntestazioneGiaInserita As Boolean

        'Prepara l'eliminazione delle stampe precedenti
        g_Comando = "DELETE from TabellaStampa "
        'Esegue il comando
        CmdEliminaStampa.CommandText = g_Comando
        CmdEliminaStampa.Connection = ConnessioneDBLSollerix
        CmdEliminaStampa.ExecuteNonQuery()
        CmdEliminaStampa.Dispose()

        'Prepara l'esecuzione della stampa
        Dim Query As String
        Dim RigaDescrizione As String = ""

        Dim i As Integer
        ' Only rows with a document index in column 1 qualify. Because And binds tighter than Or,
        ' a row passes with a value in column 7 or 8, or with a Maroon or Green description and
        ' both columns empty.
        For i = 0 To Griglia.RowCount - 1 Step 1
            'Le righe selezionate devono solo riferirsi ole vendite, numdoc e avere
            If Griglia.Rows(i).Cells(9).FormattedValue = Tipo And Val(Griglia.Rows(i).Cells(1).FormattedValue) > 0 Then
                'Carica nella stampa solo le righe che non contengono cifre nella riga Saldo Progressivo
                If (Griglia.Rows(i).Cells(7).FormattedValue <> "" Or Griglia.Rows(i).Cells(8).FormattedValue <> "") Or (Griglia.Item(2, i).Style.ForeColor = Color.Maroon Or Griglia.Item(2, i).Style.ForeColor = Color.Green) And Griglia.Rows(i).Cells(7).FormattedValue = "" And Griglia.Rows(i).Cells(8).FormattedValue = "" Then

                    'Ricerca in base al numero di documento e al codice Iva
                    IntestazioneGiaInserita = True
                    ' Reads every VAT line of the document whose index is in column 1, together
                    ' with the document itself.
                    Query = "Select * FROM TabellaIvaDelDocumento INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaIvaDelDocumento.IndiceDocumento " _
                    & " where TabellaIvaDelDocumento.IndiceDocumento = " & Val(Griglia.Rows(i).Cells(1).FormattedValue) & "  "

                    If g_ArchivioinCloud Then
                        Query = TraduciQueryPerSQL(Query)
                    End If

                    CmdIvaDelDocumento.CommandText = Query
                    CmdIvaDelDocumento.Connection = ConnessioneDB
                    ' The VAT lines are read from ConnessioneDB while the inserts go to
                    ' ConnessioneDBLSollerix, so both connections are in use at once.
                    Dim ReadIvaDelDocumento As OleDb.OleDbDataReader = CmdIvaDelDocumento.ExecuteReader()

                    If ReadIvaDelDocumento.HasRows Then
                        Do While ReadIvaDelDocumento.Read()

                            'prepara l'inserimento riga dettaglio
                            If IntestazioneGiaInserita Then
                                ' IntestazioneGiaInserita is set to True for each grid row, so
                                ' only that document's first VAT line receives the description.
                                g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5)"
                                g_Comando = g_Comando & "VALUES ("
                                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(Griglia.Rows(i).Cells(2).FormattedValue)) & "',"
                                'Codice articolo (Aliquota iva)
                                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(ReadIvaDelDocumento("Codice"))) & "',"
                                'Imponibile
                                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(ReadIvaDelDocumento("Imponibile"))) & "',"
                                'Importo dell'iva
                                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(ReadIvaDelDocumento("Importo"))) & "', "
                                'Esigibilità Iva
                                If Griglia.Rows(i).Cells(2).FormattedValue.ToString.Contains("Split Payment") Then
                                    ' Descriptions containing "Split Payment" get an empty
                                    ' VAT-collectability marker.
                                    g_Comando = g_Comando & "''"
                                Else
                                    If g_ArchivioinCloud = False Then
                                        ' Otherwise the marker is the first letter of
                                        ' EsigibilitaIva in parentheses, for example "(D)" for
                                        ' "Differita". Access needs the table-qualified column
                                        ' name because of the join.
                                        g_Comando = g_Comando & "'(" & ConvertiInStringa(Mid(CStr(ReadIvaDelDocumento("TabellaIvaDelDocumento.EsigibilitaIva")), 1, 1)) & ")'"
                                    Else
                                        g_Comando = g_Comando & "'(" & ConvertiInStringa(Mid(CStr(ReadIvaDelDocumento("EsigibilitaIva")), 1, 1)) & ")'"
                                    End If
                                End If
                                g_Comando = g_Comando & ")"
                                ' Clearing the flag makes the document's later VAT lines go
                                ' through the branch below.
                                IntestazioneGiaInserita = False
                            Else
                                g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5)"
                                g_Comando = g_Comando & "VALUES ("
                                ' An empty first column lets these lines appear under the document
                                ' described on the line before.
                                g_Comando = g_Comando & "'',"
                                'Codice articolo (Aliquota iva)
                                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(ReadIvaDelDocumento("Codice"))) & "',"
                                'Imponibile
                                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(ReadIvaDelDocumento("Imponibile"))) & "',"
                                'Importo dell'iva
                                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(ReadIvaDelDocumento("Importo"))) & "', "
                                'Esigibilità Iva
                                If Griglia.Rows(i).Cells(2).FormattedValue.ToString.Contains("Split Payment") Then
                                    g_Comando = g_Comando & "''"
                                Else
                                    If g_ArchivioinCloud = False Then
                                        g_Comando = g_Comando & "'(" & ConvertiInStringa(Mid(CStr(ReadIvaDelDocumento("TabellaIvaDelDocumento.EsigibilitaIva")), 1, 1)) & ")'"
                                    Else
                                        g_Comando = g_Comando & "'(" & ConvertiInStringa(Mid(CStr(ReadIvaDelDocumento("EsigibilitaIva")), 1, 1)) & ")'"
                                    End If
                                End If
                                g_Comando = g_Comando & ")"
                            End If

                            'Esegue il comando
                            CmdEliminaStampa.CommandText = g_Comando
                            CmdEliminaStampa.Connection = ConnessioneDBLSollerix
                            CmdEliminaStampa.ExecuteNonQuery()
                            CmdEliminaStampa.Dispose()
                        Loop
                    End If

                    ' The reader is closed before the next grid row reuses the same command for
                    ' its query.
                    ReadIvaDelDocumento.Close()

                End If
            End If
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Clearing the selection on mouse release and on every selection change means no cell stays
    ''' highlighted.
    ''' </summary>
    Private Sub Griglia_MouseUp(sender As Object, e As MouseEventArgs) Handles Griglia.MouseUp
        'Elimina il colore blu delle celle selezionate
        Griglia.ClearSelection()
    End Sub
    Private Sub Griglia_SelectionChanged(sender As Object, e As EventArgs) Handles Griglia.SelectionChanged
        'Elimina il colore blu delle celle selezionate
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' Reloads the grid, since InserisciCorrispettiviPagati picks its ORDER BY from
    ''' OrdinamentoDecrescente.
    ''' </summary>
    Private Sub OrdinamentoCrescente_MouseUp(sender As Object, e As MouseEventArgs) Handles OrdinamentoCrescente.MouseUp
        'Ricarica la griglia con il nuovo ordinamento
        Carica()
    End Sub

    Private Sub OrdinamentoDecrescente_MouseUp(sender As Object, e As MouseEventArgs) Handles OrdinamentoDecrescente.MouseUp
        'Ricarica la griglia con il nuovo ordinamento
        Carica()
    End Sub

End Class
