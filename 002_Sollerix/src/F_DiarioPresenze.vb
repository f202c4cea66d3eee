' Edits a monthly attendance diary in a grid: one block of rows per employee, where the first row
' carries code, name and the Ordinario type and each further row holds one configured type, with
' one column of hours per day and a total. The year and month shown in the combos select which
' TabellaDiarioPresenze rows are loaded. Saving deletes that month and reinserts every grid row,
' either one at a time or in batches of 50. A second grid sums the whole year per employee and
' type, reading from a helper grid bound to a grouped query. The Modificato flag is set by cell
' edits and cleared by loading and saving; it holds back year and month changes, printing, the
' menus, resizing and closing.
Imports System.IO

Public Class F_DiarioPresenze
    ''' <summary>
    ''' True once a day cell leaves edit mode with a value different from the one it had on entry.
    ''' InserisciDipendenti, CaricaMese, the save, the delete and MeseCorrente_Click reset it.
    ''' </summary>
    Dim Modificato As Boolean
    Dim NoMSGConfermaOperazione As Boolean
    ''' <summary>
    ''' Set True at the end of CreaSalvaMese_Click; VerificaModificato reads it right after calling
    ''' the save.
    ''' </summary>
    Dim RegistrazioneCompletata As Boolean
    ''' <summary>
    ''' Guard raised while Load fills and sets the year and month combos. DimensionaGriglia,
    ''' CaricaMese and AggiornaGrigliaRiepilogo return at once while it is True, so combo events
    ''' fired during Load build no grids.
    ''' </summary>
    Dim NonEseguireDimensionaGriglia As Boolean
    ''' <summary>
    ''' When True, CreaSalvaMese_Click ends without showing F_MsgBox. It is raised when a new month
    ''' finds no employees and around the save inside the add-employee command.
    ''' </summary>
    Dim NonMostrareConfermaRegistrazione As Boolean
    ''' <summary>
    ''' Number of rows loaded by CaricaMese whose CodiceDipendente is not empty, that is, the
    ''' employee header rows. AggiornaTipologieMese divides the grid row count by it to get the
    ''' number of rows per employee block.
    ''' </summary>
    Dim NumeroDipendentiPresentiInMese As Integer
    ''' <summary>
    ''' Formatted text a cell had when it was entered, captured only while nothing is modified yet.
    ''' CellEndEdit compares the edited value with it to decide whether to raise Modificato.
    ''' </summary>
    Dim ValoreIngressoCella As String
    ''' <summary>
    ''' Set by the Click handler of each combo when the user agrees to drop unsaved changes. The
    ''' matching SelectedIndexChanged handler then goes ahead instead of restoring the previous
    ''' value, and clears the flag after rebuilding.
    ''' </summary>
    Dim FareSelectionChangeAnno, FareSelectionChangeMese As Boolean
    ''' <summary>
    ''' Becomes True once a user close has passed the unsaved-changes check, so later user-initiated
    ''' FormClosing events skip the prompt.
    ''' </summary>
    Dim CliccatoSuX As Boolean

    ''' <summary>
    ''' Asks whether to save pending changes and returns True when the caller may go on. With Yes
    ''' the result follows RegistrazioneCompletata; No returns True, and Cancel keeps the default
    ''' False.
    ''' </summary>
    Public Function VerificaModificato() As Boolean
        Select Case MsgBox("Salvare le modifiche apportate?", vbQuestion + vbYesNoCancel)
            Case vbYes 'SÌ
                NoMSGConfermaOperazione = True
                ' Calls the save click handler directly; it reads neither sender nor e, so these
                ' placeholder arguments have no effect.
                CreaSalvaMese_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
                If RegistrazioneCompletata = True Then
                    VerificaModificato = True
                Else
                    VerificaModificato = False
                End If

            Case vbNo 'NO
                VerificaModificato = True

            Case vbCancel 'ANNULLA
                Exit Function
        End Select
    End Function

    Private Sub F_DiarioPresenze_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only user-initiated closes ask about unsaved changes, including Me.Close from Chiudi.
        ' Other close reasons go straight to storing the window size.
        If e.CloseReason = CloseReason.UserClosing And CliccatoSuX = False Then
            If Modificato = True Then
                If VerificaModificato() = False Then
                    ' When the user cancels or the save does not complete, the close is cancelled
                    ' and the form stays open with its edits; the window size is not stored in
                    ' that case.
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            CliccatoSuX = True
        End If
        SalvaDimensioniForm()
    End Sub

    ''' <summary>
    ''' Stores width and height in an ini file in the shared folder whenever the window is not
    ''' maximized. When it is maximized, that file is removed instead, so no stored size remains.
    ''' </summary>
    Public Sub SalvaDimensioniForm()
        If Me.WindowState <> FormWindowState.Maximized Then
            ScriviSuIni(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini", "ResizeFormDiarioPresenze", "FormDiarioPresenzeWidth", CStr(Me.Width), False)
            ScriviSuIni(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini", "ResizeFormDiarioPresenze", "FormDiarioPresenzeHeight", CStr(Me.Height), False)
        Else
            ' Dir returns an empty string for a missing file, so the delete runs only when the
            ' file exists.
            If Dir(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini", FileAttribute.Normal) <> "" Then
                File.Delete(g_CartellaCondivisa & "\ResizeFormDiarioPresenze.ini")
            End If
        End If
    End Sub

    Private Sub F_DiarioPresenze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Me.Text = "Sollerix    -    Diario Presenze"
        ' The title shows the company: the database file name without extension for Access, the
        ' database name for local SQL Server, and nothing extra otherwise.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: """ & Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
            Case Else

        End Select

        Dim TTMeseCorrente As New ToolTip()
        TTMeseCorrente.SetToolTip(Me.MeseCorrente, "Imposta mese corrente")

        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black
        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

        GrigliaRiepilogo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaRiepilogo.DefaultCellStyle.ForeColor = Color.Black
        GrigliaRiepilogo.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaRiepilogo.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

        ' Filling and setting the combos can fire their SelectedIndexChanged handlers. The guard
        ' keeps those handlers from building grids before Load builds them once below.
        NonEseguireDimensionaGriglia = True
        ' Counting from -1 to 5 adds the next year first and then goes back five years. With a
        ' current year Y, the list is Y+1, Y, Y-1 down to Y-5, seven entries in all.
        For NumeroDiCicli As Integer = -1 To 5
            Anno.Items.Add(Year(Now) - NumeroDiCicli)
        Next
        Anno.Text = Year(Now)
        Mese.Text = ConvertiMeseInStringa(Now.Month)
        NonEseguireDimensionaGriglia = False

        ' Builds the day columns for the chosen month, loads the month if it is stored, then
        ' builds the yearly summary. The grid needs its columns before CaricaMese adds rows.
        DimensionaGriglia()
        AggiornaPulsanti()
        AggiornaGrigliaRiepilogo()

        ' A freshly opened form counts as unmodified, and no cell starts selected.
        Modificato = False
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' True when at least one TabellaDiarioPresenze row matches the displayed year, as a number,
    ''' and the displayed month, stored by its name. Otherwise the function keeps its default False.
    ''' </summary>
    Public Function EsistenzaMese(ByVal MeseTMP As String, ByVal AnnoTMP As String) As Boolean
        Dim Comm As New OleDb.OleDbCommand
        Dim TempReader As OleDb.OleDbDataReader

        g_Comando = "Select Indice from TabellaDiarioPresenze where Anno = " & Val(Anno.Text) & " and Mese = '" & Mese.Text & "' "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        TempReader = Comm.ExecuteReader()

        If TempReader.HasRows Then
            TempReader.Read()
            EsistenzaMese = True
        End If
        TempReader.Close()
    End Function

    ''' <summary>
    ''' Rebuilds the columns for the displayed month: 0 is the hidden index, 1 the code, 2 the name,
    ''' 3 the type, then one column per day starting at 4, then the total. Example: a 30-day month
    ''' gives day columns 4 to 33 and the total at 34, 35 columns in all. Other methods locate the
    ''' days as 4 to ColumnCount - 2.
    ''' </summary>
    Public Sub DimensionaGriglia()
        If NonEseguireDimensionaGriglia = True Then Exit Sub

        ' The grid is hidden while it is rebuilt, so the many column changes are not drawn one by
        ' one.
        Griglia.Visible = False
        Griglia.AllowUserToAddRows = False
        Griglia.AllowUserToDeleteRows = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        Griglia.CurrentCell = Nothing
        ' Removing the columns also removes every row, so the grid ends with no rows.
        ' CreaSalvaMese_Click takes a row count of 0 to mean the month still has to be created.
        Griglia.ColumnCount = 0
        Griglia.Refresh()

        Dim ColonnaIndice As New DataGridViewTextBoxColumn
        ColonnaIndice.HeaderText = "Indice"
        ColonnaIndice.ReadOnly = True
        ColonnaIndice.Width = 50
        ColonnaIndice.SortMode = DataGridViewColumnSortMode.NotSortable
        ColonnaIndice.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaIndice.AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        Dim ColonnaCodice As New DataGridViewTextBoxColumn
        ColonnaCodice.HeaderText = "Cod."
        ColonnaCodice.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaCodice.Width = 70
        ColonnaCodice.ReadOnly = True
        ColonnaCodice.SortMode = DataGridViewColumnSortMode.NotSortable
        ColonnaCodice.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaCodice.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColonnaCodice.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

        Dim ColonnaRagioneSociale As New DataGridViewTextBoxColumn
        ColonnaRagioneSociale.HeaderText = "Dipendente"
        ColonnaRagioneSociale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaRagioneSociale.Width = 170
        ColonnaRagioneSociale.ReadOnly = True
        ColonnaRagioneSociale.SortMode = DataGridViewColumnSortMode.NotSortable
        ColonnaRagioneSociale.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaRagioneSociale.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColonnaRagioneSociale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

        Dim ColonnaTipologia As New DataGridViewTextBoxColumn
        ColonnaTipologia.HeaderText = "Tipologia"
        ColonnaTipologia.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaTipologia.Width = 90
        ColonnaTipologia.ReadOnly = True
        ColonnaTipologia.SortMode = DataGridViewColumnSortMode.NotSortable
        ColonnaTipologia.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaTipologia.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColonnaTipologia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

        Griglia.Columns.Insert(0, ColonnaIndice)
        Griglia.Columns.Insert(1, ColonnaCodice)
        Griglia.Columns.Insert(2, ColonnaRagioneSociale)
        Griglia.Columns.Insert(3, ColonnaTipologia)

        ' The loop index is the column position, and the day number is that position minus 3:
        ' column 4 is day 1. GiorniMese gives the month length, so February ends at column 31 or
        ' 32.
        For CiclaColonnaGiorni = 3 + 1 To GiorniMese(ConvertiMeseInNumero(Mese.Text), Val(Anno.Text)) + 3
            Dim ColonnaGiorno As New DataGridViewTextBoxColumn
            ColonnaGiorno.HeaderText = CiclaColonnaGiorni - 3
            ColonnaGiorno.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaGiorno.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            ColonnaGiorno.SortMode = DataGridViewColumnSortMode.NotSortable
            ' Allows at most 5 characters per day cell, enough for a value such as 7,25.
            ColonnaGiorno.MaxInputLength = 5
            Griglia.Columns.Insert(CiclaColonnaGiorni, ColonnaGiorno)

            ' The date string is built as day/month/year and parsed by DateValue under the current
            ' culture. Saturday and Sunday columns take the colours of the ColoreSabato and
            ' ColoreDomenica controls.
            If DateValue(CiclaColonnaGiorni - 3 & "/" & ConvertiMeseInNumero(Mese.Text) & "/" & Val(Anno.Text)).DayOfWeek = DayOfWeek.Saturday Then
                ColonnaGiorno.DefaultCellStyle.BackColor = ColoreSabato.BackColor
            End If

            If DateValue(CiclaColonnaGiorni - 3 & "/" & ConvertiMeseInNumero(Mese.Text) & "/" & Val(Anno.Text)).DayOfWeek = DayOfWeek.Sunday Then
                ColonnaGiorno.DefaultCellStyle.BackColor = ColoreDomenica.BackColor
            End If
        Next

        Dim ColonnaTot As New DataGridViewTextBoxColumn
        ColonnaTot.HeaderText = "Tot."
        ColonnaTot.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaTot.Width = 50
        ColonnaTot.ReadOnly = True
        ColonnaTot.SortMode = DataGridViewColumnSortMode.NotSortable
        ColonnaTot.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        ColonnaTot.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaTot.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ' Inserting at ColumnCount makes the total the last column, which the rest of the form
        ' relies on.
        Griglia.Columns.Insert(Griglia.ColumnCount, ColonnaTot)

        Griglia.Columns(0).Visible = False
        Griglia.Visible = True
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills a new month with one block per active employee, ordered by name. The first row of a
    ''' block carries index, code, name and the type Ordinario. Each other non-empty type in column
    ''' 2 of VTipologieDiarioPresenze adds a row holding only the index and the type. Example:
    ''' Ordinario plus two other types gives three rows per employee. The type list is read from
    ''' slot 1 up to the first empty slot, at most 50 slots.
    ''' </summary>
    Public Sub InserisciDipendenti()
        Dim Comm As New OleDb.OleDbCommand
        Dim CiclaTipologia As Integer

        Griglia.Visible = False
        ' While user-added rows are allowed, the grid keeps a blank new row at the end, so each
        ' row just added sits at RowCount - 2. Switching the option off afterwards removes that
        ' blank row.
        Griglia.AllowUserToAddRows = True
        Griglia.AllowUserToDeleteRows = True

        g_Comando = "Select Indice, Codice, RagioneSociale from TabellaAnagrafiche where Dipendente = 1 and Attiva = 1 ORDER BY RagioneSociale "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Dim TempReader As OleDb.OleDbDataReader = Comm.ExecuteReader()

        If TempReader.HasRows Then 'se trova valori inserisce nella griglia
            While TempReader.Read()

                Griglia.Rows.Add()
                Griglia.Rows(Griglia.RowCount - 2).Cells(0).Value = TempReader.Item("Indice")
                Griglia.Rows(Griglia.RowCount - 2).Cells(1).Value = TempReader.Item("Codice")
                Griglia.Rows(Griglia.RowCount - 2).Cells(2).Value = TempReader.Item("RagioneSociale")
                Griglia.Rows(Griglia.RowCount - 2).Cells(3).Value = "Ordinario"    'primo valore necessariamente "Ordinario"

                For CiclaTipologia = 1 To 50 'cicla tutte le tipologie, dando per scontato che siano massimo 50
                    If VTipologieDiarioPresenze(CiclaTipologia, 2) <> "" Then
                        If VTipologieDiarioPresenze(CiclaTipologia, 2) <> "Ordinario" Then 'se la tipologia non è già inserita, inserisce
                            Griglia.Rows.Add(1)
                            Griglia.Rows(Griglia.RowCount - 2).Cells(0).Value = TempReader.Item("Indice")  'indice
                            Griglia.Rows(Griglia.RowCount - 2).Cells(3).Value = VTipologieDiarioPresenze(CiclaTipologia, 2)  'secondo valore situazione mensile
                        End If
                    Else
                        Exit For 'se tipologia è vuota esce
                    End If
                Next

            End While
            NonMostrareConfermaRegistrazione = False
        Else
            MsgBox("Attenzione, non sono presenti dipendenti tra le anagrafiche!", vbCritical)
            ' With no employees the grid stays empty, and the save that follows skips its
            ' confirmation dialog.
            NonMostrareConfermaRegistrazione = True
        End If
        TempReader.Close()

        Modificato = False
        Griglia.AllowUserToAddRows = False
        Griglia.AllowUserToDeleteRows = False
        Griglia.Visible = True
    End Sub

    ''' <summary>
    ''' The form sees these keystrokes only while KeyPreview is on; Griglia_CellEnter turns it on
    ''' and Griglia_CellEndEdit turns it off.
    ''' </summary>
    Private Sub F_DiarioPresenze_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim ValoreAscii As Short
        ValoreAscii = Asc(e.KeyChar)
        If ValoreAscii = 27 Then        'se ESC, allora imposta il focus su salva mese
            CreaSalvaMese.Focus()
            Griglia.ClearSelection()
        End If

        ' A typed period becomes a comma, so the decimal key always puts a comma into the cell.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub Griglia_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellEnter
        KeyPreview = True
        ' Records the entry value only until the first change. Once Modificato is True,
        ' CellEndEdit no longer makes the comparison.
        If Modificato = False Then ValoreIngressoCella = Griglia.Rows(Griglia.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue
    End Sub

    Private Sub Griglia_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellEndEdit
        Dim ConvertitoInNumero As String
        Dim ValoreGiorno As Double
        Dim Totale As Double

        ConvertitoInNumero = Griglia.Rows(Griglia.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue
        ' Values that are 0 or less, or above 24 hours, are cleared; all others are rounded to two
        ' decimals. Example: 7,456 becomes 7,46, while 0 or 25 leave the cell empty.
        If ConvertiInNumero(ConvertitoInNumero) <= 0 Or ConvertiInNumero(ConvertitoInNumero) > 24 Then
            Griglia.Rows(Griglia.CurrentRow.Index).Cells(e.ColumnIndex).Value = ""
        Else
            Griglia.Rows(Griglia.CurrentRow.Index).Cells(e.ColumnIndex).Value = Math.Round(ConvertiInNumero(ConvertitoInNumero), 2)
        End If

        ' Recomputes the row total over the day columns, 4 to ColumnCount - 2, leaving the total
        ' column itself out of the sum.
        For Ciclo = 4 To Griglia.ColumnCount - 1 - 1
            ValoreGiorno = ConvertiInNumeroPerDB(Griglia.Rows(Griglia.CurrentRow.Index).Cells(Ciclo).FormattedValue)
            If ValoreGiorno > 0 Then
                g_Comando = g_Comando & "" & Str(ValoreGiorno) & ", "
            Else
                g_Comando = g_Comando & "Null, "
            End If
            Totale = Totale + ValoreGiorno
        Next

        'Inserisce il totale nella griglia
        If Totale > 0 Then
            Griglia.Rows(Griglia.CurrentRow.Index).Cells(Griglia.ColumnCount - 1).Value = Totale
        Else
            ' A zero sum shows an empty total cell rather than 0.
            Griglia.Rows(Griglia.CurrentRow.Index).Cells(Griglia.ColumnCount - 1).Value = ""
        End If

        ' Key preview lasts only from entering a cell to ending its edit. The period-to-comma swap
        ' and the Esc handling apply only in that span.
        KeyPreview = False 'FALSE!!!
        If Modificato = False Then
            ' Only a real change raises Modificato: leaving a cell with the same text, for example
            ' retyping 8 over 8, leaves it False.
            If ValoreIngressoCella <> Griglia.Rows(Griglia.CurrentRow.Index).Cells(e.ColumnIndex).FormattedValue Then
                Modificato = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the main button between creating and saving the month, and enables delete and the
    ''' employee menu only for a stored month. For a stored month it also loads the rows into the
    ''' grid. DimensionaGriglia must run first, because CaricaMese only appends rows.
    ''' </summary>
    Public Sub AggiornaPulsanti()
        If EsistenzaMese(Mese.Text, Anno.Text) = False Then
            CreaSalvaMese.Text = "Crea mese ..."
            CancellaMese.Enabled = False
            DipendentiMenu.Enabled = False
        Else
            CreaSalvaMese.Text = "Salva mese ..."
            CancellaMese.Enabled = True
            DipendentiMenu.Enabled = True
            CaricaMese()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the year combo while there are unsaved changes asks once whether to discard them.
    ''' The answer is kept in FareSelectionChangeAnno for the selection change that follows.
    ''' </summary>
    Private Sub Anno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anno.Click
        If Modificato = True Then
            If FareSelectionChangeAnno = False Then
                If MsgBox("Attenzione, il mese è stato modificato, continuando le modifiche apportate andranno perse, continuare?", vbYesNo + vbQuestion) = vbNo Then
                    FareSelectionChangeAnno = False
                Else
                    FareSelectionChangeAnno = True
                End If
            End If

        End If
    End Sub

    Private Sub Anno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anno.SelectedIndexChanged
        ' Without consent, the previous year kept in Tag is put back. Setting Text can fire this
        ' handler again, which then finds Text equal to Tag and stops, so the edits stay on
        ' screen.
        If Modificato = True And FareSelectionChangeAnno = False Then
            If Anno.Text <> CStr(Anno.Tag) Then Anno.Text = CStr(Anno.Tag)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        DimensionaGriglia()
        AggiornaPulsanti()
        AggiornaGrigliaRiepilogo()
        FareSelectionChangeAnno = False
        ' Tag remembers the year whose grid is shown, for the restore above.
        Anno.Tag = Anno.Text
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same consent pattern as the year combo, using FareSelectionChangeMese.
    ''' </summary>
    Private Sub Mese_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mese.Click
        If Modificato = True Then
            If FareSelectionChangeMese = False Then
                If MsgBox("Attenzione, il mese è stato modificato, continuando le modifiche apportate andranno perse, continuare?", vbYesNo + vbQuestion) = vbNo Then
                    FareSelectionChangeMese = False
                Else
                    FareSelectionChangeMese = True
                End If
            End If
        End If
    End Sub

    Private Sub Mese_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mese.SelectedIndexChanged
        ' Without consent the previous month, kept in Mese.Tag, is restored and the grid keeps its
        ' edits.
        If Modificato = True And FareSelectionChangeMese = False Then
            If Mese.Text <> CStr(Mese.Tag) Then Mese.Text = CStr(Mese.Tag)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        DimensionaGriglia()
        AggiornaPulsanti()
        AggiornaGrigliaRiepilogo()
        FareSelectionChangeMese = False
        Mese.Tag = Mese.Text
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MeseCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeseCorrente.Click
        If Modificato = True Then
            ' A failed or cancelled save keeps the current month on screen.
            If VerificaModificato() = False Then
                Exit Sub
            End If
            Modificato = False
        End If

        ' Setting the combos can already rebuild through their SelectedIndexChanged handlers. The
        ' explicit rebuild below also covers the case where the current month was already shown
        ' and no event fires.
        Mese.Text = ConvertiMeseInStringa(Now.Month)
        Anno.Text = Now.Year
        Me.Cursor = Cursors.WaitCursor
        DimensionaGriglia()
        AggiornaPulsanti()
        AggiornaGrigliaRiepilogo()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the displayed month. A new month, with no grid rows, is first filled with the active
    ''' employees; a stored month is first deleted. Every grid row then becomes one INSERT.
    ''' Afterwards the buttons switch to the saved state, the summary is rebuilt and Modificato is
    ''' cleared. VerificaModificato, the menu handlers, Stampa_Click, the add-employee command and
    ''' AggiornaTipologieMese also call it directly.
    ''' </summary>
    Private Sub CreaSalvaMese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaSalvaMese.Click
        Dim Comm As New OleDb.OleDbCommand
        Dim CommSQLINSERT As New OleDb.OleDbCommand
        Me.Cursor = Cursors.WaitCursor

        Dim CicloGrigliaDipendente, CicloGrigliaRiga As Integer            'cicla attraverso tutte le righe esistenti
        Dim Totale As Double
        Dim QueryMassiva As String = ""
        Dim NumerostampeContatore, NumerostampeContatoreTotale As Integer
        NumerostampeContatore = 0
        NumerostampeContatoreTotale = 0

        Dim RagSoc As String = ""

        ' An empty grid means nothing was loaded, so the month is created from the employee list
        ' instead of being replaced.
        If Griglia.RowCount = 0 Then
            InserisciDipendenti()
        Else
            ' Deleting and then inserting replaces the whole month, so no row is updated in place
            ' and the table ends up holding the grid's rows.
            g_Comando = "DELETE from TabellaDiarioPresenze where Anno = " & Val(Anno.Text) & " and Mese = '" & Mese.Text & "' "
            Comm.CommandText = g_Comando
            Comm.Connection = ConnessioneDB
            Comm.ExecuteNonQuery()
            Comm.Dispose()
        End If

        ' The progress bar maximum is the row count, which also drives the batch sending below.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        For CicloGrigliaDipendente = 0 To Griglia.RowCount - 1
            Totale = 0
            ' Type rows have an empty name, so RagSoc keeps the name from the last header row.
            ' Every row of a block therefore stores its employee's name in
            ' RagioneSocialePerOrdinamento, which CaricaMese sorts by to keep the block together.
            If ConvertiInStringa(Griglia.Rows(CicloGrigliaDipendente).Cells(2).FormattedValue) <> "" Then RagSoc = ConvertiInStringa(Griglia.Rows(CicloGrigliaDipendente).Cells(2).FormattedValue)
            g_Comando = "INSERT INTO TabellaDiarioPresenze (Anno, Mese, IndiceDipendente, CodiceDipendente, Tipologia, G01, G02, G03, G04, G05, G06, G07, G08, G09, G10, G11, G12, G13, G14, G15, G16, G17, G18, G19, G20, G21, G22, G23, G24, G25, G26, G27"
            ' The column list stops at G27, and the month length adds G28 to G31, Totale and the
            ' sort name. Example: a 30-day month adds G28, G29 and G30, matching the 30 day
            ' columns read below.
            Select Case GiorniMese(ConvertiMeseInNumero(Mese.Text), Val(Anno.Text)) 'ASSEGNAZIONE DEI GIORNI
                Case 28
                    g_Comando = g_Comando & ", G28, Totale, RagioneSocialePerOrdinamento) "
                Case 29
                    g_Comando = g_Comando & ", G28, G29, Totale, RagioneSocialePerOrdinamento) "
                Case 30
                    g_Comando = g_Comando & ", G28, G29, G30, Totale, RagioneSocialePerOrdinamento) "
                Case 31
                    g_Comando = g_Comando & ", G28, G29, G30, G31, Totale, RagioneSocialePerOrdinamento) "
            End Select
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Anno.Text) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(Mese.Text) & "',"
            ' The index from cell 0 goes in as a number; code and type from cells 1 and 3 go in as
            ' quoted text. Type rows send an empty code.
            g_Comando = g_Comando & "" & Val(Griglia.Rows(CicloGrigliaDipendente).Cells(0).FormattedValue) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(CicloGrigliaDipendente).Cells(1).FormattedValue) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Griglia.Rows(CicloGrigliaDipendente).Cells(3).FormattedValue) & "',"
            ' Day cells 4 to ColumnCount - 2 fill G01 onward. An empty or non-positive value
            ' becomes Null. A positive value is written with Str, which uses a period as the
            ' decimal separator, so 7.5 is sent as 7.5 even on a machine that uses a decimal
            ' comma.
            For CicloGrigliaRiga = 4 To Griglia.ColumnCount - 2
                Dim ConvertitoInNumero As Double
                ConvertitoInNumero = ConvertiInNumeroPerDB(Griglia.Rows(CicloGrigliaDipendente).Cells(CicloGrigliaRiga).FormattedValue)
                If ConvertitoInNumero > 0 Then
                    g_Comando = g_Comando & "" & Str(ConvertitoInNumero) & ", "
                Else
                    g_Comando = g_Comando & "Null, "
                End If
                Totale = Totale + ConvertitoInNumero
            Next
            'Inserisce il totale mensile
            g_Comando = g_Comando & "" & Str(Totale) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(RagSoc) & "'"

            g_Comando = g_Comando & ")"

            ' Every statement is also appended, with a semicolon, to the batch text used for the
            ' cloud archive.
            QueryMassiva = QueryMassiva & g_Comando & ";"

            NumerostampeContatore = NumerostampeContatore + 1
            NumerostampeContatoreTotale = NumerostampeContatoreTotale + 1

            ' For the local archive, each INSERT runs as soon as it is built.
            If g_ArchivioinCloud = False Then
                Comm.CommandText = g_Comando
                Comm.Connection = ConnessioneDB
                Comm.ExecuteNonQuery()
                Comm.Dispose()
            Else
                ' For the cloud archive, the batch is sent every 50 rows after passing through
                ' TraduciQueryPerSQL.
                If NumerostampeContatoreTotale Mod 50 = 0 Then
                    QueryMassiva = TraduciQueryPerSQL(QueryMassiva)
                    CommSQLINSERT.CommandText = QueryMassiva
                    CommSQLINSERT.Connection = ConnessioneDB
                    CommSQLINSERT.ExecuteNonQuery()
                    CommSQLINSERT.Dispose()
                    QueryMassiva = ""
                    NumerostampeContatore = 0
                Else
                    ' The last partial batch is sent once the running count has passed the last
                    ' multiple of 50 and the batch holds the remainder. Example: with 120 rows,
                    ' batches go out at 50 and 100, then at row 120, where 120 > 100 and the batch
                    ' holds 20 = 120 mod 50. With 30 rows, the only send is at row 30. With 100
                    ' rows, the remainder is 0, so only the branch above sends.
                    If NumerostampeContatoreTotale > Val(ProgressBarMenu.Maximum) - Val(ProgressBarMenu.Maximum) Mod 50 And NumerostampeContatore = Val(ProgressBarMenu.Maximum) Mod 50 Then
                        QueryMassiva = TraduciQueryPerSQL(QueryMassiva)
                        CommSQLINSERT.CommandText = QueryMassiva
                        CommSQLINSERT.Connection = ConnessioneDB
                        CommSQLINSERT.ExecuteNonQuery()
                        CommSQLINSERT.Dispose()
                        QueryMassiva = ""
                        NumerostampeContatore = 0
                    End If
                End If
            End If

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()
        Next


        ' The log entry is written only when there were rows to save.
        If Griglia.RowCount > 0 Then
            If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Salvataggio/Modifica del mese di " & Mese.Text & " del Diario Presenze", False)
        End If

        Griglia.ClearSelection()

        CreaSalvaMese.Text = "Salva mese ..."
        CancellaMese.Enabled = True
        DipendentiMenu.Enabled = True

        AggiornaGrigliaRiepilogo()
        ' The timer empties the progress bar on its next tick, so the full bar stays visible
        ' briefly.
        TimerProgressBar.Start()
        Modificato = False
        RegistrazioneCompletata = True

        Me.Cursor = Cursors.Default

        ' The confirmation dialog is skipped when a caller, or an empty employee list, raised the
        ' flag.
        If NonMostrareConfermaRegistrazione = False Then F_MsgBox.ShowDialog()

    End Sub

    ''' <summary>
    ''' Appends the displayed month's stored rows to the grid, which must already have this month's
    ''' columns. Rows are ordered by the stored sort name and then by the type order from
    ''' TabellaTipologieDiarioPresenze. Each employee's header row and type rows therefore come out
    ''' together, in type order.
    ''' </summary>
    Public Sub CaricaMese()
        Dim Comm As New OleDb.OleDbCommand

        If NonEseguireDimensionaGriglia = True Then Exit Sub
        Griglia.AllowUserToAddRows = True
        Griglia.AllowUserToDeleteRows = True
        g_Comando = "Select * from (TabellaDiarioPresenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDiarioPresenze.CodiceDipendente)LEFT JOIN TabellaTipologieDiarioPresenze ON TabellaDiarioPresenze.Tipologia = TabellaTipologieDiarioPresenze.Tipologia where Anno = " & Val(Anno.Text) & " and Mese = '" & Mese.Text & "' ORDER BY TabellaDiarioPresenze.RagioneSocialePerOrdinamento, TabellaTipologieDiarioPresenze.Ordinamento "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Dim TempReader As OleDb.OleDbDataReader = Comm.ExecuteReader()
        NumeroDipendentiPresentiInMese = 0

        Griglia.Visible = False

        If TempReader.HasRows Then 'se trova valori inserisce nella griglia
            While TempReader.Read()
                Griglia.Rows.Add()
                Griglia.Rows(Griglia.RowCount - 2).Cells(0).Value = TempReader.Item("IndiceDipendente")
                Griglia.Rows(Griglia.RowCount - 2).Cells(1).Value = TempReader.Item("CodiceDipendente")
                ' The name comes from the employees table through the join on code. Type rows are
                ' stored with an empty code, so they normally find no match and show no name.
                Griglia.Rows(Griglia.RowCount - 2).Cells(2).Value = TempReader.Item("RagioneSociale")
                ' Only header rows carry a code, so this counts the employees in the month.
                If TempReader.Item("CodiceDipendente") <> "" Then NumeroDipendentiPresentiInMese = NumeroDipendentiPresentiInMese + 1
                ' Both joined tables have a Tipologia column. On the local archive the field is
                ' read with its table prefix; the cloud path reads it by its plain name.
                If g_ArchivioinCloud = False Then
                    Griglia.Rows(Griglia.RowCount - 2).Cells(3).Value = TempReader.Item("TabellaDiarioPresenze.Tipologia")
                Else
                    Griglia.Rows(Griglia.RowCount - 2).Cells(3).Value = TempReader.Item("Tipologia")
                End If

                ' Column i maps to field G followed by i - 3 padded to two digits: column 4 reads
                ' G01 and column 34 reads G31. A Null value becomes an empty cell.
                For i = 4 To Griglia.ColumnCount - 2
                    If Not IsDBNull(TempReader.Item("G" & Format(i - 3, "00"))) Then
                        Griglia.Rows(Griglia.RowCount - 2).Cells(i).Value = TempReader.Item("G" & Format(i - 3, "00"))
                    Else
                        Griglia.Rows(Griglia.RowCount - 2).Cells(i).Value = ""
                    End If
                Next


                ' A total of 0 leaves the total cell empty, as CellEndEdit does.
                If TempReader.Item("Totale") > 0 Then
                    Griglia.Rows(Griglia.RowCount - 2).Cells(Griglia.ColumnCount - 1).Value = TempReader.Item("Totale")
                End If
            End While
        End If
        Griglia.Visible = True

        TempReader.Close()

        ' Loading resets Modificato and removes the blank new row, so RowCount counts only data
        ' rows.
        Modificato = False
        Griglia.AllowUserToAddRows = False
        Griglia.AllowUserToDeleteRows = False
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' Runs once: it empties the progress bar and stops itself.
    ''' </summary>
    Private Sub TimerProgressBar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBar.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBar.Stop()
        TimerProgressBar.Enabled = False
    End Sub

    Private Sub CancellaMese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaMese.Click
        Dim Comm As New OleDb.OleDbCommand
        ' An empty grid means there is no stored month to delete.
        If Griglia.RowCount = 0 Then Exit Sub
        If MsgBox("Attenzione, cancellare il mese di " & Mese.Text & " " & Anno.Text & "?", vbYesNo + vbQuestion) = MsgBoxResult.No Then Exit Sub

        ' Deletes every row of the displayed month and year.
        g_Comando = "DELETE from TabellaDiarioPresenze where Anno = " & Val(Anno.Text) & " and Mese = '" & Mese.Text & "' "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Comm.ExecuteNonQuery()

        Comm.Dispose()

        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione del mese di " & Mese.Text & " del Diario Presenze", False)

        ' The rebuilt grid is empty, so the next click on the main button creates the month again
        ' from the employee list.
        DimensionaGriglia()
        CreaSalvaMese.Text = "Crea mese ..."
        CancellaMese.Enabled = False
        DipendentiMenu.Enabled = False
        AggiornaGrigliaRiepilogo()
        Modificato = False
        F_MsgBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds one employee block to the stored month. It checks the code, appends the block at the
    ''' end of the grid and saves the whole month. It then clears and reloads the grid, so the new
    ''' block takes its place in name order.
    ''' </summary>
    Private Sub AggiungiDipendenteAMeseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiungiDipendenteAMeseToolStripMenuItem.Click
        Dim Comm As New OleDb.OleDbCommand

        Dim CodiceAggiunto As String
        CodiceAggiunto = Trim(InputBox("Codice dipendente:", "Inserire il codice del dipendente da aggiungere al mese visualizzato", ""))

        If Trim(CodiceAggiunto) = "" Then Exit Sub

        If EsistenzaCodice(CodiceAggiunto, "Dipendente") = False Then
            MsgBox("Codice dipendente non presente in archivio!", vbCritical)
            Exit Sub
        End If

        ' Only header rows carry a code in cell 1, so this loop detects an employee already in the
        ' month.
        For CicloGriglia = 0 To Griglia.RowCount - 1
            If Griglia.Rows(CicloGriglia).Cells(1).FormattedValue = CodiceAggiunto Then
                MsgBox("Codice dipendente già presente per il mese di " & Mese.Text & " " & Anno.Text & "!", vbExclamation)
                Exit Sub
            End If
        Next

        Griglia.AllowUserToAddRows = True
        Griglia.AllowUserToDeleteRows = True

        ' The code is passed as the single ? parameter. Unlike InserisciDipendenti, this query
        ' does not filter on Attiva.
        g_Comando = "Select Indice, Codice, RagioneSociale from TabellaAnagrafiche where Dipendente = 1 and Codice = ? "
        Comm.CommandText = g_Comando
        Comm.Parameters.AddWithValue("@Codice", CodiceAggiunto)
        Comm.Connection = ConnessioneDB
        Dim TempReader As OleDb.OleDbDataReader = Comm.ExecuteReader()

        If TempReader.HasRows Then 'se trova valori inserisce nella griglia
            TempReader.Read()
            Griglia.Rows.Add()
            Griglia.Rows(Griglia.RowCount - 2).Cells(0).Value = TempReader.Item("Indice")
            Griglia.Rows(Griglia.RowCount - 2).Cells(1).Value = TempReader.Item("Codice")
            Griglia.Rows(Griglia.RowCount - 2).Cells(2).Value = TempReader.Item("RagioneSociale")
            Griglia.Rows(Griglia.RowCount - 2).Cells(3).Value = "Ordinario"    'primo valore necessariamente "Ordinario"

            For CiclaTipologia = 1 To 50 'cicla tutte le tipologie, dando per scontato che siano massimo 50
                If VTipologieDiarioPresenze(CiclaTipologia, 2) <> "" Then
                    If VTipologieDiarioPresenze(CiclaTipologia, 2) <> "Ordinario" Then 'se la tipologia non è già inserita, inserisce
                        Griglia.Rows.Add(1)
                        Griglia.Rows(Griglia.RowCount - 2).Cells(0).Value = TempReader.Item("Indice")  'indice
                        Griglia.Rows(Griglia.RowCount - 2).Cells(3).Value = VTipologieDiarioPresenze(CiclaTipologia, 2)  'secondo valore situazione mensile
                    End If
                Else
                    Exit For 'se tipologia è vuota esce
                End If
            Next
        End If
        TempReader.Close()

        Griglia.AllowUserToAddRows = False
        Griglia.AllowUserToDeleteRows = False
        ' The save's own confirmation is suppressed, and a single dialog is shown at the end
        ' instead.
        NonMostrareConfermaRegistrazione = True
        CreaSalvaMese_Click("", AcceptButton)
        NonMostrareConfermaRegistrazione = False
        ' Emptying the rows keeps the columns, so CaricaMese can append the month again as saved,
        ' now in sort order.
        Griglia.RowCount = 0

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Aggiunta dipendente (cod. " & CodiceAggiunto & ") nel mese di " & Mese.Text & " del Diario Presenze", False)
        End If

        CaricaMese()

        F_MsgBox.ShowDialog()
    End Sub

    Private Sub RimuoviDipendenteDaMeseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RimuoviDipendenteDaMeseToolStripMenuItem.Click
        Dim Comm As New OleDb.OleDbCommand

        Dim CodiceRimosso As String
        CodiceRimosso = Trim(InputBox("Codice dipendente:", "Inserire il codice del dipendente da rimuovere dal mese visualizzato", ""))

        If Trim(CodiceRimosso) = "" Then Exit Sub

        Dim CodicePresente As Boolean = False

        ' The code must appear on a header row of the displayed month.
        For CicloGriglia = 0 To Griglia.RowCount - 1
            If Griglia.Rows(CicloGriglia).Cells(1).FormattedValue = CodiceRimosso Then
                CodicePresente = True
                Exit For
            End If
        Next

        If CodicePresente = False Then
            MsgBox("Dipendente non presente nel mese di " & Mese.Text & " " & Anno.Text & "!", vbExclamation)
            Exit Sub
        End If

        If MsgBox("Attenzione, cancellare il dipendente con codice " & CodiceRimosso & " dal mese di " & Mese.Text & " " & Anno.Text & "?", vbYesNo + vbQuestion) = MsgBoxResult.No Then Exit Sub

        ' The employee index taken from the grid selects the rows. Every row of the block carries
        ' that index, so the header row and all its type rows are deleted together.
        g_Comando = "DELETE from TabellaDiarioPresenze where Anno = " & Val(Anno.Text) & " and Mese = '" & Mese.Text & "' and IndiceDipendente = " & TrovaIndiceDipendenteInGriglia(ConvertiInStringa(CodiceRimosso)) & " "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Comm.ExecuteNonQuery()

        Comm.Dispose()

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione dipendente (cod. " & CodiceRimosso & ") dal mese di " & Mese.Text & " del Diario Presenze", False)
        End If

        ' The grid is rebuilt before reloading, because CaricaMese only appends rows.
        DimensionaGriglia()
        CaricaMese()
        AggiornaGrigliaRiepilogo()
        F_MsgBox.ShowDialog()

    End Sub

    ''' <summary>
    ''' Scans column 1 for the code and returns the index from hidden column 0 of the first match,
    ''' or 0 when no row matches.
    ''' </summary>
    Public Function TrovaIndiceDipendenteInGriglia(ByVal CodiceDipendente As String) As Long
        Dim NumeroRiga As Integer
        TrovaIndiceDipendenteInGriglia = 0
        For NumeroRiga = 0 To Griglia.RowCount - 1
            If Griglia.Rows(NumeroRiga).Cells(1).FormattedValue = CodiceDipendente Then
                TrovaIndiceDipendenteInGriglia = Val(Griglia.Rows(NumeroRiga).Cells(0).FormattedValue)
                Exit For
            End If
        Next
    End Function

    Private Sub Griglia_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseUp 'evita di selezionare le colonne non modificabili
        ' Any error in the redirect is skipped. A click on the code, name or type jumps to the
        ' first day of the row; a click on the total jumps to the last day.
        On Error Resume Next
        If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then
            Griglia.CurrentCell = Griglia.Item(4, Griglia.CurrentRow.Index)
        End If
        If e.ColumnIndex = Griglia.ColumnCount - 1 Then
            Griglia.CurrentCell = Griglia.Item(Griglia.ColumnCount - 2, Griglia.CurrentRow.Index)
        End If
        On Error GoTo 0
    End Sub

    Private Sub Griglia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyUp 'evita di selezionare le colonne non modificabili
        ' Arrowing left into the type column, or right into the total column, puts the current
        ' cell back on the nearest day column: 4 or ColumnCount - 2.
        On Error Resume Next
        If e.KeyCode = Keys.Left And Griglia.CurrentCell.ColumnIndex = 3 Then
            Griglia.CurrentCell = Griglia.Item(4, Griglia.CurrentRow.Index)
        End If
        If e.KeyCode = Keys.Right And Griglia.CurrentCell.ColumnIndex = Griglia.ColumnCount - 1 Then
            Griglia.CurrentCell = Griglia.Item(Griglia.ColumnCount - 2, Griglia.CurrentRow.Index)
        End If
        On Error GoTo 0
    End Sub

    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown 'evita di selezionare le colonne non modificabili
        ' Makes the same check on key down, so the current cell is corrected both before and after
        ' the arrow moves it.
        On Error Resume Next
        If e.KeyCode = Keys.Left And Griglia.CurrentCell.ColumnIndex = 3 Then
            Griglia.CurrentCell = Griglia.Item(4, Griglia.CurrentRow.Index)
        End If
        If e.KeyCode = Keys.Right And Griglia.CurrentCell.ColumnIndex = Griglia.ColumnCount - 1 Then
            Griglia.CurrentCell = Griglia.Item(Griglia.ColumnCount - 2, Griglia.CurrentRow.Index)
        End If
        On Error GoTo 0
    End Sub

    Private Sub GrigliaRiepilogo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaRiepilogo.MouseUp
        ' Selections in the summary grid are cleared as soon as they happen, so it stays without a
        ' highlight.
        GrigliaRiepilogo.ClearSelection()
    End Sub

    Private Sub GrigliaRiepilogo_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrigliaRiepilogo.SelectionChanged
        GrigliaRiepilogo.ClearSelection()
    End Sub

    ''' <summary>
    ''' Order matters. The helper grid with the yearly totals is filled first. Then the summary
    ''' columns are built from the types used in the year. Last, the rows read their totals from the
    ''' helper grid by index and type.
    ''' </summary>
    Public Sub AggiornaGrigliaRiepilogo()
        If NonEseguireDimensionaGriglia = True Then Exit Sub
        AggiornaGrigliaRiepilogoTMP()
        DimensionaGrigliaRiepilogo()
        InserisciDatiInGrigliaRiepilogo()
    End Sub

    ''' <summary>
    ''' Builds the summary columns for the displayed year: hidden index, code and name, then one
    ''' column per type found in that year's rows, ordered by type order. Each header is the stored
    ''' type text, which InserisciDatiInGrigliaRiepilogo matches against the helper grid.
    ''' </summary>
    Public Sub DimensionaGrigliaRiepilogo()
        Dim Comm As New OleDb.OleDbCommand
        LabelAnno.Text = "(" & Anno.Text & ")"
        GrigliaRiepilogo.Visible = False
        GrigliaRiepilogo.AllowUserToAddRows = False
        GrigliaRiepilogo.AllowUserToDeleteRows = False
        GrigliaRiepilogo.DataSource = Nothing
        GrigliaRiepilogo.RowCount = 1
        GrigliaRiepilogo.CurrentCell = Nothing
        GrigliaRiepilogo.ColumnCount = 0
        GrigliaRiepilogo.Refresh()

        Dim ColonnaIndice As New DataGridViewTextBoxColumn
        ColonnaIndice.HeaderText = "Indice"
        ColonnaIndice.ReadOnly = True
        ColonnaIndice.Width = 50
        ColonnaIndice.SortMode = DataGridViewColumnSortMode.NotSortable
        ColonnaIndice.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaIndice.AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        Dim ColonnaCodice As New DataGridViewTextBoxColumn
        ColonnaCodice.HeaderText = "Cod."
        ColonnaCodice.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaCodice.Width = 70
        ColonnaCodice.ReadOnly = True
        ColonnaCodice.SortMode = DataGridViewColumnSortMode.NotSortable
        ColonnaCodice.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaCodice.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColonnaCodice.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)

        Dim ColonnaRagioneSociale As New DataGridViewTextBoxColumn
        ColonnaRagioneSociale.HeaderText = "Dipendente"
        ColonnaRagioneSociale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColonnaRagioneSociale.Width = 200
        ColonnaRagioneSociale.ReadOnly = True
        ColonnaRagioneSociale.SortMode = DataGridViewColumnSortMode.NotSortable
        ColonnaRagioneSociale.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaRagioneSociale.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColonnaRagioneSociale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)

        GrigliaRiepilogo.Columns.Insert(0, ColonnaIndice)
        GrigliaRiepilogo.Columns.Insert(1, ColonnaCodice)
        GrigliaRiepilogo.Columns.Insert(2, ColonnaRagioneSociale)


        ' Grouping by type and order gives one row per distinct type in the year, and FIRST picks
        ' that group's values.
        g_Comando = "Select FIRST(TabellaTipologieDiarioPresenze.Ordinamento) as Ordinamento, FIRST(TabellaDiarioPresenze.Tipologia) as Tipologia" & " from TabellaDiarioPresenze LEFT JOIN TabellaTipologieDiarioPresenze ON TabellaTipologieDiarioPresenze.Tipologia = TabellaDiarioPresenze.Tipologia where Anno = " & Val(Anno.Text) & "  GROUP BY TabellaDiarioPresenze.Tipologia, TabellaTipologieDiarioPresenze.Ordinamento ORDER BY Ordinamento "
        ' For the cloud archive, this Access-style query with FIRST is passed through
        ' TraduciQueryPerSQL.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Dim TempReader As OleDb.OleDbDataReader = Comm.ExecuteReader()

        If TempReader.HasRows Then  'se trova valori inserisce nella griglia
            While TempReader.Read()
                Dim ColonnaTipologia As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
                If IsDBNull(TempReader.Item("Tipologia")) = False Then
                    ColonnaTipologia.HeaderText = TempReader.Item("Tipologia")
                Else
                    ' A null stored type still gets a column, headed #ERRORE#.
                    ColonnaTipologia.HeaderText = "#ERRORE#"
                End If
                ColonnaTipologia.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ColonnaTipologia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
                ColonnaTipologia.SortMode = DataGridViewColumnSortMode.NotSortable
                ColonnaTipologia.ReadOnly = True
                GrigliaRiepilogo.Columns.Insert(GrigliaRiepilogo.ColumnCount, ColonnaTipologia)
            End While
        End If
        TempReader.Close()
        GrigliaRiepilogo.Columns(0).Visible = False
        GrigliaRiepilogo.Visible = True
        GrigliaRiepilogo.ClearSelection()
    End Sub

    ''' <summary>
    ''' Fills the summary rows by running one SUM query per employee and type column, instead of
    ''' reading the helper grid.
    ''' </summary>
    Public Sub InserisciDatiInGrigliaRiepilogoOLD()
        Dim Comm As New OleDb.OleDbCommand
        Dim CommIN As New OleDb.OleDbCommand
        GrigliaRiepilogo.AllowUserToAddRows = True
        GrigliaRiepilogo.AllowUserToDeleteRows = True

        g_Comando = "Select FIRST(RagioneSocialePerOrdinamento) as RagioneSocialePerOrdinamento, FIRST(CodiceDipendente) as CodiceDipendente, FIRST(IndiceDipendente) as IndiceDipendente, FIRST(TabellaAnagrafiche.RagioneSociale) as RagioneSociale from TabellaDiarioPresenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDiarioPresenze.CodiceDipendente where Anno = " & Val(Anno.Text) & " and CodiceDipendente <> '' GROUP BY RagioneSocialePerOrdinamento, CodiceDipendente ORDER BY RagioneSocialePerOrdinamento "
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Dim TempReaderDipendente As OleDb.OleDbDataReader = Comm.ExecuteReader()

        If TempReaderDipendente.HasRows Then  'se trova valori inserisce nella griglia
            While TempReaderDipendente.Read()
                GrigliaRiepilogo.Rows.Add()
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(0).Value = TempReaderDipendente.Item("IndiceDipendente")
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(1).Value = TempReaderDipendente.Item("CodiceDipendente")
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(2).Value = TempReaderDipendente.Item("RagioneSociale")

                For CicloColonne = 3 To GrigliaRiepilogo.ColumnCount - 1 'parte dalla 3 perchè le prime due sono informazioni personali dell'utente
                    ' Totals the year for this employee index and the column's type; a total of
                    ' zero or null leaves the cell empty.
                    g_Comando = "Select SUM(Totale) as totale from TabellaDiarioPresenze where Anno = " & Val(Anno.Text) & " and IndiceDipendente = " & Val(GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(0).FormattedValue) & " and Tipologia = '" & ConvertiInStringa(GrigliaRiepilogo.Columns(CicloColonne).HeaderText) & "'"
                    If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
                    CommIN.CommandText = g_Comando
                    CommIN.Connection = ConnessioneDB
                    Dim TempReader As OleDb.OleDbDataReader = CommIN.ExecuteReader()
                    If TempReader.HasRows Then  'se trova valori inserisce nella griglia
                        TempReader.Read()
                        If IsDBNull(TempReader.Item("Totale")) = False Then
                            If TempReader.Item("Totale") > 0 Then
                                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(CicloColonne).Value = TempReader.Item("Totale")
                            Else
                                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(CicloColonne).Value = ""
                            End If
                        Else
                            GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(CicloColonne).Value = ""
                        End If
                    End If
                    TempReader.Close()
                Next
            End While
        End If
        TempReaderDipendente.Close()

        GrigliaRiepilogo.AllowUserToAddRows = False
        GrigliaRiepilogo.AllowUserToDeleteRows = False
        GrigliaRiepilogo.ClearSelection()
    End Sub

    ''' <summary>
    ''' Adds one summary row per employee with a code in the year, grouped by sort name and code and
    ''' ordered by name. Each type cell is filled by a linear scan of the helper grid for the row
    ''' with the same employee index and type.
    ''' </summary>
    Public Sub InserisciDatiInGrigliaRiepilogo()
        Dim Comm As New OleDb.OleDbCommand
        Dim CommIN As New OleDb.OleDbCommand
        GrigliaRiepilogo.AllowUserToAddRows = True
        GrigliaRiepilogo.AllowUserToDeleteRows = True

        g_Comando = "Select FIRST(RagioneSocialePerOrdinamento) as RagioneSocialePerOrdinamento, FIRST(CodiceDipendente) as CodiceDipendente, FIRST(IndiceDipendente) as IndiceDipendente, FIRST(TabellaAnagrafiche.RagioneSociale) as RagioneSociale from TabellaDiarioPresenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDiarioPresenze.CodiceDipendente where Anno = " & Val(Anno.Text) & " and CodiceDipendente <> '' GROUP BY RagioneSocialePerOrdinamento, CodiceDipendente ORDER BY RagioneSocialePerOrdinamento "
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Dim TempReaderDipendente As OleDb.OleDbDataReader = Comm.ExecuteReader()

        If TempReaderDipendente.HasRows Then  'se trova valori inserisce nella griglia
            While TempReaderDipendente.Read()
                GrigliaRiepilogo.Rows.Add()
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(0).Value = TempReaderDipendente.Item("IndiceDipendente")
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(1).Value = TempReaderDipendente.Item("CodiceDipendente")
                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(2).Value = TempReaderDipendente.Item("RagioneSociale")

                For CicloColonne = 3 To GrigliaRiepilogo.ColumnCount - 1 'parte dalla 3 perchè le prime due sono informazioni personali dell'utente
                    For RigaTMP = 0 To GrigliaRiepilogoTMP.RowCount - 1
                        ' Helper grid columns are read by position: 0 is the index, 2 the total, 3
                        ' the type, as laid out in AggiornaGrigliaRiepilogoTMP. The first match
                        ' fills the cell and ends the scan; with no match the cell stays empty.
                        If Val(GrigliaRiepilogoTMP.Rows(RigaTMP).Cells(0).FormattedValue) = Val(TempReaderDipendente.Item("IndiceDipendente")) And GrigliaRiepilogoTMP.Rows(RigaTMP).Cells(3).FormattedValue = GrigliaRiepilogo.Columns(CicloColonne).HeaderText Then
                            ' Example: a helper row with index 12, type Ordinario and total 160
                            ' puts 160 in the Ordinario column of the employee whose index is 12.
                            If Val(GrigliaRiepilogoTMP.Rows(RigaTMP).Cells(2).FormattedValue) > 0 Then
                                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(CicloColonne).Value = GrigliaRiepilogoTMP.Rows(RigaTMP).Cells(2).FormattedValue
                            Else
                                GrigliaRiepilogo.Rows(GrigliaRiepilogo.RowCount - 2).Cells(CicloColonne).Value = ""
                            End If
                            Exit For
                        End If
                    Next
                Next
            End While
        End If
        TempReaderDipendente.Close()

        GrigliaRiepilogo.AllowUserToAddRows = False
        GrigliaRiepilogo.AllowUserToDeleteRows = False
        GrigliaRiepilogo.ClearSelection()
    End Sub

    ''' <summary>
    ''' Binds the helper grid to the yearly totals per employee index and type. AutoGenerateColumns
    ''' is off and the four columns are inserted in a fixed order. Positions 0 index, 1 sort name, 2
    ''' total and 3 type therefore stay stable for the reads by position elsewhere.
    ''' </summary>
    Public Sub AggiornaGrigliaRiepilogoTMP()
        GrigliaRiepilogoTMP.DataSource = Nothing
        GrigliaRiepilogoTMP.RowCount = 1
        GrigliaRiepilogoTMP.CurrentCell = Nothing
        GrigliaRiepilogoTMP.ColumnCount = 0
        GrigliaRiepilogoTMP.Refresh()
        GrigliaRiepilogoTMP.AutoGenerateColumns = False
        ' Returns one row per employee and type, summing Totale over every month of the displayed
        ' year.
        Dim Comando As String = "Select FIRST(IndiceDipendente) as IndiceDipendente, FIRST(RagioneSocialePerOrdinamento) as RagioneSocialePerOrdinamento, SUM(Totale) as totale, FIRST(Tipologia) as Tipologia from TabellaDiarioPresenze where Anno = " & Val(Anno.Text) & " GROUP BY IndiceDipendente, Tipologia ORDER BY IndiceDipendente "
        If g_ArchivioinCloud = True Then Comando = TraduciQueryPerSQL(Comando)
        Try
            Dim customersDT As New DataSet
            Dim adapter As New OleDb.OleDbDataAdapter(Comando, ConnessioneDB)
            adapter.Fill(customersDT, "TabellaDiarioPresenze")

            Dim ColonnaIndice As New DataGridViewTextBoxColumn
            ColonnaIndice.DataPropertyName = "IndiceDipendente"
            ColonnaIndice.HeaderText = "IndiceDipendente"
            ColonnaIndice.Name = "IndiceDipendente"

            Dim ColonnaRagSoc As New DataGridViewTextBoxColumn
            ColonnaRagSoc.DataPropertyName = "RagioneSocialePerOrdinamento"
            ColonnaRagSoc.HeaderText = "RagioneSociale"
            ColonnaRagSoc.Name = "RagioneSocialePerOrdinamento"

            Dim ColonnaTotale As New DataGridViewTextBoxColumn
            ColonnaTotale.DataPropertyName = "Totale"
            ColonnaTotale.HeaderText = "Totale"
            ColonnaTotale.Name = "Totale"

            Dim ColonnaTipologia As New DataGridViewTextBoxColumn
            ColonnaTipologia.DataPropertyName = "Tipologia"
            ColonnaTipologia.HeaderText = "Tipologia"
            ColonnaTipologia.Name = "Tipologia"

            GrigliaRiepilogoTMP.Columns.Insert(0, ColonnaIndice)
            GrigliaRiepilogoTMP.Columns.Insert(1, ColonnaRagSoc)
            GrigliaRiepilogoTMP.Columns.Insert(2, ColonnaTotale)
            GrigliaRiepilogoTMP.Columns.Insert(3, ColonnaTipologia)

            GrigliaRiepilogoTMP.DataSource = customersDT.Tables("TabellaDiarioPresenze").DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try
        GrigliaRiepilogoTMP.ClearSelection()
    End Sub

    Private Sub TabellaTipologieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabellaTipologieToolStripMenuItem.Click
        ' From here on, errors are ignored and execution continues with the next statement.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor

        ' Disposing the default instance first makes ShowDialog open a fresh form.
        F_TipologieDiarioPresenze.Dispose()
        F_TipologieDiarioPresenze.ShowDialog()

        ' Because the types may have changed, the grid, the month and the summary are rebuilt.
        DimensionaGriglia()
        CaricaMese()
        DimensionaGrigliaRiepilogo()
        AggiornaGrigliaRiepilogo()

        F_TipologieDiarioPresenze.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        F_TipologieDiarioPresenze.Ordinamento.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Adds to the displayed month every configured type that none of its rows use yet. One row is
    ''' inserted per employee block, at the type's position. The month is then saved if anything was
    ''' inserted.
    ''' </summary>
    Private Sub AggiornaTipologieMeseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiornaTipologieMeseToolStripMenuItem.Click
        Dim Comm As New OleDb.OleDbCommand
        Dim CiclaTipologia, CiclaDipendenti As Integer

        If MsgBox("Attenzione, aggiornare il mese visualizzato in base alle tipologie presenti nella ""Tabella Tipologie""?", vbYesNo + vbQuestion) = vbNo Then Exit Sub
        Dim HaDovutoAggiungereTipologie As Boolean = False
        GrigliaRiepilogo.AllowUserToAddRows = True
        GrigliaRiepilogo.AllowUserToDeleteRows = True
        ' The single ? of each query below takes the displayed year.
        Comm.Parameters.AddWithValue("@Anno", Val(Anno.Text))

        For CiclaTipologia = 1 To 50
            If VTipologieDiarioPresenze(CiclaTipologia, 2) <> "" Then
                ' The filter is on the month name and the displayed year. A type counts as present
                ' only if the displayed month holds it.
                g_Comando = "Select * From TabellaDiarioPresenze Where Tipologia = '" & ConvertiInStringa(VTipologieDiarioPresenze(CiclaTipologia, 2)) & "' and Mese = '" & Mese.Text & "' and Anno = ? "
                Comm.CommandText = g_Comando
                Comm.Connection = ConnessioneDB
                Dim TempReader As OleDb.OleDbDataReader = Comm.ExecuteReader()
                If TempReader.HasRows = False Then
                    ' Column 1 of VTipologieDiarioPresenze is the 1-based position of this type
                    ' inside each employee block. It must be at least 1.
                    Dim RigaTipologiaNelBlocco As Integer = Val(VTipologieDiarioPresenze(CiclaTipologia, 1))
                    Dim RigheBlocco As Integer = 0
                    ' The block size is recomputed for each missing type, from the grid as already
                    ' grown by earlier insertions. With no employees it stays 0, and the loop
                    ' below does not run.
                    If NumeroDipendentiPresentiInMese > 0 Then RigheBlocco = Griglia.RowCount \ NumeroDipendentiPresentiInMese

                    ' One row is inserted per employee. Blocks already handled have grown by one
                    ' row, so block k starts at k * (RigheBlocco + 1). Example: 4 employees with 2
                    ' rows each and a position of 2 give insertions at 1, 4, 7 and 10, and each
                    ' block grows to 3 rows.
                    For CiclaDipendenti = 0 To NumeroDipendentiPresentiInMese - 1 Step 1
                        Dim RigaInizioBlocco As Integer = CiclaDipendenti * (RigheBlocco + 1)
                        Dim RigaNuova As Integer = RigaInizioBlocco + RigaTipologiaNelBlocco - 1
                        ' The index is read from the first row of the block before the insert
                        ' shifts the rows.
                        Dim IndiceBlocco As Object = Griglia.Rows(RigaInizioBlocco).Cells(0).Value
                        Griglia.Rows.Insert(RigaNuova, 1)
                        ' The new type row takes the index of its employee block. Code and name
                        ' stay empty, as on every type row.
                        Griglia.Rows(RigaNuova).Cells(0).Value = IndiceBlocco
                        Griglia.Rows(RigaNuova).Cells(1).Value = ""
                        Griglia.Rows(RigaNuova).Cells(2).Value = ""
                        Griglia.Rows(RigaNuova).Cells(3).Value = VTipologieDiarioPresenze(CiclaTipologia, 2)
                        HaDovutoAggiungereTipologie = True
                    Next
                End If
                TempReader.Close()
            Else
                ' The first empty type slot ends the list.
                Exit For
            End If
        Next

        GrigliaRiepilogo.AllowUserToAddRows = False
        GrigliaRiepilogo.AllowUserToDeleteRows = False
        ' The save rewrites the month with the new rows; when nothing was added, the user is told
        ' so instead.
        If HaDovutoAggiungereTipologie = True Then
            CreaSalvaMese_Click("", AcceptButton)
        Else
            MsgBox("Le tipologie erano già aggiornate!", vbExclamation)
        End If
    End Sub

    ''' <summary>
    ''' Every resize rebuilds the grid and reloads the month from the database, unless the grid
    ''' holds changes not yet saved; then the grid is left as it is.
    ''' </summary>
    Private Sub F_DiarioPresenze_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Modificato = True Then Exit Sub
        DimensionaGriglia()
        CaricaMese()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        If Modificato = True Then
            If MsgBox("Attenzione, il mese è stato modificato, salvarlo prima di stampare!", vbExclamation + vbOKCancel) = vbCancel Then Exit Sub
            NoMSGConfermaOperazione = True
            CreaSalvaMese_Click("", AcceptButton)
            NoMSGConfermaOperazione = False
        End If
        ' Printing goes ahead only once nothing is unsaved; after a successful save Modificato is
        ' False, so the preview opens.
        If Modificato = False Then
            ' The report name reaches the preview form through the shared g_ReportStampa.
            g_ReportStampa = "StampaDiarioPresenze"
            Me.Cursor = Cursors.WaitCursor

            F_AnteprimaDiStampa.Show()

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Moving focus to the save button on mouse down ends any cell edit first, so CellEndEdit sets
    ''' Modificato before the click handler checks it.
    ''' </summary>
    Private Sub StampaSituazioneMensileToolStripMenuItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Stampa.MouseDown
        CreaSalvaMese.Focus()
    End Sub

    ''' <summary>
    ''' Forces a save before the types drop-down is used; Cancel closes the drop-down instead.
    ''' </summary>
    Private Sub TipologieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipologieMenu.Click
        If Modificato = True Then
            If MsgBox("Attenzione, il mese è stato modificato, salvarlo prima eseguire ulteriori modifiche!", vbExclamation + vbOKCancel) = vbCancel Then
                TipologieMenu.HideDropDown()
                Exit Sub
            Else
                NoMSGConfermaOperazione = True
                CreaSalvaMese_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forces a save before the employees drop-down is used; Cancel closes the drop-down instead.
    ''' </summary>
    Private Sub DipendentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DipendentiMenu.Click
        If Modificato = True Then
            If MsgBox("Attenzione, il mese è stato modificato, salvarlo prima eseguire ulteriori modifiche!", vbExclamation + vbOKCancel) = vbCancel Then
                DipendentiMenu.HideDropDown()
                Exit Sub
            Else
                NoMSGConfermaOperazione = True
                CreaSalvaMese_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves focus the same way as for the print button, ending a pending cell edit before the menu
    ''' checks Modificato.
    ''' </summary>
    Private Sub TipologieToolStripMenuItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TipologieMenu.MouseDown
        CreaSalvaMese.Focus()
    End Sub

    ''' <summary>
    ''' Ends any cell edit by moving focus, so the menu click sees an up-to-date Modificato.
    ''' </summary>
    Private Sub DipendentiToolStripMenuItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DipendentiMenu.MouseDown
        CreaSalvaMese.Focus()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        ' Me.Close goes through FormClosing as a user close, so the unsaved-changes prompt
        ' applies.
        Me.Close()
    End Sub

End Class
