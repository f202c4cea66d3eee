Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the notice grid: first the new order lines, then the rows of TabellaRisultati for
    ''' the current user code in Indice order. Does nothing when the notices database file is
    ''' missing.
    ''' </summary>
    Sub AggiornaNotificheFE()
        Dim NewConnessioneDBFESollerix As New OleDb.OleDbConnection
        Dim NewComandoConnessioneDBFESollerix As New OleDb.OleDbCommand
        Dim I As Integer, Comando As String
        Dim TabellaArticoliTemp As OleDb.OleDbDataReader

        If File.Exists(g_PercorsoDBFESollerix) = False Then
            Exit Sub
        End If

        DimensionaGrigliaNotifiche()
        Try
        If NewConnessioneDBFESollerix.State = ConnectionState.Closed Then
            ' The Jet 4.0 provider exists only for 32-bit processes, so the program has to run as
            ' 32-bit to open this file.
            NewConnessioneDBFESollerix.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoDBFESollerix & ";Jet OLEDB:Database Password=DB_PASSWORD")
            NewConnessioneDBFESollerix.Open()
        End If

        ' Fills NotificheNSO, which the loop below copies, so it must run first. It uses its own
        ' connection to the orders database.
        AggiornaNotificheOrdiniNSO()

        For I = 0 To NotificheNSO.Items.Count - 1
            GrigliaNotificheFE.Rows.Add()
            GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).Cells(0).Value = NotificheNSO.Items(I)
            ' The match is case-sensitive, so it hits the count heading and not the buyer names,
            ' unless a name contains the same words.
            If GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).Cells(0).FormattedValue.ToString.Contains("ordini NSO") = True Then
                GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
                GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).DefaultCellStyle.ForeColor = Color.Green
            End If
        Next


        Comando = "Select * From TabellaRisultati Where CodiceUtente2C = ? ORDER BY Indice "

        NewComandoConnessioneDBFESollerix.CommandText = Comando
        ' OleDb parameters are bound by position, so the name only labels the ?; a Nothing user
        ' code is passed as an empty string.
        NewComandoConnessioneDBFESollerix.Parameters.AddWithValue("CodiceUtente2C", If(g_CodiceCliente2CSolution, ""))
        NewComandoConnessioneDBFESollerix.Connection = NewConnessioneDBFESollerix
        TabellaArticoliTemp = NewComandoConnessioneDBFESollerix.ExecuteReader

        If TabellaArticoliTemp.HasRows = True Then
            Do While TabellaArticoliTemp.Read
                GrigliaNotificheFE.Rows.Add()
                GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).Cells(0).Value = TabellaArticoliTemp("Descrizione")
                ' Markers are matched as case-sensitive substrings of the description; a row
                ' matching more than one takes the style set last.
                If GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).Cells(0).FormattedValue.ToString.Contains("Notifiche di Scarto in Sospeso") = True Then
                    GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
                    GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).DefaultCellStyle.ForeColor = Color.Maroon
                End If

                If GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).Cells(0).FormattedValue.ToString.Contains("Attesa di Esito da più di 30gg") = True Then
                    GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
                    GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).DefaultCellStyle.ForeColor = Color.FromArgb(192, 64, 0)
                End If

                If GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).Cells(0).FormattedValue.ToString.Contains("Nuove fatture elettroniche ...") = True Then
                    GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
                    GrigliaNotificheFE.Rows(GrigliaNotificheFE.RowCount - 1).DefaultCellStyle.ForeColor = Color.FromArgb(215, 172, 0)
                End If

            Loop
        End If

        TabellaArticoliTemp.Close()

        ' Sorting is disabled so the order built here stays: order lines first, then Indice order.
        GrigliaNotificheFE.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable

        GrigliaNotificheFE.Visible = True

        ' The grid only displays notices; together with the MouseUp and SelectionChanged handlers
        ' no row stays selected.
        GrigliaNotificheFE.ClearSelection()
        Finally
        If TabellaArticoliTemp IsNot Nothing AndAlso TabellaArticoliTemp.IsClosed = False Then
            TabellaArticoliTemp.Close()
        End If
        If NewConnessioneDBFESollerix.State = ConnectionState.Open Then
            NewConnessioneDBFESollerix.Close()
        End If
        End Try

    End Sub

    Private Sub GrigliaNotificheFE_MouseUp(sender As Object, e As MouseEventArgs) Handles GrigliaNotificheFE.MouseUp
        GrigliaNotificheFE.ClearSelection()
    End Sub

    Private Sub GrigliaNotificheFE_SelectionChanged(sender As Object, e As EventArgs) Handles GrigliaNotificheFE.SelectionChanged
        GrigliaNotificheFE.ClearSelection()
    End Sub

    ''' <summary>
    ''' Polls the shared ini file until StatoAggiornamento reads "Eseguito", then loads the notices
    ''' once and stops. Independently the timer stops after 30 ticks, so notices written later are
    ''' not shown until it is started again.
    ''' </summary>
    Private Sub TimerNotificheFE_Tick(sender As Object, e As EventArgs) Handles TimerNotificheFE.Tick
        If LeggiSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "StatoAggiornamento", "", False) = "Eseguito" Then
            AggiornaNotificheFE()
            TimerNotificheFE.Stop()
            TimerNotificheFE.Enabled = False

            If GrigliaNotificheFE.RowCount > 0 Then
                GroupBoxNotificheFE.Visible = True
                GroupBoxNotificheFE.SendToBack()
                ' With the first free position 3 the box goes to Y = 96 * 2 = 192.
                GroupBoxNotificheFE.Location = New Point(0, 96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1))

                If GroupBoxAvvisi.Visible = True Then
                    ' This runs only once per timer run, since the timer is stopped just above;
                    ' running it again would shift the box another 30 pixels.
                    GroupBoxIntestazioneNonConfigurata.Location = New Point(0, GroupBoxIntestazioneNonConfigurata.Location.Y + 30)
                End If

                ' Height is the form height minus 335 minus 100 per occupied position; a 900 pixel
                ' form with free position 2 gives 900 - 725 + 390 - 100 = 465.
                GroupBoxNotificheFE.Height = Me.Height - 725 + 390 - ((TrovaPrimaPosizioneLiberaGroupBox() - 1) * 100)
            Else
                GroupBoxNotificheFE.Visible = False
            End If
        End If

        ' Every tick counts toward the limit of 30, the successful one included.
        NumeroTentativiAggiornamentoNotifiche = NumeroTentativiAggiornamentoNotifiche + 1

        If NumeroTentativiAggiornamentoNotifiche >= 30 Then
            TimerNotificheFE.Stop()
            TimerNotificheFE.Enabled = False
        End If
    End Sub

    Private Sub SchedaInterventoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchedaInterventoToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        F_SchedaAssistenza.Show()
        F_SchedaAssistenza.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        ' The type is set after Show, so on first display the form's Load code runs before
        ' TipoSchedaAssistenza holds the new value.
        F_SchedaAssistenza.TipoSchedaAssistenza.Text = "Intervento Esterno"
    End Sub

    Private Sub SchedaRiparazioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchedaRiparazioneToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        F_SchedaAssistenza.Show()
        F_SchedaAssistenza.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        F_SchedaAssistenza.TipoSchedaAssistenza.Text = "Riparazione"
    End Sub

    Private Sub StoricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StoricoToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        F_ElencoInterventiRiparazioni.Show()
        F_ElencoInterventiRiparazioni.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ProgrammazioneInterventiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgrammazioneInterventiToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        F_InterventiProgrammati.Show()
        F_InterventiProgrammati.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks run in order: orders database present, no download already in progress, internet
    ''' reachable, service active for the partita IVA. The download form opens only when all pass.
    ''' </summary>
    Private Sub RicevutiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RicevutiToolStripMenuItem.Click
        If System.IO.File.Exists(g_PercorsoDBNSOSollerix) = False Then
            Exit Sub
        End If

        If F_AggiornamentoOrdiniNSOInCorso.Visible = True Then
            Exit Sub
        End If

        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Attenzione, connessione ad internet non presente, impossibile continuare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If OrdiniNSOAttivo() = False Then
            MsgBox("Servizio non attivo per la partita iva: " & g_PartitaIvaInseritaInConfigurazioni, MsgBoxStyle.Critical)
        Else
            ' An expired licence only adds a warning; the download form still opens.
            If g_Attivato = False Then
                'viene semplicemente aggiornato e segnalato il tempo scaduto
                MsgBox("Attenzione, dalla data di scadenza della licenza non verranno più scaricati gli ordini ricevuti.", MsgBoxStyle.Exclamation)
            End If
            F_AggiornamentoOrdiniNSOInCorso.Show()
        End If


    End Sub

    ''' <summary>
    ''' Lists into NotificheNSO the received orders for the current user code that are not yet in
    ''' TabellaOrdiniNSO, with a heading line first. Errors are skipped statement by statement, so a
    ''' failure leaves the list empty or partial instead of raising.
    ''' </summary>
    Sub AggiornaNotificheOrdiniNSO()
        On Error Resume Next

        Dim NewConnessioneDBNSOSollerix As New OleDb.OleDbConnection
        Dim NewComandoConnessioneDBNSOSollerix As New OleDb.OleDbCommand
        Dim I As Integer, Comando As String, TabellaTemp As OleDb.OleDbDataReader, OrdineEsistente As Boolean, NumeroNuoviOrdini As Integer

        If File.Exists(g_PercorsoDBNSOSollerix) = False Then
            Exit Sub
        End If

        ' The known orders must be loaded before the received ones are compared against them;
        ' after this call column 1 holds Id.
        AggiornaGrigliaOrdiniNSOTemp()

        NotificheNSO.Items.Clear()

        NumeroNuoviOrdini = 0

        If NewConnessioneDBNSOSollerix.State = ConnectionState.Closed Then
            NewConnessioneDBNSOSollerix.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoDBNSOSollerix & ";Jet OLEDB:Database Password=DB_PASSWORD")
            NewConnessioneDBNSOSollerix.Open()
        End If

        Comando = "Select * From TabellaOrdiniRicevuti Where CodiceUtente2C = ? ORDER BY DataOrdine DESC "

        NewComandoConnessioneDBNSOSollerix.CommandText = Comando
        NewComandoConnessioneDBNSOSollerix.Parameters.AddWithValue("CodiceUtente2C", If(g_CodiceCliente2CSolution, ""))
        NewComandoConnessioneDBNSOSollerix.Connection = NewConnessioneDBNSOSollerix
        TabellaTemp = NewComandoConnessioneDBNSOSollerix.ExecuteReader

        If TabellaTemp IsNot Nothing AndAlso TabellaTemp.HasRows = True Then
            Do While TabellaTemp.Read


                OrdineEsistente = False
                ' An order counts as new when its Id is not found in column 1 of
                ' GrigliaOrdiniNSOTemp; the scan is linear, so the cost grows with received orders
                ' times known orders.
                For I = 0 To GrigliaOrdiniNSOTemp.RowCount - 1
                    If GrigliaOrdiniNSOTemp.Rows(I).Cells(1).FormattedValue = TabellaTemp("Id") Then
                        OrdineEsistente = True
                        Exit For
                    End If
                Next

                If OrdineEsistente = False Then


                    ' Adding the heading lazily keeps the list empty when nothing is new, so the
                    ' notice grid then gets no order lines.
                    If NotificheNSO.Items.Count = 0 Then
                        NotificheNSO.Items.Add("Ordini NSO Ricevuti ...")
                    End If

                    NotificheNSO.Items.Add(TabellaTemp("MittenteAcquirente"))
                    NumeroNuoviOrdini = NumeroNuoviOrdini + 1


                End If

            Loop
        End If

        TabellaTemp.Close()

        ' The heading is only added together with a first new order, so whenever it exists the
        ' list holds at least two items and the heading is replaced by the count; with 3 new
        ' orders the list holds "3 Nuovi ordini NSO ricevuti ..." plus 3 buyer names.
        If NotificheNSO.Items.Count > 1 Then
            NotificheNSO.Items(0) = NumeroNuoviOrdini & " Nuovi ordini NSO ricevuti ..."
        End If

        If NewConnessioneDBNSOSollerix.State = ConnectionState.Open Then
            NewConnessioneDBNSOSollerix.Close()
        End If

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Reloads the known orders from TabellaOrdiniNSO (rows with Indice &gt; 0) through
    ''' ConnessioneDB into the hidden comparison grid, with exactly the columns Indice, Id and Stato
    ''' in that order.
    ''' </summary>
    Sub AggiornaGrigliaOrdiniNSOTemp()
        ' The data source is removed first, because ColumnCount can't be set while the grid is
        ' bound.
        GrigliaOrdiniNSOTemp.DataSource = Nothing
        GrigliaOrdiniNSOTemp.RowCount = 1
        GrigliaOrdiniNSOTemp.ColumnCount = 0

        GrigliaOrdiniNSOTemp.Refresh()

        ' With auto-generation off only the three columns below exist, which keeps Id at index 1
        ' as AggiornaNotificheOrdiniNSO expects.
        GrigliaOrdiniNSOTemp.AutoGenerateColumns = False

        Dim NewDataAdapter As OleDb.OleDbDataAdapter
        Dim NewDataSet As New System.Data.DataSet
        Dim Comando = "Select * From TabellaOrdiniNSO Where Indice > 0 "
        Dim TastoIndice As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim TastoID As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim TastoDescrizione As New System.Windows.Forms.DataGridViewTextBoxColumn

        Try
            NewDataAdapter = New OleDb.OleDbDataAdapter(Comando, ConnessioneDB)
            NewDataAdapter.Fill(NewDataSet, "TabellaOrdiniNSO")

            TastoIndice.DataPropertyName = "Indice"
            TastoIndice.HeaderText = "Indice"
            TastoIndice.Name = "Indice"

            TastoID.DataPropertyName = "Id"
            TastoID.HeaderText = "Id"
            TastoID.Name = "Id"

            TastoDescrizione.DataPropertyName = "Stato"
            TastoDescrizione.HeaderText = "Stato"
            TastoDescrizione.Name = "Stato"

            GrigliaOrdiniNSOTemp.Columns.Insert(0, TastoIndice)
            GrigliaOrdiniNSOTemp.Columns.Insert(1, TastoID)
            GrigliaOrdiniNSOTemp.Columns.Insert(2, TastoDescrizione)

            GrigliaOrdiniNSOTemp.DataSource = NewDataSet.Tables("TabellaOrdiniNSO").DefaultView

        Catch objError As Exception
            MessageBox.Show(objError.Message)
        Finally
        End Try
    End Sub

    Private Sub AttivaServizioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AttivaServizioToolStripMenuItem.Click
        ' A Nothing user code compares equal to "" in Visual Basic, so it is rejected here too.
        ' Both conditions are always evaluated, since Or does not short-circuit.
        If g_CodiceCliente2CSolution = "" Or g_Attivato = False Then
            MsgBox("Attenzione, per attivare il servizio di ricezione ordini NSO è necessario avere la licenza di Sollerix ed aver attivato il servizio di fatturazione elettronica.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' A non-empty result is used as the browser executable; otherwise the URL goes to the
        ' system's default handler.
        If ChromeInstallato() <> "" Then
            ' The partita IVA is escaped because it forms a path segment of the URL; Nothing
            ' becomes an empty segment.
            Process.Start(ChromeInstallato(), "https://www.vendor.example/acquisto/index/piva/" & Uri.EscapeDataString(If(g_PartitaIvaInseritaInConfigurazioni, "")) & "/cod/nso")
        Else
            Process.Start("https://www.vendor.example/acquisto/index/piva/" & Uri.EscapeDataString(If(g_PartitaIvaInseritaInConfigurazioni, "")) & "/cod/nso")
        End If
    End Sub

    Private Sub InformazioniSulServizioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformazioniSulServizioToolStripMenuItem.Click
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://www.vendor.example/it/nso")
        Else
            Process.Start("https://www.vendor.example/it/nso")
        End If
    End Sub

    ''' <summary>
    ''' Asks the online service whether order reception is active for the configured partita IVA by
    ''' posting {"PartitaIva": "&lt;value&gt;"} as JSON, and returns True only on a positive reply.
    ''' </summary>
    Function OrdiniNSOAttivo() As Boolean
        On Error GoTo Errore

        Dim request As System.Net.WebRequest
        Dim dataStream As System.IO.Stream
        Dim strJson As String
        Dim byteArray As Array

        request = System.Net.WebRequest.Create(If(Environment.GetEnvironmentVariable("SOLLERIX_NSO_URL"), "http://www.vendor.example/services/attivazionenso"))

        strJson = "{""PartitaIva"": """ & g_PartitaIvaInseritaInConfigurazioni & """}"

        byteArray = System.Text.Encoding.UTF8.GetBytes(strJson)

        request.ContentType = "application/json"

        request.Method = "POST"

        ' ContentLength must be set before GetRequestStream, and it is the UTF-8 byte count, which
        ' exceeds the character count when the value has accented letters.
        request.ContentLength = byteArray.Length

        dataStream = request.GetRequestStream()

        dataStream.Write(byteArray, 0, byteArray.Length)

        dataStream.Close()

        Dim response As System.Net.WebResponse = request.GetResponse()

        Dim responseStream As System.IO.Stream = response.GetResponseStream()

        Dim resp As String

        Using responseStream

            Dim reader As System.IO.StreamReader = New System.IO.StreamReader(responseStream)

            Dim responseFromServer As String = reader.ReadToEnd()

            resp = responseFromServer.ToString()

        End Using

        response.Close()

        ' The service counts as active only if the lowercased reply contains "status":true with no
        ' space after the colon; for example {"Status":true} gives True, while {"status": true} or
        ' {"status":"true"} gives False.
        If (LCase(resp).Contains("""status"":true")) = True Then
            OrdiniNSOAttivo = True
        Else
            OrdiniNSOAttivo = False
        End If

        On Error GoTo 0
        Exit Function

' Any failure, including no network, a refused connection or an HTTP error status, shows the
' message and reports the service as not active.
Errore:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Return False

    End Function

    Private Sub ManualeFatturazioneElettronicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManualeFatturazioneElettronicaToolStripMenuItem.Click
        ' Errors from Process.Start, such as no program able to open the link, are ignored.
        On Error Resume Next
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://www.vendor.example/manuale/FE/")
        Else
            Process.Start("https://www.vendor.example/manuale/FE/")
        End If
        On Error GoTo 0
    End Sub

    Private Sub StatisticheOrioraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatisticheOrioraToolStripMenuItem.Click
        F_OrioraStatistiche.Show()
    End Sub

    ''' <summary>
    ''' The label lies over its field as a placeholder: it shows only while the field is empty and
    ''' unfocused. The same four handlers repeat for Campo2, Campo3, Campo4, Codice and Descrizione.
    ''' </summary>
    Private Sub LabelCampo1_Click(sender As Object, e As EventArgs) Handles LabelCampo1.Click
        ' Nasconde LabelCampo1 e passa il focus sul campo di testo (nuovo giro)
        LabelCampo1.Visible = False
        Campo1.Focus()
    End Sub

    Private Sub Campo1_GotFocus(sender As Object, e As EventArgs) Handles Campo1.GotFocus
        LabelCampo1.Visible = False ' Nasconde LabelCampo1 se preme all'interno del campo di testo (nuovo giro)

        ' Se il campo di testo non è vuoto seleziona tutto il testo all'interno (nuovo giro)
        If Campo1.Text <> "" Then
            Campo1.SelectAll()
        End If
    End Sub

    Private Sub Campo1_LostFocus(sender As Object, e As EventArgs) Handles Campo1.LostFocus
        ' Se il campo di testo è vuoto mostra LabelCampo1, altrimenti la nasconde (nuovo giro)
        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' TextChanged also covers text set by code while the field is unfocused, such as the restore
    ''' in CaricaCampo1.
    ''' </summary>
    Private Sub Campo1_TextChanged(sender As Object, e As EventArgs) Handles Campo1.TextChanged
        ' Se il campo di testo è vuoto e l'utente non vi ha il focus mostra LabelCampo1, altrimenti la nasconde (nuovo giro)
        If Campo1.Text = "" And Campo1.Focused = False Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    Private Sub LabelCampo2_Click(sender As Object, e As EventArgs) Handles LabelCampo2.Click
        ' Nasconde LabelCampo2 e passa il focus sul campo di testo (nuovo giro)
        LabelCampo2.Visible = False
        Campo2.Focus()
    End Sub

    Private Sub Campo2_GotFocus(sender As Object, e As EventArgs) Handles Campo2.GotFocus
        LabelCampo2.Visible = False ' Nasconde LabelCampo2 se preme all'interno del campo di testo (nuovo giro)

        ' Se il campo di testo non è vuoto seleziona tutto il testo all'interno (nuovo giro)
        If Campo2.Text <> "" Then
            Campo2.SelectAll()
        End If
    End Sub

    Private Sub Campo2_LostFocus(sender As Object, e As EventArgs) Handles Campo2.LostFocus
        ' Se il campo di testo è vuoto mostra LabelCampo2, altrimenti la nasconde (nuovo giro)
        If Campo2.Text = "" Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    Private Sub Campo2_TextChanged(sender As Object, e As EventArgs) Handles Campo2.TextChanged
        ' Se il campo di testo è vuoto e l'utente non vi ha il focus mostra LabelCampo2, altrimenti la nasconde (nuovo giro)
        If Campo2.Text = "" And Campo2.Focused = False Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    Private Sub LabelCampo3_Click(sender As Object, e As EventArgs) Handles LabelCampo3.Click
        ' Nasconde LabelCampo3 e passa il focus sul campo di testo (nuovo giro)
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub

    Private Sub Campo3_GotFocus(sender As Object, e As EventArgs) Handles Campo3.GotFocus
        LabelCampo3.Visible = False ' Nasconde LabelCampo3 se preme all'interno del campo di testo (nuovo giro)

        ' Se il campo di testo non è vuoto seleziona tutto il testo all'interno (nuovo giro)
        If Campo3.Text <> "" Then
            Campo3.SelectAll()
        End If
    End Sub

    Private Sub Campo3_LostFocus(sender As Object, e As EventArgs) Handles Campo3.LostFocus
        ' Se il campo di testo è vuoto mostra LabelCampo3, altrimenti la nasconde (nuovo giro)
        If Campo3.Text = "" Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    Private Sub Campo3_TextChanged(sender As Object, e As EventArgs) Handles Campo3.TextChanged
        ' Se il campo di testo è vuoto e l'utente non vi ha il focus mostra LabelCampo3, altrimenti la nasconde (nuovo giro)
        If Campo3.Text = "" And Campo3.Focused = False Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    Private Sub LabelCampo4_Click(sender As Object, e As EventArgs) Handles LabelCampo4.Click
        ' Nasconde LabelCampo4 e passa il focus sul campo di testo (nuovo giro)
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub

    Private Sub Campo4_GotFocus(sender As Object, e As EventArgs) Handles Campo4.GotFocus
        LabelCampo4.Visible = False ' Nasconde LabelCampo4 se preme all'interno del campo di testo (nuovo giro)

        ' Se il campo di testo non è vuoto seleziona tutto il testo all'interno (nuovo giro)
        If Campo4.Text <> "" Then
            Campo4.SelectAll()
        End If
    End Sub

    Private Sub Campo4_LostFocus(sender As Object, e As EventArgs) Handles Campo4.LostFocus
        ' Se il campo di testo è vuoto mostra LabelCampo4, altrimenti la nasconde (nuovo giro)
        If Campo4.Text = "" Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    Private Sub Campo4_TextChanged(sender As Object, e As EventArgs) Handles Campo4.TextChanged
        ' Se il campo di testo è vuoto e l'utente non vi ha il focus mostra LabelCampo4, altrimenti la nasconde (nuovo giro)
        If Campo4.Text = "" And Campo4.Focused = False Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    Private Sub LabelCodice_Click(sender As Object, e As EventArgs) Handles LabelCodice.Click
        ' Nasconde LabelCodice e passa il focus sul campo di testo (nuovo giro)
        LabelCodice.Visible = False
        Codice.Focus()
    End Sub

    Private Sub Codice_GotFocus(sender As Object, e As EventArgs) Handles Codice.GotFocus
        LabelCodice.Visible = False ' Nasconde LabelCodice se preme all'interno del campo di testo (nuovo giro)

        ' Se il campo di testo non è vuoto seleziona tutto il testo all'interno (nuovo giro)
        If Codice.Text <> "" Then
            Codice.SelectAll()
        End If
    End Sub

    Private Sub Codice_LostFocus(sender As Object, e As EventArgs) Handles Codice.LostFocus
        ' Se il campo di testo è vuoto mostra LabelCodice, altrimenti la nasconde (nuovo giro)
        If Codice.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub Codice_TextChanged(sender As Object, e As EventArgs) Handles Codice.TextChanged
        ' Se il campo di testo è vuoto e l'utente non vi ha il focus mostra LabelCodice, altrimenti la nasconde (nuovo giro)
        If Codice.Text = "" And Codice.Focused = False Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub LabelDescrizione_Click(sender As Object, e As EventArgs) Handles LabelDescrizione.Click
        ' Nasconde LabelDescrizione e passa il focus sul campo di testo (nuovo giro)
        LabelDescrizione.Visible = False
        Descrizione.Focus()
    End Sub

    Private Sub Descrizione_GotFocus(sender As Object, e As EventArgs) Handles Descrizione.GotFocus
        LabelDescrizione.Visible = False ' Nasconde LabelDescrizione se preme all'interno del campo di testo (nuovo giro)

        ' Se il campo di testo non è vuoto seleziona tutto il testo all'interno (nuovo giro)
        If Descrizione.Text <> "" Then
            Descrizione.SelectAll()
        End If
    End Sub

    Private Sub Descrizione_LostFocus(sender As Object, e As EventArgs) Handles Descrizione.LostFocus
        ' Se il campo di testo è vuoto mostra LabelDescrizione, altrimenti la nasconde (nuovo giro)
        If Descrizione.Text = "" Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub

    Private Sub Descrizione_TextChanged(sender As Object, e As EventArgs) Handles Descrizione.TextChanged
        ' Se il campo di testo è vuoto e l'utente non vi ha il focus mostra LabelDescrizione, altrimenti la nasconde (nuovo giro)
        If Descrizione.Text = "" And Descrizione.Focused = False Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Character keys, Backspace included, are swallowed, so the text changes only by choosing a
    ''' list item or from code.
    ''' </summary>
    Private Sub Campo1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo1.KeyPress
        ' Disabilita la pressione di tutti i tasti all'interno del campo di testo (nuovo giro)
        e.Handled = True
    End Sub

    Private Sub Campo2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo2.KeyPress
        ' Disabilita la pressione di tutti i tasti all'interno del campo di testo (nuovo giro)
        e.Handled = True
    End Sub

    Private Sub Campo3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo3.KeyPress
        ' Disabilita la pressione di tutti i tasti all'interno del campo di testo (nuovo giro)
        e.Handled = True
    End Sub

    Private Sub Campo4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Campo4.KeyPress
        ' Disabilita la pressione di tutti i tasti all'interno del campo di testo (nuovo giro)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' All three search flags are saved on every click so the stored set always matches the current
    ''' check states; the same block repeats in the other two handlers. MouseUp fires only on mouse
    ''' clicks, so a change made with the keyboard is neither saved nor applied.
    ''' </summary>
    Private Sub CercaIniziali_MouseUp(sender As Object, e As MouseEventArgs) Handles CercaIniziali.MouseUp

        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaEsatta", ConvertiTrueFalse(CercaEsatta.Checked))
        AggiornareContenutiGroupBoxInfoAvvio = True
        ' The grid is emptied before reloading so the new results don't add to the old ones.
        GrigliaSottoScorta.RowCount = 0
        InserisciArticoliSottoScorta()

    End Sub

    Private Sub CercaInQualunqueParte_MouseUp(sender As Object, e As MouseEventArgs) Handles CercaInQualunqueParte.MouseUp

        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaEsatta", ConvertiTrueFalse(CercaEsatta.Checked))
        AggiornareContenutiGroupBoxInfoAvvio = True
        GrigliaSottoScorta.RowCount = 0
        InserisciArticoliSottoScorta()

    End Sub

    Private Sub CercaEsatta_MouseUp(sender As Object, e As MouseEventArgs) Handles CercaEsatta.MouseUp

        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaEsatta", ConvertiTrueFalse(CercaEsatta.Checked))
        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_PrimoAvvioSottoScorta_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        AggiornareContenutiGroupBoxInfoAvvio = True
        GrigliaSottoScorta.RowCount = 0
        InserisciArticoliSottoScorta()

    End Sub

    ''' <summary>
    ''' Carica Campo1 con lista di tutti i Campo1 nella tabella anagrafica articoli senza duplicazioni (nuovo giro)
    ''' </summary>
    Sub CaricaCampo1()
        ' Any error jumps to the end; if ConnessioneDB isn't open the list stays
        ' empty and the typed text is kept.
        On Error GoTo FineCaricamento

        Dim NewComandoConnessioneDB As New OleDb.OleDbCommand
        Dim TabellaTemp As OleDb.OleDbDataReader, Testo As String

        ' Salva momentaneamente il testo inserito all'interno di Campo1 ed elimina tutte le voci all'interno di Campo1
        Testo = Campo1.Text
        Campo1.Text = ""
        Campo1.Items.Clear()
        Campo1.Text = Testo

        ' GROUP BY yields each value once, sorted; NULL values are left out as well, since NULL <>
        ' '' is not true. g_Comando is shared and is overwritten here.
        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "

        NewComandoConnessioneDB.CommandText = g_Comando
        NewComandoConnessioneDB.Connection = ConnessioneDB

        TabellaTemp = NewComandoConnessioneDB.ExecuteReader

        If TabellaTemp.HasRows = True Then
            Do While TabellaTemp.Read

                Campo1.Items.Add(TabellaTemp("Campo1"))

            Loop
        End If

FineCaricamento:
        If TabellaTemp IsNot Nothing Then TabellaTemp.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Carica Campo2 con lista di tutti i Campo2 nella tabella anagrafica articoli senza duplicazioni (nuovo giro)
    ''' </summary>
    Sub CaricaCampo2()
        On Error GoTo FineCaricamento

        Dim NewComandoConnessioneDB As New OleDb.OleDbCommand
        Dim TabellaTemp As OleDb.OleDbDataReader, Testo As String

        Testo = Campo2.Text
        Campo2.Text = ""
        Campo2.Items.Clear()
        Campo2.Text = Testo

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "

        NewComandoConnessioneDB.CommandText = g_Comando
        NewComandoConnessioneDB.Connection = ConnessioneDB

        TabellaTemp = NewComandoConnessioneDB.ExecuteReader

        If TabellaTemp.HasRows = True Then
            Do While TabellaTemp.Read

                Campo2.Items.Add(TabellaTemp("Campo2"))

            Loop
        End If

FineCaricamento:
        If TabellaTemp IsNot Nothing Then TabellaTemp.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Carica Campo3 con lista di tutti i Campo3 nella tabella anagrafica articoli senza duplicazioni (nuovo giro)
    ''' </summary>
    Sub CaricaCampo3()
        On Error GoTo FineCaricamento

        Dim NewComandoConnessioneDB As New OleDb.OleDbCommand
        Dim TabellaTemp As OleDb.OleDbDataReader, Testo As String

        Testo = Campo3.Text
        Campo3.Text = ""
        Campo3.Items.Clear()
        Campo3.Text = Testo

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "

        NewComandoConnessioneDB.CommandText = g_Comando
        NewComandoConnessioneDB.Connection = ConnessioneDB

        TabellaTemp = NewComandoConnessioneDB.ExecuteReader

        If TabellaTemp.HasRows = True Then
            Do While TabellaTemp.Read

                Campo3.Items.Add(TabellaTemp("Campo3"))

            Loop
        End If

FineCaricamento:
        If TabellaTemp IsNot Nothing Then TabellaTemp.Close()

        On Error GoTo 0

    End Sub

End Class
