' Keeps a document's instalment grid and the tables built from it in step. Instalments enter the
' grid in three ways: loaded from TabellaScadenzeDocumenti, typed in by the user, or produced when
' a payment is chosen. On save, the grid rows are the source. SalvaScadenze rewrites
' TabellaScadenzeDocumenti, SalvaRiba rewrites TabellaRiba unless an exported or printed batch
' already holds the document, and AggionaSituazioneScadenze updates TabellaScadenze. Every method
' reads cells by position: 0 date, 1 amount, 2 delete image, 3 edit button, 4 hidden index. The
' Click and MouseDown handlers share the NoGrigliaScadenzeClick flag.
Imports Sollerix.DocumentViewer
Imports System.Web
Imports Newtonsoft.Json.Linq
Imports zxing
Imports zxing.Common
Imports System.Drawing.Imaging
Imports System.Math
Imports Ionic.Zip
Imports System.Drawing.Printing

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''''''''''''''''
    ' Sezione relativa alle scadenze
    ''''''''''''''''''''''''''''''''''''''''

    '''''''''''''''''''''''''''''''''''''''''''''''
    ' Cambio del pagamento selezionato
    Public Sub Pagamento_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Pagamento.SelectedIndexChanged

        ' When NonAggiornarePagamento is True, nothing below runs. This lets the payment be set
        ' without reloading its code, discounts, charges, bank data and instalments.
        If NonAggiornarePagamento = True Then Exit Sub

        '' COD PAGAMENTO
        Call CaricaCodicePagamento()

        '' CARICA GLI SCONTI DEL PAGAMENTO
        Call CaricaParametriPagamento()

        '' Carica le spese incasso se non è oggetto di devoluzione o no è prima nota
        If DaTerzi.Checked = False And CreaCredito.Checked = True Then
            ' Collection charges are loaded only when the document is not from third parties and
            ' creates a credit. In every other case the three charge fields are emptied and the
            ' totals recomputed, so a charge from the previous payment drops out of them.
            Call CaricaSpeseIncassoLegateAlPagamento()
        Else
            DescrizioneSpeseIncasso.Text = ""
            ImportoSpeseIncasso.Text = ""
            CodiceIvaSpeseIncasso.Text = ""
            '' AGGIORNA I TOTALI
            Call CalcolaTotali()
        End If

        '' Se non esiste il codice pagamento
        If EsistenzaCodicePagamento(CodicePagamento.Text) = True Then
            ' CaricaCodicePagamento has just filled CodicePagamento. If that code does not exist
            ' it is cleared and the combo turns white, so an unknown code is never kept.
            Pagamento.BackColor = ColoreInfo.BackColor
        Else
            CodicePagamento.Text = ""
            Pagamento.BackColor = System.Drawing.Color.White
        End If

        '' Carica i dati bacari nel caso siano ribà
        Call CaricaDatiBancari()

        '' CREA LE SCADENZE AUTOMATICAMENTE CON QUESTO PAGAMENTO APPENA SELEZIONATO
        If UtilizzaScadenzeManuali.Checked = False Then Call CreaScadenzeAutomaticamente_Click("", AcceptButton)

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Pulisce tutti i campi relativi alle scadenze
    Public Sub PulisciCampiScadenze()
        ' Empties only the input fields used by InserisciScadenza and the selection; grid rows
        ' stay. It is called after an insert, after the grid is cleared and when Escape is pressed
        ' in the grid.
        IndiceScadenza.Text = ""
        DataScadenza.Text = ""
        ImportoScadenza.Text = ""
        GrigliaScadenze.ClearSelection()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' Crea le colonne della griglia delle scdenze
    Public Sub DimensionaGrigliaScadenze()

        '''''''''''''''' Crea la griglia delle scadenze
        On Error Resume Next
        ' Unbinds the grid and drops all rows and columns, so a repeated call does not add a
        ' second set of columns. Any error from this reset is ignored, and normal error handling
        ' returns right after.
        GrigliaScadenze.DataSource = Nothing
        GrigliaScadenze.RowCount = 0
        GrigliaScadenze.ColumnCount = 0
        GrigliaScadenze.Refresh()
        On Error GoTo 0

        ''' INSERISCE LE COLONNE DELLA GRIGLIA
        Dim NewColonnaData As DataGridViewTextBoxColumn
        ' Date cells hold short-date text, as written by CaricaScadenze or copied from
        ' DataScadenza. Every reader passes their FormattedValue through DateValue.
        NewColonnaData = New DataGridViewTextBoxColumn
        NewColonnaData.HeaderText = "Data"
        NewColonnaData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        NewColonnaData.Width = 70
        NewColonnaData.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black

        Dim NewColonnaImporto As DataGridViewTextBoxColumn
        ' Amounts are shown with g_FormatoValuta and read back from FormattedValue through
        ' ConvertiInNumero or ConvertiInNumeroPerDB. Fill gives this column whatever width the
        ' fixed-width columns leave.
        NewColonnaImporto = New DataGridViewTextBoxColumn
        NewColonnaImporto.HeaderText = "Importo"
        NewColonnaImporto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        NewColonnaImporto.DefaultCellStyle.Format = g_FormatoValuta
        NewColonnaImporto.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        NewColonnaImporto.Width = 110
        NewColonnaImporto.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        NewColonnaImporto.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' CANCELLA LO SCADENZARIO
        Dim NewColonnaCancella As DataGridViewImageColumn
        ' A click on this image removes the row in GrigliaScadenze_Click, but only in manual mode.
        NewColonnaCancella = New DataGridViewImageColumn
        NewColonnaCancella.Image = PulsantePerImmagine.Image
        NewColonnaCancella.HeaderText = ""
        NewColonnaCancella.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        NewColonnaCancella.Width = 25

        ' MODIFICA LA SCADENZA
        Dim NewColonnaScandenzeModifica As DataGridViewButtonColumn
        ' Clicking this button column (index 3) opens F_InserimentoScadenza for the index stored
        ' in column 4 of the same row.
        NewColonnaScandenzeModifica = New DataGridViewButtonColumn
        NewColonnaScandenzeModifica.Text = "«"
        NewColonnaScandenzeModifica.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        NewColonnaScandenzeModifica.DataPropertyName = ""
        NewColonnaScandenzeModifica.UseColumnTextForButtonValue = True
        NewColonnaScandenzeModifica.HeaderText = ""
        NewColonnaScandenzeModifica.Name = ""
        NewColonnaScandenzeModifica.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        NewColonnaScandenzeModifica.Width = 25

        ' COLONNA DELL'INDICE NON VISIBILE
        Dim NewColonnaIndiceScadenza As DataGridViewTextBoxColumn
        ' Hidden column read only by GrigliaScadenze_Click, through Val. An empty cell therefore
        ' yields index 0.
        NewColonnaIndiceScadenza = New DataGridViewTextBoxColumn
        NewColonnaIndiceScadenza.HeaderText = "Indice"
        NewColonnaIndiceScadenza.Width = 85

        ' INSERISCE LE COLONNE NEL DATAGRID
        Me.GrigliaScadenze.Columns.Insert(0, NewColonnaData)
        ' These insert positions fix the column indices 0 to 4 that every other method in this
        ' part uses.
        Me.GrigliaScadenze.Columns.Insert(1, NewColonnaImporto)
        Me.GrigliaScadenze.Columns.Insert(2, NewColonnaCancella)
        Me.GrigliaScadenze.Columns.Insert(3, NewColonnaScandenzeModifica)
        Me.GrigliaScadenze.Columns.Insert(4, NewColonnaIndiceScadenza)

        '''''''''''''''''''''''''''''''''''''''''
        ' Visualizza o nasconde le colonne
        If UtilizzaScadenzeManuali.Checked = True Then
            ' The delete column is visible only with manual instalments, the same condition
            ' GrigliaScadenze_Click checks before deleting.
            ' VisualizzaNascondiColonnaModificaScadenza runs after all columns exist, because it
            ' acts on them.
            GrigliaScadenze.Columns(2).Visible = True
        Else
            GrigliaScadenze.Columns(2).Visible = False
        End If
        Call VisualizzaNascondiColonnaModificaScadenza()

        ' NASCONDE LA COLONNA INDICE
        Me.GrigliaScadenze.Columns(4).Visible = False

        ''' SETTA LE COLONNE NON RIORDINABILI
        GrigliaScadenze.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        ' Sorting is off for every column, so rows keep their load or insert order. SalvaRiba
        ' numbers instalments by row position, and CaricaScadenze orders them by date.
        GrigliaScadenze.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaScadenze.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''
    ' Salva nel DB le scadenze
    Public Sub SalvaScadenze()
        ' Delete-then-insert: every stored row of the document is removed, then one INSERT runs
        ' per grid row. An empty grid leaves the document with no stored instalments. DateValue
        ' throws if the document date or a row date is not a valid date.
        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand

        ' CANCELLA TUTTE LE SCADENZE RELATIVE
        g_Comando = "DELETE from TabellaScadenzeDocumenti where IndiceDocumento = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' RISCRIVE TUTTE LE SCADENZE RELATIVE
        For i As Integer = 0 To GrigliaScadenze.RowCount - 1
            ' CREA UN NUOVO COMANDO DI AGGIORNAMENTO
            g_Comando = "INSERT INTO TabellaScadenzeDocumenti (IndiceDocumento, CodiceDocumento, TipoDocumento, NumeroDocumento, " _
                & "SerieDocumento, DataDocumento,  IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, DataScadenza, ImportoScadenza) "

            g_Comando = g_Comando & "VALUES ("
            ' Numeric fields go through Val and are written unquoted, so text that is not a number
            ' becomes 0. Text fields pass through ConvertiInStringa inside single quotes.
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceDocumento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoDocumento.Text) & "', "
            g_Comando = g_Comando & "" & Val(NumeroDocumento.Text) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(SerieDocumento.Text) & "', "
            g_Comando = g_Comando & "'" & DateValue(DataDocumento.Text) & "', "
            g_Comando = g_Comando & "" & Val(IndiceAnagrafica.Text) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(RagioneSociale.Text) & "', "
            ' Str always writes a period as decimal separator, whatever the locale. An amount of
            ' 1250.5 becomes " 1250.5", and the leading space is harmless in the SQL.
            g_Comando = g_Comando & "'" & DateValue(GrigliaScadenze.Rows(i).Cells(0).FormattedValue) & "', "
            g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaScadenze.Rows(i).Cells(1).FormattedValue)) & " "
            g_Comando = g_Comando & ") "

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        Next


    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''
    ' Carica i dati nella tabella delle scadenze
    Public Sub CaricaScadenze()
        ' Reads the stored date and amount of the document, ordered by date, and replaces the grid
        ' rows with them. Column 4 is left empty here.
        Dim Reader As OleDb.OleDbDataReader
        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim LocalCommand As String

        ' Crea il comando per la ricerca
        LocalCommand = "Select DataScadenza, ImportoScadenza FROM TabellaScadenzeDocumenti where IndiceDocumento = " & Val(Indice.Text) & " order by DataScadenza "
        Comando.CommandText = LocalCommand
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()


        ' CANCELLA LE SCADENZE VISUALIZZATE PRECEDENTEMENTE
        GrigliaScadenze.RowCount = 0
        ' riempe le schede
        Dim TmpConta As Integer
        ' The grid is emptied just before, so TmpConta always equals the index of the row Rows.Add
        ' has just appended.
        TmpConta = 0

        If Reader.HasRows Then
            While Reader.Read
                ' CREA UNA NUOVA RIGA VUOTA
                GrigliaScadenze.Rows.Add()
                ' The date is stored as short-date text, like a typed date. The amount keeps its
                ' database value, and the column's g_FormatoValuta format displays it.
                GrigliaScadenze.Rows(TmpConta).Cells(0).Value = FormatDateTime(Reader("DataScadenza"), DateFormat.ShortDate)
                GrigliaScadenze.Rows(TmpConta).Cells(1).Value = Reader("ImportoScadenza")
                TmpConta = TmpConta + 1
            End While
        End If

        ' The reader must be closed before the shared ConnessioneDB can run another command.
        Reader.Close()

        GrigliaScadenze.ClearSelection()
    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''
    ' Salva il documento in Tabella scadenze che fanno
    ' riferimento a documenti RiBa
    Public Sub SalvaRiba()
        ' Two commands are used because the DELETE below runs on the same connection while the
        ' first command's reader is still open.
        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim ComandoDB As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim RecordPresente As Boolean = False
        Dim StringaRiferimaneto As String

        ' CONTROLLA SE IL DOCUMENTO E' INCLUSO IN UN DISTINTA DICUMULATIVA RIBA
        g_Comando = "Select Indice FROM TabellaRiba where IndiceDocumento = " & Val(Indice.Text) & " and EsportataStampata = 1 "
        ' If any row of this document has EsportataStampata = 1, TabellaRiba is left exactly as it
        ' is: no delete and no insert.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDb.OleDbDataReader = Comando.ExecuteReader()
        ' RecordPresente becomes True here, after the old rows are deleted, and this value lets
        ' the rewrite go ahead. The delete comes before the payment checks below, so a document
        ' whose payment is no longer RiBa ends up with no TabellaRiba rows.
        If Reader.HasRows = False Then
            ' CANCELLA TUTTE LE SCADENZE RELATIVE
            g_Comando = "DELETE from TabellaRiba where IndiceDocumento = " & Val(Indice.Text) & " "
            ComandoDB.CommandText = g_Comando
            ComandoDB.Connection = ConnessioneDB
            ComandoDB.ExecuteNonQuery()
            ComandoDB.Dispose()
            RecordPresente = True
        Else
            RecordPresente = False
        End If
        Reader.Close()

        ' SE RECORD PRESENTE 
        If RecordPresente = False Then
        Else

            ''''''''''''''''''''''''
            ' Se si tratta di scadezne non automatiche devono trattare le ritenute e le spesesse bancarie
            ' solo se è stato indicato un codice pagamento ribà 
            If ScadenzeAutomatiche.Checked = True Then
                ' With automatic instalments, rows are written only if TipoPagamento contains
                ' "Riba" and a payment code is set.
                If TipoPagamento.Text Like "*Riba*" = False Or CodicePagamento.Text = "" Then Exit Sub
            Else
                ' With manual instalments, the RiBaPagamentoManuale box alone decides whether rows
                ' are written.
                If RiBaPagamentoManuale.Checked = False Then Exit Sub
            End If
            ''''''''''''''''''''''''

            ' STRINGA DI RIFERIMENTO AL DOCUMENTO
            StringaRiferimaneto = TipoDocumento.Text & " N° " & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text

            ' RISCRIVE TUTTE LE SCADENZE RELATIVE
            For i As Integer = 0 To GrigliaScadenze.RowCount - 1

                ' CREA UN NUOVO COMANDO DI AGGIORNAMENTO
                g_Comando = "INSERT INTO TabellaRiba (IndiceDocumento, CodiceAnagrafica, RagioneSociale, PartitaIva, CodiceFiscale, RiferimentoDocumento, " _
                    & " CodicePagamento, Pagamento, DataScadenza, ImportoScadenza, TotaleDocumento, " _
                    & " CodiceBancaPropria, BancaPropria, AgenziaBancaPropria, IbanBancaPropria, BicBancaPropria, CodicePaeseBancaPropria, CinIbanBancaPropria, CinBancaPropria, AbiBancaPropria, CabBancaPropria, CCBancaPropria, " _
                    & " BancaCliente, AgenziaBancaCliente, IbanBancaCliente, BicBancaCliente, CodicePaeseBancaCliente, CinIbanBancaCliente, CinBancaCliente, AbiBancaCliente, CabBancaCliente, CCBancaCliente, " _
                    & " TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, Cap, Comune, Provincia, Indirizzo, NumeroScadenza, NoteBancaCliente) "

                ' One row is written per grid instalment. Each row repeats the customer, both
                ' banks and the document reference, for example "Fattura N° 12/A del " followed by
                ' the document date text.
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(RagioneSociale.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(PartitaIva.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Me.CodiceFiscale.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(StringaRiferimaneto) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodicePagamento.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Pagamento.Text) & "', "
                g_Comando = g_Comando & "'" & DateValue(GrigliaScadenze.Rows(i).Cells(0).FormattedValue) & "', "
                g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaScadenze.Rows(i).Cells(1).FormattedValue)) & ", "
                ' The TotaleDocumento column takes the net amount due. When that is zero, it takes
                ' the document total instead.
                If ConvertiInNumero(NettoDaPagare.Text) = 0 Then
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "
                Else
                    g_Comando = g_Comando & "" & Str(ConvertiInNumero(NettoDaPagare.Text)) & ", "
                End If

                ' Own-bank data come from the document's bank fields. The same IBAN slicing is
                ' repeated below for the customer's bank.
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceBanca.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Banca.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Agenzia.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(Iban.Text)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Bic.Text) & "', "
                ' The slices follow the Italian IBAN layout: country code at 1-2, check digits at
                ' 3-4, CIN at 5, ABI at 6-10, CAB at 11-15 and the account at 16-27. Mid does not
                ' fail on short text and gives a shorter or empty string instead.
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(Iban.Text, 1, 2)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(Iban.Text, 3, 2)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(Iban.Text, 5, 1)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(Iban.Text, 6, 5)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(Iban.Text, 11, 5)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(Iban.Text, 16, 12)) & "', "

                g_Comando = g_Comando & "'" & ConvertiInStringa(DescrizioneBancaCliente.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(AgenziaBancaCliente.Text) & "', "
                ' The customer's bank fields follow the same order as the own-bank ones:
                ' description, branch, IBAN, BIC, then the IBAN slices.
                g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(IbanBancaCliente.Text)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(BicBancaCliente.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(IbanBancaCliente.Text, 1, 2)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(IbanBancaCliente.Text, 3, 2)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(IbanBancaCliente.Text, 5, 1)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(IbanBancaCliente.Text, 6, 5)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(IbanBancaCliente.Text, 11, 5)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(IbanBancaCliente.Text, 16, 12)) & "', "

                g_Comando = g_Comando & "'" & ConvertiInStringa(TipoDocumento.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(NumeroDocumento.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(SerieDocumento.Text) & "', "
                ' As in SalvaScadenze, DateValue throws if DataDocumento does not hold a valid
                ' date.
                g_Comando = g_Comando & "'" & DateValue(DataDocumento.Text) & "', "

                g_Comando = g_Comando & "'" & ConvertiInStringa(Cap.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Comune.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Provincia.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Indirizzo.Text) & "', "

                ' A single row is labelled "Unica scadenza". Otherwise each row gets its position,
                ' so the third row (i = 2) becomes "3° scadenza".
                If GrigliaScadenze.RowCount = 1 Then
                    g_Comando = g_Comando & "'Unica scadenza', "
                Else
                    g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(i + 1)) & "° scadenza', "
                End If
                g_Comando = g_Comando & "'" & ConvertiInStringa(NoteBancaCliente.Text) & "' "

                g_Comando = g_Comando & ") "

                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            Next
        End If

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cancella le scadenze visualizzate
    Private Sub CancellaScadenzeVisualizzate_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CancellaScadenzeVisualizzate.Click
        ' CANCELLA LE SCADENZE VISUALIZZATE PRECEDENTEMENTE
        GrigliaScadenze.RowCount = 0
        ' Only the grid and the input fields are cleared here. The stored instalments change when
        ' one of the save methods runs.
        Call PulisciCampiScadenze()
    End Sub

    '''''''''''''''''''''''''''''''''''''
    'Inserisce una scadenza
    Public Sub InserisciScadenza_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles InserisciScadenza.Click
        Dim Comando As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim TmpConta As Integer
        ' Only the date is checked. The amount goes through ConvertiInNumero without a check and
        ' is formatted to g_DecimaliValuta decimals.
        If IsDateCris(DataScadenza.Text) = False Then
            MsgBox("Attenzione inserire correttamente la data della scadenza!", MsgBoxStyle.Critical)
            DataScadenza.Focus()
        Else
            ''' CONTROLLO CHE NON CI SIANO SCADENZE UGUALI
            If ScadenzeManuali.Checked = True Then
                ' Duplicates are rejected only when ScadenzeManuali is checked. Both sides pass
                ' through DateValue, so two different spellings of the same day still match.
                For TmpConta = 0 To GrigliaScadenze.RowCount - 1
                    If DateValue(DataScadenza.Text) = DateValue(GrigliaScadenze.Rows(TmpConta).Cells(0).FormattedValue) Then
                        MsgBox("Attenzione già esiste una scadenza a questa data!", MsgBoxStyle.Critical)
                        DataScadenza.Focus()
                        Exit Sub
                    End If
                Next
            End If
            ' AGGIUNGE UNA SOLA RIGA AL DATAGRID
            GrigliaScadenze.Rows.Add(1)
            ' AGGIUNGE I DATI NELL'ULTIMA RIGA
            GrigliaScadenze.Rows(GrigliaScadenze.RowCount - 1).Cells(0).Value = DataScadenza.Text
            ' With g_DecimaliValuta = 2, an input of 100 is stored as the text 100,00 under an
            ' Italian locale. It is later parsed back by ConvertiInNumero.
            GrigliaScadenze.Rows(GrigliaScadenze.RowCount - 1).Cells(1).Value = FormatNumber(ConvertiInNumero(ImportoScadenza.Text), g_DecimaliValuta)
            ' Modificato is set here, as when a row is deleted from the grid.
            Modificato = True
            '' PULISCE GLI STESSI CAMPI
            Call PulisciCampiScadenze()
            DataScadenza.Focus()
            GrigliaScadenze.ClearSelection()

        End If
    End Sub

    ''''''''''''''''''''''''''''''''
    'Inserisce la data attraverso il calendario
    Private Sub DataScadenza_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataScadenza.DoubleClick
        ' g_DataSelezionata is shared with F_Calendario. It is seeded with the current text, and
        ' if it comes back empty the field keeps its value. Any error from the dialog is ignored.
        On Error Resume Next
        g_DataSelezionata = DataScadenza.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataScadenza.Text = g_DataSelezionata
        ImportoScadenza.Focus()
        On Error GoTo 0
    End Sub

    ''''''''''''''''''''''''''''''''''''''''
    ' Controllo sulla data
    Private Sub DataScadenza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataScadenza.LostFocus

        ' The text is first normalised by ConvertiInDataSenzaMsgbox. Anything IsDateCris still
        ' rejects is emptied, which makes InserisciScadenza refuse the insert.
        DataScadenza.Text = ConvertiInDataSenzaMsgbox(DataScadenza.Text)

        ' Se non è una data la resetta resettare
        If IsDateCris(DataScadenza.Text) = False Then DataScadenza.Text = ""

    End Sub

    Private Sub DataScadenza_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataScadenza.KeyPress

        ' Enter (13) moves focus to the amount field. Setting Handled keeps the carriage return
        ' from reaching the text box; other keys pass through.
        Select Case Asc(e.KeyChar)
            ' Invio, finisce l'inserimento
            Case 13
                ImportoScadenza.Focus()

        End Select
        e.Handled = (e.KeyChar = Chr(13))

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    ' Controllo sulla griglia delle scadenze
    Private Sub GrigliaScadenze_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaScadenze.Click

        ' Every error in this handler is ignored until the final On Error GoTo 0.
        On Error Resume Next

        ''''''''''''''''''
        ' No click sume le righe
        If NoGrigliaScadenzeClick = True Then
            GrigliaScadenze.ClearSelection()
            Exit Sub
        End If
        NoGrigliaScadenzeClick = False

        ''''''''''''''''''''''''
        'CANCELLA LA SCADENZA DALLA GRIGLIA
        If GrigliaScadenze.CurrentCellAddress.X = 2 And UtilizzaScadenzeManuali.Checked = True And ClicSullaCellaCorrente(GrigliaScadenze, 2) Then
            NoGrigliaScadenzeClick = True
            GrigliaScadenze.Rows.RemoveAt(GrigliaScadenze.CurrentRow.Index)
            Modificato = True
        End If

        '''''''''''''''''''''''''''''''''''''''''
        ' Se l'utente fa click su modifica la scadenza
        If GrigliaScadenze.CurrentCellAddress.X = 3 Then
            ' Carica l'indice della scadenza e apre la pagina
            g_IndiceScadenza = CLng(Val(GrigliaScadenze.Rows(GrigliaScadenze.CurrentRow.Index).Cells(4).FormattedValue))
            ' The dialog works on the stored instalment. Afterwards the grid is reloaded from the
            ' database, then the lock state, the colours and the payment status are refreshed in
            ' that order.
            F_InserimentoScadenza.ShowDialog()
            '' Ricarica le scadenze
            Call CaricaScadenze()
            ' The lock mode is chosen from ScadenzeAutomatiche: "Automatica" when it is checked,
            ' otherwise "Manuale".
            If ScadenzeAutomatiche.Checked = True Then
                Call BloccaSbloccaScadenzeManualiAutomatiche("Automatica")
            Else
                Call BloccaSbloccaScadenzeManualiAutomatiche("Manuale")
            End If
            Call ColoraStatoScadenze()
            Call ControllaStatoPagamentoDocumento()
        End If

        ' The selection is always cleared at the end, so no row stays highlighted after a delete
        ' or an edit.
        GrigliaScadenze.ClearSelection()

        On Error GoTo 0

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    ' Controllo sulla griglia delle scadenze
    Private Sub GrigliaScadenze_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaScadenze.DoubleClick

        On Error Resume Next

        ' A double click does nothing but clear the selection. Any error it raises is ignored.
        GrigliaScadenze.ClearSelection()

        On Error GoTo 0
    End Sub
    Private Sub GrigliaScadenze_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaScadenze.MouseDown
        ' Each new mouse press clears the flag, so the Click that follows can act again.
        NoGrigliaScadenzeClick = False
    End Sub


    Private Sub GrigliaScadenze_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaScadenze.KeyPress

        ' Escape (27) empties the input fields and clears the grid selection through
        ' PulisciCampiScadenze.
        Select Case Asc(e.KeyChar)
            Case 27      'Seleziona un una scadenza
                Call PulisciCampiScadenze()
        End Select

    End Sub

    Private Sub GrigliaScadenze_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaScadenze.KeyDown

        ' Se preme l'invio, come verifica
        If e.KeyCode = Keys.Return Then
            ' SuppressKeyPress stops the grid from handling Enter, so the current row does not
            ' move down.
            e.SuppressKeyPress = True
        End If

    End Sub

    ''' <summary>
    ''' Sum of the instalments in the due-date grid, added to the customer's open debts by the
    ''' credit-limit check of the save.
    ''' </summary>
    Public Function SommaImportiScadenze() As Double
        ' Sums the column 1 amounts from their formatted text. Rows of 300 and 200 give 500. With
        ' an empty grid, a net due of 0 and a total of 610, the result is 610.
        Dim Somma As Double = 0
        For i As Integer = 0 To GrigliaScadenze.RowCount - 1
            Somma = Somma + ConvertiInNumero(GrigliaScadenze.Rows(i).Cells(1).FormattedValue)
        Next
        ' With no instalments yet, the document's amount due is what the customer will owe.
        If GrigliaScadenze.RowCount = 0 Then
            If ConvertiInNumero(NettoDaPagare.Text) <> 0 Then Somma = ConvertiInNumero(NettoDaPagare.Text) Else Somma = ConvertiInNumero(TotaleDocumento.Text)
        End If
        Return Somma
    End Function

    ''' <summary>
    ''' Brings the schedule (TabellaScadenze) in line with the due-date grid. When the stored
    ''' instalments differ in count, date or amount (TrovateScadenzeDifferenti) they are deleted with
    ''' their payments and written again, one per grid row, through CreaNuovaScadenza; otherwise only
    ''' the customer, payment and bank data of the stored instalments are refreshed.
    ''' </summary>
    Public Sub AggionaSituazioneScadenze()
        Dim Comando As New OleDb.OleDbCommand
        Dim Stato As String
        Dim Dare, Avere As Double
        Dim RiferimentoInterno As String = TipoDocumento.Text & " N° " & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text
        Dim RiferimentoFornitore As String = ""
        Dim Esigibilita As String

        ' The supplier reference is built only for third-party documents. Otherwise it stays
        ' empty, and the IIf below uses the internal reference as the main one.
        If DaTerzi.Checked Then RiferimentoFornitore = Riferimento.Text & " N° " & NumeroRiferimento.Text & " del " & DataRiferimento.Text
        ' The label text must match exactly, quotes included. Any other text counts as deferred
        ' VAT.
        If LabelEsigibilitaIva.Text = """IMMEDIATA""" Then Esigibilita = "Immediata" Else Esigibilita = "Differita"

        If TrovateScadenzeDifferenti() Then
            CancellaScadenzeAssociate()
            ' A document marked as paid settles each instalment at once.
            If ImpostaDocumentoComePagato.Checked Then Stato = "Saldata" Else Stato = "Aperta"
            For i As Integer = 0 To GrigliaScadenze.RowCount - 1
                Dare = 0
                Avere = 0
                ' A credit document puts the amount in Avere, and any other kind puts it in Dare.
                ' For example, 500 on a credit gives Dare 0 and Avere 500, with a residual of 500,
                ' or 0 when Stato is Saldata.
                If CreaCreditoDebito.Text = "Credito" Then
                    Avere = ConvertiInNumero(GrigliaScadenze.Rows(i).Cells(1).FormattedValue)
                Else
                    Dare = ConvertiInNumero(GrigliaScadenze.Rows(i).Cells(1).FormattedValue)
                End If
                ' Each call passes the row's position plus one as the instalment number and the
                ' date through DateValue. The RiBa and transfer flags are converted by
                ' ConvertiTrueFalse.
                CreaNuovaScadenza(CLng(Val(Indice.Text)), CodiceDocumento.Text, CLng(Val(NumeroDocumento.Text)), DateValue(GrigliaScadenze.Rows(i).Cells(0).FormattedValue),
                                  CLng(Val(IndiceAnagrafica.Text)), RagioneSociale.Text, CStr(i + 1), IIf(DaTerzi.Checked, RiferimentoFornitore, RiferimentoInterno),
                                  RiferimentoInterno, RiferimentoFornitore, CodicePagamento.Text, Pagamento.Text, CodiceBanca.Text, Banca.Text,
                                  Dare, Avere, IIf(Stato = "Saldata", 0, Dare + Avere), Stato, CodiceAgente.Text, Agente.Text, Esigibilita, RegistroIva.Text,
                                  CLng(Val(IndiceCommessa.Text)), CodiceCommessa.Text, ConvertiTrueFalse(RiBaPagamentoManuale.Checked), ConvertiTrueFalse(BonificoPagamentoManuale.Checked),
                                  DescrizioneBancaCliente.Text, IbanBancaCliente.Text)
            Next
        Else
            ' OleDb binds "?" placeholders by position and ignores the parameter names. The
            ' AddWithValue calls must therefore keep the order of the placeholders, with the WHERE
            ' value last.
            g_Comando = "UPDATE TabellaScadenze SET IndiceAnagrafica = ?, Anagrafica = ?, CodicePagamento = ?, Pagamento = ?, CodiceBanca = ?, Banca = ?, RiferimentoDocumentoInterno = ?, CodiceAgente = ?, Agente = ? WHERE IndiceDocumentoAssociato = ?"
            ' The document and customer indices go through Val and CInt, so empty text binds 0.
            Comando.Parameters.AddWithValue("@IndiceAnagrafica", CInt(Val(IndiceAnagrafica.Text)))
            Comando.Parameters.AddWithValue("@Anagrafica", RagioneSociale.Text)
            Comando.Parameters.AddWithValue("@CodicePagamento", CodicePagamento.Text)
            Comando.Parameters.AddWithValue("@Pagamento", Pagamento.Text)
            Comando.Parameters.AddWithValue("@CodiceBanca", CodiceBanca.Text)
            Comando.Parameters.AddWithValue("@Banca", Banca.Text)
            Comando.Parameters.AddWithValue("@RiferimentoDocumentoInterno", RiferimentoInterno)
            Comando.Parameters.AddWithValue("@CodiceAgente", CodiceAgente.Text)
            Comando.Parameters.AddWithValue("@Agente", Agente.Text)
            Comando.Parameters.AddWithValue("@IndiceDocumentoAssociato", CInt(Val(Indice.Text)))
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If
    End Sub

End Class
