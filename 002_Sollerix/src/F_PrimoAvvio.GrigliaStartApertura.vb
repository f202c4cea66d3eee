' Handles the start window's link grid, its saved size and its open, activate and close events,
' plus two helpers that total the stock value and check an expiry month.
' InserisciRigheStartScaricateInDB rebuilds TabellaLinkStart from the shared settings file and
' then calls AggiornaGrigliaStart, which reads the two label texts through TrovaNomiLabelStart and
' binds the filtered rows to GrigliaStart. Both AggiornaGrigliaStart and
' InserisciRigheStartScaricateInDB open and close ConnessioneDBLSollerix themselves, and
' TrovaNomiLabelStart runs only while that connection is open. The grid's columns are inserted at
' fixed positions 0 to 3, and the click handler and the column settings depend on those positions.
Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds up purchase price times quantity over the active articles only. It needs ConnessioneDB
    ''' to be open already, and it returns the sum formatted with g_DecimaliValuta decimals and a
    ''' euro sign.
    ''' </summary>
    Public Function CalcolaValoreMagazzino() As String

        Dim comando_select As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim riga_dati As OleDb.OleDbDataReader

        g_Comando = "Select sum(PrezzoAcquisto * qta) as SommaDiAcquisto from TabellaArticoli " _
             & "where ArticoloAttivo = 1 "

        comando_select.CommandText = g_Comando
        comando_select.Connection = ConnessioneDB

        riga_dati = comando_select.ExecuteReader()

        ' SUM over no matching rows still returns one row, holding NULL, so in practice the
        ' IsDBNull branch produces the zero result and the HasRows branch is a fallback.
        If riga_dati.HasRows Then
            riga_dati.Read()

            If Not IsDBNull(riga_dati("SommaDiAcquisto")) Then
                CalcolaValoreMagazzino = FormatNumber(riga_dati("SommaDiAcquisto"), g_DecimaliValuta) & " €"
            Else
                CalcolaValoreMagazzino = FormatNumber("0", g_DecimaliValuta) & " €"
            End If
        Else
            CalcolaValoreMagazzino = FormatNumber("0", g_DecimaliValuta) & " €"
        End If

        riga_dati.Close()

    End Function

    ''' <summary>
    ''' Treats the current month as still valid. With an expiry of 3/2024, a date in April 2024
    ''' returns True, any day of March 2024 returns False, and any month of 2023 returns True.
    ''' </summary>
    Public Function BolloRevisioneScaduta(ByVal MeseScadenza As Integer _
                                          , ByVal AnnoScadenza As Integer) As Boolean

        BolloRevisioneScaduta = False
        If AnnoScadenza < Now.Year Then
            BolloRevisioneScaduta = True
        ElseIf AnnoScadenza = Now.Year Then
            If MeseScadenza < Now.Month Then
                BolloRevisioneScaduta = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Clearing the selection on mouse up and on every selection change keeps the grid from ever
    ''' showing a highlighted row.
    ''' </summary>
    Private Sub GrigliaStart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaStart.MouseUp

        GrigliaStart.ClearSelection()

    End Sub

    Private Sub GrigliaStart_SelectionChanged(sender As Object, e As EventArgs) Handles GrigliaStart.SelectionChanged

        GrigliaStart.ClearSelection()

    End Sub

    ''' <summary>
    ''' Clicks are handled only on column 2, the underlined description. The address comes from the
    ''' hidden column 3 of the current row; ClearSelection leaves the current cell in place, so
    ''' CurrentRow still points at the clicked row.
    ''' </summary>
    Private Sub GrigliaStart_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaStart.CellContentClick

        ' Any failure while reading the cell or starting the browser process is ignored, and the
        ' click then simply does nothing.
        On Error Resume Next

        If e.ColumnIndex = 2 And Not Trim(GrigliaStart.Rows(Me.GrigliaStart.CurrentRow.Index).Cells(3).FormattedValue) = "" Then
            Dim indirizzo As Uri = Nothing
            ' Only absolute http or https addresses are opened. Other schemes or text that fails
            ' to parse as an address is skipped.
            If Uri.TryCreate(Trim(GrigliaStart.Rows(Me.GrigliaStart.CurrentRow.Index).Cells(3).FormattedValue), UriKind.Absolute, indirizzo) _
                AndAlso (indirizzo.Scheme = Uri.UriSchemeHttp OrElse indirizzo.Scheme = Uri.UriSchemeHttps) Then
                ' When ChromeInstallato returns a non-empty command prefix, the address is
                ' appended to it and run through Shell. Otherwise the system's default handler
                ' opens the address.
                If ChromeInstallato() <> "" Then
                    Shell(ChromeInstallato() & indirizzo.AbsoluteUri, AppWinStyle.MaximizedFocus)
                Else
                    Process.Start(indirizzo.AbsoluteUri)
                End If
            End If
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Reads the first row with Indice &gt; 0. The caller must have ConnessioneDBLSollerix open.
    ''' Returns "" when the table has no such row.
    ''' </summary>
    Public Function TrovaNomiLabelStart(ByVal NomeLabel As String) As String

        Dim c_comando As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim testo_comando As String
        Dim riga_dati As OleDb.OleDbDataReader
        Dim risultato As String = ""

        testo_comando = "Select * " _
      & "FROM TabellaLinkStart where Indice > 0 "

        c_comando.CommandText = testo_comando
        c_comando.Connection = ConnessioneDBLSollerix

        riga_dati = c_comando.ExecuteReader()

        ' Every row written by InserisciRigheStartScaricateInDB carries the same two label texts,
        ' so reading the first row is enough.
        If riga_dati.HasRows Then

            riga_dati.Read()
            risultato = riga_dati(NomeLabel)

        End If
        riga_dati.Close()

        TrovaNomiLabelStart = risultato

    End Function

    Public Sub AggiornaGrigliaStart()

        Dim adattatore As OleDb.OleDbDataAdapter
        Dim ds As Data.DataSet
        Dim c_comando As String

        ' Unbinding and resetting the counts removes the columns from the previous refresh before
        ' the four columns are inserted again.
        GrigliaStart.DataSource = Nothing
        GrigliaStart.RowCount = 1
        GrigliaStart.ColumnCount = 0
        GrigliaStart.AutoGenerateColumns = False

        ' The connection is opened before the label lookups because TrovaNomiLabelStart uses it
        ' without opening it.
        ConnessioneDBLSollerix.Open()

        Label1Start.Text = TrovaNomiLabelStart("Label1Start")
        Label2Start.Text = TrovaNomiLabelStart("Label2Start")

        c_comando = "Select * from TabellaLinkStart where Indice > 0 "

        ' The activated and free modes each show only the rows whose visibility flag for that mode
        ' is 1, in Indice order.
        If g_Attivato Then
            c_comando = c_comando & " and VisibileAttivati = 1 "
        Else
            c_comando = c_comando & " and VisibileGratis = 1 "
        End If

        c_comando = c_comando & "Order By Indice "

        Try
            ds = New Data.DataSet
            adattatore = New OleDb.OleDbDataAdapter(c_comando, ConnessioneDBLSollerix)
            adattatore.Fill(ds, "TabellaLinkStart")

            Dim ColumnIndiceLinkStart As New DataGridViewTextBoxColumn
            ColumnIndiceLinkStart.DataPropertyName = "Indice"
            ColumnIndiceLinkStart.HeaderText = "Indice"
            ColumnIndiceLinkStart.Name = "Indice"
            ColumnIndiceLinkStart.Width = 110

            Dim ColumnPallinoLinkStart As New DataGridViewImageColumn
            ColumnPallinoLinkStart.Image = Pallino.Image
            ColumnPallinoLinkStart.Width = 20

            ' ColumnDescrizioneLinkStart is a form-level field rather than a local, so it is
            ' reused on every refresh and is resized again at the end of this method.
            ColumnDescrizioneLinkStart.DataPropertyName = "Descrizione"
            ColumnDescrizioneLinkStart.HeaderText = "Descrizione"
            ColumnDescrizioneLinkStart.Name = "Descrizione"
            ColumnDescrizioneLinkStart.DefaultCellStyle.Font =
            New Font("Arial", 9, FontStyle.Underline)
            ColumnDescrizioneLinkStart.Width = 250

            Dim ColumnLinkStart As New DataGridViewTextBoxColumn
            ColumnLinkStart.DataPropertyName = "Link"
            ColumnLinkStart.HeaderText = "Link"
            ColumnLinkStart.Name = "Link"
            ColumnLinkStart.Width = 110

            GrigliaStart.Columns.Insert(0, ColumnIndiceLinkStart)
            GrigliaStart.Columns.Insert(1, ColumnPallinoLinkStart)
            GrigliaStart.Columns.Insert(2, ColumnDescrizioneLinkStart)
            ' The link colours are set once the column is in the grid: Mono's column needs its grid for them.
            ColumnDescrizioneLinkStart.ActiveLinkColor = Color.Red
            ColumnDescrizioneLinkStart.LinkColor = Color.FromArgb(1, 103, 186)
            ColumnDescrizioneLinkStart.VisitedLinkColor = Color.FromArgb(1, 103, 186)
            GrigliaStart.Columns.Insert(3, ColumnLinkStart)

            GrigliaStart.DataSource = ds.Tables("TabellaLinkStart").DefaultView

        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
            ConnessioneDBLSollerix.Close()
        End Try

        ' Only the image column and the description column stay visible. Index and link are kept
        ' hidden so that the click handler can read the address from column 3.
        GrigliaStart.Columns(0).Visible = False
        GrigliaStart.Columns(3).Visible = False
        GrigliaStart.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaStart.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaStart.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaStart.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable

        ' The row height grows as the row count shrinks. RowCount 3 gives case 0 and 33 pixels, 4
        ' rows give 29, 5 give 24, and 6 or any other count give 20. RowTemplate affects only rows
        ' created later, so the rows already bound keep their height until the caller resizes
        ' them.
        Select Case GrigliaStart.RowCount - 3
            Case 3
                GrigliaStart.RowTemplate.Height = 20
            Case 2
                GrigliaStart.RowTemplate.Height = 24
            Case 1
                GrigliaStart.RowTemplate.Height = 29
            Case 0
                GrigliaStart.RowTemplate.Height = 33
            Case Else
                GrigliaStart.RowTemplate.Height = 20
        End Select

        ' Subtracting 25 leaves room for the 20-pixel image column beside the description.
        ColumnDescrizioneLinkStart.Width = GrigliaStart.Width - 25

    End Sub

    ''' <summary>
    ''' Replaces all rows with Indice &gt; 0 by the rows stored under SezioneStart in the shared
    ''' settings file. Up to ten entries are read, and an entry with an empty TestoRiga is skipped.
    ''' </summary>
    Public Sub InserisciRigheStartScaricateInDB()

        Dim i As Integer
        Dim comando_InserimentoArticoli As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim Label1Start As String
        Dim Label2Start As String

        ConnessioneDBLSollerix.Open()

        g_Comando = "DELETE from TabellaLinkStart where indice > 0 "
        comando_InserimentoArticoli.CommandText = g_Comando
        comando_InserimentoArticoli.Connection = ConnessioneDBLSollerix

        comando_InserimentoArticoli.ExecuteNonQuery()
        comando_InserimentoArticoli.Dispose()

        Label1Start = LeggiSuIni(g_CartellaCondivisa & "\tortafen.ini", "SezioneStart", "Label1", "", False)
        Label2Start = LeggiSuIni(g_CartellaCondivisa & "\tortafen.ini", "SezioneStart", "Label2", "", False)

        ' Val turns a missing or empty visibility key into 0, so that row stays hidden in that
        ' mode.
        For i = 1 To 10
            If Not LeggiSuIni(g_CartellaCondivisa & "\tortafen.ini", "SezioneStart", "TestoRiga" & i, "", False) = "" Then
                g_Comando = "INSERT INTO TabellaLinkStart (Label1Start, Label2Start, Descrizione, Link, VisibileGratis, VisibileAttivati)"
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "'" & Replace(Label1Start, "'", "''") & "',"
                g_Comando = g_Comando & "'" & Replace(Label2Start, "'", "''") & "',"
                g_Comando = g_Comando & "'" & ConvertiInStringa(LeggiSuIni(g_CartellaCondivisa & "\tortafen.ini", "SezioneStart", "TestoRiga" & i, "", False)) & "',"
                g_Comando = g_Comando & "'" & ConvertiInStringa(LeggiSuIni(g_CartellaCondivisa & "\tortafen.ini", "SezioneStart", "LinkRiga" & i, "", False)) & "',"

                g_Comando = g_Comando & "" & Val(LeggiSuIni(g_CartellaCondivisa & "\tortafen.ini", "SezioneStart", "VisibileGratis" & i, "", False)) & ","
                g_Comando = g_Comando & "" & Val(LeggiSuIni(g_CartellaCondivisa & "\tortafen.ini", "SezioneStart", "VisibileAttivati" & i, "", False)) & ""
                g_Comando = g_Comando & ")"

                comando_InserimentoArticoli.CommandText = g_Comando
                comando_InserimentoArticoli.Connection = ConnessioneDBLSollerix

                comando_InserimentoArticoli.ExecuteNonQuery()
                comando_InserimentoArticoli.Dispose()

            End If

        Next i

        ConnessioneDBLSollerix.Close()

        ' After the refresh, the loop applies the RowTemplate height chosen by
        ' AggiornaGrigliaStart to the rows that already exist.
        AggiornaGrigliaStart()

        For i = 0 To GrigliaStart.RowCount - 1
            GrigliaStart.Rows(i).Height = GrigliaStart.RowTemplate.Height
        Next i

    End Sub

    Private Sub F_PrimoAvvio_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Call DisegnaForm()
    End Sub

    ''' <summary>
    ''' A normal-state window stores its width and height. A maximized window deletes the file, so
    ''' no stored size remains. Dir returns an empty string when the file does not exist.
    ''' </summary>
    Public Sub SalvaDimensioniForm()

        If Not Me.WindowState = FormWindowState.Maximized Then


            Call ScriviSuIni(g_CartellaCondivisa & "\ResizeFormIniziale.ini", "ResizeFormIniziale" _
                             , "FormAvvioWidth", Me.Width, False)
            Call ScriviSuIni(g_CartellaCondivisa & "\ResizeFormIniziale.ini", "ResizeFormIniziale" _
                             , "FormAvvioHeight", Me.Height, False)

            Exit Sub
        End If

        If Not Dir(g_CartellaCondivisa & "\ResizeFormIniziale.ini") = "" Then
            System.IO.File.Delete(g_CartellaCondivisa & "\ResizeFormIniziale.ini")
        End If

    End Sub

    ''' <summary>
    ''' Fills the main window when it opens: permissions, document menus, sections and their
    ''' grids, notice boxes, reseller area, today's appointments, and starts the timers. The
    ''' window size was already set by F_SelezioneUtente.CaricaDimensioniFormPrimoAvvio.
    ''' </summary>
    Private Sub F_PrimoAvvio_Load(sender As Object, e As EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Me.Text = "Sollerix " & g_Versione & "    -    " & g_DBNome & "    -    " & g_Utente
        ' The demo label is visible only when the program is not activated.
        LabelVersioneDemo.Visible = Not g_Attivato

        ' The administrator has no row in TabellaUtenti and bypasses the permissions.
        If g_Utente <> "Amministratore" Then SettaPermessiUtente()
        CaricaDocumentiInMenu()
        CaricaDocumentiIngressoInMenu()

        ' The sections grid builds the tab pages (AggiornaSituazioneSezioni), then every shown
        ' page is filled.
        DimensionaGrigliaSezioni()
        ' Setting this flag makes Activated reload the info boxes each time the window regains
        ' focus, for as long as the flag stays True.
        AggiornareContenutiGroupBoxInfoAvvio = True
        CaricaContenutiGroupBoxInfo()
        If PanelInfo.TabPages.Contains(TabPageAndamento) Then
            ValorizzaValoriAndamento()
            DimensionaGriglia()
            DimensionaGrigliaAnniMesi()
            CaricaGrigliaConfrontoAnniMesi()
            AggiornaGraficoConfrontoAnniMesi()
        End If

        AggiornaAreaDatiRivenditore()
        AggiornaSezioneInformazioniSoftwareRivenditore()
        If g_Attivato Then ScriviUltimaPartitaIvaAttivata()

        AggiornaSituazioneGroupBoxMenu()
        DisegnaForm()
        ControllaEsistenzaAppuntamentoOdierno()

        ' TimerNews reads the downloaded settings and applies the update/expiry check once.
        TimerNews.Enabled = True
        TimerWF.Enabled = True
        If g_ArchivioinCloud And Not g_ArchivioSQLLocale Then
            TimerConnessioneDBCloudAttiva.Enabled = True
            ' An empty cloud archive gets the hint to import the local data.
            If DatabaseinCloudVuoto() Then TimerTooltipCloud.Enabled = True
        End If
        ' The welcome window is shown once per archive.
        If LeggiVarString("F_PrimoAvvio_BenvenutoVisualizzato") <> "si" Then
            ScriviVarString("F_PrimoAvvio_BenvenutoVisualizzato", "si")
            TimerFormBenvenuto.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Coming back from another window refreshes what that window asked for through the flags.
    ''' </summary>
    Private Sub F_PrimoAvvio_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Each flag below is a one-shot request: it is reset before its refresh runs, so the
        ' refresh happens once per request. The info-box flag is not reset here.
        If NonEseguireActivatePerAzzeramentoArchivio Then Exit Sub

        If EseguiAggiornaSituazioneGroupBoxMenuInActivated Then
            EseguiAggiornaSituazioneGroupBoxMenuInActivated = False
            AggiornaSituazioneGroupBoxMenu()
        End If
        If EseguiControlloPresenzaAppuntamentoOdiernoInActivated Then
            EseguiControlloPresenzaAppuntamentoOdiernoInActivated = False
            ControllaEsistenzaAppuntamentoOdierno()
        End If
        If AggiornareContenutiGroupBoxInfoAvvio Then
            CaricaContenutiGroupBoxInfo()
        End If
    End Sub

    ''' <summary>
    ''' The window closes only through the session-ending paths, which set
    ''' g_PuoiChiudereFormPrimoAvvio. The X button ends the session like "Termina sessione".
    ''' </summary>
    Private Sub F_PrimoAvvio_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The size is saved on every close attempt, including the ones that are cancelled below.
        SalvaDimensioniForm()
        If g_PuoiChiudereFormPrimoAvvio Then Exit Sub

        e.Cancel = True
        ' CliccatoSuX guards against re-entry. When the session-ending path closes the window,
        ' FormClosing runs again, and a second X click while the first is still pending is ignored
        ' rather than starting TerminaSessione again.
        If CliccatoSuX Then Exit Sub
        CliccatoSuX = True
        TerminaSessione_Click(Me, EventArgs.Empty)
    End Sub

End Class
