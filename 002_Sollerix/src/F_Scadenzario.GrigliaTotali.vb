' Part of the F_Scadenzario form that loads the due-date grid and the totals shown beside it.
' AggiornaGriglia first calls CompilaQuerySelezioneGenerale, then runs a join of TabellaScadenze,
' TabellaAnagrafiche and TabellaPagamenti filtered by the shared QuerySelezioneGenerale, and
' rebuilds the grid's columns in a fixed order. CalcolaTotali and its four sum helpers then reuse
' that same filter, so the totals always describe the rows on screen. When g_ArchivioinCloud is
' set, every query goes through TraduciQueryPerSQL and some columns bind to unqualified names. The
' grid event handlers depend on the fixed column positions and on the NoGrigliaClick flag, which
' MouseDown clears and Click sets.
Imports System.Math
Imports System.String
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color

Imports ActiveReports
Imports ActiveReports.Interop
Imports ActiveReports.Design

Imports System.Security.Cryptography
Imports System.Windows.Forms

Partial Public Class F_Scadenzario
    Inherits System.Windows.Forms.Form

    'Filtri

    Public Sub AggiornaGriglia()

        'Salvo il valore riga iniziale
        Dim NumeroMinimo As Integer = Griglia.FirstDisplayedScrollingRowIndex
        ' FirstDisplayedScrollingRowIndex is -1 when no row is displayed. Clamping it to 0 makes
        ' the restore step at the end treat that case as having no saved scroll position.
        If (NumeroMinimo < 0) Then NumeroMinimo = 0

        ' The grid stays hidden while its columns and data are replaced. It is shown again only
        ' after the totals are computed, or in the error path.
        Cursor = Cursors.WaitCursor
        Griglia.Visible = False

        ' The data source is dropped first because RowCount and ColumnCount can only be set on an
        ' unbound grid. The current cell is cleared before the column count goes to zero.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        ' Removing every column lets the inserts below start from an empty grid, so each column
        ' lands exactly at the index the rest of the form uses.
        Griglia.ColumnCount = 0

        Griglia.Refresh()

        ' Without this, binding the joined view would add a column for every field. Those extra
        ' columns would shift the fixed indices used by the hiding, sorting and click code.
        Griglia.AutoGenerateColumns = False

        '###############################
        CompilaQuerySelezioneGenerale()
        '###############################

        If (DichiarazioniGenerali.g_ArchivioinCloud = True) Then

            ' The base condition "indice > 0" is followed directly by QuerySelezioneGenerale. When
            ' that filter is not empty, it must therefore continue the where clause, for example
            ' with a leading "and".
            Query = "select * from (TabellaScadenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica) LEFT JOIN TabellaPagamenti ON TabellaPagamenti.Codice = TabellaScadenze.CodicePagamento where TabellaScadenze.indice > 0 " & QuerySelezioneGenerale
            Query = FunzioniGenerali.TraduciQueryPerSQL(Query)

        Else

            ' In the local database the select * over the join qualifies field names that appear
            ' in more than one table, such as TabellaScadenze.Indice. That is why the local
            ' bindings below use qualified names.
            Query = "select * from (TabellaScadenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica) LEFT JOIN TabellaPagamenti ON TabellaPagamenti.Codice = TabellaScadenze.CodicePagamento where TabellaScadenze.indice > 0 " & QuerySelezioneGenerale

        End If

        Try


            Dim DataSet As New DataSet
            ' Fill opens the shared connection if it is closed. It loads every matching row into a
            ' single DataTable named TabellaScadenze, which is later bound through its
            ' DefaultView.
            Dim AdapterCausali As New OleDb.OleDbDataAdapter(Query, DichiarazioniGenerali.ConnessioneDB)

            AdapterCausali.Fill(DataSet, "TabellaScadenze")

            Dim ColonnaAnagrafica As DataGridViewTextBoxColumn
            Dim ColonnaDiImmagine As DataGridViewImageColumn

            Dim ColonnaDiCheck As DataGridViewCheckBoxColumn

            Dim ColonnaIndice As DataGridViewTextBoxColumn
            Dim ColonnaIndiceDocumentoAssociato As DataGridViewTextBoxColumn
            Dim ColonnaIndiceAnagrafica As DataGridViewTextBoxColumn
            Dim ColonnaData As DataGridViewTextBoxColumn
            Dim ColonnaDescrizione255 As DataGridViewTextBoxColumn

            Dim ColonnaRiferimento As DataGridViewTextBoxColumn
            Dim ColonnaCodicePagamento As DataGridViewTextBoxColumn
            Dim ColonnaBanca As DataGridViewTextBoxColumn

            Dim ColonnaDare As DataGridViewTextBoxColumn
            Dim ColonnaAvere As DataGridViewTextBoxColumn
            Dim ColonnaResiduoDaPagare As DataGridViewTextBoxColumn

            Dim ColonnaAperta As DataGridViewTextBoxColumn
            Dim ColonnaSaldata As DataGridViewTextBoxColumn
            Dim ColonnaInsoluta As DataGridViewTextBoxColumn

            Dim ColonnaRiferimentoDocumentoInterno As DataGridViewTextBoxColumn
            Dim ColonnaRiferimentoDocumentoFornitore As DataGridViewTextBoxColumn

            Dim ColonnaCodiceAnagraficaTabellaAnagrafiche As DataGridViewTextBoxColumn
            Dim ColonnaPartitaIva As DataGridViewTextBoxColumn

            'Indice
            ColonnaIndice = New DataGridViewTextBoxColumn

            '###########################################
            If (DichiarazioniGenerali.g_ArchivioinCloud = True) Then

                ' The translated cloud query returns this field unqualified, so both the binding
                ' and the column name are plain "Indice".
                ColonnaIndice.DataPropertyName = "Indice"
                ColonnaIndice.HeaderText = "Indice"
                ColonnaIndice.Name = "Indice"

            Else

                ' For the local database the name is qualified too, matching the field name the
                ' join produces.
                ColonnaIndice.DataPropertyName = "TabellaScadenze.Indice"
                ColonnaIndice.HeaderText = "Indice"
                ColonnaIndice.Name = "TabellaScadenze.Indice"

            End If
            '###########################################


            'IndiceDocumentoAssociato
            ColonnaIndiceDocumentoAssociato = New DataGridViewTextBoxColumn

            ColonnaIndiceDocumentoAssociato.DataPropertyName = "IndiceDocumentoAssociato"
            ColonnaIndiceDocumentoAssociato.HeaderText = "IndiceDocumentoAssociato"
            ColonnaIndiceDocumentoAssociato.Name = "IndiceDocumentoAssociato"
            ColonnaIndiceDocumentoAssociato.Width = 100

            'IndiceAnagrafica
            ColonnaIndiceAnagrafica = New DataGridViewTextBoxColumn

            ColonnaIndiceAnagrafica.DataPropertyName = "IndiceAnagrafica"
            ColonnaIndiceAnagrafica.HeaderText = "IndiceAnagrafica"
            ColonnaIndiceAnagrafica.Name = "IndiceAnagrafica"


            'Data
            ColonnaData = New DataGridViewTextBoxColumn

            ColonnaData.DataPropertyName = "Data"
            ColonnaData.HeaderText = "Data"
            ColonnaData.Name = "Data"
            ColonnaData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaData.Width = 70

            'Anagrafica
            ColonnaAnagrafica = New DataGridViewTextBoxColumn

            ColonnaAnagrafica.DataPropertyName = "Anagrafica"
            ColonnaAnagrafica.HeaderText = "Ragione Sociale"
            ColonnaAnagrafica.Name = "Anagrafica"
            ColonnaAnagrafica.Width = 240
            ' This is the only column set to Fill in this method, so it absorbs whatever width the
            ' other visible columns leave free.
            ColonnaAnagrafica.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            'Descrizione
            ColonnaDescrizione255 = New DataGridViewTextBoxColumn

            ColonnaDescrizione255.DataPropertyName = "Descrizione255"
            ColonnaDescrizione255.HeaderText = "Descrizione"
            ColonnaDescrizione255.Name = "Descrizione255"
            ColonnaDescrizione255.Width = 120

            'Riferimento
            ColonnaRiferimento = New DataGridViewTextBoxColumn

            ColonnaRiferimento.DataPropertyName = "Riferimento"
            ColonnaRiferimento.HeaderText = "Riferimento"
            ColonnaRiferimento.Name = "Riferimento"
            ColonnaRiferimento.Width = 280

            'CodicePagamento
            ColonnaCodicePagamento = New DataGridViewTextBoxColumn

            '###########################################
            If (DichiarazioniGenerali.g_ArchivioinCloud = True) Then

                ' The cloud and local branches differ only in binding and name. Header and width
                ' are shared and are set after the If.
                ColonnaCodicePagamento.DataPropertyName = "CodicePagamento"
                ColonnaCodicePagamento.Name = "CodicePagamento"

            Else

                ColonnaCodicePagamento.DataPropertyName = "TabellaScadenze.CodicePagamento"
                ColonnaCodicePagamento.Name = "TabellaScadenze.CodicePagamento"

            End If
            ColonnaCodicePagamento.HeaderText = "Pagam."
            ColonnaCodicePagamento.Width = 60
            '###########################################

            'CodiceBanca
            ColonnaBanca = New DataGridViewTextBoxColumn

            ColonnaBanca.DataPropertyName = "CodiceBanca"
            ColonnaBanca.HeaderText = "Banca"
            ColonnaBanca.Name = "CodiceBanca"
            ColonnaBanca.Width = 60

            'Dare
            ColonnaDare = New DataGridViewTextBoxColumn

            ColonnaDare.DataPropertyName = "Dare"
            ColonnaDare.HeaderText = "Dare"
            ColonnaDare.Name = "Dare"
            ColonnaDare.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Amounts use the global currency format. The background copies the TotaleDare label
            ' so the column matches its total.
            ColonnaDare.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
            ColonnaDare.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColonnaDare.DefaultCellStyle.BackColor = Me.TotaleDare.BackColor
            ColonnaDare.Width = 85

            'Avere
            ColonnaAvere = New DataGridViewTextBoxColumn

            ColonnaAvere.DataPropertyName = "Avere"
            ColonnaAvere.HeaderText = "Avere"
            ColonnaAvere.Name = "Avere"
            ColonnaAvere.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaAvere.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
            ColonnaAvere.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColonnaAvere.DefaultCellStyle.BackColor = Me.TotaleAvere.BackColor
            ColonnaAvere.Width = 85

            'ResiduoDaPagare
            ColonnaResiduoDaPagare = New DataGridViewTextBoxColumn

            ColonnaResiduoDaPagare.DataPropertyName = "ResiduoDaPagare"
            ColonnaResiduoDaPagare.HeaderText = "Residuo"
            ColonnaResiduoDaPagare.Name = "ResiduoDaPagare"
            ColonnaResiduoDaPagare.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaResiduoDaPagare.DefaultCellStyle.Format = DichiarazioniGenerali.g_FormatoValuta
            ColonnaResiduoDaPagare.DefaultCellStyle.ForeColor = Gray
            ' The residual column takes its background from Label5 and is drawn in gray to set it
            ' apart from the Dare and Avere amounts.
            ColonnaResiduoDaPagare.DefaultCellStyle.BackColor = Me.Label5.BackColor
            ColonnaResiduoDaPagare.Width = 70

            'Aperta
            ColonnaAperta = New DataGridViewTextBoxColumn

            ColonnaAperta.DataPropertyName = "Aperta"
            ColonnaAperta.HeaderText = "Aperta"
            ColonnaAperta.Name = "Aperta"
            ColonnaAperta.Width = 100

            'Saldata
            ColonnaSaldata = New DataGridViewTextBoxColumn

            ColonnaSaldata.DataPropertyName = "Saldata"
            ColonnaSaldata.HeaderText = "Saldata"
            ColonnaSaldata.Name = "Saldata"
            ColonnaSaldata.Width = 100

            'Insoluta
            ColonnaInsoluta = New DataGridViewTextBoxColumn

            ColonnaInsoluta.DataPropertyName = "Insoluta"
            ColonnaInsoluta.HeaderText = "Insoluta"
            ColonnaInsoluta.Name = "Insoluta"
            ColonnaInsoluta.Width = 100

            'Colonna Check
            ColonnaDiCheck = New DataGridViewCheckBoxColumn

            ' The column is unbound because it has an empty DataPropertyName. Its ticks exist only
            ' in the grid and are lost on every reload. ReadOnly is False so the user can toggle
            ' them.
            ColonnaDiCheck.DataPropertyName = ""
            ColonnaDiCheck.HeaderText = " "
            ColonnaDiCheck.Name = ""
            ColonnaDiCheck.ReadOnly = False
            ColonnaDiCheck.Width = 40

            'Colonna immagine da cliccare
            ColonnaDiImmagine = New DataGridViewImageColumn

            ' Every row shows the same image taken from PulsantePerImmagine. Griglia_Click
            ' recognises a click on this column by its index, 16, and deletes the row's due date.
            ColonnaDiImmagine.Image = PulsantePerImmagine.Image
            ColonnaDiImmagine.DataPropertyName = ""
            ColonnaDiImmagine.HeaderText = ""
            ColonnaDiImmagine.Name = ""
            ColonnaDiImmagine.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaDiImmagine.Width = 29


            'RiferimentoDocumentoInterno
            ColonnaRiferimentoDocumentoInterno = New DataGridViewTextBoxColumn

            ColonnaRiferimentoDocumentoInterno.DataPropertyName = "RiferimentoDocumentoInterno"
            ColonnaRiferimentoDocumentoInterno.HeaderText = "RiferimentoDocumentoInterno"
            ColonnaRiferimentoDocumentoInterno.Name = "RiferimentoDocumentoInterno"
            ColonnaRiferimentoDocumentoInterno.Width = 180


            'RiferimentoDocumentoFornitore
            ColonnaRiferimentoDocumentoFornitore = New DataGridViewTextBoxColumn

            ColonnaRiferimentoDocumentoFornitore.DataPropertyName = "RiferimentoDocumentoFornitore"
            ColonnaRiferimentoDocumentoFornitore.HeaderText = "RiferimentoDocumentoFornitore"
            ColonnaRiferimentoDocumentoFornitore.Name = "RiferimentoDocumentoFornitore"
            ColonnaRiferimentoDocumentoFornitore.Width = 180


            'CodiceAnagraficaTabellaAnagrafiche
            ColonnaCodiceAnagraficaTabellaAnagrafiche = New DataGridViewTextBoxColumn

            ' The code of the linked registry record comes from TabellaAnagrafiche through the
            ' join. The binding is qualified because the joined tables share the field name
            ' Codice.
            ColonnaCodiceAnagraficaTabellaAnagrafiche.DataPropertyName = "TabellaAnagrafiche.Codice"
            ColonnaCodiceAnagraficaTabellaAnagrafiche.HeaderText = "CodiceAnagrafica"
            ColonnaCodiceAnagraficaTabellaAnagrafiche.Name = "TabellaAnagrafiche.Codice"

            'Partita IVA
            ColonnaPartitaIva = New DataGridViewTextBoxColumn

            ColonnaPartitaIva.DataPropertyName = "PartitaIva"
            ColonnaPartitaIva.HeaderText = "P.Iva"
            ColonnaPartitaIva.Name = "PartitaIva"

            'Aggiungo le colonne

            Griglia.Columns.Insert(0, ColonnaIndice)
            ' The insertion order fixes the indices used throughout the form. Column 0 is the
            ' index read on click, 1 the associated document, 15 the check box, 16 the delete
            ' image, and 17 and 18 the two references shown in the info box.
            Griglia.Columns.Insert(1, ColonnaIndiceDocumentoAssociato)
            Griglia.Columns.Insert(2, ColonnaIndiceAnagrafica)
            Griglia.Columns.Insert(3, ColonnaData)
            Griglia.Columns.Insert(4, ColonnaAnagrafica)
            Griglia.Columns.Insert(5, ColonnaDescrizione255)
            Griglia.Columns.Insert(6, ColonnaRiferimento)
            Griglia.Columns.Insert(7, ColonnaCodicePagamento)
            Griglia.Columns.Insert(8, ColonnaBanca)
            Griglia.Columns.Insert(9, ColonnaDare)
            Griglia.Columns.Insert(10, ColonnaAvere)
            Griglia.Columns.Insert(11, ColonnaResiduoDaPagare)
            Griglia.Columns.Insert(12, ColonnaAperta)
            Griglia.Columns.Insert(13, ColonnaSaldata)
            Griglia.Columns.Insert(14, ColonnaInsoluta)
            Griglia.Columns.Insert(15, ColonnaDiCheck)
            Griglia.Columns.Insert(16, ColonnaDiImmagine)
            Griglia.Columns.Insert(17, ColonnaRiferimentoDocumentoInterno)
            Griglia.Columns.Insert(18, ColonnaRiferimentoDocumentoFornitore)
            Griglia.Columns.Insert(19, ColonnaCodiceAnagraficaTabellaAnagrafiche)
            Griglia.Columns.Insert(20, ColonnaPartitaIva)

            ' Binding the DefaultView rather than the table lets the grid sort the rows through
            ' the DataView.
            Griglia.DataSource = DataSet.Tables("TabellaScadenze").DefaultView

        Catch es As Exception

            ' On a query failure the grid is shown again and the method returns early. Totals,
            ' buttons, sorting and scroll position are left as they were.
            MessageBox.Show(es.Message)
            Griglia.Visible = True
            Cursor = Cursors.Default
            Exit Sub

        Finally

        End Try

        ' Hidden columns still hold their values, so code can keep reading the index, document and
        ' reference cells without the user seeing them.
        Griglia.Columns.Item(0).Visible = False
        Griglia.Columns.Item(1).Visible = False
        Griglia.Columns.Item(2).Visible = False
        Griglia.Columns.Item(7).Visible = False
        Griglia.Columns.Item(8).Visible = False
        Griglia.Columns.Item(12).Visible = False
        Griglia.Columns.Item(13).Visible = False
        Griglia.Columns.Item(14).Visible = False
        Griglia.Columns.Item(17).Visible = False
        Griglia.Columns.Item(18).Visible = False
        Griglia.Columns.Item(19).Visible = False
        Griglia.Columns.Item(20).Visible = False
        Griglia.PerformLayout() ' Mono: the Ragione Sociale fill column is sized again only on a layout
        ' Clicking the header of the check or image column does not reorder the rows.
        Griglia.Columns.Item(15).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns.Item(16).SortMode = DataGridViewColumnSortMode.NotSortable

        ' This must run after CompilaQuerySelezioneGenerale, because the sums reuse
        ' QuerySelezioneGenerale to match the rows just loaded.
        CalcolaTotali()

        Griglia.Visible = True

        ' A fresh load has no selection. Bulk delete and settling are therefore disabled, while
        ' inserting stays available.
        CancellazioneMultipla.Enabled = False

        Me.InserisciScadenza.Enabled = True
        Me.SaldaScadenze.Enabled = False


        InfoScadenzaSelezionata.Text = ""
        InfoScadenzaNessunaSelezione.Visible = True

        'Tolgo la riga selezionata
        Griglia.ClearSelection()

        ' The saved sort column and direction are read separately for this form and grid and
        ' applied after binding. The sort is applied after ClearSelection.
        Griglia.Sort(Griglia.Columns.Item(FunzioniGenerali.CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Colonna")), FunzioniGenerali.CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Ordinamento"))

        ' The old top row is restored only when it is greater than zero and still exists. For
        ' example, a saved row of 35 is ignored when only 20 rows remain. With no row to restore
        ' and an ascending sort, the grid is scrolled to the end instead.
        If (NumeroMinimo > 0 And Not NonRipristinareTopRow) Then
            If NumeroMinimo < Griglia.RowCount Then
                'solo se c'è almeno una riga sopra a quella dove devo posizionarmi
                Griglia.FirstDisplayedScrollingRowIndex = NumeroMinimo
            End If
        ElseIf Griglia.SortOrder = SortOrder.Ascending Then
            'Scendo e posiziono l'ascensore al massimo
            If Griglia.RowCount > 2 Then
                ' With 50 rows, the first displayed row becomes 48, so the newest entries of an
                ' ascending list are in view.
                Griglia.FirstDisplayedScrollingRowIndex = Griglia.RowCount - 2
            End If
        End If

        'Riposiziono i pulsanti nel caso in cui dopo l'aggiornamento compaia o meno la scroll bar sulla griglia
        If Griglia.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) < Griglia.Width - 5 Then
            ' Positions scale from a 1280-pixel layout and shift left by 17 when the visible
            ' columns are narrower than the grid minus 5. For example, a form 1400 wide places
            ' SelezionaTutte at x 1001, or at 1018 otherwise.
            SelezionaTutte.Location = New Point(Me.Width - 1280 + 898 - 17, 12)
            DeselezionaTutte.Location = New Point(Me.Width - 1280 + 918 - 17, 12)
        Else
            SelezionaTutte.Location = New Point(Me.Width - 1280 + 898, 12)
            DeselezionaTutte.Location = New Point(Me.Width - 1280 + 918, 12)
        End If


        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' One query sums Dare and Avere over the current filter. The label texts are then parsed back
    ''' with ConvertiInNumero and reformatted, and the four helpers fill the residual and paid rows.
    ''' Each balance is Avere minus Dare.
    ''' </summary>
    Public Sub CalcolaTotali()

        Dim Comando As New OleDb.OleDbCommand

        ' g_Comando is a shared field. Each helper called below overwrites it, so after this
        ' method it holds the last helper's query.
        g_Comando = "select sum(Dare) as SommaDiDare, sum(Avere) as SommaDiAvere from (TabellaScadenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica) LEFT JOIN TabellaPagamenti ON TabellaPagamenti.Codice = TabellaScadenze.CodicePagamento where TabellaScadenze.indice > 0 " & QuerySelezioneGenerale

        If (DichiarazioniGenerali.g_ArchivioinCloud = True) Then

            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)

        End If

        Comando.CommandText = g_Comando
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB

        ' The reader runs on the shared connection. It is closed before the formatting step, which
        ' calls the helpers that open their own readers on the same connection.
        Dim Riga As OleDb.OleDbDataReader = Comando.ExecuteReader

        ' A sum query normally returns one row even when no record matches, with NULL sums. The
        ' IsDBNull checks turn that case into "0".
        If Riga.HasRows = True Then

            Riga.Read()

            If Not (IsDBNull(Riga.Item("SommaDiAvere"))) Then

                TotaleAvere.Text = Riga.Item("SommaDiAvere")

            Else

                TotaleAvere.Text = "0"

            End If

            If Not (IsDBNull(Riga.Item("SommaDiDare"))) Then

                TotaleDare.Text = Riga.Item("SommaDiDare")

            Else

                TotaleDare.Text = "0"

            End If


        Else

            TotaleAvere.Text = "0"
            TotaleDare.Text = "0"

        End If

        Riga.Close()

        ' The amount is formatted with g_DecimaliValuta decimals and a euro suffix. With 2
        ' decimals, 1234.5 becomes "1,234.50 €" under an English culture.
        TotaleAvere.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(TotaleAvere.Text), g_DecimaliValuta) & Chr(32) & "€"
        TotaleDare.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(TotaleDare.Text), g_DecimaliValuta) & Chr(32) & "€"
        ' The balance is computed from the already formatted label texts, so ConvertiInNumero has
        ' to accept the formatted text with its euro suffix. For example, Avere 1000 and Dare 250
        ' give 750.
        Saldo.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(TotaleAvere.Text) - FunzioniGenerali.ConvertiInNumero(TotaleDare.Text), g_DecimaliValuta) & Chr(32) & "€"

        ResiduoAvere.Text = FormatNumber(ImportiResiduiAvere(), g_DecimaliValuta) & Chr(32) & "€"
        ResiduoDare.Text = FormatNumber(ImportiResiduiDare(), g_DecimaliValuta) & Chr(32) & "€"
        ' The residual balance is computed the same way, as residual Avere minus residual Dare,
        ' both read back from their label texts.
        ResiduoSaldo.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(ResiduoAvere.Text) - FunzioniGenerali.ConvertiInNumero(ResiduoDare.Text), g_DecimaliValuta) & Chr(32) & "€"

        PagatoAvere.Text = FormatNumber(ImportoPagatoAvere(), g_DecimaliValuta) & Chr(32) & "€"
        PagatoDare.Text = FormatNumber(ImportoPagatoDare(), g_DecimaliValuta) & Chr(32) & "€"
        ' The paid balance follows the same rule, subtracting paid Dare from paid Avere after both
        ' labels are formatted.
        PagatoSaldo.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(PagatoAvere.Text) - FunzioniGenerali.ConvertiInNumero(PagatoDare.Text), g_DecimaliValuta) & Chr(32) & "€"

    End Sub

    ''' <summary>
    ''' Sums ResiduoDaPagare over rows with a non-null Avere plus the current filter, returning 0
    ''' when the sum is NULL. The function name doubles as the result variable.
    ''' </summary>
    Public Function ImportiResiduiAvere() As Double

        Dim Comando As New OleDb.OleDbCommand
        Dim Riga As OleDb.OleDbDataReader

        ' Here the filter follows a "not isnull" condition instead of "indice > 0", so it must
        ' again continue the where clause.
        g_Comando = "select sum(ResiduoDaPagare) as SommaDiImportoResiduoAvere from (TabellaScadenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica) LEFT JOIN TabellaPagamenti ON TabellaPagamenti.Codice = TabellaScadenze.CodicePagamento  where not isnull(TabellaScadenze.Avere) " & QuerySelezioneGenerale

        If (DichiarazioniGenerali.g_ArchivioinCloud = True) Then

            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)

        End If

        Comando.CommandText = g_Comando
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB

        Riga = Comando.ExecuteReader

        If Riga.HasRows = True Then

            Riga.Read()

            If Not (IsDBNull(Riga.Item("SommaDiImportoResiduoAvere"))) Then

                ImportiResiduiAvere = Riga.Item("SommaDiImportoResiduoAvere")

            Else

                ImportiResiduiAvere = 0

            End If

        Else

            ImportiResiduiAvere = 0

        End If

        Riga.Close()

        Return ImportiResiduiAvere


    End Function

    ''' <summary>
    ''' Mirror of ImportiResiduiAvere that sums the residual only on rows with a non-null Dare.
    ''' </summary>
    Public Function ImportiResiduiDare() As Double

        Dim Comando As New OleDb.OleDbCommand
        Dim Riga As OleDb.OleDbDataReader

        g_Comando = "select sum(ResiduoDaPagare) as SommaDiImportoResiduoDare from (TabellaScadenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica) LEFT JOIN TabellaPagamenti ON TabellaPagamenti.Codice = TabellaScadenze.CodicePagamento where not isnull(TabellaScadenze.Dare) " & QuerySelezioneGenerale

        If (DichiarazioniGenerali.g_ArchivioinCloud = True) Then

            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)

        End If

        Comando.CommandText = g_Comando
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB

        Riga = Comando.ExecuteReader

        If Riga.HasRows = True Then

            Riga.Read()

            If Not (IsDBNull(Riga.Item("SommaDiImportoResiduoDare"))) Then

                ImportiResiduiDare = Riga.Item("SommaDiImportoResiduoDare")

            Else

                ImportiResiduiDare = 0

            End If

        Else

            ImportiResiduiDare = 0

        End If

        Riga.Close()

        Return ImportiResiduiDare


    End Function

    ''' <summary>
    ''' Sums TotaleImportoPagato over rows with a non-null Avere and the current filter. A NULL sum
    ''' or an empty result gives 0.
    ''' </summary>
    Public Function ImportoPagatoAvere() As Double

        Dim Comando As New OleDb.OleDbCommand
        Dim Riga As OleDb.OleDbDataReader

        g_Comando = "select sum(TotaleImportoPagato) as SommaDiTotaleImportoPagato from (TabellaScadenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica) LEFT JOIN TabellaPagamenti ON TabellaPagamenti.Codice = TabellaScadenze.CodicePagamento where not isnull(TabellaScadenze.Avere) " & QuerySelezioneGenerale

        If (DichiarazioniGenerali.g_ArchivioinCloud = True) Then

            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)

        End If

        Comando.CommandText = g_Comando
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB

        Riga = Comando.ExecuteReader

        If Riga.HasRows = True Then

            Riga.Read()

            If Not (IsDBNull(Riga.Item("SommaDiTotaleImportoPagato"))) Then

                ImportoPagatoAvere = Riga.Item("SommaDiTotaleImportoPagato")

            Else

                ImportoPagatoAvere = 0

            End If

        Else

            ImportoPagatoAvere = 0

        End If

        Riga.Close()

        Return ImportoPagatoAvere


    End Function

    ''' <summary>
    ''' Same as ImportoPagatoAvere but restricted to rows with a non-null Dare.
    ''' </summary>
    Public Function ImportoPagatoDare() As Double

        Dim Comando As New OleDb.OleDbCommand
        Dim Riga As OleDb.OleDbDataReader

        g_Comando = "select sum(TotaleImportoPagato) as SommaDiTotaleImportoPagato from (TabellaScadenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica) LEFT JOIN TabellaPagamenti ON TabellaPagamenti.Codice = TabellaScadenze.CodicePagamento where not isnull(TabellaScadenze.Dare) " & QuerySelezioneGenerale

        If (DichiarazioniGenerali.g_ArchivioinCloud = True) Then

            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)

        End If

        Comando.CommandText = g_Comando
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB

        Riga = Comando.ExecuteReader

        If Riga.HasRows = True Then

            Riga.Read()

            If Not (IsDBNull(Riga.Item("SommaDiTotaleImportoPagato"))) Then

                ImportoPagatoDare = Riga.Item("SommaDiTotaleImportoPagato")

            Else

                ImportoPagatoDare = 0

            End If

        Else

            ImportoPagatoDare = 0

        End If

        Riga.Close()

        Return ImportoPagatoDare


    End Function


    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Close()
    End Sub

    Private Sub Griglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Griglia.Click

        ' Any runtime error in this handler is skipped, for example one from reading a cell of the
        ' current row.
        On Error Resume Next

        ' Nothing happens when no row is selected or when the grid has at most one column, as it
        ' does during a rebuild.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub

        ' NoGrigliaClick is set after a delete and cleared on the next MouseDown, so a click that
        ' arrives without a fresh mouse press only clears the selection.
        If NoGrigliaClick = True Or SelezioneEffettuata() = True Then
            Griglia.ClearSelection()
            Exit Sub
        End If

        ' The hidden index column, cell 0, is copied into the Indice text box, identifying the
        ' record that later actions work on.
        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue

        NoGrigliaClick = False

        Dim Cella As Point = Griglia.CurrentCellAddress

        ' Column 16 is the image column. Clicking it deletes the due date with NoActivate held
        ' True for the duration of CancellaScadenza.
        If Cella.X = 16 Then

            NoActivate = True

            CancellaScadenza()

            NoActivate = False

            Griglia.Focus()

            ' Setting the flag makes the next Click without a MouseDown clear the selection and
            ' return.
            NoGrigliaClick = True

        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Builds the info box text from the internal reference (cell 17) and the other reference (cell
    ''' 18). A dashed separator is added when both are present, and the placeholder label is shown
    ''' only when both are empty.
    ''' </summary>
    Sub CompilaInfoScadenza(Riga As Integer)

        InfoScadenzaSelezionata.Text = ""
        InfoScadenzaNessunaSelezione.Visible = True

        ' An empty or NULL cell formats as an empty string, so this test skips records without an
        ' internal document reference.
        If (Griglia.Rows(Riga).Cells(17).FormattedValue <> "") Then

            InfoScadenzaSelezionata.Text = "Documento Interno:" & Chr(13) & Chr(10) & Griglia.Rows(Riga).Cells(17).FormattedValue & Chr(13) & Chr(10)

            InfoScadenzaNessunaSelezione.Visible = False

        End If

        If (Griglia.Rows(Riga).Cells(18).FormattedValue <> "") Then

            ' The second reference is headed "Riferimento Documento Fornitore" only when the
            ' associated document, found from cell 1, has DocumentoDaTerzi equal to "1". Otherwise
            ' it is headed "Riferimento".
            If FunzioniGenerali.TrovaParametriDocumento(FunzioniGenerali.TrovaCodiceDocumentoDaIndice(Griglia.Rows(Riga).Cells(1).FormattedValue), "DocumentoDaTerzi") = "1" Then

                If (InfoScadenzaSelezionata.Text <> "") Then

                    InfoScadenzaSelezionata.Text = InfoScadenzaSelezionata.Text & "------------------------------------------------------------" & Chr(13) & Chr(10) & "Riferimento Documento Fornitore:" & Chr(13) & Chr(10) & Griglia.Rows(Riga).Cells(18).FormattedValue

                Else

                    InfoScadenzaSelezionata.Text = "Riferimento Documento Fornitore:" & Chr(13) & Chr(10) & Griglia.Rows(Riga).Cells(18).FormattedValue

                End If

            Else

                If (InfoScadenzaSelezionata.Text <> "") Then

                    InfoScadenzaSelezionata.Text = InfoScadenzaSelezionata.Text & "------------------------------------------------------------" & Chr(13) & Chr(10) & "Riferimento:" & Chr(13) & Chr(10) & Griglia.Rows(Riga).Cells(18).FormattedValue

                Else

                    InfoScadenzaSelezionata.Text = "Riferimento:" & Chr(13) & Chr(10) & Griglia.Rows(Riga).Cells(18).FormattedValue

                End If

            End If

            InfoScadenzaNessunaSelezione.Visible = False

        End If

    End Sub

    Private Sub Griglia_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave

        Cursor = Cursors.Default

    End Sub

    Private Sub Griglia_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove

        ' The hand cursor marks the two clickable columns, the check box at 15 and the delete
        ' image at 16. CellMouseLeave restores the default cursor.
        If e.ColumnIndex = 15 Or e.ColumnIndex = 16 Then

            Cursor = Cursors.Hand

        Else

            Cursor = Cursors.Default

        End If

    End Sub

    Private Sub Griglia_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseDown

        ' A real mouse press clears the flag, so the following Click is handled normally even
        ' right after a delete.
        NoGrigliaClick = False

    End Sub

End Class
