Imports System.Data.OleDb

''' <summary>
''' Calendar of TabellaAppuntamenti for one Riferimento (the person, or the technician for
''' interventions), by day (VisualizzazioneGiornaliera) or by week from Dal to Al. "Appuntamenti"
''' rows (Tipo 'Appuntamento', '' or null) are entered and deleted here; "Interventi" rows belong
''' to the service tickets (F_SchedaAssistenza) and are only shown, filtered by ZonaDestinazione.
''' Other forms set AppuntamentoCreatoModificato to have the calendar reload on Activated.
''' Without a licence the calendar opens in limited mode: it shows and edits, but does not print.
''' The day hours of the interventions are kept in the F_CalendarioInterventi_* variables.
''' </summary>
Public Class F_CalendarioAppuntamenti

    ''' <summary>
    ''' Another form sets this flag. Activated clears it before reloading, so each change causes a
    ''' single reload however often the window is activated afterwards.
    ''' </summary>
    Public AppuntamentoCreatoModificato As Boolean
    ''' <summary>
    ''' CaricaAppuntamenti returns at once while this is True. Load keeps it raised while it fills
    ''' the lists and the dates, so the change events those assignments raise do not query the table
    ''' before Dal and Al hold dates. Because it starts as True, events raised while the controls
    ''' are created are skipped too.
    ''' </summary>
    Dim Caricamento As Boolean = True

    Private Sub F_CalendarioAppuntamenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Caricamento = True
        ' Only the caption is marked here. Printing is refused separately in Stampa_Click.
        If g_Attivato = False Then Me.Text = Me.Text & "    (modalità limitata)"
        ' FormClosing saves the calendar type chosen last, and it is restored here. An empty
        ' value, as on the first run, falls back to "Appuntamenti".
        TipoCalendario.Text = LeggiVarString("F_CalendarioAppuntamenti_TipoCalendario")
        If TipoCalendario.Text = "" Then TipoCalendario.Text = "Appuntamenti"
        ' Only the start hour is tested: when it is empty, all three values are written with their
        ' defaults; otherwise none is rewritten, even if the end or the interval is missing.
        If LeggiVarString("F_CalendarioInterventi_OraInizio") = "" Then
            ScriviVarString("F_CalendarioInterventi_OraInizio", "08:00")
            ScriviVarString("F_CalendarioInterventi_OraFine", "19:00")
            ScriviVarString("F_CalendarioInterventi_Intervallo", "30")
        End If
        CaricaRiferimenti()
        ' The period has to be set while Caricamento is still True, because changing Dal and Al
        ' may raise events that would otherwise load the grid with a half-set range.
        ImpostaPeriodo(Today)
        ' Caricamento has to be False before the explicit call below, or CaricaAppuntamenti would
        ' return without filling the grid.
        Caricamento = False
        ' The main window asks to skip the first load when it opens the calendar; the grid is
        ' filled once here anyway.
        NonEseguireCaricaAppuntamenti = False
        CaricaAppuntamenti()
        PulisciCampi()
    End Sub

    ''' <summary>
    ''' Activated also fires each time the user comes back to the window, so the grid is reloaded
    ''' only when another form has raised the flag.
    ''' </summary>
    Private Sub F_CalendarioAppuntamenti_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If AppuntamentoCreatoModificato Then
            AppuntamentoCreatoModificato = False
            CaricaAppuntamenti()
        End If
    End Sub

    Private Sub F_CalendarioAppuntamenti_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Load reads this value back the next time the calendar opens.
        ScriviVarString("F_CalendarioAppuntamenti_TipoCalendario", TipoCalendario.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds both drop-down lists from the distinct values already stored. Group by gives one
    ''' entry per value, and rows with an empty or null value are left out. Zones get an empty first
    ''' item; CaricaAppuntamenti skips the zone filter when that item is chosen.
    ''' </summary>
    Sub CaricaRiferimenti()
        Dim Scelto As String = Riferimento.Text
        Riferimento.Items.Clear()
        ZonaDestinazione.Items.Clear()
        Dim Comando As New OleDbCommand("Select Riferimento FROM TabellaAppuntamenti where Riferimento <> '' group by Riferimento order by Riferimento", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            Riferimento.Items.Add(Testo(Lettore("Riferimento")))
        End While
        ' Each reader is closed before the same command is executed again with its new text.
        Lettore.Close()
        ZonaDestinazione.Items.Add("")
        Comando.CommandText = "Select ZonaDestinazione FROM TabellaAppuntamenti where ZonaDestinazione <> '' group by ZonaDestinazione order by ZonaDestinazione"
        Lettore = Comando.ExecuteReader()
        While Lettore.Read()
            ZonaDestinazione.Items.Add(Testo(Lettore("ZonaDestinazione")))
        End While
        Lettore.Close()
        ' Puts back the reference that was shown before the lists were rebuilt, so refreshing the
        ' lists after a save keeps the same person selected.
        Riferimento.Text = Scelto
    End Sub

    ''' <summary>
    ''' Sets Dal and Al around the given day: the day itself, or its week from Monday to Sunday.
    ''' </summary>
    Sub ImpostaPeriodo(ByVal Giorno As Date)
        If VisualizzazioneGiornaliera.Checked Then
            Dal.Text = Giorno.ToShortDateString
            Al.Text = Giorno.ToShortDateString
            LabelIntervalloSelezionato.Text = Format(Giorno, "dddd dd MMMM yyyy")
        Else
            ' Weekday with Monday as the first day returns 1 for Monday through 7 for Sunday. For
            ' a Thursday it returns 4, so 3 days are subtracted and Dal becomes that week's
            ' Monday; Al is that Monday plus 6, the Sunday.
            Dim Lunedi As Date = Giorno.AddDays(-((Weekday(Giorno, FirstDayOfWeek.Monday) - 1)))
            Dal.Text = Lunedi.ToShortDateString
            Al.Text = Lunedi.AddDays(6).ToShortDateString
            LabelIntervalloSelezionato.Text = "Dal " & Format(Lunedi, "dd MMMM yyyy") & " al " & Format(Lunedi.AddDays(6), "dd MMMM yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Builds the query from the calendar type, the reference, the date range and, for
    ''' interventions only, the zone. It fills a new DataSet each time, binds the grid to its
    ''' default view and then renames, sizes or hides the bound columns.
    ''' </summary>
    Sub CaricaAppuntamenti()
        If Caricamento Then Exit Sub
        If IsDateCris(Dal.Text) = False Then Exit Sub
        ' In the daily view, or when Al is not a valid date, the range is reduced to the single
        ' day in Dal.
        If IsDateCris(Al.Text) = False Or VisualizzazioneGiornaliera.Checked Then Al.Text = Dal.Text
        If CDate(Al.Text) < CDate(Dal.Text) Then
            MsgBox("Attenzione la data finale è precedente alla data iniziale!", MsgBoxStyle.Exclamation)
            Al.Text = Dal.Text
        End If
        Dim Comando As New OleDbCommand
        Dim Sql As String = "Select Indice, DataCompleta, Data, Ora, Durata, Riferimento, RagioneSociale, Descrizione, Annotazioni, ZonaDestinazione, Tipo FROM TabellaAppuntamenti WHERE "
        If TipoCalendario.Text = "Interventi" Then
            Sql &= " Tipo = 'Intervento' "
        Else
            Sql &= " (Tipo = 'Appuntamento' or Tipo = '' or isnull(Tipo)) "
        End If
        ' OleDb binds "?" parameters by position, so they must be added in the same order as the
        ' placeholders appear in Sql. The zone parameter comes last because its placeholder is
        ' added last.
        Sql &= " and Riferimento = ? "
        Comando.Parameters.AddWithValue("?", Riferimento.Text)
        Sql &= " and Data >= ? and Data <= ? "
        ' Data holds only the day, because Salva writes Ora.Date into it. A range ending on a
        ' given day at midnight therefore still includes every appointment of that day.
        Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Dal.Text)
        Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Al.Text)
        If TipoCalendario.Text = "Interventi" And ZonaDestinazione.Text <> "" Then
            Sql &= " and ZonaDestinazione = ? "
            Comando.Parameters.AddWithValue("?", ZonaDestinazione.Text)
        End If
        Sql &= " ORDER BY DataCompleta "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Appuntamenti")
        Griglia.DataSource = ds.Tables("Appuntamenti").DefaultView
        ' Indice stays in the grid, only hidden, because Griglia_CellClick reads it to know which
        ' row is being edited.
        For Each Nome As String In New String() {"Indice", "Data", "Ora", "Tipo"}
            Griglia.Columns(Nome).Visible = False
        Next
        Griglia.Columns("DataCompleta").HeaderText = "Data e ora"
        Griglia.Columns("DataCompleta").DefaultCellStyle.Format = "g"
        Griglia.Columns("DataCompleta").Width = 120
        Griglia.Columns("RagioneSociale").HeaderText = "Cliente"
        Griglia.Columns("Descrizione").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("ZonaDestinazione").HeaderText = "Zona"
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' An empty IndiceAppuntamento makes the next Salva insert a new row. The date of a new
    ''' appointment defaults to the first day of the period shown.
    ''' </summary>
    Sub PulisciCampi()
        IndiceAppuntamento.Text = ""
        DataAppuntamento.Text = Dal.Text
        OraAppuntamento.Text = ""
        Durata.Text = ""
        RagioneSociale.Text = ""
        Descrizione.Text = ""
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' Salva and Cancella are enabled only for "Appuntamenti", so intervention rows can be looked
    ''' at but not changed here. The zone filter is enabled only for "Interventi", the only case in
    ''' which CaricaAppuntamenti applies it.
    ''' </summary>
    Private Sub TipoCalendario_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoCalendario.SelectedIndexChanged
        ZonaDestinazione.Enabled = (TipoCalendario.Text = "Interventi")
        Salva.Enabled = (TipoCalendario.Text = "Appuntamenti")
        Cancella.Enabled = (TipoCalendario.Text = "Appuntamenti")
        CaricaAppuntamenti()
    End Sub

    Private Sub Riferimento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Riferimento.SelectedIndexChanged, ZonaDestinazione.SelectedIndexChanged
        CaricaAppuntamenti()
    End Sub

    Private Sub Visualizzazione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VisualizzazioneGiornaliera.CheckedChanged
        ' Switching views keeps the day in Dal. Switching to the weekly view moves the period to
        ' that day's week, Monday to Sunday.
        If IsDateCris(Dal.Text) Then ImpostaPeriodo(CDate(Dal.Text)) Else ImpostaPeriodo(Today)
        CaricaAppuntamenti()
    End Sub

    Private Sub Precedente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Precedente.Click
        ' The period moves back one day in the daily view and one week in the weekly view. The
        ' step is taken from Dal, which ImpostaPeriodo always fills with a date.
        ImpostaPeriodo(CDate(Dal.Text).AddDays(IIf(VisualizzazioneGiornaliera.Checked, -1, -7)))
        CaricaAppuntamenti()
    End Sub

    Private Sub Successivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Successivo.Click
        ImpostaPeriodo(CDate(Dal.Text).AddDays(IIf(VisualizzazioneGiornaliera.Checked, 1, 7)))
        CaricaAppuntamenti()
    End Sub

    Private Sub Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aggiorna.Click
        Dal.Text = ConvertiInData(Dal.Text)
        Al.Text = ConvertiInData(Al.Text)
        If IsDateCris(Dal.Text) = False Then
            MsgBox("Attenzione indicare una data iniziale valida!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' In the weekly view with a valid end date, the range typed by the user is kept as it is,
        ' not snapped to a week, and only the label is rebuilt. If the end date is not valid,
        ' neither branch runs, and CaricaAppuntamenti then sets Al equal to Dal.
        If Not VisualizzazioneGiornaliera.Checked And IsDateCris(Al.Text) Then
            LabelIntervalloSelezionato.Text = "Dal " & Format(CDate(Dal.Text), "dd MMMM yyyy") & " al " & Format(CDate(Al.Text), "dd MMMM yyyy")
        ElseIf VisualizzazioneGiornaliera.Checked Then
            ImpostaPeriodo(CDate(Dal.Text))
        End If
        CaricaAppuntamenti()
    End Sub

    Private Sub Griglia_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Griglia.CellClick
        ' Clicks on the header row arrive with RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim Riga As DataGridViewRow = Griglia.Rows(e.RowIndex)
        ' The hidden index decides between insert and update in Salva, and which row Cancella
        ' deletes.
        IndiceAppuntamento.Text = Testo(Riga.Cells("Indice").Value)
        ' When DataCompleta is null, the date and hour fields keep their previous values.
        If Not IsDBNull(Riga.Cells("DataCompleta").Value) Then
            DataAppuntamento.Text = CDate(Riga.Cells("DataCompleta").Value).ToShortDateString
            OraAppuntamento.Text = Format(CDate(Riga.Cells("DataCompleta").Value), "HH:mm")
        End If
        Durata.Text = Testo(Riga.Cells("Durata").Value)
        RagioneSociale.Text = Testo(Riga.Cells("RagioneSociale").Value)
        Descrizione.Text = Testo(Riga.Cells("Descrizione").Value)
    End Sub

    Private Sub Salva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Salva.Click
        DataAppuntamento.Text = ConvertiInData(DataAppuntamento.Text)
        If IsDateCris(DataAppuntamento.Text) = False Then
            MsgBox("Attenzione indicare la data dell'appuntamento!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Ora As Date
        ' An empty hour is saved as midnight: the text parsed is then the date followed by
        ' "00:00".
        If Date.TryParse(DataAppuntamento.Text & " " & IIf(OraAppuntamento.Text = "", "00:00", OraAppuntamento.Text), Ora) = False Then
            MsgBox("Attenzione l'ora indicata non è valida!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Riferimento.Text = "" Then
            MsgBox("Attenzione indicare il riferimento (di chi è l'appuntamento)!", MsgBoxStyle.Exclamation)
            Riferimento.Focus()
            Exit Sub
        End If
        Dim Comando As New OleDbCommand
        Comando.Connection = ConnessioneDB
        ' Val of an empty index is 0, which means a new row. An insert always stores Tipo as
        ' 'Appuntamento', while an update leaves Tipo untouched.
        If Val(IndiceAppuntamento.Text) = 0 Then
            Comando.CommandText = "INSERT INTO TabellaAppuntamenti (DataCompleta, Data, Ora, Durata, Riferimento, RagioneSociale, Descrizione, Tipo) VALUES (?, ?, ?, ?, ?, ?, ?, 'Appuntamento')"
        Else
            Comando.CommandText = "UPDATE TabellaAppuntamenti SET DataCompleta = ?, Data = ?, Ora = ?, Durata = ?, Riferimento = ?, RagioneSociale = ?, Descrizione = ? WHERE Indice = ?"
        End If
        ' Parameters follow the column order of both statements. The full date and hour go to
        ' DataCompleta and to Ora, and the day alone goes to Data, which the range filter
        ' compares.
        Comando.Parameters.Add("?", OleDbType.Date).Value = Ora
        Comando.Parameters.Add("?", OleDbType.Date).Value = Ora.Date
        Comando.Parameters.Add("?", OleDbType.Date).Value = Ora
        Comando.Parameters.AddWithValue("?", Durata.Text)
        Comando.Parameters.AddWithValue("?", Riferimento.Text)
        Comando.Parameters.AddWithValue("?", RagioneSociale.Text)
        Comando.Parameters.AddWithValue("?", Descrizione.Text)
        ' The index is added only for the UPDATE, last, to match its WHERE Indice = ? placeholder.
        If Val(IndiceAppuntamento.Text) <> 0 Then Comando.Parameters.AddWithValue("?", CInt(Val(IndiceAppuntamento.Text)))
        Comando.ExecuteNonQuery()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Appuntamento del " & Ora & " (" & Riferimento.Text & ")", False)
        End If
        F_PrimoAvvio.EseguiControlloPresenzaAppuntamentoOdiernoInActivated = True
        ' The references are reloaded so that a name used for the first time appears in the list.
        CaricaRiferimenti()
        CaricaAppuntamenti()
        PulisciCampi()
    End Sub

    Private Sub Nuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nuovo.Click
        PulisciCampi()
        DataAppuntamento.Focus()
    End Sub

    Private Sub Cancella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancella.Click
        If Val(IndiceAppuntamento.Text) = 0 Then
            MsgBox("Attenzione selezionare l'appuntamento da cancellare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Cancellare l'appuntamento selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The DELETE repeats the appointment Tipo condition, so an index that belongs to an
        ' intervention row deletes nothing.
        Dim Comando As New OleDbCommand("DELETE FROM TabellaAppuntamenti WHERE Indice = ? and (Tipo = 'Appuntamento' or Tipo = '' or isnull(Tipo))", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", CInt(Val(IndiceAppuntamento.Text)))
        Comando.ExecuteNonQuery()
        CaricaAppuntamenti()
        PulisciCampi()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        If g_Attivato = False Then
            MsgBox("Attenzione funzione non disponibile in modalità limitata!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The report to print is handed over in g_ReportStampa before the preview window is shown.
        g_ReportStampa = "StampaCalendarioAppuntamenti"
        F_AnteprimaDiStampa.Show()
    End Sub

    ''' <summary>A database or grid value as text: "" for Nothing and DBNull.</summary>
    Private Function Testo(ByVal Valore As Object) As String
        ' Nothing is checked before DBNull. Both grid cells and reader values pass through here.
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
