' Lists production sheets from TabellaSchedaProduzione in a grid, filtered by article code,
' description, lot number and a reference-date range typed into text boxes, and lets the user
' open, print or export them. Every filter change calls AggiornaGriglia, which rebuilds both the
' query and the twelve grid columns from scratch. Double-clicking a row stores the record index,
' scroll position and selected row in shared globals before opening F_SchedaProduzione. The
' Activated handler later reads those globals back to reload the list and restore the view.
' Printing fills TabellaStampa with fixed-width text lines, and the two export handlers write one
' delimited line per grid row to a text file.
Imports System.IO

Public Class F_ElencoSchedeProduzione

    Private Sub F_ElencoSchedeProduzione_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' Window geometry is restored only when ResizeForm.ini exists in the shared folder, and
        ' values are looked up under the form's Name, which is also what FormClosing passes to
        ' SalvaDimensioniDelForm.
        If System.IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            ' Full = "No" means a saved normal size is applied, "Si" maximizes, and any other
            ' value leaves the designer size and position untouched.
            If LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeForm.ini", Me.Name, "Height", "", False)
                ' Integer division centres the form in the working area: with a working-area
                ' height of 1000 and a form height of 600, Top = 500 - 300 = 200.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            Else
                If LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                    Me.WindowState = FormWindowState.Maximized
                End If
            End If
        End If
    End Sub

    Private Sub F_ElencoSchedeProduzione_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the current size and window state so that the next Shown can restore them.
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
    End Sub

    Private Sub F_ElencoSchedeProduzione_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Errors are skipped, so a saved row index beyond the rebuilt grid, for example after the
        ' list got shorter, is silently ignored instead of raising.
        On Error Resume Next
        ' The flag requests a reload when the user comes back to this form; it is cleared after
        ' one refresh so later activations keep the grid as it is.
        If g_AggiornaF_ElencoSchedeProduzioneInActivated Then
            AggiornaGriglia()
            g_AggiornaF_ElencoSchedeProduzioneInActivated = False
        End If
        'Aggiorna al posizione precedente
        If g_PrimaRigaVisualizzata <> 0 Then
            ' Griglia_DoubleClick saved this before opening the sheet form; zero doubles as
            ' "nothing saved", so a grid that was scrolled to the top needs no restore.
            Griglia.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzata
            g_PrimaRigaVisualizzata = 0
        End If
        'Seleziona la riga che avevo già selezionato
        If g_RigaSelezionataElencoSchedeProduzione <> 0 Then
            Griglia.Focus()
            Griglia.ClearSelection()
            ' Zero also means "nothing saved" here, so when the first row had been selected no row
            ' is reselected. Indice is refilled from the hidden first column so that a
            ' double-click works without another click.
            Griglia.Rows(g_RigaSelezionataElencoSchedeProduzione).Selected = True
            Indice.Text = Griglia.Rows(g_RigaSelezionataElencoSchedeProduzione).Cells(0).FormattedValue
            Griglia.Focus()
            ' Cleared so that a later activation without a new double-click does not override the
            ' user's own selection.
            g_RigaSelezionataElencoSchedeProduzione = 0
        End If
        On Error GoTo 0
    End Sub

    Private Sub F_ElencoSchedeProduzione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The shared icon is applied only if one has been configured.
        If g_IconaFormImposta Then
            Me.Icon = g_IconaForm
        End If
        Me.Text = "Sollerix"
        Me.Text = Me.Text & "    -    Elenco Schede Produzione"
        ' The company name in the title comes from the Access file name without its extension or
        ' from the local SQL Server database name; for SQLServerRemoto nothing is appended.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
            Case "SQLServerRemoto"
        End Select
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9.0!, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black
        ' The start date defaults to 1 January of the current year and Al starts empty, so the
        ' first load lists only sheets whose DataRiferimento falls on or after that day.
        Dal.Text = "01/01/" & Now.Year
        ' When lot management is off, the lot filter is disabled here and AggiornaGriglia also
        ' hides the lot column.
        If g_NessunDocumentoConGestioneLotti Then
            NumeroLotto.Enabled = False
            LabelNumeroLotto.Enabled = False
        End If
        AggiornaGriglia()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    Sub PulisciCampiGriglia()
        On Error Resume Next
        ' Emptying Indice makes Griglia_DoubleClick do nothing until a row is selected again,
        ' because it tests Val(Indice.Text).
        Indice.Text = ""
        Griglia.ClearSelection()
        On Error GoTo 0
    End Sub

    Sub AggiornaGriglia()
        Dim Sql As String

        ' The grid is hidden while it is rebuilt and shown again either at the end or in the Catch
        ' block on failure.
        Griglia.Visible = False

        ' Unbinding and dropping every column means nothing from a previous call survives; the
        ' twelve columns below are recreated on every refresh.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()

        ' Only the columns inserted below, matched to fields through DataPropertyName, appear,
        ' even though the query selects every field.
        Griglia.AutoGenerateColumns = False ' Per non visualizzare colonne automatiche all'inizio

        ' The fixed WHERE Indice > 0 gives the optional filters below a clause they can extend
        ' with " and ".
        Sql = "Select * From TabellaSchedaProduzione WHERE Indice > 0 "

        ' Each non-blank text filter adds a LIKE '%text%' substring match, with the text passed
        ' through ConvertiInStringa before it goes inside the quoted literal; blank or
        ' whitespace-only boxes add nothing.
        If Trim(CodiceArticolo.Text) <> "" Then Sql = Sql & " and CodiceArticoloDaProdurre like " & "'%" & ConvertiInStringa(CodiceArticolo.Text) & "%' "
        If Trim(DescrizioneArticolo.Text) <> "" Then Sql = Sql & " and DescrizioneArticoloDaProdurre like " & "'%" & ConvertiInStringa(DescrizioneArticolo.Text) & "%' "
        If Trim(NumeroLotto.Text) <> "" Then Sql = Sql & " and NumeroLotto like " & "'%" & ConvertiInStringa(NumeroLotto.Text) & "%' "

        ' The date filter has three cases: both dates valid gives an inclusive range, only Dal
        ' gives a lower bound, and only Al gives an upper bound. If neither is a valid date, no
        ' date condition is added at all.
        If IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then
            Sql = Sql & " and DataRiferimento >= datevalue( '" & Dal.Text & "') " &
                        " and DataRiferimento <= datevalue( '" & Al.Text & "') "
        End If

        If IsDateCris(Dal.Text) And Not IsDateCris(Al.Text) Then
            Sql = Sql & " and DataRiferimento >= datevalue( '" & Dal.Text & "') "
        End If

        If Not IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then
            Sql = Sql & " and DataRiferimento <= datevalue( '" & Al.Text & "') "
        End If

        ' Newest sheets come first, and among sheets with the same date the highest number comes
        ' first; grid sorting is disabled later, so this is the order the user sees.
        Sql = Sql & " ORDER BY DataSchedaProduzione DESC, NumeroSchedaProduzione DESC "

        ' For the cloud archive, the Access-style query text goes through TraduciQueryPerSQL
        ' before it runs.
        If g_ArchivioinCloud Then Sql = TraduciQueryPerSQL(Sql)

        Try
            Dim mydataset As New DataSet
            ' The adapter runs on the shared ConnessioneDB, and Fill loads the results into a
            ' fresh DataSet on every refresh.
            Dim sqlAdapt As New OleDb.OleDbDataAdapter(Sql, ConnessioneDB)
            Dim txtData, txtIndice, txtDoc, txtNumero, txtRif, txtStampata As DataGridViewTextBoxColumn
            Dim chkApprovata As DataGridViewCheckBoxColumn

            sqlAdapt.Fill(mydataset, "TabellaSchedaProduzione")

            ' Column position matters: index 0 (Indice) is read by Griglia_Click and Activated,
            ' indexes 6 and 9 are hidden by number below, and PreparaStampa widens index 8.
            txtIndice = New DataGridViewTextBoxColumn
            txtIndice.DataPropertyName = "Indice"
            txtIndice.HeaderText = "Indice"
            txtIndice.Name = "Indice"

            txtDoc = New DataGridViewTextBoxColumn
            txtDoc.DataPropertyName = "CodiceSchedaProduzione"
            txtDoc.HeaderText = "Codice"
            txtDoc.Name = "CodiceSchedaProduzione"
            ' Document fields (code, type, number, date) take the Indice box's back colour, while
            ' the reference-date and status columns take CodiceArticolo's.
            txtDoc.DefaultCellStyle.BackColor = Indice.BackColor
            txtDoc.Width = 100

            txtStampata = New DataGridViewTextBoxColumn
            txtStampata.DataPropertyName = "TipoSchedaProduzione"
            txtStampata.HeaderText = "Tipo"
            txtStampata.Name = "TipoSchedaProduzione"
            txtStampata.DefaultCellStyle.BackColor = Indice.BackColor
            txtStampata.Width = 200

            txtNumero = New DataGridViewTextBoxColumn
            txtNumero.DataPropertyName = "NumeroSchedaProduzione"
            txtNumero.HeaderText = "N°"
            txtNumero.Name = "NumeroSchedaProduzione"
            ' MiddleCenter alignment also selects the centred layout for this column in
            ' PreparaStampa.
            txtNumero.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            txtNumero.DefaultCellStyle.BackColor = Indice.BackColor
            txtNumero.Width = 50

            txtData = New DataGridViewTextBoxColumn
            txtData.DataPropertyName = "DataSchedaProduzione"
            txtData.HeaderText = "Data"
            txtData.Name = "DataSchedaProduzione"
            txtData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            txtData.DefaultCellStyle.BackColor = Indice.BackColor
            txtData.Width = 90

            txtRif = New DataGridViewTextBoxColumn
            txtRif.DataPropertyName = "DataRiferimento"
            txtRif.HeaderText = "Data Prod."
            txtRif.Name = "DataRiferimento"
            txtRif.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            txtRif.DefaultCellStyle.BackColor = CodiceArticolo.BackColor
            txtRif.Width = 90

            Dim txtIndArticolo As New DataGridViewTextBoxColumn 'Nascosta
            txtIndArticolo.DataPropertyName = "IndiceArticoloDaProdurre"
            txtIndArticolo.HeaderText = "IndiceArticoloDaProdurre"
            txtIndArticolo.Name = "IndiceArticoloDaProdurre"
            txtIndArticolo.Width = 65

            Dim txtCodiceArticolo As New DataGridViewTextBoxColumn
            txtCodiceArticolo.DataPropertyName = "CodiceArticoloDaProdurre"
            txtCodiceArticolo.HeaderText = "Codice"
            txtCodiceArticolo.Name = "CodiceArticoloDaProdurre"
            txtCodiceArticolo.Width = 100

            Dim txtDescrizioneDDT As New DataGridViewTextBoxColumn
            txtDescrizioneDDT.DataPropertyName = "DescrizioneArticoloDaProdurre"
            txtDescrizioneDDT.HeaderText = "Descrizione"
            txtDescrizioneDDT.Name = "DescrizioneArticoloDaProdurre"
            txtDescrizioneDDT.Width = 572
            ' Fill makes this column take up the remaining width, so its actual Width at print
            ' time can differ from 572.
            txtDescrizioneDDT.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Dim txtDLotto As New DataGridViewTextBoxColumn
            txtDLotto.DataPropertyName = "NumeroLotto"
            txtDLotto.HeaderText = "N° Lotto"
            txtDLotto.Name = "NumeroLotto"
            txtDLotto.Width = 120

            Dim txtQta As New DataGridViewTextBoxColumn
            txtQta.DataPropertyName = "QuantitaArticoloDaProdurre"
            txtQta.HeaderText = "Q.tà"
            txtQta.Name = "QuantitaArticoloDaProdurre"
            ' MiddleRight alignment makes PreparaStampa right-justify quantities with RSet.
            txtQta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The format applies to the displayed value, which is also what printing and exporting
            ' read through FormattedValue.
            txtQta.DefaultCellStyle.Format = g_FormatoQta
            txtQta.Width = 70

            chkApprovata = New DataGridViewCheckBoxColumn
            ' The status field is shown as a checkbox, and its formatted value is a Boolean, which
            ' printing turns into Si/No and exporting turns into 1/0.
            chkApprovata.DataPropertyName = "StatoSchedaProduzione"
            chkApprovata.HeaderText = "Prod."
            chkApprovata.Name = "StatoSchedaProduzione"
            chkApprovata.DefaultCellStyle.BackColor = CodiceArticolo.BackColor
            chkApprovata.Width = 50

            ' Insert positions 0 to 11 fix the order that the later numeric column indexes rely
            ' on.
            Griglia.Columns.Insert(0, txtIndice)
            Griglia.Columns.Insert(1, txtDoc)
            Griglia.Columns.Insert(2, txtStampata)
            Griglia.Columns.Insert(3, txtNumero)
            Griglia.Columns.Insert(4, txtData)
            Griglia.Columns.Insert(5, txtRif)
            Griglia.Columns.Insert(6, txtIndArticolo)
            Griglia.Columns.Insert(7, txtCodiceArticolo)
            Griglia.Columns.Insert(8, txtDescrizioneDDT)
            Griglia.Columns.Insert(9, txtDLotto)
            Griglia.Columns.Insert(10, txtQta)
            Griglia.Columns.Insert(11, chkApprovata)

            ' Binding to the table's DefaultView fills the pre-built columns through their
            ' DataPropertyName.
            Griglia.DataSource = mydataset.Tables("TabellaSchedaProduzione").DefaultView
        Catch ex As Exception
            ' On a query or fill error, the message is shown and the grid is made visible without
            ' the hidden-column and sort setup below.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub
        End Try

        ' Indice stays in the grid, only hidden, because Griglia_Click and Activated read the
        ' record key from Cells(0).
        Griglia.Columns(0).Visible = False  'Col. Indice

        Griglia.Columns(6).Visible = False  'Col. IndiceArticoloDaProdurre

        ' The lot column at index 9 is hidden when no document uses lot management, matching the
        ' filter disabled in Load.
        If g_NessunDocumentoConGestioneLotti Then Griglia.Columns(9).Visible = False

        Dim i As Integer

        For i = 0 To Griglia.ColumnCount - 1

            ' NotSortable keeps rows in query order, so with unchanged data and filters the row
            ' index saved for Activated points at the same record after a reload.
            Griglia.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

        Next i

        Griglia.Visible = True

        ' Leaves no row selected; the resulting SelectionChanged clears Indice, so a double-click
        ' needs a fresh selection.
        Griglia.ClearSelection()

    End Sub

    Private Sub ResetArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetArticolo.Click
        ' Clears the three text filters together and reloads, while the date range is kept.
        CodiceArticolo.Text = ""
        DescrizioneArticolo.Text = ""
        NumeroLotto.Text = ""
        AggiornaGriglia()
    End Sub

    Private Sub ResetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetDate.Click
        ' Clears both dates, so the reload applies no date condition at all, unlike the 1 January
        ' default set in Load.
        Dal.Text = ""
        Al.Text = ""
        AggiornaGriglia()
    End Sub

    Private Sub DescrizioneArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneArticolo.KeyUp
        ' Every key release re-runs the database query, so the list follows each typed character.
        AggiornaGriglia()
    End Sub

    Private Sub NumeroLotto_KeyUp(sender As Object, e As KeyEventArgs) Handles NumeroLotto.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub CodiceArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceArticolo.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub Dal_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.DoubleClick
        On Error Resume Next
        ' g_DataSelezionata carries the current text into F_Calendario and the chosen date back
        ' out; an empty result keeps the existing text, and the grid is reloaded either way.
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        On Error GoTo 0
    End Sub

    Private Sub Dal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dal.KeyUp
        ' Reloads only when the text is a complete valid date or has been cleared, so a half-typed
        ' date does not trigger a query.
        If IsDateCris(Dal.Text) Or Dal.Text = "" Then AggiornaGriglia()
    End Sub

    Private Sub Al_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.DoubleClick
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        On Error GoTo 0
    End Sub

    Private Sub Al_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Al.KeyUp
        ' Same rule as Dal_KeyUp, applied to the end date.
        If IsDateCris(Al.Text) Or Al.Text = "" Then AggiornaGriglia()
    End Sub

    Private Sub Griglia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.Click
        On Error Resume Next
        ' With nothing selected, or with one column or none as during AggiornaGriglia's reset,
        ' Indice is left unchanged; errors such as a missing CurrentRow are ignored.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub
        ' Cells(0) is the hidden Indice column, so the Indice box ends up holding the record key
        ' of the current row.
        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        On Error GoTo 0
    End Sub

    Private Sub Griglia_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Griglia.DoubleClick
        ' Val of an empty Indice is 0, so nothing opens when no row is selected.
        If Val(Indice.Text) <> 0 Then
            ' Scroll position and row index are stored for the Activated handler, which restores
            ' them when this form regains focus.
            g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
            g_RigaSelezionataElencoSchedeProduzione = Griglia.CurrentRow.Index

            'Variabili generali di riferimento
            g_IndiceSchedaProduzione = Val(Indice.Text)

            ' Closing the default instance first makes Show open it anew, so the sheet form loads
            ' the newly chosen g_IndiceSchedaProduzione rather than keeping an earlier record on
            ' screen.
            F_SchedaProduzione.Close()
            F_SchedaProduzione.Show()
        End If
    End Sub

    Private Sub Griglia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Character code 27 is Escape, which deselects the rows and empties Indice.
        If KeyAscii = 27 Then PulisciCampiGriglia()
    End Sub

    Private Sub Griglia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown
        ' Suppressing Enter stops the grid from moving down to the next row.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub Griglia_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles Griglia.SelectionChanged
        If Griglia.SelectedRows.Count > 0 Then
            ' Griglia_Click does not read its arguments, so keyboard and programmatic selection
            ' changes update Indice the same way a mouse click does.
            Griglia_Click("", AcceptButton)
        Else
            PulisciCampiGriglia()
        End If
    End Sub

    Private Sub Stampa_Click(sender As Object, e As System.EventArgs) Handles Stampa.Click
        ' Order matters: g_ReportStampa is set and the TabellaStampa rows are written before
        ' F_AnteprimaDiStampa is shown.
        g_ReportStampa = "StampaGenericaO"
        Cursor = Cursors.WaitCursor
        PreparaStampa()
        F_AnteprimaDiStampa.Show()
        Cursor = Cursors.Default
    End Sub

    Sub PreparaStampa()
        Dim cmd As New OleDb.OleDbCommand
        Dim i, j, Larghezza As Integer
        Dim Valore, ElementoDaStampare As String
        ' Divisore turns pixel widths into character counts: a 90-pixel column gives 90 / 7 =
        ' 12.857, which is stored in the Integer Larghezza as 13 characters.
        Const Divisore As Long = 7

        ' TabellaStampa is emptied first, so a print holds only the rows written by this call, in
        ' this order: date line, separator, bold header, one line per grid row, separator.
        g_Comando = "DELETE from TabellaStampa "
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        'Cancello la tabella di stampa se presente

        'Aggiungo un riga con la data di stampa
        ElementoDaStampare = "Data di stampa: " & Now.Date
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        ' Each line goes into Descrizione together with a Grassetto flag from ConvertiTrueFalse,
        ' and only the header line is written with True.
        g_Comando = g_Comando & "VALUES (" & "'" & ConvertiInStringa(ElementoDaStampare) & "', '" & ConvertiTrueFalse(False) & "'" & ")"
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        'Aggiungo una riga di spazio
        ElementoDaStampare = "------------------------------------------------------------------------------------------------------------------------------------------------------------"
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES (" & "'" & ConvertiInStringa(ElementoDaStampare) & "', " & ConvertiTrueFalse(False) & ")"
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        If Griglia.Rows.Count > 0 Then
            'Salvo su una singola stringa l'intestazione nella stampa
            ElementoDaStampare = ""

            'Ciclo di lettura delle colonne visibili
            For i = 0 To Griglia.ColumnCount - 1
                ' Hidden columns (Indice, IndiceArticoloDaProdurre and, with lots off,
                ' NumeroLotto) are skipped here and in the data loop, so the header matches the
                ' cells below it.
                If Not Griglia.Columns(i).Visible Then Continue For
                ' Column 8 is the Fill-sized description column, and 10 extra characters are added
                ' here and in the data loop so that header and cells line up. With width 572: 572
                ' / 7 = 81.7, plus 10 = 91.7, rounded to 92.
                If i = 8 Then
                    'Calcolo la larghezza in millimetri della colonna con la proporzione: pixels della colonna:x=divisore:1
                    ElementoDaStampare = ElementoDaStampare & LSet(Griglia.Columns(i).HeaderText, Int(Griglia.Columns(i).Width) / Divisore + 10) & "|" 'Pezza
                Else
                    ' LSet pads the title with spaces or cuts it to exactly the width, and "|"
                    ' separates the columns.
                    ElementoDaStampare = ElementoDaStampare & LSet(Griglia.Columns(i).HeaderText, Int(Griglia.Columns(i).Width) / Divisore) & "|" 'Aggiungo un delimitatore alle colonne
                End If
            Next i
            'Le suddivido in stringhe da 255 caratteri che poi stamperò su righe diverse
            g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto) "
            ' Only the first 255 characters are stored; anything further right on the line is
            ' dropped.
            g_Comando = g_Comando & "VALUES (" & "'" & ConvertiInStringa(Mid(ElementoDaStampare, 1, 255)) & "', " & ConvertiTrueFalse(True) & ")"
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            'Ciclo dei dati di stampa, su ogni riga
            For j = 0 To Griglia.RowCount - 1

                ElementoDaStampare = ""

                'Ciclo nelle colonne
                For i = 0 To Griglia.ColumnCount - 1

                    'Calcolo la larghezza della colonna
                    Larghezza = Int(Griglia.Columns(i).Width) / Divisore

                    ' The same 10-character widening as in the header, so the description cells
                    ' stay aligned under their title.
                    If i = 8 Then Larghezza = Larghezza + 10 'Pezza

                    'Esporto solo le colonne visibili
                    If Griglia.Columns(i).Visible Then
                        'Se la colonna mappata non è una CheckBox
                        If Griglia.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet Then
                            'Imposto la X a sinistra fino alla larghezza della colonna
                            Valore = Griglia.Rows(j).Cells(i).FormattedValue
                            ' Checkbox cells format as True/False and are printed as Si/No; the
                            ' StatoSchedaProduzione column has no alignment set, so it takes this
                            ' left-aligned branch.
                            If Valore = "True" Then Valore = "Si"
                            If Valore = "False" Then Valore = "No"
                            ElementoDaStampare = ElementoDaStampare & LSet(Valore, Larghezza) & "|"
                        End If
                        'Se la colonna mappata ha un allineamento a destra
                        If Griglia.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                            'Imposto la X centrata fino alla larghezza della colonna
                            Valore = Griglia.Rows(j).Cells(i).FormattedValue
                            If Valore = "True" Then Valore = "Si"
                            If Valore = "False" Then Valore = "No"
                            ' RSet right-justifies within the width for the MiddleRight quantity
                            ' column: width 70 gives 10 characters, so a value "12" is printed as
                            ' eight spaces followed by "12".
                            ElementoDaStampare = ElementoDaStampare & RSet(Valore, Larghezza) & "|"
                        End If
                        'Se la colonna mappata ha un allineamento centrale
                        If Griglia.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                            'Imposto la X centrata fino alla larghezza della colonna
                            Valore = Griglia.Rows(j).Cells(i).FormattedValue
                            If Valore = "True" Then Valore = "Si"
                            If Valore = "False" Then Valore = "No"
                            ' Centring pads on the left with half the free space, then LSet fills
                            ' to the width. For Data Prod., width 90 gives 13 characters; a
                            ' 10-character value leaves (13 - 10) / 2 = 1.5, which Space rounds to
                            ' 2, then one trailing space. A value longer than the width is clamped
                            ' to a gap of 0 and cut by LSet.
                            ElementoDaStampare = ElementoDaStampare & LSet(Space(Math.Max(0, ((Larghezza - Len(Valore)) / 2))) & Valore, Larghezza) & "|"
                        End If
                    End If
                Next i

                'Le suddivido in stringhe da 255 caratteri che poi stamperò su righe diverse
                g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto) "
                ' Each data line is stored non-bold and is likewise cut to its first 255
                ' characters.
                g_Comando = g_Comando & "VALUES (" & "'" & ConvertiInStringa(Mid(ElementoDaStampare, 1, 255)) & "', " & ConvertiTrueFalse(False) & ")"
                cmd.CommandText = g_Comando
                cmd.Connection = ConnessioneDB
                cmd.ExecuteNonQuery()
                cmd.Dispose()

            Next j

        End If

        'Aggiungo una riga di spazio
        ElementoDaStampare = "------------------------------------------------------------------------------------------------------------------------------------------------------------"
        ' The closing separator is written even when the grid has no rows, so an empty print still
        ' holds the date line and two separators.
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES (" & "'" & ConvertiInStringa(ElementoDaStampare) & "', " & ConvertiTrueFalse(False) & ")"
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()

    End Sub

    Private Sub EsportaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        Dim ErroreEsportazione As Boolean
        ' Any runtime error jumps to ErrExportTxt, which either stops on error 57 or notes the
        ' error and resumes with the next statement.
        On Error GoTo ErrExportTxt
        Dim myFile As StreamWriter
        Dim Str, Valore As String
        Dim i, j As Integer
        Dim DaMettere, Delimitatore As String
        DaMettere = ""
        Delimitatore = ""
        ' Without activation, the user gets a warning and the licence form instead of the export.
        If Not g_Attivato Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' This menu export always uses tabs, unlike Esporta_Click, which reads the delimiter
        ' option buttons.
        Delimitatore = vbTab
        ' The progress bar advances one step per grid row, and TimerProgressBarEsportazione
        ' empties it again after the export.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Str = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        ' File.CreateText overwrites any existing file at the chosen path.
        myFile = File.CreateText(Str)

        For i = 0 To Griglia.RowCount - 1
            DaMettere = ""
            Valore = ""
            For j = 0 To Griglia.ColumnCount - 1
                ' Only visible, non-image cells are written, so the hidden Indice and
                ' IndiceArticoloDaProdurre columns never reach the file.
                If Griglia.Columns(j).Visible And Not Griglia.Rows(i).Cells(j).FormattedValueType.Name = "Image" Then
                    ' Boolean cells, here the status checkbox, become 1 or 0, while other values
                    ' are trimmed and passed through PulisciStringaPerEsportazioniInTXT.
                    If Griglia.Rows(i).Cells(j).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(i).Cells(j).FormattedValue = "True" Then
                            Valore = "1"
                        Else
                            Valore = "0"
                        End If
                    Else
                        Valore = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(i).Cells(j).FormattedValue))
                    End If
                    If DaMettere = "" Then
                        DaMettere = Valore
                    Else
                        DaMettere = DaMettere & Delimitatore & Valore
                    End If
                End If
            Next

            myFile.WriteLine(DaMettere)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint during a long export.
            System.Windows.Forms.Application.DoEvents()
        Next i

        myFile.Close()
        ' Of the two exports, only this menu export writes a log entry, unless operation logging
        ' is disabled.
        If Not g_DisabilitaLogOperazioni Then ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Esportato elenco schede produzione", False)
        Me.Cursor = Cursors.Default
        ' If an error was resumed past, the "completed with errors" message has already been
        ' shown, so the success message is skipped.
        If Not ErroreEsportazione Then MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub
ErrExportTxt:
        If Err.Number = 57 Then 'Un programma sta utilizzando il file
            ' The writer is closed and the export stops, with no completion message and no
            ' progress reset.
            If myFile IsNot Nothing Then myFile.Close()
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Other errors show the warning only the first time; Resume Next then continues after the
        ' failing statement, so the remaining rows are still written.
        If Not ErroreEsportazione Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        ErroreEsportazione = True
        Resume Next
    End Sub

    'Esporta file in formato di testo (*.txt)
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click
        Dim ErroreEsportazione As Boolean
        On Error GoTo ErrExportTxt
        Dim myFile As StreamWriter
        Dim Str, Valore As String
        Dim i, j As Integer
        Dim DaMettere, Delimitatore As String
        DaMettere = ""
        Delimitatore = ""
        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' If neither option is checked, the delimiter stays empty and values are written side by
        ' side.
        If DelimitatorePuntoeVirgola.Checked Then Delimitatore = ";"
        If DelimitatoreTab.Checked Then Delimitatore = vbTab
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Str = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        myFile = File.CreateText(Str)
        For i = 0 To Griglia.RowCount - 1
            DaMettere = ""
            Valore = ""
            For j = 0 To Griglia.ColumnCount - 1
                If Griglia.Columns(j).Visible And Not Griglia.Rows(i).Cells(j).FormattedValueType.Name = "Image" Then
                    If Griglia.Rows(i).Cells(j).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(i).Cells(j).FormattedValue = "True" Then
                            Valore = "1"
                        Else
                            Valore = "0"
                        End If
                    Else
                        Valore = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(i).Cells(j).FormattedValue))
                    End If
                    If DaMettere = "" Then
                        DaMettere = Valore
                    Else
                        DaMettere = DaMettere & Delimitatore & Valore
                    End If
                End If
            Next
            myFile.WriteLine(DaMettere)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            System.Windows.Forms.Application.DoEvents()
        Next i
        myFile.Close()
        Me.Cursor = Cursors.Default
        If Not ErroreEsportazione Then MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub
ErrExportTxt:
        If Err.Number = 57 Then 'Un programma sta utilizzando il file
            If myFile IsNot Nothing Then myFile.Close()
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Not ErroreEsportazione Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        ErroreEsportazione = True
        Resume Next
    End Sub

    Private Sub InformazioneEsportazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    Private Sub TimerProgressBarEsportazione_Tick(sender As Object, e As EventArgs) Handles TimerProgressBarEsportazione.Tick
        ' Runs once after an export, returning the bar to empty and stopping itself.
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    'Dal----------------------------
    Private Sub LabelDal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDal.Click
        On Error Resume Next
        ' Clicking the placeholder label opens the calendar just as a double-click on Dal does,
        ' then moves focus into the box.
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Dal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.GotFocus
        ' The label lies over the empty box as a hint and is hidden while the box has focus.
        LabelDal.Visible = False
        If Dal.Text <> "" Then Dal.SelectAll()
    End Sub

    Private Sub Dal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.LostFocus
        If Dal.Text = "" Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
        ' On leaving, the text is normalized by ConvertiInData and cleared if it is still not a
        ' valid date. The label is set before this step, but clearing the text raises TextChanged,
        ' which shows the label again because the box no longer has focus.
        Dal.Text = ConvertiInData(Dal.Text)
        If Not IsDateCris(Dal.Text) Then Dal.Text = ""
    End Sub

    Private Sub Dal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.TextChanged
        ' The hint shows only when the box is empty and unfocused, which also covers text changed
        ' by code, such as ResetDate or the calendar.
        If Dal.Text = "" And Not Dal.Focused Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
    End Sub

    'Al------------------------------
    Private Sub LabelAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAl.Click
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        Al.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Al_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.GotFocus
        LabelAl.Visible = False
        If Al.Text <> "" Then Al.SelectAll()
    End Sub

    Private Sub Al_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.LostFocus
        If Al.Text = "" Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
        Al.Text = ConvertiInData(Al.Text)
        ' Same normalization as Dal: text that ConvertiInData cannot turn into a valid date is
        ' cleared, which leaves the range without an upper bound.
        If Not IsDateCris(Al.Text) Then Al.Text = ""
    End Sub

    Private Sub Al_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.TextChanged
        If Al.Text = "" And Not Al.Focused Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
    End Sub

    'Codice-----------------------
    Private Sub LabelCodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodice.Click
        ' Unlike the date labels, the code label only hides itself and focuses the box, without
        ' opening a picker.
        LabelCodice.Visible = False
        CodiceArticolo.Focus()
    End Sub

    Private Sub CodiceArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceArticolo.GotFocus
        LabelCodice.Visible = False
        If CodiceArticolo.Text <> "" Then CodiceArticolo.SelectAll()
    End Sub

    Private Sub CodiceArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceArticolo.LostFocus
        If CodiceArticolo.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub CodiceArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceArticolo.TextChanged
        If CodiceArticolo.Text = "" And Not CodiceArticolo.Focused Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    'Descrizione--------------------
    Private Sub LabelDescrizione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDescrizione.Click
        LabelDescrizione.Visible = False
        DescrizioneArticolo.Focus()
    End Sub

    Private Sub DescrizioneArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.GotFocus
        LabelDescrizione.Visible = False
        If DescrizioneArticolo.Text <> "" Then DescrizioneArticolo.SelectAll()
    End Sub

    Private Sub DescrizioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.LostFocus
        If DescrizioneArticolo.Text = "" Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub

    Private Sub DescrizioneArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.TextChanged
        If DescrizioneArticolo.Text = "" And Not DescrizioneArticolo.Focused Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub

    'Numero Lotto---------------------------------------------------------
    Private Sub LabelNumeroLotto_Click(sender As Object, e As EventArgs) Handles LabelNumeroLotto.Click
        LabelNumeroLotto.Visible = False
        NumeroLotto.Focus()
    End Sub

    Private Sub NumeroLotto_GotFocus(sender As Object, e As EventArgs) Handles NumeroLotto.GotFocus
        LabelNumeroLotto.Visible = False
        If NumeroLotto.Text <> "" Then NumeroLotto.SelectAll()
    End Sub

    Private Sub NumeroLotto_LostFocus(sender As Object, e As EventArgs) Handles NumeroLotto.LostFocus
        If NumeroLotto.Text = "" Then
            LabelNumeroLotto.Visible = True
        Else
            LabelNumeroLotto.Visible = False
        End If
    End Sub

    Private Sub NumeroLotto_TextChanged(sender As Object, e As EventArgs) Handles NumeroLotto.TextChanged
        ' Same empty-and-unfocused rule as the other filter boxes; when Load has disabled the lot
        ' filter, the label is disabled too but can still be visible.
        If NumeroLotto.Text = "" And Not NumeroLotto.Focused Then
            LabelNumeroLotto.Visible = True
        Else
            LabelNumeroLotto.Visible = False
        End If
    End Sub

End Class
