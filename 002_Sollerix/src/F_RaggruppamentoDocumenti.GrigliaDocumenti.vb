' Loads the GrigliaDocumenti grid with either documents or assistance records, filtered by the
' form's search controls, and lets the user copy rows into GrigliaDocumentiDaRaggruppare.
' AggiornaGriglia picks a loader from the Tipologia text. Each loader clears the grid, builds one
' SQL string from the filters, fills a DataSet through ConnessioneDB, inserts thirteen columns at
' fixed positions and binds the table's default view. The Click handler reads cells by those same
' positions, so column order is a contract between the loaders and the handlers. IndiceTMP is set
' by Click and read by DoubleClick, so a double-click acts on the row picked by the click that
' comes before it.
Imports System.Data.OleDb

Partial Public Class F_RaggruppamentoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid from TabellaDocumenti. It hides the grid while it works and shows it again
    ''' on both the success path and the error path.
    ''' </summary>
    Public Sub AggiornaGrigliaDocumenti()

        Dim NumeroColonna As Integer

        ' azzero documento corrente
        GrigliaDocumenti.Visible = False
        ' The grid is unbound before RowCount and ColumnCount are changed, because WinForms does
        ' not allow RowCount to be set while a DataSource is attached.
        GrigliaDocumenti.DataSource = Nothing
        GrigliaDocumenti.RowCount = 1
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        GrigliaDocumenti.CurrentCell = Nothing
        ' Removing every column left by the previous load lets the Insert calls below place
        ' columns at indexes 0 to 12 starting from an empty grid.
        GrigliaDocumenti.ColumnCount = 0
        GrigliaDocumenti.Refresh()

        ' With auto-generation off, binding to a "Select *" result adds no extra columns. Only the
        ' columns inserted below appear, each matched to a field by its DataPropertyName.
        GrigliaDocumenti.AutoGenerateColumns = False

        ' The query always starts filtered by the code in CodiceDocumentoPartenza. Because a WHERE
        ' clause is always present, every optional filter below can simply append " and ...".
        Dim SqlString As String = "Select * From TabellaDocumenti WHERE codiceDocumento = '" & ConvertiInStringa(CodiceDocumentoPartenza.Text) & "' "


        ' The three date blocks cover each combination of valid Dal and Al. Both valid gives an
        ' inclusive range. Only Dal valid adds a lower bound only, and only Al valid adds an upper
        ' bound only. If neither is valid, no date clause is added at all.
        If IsDateCris(Me.Dal.Text) And IsDateCris(Me.Al.Text) Then
            SqlString = SqlString & " and DataDocumento >= datevalue( '" & Me.Dal.Text & "') " & _
                " and DataDocumento <= datevalue( '" & Me.Al.Text & "') "
        End If

        If IsDateCris(Me.Dal.Text) And Not IsDateCris(Me.Al.Text) Then
            SqlString = SqlString & " and DataDocumento >= datevalue( '" & Me.Dal.Text & "') "
        End If

        If Not IsDateCris(Me.Dal.Text) And IsDateCris(Me.Al.Text) Then
            SqlString = SqlString & " and DataDocumento <= datevalue( '" & Me.Al.Text & "') "
        End If

        ' If both checkboxes are ticked, the query requires Fatturato = 1 and also Fatturato = 0
        ' or null, so no row can match.
        If SoloFatturati.Checked = True Then
            SqlString = SqlString & " and Fatturato = 1"
        End If

        If SoloNonFatturati.Checked = True Then
            ' A null Fatturato counts as not invoiced, so records with the flag never set appear
            ' under this filter.
            SqlString = SqlString & " and (Fatturato = 0 or isnull(Fatturato))"
        End If

        ' The customer filter is switched on by a nonzero IndiceAnagrafica but compares
        ' CodiceAnagrafica. Val("") is 0, so an empty index turns the filter off even when a code
        ' is typed.
        If Not Val(IndiceAnagrafica.Text) = 0 Then
            SqlString = SqlString & " and CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        End If

        If Not CodicePagamento.Text = "" Then
            SqlString = SqlString & " and CodicePagamento = '" & ConvertiInStringa(CodicePagamento.Text) & "'"
        End If

        If Not CodiceAgente.Text = "" Then
            SqlString = SqlString & " and CodiceAgente = '" & ConvertiInStringa(CodiceAgente.Text) & "'"
        End If

        ' The commessa index is added as an unquoted number. Val reads leading digits, so "12abc"
        ' gives 12, while non-numeric text gives 0 and adds no filter.
        If Not Val(IndiceCommessa.Text) = 0 Then
            SqlString = SqlString & " and IndiceCommessa = " & Val(IndiceCommessa.Text) & " "
        End If

        ' The destination filters use LIKE with wildcards on both sides, so they match the typed
        ' text anywhere in the field. For example, "Rom" matches any value containing that
        ' substring.
        If Not RagioneSocialeDestinazione.Text = "" Then
            SqlString = SqlString & " and RagioneSocialeDestinazione like '%" & ConvertiInStringa(RagioneSocialeDestinazione.Text) & "%' "
        End If

        If Not IndirizzoDestinazione.Text = "" Then
            SqlString = SqlString & " and IndirizzoDestinazione like '%" & ConvertiInStringa(IndirizzoDestinazione.Text) & "%' "
        End If

        If Not CapDestinazione.Text = "" Then
            SqlString = SqlString & " and CapDestinazione like '%" & ConvertiInStringa(CapDestinazione.Text) & "%' "
        End If

        If Not ComuneDestinazione.Text = "" Then
            SqlString = SqlString & " and ComuneDestinazione like '%" & ConvertiInStringa(ComuneDestinazione.Text) & "%' "
        End If

        If Not ProvinciaDestinazione.Text = "" Then
            SqlString = SqlString & " and ProvinciaDestinazione like '%" & ConvertiInStringa(ProvinciaDestinazione.Text) & "%' "
        End If

        If Not StatoDestinazione.Text = "" Then
            SqlString = SqlString & " and StatoDestinazione like '%" & ConvertiInStringa(StatoDestinazione.Text) & "%' "
        End If

        If Not TelefonoDestinazione.Text = "" Then
            SqlString = SqlString & " and TelefonoDestinazione like '%" & ConvertiInStringa(TelefonoDestinazione.Text) & "%' "
        End If

        If Not Causale.Text = "" Then
            SqlString = SqlString & " and Causale = '" & ConvertiInStringa(Causale.Text) & "' "
        End If

        ' The sort direction comes from a stored setting. "Desc", or no value at all, gives newest
        ' first; any other value gives ascending order. NumeroDocumento orders documents that
        ' share the same date.
        If (LeggiVarString("F_RaggruppamentoDocumenti_Ordinamento") = "Desc") Or (LeggiVarString("F_RaggruppamentoDocumenti_Ordinamento") = "") Then
            SqlString = SqlString & " order by DataDocumento desc, NumeroDocumento Desc "
        Else
            SqlString = SqlString & " order by DataDocumento, NumeroDocumento "
        End If

        ' The query is written with datevalue and isnull. When g_ArchivioinCloud is set, it is
        ' passed through TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud = True Then SqlString = TraduciQueryPerSQL(SqlString)

        Try
            Dim InfoTab As New DataSet
            ' Fill opens ConnessioneDB if it is closed and returns it to its earlier state
            ' afterwards. The DataSet is local, so each reload gets fresh data.
            Dim DatiTab As New OleDbDataAdapter(SqlString, ConnessioneDB)

            DatiTab.Fill(InfoTab, "TabellaDocumenti")

            Dim ColonnaIndice As New DataGridViewTextBoxColumn
            ColonnaIndice.DataPropertyName = "Indice"
            ColonnaIndice.HeaderText = "Indice"
            ColonnaIndice.Name = "Indice"
            NumeroColonna = 1

            ' Unbound button column at index 1. It is hidden after binding, so it only keeps the
            ' positions of the columns after it.
            Dim ColonnaApri As New DataGridViewButtonColumn
            ColonnaApri.Text = "Apri"
            ColonnaApri.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
            ColonnaApri.DataPropertyName = ""
            ColonnaApri.UseColumnTextForButtonValue = True
            ColonnaApri.HeaderText = ""
            ColonnaApri.Name = ""
            ColonnaApri.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaApri.Width = 50

            Dim ColonnaCodiceDocumento As New DataGridViewTextBoxColumn
            ColonnaCodiceDocumento.DataPropertyName = "CodiceDocumento"
            ColonnaCodiceDocumento.HeaderText = "Codice"
            ColonnaCodiceDocumento.Name = "CodiceDocumento"
            ColonnaCodiceDocumento.Width = 60

            Dim ColonnaTipoDocumento As New DataGridViewTextBoxColumn
            ColonnaTipoDocumento.DataPropertyName = "TipoDocumento"
            ColonnaTipoDocumento.HeaderText = "Documento"
            ColonnaTipoDocumento.Name = "TipoDocumento"
            ColonnaTipoDocumento.Width = 140

            Dim ColonnaNumeroDoc As New DataGridViewTextBoxColumn
            ColonnaNumeroDoc.DataPropertyName = "NumeroDocumento"
            ColonnaNumeroDoc.HeaderText = "N°"
            ColonnaNumeroDoc.Name = "NumeroDocumento"
            ColonnaNumeroDoc.Width = 50
            ColonnaNumeroDoc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Dim ColonnaSerieDoc As New DataGridViewTextBoxColumn
            ColonnaSerieDoc.DataPropertyName = "SerieDocumento"
            ColonnaSerieDoc.HeaderText = "Serie"
            ColonnaSerieDoc.Name = "SerieDocumento"
            ColonnaSerieDoc.Width = 50

            Dim ColonnaData As New DataGridViewTextBoxColumn
            ColonnaData.DataPropertyName = "DataDocumento"
            ColonnaData.HeaderText = "Data"
            ColonnaData.Name = "DataDocumento"
            ColonnaData.Width = 75

            ' Index 7 carries IndiceAnagrafica and is hidden after binding.
            Dim ColonnaIndBolla As New DataGridViewTextBoxColumn
            ColonnaIndBolla.DataPropertyName = "IndiceAnagrafica"
            ColonnaIndBolla.HeaderText = "IndiceAnagrafica"
            ColonnaIndBolla.Name = "IndiceAnagrafica"
            ColonnaIndBolla.Width = 170

            Dim ColonnaCodice As New DataGridViewTextBoxColumn
            ColonnaCodice.DataPropertyName = "CodiceAnagrafica"
            ColonnaCodice.HeaderText = "Codice"
            ColonnaCodice.Name = "CodiceAnagrafica"
            ColonnaCodice.Width = 80

            Dim ColonnaRagSoc As New DataGridViewTextBoxColumn
            ColonnaRagSoc.DataPropertyName = "RagioneSociale"
            ColonnaRagSoc.HeaderText = "Ragione Sociale"
            ColonnaRagSoc.Name = "RagioneSociale"
            ColonnaRagSoc.Width = 290
            ' Fill mode lets the company-name column take whatever width the other columns leave
            ' over.
            ColonnaRagSoc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Dim ColonnaTotale As New DataGridViewTextBoxColumn
            ColonnaTotale.DataPropertyName = "TotaleDocumento"
            ColonnaTotale.HeaderText = "Totale"
            ColonnaTotale.Name = "TotaleDocumento"
            ColonnaTotale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Totals use the application-wide currency format held in g_FormatoValuta.
            ColonnaTotale.DefaultCellStyle.Format = g_FormatoValuta
            ColonnaTotale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColonnaTotale.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTotale.Width = 100

            ' The "Inserisci" button sits at index 11. GrigliaDocumenti_Click and CellMouseMove
            ' both test for that index, so moving this column breaks adding and the hand cursor.
            Dim ColonnaCollega As New DataGridViewButtonColumn
            ColonnaCollega.Text = "Inserisci"
            ColonnaCollega.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
            ColonnaCollega.DataPropertyName = ""
            ColonnaCollega.UseColumnTextForButtonValue = True
            ColonnaCollega.HeaderText = ""
            ColonnaCollega.Name = ""
            ColonnaCollega.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaCollega.Width = 70

            Dim ColonnaIvaInclusa As New DataGridViewTextBoxColumn
            ColonnaIvaInclusa.DataPropertyName = "IvaInclusa"
            ColonnaIvaInclusa.HeaderText = "IvaInclusa"
            ColonnaIvaInclusa.Name = "IvaInclusa"
            ColonnaIvaInclusa.Width = 80

            ' The insertion order defines the indexes the rest of the file uses. Click reads cells
            ' 0, 2, 3, 4, 5, 6, 9 and 12, and the hiding step below uses 0, 1, 7 and 12.
            GrigliaDocumenti.Columns.Insert(0, ColonnaIndice)  '-- posizione
            GrigliaDocumenti.Columns.Insert(1, ColonnaApri)  '-- posizione
            GrigliaDocumenti.Columns.Insert(2, ColonnaCodiceDocumento)  ' -- posizione
            GrigliaDocumenti.Columns.Insert(3, ColonnaTipoDocumento)
            GrigliaDocumenti.Columns.Insert(4, ColonnaNumeroDoc)
            GrigliaDocumenti.Columns.Insert(5, ColonnaSerieDoc)
            GrigliaDocumenti.Columns.Insert(6, ColonnaData)
            GrigliaDocumenti.Columns.Insert(7, ColonnaIndBolla)
            GrigliaDocumenti.Columns.Insert(8, ColonnaCodice)
            GrigliaDocumenti.Columns.Insert(9, ColonnaRagSoc)
            GrigliaDocumenti.Columns.Insert(10, ColonnaTotale)
            GrigliaDocumenti.Columns.Insert(11, ColonnaCollega)
            GrigliaDocumenti.Columns.Insert(12, ColonnaIvaInclusa)

            ' Binding happens after the columns exist, so each column picks up its field through
            ' DataPropertyName.
            GrigliaDocumenti.DataSource = InfoTab.Tables("TabellaDocumenti").DefaultView

        Catch ex As Exception
            ' On any failure the message is shown and the grid is made visible again. The method
            ' then returns before the hiding step, which indexes columns that may not have been
            ' inserted.
            MessageBox.Show(ex.Message)
            GrigliaDocumenti.Visible = True
            Exit Sub
        Finally

        End Try

        ' Hidden columns stay in the grid, so Click can still read the index from cell 0 and the
        ' IvaInclusa value from cell 12.
        GrigliaDocumenti.Columns(0).Visible = False
        GrigliaDocumenti.Columns(1).Visible = False
        GrigliaDocumenti.Columns(7).Visible = False
        GrigliaDocumenti.Columns(12).Visible = False

        ' Turning off header sorting keeps rows in the ORDER BY sequence from the query.
        For k = 0 To GrigliaDocumenti.ColumnCount - 1
            GrigliaDocumenti.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
        Next k

        GrigliaDocumenti.Visible = True
        ' Clears the default selection so no row looks picked right after a reload.
        GrigliaDocumenti.ClearSelection()

    End Sub

    Private Sub GrigliaDocumenti_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaDocumenti.CellContentClick

    End Sub

    Private Sub GrigliaDocumenti_Click(sender As Object, e As System.EventArgs) Handles GrigliaDocumenti.Click

        ' With Resume Next, any failing read is skipped and the handler carries on. If there is no
        ' current row, the locals stay Nothing and IndiceTMP keeps its earlier value.
        On Error Resume Next

        Dim NumeroDoc As String
        Dim SerieDoc As String
        Dim RagSoc As String
        Dim CodTMP As String
        Dim DataDoc As String
        Dim TotaleDoc As String
        Dim IvaInclusa As String

        ' IndiceTMP outlives this call; DoubleClick uses it to choose the record to open.
        IndiceTMP = GrigliaDocumenti.Rows(GrigliaDocumenti.CurrentRow.Index).Cells(0).Value
        TotaleDoc = GrigliaDocumenti.Rows(GrigliaDocumenti.CurrentRow.Index).Cells(2).Value
        CodTMP = GrigliaDocumenti.Rows(GrigliaDocumenti.CurrentRow.Index).Cells(3).Value
        NumeroDoc = GrigliaDocumenti.Rows(GrigliaDocumenti.CurrentRow.Index).Cells(4).Value
        SerieDoc = GrigliaDocumenti.Rows(GrigliaDocumenti.CurrentRow.Index).Cells(5).Value
        ' The date is turned into short-date text using the current culture before it is copied.
        DataDoc = FormatDateTime(GrigliaDocumenti.Rows(GrigliaDocumenti.CurrentRow.Index).Cells(6).Value, DateFormat.ShortDate)
        RagSoc = GrigliaDocumenti.Rows(GrigliaDocumenti.CurrentRow.Index).Cells(9).Value
        ' FormattedValue is taken here instead of Value, so the target grid receives the displayed
        ' text of the hidden IvaInclusa column.
        IvaInclusa = GrigliaDocumenti.Rows(GrigliaDocumenti.CurrentRow.Index).Cells(12).FormattedValue

        ' The Y of the compared Point is taken from the current address itself, so the case
        ' matches whenever the current cell is in column 11. Clicks in any other column copy
        ' nothing.
        Select Case GrigliaDocumenti.CurrentCellAddress
            Case New Point(11, GrigliaDocumenti.CurrentCellAddress.Y)

                ' The duplicate check compares against column 0 of the target grid. The same
                ' record clicked twice produces one row and a warning.
                If DocumentoGiaInserito(IndiceTMP) = False Then
                    ' One row is appended and then filled through RowCount - 1. Target cell 7 is
                    ' left empty.
                    GrigliaDocumentiDaRaggruppare.Rows.Add(1)
                    GrigliaDocumentiDaRaggruppare.Rows((GrigliaDocumentiDaRaggruppare.RowCount - 1)).Cells(0).Value = IndiceTMP
                    GrigliaDocumentiDaRaggruppare.Rows((GrigliaDocumentiDaRaggruppare.RowCount - 1)).Cells(1).Value = TotaleDoc
                    GrigliaDocumentiDaRaggruppare.Rows((GrigliaDocumentiDaRaggruppare.RowCount - 1)).Cells(2).Value = CodTMP
                    GrigliaDocumentiDaRaggruppare.Rows((GrigliaDocumentiDaRaggruppare.RowCount - 1)).Cells(3).Value = NumeroDoc
                    GrigliaDocumentiDaRaggruppare.Rows((GrigliaDocumentiDaRaggruppare.RowCount - 1)).Cells(4).Value = SerieDoc
                    GrigliaDocumentiDaRaggruppare.Rows((GrigliaDocumentiDaRaggruppare.RowCount - 1)).Cells(5).Value = DataDoc
                    GrigliaDocumentiDaRaggruppare.Rows((GrigliaDocumentiDaRaggruppare.RowCount - 1)).Cells(6).Value = RagSoc
                    GrigliaDocumentiDaRaggruppare.Rows((GrigliaDocumentiDaRaggruppare.RowCount - 1)).Cells(8).Value = IvaInclusa
                Else
                    MsgBox("Attenzione, documento già inserito!", MsgBoxStyle.Exclamation)
                End If

        End Select

        ' Runs for every click, whether or not a row was added.
        GrigliaDocumentiDaRaggruppare.ClearSelection()

        ' Turns the Resume Next handler off again.
        On Error GoTo 0
    End Sub

    Private Sub GrigliaDocumenti_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaDocumenti.CellMouseLeave
        Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub GrigliaDocumenti_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaDocumenti.CellMouseMove
        ' Shows a hand cursor only over the Inserisci column; CellMouseLeave switches back to the
        ' default cursor.
        If e.ColumnIndex = 11 Then Cursor = System.Windows.Forms.Cursors.Hand Else Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Scans every row of the target grid without stopping early and returns True if any cell 0
    ''' equals the given index. The comparison is late-bound on the cell's Object value.
    ''' </summary>
    Function DocumentoGiaInserito(IndiceTMP As Long) As Boolean

        Dim IndiceRighe As Integer
        Dim DocGiaInserito As Boolean

        DocGiaInserito = False

        For IndiceRighe = 0 To GrigliaDocumentiDaRaggruppare.RowCount - 1
            If GrigliaDocumentiDaRaggruppare.Rows(IndiceRighe).Cells(0).Value = IndiceTMP Then DocGiaInserito = True
        Next

        Return DocGiaInserito

    End Function

    ''' <summary>
    ''' DoubleClick is raised after Click, so IndiceTMP already holds the clicked row's index.
    ''' Double-clicks on the Inserisci column, or with no index above zero, do nothing.
    ''' </summary>
    Private Sub GrigliaDocumenti_DoubleClick(sender As Object, e As System.EventArgs) Handles GrigliaDocumenti.DoubleClick

        If Not GrigliaDocumenti.CurrentCellAddress.X = 11 And IndiceTMP > 0 Then
            g_IndiceDocumento = Val(IndiceTMP)

            ' F_Documenti is closed and then shown again, so it opens anew after g_IndiceDocumento
            ' has been set.
            F_Documenti.Close()
            F_Documenti.Show()
        End If

    End Sub

    ''' <summary>
    ''' Any Tipologia text other than exactly "Documenti", including empty text, loads assistance
    ''' records.
    ''' </summary>
    Public Sub AggiornaGriglia()

        If Tipologia.Text = "Documenti" Then
            AggiornaGrigliaDocumenti()
        Else
            AggiornaGrigliaInterventi()
        End If

    End Sub

    ''' <summary>
    ''' Same pipeline as AggiornaGrigliaDocumenti but over TabellaSchedaAssistenza. It drops the
    ''' payment, agent, commessa and causale filters and keeps the same thirteen positions so that
    ''' Click still works.
    ''' </summary>
    Public Sub AggiornaGrigliaInterventi()

        Dim NumeroColonna As Integer

        ' azzero documento corrente
        GrigliaDocumenti.Visible = False
        GrigliaDocumenti.DataSource = Nothing
        GrigliaDocumenti.RowCount = 1
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        GrigliaDocumenti.CurrentCell = Nothing
        GrigliaDocumenti.ColumnCount = 0
        GrigliaDocumenti.Refresh()

        GrigliaDocumenti.AutoGenerateColumns = False

        ' The starting filter uses CodiceSchedaAssistenza with the same CodiceDocumentoPartenza
        ' text box.
        Dim SqlString As String = "Select * From TabellaSchedaAssistenza WHERE CodiceSchedaAssistenza = '" & ConvertiInStringa(CodiceDocumentoPartenza.Text) & "' "


        If IsDateCris(Me.Dal.Text) And IsDateCris(Me.Al.Text) Then
            SqlString = SqlString & " and DataSchedaAssistenza >= datevalue( '" & Me.Dal.Text & "') " & _
                " and DataSchedaAssistenza <= datevalue( '" & Me.Al.Text & "') "
        End If

        If IsDateCris(Me.Dal.Text) And Not IsDateCris(Me.Al.Text) Then
            SqlString = SqlString & " and DataSchedaAssistenza >= datevalue( '" & Me.Dal.Text & "') "
        End If

        If Not IsDateCris(Me.Dal.Text) And IsDateCris(Me.Al.Text) Then
            SqlString = SqlString & " and DataSchedaAssistenza <= datevalue( '" & Me.Al.Text & "') "
        End If

        If SoloFatturati.Checked = True Then
            SqlString = SqlString & " and Fatturato = 1"
        End If

        If SoloNonFatturati.Checked = True Then
            SqlString = SqlString & " and (Fatturato = 0 or isnull(Fatturato))"
        End If

        If Not Val(IndiceAnagrafica.Text) = 0 Then
            SqlString = SqlString & " and CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        End If

        If Not RagioneSocialeDestinazione.Text = "" Then
            SqlString = SqlString & " and RagioneSocialeDestinazione like '%" & ConvertiInStringa(RagioneSocialeDestinazione.Text) & "%' "
        End If

        If Not IndirizzoDestinazione.Text = "" Then
            SqlString = SqlString & " and IndirizzoDestinazione like '%" & ConvertiInStringa(IndirizzoDestinazione.Text) & "%' "
        End If

        If Not CapDestinazione.Text = "" Then
            SqlString = SqlString & " and CapDestinazione like '%" & ConvertiInStringa(CapDestinazione.Text) & "%' "
        End If

        If Not ComuneDestinazione.Text = "" Then
            SqlString = SqlString & " and ComuneDestinazione like '%" & ConvertiInStringa(ComuneDestinazione.Text) & "%' "
        End If

        If Not ProvinciaDestinazione.Text = "" Then
            SqlString = SqlString & " and ProvinciaDestinazione like '%" & ConvertiInStringa(ProvinciaDestinazione.Text) & "%' "
        End If

        If Not StatoDestinazione.Text = "" Then
            SqlString = SqlString & " and StatoDestinazione like '%" & ConvertiInStringa(StatoDestinazione.Text) & "%' "
        End If

        If Not TelefonoDestinazione.Text = "" Then
            SqlString = SqlString & " and TelefonoDestinazione like '%" & ConvertiInStringa(TelefonoDestinazione.Text) & "%' "
        End If

        ' Shares the stored sort setting with the documents loader, so one choice orders both
        ' lists.
        If (LeggiVarString("F_RaggruppamentoDocumenti_Ordinamento") = "Desc") Or (LeggiVarString("F_RaggruppamentoDocumenti_Ordinamento") = "") Then
            SqlString = SqlString & " order by DataSchedaAssistenza desc, NumeroSchedaAssistenza Desc "
        Else
            SqlString = SqlString & " order by DataSchedaAssistenza, NumeroSchedaAssistenza "
        End If

        If g_ArchivioinCloud = True Then SqlString = TraduciQueryPerSQL(SqlString)

        Try
            Dim InfoTab As New DataSet
            Dim DatiTab As New OleDbDataAdapter(SqlString, ConnessioneDB)

            DatiTab.Fill(InfoTab, "TabellaSchedaAssistenza")

            Dim ColonnaIndice As New DataGridViewTextBoxColumn
            ColonnaIndice.DataPropertyName = "Indice"
            ColonnaIndice.HeaderText = "Indice"
            ColonnaIndice.Name = "Indice"
            NumeroColonna = 1

            Dim ColonnaApri As New DataGridViewButtonColumn
            ColonnaApri.Text = "Apri"
            ColonnaApri.DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular)
            ColonnaApri.DataPropertyName = ""
            ColonnaApri.UseColumnTextForButtonValue = True
            ColonnaApri.HeaderText = ""
            ColonnaApri.Name = ""
            ColonnaApri.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaApri.Width = 50

            Dim ColonnaCodiceDocumento As New DataGridViewTextBoxColumn
            ColonnaCodiceDocumento.DataPropertyName = "CodiceSchedaAssistenza"
            ColonnaCodiceDocumento.HeaderText = "Codice"
            ColonnaCodiceDocumento.Name = "CodiceSchedaAssistenza"
            ColonnaCodiceDocumento.Width = 60

            Dim ColonnaTipoDocumento As New DataGridViewTextBoxColumn
            ColonnaTipoDocumento.DataPropertyName = "TipoSchedaAssistenza"
            ColonnaTipoDocumento.HeaderText = "Tipo"
            ColonnaTipoDocumento.Name = "TipoSchedaAssistenza"
            ColonnaTipoDocumento.Width = 140

            Dim ColonnaNumeroDoc As New DataGridViewTextBoxColumn
            ColonnaNumeroDoc.DataPropertyName = "NumeroSchedaAssistenza"
            ColonnaNumeroDoc.HeaderText = "N°"
            ColonnaNumeroDoc.Name = "NumeroSchedaAssistenza"
            ColonnaNumeroDoc.Width = 50
            ColonnaNumeroDoc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Dim ColonnaSerieDoc As New DataGridViewTextBoxColumn
            ' This unbound placeholder keeps index 5 occupied so later columns stay at the
            ' positions Click expects. It is hidden after binding.
            ColonnaSerieDoc.DataPropertyName = ""
            ColonnaSerieDoc.HeaderText = ""
            ColonnaSerieDoc.Name = ""
            ColonnaSerieDoc.Width = 50

            Dim ColonnaData As New DataGridViewTextBoxColumn
            ColonnaData.DataPropertyName = "DataSchedaAssistenza"
            ColonnaData.HeaderText = "Data"
            ColonnaData.Name = "DataSchedaAssistenza"
            ColonnaData.Width = 75

            Dim ColonnaIndBolla As New DataGridViewTextBoxColumn
            ColonnaIndBolla.DataPropertyName = "IndiceAnagrafica"
            ColonnaIndBolla.HeaderText = "IndiceAnagrafica"
            ColonnaIndBolla.Name = "IndiceAnagrafica"
            ColonnaIndBolla.Width = 170

            Dim ColonnaCodice As New DataGridViewTextBoxColumn
            ColonnaCodice.DataPropertyName = "CodiceAnagrafica"
            ColonnaCodice.HeaderText = "Codice"
            ColonnaCodice.Name = "CodiceAnagrafica"
            ColonnaCodice.Width = 80

            Dim ColonnaRagSoc As New DataGridViewTextBoxColumn
            ColonnaRagSoc.DataPropertyName = "RagioneSociale"
            ColonnaRagSoc.HeaderText = "Ragione Sociale"
            ColonnaRagSoc.Name = "RagioneSociale"
            ColonnaRagSoc.Width = 290
            ColonnaRagSoc.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Dim ColonnaTotale As New DataGridViewTextBoxColumn
            ' The placeholder at index 10 is unbound but keeps currency styling. It is hidden
            ' after binding.
            ColonnaTotale.DataPropertyName = ""
            ColonnaTotale.HeaderText = ""
            ColonnaTotale.Name = ""
            ColonnaTotale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaTotale.DefaultCellStyle.Format = g_FormatoValuta
            ColonnaTotale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColonnaTotale.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTotale.Width = 100

            Dim ColonnaCollega As New DataGridViewButtonColumn
            ColonnaCollega.Text = "Inserisci"
            ColonnaCollega.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
            ColonnaCollega.DataPropertyName = ""
            ColonnaCollega.UseColumnTextForButtonValue = True
            ColonnaCollega.HeaderText = ""
            ColonnaCollega.Name = ""
            ColonnaCollega.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaCollega.Width = 70

            Dim ColonnaIvaInclusa As New DataGridViewTextBoxColumn
            ColonnaIvaInclusa.DataPropertyName = "IvaInclusa"
            ColonnaIvaInclusa.HeaderText = "IvaInclusa"
            ColonnaIvaInclusa.Name = "IvaInclusa"
            ColonnaIvaInclusa.Width = 80

            ' Same insertion order as the documents loader. Click therefore reads code, type,
            ' number, date and company name from the same indexes for both kinds of record.
            GrigliaDocumenti.Columns.Insert(0, ColonnaIndice)  '-- posizione
            GrigliaDocumenti.Columns.Insert(1, ColonnaApri)  '-- posizione
            GrigliaDocumenti.Columns.Insert(2, ColonnaCodiceDocumento)  ' -- posizione
            GrigliaDocumenti.Columns.Insert(3, ColonnaTipoDocumento)
            GrigliaDocumenti.Columns.Insert(4, ColonnaNumeroDoc)
            GrigliaDocumenti.Columns.Insert(5, ColonnaSerieDoc)
            GrigliaDocumenti.Columns.Insert(6, ColonnaData)
            GrigliaDocumenti.Columns.Insert(7, ColonnaIndBolla)
            GrigliaDocumenti.Columns.Insert(8, ColonnaCodice)
            GrigliaDocumenti.Columns.Insert(9, ColonnaRagSoc)
            GrigliaDocumenti.Columns.Insert(10, ColonnaTotale)
            GrigliaDocumenti.Columns.Insert(11, ColonnaCollega)
            GrigliaDocumenti.Columns.Insert(12, ColonnaIvaInclusa)

            GrigliaDocumenti.DataSource = InfoTab.Tables("TabellaSchedaAssistenza").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            GrigliaDocumenti.Visible = True
            Exit Sub
        Finally

        End Try

        ' Besides the columns hidden for documents, the two placeholders at 5 and 10 are hidden
        ' too.
        GrigliaDocumenti.Columns(0).Visible = False
        GrigliaDocumenti.Columns(1).Visible = False
        GrigliaDocumenti.Columns(5).Visible = False
        GrigliaDocumenti.Columns(7).Visible = False
        GrigliaDocumenti.Columns(10).Visible = False
        GrigliaDocumenti.Columns(12).Visible = False

        ' As for documents, sorting stays as the query returned it.
        For k = 0 To GrigliaDocumenti.ColumnCount - 1
            GrigliaDocumenti.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
        Next k

        GrigliaDocumenti.Visible = True
        GrigliaDocumenti.ClearSelection()

    End Sub


End Class
