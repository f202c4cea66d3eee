' Builds and fills the daily slot schedule on the service form, and runs the article text fields.
' CaricaGrigliaTempGiornaliero loads the day's Intervento appointments for the assigned person
' into GrigliaTemp. DimensionaGrigliaGiorno builds the four columns of Griglia and calls
' AggiornaIntervalloGriglia to add one row per time slot. CaricaAppuntamentiGiorno then copies
' each appointment onto the slots it covers, reading both grids by column position, so both grids
' must be built before it runs. AggiornaComboOrario and CaricaDurataIntervento read the taken
' slots back to offer free start times and durations that fit. The article text boxes show labels
' as placeholders, move focus on Enter and set Modificato on every edit.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing


Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queries TabellaAppuntamenti for the rows on the intervention day whose Riferimento is the
    ''' assigned person and whose Tipo is Intervento, sorted by DataCompleta. It binds them to
    ''' GrigliaTemp through 19 columns built by hand. Any error is shown in a message box; an error
    ''' during the query leaves GrigliaTemp with no columns.
    ''' </summary>
    Sub CaricaGrigliaTempGiornaliero()

        '----------------------------------------------------------------------------------------
        '
        ' Carica Tabella Temporanea dagli appuntamenti del giorno dell'intervento
        '
        '----------------------------------------------------------------------------------------

        ' Disassocio la griglia  
        GrigliaTemp.DataSource = Nothing
        ' Dropping every column first means the inserts below always start from an empty list, so
        ' repeated calls do not stack duplicate columns.
        GrigliaTemp.RowCount = 1
        GrigliaTemp.ColumnCount = 0

        ' Aggiorno la griglia
        GrigliaTemp.Refresh()

        ' Carico nella griglia
        GrigliaTemp.AutoGenerateColumns = False
        ' DateValue drops the time part of the picker value, and the datevalue call in the
        ' statement turns the text back into a date, so only the day is compared. Incaricato.Text
        ' passes through ConvertiInStringa before it is quoted.
        Dim SqlStmt As String = "Select * From TabellaAppuntamenti Where Data = datevalue('" & DateValue(DataInterventoRiparazione.Value) & "') and Riferimento = '" & ConvertiInStringa(Incaricato.Text) & "' and Tipo = '" & "Intervento" & "' "

        SqlStmt = SqlStmt & " Order By DataCompleta "

        ' When g_ArchivioinCloud is set, TraduciQueryPerSQL rewrites the statement before it runs.
        If g_ArchivioinCloud = True Then SqlStmt = TraduciQueryPerSQL(SqlStmt)

        Try

            Dim Dt As New DataSet
            Dim Adt As New OleDbDataAdapter(SqlStmt, ConnessioneDB)
            ' Fill creates a table named TabellaAppuntamenti in the DataSet, and the view bound
            ' below is looked up by that same name.
            Adt.Fill(Dt, "TabellaAppuntamenti")

            ' Each column is bound by DataPropertyName to the field of the same name. Because
            ' AutoGenerateColumns is off, only these columns appear and any other field is
            ' ignored.
            Dim ColumnIndiceIntervento As New DataGridViewTextBoxColumn

            Dim ColumnOra As New DataGridViewTextBoxColumn

            Dim ColumnIndiceAppuntamento As New DataGridViewTextBoxColumn

            ColumnIndiceAppuntamento.HeaderText = "Indice"
            ColumnIndiceAppuntamento.DataPropertyName = "Indice"
            ColumnIndiceAppuntamento.Name = "Indice"

            ColumnOra.HeaderText = "DataCompleta"
            ColumnOra.DataPropertyName = "DataCompleta"
            ColumnOra.Name = "DataCompleta"

            Dim ColumnDataInizio As New DataGridViewTextBoxColumn

            ColumnDataInizio.HeaderText = "Data"
            ColumnDataInizio.DataPropertyName = "Data"
            ColumnDataInizio.Name = "Data"

            Dim ColumnOraInizio As New DataGridViewTextBoxColumn

            ColumnOraInizio.HeaderText = "Ora"
            ColumnOraInizio.DataPropertyName = "Ora"
            ColumnOraInizio.Name = "Ora"

            Dim ColumnDurata As New DataGridViewTextBoxColumn

            ColumnDurata.HeaderText = "Durata"
            ColumnDurata.DataPropertyName = "Durata"
            ColumnDurata.Name = "Durata"

            Dim ColumnTipologia As New DataGridViewTextBoxColumn

            ColumnTipologia.HeaderText = "Tipologia"
            ColumnTipologia.DataPropertyName = "Tipologia"
            ColumnTipologia.Name = "Tipologia"

            Dim ColumnGruppo As New DataGridViewTextBoxColumn

            ColumnGruppo.HeaderText = "Gruppo"
            ColumnGruppo.DataPropertyName = "Gruppo"
            ColumnGruppo.Name = "Gruppo"

            Dim ColumnTipo As New DataGridViewTextBoxColumn

            ColumnTipo.HeaderText = "Riferimento"
            ColumnTipo.DataPropertyName = "Riferimento"
            ColumnTipo.Name = "Riferimento"

            Dim ColumnIndiceAnagrafica As New DataGridViewTextBoxColumn

            ColumnIndiceAnagrafica.HeaderText = "IndiceAnagrafica"
            ColumnIndiceAnagrafica.DataPropertyName = "IndiceAnagrafica"
            ColumnIndiceAnagrafica.Name = "IndiceAnagrafica"

            Dim ColumnCodiceAnagrafica As New DataGridViewTextBoxColumn

            ColumnCodiceAnagrafica.HeaderText = "Codice"
            ColumnCodiceAnagrafica.DataPropertyName = "Codice"
            ColumnCodiceAnagrafica.Name = "Codice"

            Dim ColumnRagioneSociale As New DataGridViewTextBoxColumn

            ColumnRagioneSociale.HeaderText = "RagioneSociale"
            ColumnRagioneSociale.DataPropertyName = "RagioneSociale"
            ColumnRagioneSociale.Name = "RagioneSociale"

            Dim ColumnTelefonoCasa As New DataGridViewTextBoxColumn

            ColumnTelefonoCasa.HeaderText = "TelefonoCasa"
            ColumnTelefonoCasa.DataPropertyName = "TelefonoCasa"
            ColumnTelefonoCasa.Name = "TelefonoCasa"

            Dim ColumnTelefonoUfficio As New DataGridViewTextBoxColumn

            ColumnTelefonoUfficio.HeaderText = "TelefonoUfficio"
            ColumnTelefonoUfficio.DataPropertyName = "TelefonoUfficio"
            ColumnTelefonoUfficio.Name = "TelefonoUfficio"

            Dim ColumnCellularePrivato As New DataGridViewTextBoxColumn

            ColumnCellularePrivato.HeaderText = "CellularePrivato"
            ColumnCellularePrivato.DataPropertyName = "CellularePrivato"
            ColumnCellularePrivato.Name = "CellularePrivato"

            Dim ColumnCellulareUfficio As New DataGridViewTextBoxColumn

            ColumnCellulareUfficio.HeaderText = "CellulareUfficio"
            ColumnCellulareUfficio.DataPropertyName = "CellulareUfficio"
            ColumnCellulareUfficio.Name = "CellulareUfficio"

            Dim ColumnEmail As New DataGridViewTextBoxColumn

            ColumnEmail.HeaderText = "Email"
            ColumnEmail.DataPropertyName = "Email"
            ColumnEmail.Name = "Email"

            Dim ColumnDescrizione As New DataGridViewTextBoxColumn

            ColumnDescrizione.HeaderText = "Descrizione"
            ColumnDescrizione.DataPropertyName = "Descrizione"
            ColumnDescrizione.Name = "Descrizione"

            Dim ColumnAnnotazioni As New DataGridViewTextBoxColumn

            ColumnAnnotazioni.HeaderText = "Annotazioni"
            ColumnAnnotazioni.DataPropertyName = "Annotazioni"
            ColumnAnnotazioni.Name = "Annotazioni"

            ColumnIndiceIntervento.HeaderText = "IndiceIntervento"
            ColumnIndiceIntervento.DataPropertyName = "IndiceIntervento"
            ColumnIndiceIntervento.Name = "IndiceIntervento"

            ' The positions set here are the ones CaricaAppuntamentiGiorno reads: 0 is the
            ' appointment Indice, 3 is Ora and 4 is Durata.
            GrigliaTemp.Columns.Insert(0, ColumnIndiceAppuntamento)

            GrigliaTemp.Columns.Insert(1, ColumnOra)

            GrigliaTemp.Columns.Insert(2, ColumnDataInizio)
            GrigliaTemp.Columns.Insert(3, ColumnOraInizio)
            GrigliaTemp.Columns.Insert(4, ColumnDurata)
            GrigliaTemp.Columns.Insert(5, ColumnTipologia)
            GrigliaTemp.Columns.Insert(6, ColumnGruppo)
            GrigliaTemp.Columns.Insert(7, ColumnTipo)
            GrigliaTemp.Columns.Insert(8, ColumnIndiceAnagrafica)
            GrigliaTemp.Columns.Insert(9, ColumnCodiceAnagrafica)
            ' Insert needs an index no larger than the current column count, so the indexes
            ' have to be 10 to 18 in that order.
            ' CaricaAppuntamentiGiorno reads the name at 10 and IndiceIntervento at 18, so any
            ' other value either throws into the Catch or shifts the positions read there.
            GrigliaTemp.Columns.Insert(10, ColumnRagioneSociale)

            GrigliaTemp.Columns.Insert(11, ColumnTelefonoCasa)
            GrigliaTemp.Columns.Insert(12, ColumnTelefonoUfficio)
            GrigliaTemp.Columns.Insert(13, ColumnCellularePrivato)
            GrigliaTemp.Columns.Insert(14, ColumnCellulareUfficio)
            GrigliaTemp.Columns.Insert(15, ColumnEmail)

            GrigliaTemp.Columns.Insert(16, ColumnDescrizione)
            GrigliaTemp.Columns.Insert(17, ColumnAnnotazioni)

            GrigliaTemp.Columns.Insert(18, ColumnIndiceIntervento)

            ' Assegno il datatable alla griglia
            Dim VistaAppuntamenti As DataView
            VistaAppuntamenti = Dt.Tables("TabellaAppuntamenti").DefaultView

            ' The binding happens after the columns exist, so each column fills from its field.
            ' The view keeps the DataCompleta order from the query.
            GrigliaTemp.DataSource = VistaAppuntamenti

        Catch EX As Exception
            ' Codice per la gestione dell’eccezione trovata.
            MessageBox.Show(EX.Message)
        Finally
        End Try

        ' Ripristino la prima riga selezionata nella griglia
        GrigliaTemp.ClearSelection()

    End Sub

    ''' <summary>
    ''' Marks the slots in Griglia that each appointment in GrigliaTemp takes up. For each
    ''' appointment it finds the first slot whose time text equals the appointment's Ora as HH:mm.
    ''' It then writes the appointment Indice into column 0, the IndiceIntervento into column 2 and
    ''' the RagioneSociale into column 3. A filled column 0 is what the time and duration lists
    ''' treat as taken. An appointment whose time matches no slot is skipped.
    ''' </summary>
    Sub CaricaAppuntamentiGiorno()
        ' On Error Resume Next skips any failing statement and keeps the loops going. For example,
        ' an appointment that runs past the last slot fails only on the rows beyond the end.
        On Error Resume Next
        Dim Indice As Integer = 0
        Dim IndiceRigaTempInizio As Integer = 0

        For IndiceRigaTemp = IndiceRigaTempInizio To GrigliaTemp.RowCount - 1
            For IndiceRiga = 0 To Griglia.RowCount - 1
                ' The times in Griglia come from FormatDateTime with ShortTime, which gives
                ' 24-hour HH:mm text. Formatting Ora the same way makes the two strings
                ' comparable.
                If Format(GrigliaTemp.Rows(IndiceRigaTemp).Cells(3).Value, "HH:mm") = Griglia.Rows(IndiceRiga).Cells(1).FormattedValue Then
                    If GrigliaTemp.Rows(IndiceRigaTemp).Cells(4).FormattedValue <> "" Then

                        ' Durata in minutes divided by the slot length gives the slot count, minus
                        ' one because the first slot is offset 0. An empty or zero Intervallo
                        ' counts as 60, as in AggiornaIntervalloGriglia. Val reads the leading
                        ' number, so "90 min." gives 90, and with Intervallo 30 this gives 3 - 1 =
                        ' 2, filling three rows. The Double result is rounded on assignment, so 45
                        ' over 30 gives 0.5, which rounds to 0 and fills one row.
                        Indice = Val(GrigliaTemp.Rows(IndiceRigaTemp).Cells(4).FormattedValue) / IIf(Val(Intervallo.Text) = 0, 60, Val(Intervallo.Text)) - 1

                        For IndiceRigaDurata = 0 To Indice
                            Griglia.Rows(IndiceRiga + IndiceRigaDurata).Cells(0).Value = GrigliaTemp.Rows(IndiceRigaTemp).Cells(0).FormattedValue
                            ' Only the first slot shows the name; the slots after it show a grey
                            ' arrow, so the block reads as one appointment. Every covered slot
                            ' carries both indexes, so it counts as taken and can be matched back
                            ' to this intervention.
                            If IndiceRigaDurata = 0 Then
                                Griglia.Rows(IndiceRiga + IndiceRigaDurata).Cells(2).Value = GrigliaTemp.Rows(IndiceRigaTemp).Cells(18).FormattedValue
                                Griglia.Rows(IndiceRiga + IndiceRigaDurata).Cells(3).Value = GrigliaTemp.Rows(IndiceRigaTemp).Cells(10).FormattedValue
                            Else
                                Griglia.Rows(IndiceRiga + IndiceRigaDurata).Cells(2).Value = GrigliaTemp.Rows(IndiceRigaTemp).Cells(18).FormattedValue
                                Griglia.Rows(IndiceRiga + IndiceRigaDurata).Cells(3).Value = "▼"
                                Griglia(3, IndiceRiga + IndiceRigaDurata).Style.ForeColor = Color.Silver
                            End If
                            ' The time of every covered slot turns bold black against the dark
                            ' grey default of the Ora column, so taken times stand out.
                            Griglia(1, IndiceRiga + IndiceRigaDurata).Style.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
                            Griglia(1, IndiceRiga + IndiceRigaDurata).Style.ForeColor = Color.Black
                        Next
                    Else
                        ' With no Durata, the appointment takes only its start slot.
                        Griglia.Rows(IndiceRiga).Cells(0).Value = GrigliaTemp.Rows(IndiceRigaTemp).Cells(0).FormattedValue
                        Griglia.Rows(IndiceRiga).Cells(2).Value = GrigliaTemp.Rows(IndiceRigaTemp).Cells(18).FormattedValue
                        Griglia.Rows(IndiceRiga).Cells(3).Value = GrigliaTemp.Rows(IndiceRigaTemp).Cells(10).FormattedValue
                        Griglia(1, IndiceRiga).Style.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
                        Griglia(1, IndiceRiga).Style.ForeColor = Color.Black
                        Griglia(3, IndiceRiga).Style.ForeColor = Color.Black


                    End If
                    ' The search stops at the first matching slot, so a time listed twice in
                    ' Griglia is filled only once.
                    Exit For
                End If

            Next

        Next

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Rebuilds Griglia with four columns and then adds one row per slot: 0 is the appointment
    ''' index, 1 the time, 2 the intervention index and 3 the client name. Nothing changes if the
    ''' intervention date is not a date.
    ''' </summary>
    Sub DimensionaGrigliaGiorno()

        ' Modifico Dimensionamento Griglia
        If Not IsDate(DataInterventoRiparazione.Value) Then
            Exit Sub
        End If

        ' Disassocio la griglia
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.ColumnCount = 0

        ' Columns 0 and 2 hold only indexes. CaricaAppuntamentiGiorno writes them, and the time
        ' and duration lists read them by position.
        Dim ColumnIndiceTecnico As New DataGridViewTextBoxColumn

        ColumnIndiceTecnico.HeaderText = "IndiceAppuntamento"
        ColumnIndiceTecnico.Width = 100
        ColumnIndiceTecnico.AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        Dim ColumnOra As New DataGridViewTextBoxColumn

        ColumnOra.HeaderText = "Ora"
        ' Ora is read-only and cannot be sorted, so rows stay in time order and the time text used
        ' for matching cannot be edited.
        ColumnOra.ReadOnly = True
        ColumnOra.Width = 40
        ColumnOra.SortMode = DataGridViewColumnSortMode.NotSortable
        ColumnOra.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColumnOra.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColumnOra.DefaultCellStyle.ForeColor = Color.DarkGray


        Dim ColumnIndiceIntervento As New DataGridViewTextBoxColumn

        ColumnIndiceIntervento.HeaderText = "IndiceIntervento"
        ColumnIndiceIntervento.Width = 100
        ColumnIndiceIntervento.AutoSizeMode = DataGridViewAutoSizeColumnMode.None

        Dim ColumnAnagraficaRag As New DataGridViewTextBoxColumn

        ColumnAnagraficaRag.HeaderText = "Anagrafica"
        ColumnAnagraficaRag.ReadOnly = True
        ColumnAnagraficaRag.Width = 300
        ColumnAnagraficaRag.SortMode = DataGridViewColumnSortMode.NotSortable
        ColumnAnagraficaRag.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColumnAnagraficaRag.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ColumnAnagraficaRag.AutoSizeMode = DataGridViewAutoSizeColumnMode.None


        Griglia.Columns.Insert(0, ColumnIndiceTecnico)
        Griglia.Columns.Insert(1, ColumnOra)
        Griglia.Columns.Insert(2, ColumnIndiceIntervento)
        Griglia.Columns.Insert(3, ColumnAnagraficaRag)

        'Popola orario con gli intervalli specificati
        AggiornaIntervalloGriglia()

        'Aggiorna intestazione colonne griglia
        Griglia.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ' The header style is set after the rows are added, so it applies to the rebuilt columns.
        Griglia.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

        ' Ripristino la prima riga selezionata nella griglia
        Griglia.ClearSelection()

    End Sub


    ''' <summary>
    ''' Fills Griglia with one row per slot from OraInizio to OraFine, Intervallo minutes apart.
    ''' Nothing changes if OraInizio or OraFine is not a time.
    ''' </summary>
    Sub AggiornaIntervalloGriglia()

        ' The local Intervallo hides the form's Intervallo control inside this method, so the
        ' control is reached as Me.Intervallo.
        Dim Intervallo As System.Int32

        Dim OraAttuale As DateTime
        Dim OraInizioGiorno As DateTime
        Dim OraFineGiorno As DateTime

        If Not IsDate(OraInizio.Text) Or Not IsDate(OraFine.Text) Then Exit Sub

        ' Joins the intervention day, written as yyyy-MM-dd, a T and the OraInizio text into one
        ' date-time string and parses it. Every slot therefore carries the intervention date, and
        ' the end time is compared on the same day.
        OraInizioGiorno = Convert.ToDateTime(Format(DateValue(DataInterventoRiparazione.Value), "yyyy-MM-dd" & "T" & CStr(OraInizio.Text)))

        OraFineGiorno = Convert.ToDateTime(Format(DateValue(DataInterventoRiparazione.Value), "yyyy-MM-dd" & "T" & CStr(OraFine.Text)))

        OraAttuale = OraInizioGiorno

        Intervallo = Val(Me.Intervallo.Text)

        ' The rows are cleared before the loop, so each call rebuilds the slot list from scratch.
        Me.Griglia.RowCount = 0

        If Intervallo = 0 Then Intervallo = 60

        If Not IsDate(DataInterventoRiparazione.Value) Then Exit Sub

        ' The end time is included. From 08:00 to 12:00 with Intervallo 30, this adds nine rows:
        ' 08:00, 08:30 and so on up to 12:00. If OraFine is earlier than OraInizio, no row is
        ' added.
        While OraAttuale <= OraFineGiorno

            Me.Griglia.Rows.Add()
            Me.Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = CStr(FormatDateTime(OraAttuale, DateFormat.ShortTime))
            ' Column 0 is left unset, which marks the slot as free for the time and duration
            ' lists.
            Me.Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = ""

            OraAttuale = DateAdd(DateInterval.Minute, Intervallo, OraAttuale)

        End While

        ' Ripristino la prima riga selezionata nella griglia
        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' Refills OraIntervento with a blank entry plus the time of each slot that is free or already
    ''' held by this intervention. A slot counts as held when its column 2 equals Indice. An Indice
    ''' of 0 or empty matches nothing, so a new intervention sees only free slots. When Griglia has
    ''' no rows, the list is left as it was.
    ''' </summary>
    Sub AggiornaComboOrario()

        Dim Indice0 As Integer

        If Griglia.RowCount = 0 Then Exit Sub

        Me.OraIntervento.Items.Clear()
        Me.OraIntervento.Items.Add("")

        For Indice0 = 0 To Griglia.RowCount - 1
            If Griglia.Rows(Indice0).Cells(0).FormattedValue = "" _
            Or (Val(Griglia.Rows(Indice0).Cells(2).FormattedValue) = Val(Indice.Text) And Val(Indice.Text) > 0) _
            Then
                Me.OraIntervento.Items.Add(Griglia.Rows(Indice0).Cells(1).FormattedValue)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Offers the durations that fit from the chosen start time. It counts the consecutive free or
    ''' own slots starting at that time, then lists multiples of Intervallo from two slots up to
    ''' that count. With Intervallo 30 and three such slots, the list is blank, "60 min." and "90
    ''' min.". A single slot leaves only the blank entry, matching how CaricaAppuntamentiGiorno
    ''' treats an empty Durata as one slot.
    ''' </summary>
    Sub CaricaDurataIntervento()

        Dim IndiceIni As Integer = 0
        Dim IndiceFin As Integer = 0
        Dim Indice0 As Integer
        Dim Indice1 As Integer
        Dim IndiceDurata As Integer
        Dim Durata As Integer

        DurataIntervento.Items.Clear()
        DurataIntervento.Items.Add("")

        ' An empty time returns with only the blank entry and leaves the enabled state untouched.
        If OraIntervento.Text = "" Then Exit Sub

        ' Ricerca Ora selezionata nella griglia intervalli
        For Indice0 = 0 To Griglia.RowCount - 1
            ' If the time is not found, IndiceIni stays 0 and counting starts at the first slot.
            ' If the time appears twice, the last match wins.
            If Griglia.Rows(Indice0).Cells(1).FormattedValue = OraIntervento.Text Then IndiceIni = Indice0
        Next

        ' Ricerca Primo Spazio Libero sucessivo
        For Indice1 = IndiceIni To Griglia.RowCount - 1
            ' Uses the same free-or-own test as AggiornaComboOrario, and the chosen start slot
            ' counts as the first of the run.
            If Griglia.Rows(Indice1).Cells(0).FormattedValue = "" _
            Or (Val(Griglia.Rows(Indice1).Cells(2).FormattedValue) = Val(Indice.Text) And Val(Indice.Text) > 0) _
            Then
                Durata = Durata + 1
            Else
                ' Counting stops at the first slot held by another appointment, so no offered
                ' duration overlaps it.
                Exit For
            End If
        Next

        ' Carica Boxcombo con le durate calcolate
        For IndiceDurata = 2 To Durata
            ' Each entry is the slot length times the slot count followed by " min.", and Val can
            ' read the number back out of that text.
            DurataIntervento.Items.Add(CStr(Val(Intervallo.Text) * IndiceDurata) & " min.")
        Next
        DurataIntervento.Enabled = True

    End Sub
    ''' <summary>
    ''' Choosing a blank time disables the duration list and leaves Modificato unchanged. Any other
    ''' time reloads the durations, which also enables the list again.
    ''' </summary>
    Private Sub OraInterventoRiparazione_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OraIntervento.SelectedIndexChanged

        If OraIntervento.Text = "" Then
            'Disabilita box combo durata intervento
            DurataIntervento.Enabled = False
            Exit Sub
        End If

        CaricaDurataIntervento()

        Modificato = True
    End Sub
    ''' <summary>
    ''' Each article field has a label laid over it as a placeholder. Clicking the label hides it
    ''' and moves focus into the field underneath.
    ''' </summary>
    Private Sub LabelDescrizioneArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDescrizioneArticolo.Click
        LabelDescrizioneArticolo.Visible = False
        DescrizioneArticolo.Focus()
    End Sub
    ''' <summary>
    ''' Getting focus hides the placeholder and selects any existing text, so typing replaces it.
    ''' </summary>
    Private Sub DescrizioneArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.GotFocus

        LabelDescrizioneArticolo.Visible = False

        If DescrizioneArticolo.Text <> "" Then
            DescrizioneArticolo.SelectAll()
        End If

    End Sub
    Private Sub DescrizioneArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneArticolo.KeyPress
        ' Enter (code 13) moves focus along Descrizione, Marca,
        ' Modello, Seriale, Accessori, Note. It is swallowed so it is not inserted.
        If Asc(e.KeyChar) = 13 Then
            MarcaArticolo.Focus()
        End If
        ' Handled is true only for Enter, so every other key is typed normally.
        e.Handled = (e.KeyChar = Chr(13))
    End Sub
    ''' <summary>
    ''' On leaving the field, the placeholder comes back only if the field is empty.
    ''' </summary>
    Private Sub DescrizioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.LostFocus

        If DescrizioneArticolo.Text = "" Then
            LabelDescrizioneArticolo.Visible = True
        Else
            LabelDescrizioneArticolo.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Every text change marks the form as modified. The Focused test keeps the placeholder hidden
    ''' while the user clears the field by typing. It shows the placeholder when the text is emptied
    ''' from code while focus is elsewhere.
    ''' </summary>
    Private Sub DescrizioneArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.TextChanged

        Modificato = True

        If DescrizioneArticolo.Text = "" And Not Me.DescrizioneArticolo.Focused Then
            Me.LabelDescrizioneArticolo.Visible = True
        Else
            LabelDescrizioneArticolo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The Marca, Modello, Seriale, Accessori and Note handlers below follow the same placeholder
    ''' and modified pattern as the Descrizione ones.
    ''' </summary>
    Private Sub LabelMarcaArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelMarcaArticolo.Click
        LabelMarcaArticolo.Visible = False
        MarcaArticolo.Focus()
    End Sub
    Private Sub MarcaArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarcaArticolo.GotFocus

        LabelMarcaArticolo.Visible = False

        If MarcaArticolo.Text <> "" Then
            MarcaArticolo.SelectAll()
        End If

    End Sub
    Private Sub MarcaArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MarcaArticolo.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ModelloArticolo.Focus()
        End If
        e.Handled = (e.KeyChar = Chr(13))
    End Sub
    Private Sub MarcaArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarcaArticolo.LostFocus
        If MarcaArticolo.Text = "" Then
            LabelMarcaArticolo.Visible = True
        Else
            LabelMarcaArticolo.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Setting the text from code also fires this handler, so a load that fills the field marks the
    ''' form as modified too.
    ''' </summary>
    Private Sub MarcaArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MarcaArticolo.TextChanged

        Modificato = True

        If MarcaArticolo.Text = "" And Not MarcaArticolo.Focused Then
            LabelMarcaArticolo.Visible = True
        Else
            LabelMarcaArticolo.Visible = False
        End If

    End Sub


    Private Sub LabelModelloArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelModelloArticolo.Click
        LabelModelloArticolo.Visible = False
        ModelloArticolo.Focus()
    End Sub
    Private Sub ModelloArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelloArticolo.GotFocus

        LabelModelloArticolo.Visible = False
        If ModelloArticolo.Text <> "" Then
            ModelloArticolo.SelectAll()
        End If

    End Sub
    Private Sub ModelloArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ModelloArticolo.KeyPress
        If Asc(e.KeyChar) = 13 Then
            SerialeArticolo.Focus()
        End If
        e.Handled = (e.KeyChar = Chr(13))
    End Sub
    Private Sub ModelloArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelloArticolo.LostFocus
        If ModelloArticolo.Text = "" Then
            LabelModelloArticolo.Visible = True
        Else
            LabelModelloArticolo.Visible = False
        End If
    End Sub
    Private Sub ModelloArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelloArticolo.TextChanged

        Modificato = True

        If ModelloArticolo.Text = "" And Not ModelloArticolo.Focused Then
            LabelModelloArticolo.Visible = True
        Else
            LabelModelloArticolo.Visible = False
        End If

    End Sub

    Private Sub LabelSerialeArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelSerialeArticolo.Click
        LabelSerialeArticolo.Visible = False
        SerialeArticolo.Focus()
    End Sub
    Private Sub SerialeArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialeArticolo.GotFocus

        LabelSerialeArticolo.Visible = False
        If SerialeArticolo.Text <> "" Then
            SerialeArticolo.SelectAll()
        End If

    End Sub
    Private Sub SerialeArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SerialeArticolo.KeyPress
        If Asc(e.KeyChar) = 13 Then
            AccessoriArticolo.Focus()
        End If
        e.Handled = (e.KeyChar = Chr(13))
    End Sub
    Private Sub SerialeArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialeArticolo.LostFocus
        If SerialeArticolo.Text = "" Then
            LabelSerialeArticolo.Visible = True

        Else
            LabelSerialeArticolo.Visible = False
        End If
    End Sub
    Private Sub SerialeArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialeArticolo.TextChanged

        Modificato = True

        If SerialeArticolo.Text = "" And Not SerialeArticolo.Focused Then
            LabelSerialeArticolo.Visible = True
        Else
            LabelSerialeArticolo.Visible = False
        End If

    End Sub


    Private Sub LabelAccessoriArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelAccessoriArticolo.Click
        LabelAccessoriArticolo.Visible = False
        AccessoriArticolo.Focus()
    End Sub
    Private Sub AccessoriArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccessoriArticolo.GotFocus

        LabelAccessoriArticolo.Visible = False
        If AccessoriArticolo.Text <> "" Then
            AccessoriArticolo.SelectAll()
        End If

    End Sub
    Private Sub AccessoriArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AccessoriArticolo.KeyPress

        If Asc(e.KeyChar) = 13 Then
            NoteArticolo.Focus()
        End If
        e.Handled = (e.KeyChar = Chr(13))

    End Sub
    Private Sub AccessoriArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccessoriArticolo.LostFocus
        If AccessoriArticolo.Text = "" Then
            LabelAccessoriArticolo.Visible = True
        Else
            LabelAccessoriArticolo.Visible = False
        End If
    End Sub
    Private Sub AccessoriArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccessoriArticolo.TextChanged

        Modificato = True

        If AccessoriArticolo.Text = "" And Not AccessoriArticolo.Focused Then
            LabelAccessoriArticolo.Visible = True
        Else
            LabelAccessoriArticolo.Visible = False
        End If

    End Sub

    Private Sub LabelNoteArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelNoteArticolo.Click
        LabelNoteArticolo.Visible = False
        NoteArticolo.Focus()
    End Sub
    Private Sub NoteArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteArticolo.GotFocus

        LabelNoteArticolo.Visible = False
        If NoteArticolo.Text <> "" Then
            NoteArticolo.SelectAll()
        End If

    End Sub
    ''' <summary>
    ''' NoteArticolo is the last field, so Enter is typed as usual here.
    ''' </summary>
    Private Sub NoteArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NoteArticolo.KeyPress

    End Sub
    Private Sub NoteArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteArticolo.LostFocus

        If NoteArticolo.Text = "" Then
            LabelNoteArticolo.Visible = True
        Else
            LabelNoteArticolo.Visible = False
        End If

    End Sub
    Private Sub NoteArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteArticolo.TextChanged

        Modificato = True

        If NoteArticolo.Text = "" And Not NoteArticolo.Focused Then
            Me.LabelNoteArticolo.Visible = True
        Else
            Me.LabelNoteArticolo.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Opens the shared F_DatiCombo dialog to edit the Descrizione list. g_RiferimentoCombo names
    ''' the combo being edited. It is set before ShowDialog and cleared only after the dialog and
    ''' the Activated handler have both run.
    ''' </summary>
    Private Sub ConfiguraDescrizioneArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfiguraDescrizioneArticolo.Click

        ' Riferimento Combo
        On Error Resume Next
        ' Disposing the default instance makes the next reference to F_DatiCombo create a new
        ' form, so each opening starts fresh. Errors from Dispose are ignored.
        F_DatiCombo.Dispose()
        On Error GoTo 0
        F_DatiCombo.LabelTitolo.Text = "Descrizione Articolo"
        g_RiferimentoCombo = "F_SchedaAssistenza" & "_" & "DescrizioneArticolo"
        ' The flag is raised before the dialog opens, so it is still set when the Activated
        ' handler runs below.
        AggiornaComboDescrizioneArticolo = True
        F_DatiCombo.ShowDialog()
        F_SchedaAssistenza_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
        g_RiferimentoCombo = ""

    End Sub

    ''' <summary>
    ''' Follows the same sequence as the Descrizione button, with the Marca title, reference and
    ''' flag.
    ''' </summary>
    Private Sub ConfiguraMarcaArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfiguraMarcaArticolo.Click

        ' Riferimento Combo
        On Error Resume Next
        F_DatiCombo.Dispose()
        On Error GoTo 0
        F_DatiCombo.LabelTitolo.Text = "Marca Articolo"
        g_RiferimentoCombo = "F_SchedaAssistenza" & "_" & "MarcaArticolo"
        AggiornaComboMarcaArticolo = True
        F_DatiCombo.ShowDialog()
        F_SchedaAssistenza_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
        g_RiferimentoCombo = ""

    End Sub

    ''' <summary>
    ''' Follows the same sequence as the Descrizione button, with the Modello title, reference and
    ''' flag.
    ''' </summary>
    Private Sub ConfiguraModelloArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfiguraModelloArticolo.Click

        ' Riferimento Combo
        On Error Resume Next
        F_DatiCombo.Dispose()
        On Error GoTo 0
        F_DatiCombo.LabelTitolo.Text = "Modello Articolo"
        g_RiferimentoCombo = "F_SchedaAssistenza" & "_" & "ModelloArticolo"
        AggiornaComboModelloArticolo = True
        F_DatiCombo.ShowDialog()
        F_SchedaAssistenza_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
        g_RiferimentoCombo = ""

    End Sub


End Class
