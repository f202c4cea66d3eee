' Manages a company vehicle's attachments and maintenance entries. The numeric value of Indice
' switches the form between create and edit mode and sets the vehicle's attachment folder.
' Attachments are counted and deleted in a local folder or on an FTP server, with their rows kept
' in TabellaAllegati and told apart by IndiceAssociato and a Tipo string. AggiornaGriglia rebuilds
' Griglia in a fixed column order that CalcolaDataUltimaRevisione reads by position. All queries
' share ConnessioneDB. The entry fields form an Enter-key chain ending at Imponibile, where Enter
' calls Inserisci_Click, and the date and numeric fields normalize their text when they lose
' focus.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Net
Imports System.IO


Partial Public Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    Private Sub Indice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indice.TextChanged
        ' Errors from any step are skipped and the remaining steps still run, so a failure in
        ' ResetCampi_Click does not stop the buttons and tab from being set.
        On Error Resume Next

        ' Val returns 0 for empty or non-numeric text, so "" or "abc" both put the form in create
        ' mode. In that mode the attachment, maintenance and tab areas are disabled because no
        ' vehicle key exists yet to link them to.
        If Val(Indice.Text) = 0 Then
            Salva.Text = "Crea"
            Cancella.Enabled = False
            Stampa.Enabled = False
            PercorsoAllegatiDocumento = ""
            Allegati.Enabled = False
            ResetCampi_Click("", AcceptButton)
            GroupBoxManutenzioni.Enabled = False

            TabControl1.Enabled = False
        Else
            Salva.Text = "Salva"
            Cancella.Enabled = True
            Stampa.Enabled = True


            ' The folder ends in the numeric key. For example, Indice "15" gives
            ' PercorsoAllegati\Automezzi Aziendali\15, which is the folder CancellaAllegati
            ' removes in the Access case.
            PercorsoAllegatiDocumento = PercorsoAllegati & "\" & "Automezzi Aziendali" & "\" & Val(Indice.Text)
            Allegati.Enabled = True
            GroupBoxManutenzioni.Enabled = True
            TabControl1.Enabled = True
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Scans Griglia by position: cell 4 is TipoManutenzione and cell 5 is Data, matching the
    ''' insert order in AggiornaGriglia. Each later matching row overwrites DataRiferimento. Because
    ''' the grid is ordered by Data, the value left after the loop comes from the last "Revisione"
    ''' row whose date passes IsDateCris.
    ''' </summary>
    Public Sub CalcolaDataUltimaRevisione()
        Dim appoggio As Integer
        Dim UltimaData As Date = Nothing
        Dim TrovataData As Boolean
        Dim DataRiferimento As Date = Nothing

        TrovataData = False
        For appoggio = 0 To Griglia.RowCount - 1
            If Griglia.Rows(appoggio).Cells(4).FormattedValue = "Revisione" Then
                If IsDateCris(Griglia.Rows(appoggio).Cells(5).FormattedValue) Then
                    DataRiferimento = DateValue(Griglia.Rows(appoggio).Cells(5).FormattedValue)
                    TrovataData = True
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Resets the button to its no-attachment look first, then switches to "Allegati (n)" with the
    ''' other image when the count is above zero. For example, 3 stored files show "Allegati (3)".
    ''' CancellaAllegati relies on the exact text "Allegati ..." to know there is nothing to delete.
    ''' </summary>
    Public Sub AggiornaLabelAllegati()
        Dim NumeroAllegatiPresenti As Integer = 0

        Allegati.Text = "Allegati ..."
        Allegati.Image = ImmagineAllegati1.Image

        NumeroAllegatiPresenti = ContaNumeroAllegati(Val(Indice.Text))
        If NumeroAllegatiPresenti > 0 Then
            Allegati.Text = "Allegati (" & NumeroAllegatiPresenti & ")"
            Allegati.Image = ImmagineAllegati.Image
        Else
            Allegati.Text = "Allegati ..."
            Allegati.Image = ImmagineAllegati1.Image
        End If
    End Sub

    Public Function ContaNumeroAllegati(ByVal IndiceDocumentoTMP As Long) As Integer
        Dim Tabella As OleDbDataReader
        Dim CmdApp As New OleDbCommand
        Dim Appoggio As String
        Dim Righe As Integer


        ' The count is taken for the record currently in Indice.Text, filtered to the vehicle Tipo
        ' so that maintenance attachments sharing the same numeric key are not counted.
        Appoggio = " select count(*) as SommaFile from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Automezzi Aziendali'"

        If g_ArchivioinCloud Then
            Appoggio = TraduciQueryPerSQL(Appoggio)
        End If
        CmdApp.CommandText = Appoggio
        CmdApp.Connection = ConnessioneDB
        Tabella = CmdApp.ExecuteReader
        ' count(*) returns one row, but the HasRows and DBNull branches still fall back to 0
        ' rather than fail.
        If Tabella.HasRows Then

            Tabella.Read()
            If Not IsDBNull(Tabella("SommaFile")) Then
                Righe = Tabella("SommaFile")
            Else
                Righe = 0
            End If
        Else
            Righe = 0
        End If
        ' The reader is closed before returning so that later commands on the shared ConnessioneDB
        ' are not blocked by an open reader.
        Tabella.Close()
        Return Righe
    End Function

    Private Sub AllegatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Allegati.Click
        ' Tells F_Allegati which Tipo it is working on. It must be set before ShowDialog, and the
        ' label is refreshed only after the modal dialog closes so that added or removed files are
        ' counted.
        g_ChiChiamaFinestraAllegati = "Automezzi Aziendali"

        F_Allegati.ShowDialog()
        AggiornaLabelAllegati()
    End Sub

    Public Sub CancellaAllegati()
        Dim Tabella As OleDbDataReader
        Dim SQLAppoggio As String
        Dim Cmd As OleDbCommand = New OleDbCommand
        Dim CmdApp As OleDbCommand = New OleDbCommand

        ' The label reads "Allegati ..." only when AggiornaLabelAllegati found no attachments, so
        ' nothing is deleted. This check works only if the label was refreshed for the current
        ' record.
        If Allegati.Text = "Allegati ..." Then
            Exit Sub
        End If

        'Devo cancellare innazitutto gli allegati fisici del record odierno, nelle cartelle di Windows
        'I file vanno sempre cancellati altrimenti si creano problemi in fase d'inserimento di un nuovo record. 
        'Infatti se al record nuovo si assegna un ID corrispondente ad un file esistente, se vengono inseriti nuovi allegati
        'vengono inseriti anceh i vecchi, indi per cui occorre pulire tutto.


        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                If Directory.Exists(PercorsoAllegatiDocumento) Then
                    Directory.Delete(PercorsoAllegatiDocumento, True) 'Va a cancellare la directory ricorsivamente e tutti i files e sottocartelle
                End If
            ' No files are removed for a local SQL Server. Only the TabellaAllegati rows below are
            ' deleted.
            Case "SQLServerLocale"

            Case "inCloud"
                ' In the cloud case, file names come from the Nome column. Each file is deleted
                ' first so that the folder is empty when RemoveDirectory is sent afterwards.
                SQLAppoggio = " select * from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Automezzi Aziendali'"
                SQLAppoggio = TraduciQueryPerSQL(SQLAppoggio)

                Cmd.CommandText = SQLAppoggio
                Cmd.Connection = ConnessioneDB
                Tabella = Cmd.ExecuteReader
                If Tabella.HasRows = True Then
                    While Tabella.Read()
                        DeleteFileFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Automezzi Aziendali/" & Val(Indice.Text) & "/" & Tabella("Nome"), UserFTP, PasswordFTP)
                    End While
                End If
                ' The reader is closed before the DELETE command below reuses ConnessioneDB.
                Tabella.Close()
                DeleteCartellaFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Automezzi Aziendali/" & Val(Indice.Text), UserFTP, PasswordFTP)
        End Select

        ' Runs for every value of g_TipoDatabaseUtilizzato, including ones not listed in the
        ' Select Case. The rows are removed even if an FTP delete failed quietly.
        g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Automezzi Aziendali'"
        CmdApp.CommandText = g_Comando
        CmdApp.Connection = ConnessioneDB
        CmdApp.ExecuteNonQuery()
        CmdApp.Dispose()
    End Sub


    ''' <summary>
    ''' Sends a single FTP DELETE using the given credentials. URI and web errors are caught and
    ''' ignored, so a missing file or a refused delete does not stop the caller's loop. Other
    ''' exception types still propagate. The response is closed in Finally whenever one was
    ''' obtained.
    ''' </summary>
    Public Sub DeleteFileFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)
        Dim ftpReq As FtpWebRequest = Nothing
        Dim ftpResp As FtpWebResponse = Nothing

        Try
            ftpReq = DirectCast(WebRequest.Create(URL), FtpWebRequest)
            ftpReq.Credentials = New NetworkCredential(bk, pw)
            'Specifico che il comando è DELETE
            ftpReq.Method = WebRequestMethods.Ftp.DeleteFile
            'OTTENGO UNA RISPOSTA  DAL SERVER
            ftpResp = DirectCast(ftpReq.GetResponse(), FtpWebResponse)
        Catch ex As UriFormatException
            'URL non valida
        Catch ex1 As WebException
            'Non posso cancellare se non ho i permessi
        Finally
            'Ricordo sempre di rilasciare le risorse
            If ftpResp IsNot Nothing Then
                ftpResp.Close()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Sends an FTP RemoveDirectory for the given URL. As with DeleteFileFTP, URI and web errors
    ''' are swallowed, so a non-empty or missing folder is silently left as is.
    ''' </summary>
    Public Sub DeleteCartellaFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)
        Dim ftpReq As FtpWebRequest = Nothing
        Dim ftpResp As FtpWebResponse = Nothing
        Try
            ftpReq = DirectCast(WebRequest.Create(URL), FtpWebRequest)
            ftpReq.Credentials = New NetworkCredential(bk, pw)
            'Impostazione del comando
            ftpReq.Method = WebRequestMethods.Ftp.RemoveDirectory
            'ottengo una risposta dal server
            ftpResp = DirectCast(ftpReq.GetResponse(), FtpWebResponse)
        Catch ex As UriFormatException
            'URL non valido
        Catch ex1 As WebException
            'Non posso cancellare senza permessi
        Finally
            'Ricordo sempre di rilasciare le risorse
            If ftpResp IsNot Nothing Then
                ftpResp.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Same sequence as CancellaAllegati, but keyed on IndiceManutenzione.Text and the
    ''' 'Manutenzione Automezzi Aziendali' Tipo, with the local folder taken from
    ''' PercorsoAllegatiManutenzione. It has no early exit, so it always runs the DELETE.
    ''' </summary>
    Public Sub CancellaAllegatiManutenzione()
        Dim Tabella As OleDbDataReader
        Dim SQLAppoggio As String
        Dim Cmd As OleDbCommand = New OleDbCommand
        Dim CmdApp As OleDbCommand = New OleDbCommand

        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                If Directory.Exists(PercorsoAllegatiManutenzione) Then
                    Directory.Delete(PercorsoAllegatiManutenzione, True) 'Va a cancellare la directory ricorsivamente e tutti i files e sottocartelle
                End If
            Case "SQLServerLocale"
            Case "inCloud"
                SQLAppoggio = " select * from TabellaAllegati where IndiceAssociato = " & Val(IndiceManutenzione.Text) & " and Tipo = 'Manutenzione Automezzi Aziendali'"
                SQLAppoggio = TraduciQueryPerSQL(SQLAppoggio)

                Cmd.CommandText = SQLAppoggio
                Cmd.Connection = ConnessioneDB
                Tabella = Cmd.ExecuteReader
                If Tabella.HasRows = True Then
                    While Tabella.Read()
                        DeleteFileFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Manutenzione Automezzi Aziendali/" & Val(IndiceManutenzione.Text) & "/" & Tabella("Nome"), UserFTP, PasswordFTP)
                    End While
                End If
                Tabella.Close()
                DeleteCartellaFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Manutenzione Automezzi Aziendali/" & Val(IndiceManutenzione.Text), UserFTP, PasswordFTP)
        End Select

        g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(IndiceManutenzione.Text) & " and Tipo = 'Manutenzione Automezzi Aziendali'"
        CmdApp.CommandText = g_Comando
        CmdApp.Connection = ConnessioneDB
        CmdApp.ExecuteNonQuery()
        CmdApp.Dispose()
    End Sub


    ''' <summary>
    ''' Rebuilds Griglia from scratch on each call: it clears the columns, queries the vehicle's
    ''' maintenance lines, recreates fourteen columns in a fixed order, binds the result, hides the
    ''' key columns and then runs the helpers that read the finished grid.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim LarghezzaWidth As Double = 0.8

        Griglia.Visible = False ''lo metto qui sennò il datasource setna la proprieta visibile = false se non ho righe
        Griglia.DataSource = Nothing


        'Pulizia griglia
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.AutoGenerateColumns = False

        ' Valorizzo la query di VisualizzaRighe
        Dim Query As String = "Select FIRST(TabellaRigheAutomezziAziendali.Indice) as Indice, FIRST(TabellaRigheAutomezziAziendali.IndiceAutomezzo) as IndiceAutomezzo, FIRST(TabellaRigheAutomezziAziendali.TipoManutenzione) as TipoManutenzione, FIRST(TabellaRigheAutomezziAziendali.Data) as Data, FIRST(TabellaRigheAutomezziAziendali.DescrizioneManutenzione) as DescrizioneManutenzione, FIRST(TabellaRigheAutomezziAziendali.Autofficina) as Autofficina, FIRST(TabellaRigheAutomezziAziendali.Km) as Km, FIRST(TabellaRigheAutomezziAziendali.DocumentoDiRiferimento) as DocumentoDiRiferimento, FIRST(TabellaRigheAutomezziAziendali.Litri) as Litri, FIRST(TabellaRigheAutomezziAziendali.Imponibile) as Imponibile, FIRST(TabellaAllegati.IndiceAssociato) as IndiceAssociato From TabellaRigheAutomezziAziendali LEFT OUTER JOIN TabellaAllegati ON TabellaAllegati.IndiceAssociato = TabellaRigheAutomezziAziendali.Indice Where IndiceAutomezzo = " & Val(Indice.Text) & " and TipoManutenzione <> 'Bollo' and TipoManutenzione <> 'Assicurazione' "

        ' The year filter applies only to years 1991 to 2049. For example, "2023" restricts the
        ' rows, while an empty or out-of-range year gives Val 0 or a value outside the range and
        ' shows all years.
        If Val(AnnoDiRiferimento.Text) > 1990 And Val(AnnoDiRiferimento.Text) < 2050 Then
            Query = Query & " and Year(TabellaRigheAutomezziAziendali.Data) = " & Val(AnnoDiRiferimento.Text) & " "
        End If
        Query = Query & " GROUP BY TabellaRigheAutomezziAziendali.Indice, TabellaRigheAutomezziAziendali.Data ORDER BY TabellaRigheAutomezziAziendali.Data "

        ' The query text is written in Access style and is passed through TraduciQueryPerSQL only
        ' when g_ArchivioinCloud is set.
        If g_ArchivioinCloud Then
            Query = TraduciQueryPerSQL(Query)
        End If


        ''' Carico la griglia
        Try
            Dim ds As DataSet = New DataSet
            Dim da As OleDbDataAdapter = New OleDbDataAdapter(Query, ConnessioneDB)
            da.Fill(ds, "TabellaRigheAutomezziAziendali")

            ' AutoGenerateColumns is off, so only these columns appear, each bound by
            ' DataPropertyName to a field of the query.
            Dim TestoColonna29 As New DataGridViewTextBoxColumn()
            TestoColonna29.DataPropertyName = "Indice"
            TestoColonna29.HeaderText = "Indice"
            TestoColonna29.Name = "Indice"


            Dim TestoColonna30 As New DataGridViewTextBoxColumn()
            TestoColonna30.DataPropertyName = "IndiceAutomezzo"
            TestoColonna30.HeaderText = "IndiceAutomezzo"
            TestoColonna30.Name = "IndiceAutomezzo"

            Dim TestoColonna32 As New DataGridViewButtonColumn

            ' With UseColumnTextForButtonValue set, every row's button shows the same "»" label
            ' instead of bound data.
            TestoColonna32.Text = "»"
            TestoColonna32.DefaultCellStyle.Font = New Drawing.Font("Verdana", 8, FontStyle.Regular) 'Qui viene rimpiccolito un po'
            TestoColonna32.DataPropertyName = ""
            TestoColonna32.UseColumnTextForButtonValue = True
            TestoColonna32.HeaderText = ""
            TestoColonna32.Name = ""
            TestoColonna32.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            TestoColonna32.Width = 20

            Dim ImmagineColonna As New DataGridViewImageColumn()
            ImmagineColonna.Image = ImmagineAllegato.Image
            ImmagineColonna.DataPropertyName = ""
            ImmagineColonna.HeaderText = ""
            ImmagineColonna.Name = ""
            ImmagineColonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ImmagineColonna.Width = 20

            Dim TestoColonna33 As New DataGridViewTextBoxColumn()
            TestoColonna33.DataPropertyName = "TipoManutenzione"
            TestoColonna33.HeaderText = "Tipo"
            TestoColonna33.Name = "TipoManutenzione"
            ' Column widths are taken from the entry controls of the same name. The small offsets
            ' are added so the grid columns line up under those fields.
            TestoColonna33.Width = TipoManutenzione.Width

            Dim TestoColonna31 As New DataGridViewTextBoxColumn()
            TestoColonna31.DataPropertyName = "Data"
            TestoColonna31.HeaderText = "Data"
            TestoColonna31.Name = "Data"
            ' Adding 0.8 to an Integer width and assigning the result back rounds it. For example,
            ' 100 + 0.8 = 100.8 becomes 101, so this acts as a +1 offset.
            TestoColonna31.Width = Data.Width + LarghezzaWidth

            Dim TestoColonna34 As New DataGridViewTextBoxColumn()
            TestoColonna34.DataPropertyName = "DescrizioneManutenzione"
            TestoColonna34.HeaderText = "Descrizione"
            TestoColonna34.Name = "DescrizioneManutenzione"
            TestoColonna34.Width = DescrizioneManutenzione.Width + 1

            Dim TestoColonna39 As New DataGridViewTextBoxColumn()
            TestoColonna39.DataPropertyName = "Autofficina"
            TestoColonna39.HeaderText = "Presso"
            TestoColonna39.Name = "Autofficina"
            TestoColonna39.Width = Autofficina.Width + 1

            Dim TestoColonna40 As New DataGridViewTextBoxColumn()
            TestoColonna40.DataPropertyName = "Km"
            TestoColonna40.HeaderText = "Km"
            TestoColonna40.Name = "Km"
            TestoColonna40.DefaultCellStyle.Format = Format("N0", "")
            TestoColonna40.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            TestoColonna40.Width = Km.Width + 1

            Dim TestoColonna35 As New DataGridViewTextBoxColumn()
            TestoColonna35.DataPropertyName = "DocumentoDiRiferimento"
            TestoColonna35.HeaderText = "Riferimento"
            TestoColonna35.Name = "DocumentoDiRiferimento"
            TestoColonna35.Width = DocumentoDiRiferimento.Width + 2

            Dim TestoColonna41 As New DataGridViewTextBoxColumn()
            TestoColonna41.DataPropertyName = "Litri"
            TestoColonna41.HeaderText = "Litri"
            TestoColonna41.Name = "Litri"
            TestoColonna41.DefaultCellStyle.BackColor = Color.WhiteSmoke
            TestoColonna41.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            TestoColonna41.Width = Litri.Width + 1

            Dim TestoColonna36 As New DataGridViewTextBoxColumn()
            TestoColonna36.DataPropertyName = "Imponibile"
            TestoColonna36.HeaderText = "Importo"
            TestoColonna36.Name = "Imponibile"
            TestoColonna36.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            TestoColonna36.DefaultCellStyle.Format = g_FormatoValuta
            TestoColonna36.DefaultCellStyle.Font = New Drawing.Font("Arial", 9, FontStyle.Bold)
            TestoColonna36.DefaultCellStyle.BackColor = Codice.BackColor
            TestoColonna36.Width = Imponibile.Width + 1

            Dim PulsanteColonna As New DataGridViewImageColumn()
            PulsanteColonna.Image = PulsantePerImmagine.Image
            PulsanteColonna.DataPropertyName = ""
            PulsanteColonna.HeaderText = ""
            PulsanteColonna.Name = ""
            PulsanteColonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            PulsanteColonna.Width = 30

            Dim TestoColonna42 As New DataGridViewTextBoxColumn()
            TestoColonna42.DataPropertyName = "IndiceAssociato"
            TestoColonna42.HeaderText = "IndiceAssociato"
            TestoColonna42.Name = "IndiceAssociato"
            TestoColonna42.Width = 200

            ' The insert order fixes the column indices used elsewhere: 0 Indice, 1
            ' IndiceAutomezzo, 4 TipoManutenzione, 5 Data and 13 IndiceAssociato. Changing the
            ' order breaks CalcolaDataUltimaRevisione and the hiding below.
            Griglia.Columns.Insert(0, TestoColonna29)
            Griglia.Columns.Insert(1, TestoColonna30)
            Griglia.Columns.Insert(2, TestoColonna32)
            Griglia.Columns.Insert(3, ImmagineColonna)
            Griglia.Columns.Insert(4, TestoColonna33)
            Griglia.Columns.Insert(5, TestoColonna31)
            Griglia.Columns.Insert(6, TestoColonna34)
            Griglia.Columns.Insert(7, TestoColonna39)
            Griglia.Columns.Insert(8, TestoColonna35)
            Griglia.Columns.Insert(9, TestoColonna40)
            Griglia.Columns.Insert(10, TestoColonna41)
            Griglia.Columns.Insert(11, TestoColonna36)
            Griglia.Columns.Insert(12, PulsanteColonna)
            Griglia.Columns.Insert(13, TestoColonna42)


            Griglia.DataSource = ds.Tables("TabellaRigheAutomezziAziendali").DefaultView

        Catch ex As Exception
            ' On failure, the message is shown and the grid is made visible again, then the method
            ' returns before the key columns are hidden and before the revision and attachment
            ' helpers run.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub
        Finally

        End Try

        ' Indice, IndiceAutomezzo and IndiceAssociato stay in the grid but hidden, so their values
        ' can still be read from row cells.
        Griglia.Columns(0).Visible = False
        Griglia.Columns(1).Visible = False
        Griglia.Columns(13).Visible = False


        ' Sorting is disabled on every column so the Data order from the query cannot be changed
        ' by clicking a header.
        For h As Integer = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(h).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Scrolls so the last rows are in view. For example, with 10 rows the first displayed row
        ' becomes index 8.
        If Griglia.RowCount > 2 Then
            Griglia.FirstDisplayedScrollingRowIndex = Griglia.RowCount - 2
        End If

        ' Runs after binding and after the column setup, since it reads the bound rows by column
        ' position.
        CalcolaDataUltimaRevisione()

        InserisciImmagineAllegato()
        Griglia.Visible = True
        Griglia.ClearSelection()
    End Sub


    Private Sub ResetCampi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCampi.Click
        PulisciCampiManutenzioni()
    End Sub


    Private Sub TipoManutenzione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TipoManutenzione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Data.Focus()
        End If

        ' Handled is True only for the Enter character (13), so Enter only moves focus and inserts
        ' nothing, while every other key is typed normally. The same pattern is used by each
        ' KeyPress handler below.
        e.Handled = Convert.ToInt32(e.KeyChar) = System.Windows.Forms.Keys.Enter
    End Sub
    Private Sub Data_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data.DoubleClick
        On Error Resume Next

        ' The current text is passed to F_Calendario through g_DataSelezionata and read back after
        ' the modal dialog closes. An empty result leaves the field unchanged.
        g_DataSelezionata = Data.Text

        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Data.Text = g_DataSelezionata
        End If

        On Error GoTo 0
    End Sub

    Private Sub Data_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data.GotFocus
        If Trim(Data.Text) = "" Then
            ' A blank field is prefilled with today's short date, and the whole text is selected
            ' so that typing replaces it.
            Data.Text = FormatDateTime(Now.Date, DateFormat.ShortDate)
        End If
        Data.SelectAll()
    End Sub

    Private Sub Data_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Data.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            DescrizioneManutenzione.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = System.Windows.Forms.Keys.Enter
    End Sub

    Private Sub Data_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.LostFocus
        ' After conversion, the field keeps only text that IsDateCris accepts as a date, otherwise
        ' it is emptied. The field therefore holds either a valid date or nothing.
        Data.Text = ConvertiInDataSenzaMsgbox((Data.Text))
        If Not IsDateCris(Data.Text) Then
            Data.Text = ""
        End If
    End Sub
    Private Sub DescrizioneManutenzione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneManutenzione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Autofficina.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = System.Windows.Forms.Keys.Enter
    End Sub
    Private Sub Autofficina_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Autofficina.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            DocumentoDiRiferimento.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = System.Windows.Forms.Keys.Enter
    End Sub

    Private Sub Km_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Km.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            ' The chain skips Litri when it is disabled and goes straight to Imponibile.
            If Litri.Enabled Then
                Litri.Focus()
            Else
                Imponibile.Focus()
            End If
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = System.Windows.Forms.Keys.Enter
    End Sub
    Private Sub Km_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Km.LostFocus
        ' Int drops the fraction and N0 adds the current culture's thousands grouping. For
        ' example, 12345.7 becomes 12345, shown as "12,345" or "12.345" depending on the culture.
        ' A value under 1, such as 0.5, becomes 0 and the field is cleared.
        Km.Text = Int(ConvertiInNumero(Km.Text)).ToString("N0", System.Globalization.CultureInfo.CurrentCulture)
        If Val(Km.Text) = 0 Then
            Km.Text = ""
        End If
    End Sub


    Private Sub Litri_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Litri.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Imponibile.Focus()
        End If
        If KeyAscii = 46 Or KeyAscii = 44 Then
            'Devo forzare l'inserimento della virgola solo se nella locazione contiene va bene sia il punto che la virgola quindi..
            e.KeyChar = ","
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = System.Windows.Forms.Keys.Enter
    End Sub
    Private Sub Litri_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Litri.LostFocus
        ' Math.Round to two decimals uses banker's rounding at midpoints. For example, 0.125
        ' becomes 0.12. A zero result leaves the field empty.
        Litri.Text = Math.Round(ConvertiInNumero(Litri.Text), 2)
        If ConvertiInNumero(Litri.Text) = 0 Then
            Litri.Text = ""
        End If

    End Sub

    Private Sub DocumentoDiRiferimento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DocumentoDiRiferimento.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Km.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = System.Windows.Forms.Keys.Enter
    End Sub

    Private Sub Imponibile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Imponibile.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then

            ' Enter on the last field of the chain submits the maintenance line by calling the
            ' insert handler directly, instead of moving focus.
            Inserisci_Click("", AcceptButton)

        End If



        If KeyAscii = 46 Or KeyAscii = 44 Then 'se il punto o la virgola
            'Devo forzare l'inserimento della virgola solo se nella locazione contiene va bene sia il punto che la virgola quindi..
            e.KeyChar = ","
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = System.Windows.Forms.Keys.Enter
    End Sub

    Private Sub Imponibile_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Imponibile.LostFocus
        ' The amount is formatted with g_DecimaliValuta decimals. When the formatted text converts
        ' to 0, the field is left empty.
        Imponibile.Text = FormatNumber(ConvertiInNumero(Imponibile.Text), g_DecimaliValuta)
        If ConvertiInNumero(Imponibile.Text) = 0 Then
            Imponibile.Text = ""
        End If
    End Sub

End Class
