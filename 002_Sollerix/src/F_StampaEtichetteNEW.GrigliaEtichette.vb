' Drives a label-printing screen built around the GrigliaEtichette grid. CaricaStampanti and
' CaricaNomiEtichette fill the printer and label-configuration combos. DimensionaGriglia rebuilds
' a fixed nine-column layout: five text lines, a quantity, a barcode, an image cell and a button.
' Cell and click handlers keep that layout consistent: they cap text lengths, default quantities
' to 1, and fill barcodes or QR texts. Stampa_Click copies each real row into
' F_StampaEtichetteNEWConfigurazione and calls its Stampa_Click. Every row loop stops at RowCount
' - 2, because the grid's last row is always the empty new-row placeholder. The
' NonEffettuareLostFocusGriglia flag is shared between Click and LostFocus.
Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form


    Public Sub CaricaStampanti()

        ' pagineImpostate is created here, but nothing in this method reads it.
        Dim pagineImpostate As New Printing.PageSettings
        Dim stampantiInstallate As System.Drawing.Printing.PrinterSettings.StringCollection
        Dim printer As String
        Dim i As Integer

        ' InstalledPrinters returns the names of the printers installed on the machine, as a
        ' string collection indexed from 0.
        stampantiInstallate = Printing.PrinterSettings.InstalledPrinters

        ' The leading blank entry lets the user pick "no printer"; Stampante_SelectedIndexChanged
        ' then disables the label-name group. Items are appended to whatever the combo already
        ' holds.
        Stampante.Items.Add("")

        For i = 0 To stampantiInstallate.Count - 1
            printer = stampantiInstallate(i)
            Stampante.Items.Add(printer)
        Next i

    End Sub

    ''' <summary>
    ''' Fills two parallel combos, Indice and NomeEtichetta, from TabellaVariabiliNEW rows whose
    ''' NomeVariabile is the fixed label-name key, ordered by Indice. Item n of one combo matches
    ''' item n of the other, and both start with a blank entry at position 0.
    ''' </summary>
    Public Sub CaricaNomiEtichette()
        ' Any error from here on is skipped. A failed query therefore leaves the combos holding
        ' just their blank entry, or only the rows read before the failure.
        On Error Resume Next
        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader
        Dim Appoggio As String

        ' The typed text is saved and put back around Items.Clear, so reloading the lists does not
        ' lose what is currently shown in the combo.
        Appoggio = Indice.Text
        Indice.Text = ""
        Indice.Items.Clear()
        Indice.Text = Appoggio

        Appoggio = NomeEtichetta.Text
        NomeEtichetta.Text = ""
        NomeEtichetta.Items.Clear()
        NomeEtichetta.Text = Appoggio

        ' Stampa_Click relies on this blank entry: a count of 1 or less means no configuration was
        ' found.
        Indice.Items.Add("")
        NomeEtichetta.Items.Add("")


        g_Comando = "Select * FROM TabellaVariabiliNEW WHERE NomeVariabile = 'F_StampaEtichetteNEW_NomeEtichetta' ORDER BY Indice "

        ' When g_ArchivioinCloud is True, the query is passed through TraduciQueryPerSQL before it
        ' runs. Otherwise it runs on ConnessioneDB exactly as written.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader()
        If Rs IsNot Nothing AndAlso Rs.HasRows = True Then
            While Rs.Read
                ' IndiceTEXT and ValoreString are added in the same iteration, which keeps the two
                ' combos aligned position by position.
                Indice.Items.Add(Rs("IndiceTEXT"))
                NomeEtichetta.Items.Add(Rs("ValoreString"))
            End While
        End If
        Rs.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Other handlers hard-code these column positions. Columns 0-4 are text lines, 5 is the
    ''' quantity (DefaultValuesNeeded, Stampa_Click), 7 is the image (RowsAdded, CellEnter) and 7-8
    ''' are clickable (CellMouseMove). Changing the insertion order below breaks them.
    ''' </summary>
    Public Sub DimensionaGriglia()
        'metodo aggiunge ed elimina le colonne in base alle esigenze.
        GrigliaEtichette.Visible = False
        GrigliaEtichette.DataSource = Nothing
        ' RowCount = 1 keeps only the new-row placeholder, so the grid starts empty.
        GrigliaEtichette.RowCount = 1
        GrigliaEtichette.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        ' Dropping every column first lets the method be called again, for example from
        ' CancellaTutto, without duplicating columns.
        GrigliaEtichette.ColumnCount = 0
        GrigliaEtichette.Refresh()

        ' Declaration order does not matter; the Columns.Insert indexes below fix each column's
        ' position.
        Dim ColonnaTestoRiga2 As New DataGridViewTextBoxColumn
        Dim ColonnaTestoRiga1 As New DataGridViewTextBoxColumn
        Dim ColonnaTestoRiga3 As New DataGridViewTextBoxColumn
        Dim ColonnaTestoRiga4 As New DataGridViewTextBoxColumn
        Dim ColonnaTestoRiga5 As New DataGridViewTextBoxColumn
        Dim ColonnaNumEtichette As New DataGridViewTextBoxColumn
        Dim ColonnaEAN As New DataGridViewTextBoxColumn
        Dim ColonnaImage As New DataGridViewImageColumn
        Dim ColonnaCancella As New DataGridViewButtonColumn

        ColonnaTestoRiga1.HeaderText = "Riga1"
        ColonnaTestoRiga1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaTestoRiga1.Width = 137

        ColonnaTestoRiga2.HeaderText = "Riga2"
        ColonnaTestoRiga2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaTestoRiga2.Width = 137

        ColonnaTestoRiga3.HeaderText = "Riga3"
        ColonnaTestoRiga3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaTestoRiga3.Width = 137

        ColonnaTestoRiga4.HeaderText = "Riga4"
        ColonnaTestoRiga4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaTestoRiga4.Width = 137

        ColonnaTestoRiga5.HeaderText = "Riga5"
        ColonnaTestoRiga5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaTestoRiga5.Width = 137

        ' The quantity column gets its own colours and bold font, and is narrow because
        ' CellEndEdit caps it at two characters.
        ColonnaNumEtichette.HeaderText = "N°"
        ColonnaNumEtichette.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaNumEtichette.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaNumEtichette.DefaultCellStyle.ForeColor = Color.FromArgb(192, 64, 0)
        ColonnaNumEtichette.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        ColonnaNumEtichette.Width = 32

        ColonnaEAN.HeaderText = "Barcode"
        ColonnaEAN.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaEAN.Width = 107

        ColonnaImage.Image = PulsantePerImmagine.Image
        ColonnaImage.DataPropertyName = ""
        ColonnaImage.HeaderText = ""
        ColonnaImage.Name = ""
        ColonnaImage.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaImage.Width = 25

        ' With UseColumnTextForButtonValue set, every button cell shows this same caption instead
        ' of a per-cell value.
        ColonnaCancella.Text = "< Inserisci"
        ColonnaCancella.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ColonnaCancella.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaCancella.UseColumnTextForButtonValue = True
        ColonnaCancella.Width = 119


        GrigliaEtichette.Columns.Insert(0, ColonnaTestoRiga1)
        GrigliaEtichette.Columns.Insert(1, ColonnaTestoRiga2)
        GrigliaEtichette.Columns.Insert(2, ColonnaTestoRiga3)
        GrigliaEtichette.Columns.Insert(3, ColonnaTestoRiga4)
        GrigliaEtichette.Columns.Insert(4, ColonnaTestoRiga5)
        GrigliaEtichette.Columns.Insert(5, ColonnaNumEtichette)
        GrigliaEtichette.Columns.Insert(6, ColonnaEAN)
        GrigliaEtichette.Columns.Insert(7, ColonnaImage)
        GrigliaEtichette.Columns.Insert(8, ColonnaCancella)

        ' Sorting and resizing are turned off on all columns. Rows therefore stay in entry order,
        ' which is the order Stampa_Click prints them in.
        For ContaColonne As Integer = 0 To GrigliaEtichette.ColumnCount - 1
            GrigliaEtichette.Columns.Item(ContaColonne).SortMode = DataGridViewColumnSortMode.NotSortable
            GrigliaEtichette.Columns.Item(ContaColonne).Resizable = DataGridViewTriState.False
        Next ContaColonne
        ' After the reset, the last row is the placeholder. Errors are suppressed here in case the
        ' grid has no row to receive the image.
        On Error Resume Next
        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 1).Cells.Item(7).Value = PulsantePerImmagine.Image
        On Error GoTo 0

        GrigliaEtichette.Visible = True


        GrigliaEtichette.ClearSelection()


    End Sub

    ''' <summary>
    ''' Blanks every column of the given row except the last one. With the nine-column layout, that
    ''' is columns 0-7, leaving the button column untouched. An out-of-range NumeroRiga raises an
    ''' error.
    ''' </summary>
    Public Sub PulisciRiga(ByVal NumeroRiga As Integer)
        Dim ContaColonne As Integer

        For ContaColonne = 0 To GrigliaEtichette.ColumnCount - 2
            GrigliaEtichette.Rows(NumeroRiga).Cells.Item(ContaColonne).Value = ""
        Next ContaColonne
    End Sub

    ''' <summary>
    ''' ContaColonne is used here as a maximum length, not a counter: 2 for the quantity column, 20
    ''' for text columns 0-4, and 0 (no cap) for any other column.
    ''' </summary>
    Private Sub GrigliaEtichette_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaEtichette.CellEndEdit
        Dim ContaColonne As Integer = 0
        Dim TestoTroncato As String = ""
        ' The shared BarCodeInseritoETrovatoInArticolo value is cleared at the end of every cell
        ' edit, whatever the column.
        BarCodeInseritoETrovatoInArticolo = ""

        If e.ColumnIndex = NumColQtaEtichette Then
            ContaColonne = 2
            ' The quantity is converted with ConvertiInNumero and reformatted with no decimals.
            ' The truncation below then keeps two characters, so typing 150 leaves 15.
            GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).Value = FormatNumber(ConvertiInNumero(GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).Value), 0)
            ' A quantity of zero or less is blanked rather than kept.
            If ConvertiInNumeroPerDB(GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue) <= 0 Then GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""

            ' This is the same restyle RowsAdded and RowsRemoved apply, so any quantity change
            ' puts CalcolaNumeroEtichette back into its blue, bold, underlined "Calcola N°
            ' Etichette" state.
            CalcolaNumeroEtichette.Text = "Calcola N° Etichette"
            CalcolaNumeroEtichette.ForeColor = Color.FromArgb(0, 0, 255)
            CalcolaNumeroEtichette.Font = New Font(CalcolaNumeroEtichette.Font.Name, CalcolaNumeroEtichette.Font.Size, FontStyle.Bold Or FontStyle.Underline)
        End If


        If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
            ContaColonne = 20
        End If

        On Error Resume Next
        If ContaColonne <> 0 Then
            ' Values of the cap length or longer are cut with Mid. For example, a 23-character
            ' Riga1 text keeps its first 20 characters, and a 20-character text is rewritten
            ' unchanged.
            If GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue.Length >= ContaColonne Then
                GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).Value = Mid(GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue, 1, ContaColonne)
            End If
        End If
        On Error GoTo 0

        ' CellEnter sets KeyPreview back to True, so form-level key handling runs only while a
        ' cell is entered and not yet finished.
        Me.KeyPreview = False
    End Sub

#Region "Modifica stato Mouse"

    Private Sub GrigliaEtichette_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaEtichette.MouseLeave
        ' WaitCursor is left alone so the busy cursor set by Stampa_Click survives the mouse
        ' leaving the grid.
        If Me.Cursor <> System.Windows.Forms.Cursors.WaitCursor Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub GrigliaEtichette_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaEtichette.CellMouseLeave
        If Me.Cursor <> System.Windows.Forms.Cursors.WaitCursor Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub GrigliaEtichette_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaEtichette.CellMouseMove

        ' ColumnIndex is -1 over the row header, which falls to Case Else. Columns 7 and 8 get the
        ' hand because Click reacts to them.
        Select Case e.ColumnIndex
            Case 0, 1, 2, 3, 4, 5, 6 'se muovo il mouse qua, mostra il cursore di testo
                Me.Cursor = System.Windows.Forms.Cursors.IBeam
            Case 7, 8 'se muovo il mouse qua, mostra la manina
                Me.Cursor = System.Windows.Forms.Cursors.Hand

            Case Else
                If Me.Cursor <> System.Windows.Forms.Cursors.Default Then
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End If
        End Select

    End Sub

#End Region

    ''' <summary>
    ''' Click acts on CurrentCellAddress.X, the column of the current cell after the click. It
    ''' compares that column with NumColPulsanteCancella for deletion and with NumColCreaBarcode for
    ''' insertion.
    ''' </summary>
    Private Sub GrigliaEtichette_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaEtichette.Click
        Dim CodiceBarre As String
        Dim BarCodeDaInserire As String
        Dim QrCodeDaInserire As String

        If GrigliaEtichette.CurrentCellAddress.X = NumColPulsanteCancella Then 'Cancella riga selezionata

            NonEffettuareLostFocusGriglia = True

            ' Deletion applies only to a real row; the placeholder row (index RowCount - 1) just
            ' has its selection cleared.
            If GrigliaEtichette.RowCount > 1 And GrigliaEtichette.CurrentRow.Index <> GrigliaEtichette.RowCount - 1 Then
                GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Selected = True
                If MsgBox("Cancellare la riga selezionata?", vbQuestion + vbYesNo) = vbYes Then
                    GrigliaEtichette.Rows.RemoveAt(GrigliaEtichette.CurrentRow.Index)
                End If
                GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Selected = False

            Else
                GrigliaEtichette.ClearSelection()
            End If

        End If
        If GrigliaEtichette.CurrentCellAddress.X = NumColCreaBarcode Then 'Inserisci riga

            If TipoColonnaBarcode.Text = "Barcode" Then
                ' A barcode is generated only for a real row whose barcode cell is blank or
                ' spaces. An existing value triggers the message below instead.
                If GrigliaEtichette.RowCount > 1 And GrigliaEtichette.CurrentRow.Index <> GrigliaEtichette.RowCount - 1 And Trim(GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(NumColBarCode).FormattedValue) = "" Then  'Inserisci barCode
                    BarCodeDaInserire = Trim(InputBox("Parte fissa barcode (max 7)", "Parte Fissa"))
                    ' The fixed part is capped at seven characters, so typing 123456789 passes
                    ' 1234567 to CreaBarcodeEAN13Random.
                    If BarCodeDaInserire.Length > 7 Then
                        BarCodeDaInserire = Mid(BarCodeDaInserire, 1, 7)
                    End If
                    CodiceBarre = CreaBarcodeEAN13Random(Trim(BarCodeDaInserire))
                    GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(NumColBarCode).Value = CodiceBarre
                ElseIf Trim(GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(NumColBarCode).FormattedValue) <> "" Then
                    MsgBox("Barcode già presente!", vbCritical)
                End If

            End If

            ' A QR text is written to the current row without checking whether a value is already
            ' there or whether the row is the placeholder.
            If TipoColonnaBarcode.Text = "QRCode" Then 'inserisci QR Code
                QrCodeDaInserire = Trim(InputBox("Testo QR Code", "Qr Code"))
                GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(NumColBarCode).Value = QrCodeDaInserire
            End If

            ' With no type chosen, the user is warned and the type dropdown is opened for them.
            If TipoColonnaBarcode.Text = "" Then
                MsgBox("Selezionare la tipologia di campo!", vbExclamation)
                TipoColonnaBarcode.DroppedDown = True
            End If

        End If

        GrigliaEtichette.ClearSelection()

        NonEffettuareLostFocusGriglia = False
    End Sub

    ''' <summary>
    ''' New rows are added above the placeholder, so index RowCount - 1 is the placeholder that
    ''' receives the image. Errors are suppressed for moments such as the rebuild in
    ''' DimensionaGriglia, when column 7 may not exist.
    ''' </summary>
    Private Sub GrigliaEtichette_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaEtichette.RowsAdded
        On Error Resume Next
        GrigliaEtichette.Rows(GrigliaEtichette.RowCount - 1).Cells.Item(7).Value = PulsantePerImmagine.Image


        CalcolaNumeroEtichette.Text = "Calcola N° Etichette"
        CalcolaNumeroEtichette.ForeColor = Color.FromArgb(0, 0, 255)
        CalcolaNumeroEtichette.Font = New Font(CalcolaNumeroEtichette.Font.Name, CalcolaNumeroEtichette.Font.Size, FontStyle.Bold Or FontStyle.Underline)
        On Error GoTo 0
    End Sub
    Private Sub GrigliaEtichette_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GrigliaEtichette.RowsRemoved

        CalcolaNumeroEtichette.Text = "Calcola N° Etichette"
        CalcolaNumeroEtichette.ForeColor = Color.FromArgb(0, 0, 255)
        CalcolaNumeroEtichette.Font = New Font(CalcolaNumeroEtichette.Font.Name, CalcolaNumeroEtichette.Font.Size, FontStyle.Bold Or FontStyle.Underline)

    End Sub
    ''' <summary>
    ''' Records the row being entered and the cell's starting value in the shared fields RigaAttuale
    ''' and ValoreCellaRighe, and resets CellaModificata. Column 7 is skipped because its value is
    ''' an image, not text.
    ''' </summary>
    Private Sub GrigliaEtichette_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaEtichette.CellEnter
        Me.KeyPreview = True

        RigaAttuale = GrigliaEtichette.CurrentCell.RowIndex
        CellaModificata = False

        If e.ColumnIndex <> 7 Then
            ValoreCellaRighe = GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue
        End If

        If e.ColumnIndex = NumColQtaEtichette Then 'NumEtichette
            ' Entering the quantity cell of a real row that holds zero, a blank or a negative
            ' number sets it to "1". The placeholder row is left empty.
            If ConvertiInNumero(GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue) <= 0 And GrigliaEtichette.CurrentRow.Index <> GrigliaEtichette.RowCount - 1 Then
                GrigliaEtichette.Rows(GrigliaEtichette.CurrentRow.Index).Cells(e.ColumnIndex).Value = "1"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Clears the selection on focus loss, unless Click has set NonEffettuareLostFocusGriglia to
    ''' keep a row highlighted during its confirmation.
    ''' </summary>
    Private Sub GrigliaEtichette_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaEtichette.LostFocus
        If NonEffettuareLostFocusGriglia = False Then
            GrigliaEtichette.ClearSelection()
        End If
    End Sub

    Private Sub GrigliaEtichette_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles GrigliaEtichette.DefaultValuesNeeded
        ' A row the user starts in the placeholder gets a quantity of 1 in column 5 by default.
        e.Row.Cells(5).Value = "1"
    End Sub

    Private Sub Stampante_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampante.SelectedIndexChanged
        ' The label-configuration group is enabled only when a printer is chosen. Picking the
        ' blank entry also clears the label name.
        If Stampante.Text <> "" Then
            GroupBoxNomeEtichetta.Enabled = True
        Else
            NomeEtichetta.Text = ""
            GroupBoxNomeEtichetta.Enabled = False
        End If
    End Sub

    Private Sub GrigliaEtichette_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaEtichette.MouseUp
        ' Together with SelectionChanged, this keeps the grid from showing any highlighted cells.
        ' A row is highlighted only briefly, while Click asks to delete it.
        GrigliaEtichette.ClearSelection()
    End Sub

    Private Sub GrigliaEtichette_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaEtichette.SelectionChanged
        GrigliaEtichette.ClearSelection()
    End Sub

    ''' <summary>
    ''' Checks run in this order: printer, activation, existence of configurations, chosen label, at
    ''' least one real row, user confirmation. Each failed check shows a message and returns before
    ''' anything is printed.
    ''' </summary>
    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        Dim RispostaControllo As MsgBoxResult
        Dim ContaRighe As Integer

        If Stampante.Text = "" Then
            MsgBox("Selezionare la stampante da utilizzare per la stampa!", vbCritical)
            Stampante.DroppedDown = True
            Exit Sub
        End If

        If g_Attivato = False Then

            F_Licenza.Close()
            ' When g_Attivato is False, the licence form is shown modally and nothing is printed.
            F_Licenza.ShowDialog()
            Exit Sub
        End If


        ' A count of 1 or less means only the blank entry added by CaricaNomiEtichette is present.
        If NomeEtichetta.Items.Count <= 1 Then
            If MsgBox("Non sono state trovate configurazioni legate a questa stampante, configurare ora?", vbYesNoCancel + vbInformation) = vbYes Then
                ' Disposing the default instance first means ShowDialog opens a fresh
                ' configuration form.
                F_StampaEtichetteNEWConfigurazione.Dispose()
                F_StampaEtichetteNEWConfigurazione.ShowDialog()
                Exit Sub
            Else
                'msgbox no
                Exit Sub
            End If
        End If

        If NomeEtichetta.Text = "" Then
            MsgBox("Selezionare la configurazione di etichetta da utilizzare per la stampa!", vbCritical)
            NomeEtichetta.DroppedDown = True
            Exit Sub
        End If

        If GrigliaEtichette.RowCount <= 1 Then
            MsgBox("Non ci sono etichette da stampare!", vbCritical)
            Exit Sub
        End If

        RispostaControllo = MsgBox("Procedere con la stampa?", vbYesNo + vbQuestion)
        If RispostaControllo = vbNo Then Exit Sub

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor


        GrigliaEtichette.Focus()
        ' Moving the current cell to the placeholder row ends any edit still in progress. That
        ' edit passes through CellEndEdit before the rows are read.
        GrigliaEtichette.CurrentCell = GrigliaEtichette.Item(0, GrigliaEtichette.RowCount - 1)

        'CONFIGURAZIONE ETICHETTE
        F_StampaEtichetteNEWConfigurazione.WindowState = FormWindowState.Minimized
        F_StampaEtichetteNEWConfigurazione.Show()
        ' The configuration form is shown minimized, and queued messages are processed before and
        ' after its NomeEtichetta is set, so it is loaded and has reacted to the label name before
        ' printing.
        Application.DoEvents()
        F_StampaEtichetteNEWConfigurazione.NomeEtichetta.Text = NomeEtichetta.Text

        Application.DoEvents()

        ' Real rows only (0 to RowCount - 2). Each row's quantity, five text lines and barcode are
        ' copied into the configuration form, and its Stampa_Click is called directly. Val turns a
        ' blank quantity into 0.
        For ContaRighe = 0 To GrigliaEtichette.RowCount - 2
            F_StampaEtichetteNEWConfigurazione.NumeroEtichetteDaStampare.Text = Val(GrigliaEtichette.Rows(ContaRighe).Cells(5).FormattedValue)
            F_StampaEtichetteNEWConfigurazione.Riga1.Text = GrigliaEtichette.Rows(ContaRighe).Cells(0).FormattedValue

            F_StampaEtichetteNEWConfigurazione.Riga2.Text = GrigliaEtichette.Rows(ContaRighe).Cells(1).FormattedValue
            F_StampaEtichetteNEWConfigurazione.Riga3.Text = GrigliaEtichette.Rows(ContaRighe).Cells(2).FormattedValue
            F_StampaEtichetteNEWConfigurazione.Riga4.Text = GrigliaEtichette.Rows(ContaRighe).Cells(3).FormattedValue
            F_StampaEtichetteNEWConfigurazione.Riga5.Text = GrigliaEtichette.Rows(ContaRighe).Cells(4).FormattedValue
            F_StampaEtichetteNEWConfigurazione.CodiceABarre.Text = GrigliaEtichette.Rows(ContaRighe).Cells(NumColBarCode).FormattedValue

            F_StampaEtichetteNEWConfigurazione.Stampa_Click("", AcceptButton)

        Next

        ' The form is disposed after the loop, so the next print or configuration opens a new
        ' instance.
        F_StampaEtichetteNEWConfigurazione.Dispose()

        SalvaSelezionePredefinitaTipologieCombo()


        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the barcode column of every real row whose barcode cell is blank. It exits early when
    ''' no type has been chosen (empty button text, see TipoColonnaBarcode_SelectedIndexChanged) or
    ''' when only the placeholder row exists.
    ''' </summary>
    Private Sub CreaBarcodeATuttiGliArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreaATuttiGliArticoli.Click

        Dim Risposta As MsgBoxResult
        Dim CodiceBarre As String
        Dim BarCodeDaInserire As String = ""
        Dim QrCodeDaInserire As String = ""
        Dim Indice As Integer

        If CreaATuttiGliArticoli.Text = "" Then
            Exit Sub
        End If

        If GrigliaEtichette.RowCount <= 1 Then
            MsgBox("Nessuna riga presente!", vbCritical)
            GrigliaEtichette.Focus()
            GrigliaEtichette.CurrentCell = GrigliaEtichette.Item(0, GrigliaEtichette.RowCount - 1)
            Exit Sub
        End If

        If TipoColonnaBarcode.Text = "Barcode" Then 'inserisci barcode
            Risposta = MsgBox("Attenzione, creare ed associare un codice EAN13 a tutti gli articoli presenti nell'elenco che non hanno alcun barcode associato?", vbQuestion + vbYesNo)
            If Risposta = vbNo Then Exit Sub
            BarCodeDaInserire = Trim(InputBox("Parte fissa barcode (max 7)", "Parte Fissa"))
            If BarCodeDaInserire.Length > 7 Then
                BarCodeDaInserire = Mid(BarCodeDaInserire, 1, 7)
            End If
        Else 'inserisci QRCode
            Risposta = MsgBox("Attenzione, inserire un QRCode a tutti gli articoli presenti nell'elenco?", vbQuestion + vbYesNo)
            If Risposta = vbNo Then Exit Sub
            QrCodeDaInserire = Trim(InputBox("Testo del QRCode", "QrCode"))
        End If


        ProgressBarMenu.Value = 0
        ' With 3 real rows plus the placeholder, Maximum is 3 and the loop sets the value to 0, 1
        ' and 2 before it is reset to 0.
        ProgressBarMenu.Maximum = GrigliaEtichette.RowCount - 1

        For Indice = 0 To GrigliaEtichette.RowCount - 2
            If Trim(GrigliaEtichette.Rows(Indice).Cells(NumColBarCode).FormattedValue) = "" Then
                If TipoColonnaBarcode.Text = "Barcode" Then
                    ' Each empty row gets its own CreaBarcodeEAN13Random call with the same fixed
                    ' part. In QR mode, every empty row receives the same text.
                    CodiceBarre = CreaBarcodeEAN13Random(Trim(BarCodeDaInserire))
                    GrigliaEtichette.Rows(Indice).Cells(NumColBarCode).Value = CodiceBarre
                Else
                    'inserisci qrcode
                    GrigliaEtichette.Rows(Indice).Cells(NumColBarCode).Value = QrCodeDaInserire
                End If
            End If
            ProgressBarMenu.Value = Indice
            ProgressBarMenu.Refresh()
        Next

        ProgressBarMenu.Value = 0
        ProgressBarMenu.Refresh()

        ' F_MsgBox is shown once the loop has finished.
        F_MsgBox.Show()

    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    Private Sub CancellaTutto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellaTutto.Click
        Dim Risposta As MsgBoxResult

        Risposta = MsgBox("Resettare l'elenco delle etichette da stampare?", vbQuestion + vbYesNo)
        If Risposta = vbNo Then Exit Sub

        ' DimensionaGriglia rebuilds the columns after the rows are cleared. The current cell is
        ' then moved to column 0 of the placeholder row so typing can start there.
        GrigliaEtichette.Rows.Clear()
        DimensionaGriglia()
        GrigliaEtichette.Focus()
        GrigliaEtichette.CurrentCell = GrigliaEtichette.Item(0, GrigliaEtichette.RowCount - 1)

    End Sub

    Private Sub TipoColonnaBarcode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoColonnaBarcode.SelectedIndexChanged
        ' This button caption doubles as a switch: an empty caption makes
        ' CreaBarcodeATuttiGliArticoli_Click return immediately.
        Select Case TipoColonnaBarcode.Text
            Case "Barcode"
                CreaATuttiGliArticoli.Text = "Genera EAN13"
            Case "QRCode"
                CreaATuttiGliArticoli.Text = "Genera QRCode"
            Case Else
                CreaATuttiGliArticoli.Text = ""
        End Select

    End Sub

End Class
