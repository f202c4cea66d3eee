' Fills the customer grid with every customer flagged in the database for multiple document
' creation. It also loads the warehouse choices and builds the document-line grid. CaricaMagazzini
' fills two parallel combo boxes, codes and descriptions, at matching indexes, and the two
' SelectedIndexChanged handlers keep them aligned by copying the item at the same index.
' PulisciGrigliaRighe discards all line-grid columns, recreates them in a fixed order, and then
' calls DimensionaGrigliaRighe, which sets widths and visibility by those same positions and
' restores stored widths for the first two columns. Warehouse changes and line edits set
' Modificato.
Imports System.Data.OleDb
Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds flagged customers to GrigliaClienti after the user confirms, skipping any customer code
    ''' already in the grid, so repeated clicks add only new customers.
    ''' </summary>
    Private Sub InserisciClientiConFatturazioneAutomaticaAttiva_Click(sender As Object, e As EventArgs) Handles InserisciClientiConFatturazioneAutomaticaAttiva.Click

        Dim Cmd As New OleDbCommand
        Dim Rec As OleDbDataReader

        ' DefaultButton2 makes No the default, so pressing Enter on the prompt cancels without
        ' touching the grid.
        If MsgBox("Inserire tutti i clienti con la funzione ""Creazione Multipla Doc."" abilitata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        Cursor = Cursors.WaitCursor

        ' The query goes through the shared g_Comando, and the cloud archive gets the
        ' SQL-translated form of the same text; rows come back sorted by company name, so the new
        ' rows are in alphabetical order.
        g_Comando = " select Indice, Codice, RagioneSociale from TabellaAnagrafiche where CreazioneMultiplaDocumenti = 1 ORDER by RagioneSociale "
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        ' Runs on the shared ConnessioneDB, so that connection must already be open; the reader is
        ' closed further down in both the rows and no-rows branches.
        Rec = Cmd.ExecuteReader
        If Rec.HasRows = True Then
            While Rec.Read
                ' ClienteEsistenteInGriglia is checked against the customer code, so a customer
                ' added earlier, by hand or by a previous click, is not duplicated.
                If ClienteEsistenteInGriglia(Rec("Codice")) = False Then
                    ' Inserisce riga in griglia 
                    GrigliaClienti.Rows.Add()
                    ' Rows.Add appends at the end, so RowCount - 1 is the row just added; cells 0,
                    ' 1 and 2 receive Indice, Codice and RagioneSociale in that order.
                    GrigliaClienti.Rows(GrigliaClienti.RowCount - 1).Cells(0).Value = Rec("Indice")
                    GrigliaClienti.Rows(GrigliaClienti.RowCount - 1).Cells(1).Value = Rec("Codice")
                    GrigliaClienti.Rows(GrigliaClienti.RowCount - 1).Cells(2).Value = Rec("RagioneSociale")
                End If
            End While
        Else
            ' The cursor is reset before the message box, so the warning is not shown under the
            ' wait cursor.
            Cursor = Cursors.Default
            MsgBox("Attenzione, non ci sono clienti con la funzione ""Creazione Multipla Doc."" attiva in archivio!", MsgBoxStyle.Exclamation)
        End If
        Rec.Close()
        ' After loading, the customer detail fields are cleared, the grid selection is dropped and
        ' focus returns to the company-name field, ready for the next manual entry.
        PulisciCampiAnagrafica()
        GrigliaClienti.ClearSelection()
        Cursor = Cursors.Default
        RagioneSociale.Focus()

    End Sub

    ''' <summary>
    ''' Reloads both warehouse combo boxes so that item i of CodiceMagazzino and item i of Magazzino
    ''' describe the same warehouse, then selects the global default warehouse.
    ''' </summary>
    Sub CaricaMagazzini()

        ' Any runtime error inside this block skips the failing statement and carries on; On Error
        ' GoTo 0 at the end restores normal error handling for the caller.
        On Error Resume Next

        ' Both lists are emptied first, so calling this again does not append a second copy of the
        ' warehouses.
        CodiceMagazzino.Text = ""
        CodiceMagazzino.Items.Clear()
        Magazzino.Text = ""
        Magazzino.Items.Clear()

        ' With several warehouses, entries are read from index 1 of VMagazzini until the first
        ' empty code or index 99. For example, if entries 1 to 3 are filled and entry 4 is empty,
        ' each combo receives three items at positions 0 to 2.
        If g_EsistenzaPiuMagazzini Then

            Dim Indice As Integer = 1
            Do
                If VMagazzini(Indice, 1) <> "" Then
                    CodiceMagazzino.Items.Add(VMagazzini(Indice, 1))
                    ' The description is added in the same pass as its code, which keeps the two
                    ' lists index-aligned for the SelectedIndexChanged handlers.
                    Magazzino.Items.Add(VMagazzini(Indice, 2))
                Else
                    Exit Do
                End If
                Indice = Indice + 1
            Loop While Indice < 100

            ' Shows the default warehouse from the globals, whether or not it matches one of the
            ' listed items.
            CodiceMagazzino.Text = g_CodiceMagazzino
            Magazzino.Text = g_DescrizioneMagazzino

        Else
            ' With a single warehouse, each combo holds only the global default code or
            ' description.
            CodiceMagazzino.Items.Add(g_CodiceMagazzino)
            Magazzino.Items.Add(g_DescrizioneMagazzino)
            CodiceMagazzino.Text = g_CodiceMagazzino
            Magazzino.Text = g_DescrizioneMagazzino
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Keeps the code combo in step with the chosen description by index. If the article group is
    ''' visible, it refreshes the article grid for the new warehouse, and it marks the form as
    ''' modified.
    ''' </summary>
    Private Sub Magazzino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Magazzino.SelectedIndexChanged

        CodiceMagazzino.Text = CodiceMagazzino.Items(Magazzino.SelectedIndex)
        If GroupBoxArticoli.Visible Then AggiornaGrigliaArticoli()
        Modificato = True

    End Sub

    ''' <summary>
    ''' Mirrors the description for the chosen code by index; unlike the description handler, it
    ''' neither refreshes the article grid nor sets Modificato itself.
    ''' </summary>
    Private Sub CodiceMagazzino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CodiceMagazzino.SelectedIndexChanged
        Magazzino.Text = Magazzino.Items(CodiceMagazzino.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Rebuilds the line grid from nothing: hides it while working, recreates every column with its
    ''' items and styles, applies sizes, then shows it again with no selection.
    ''' </summary>
    Sub PulisciGrigliaRighe()

        RigheCreazioneMultiplaDocumenti.Visible = False

        ' The data source is detached first, because a bound DataGridView does not allow RowCount
        ' or ColumnCount to be set; ColumnCount = 0 then removes every column so the inserts below
        ' start from position 0.
        RigheCreazioneMultiplaDocumenti.DataSource = Nothing

        RigheCreazioneMultiplaDocumenti.RowCount = 1
        RigheCreazioneMultiplaDocumenti.ColumnCount = 0
        RigheCreazioneMultiplaDocumenti.Refresh()

        Dim ValCheckBoxArticolo As DataGridViewCheckBoxColumn
        Dim ValTextBoxCodiceART As New DataGridViewTextBoxColumn()
        ValTextBoxCodiceART.HeaderText = "Codice"
        ValTextBoxCodiceART.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        ValTextBoxCodiceART.MinimumWidth = 55

        Dim ValTextBoxEditDescrizione As New DataGridViewTextBoxColumn()
        ValTextBoxEditDescrizione.HeaderText = "Descrizione"
        ValTextBoxEditDescrizione.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        ValTextBoxEditDescrizione.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Dim ComboBoxColumnCodIva As DataGridViewComboBoxColumn
        Dim ValComboBoxEditCodiceMagazzino As DataGridViewComboBoxColumn
        Dim ValCellaTextBoxTotaleRiga As DataGridViewTextBoxColumn
        Dim ValCellaButtonScalaSu As DataGridViewButtonColumn
        Dim ValCellaButtonScalaGiu As DataGridViewButtonColumn
        Dim ValCellaTextBoxQta As DataGridViewTextBoxColumn
        Dim ValCellaTextBoxImponibile As DataGridViewTextBoxColumn
        Dim ValCellaTextBoxImposta As DataGridViewTextBoxColumn
        Dim ValCellaTextBoxTotale As DataGridViewTextBoxColumn
        Dim ValCellaCheckBoxScarica As DataGridViewCheckBoxColumn
        Dim ValCellaTextBoxSconto1 As DataGridViewTextBoxColumn
        Dim ValCellaTextBoxSconto2 As DataGridViewTextBoxColumn
        Dim ComboBoxColumnCodUM As DataGridViewComboBoxColumn
        Dim ValCellaTextBoxCodSerial As DataGridViewTextBoxColumn

        ' The unit-of-measure list starts with an empty entry for lines without a unit, followed
        ' by column 2 of VCodiciUM for up to 50 entries, stopping at the first empty one.
        ComboBoxColumnCodUM = New DataGridViewComboBoxColumn
        With ComboBoxColumnCodUM
            .DataPropertyName = "UM"
            .HeaderText = "U.M."
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .Items.Add("")
            For i = 1 To 50
                If VCodiciUM(i, 2) <> "" Then
                    .Items.Add(VCodiciUM(i, 2))
                Else
                    Exit For
                End If
            Next
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        ValCellaTextBoxQta = New DataGridViewTextBoxColumn()
        ValCellaTextBoxQta.HeaderText = "Q.tà"
        ValCellaTextBoxQta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        Dim ValCellaTextBoxSeparatore As New DataGridViewTextBoxColumn
        ValCellaTextBoxSeparatore.HeaderText = ""
        ValCellaTextBoxSeparatore.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        Dim ValCellaTextBoxIntestazioneSconto As New DataGridViewTextBoxColumn
        ValCellaTextBoxIntestazioneSconto.HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
        ValCellaTextBoxIntestazioneSconto.HeaderText = "Sconti"
        ValCellaTextBoxIntestazioneSconto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft

        ValCellaTextBoxSconto1 = New DataGridViewTextBoxColumn()
        ValCellaTextBoxSconto1.HeaderText = "Sc.1"
        ValCellaTextBoxSconto1.HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
        ValCellaTextBoxSconto1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter

        ValCellaTextBoxSconto2 = New DataGridViewTextBoxColumn()
        ValCellaTextBoxSconto2.HeaderText = "Sc.2"
        ValCellaTextBoxSconto2.HeaderCell.Style.Font = New Font("Arial", 9, FontStyle.Underline)
        ValCellaTextBoxSconto2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter

        ' The VAT list also starts with an empty entry and takes column 1 of VCodiciIva up to the
        ' first empty entry. Its background copies ColoreIva from F_Documenti so the VAT column
        ' looks the same as on that form.
        ComboBoxColumnCodIva = New DataGridViewComboBoxColumn
        With ComboBoxColumnCodIva
            .DataPropertyName = "CodIva"
            .HeaderText = "Iva"
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .Items.Add("")
            .DefaultCellStyle.BackColor = F_Documenti.ColoreIva.BackColor
            For i = 1 To 50
                If VCodiciIva(i, 1) <> "" Then
                    .Items.Add(VCodiciIva(i, 1))
                Else
                    Exit For
                End If
            Next
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        ValCellaTextBoxTotaleRiga = New DataGridViewTextBoxColumn()
        ValCellaTextBoxTotaleRiga.HeaderText = "Totale €"
        ValCellaTextBoxTotaleRiga.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        ' UseColumnTextForButtonValue makes every cell show the column's arrow text, so rows need
        ' no value of their own for the up and down buttons.
        ValCellaButtonScalaSu = New DataGridViewButtonColumn
        With ValCellaButtonScalaSu
            .Text = "↑"
            .DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            .DataPropertyName = ""
            .UseColumnTextForButtonValue = True
            .HeaderText = ""
            .Name = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 20
        End With

        ValCellaButtonScalaGiu = New DataGridViewButtonColumn
        With ValCellaButtonScalaGiu
            .Text = "↓"
            .DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
            .DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
            .DataPropertyName = ""
            .UseColumnTextForButtonValue = True
            .HeaderText = ""
            .Name = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 20
        End With

        ValCheckBoxArticolo = New DataGridViewCheckBoxColumn()
        ValCheckBoxArticolo.HeaderText = "Articolo"

        ValCellaCheckBoxScarica = New DataGridViewCheckBoxColumn()
        ValCellaCheckBoxScarica.HeaderText = "Scarica"

        ValCellaTextBoxCodSerial = New DataGridViewTextBoxColumn()
        ValCellaTextBoxCodSerial.HeaderText = g_NomeCodiceIdentificativoArticolo
        ValCellaTextBoxCodSerial.DefaultCellStyle.BackColor = Color.White
        ValCellaTextBoxCodSerial.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)

        ValCellaTextBoxImponibile = New DataGridViewTextBoxColumn()
        ValCellaTextBoxImponibile.HeaderText = "Imponibile"
        ValCellaTextBoxImponibile.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        ValCellaTextBoxImposta = New DataGridViewTextBoxColumn()
        ValCellaTextBoxImposta.HeaderText = "Iva"
        ValCellaTextBoxImposta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        ValCellaTextBoxTotale = New DataGridViewTextBoxColumn()
        ValCellaTextBoxTotale.HeaderText = "Ivato"
        ValCellaTextBoxTotale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight

        ValComboBoxEditCodiceMagazzino = New DataGridViewComboBoxColumn()
        With ValComboBoxEditCodiceMagazzino
            .DataPropertyName = "CodiceMagazzino"
            .HeaderText = "Cod. Mag."
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat
            .Items.Add("")
            ' Entries read "code - description"; unlike the other loops, this one skips empty
            ' slots instead of stopping, so it scans all 99 positions.
            For i = 1 To 99
                If VMagazzini(i, 1) <> "" Then
                    .Items.Add(VMagazzini(i, 1) & " - " & VMagazzini(i, 2))
                End If
            Next
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
        End With

        ' Inserimento colonne griglia Righe
        RigheCreazioneMultiplaDocumenti.Columns.Insert(0, ValTextBoxCodiceART)         ' Codice
        ' Columns 0 to 9 are inserted at literal positions in display order. Insert requires an
        ' index no greater than the current column count, and inserting below the count shifts
        ' later columns, so the named constants and the literal 16 below must match the positions
        ' DimensionaGrigliaRighe relies on.
        RigheCreazioneMultiplaDocumenti.Columns.Insert(1, ValTextBoxEditDescrizione)   ' Descrizione
        RigheCreazioneMultiplaDocumenti.Columns.Insert(2, ComboBoxColumnCodUM)         ' Unità di misura
        RigheCreazioneMultiplaDocumenti.Columns.Insert(3, ValCellaTextBoxQta)          ' Qta 
        RigheCreazioneMultiplaDocumenti.Columns.Insert(4, ValCellaTextBoxSeparatore)   ' spazio tra uM e aggiungi riga
        RigheCreazioneMultiplaDocumenti.Columns.Insert(5, ValCellaTextBoxIntestazioneSconto)
        RigheCreazioneMultiplaDocumenti.Columns.Insert(6, ValCellaTextBoxSconto1)      ' Sconto
        RigheCreazioneMultiplaDocumenti.Columns.Insert(7, ValCellaTextBoxSconto2)      ' Sconto
        RigheCreazioneMultiplaDocumenti.Columns.Insert(8, ComboBoxColumnCodIva)        ' Cod. Iva
        RigheCreazioneMultiplaDocumenti.Columns.Insert(9, ValCellaTextBoxTotaleRiga)   ' Totale riga

        RigheCreazioneMultiplaDocumenti.Columns.Insert(NumColSeriale, ValCellaTextBoxCodSerial)  ' Codice Serial
        RigheCreazioneMultiplaDocumenti.Columns.Insert(NumColSu, ValCellaButtonScalaSu)          ' Scala su articolo
        RigheCreazioneMultiplaDocumenti.Columns.Insert(NumColGiu, ValCellaButtonScalaGiu)        ' Scala giù articolo
        RigheCreazioneMultiplaDocumenti.Columns.Insert(NumColArticolo, ValCheckBoxArticolo)      ' Articolo
        RigheCreazioneMultiplaDocumenti.Columns.Insert(NumColScarica, ValCellaCheckBoxScarica)   ' Scarica
        RigheCreazioneMultiplaDocumenti.Columns.Insert(NumColImponibile, ValCellaTextBoxImponibile)    ' imponibile
        ' At this point exactly 16 columns already exist, so Imposta is appended at position 16,
        ' the index DimensionaGrigliaRighe uses to hide it.
        RigheCreazioneMultiplaDocumenti.Columns.Insert(16, ValCellaTextBoxImposta)                     ' Imposta
        RigheCreazioneMultiplaDocumenti.Columns.Insert(NumColIvato, ValCellaTextBoxTotale)            ' Totale
        RigheCreazioneMultiplaDocumenti.Columns.Insert(NumColCodiceMagazzino, ValComboBoxEditCodiceMagazzino)   ' CodiceMagazzino

        ' Disables sorting on every column from 0 through NumColCodiceMagazzino and fixes the
        ' widths of all except column 0, the only one the user can resize.
        For ColonnaCorrente As Integer = 0 To NumColCodiceMagazzino
            RigheCreazioneMultiplaDocumenti.Columns.Item(ColonnaCorrente).SortMode = DataGridViewColumnSortMode.NotSortable
            If ColonnaCorrente <> 0 Then RigheCreazioneMultiplaDocumenti.Columns.Item(ColonnaCorrente).Resizable = DataGridViewTriState.False
        Next

        ' Sizing comes after all columns exist, because DimensionaGrigliaRighe addresses them by
        ' position.
        DimensionaGrigliaRighe()

        RigheCreazioneMultiplaDocumenti.Visible = True
        RigheCreazioneMultiplaDocumenti.ClearSelection()

    End Sub

    ''' <summary>
    ''' Applies fixed widths and visibility to the line-grid columns by position, then overrides the
    ''' widths of columns 0 and 1 with stored values when these are non-zero.
    ''' </summary>
    Sub DimensionaGrigliaRighe()

        ' Returns early when the grid has at most one column, which is the case before
        ' PulisciGrigliaRighe has built it, so no position below can be out of range.
        If RigheCreazioneMultiplaDocumenti.ColumnCount <= 1 Then Exit Sub

        RigheCreazioneMultiplaDocumenti.Columns(0).Width = 105          ' Cod
        RigheCreazioneMultiplaDocumenti.Columns(1).Width = 340          ' Descrizione
        RigheCreazioneMultiplaDocumenti.Columns(2).Width = 52           ' UM
        RigheCreazioneMultiplaDocumenti.Columns(3).Width = 70           ' Qta
        RigheCreazioneMultiplaDocumenti.Columns(4).Width = 90           ' Sep
        RigheCreazioneMultiplaDocumenti.Columns(5).Width = 80           ' Sconti
        RigheCreazioneMultiplaDocumenti.Columns(6).Width = 40           ' Sconto%
        RigheCreazioneMultiplaDocumenti.Columns(7).Width = 40           ' Sconto%
        ' The two discount columns are sized but hidden, leaving only the "Sconti" header column
        ' visible.
        RigheCreazioneMultiplaDocumenti.Columns(6).Visible = False
        RigheCreazioneMultiplaDocumenti.Columns(7).Visible = False
        RigheCreazioneMultiplaDocumenti.Columns(8).Width = 70           ' IVA
        RigheCreazioneMultiplaDocumenti.Columns(9).Width = 100          ' Tot
        ' The line total is read-only and shown in grey bold, so the user cannot type into it.
        RigheCreazioneMultiplaDocumenti.Columns(9).ReadOnly = True
        RigheCreazioneMultiplaDocumenti.Columns(9).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        RigheCreazioneMultiplaDocumenti.Columns(9).DefaultCellStyle.ForeColor = Color.DimGray
        RigheCreazioneMultiplaDocumenti.Columns(NumColSu).Width = 20
        RigheCreazioneMultiplaDocumenti.Columns(NumColGiu).Width = 20
        ' The article and stock-unload flags, the taxable, VAT and VAT-inclusive amounts, and the
        ' serial code stay in the grid but hidden.
        RigheCreazioneMultiplaDocumenti.Columns(NumColArticolo).Visible = False     ' Check box se è Articolo
        RigheCreazioneMultiplaDocumenti.Columns(NumColScarica).Visible = False      ' Check box se è Da scaricare
        RigheCreazioneMultiplaDocumenti.Columns(NumColImponibile).Visible = False       ' Imponibile 
        RigheCreazioneMultiplaDocumenti.Columns(NumColImponibile).Width = 80
        RigheCreazioneMultiplaDocumenti.Columns(16).Visible = False   ' Imposta 
        RigheCreazioneMultiplaDocumenti.Columns(16).Width = 80
        RigheCreazioneMultiplaDocumenti.Columns(NumColIvato).Visible = False   ' Totale 
        RigheCreazioneMultiplaDocumenti.Columns(NumColIvato).Width = 80
        ' The warehouse column is shown only while the VisualizzaMagazziniInRighe box is ticked,
        ' so this method must run again after that box changes.
        RigheCreazioneMultiplaDocumenti.Columns(NumColCodiceMagazzino).Visible = VisualizzaMagazziniInRighe.Checked    ' Codice Magazzino 
        RigheCreazioneMultiplaDocumenti.Columns(NumColSeriale).Visible = False      ' Codice identificativo articolo

        '' Controlla che non sia 0, altrimenti avanverebbe di molto se cliccato sul sotto colonna tra la 0 e 1
        If LeggiVarDouble("F_CreazioneMultiplaDocumenti_DimColonna1") <> 0 Then
            ' A stored width of 0 is treated as no stored value; for example, 0 leaves the
            ' description at 340, while 420 sets it to 420.
            RigheCreazioneMultiplaDocumenti.Columns(1).Width = CInt(LeggiVarDouble("F_CreazioneMultiplaDocumenti_DimColonna1"))
        Else
            RigheCreazioneMultiplaDocumenti.Columns(1).Width = 340      ' Descrizione
        End If

        ' Impostazioni per andare a capo nella colonna della riga
        RigheCreazioneMultiplaDocumenti.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True

        RigheCreazioneMultiplaDocumenti.Columns(0).Resizable = DataGridViewTriState.True
        ' Column 0 keeps its fixed 105 unless a non-zero width has been stored for it.
        If LeggiVarDouble("F_CreazioneMultiplaDocumenti_DimColonna0") <> 0 Then RigheCreazioneMultiplaDocumenti.Columns(0).Width = CInt(LeggiVarDouble("F_CreazioneMultiplaDocumenti_DimColonna0"))

    End Sub

    ''' <summary>
    ''' Any edited cell in the line grid marks the form as modified.
    ''' </summary>
    Private Sub RigheCreazioneMultiplaDocumenti_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles RigheCreazioneMultiplaDocumenti.CellValueChanged
        Modificato = True
    End Sub


End Class
