''' <summary>
''' Shows the purchased electronic-document packages for the configured VAT number and works out how
''' many documents remain. On load it checks the stored customer credentials against two web
''' services, opens a SQL Server connection kept in a field for the form's lifetime, fills the grid
''' with AggiornaGriglia, then calls CalcolaDocumentiResidui, which reads grid cells by the column
''' positions AggiornaGriglia creates. The remaining count is the sum of the active packages'
''' documents minus the invoices counted by FattureConservate2CSol and the value NumeroOrdiniNSO
''' returns for the same date range, and it is stored in g_DocumentiResidui2CSol.
''' FattureConservate2CSol reports failure through the ErroreFunzioneContatoreFatture2CSol field,
''' which CalcolaDocumentiResidui clears before the call and checks afterwards, closing the form if
''' it is set.
''' </summary>
Public Class F_ContatoreFE
    ''' <summary>
    ''' Opened at the end of Load, used by AggiornaGriglia's adapter, and closed in FormClosing.
    ''' </summary>
    Dim ConnessioneDBContatoreFE As New OleDb.OleDbConnection
    ''' <summary>
    ''' Cleared in Load and set True when CalcolaDocumentiResidui finishes, including its early exit
    ''' for an empty grid.
    ''' </summary>
    Public CalcoloDocumentiEffettuato As Boolean
    ''' <summary>
    ''' Credentials object sent to GetElectronicInvoices by FattureConservate2CSol, which fills in
    ''' its customer code and password on each call.
    ''' </summary>
    Dim Autentificazione As New com.welretec.Auth
    ''' <summary>
    ''' Set True by FattureConservate2CSol on any failure; CalcolaDocumentiResidui resets it before
    ''' use and zeroes every count when it is set.
    ''' </summary>
    Dim ErroreFunzioneContatoreFatture2CSol As Boolean

    Private Sub F_ContatoreFE_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ConnessioneDBContatoreFE.Close()
    End Sub

    Private Sub F_ContatoreFE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' This local has the same name as the field, so the authorization result in Load never
        ' reaches the field used by FattureConservate2CSol.
        Dim Autentificazione As New com.welretec.testfppa.Autorizzazione
        Dim VersioneWebServiceFE2Cs As String

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        On Error GoTo L0

        Me.Text = "Sollerix    -    Contatore FE"
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
            Case Else

        End Select
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        CalcoloDocumentiEffettuato = False

        ' The test endpoint is chosen only when running from that development output folder with
        ' the production flag off; every other case uses the production endpoint.
        If LCase(Application.StartupPath) = LCase("F:\SVILUPPO\Sollerix\Progetto\bin\Debug") And g_UtilizzaWebService2CSolProduzione = False Then
            SolutionDOC_Hub1.Url = "https://testfe.welretec.com/solutiondoc_hub.asmx"
        Else
            SolutionDOC_Hub1.Url = "https://hubfe.welretec.com/solutiondoc_hub.asmx"
        End If
        ' The service returns "0" on success; any other string is treated as an error text and
        ' shown to the user.
        VersioneWebServiceFE2Cs = SolutionDOC_Hub1.CheckClienteFatturaPA(g_CodiceCliente2CSolution, System.Text.Encoding.ASCII.GetBytes(g_PasswordCifrata2CSolution))
        If VersioneWebServiceFE2Cs <> "0" Then
            ' Clears the stored credentials before closing; Exit Sub is still needed because Close
            ' does not stop the rest of Load.
            g_CodiceCliente2CSolution = ""
            g_PasswordCifrata2CSolution = ""
            MsgBox(VersioneWebServiceFE2Cs, MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If

        Autentificazione = New com.welretec.testfppa.Autorizzazione
        If LCase(Application.StartupPath) = LCase("F:\SVILUPPO\Sollerix\Progetto\bin\Debug") And g_UtilizzaWebService2CSolProduzione = False Then
            FatturaPassivaPA1.Url = "https://testfppa.welretec.com/CustomerTest/FatturaPassivaPA.svc?wsdl"
        Else
            FatturaPassivaPA1.Url = "https://fppa.welretec.com/FatturaPassivaPA.svc?wsdl"
        End If
        Autentificazione = FatturaPassivaPA1.GetAutorizzazioni(g_CodiceCliente2CSolution, System.Text.Encoding.ASCII.GetBytes(g_PasswordCifrata2CSolution))
        ' Rank is the array's number of dimensions, not its length; if the array is Nothing,
        ' reading Rank raises an error that goes to L0.
        If Autentificazione.CodiciIpaAutorizzatiLettura.Rank = 0 Then
            g_CodiceCliente2CSolution = ""
            g_PasswordCifrata2CSolution = ""
            MsgBox("Errore accesso!", MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If

        ' Connects to the DBUtenti catalog on the main SQL server with a fixed login.
        ConnessioneDBContatoreFE.ConnectionString = "provider=sqloledb;Data Source=" & _
                  IPServerPrincipaleSQL & ";Initial Catalog=DBUtenti;" & _
                  "User Id=WFLG_FE;Password=PASSWORD_PLACEHOLDER;"
        ConnessioneDBContatoreFE.Open()

        ' The grid must be filled first, because CalcolaDocumentiResidui reads its rows by cell
        ' index.
        AggiornaGriglia()
        CalcolaDocumentiResidui()
        ' Buying is disabled when 100 or more documents remain, when that F_PrimoAvvio group box
        ' is visible, or when g_Attivato is False.
        If Val(DocumentiResidui.Text) >= 100 Or F_PrimoAvvio.GroupBoxRinnovoCodiceRimozionePubblicita.Visible = True Or g_Attivato = False Then
            Acquista.Enabled = False
        End If

        On Error GoTo 0

        Exit Sub
' Shows the error, zeroes the shared remaining count so no stale value is left, and closes the
' form.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        g_DocumentiResidui2CSol = 0
        Me.Close()
    End Sub

    Private Sub Griglia_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseUp
        ' Together with the SelectionChanged handler, keeps any row from ever staying selected.
        Griglia.ClearSelection()
    End Sub

    Private Sub Griglia_SelectionChanged(sender As Object, e As System.EventArgs) Handles Griglia.SelectionChanged
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch, with columns at fixed indices: 4 purchase date, 6 and 7
    ''' licence start and end, 8 validity text, 9 documents bought, 10 active flag.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim ArgomentoQuery As String

        Griglia.Visible = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        ' With auto-generation off, only the columns inserted below appear, so the indices used
        ' elsewhere stay fixed.
        Griglia.AutoGenerateColumns = False

        ArgomentoQuery = "Select * FROM PacchettiFE WHERE PartitaIva = ?" & " ORDER BY DataAcquisto "
        ArgomentoQuery = TraduciQueryPerSQL(ArgomentoQuery)

        Try
            Dim WorkSet As New DataSet
            Dim WorkAdapter As New OleDb.OleDbDataAdapter(ArgomentoQuery, ConnessioneDBContatoreFE)
            ' OleDb binds "?" placeholders by position, so the parameter name is ignored; the "" &
            ' turns a Nothing VAT number into an empty string.
            WorkAdapter.SelectCommand.Parameters.AddWithValue("@PartitaIva", "" & g_PartitaIvaInseritaInConfigurazioni)
            WorkAdapter.Fill(WorkSet, "PacchettiFE")

            Dim ColKey As New DataGridViewTextBoxColumn
            ColKey.DataPropertyName = "Indice"
            ColKey.HeaderText = "Indice"
            ColKey.Name = "Indice"
            ColKey.Width = 50

            Dim ColKey3 As New DataGridViewTextBoxColumn
            ColKey3.DataPropertyName = "IDOrdineAssociato"
            ColKey3.HeaderText = "ID Ordine"
            ColKey3.Name = "IDOrdineAssociato"

            Dim Colkey7 As New DataGridViewTextBoxColumn
            Colkey7.DataPropertyName = "PartitaIva"
            Colkey7.HeaderText = "PartitaIva"
            Colkey7.Name = "PartitaIva"

            Dim Col0 As New DataGridViewTextBoxColumn
            Col0.DataPropertyName = "CodiceLicenza"
            Col0.HeaderText = "CodiceLicenza"
            Col0.Name = "CodiceLicenza"

            Dim Col1 As New DataGridViewTextBoxColumn
            Col1.DataPropertyName = "DataAcquisto"
            Col1.HeaderText = "Data"
            Col1.Name = "DataAcquisto"
            Col1.Width = 80

            Dim Col11 As New DataGridViewTextBoxColumn
            Col11.DataPropertyName = "TipoAcquisto"
            Col11.HeaderText = "Tipo"
            Col11.Name = "TipoAcquisto"
            Col11.Width = 70
            Col11.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Col11.MinimumWidth = 70

            Dim ColDataInizio As New DataGridViewTextBoxColumn
            ColDataInizio.DataPropertyName = "DataInizioLicenza"
            ColDataInizio.HeaderText = "DataInizioLicenza"
            ColDataInizio.Name = "DataInizioLicenza"
            ColDataInizio.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColDataInizio.Width = 80

            Dim ColDataFine As New DataGridViewTextBoxColumn
            ColDataFine.DataPropertyName = "DataFineLicenza"
            ColDataFine.HeaderText = "DataFineLicenza"
            ColDataFine.Name = "DataFineLicenza"
            ColDataFine.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColDataFine.Width = 80

            ' Unbound column with no DataPropertyName; CalcolaDocumentiResidui writes "start -
            ' end" into it for each row.
            Dim Col3 As New DataGridViewTextBoxColumn
            Col3.HeaderText = "Validità licenza"
            Col3.Width = 150

            Dim Col2 As New DataGridViewTextBoxColumn
            Col2.DataPropertyName = "DocumentiAcquistati"
            Col2.HeaderText = "Doc."
            Col2.Name = "DocumentiAcquistati"
            Col2.Width = 50
            Col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Dim ColSnascosta As New DataGridViewCheckBoxColumn
            ColSnascosta.DataPropertyName = "Attivo"
            ColSnascosta.HeaderText = " "
            ColSnascosta.Name = "Attivo"
            ColSnascosta.Width = 30

            ' The insertion order sets the indices that the hiding code below and
            ' CalcolaDocumentiResidui depend on.
            Griglia.Columns.Insert(0, ColKey)
            Griglia.Columns.Insert(1, ColKey3)
            Griglia.Columns.Insert(2, Colkey7)
            Griglia.Columns.Insert(3, Col0)
            Griglia.Columns.Insert(4, Col1)
            Griglia.Columns.Insert(5, Col11)
            Griglia.Columns.Insert(6, ColDataInizio)
            Griglia.Columns.Insert(7, ColDataFine)
            Griglia.Columns.Insert(8, Col3)
            Griglia.Columns.Insert(9, Col2)
            Griglia.Columns.Insert(10, ColSnascosta)

            Griglia.DataSource = WorkSet.Tables("PacchettiFE").DefaultView

        Catch ex As Exception
            ' The error is only shown; the method continues and still runs the column setup below.
            MessageBox.Show(ex.Message)
        Finally

        End Try

        For i = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Hides the key, order, VAT, licence code, start, end and active columns, leaving Data,
        ' Tipo, Validità licenza and Doc. visible.
        Griglia.Columns(0).Visible = False
        Griglia.Columns(1).Visible = False
        Griglia.Columns(2).Visible = False
        Griglia.Columns(3).Visible = False
        Griglia.Columns(6).Visible = False
        Griglia.Columns(7).Visible = False
        Griglia.Columns(10).Visible = False

        ' Scrolls towards the newest packages: with 5 rows, the first displayed row becomes index
        ' 3.
        If Griglia.RowCount > 2 Then
            Griglia.FirstDisplayedScrollingRowIndex = Griglia.RowCount - 2
        End If
        Griglia.Visible = True
        Griglia.ClearSelection()
    End Sub

    Public Sub CalcolaDocumentiResidui()
        Dim DataFineStampa As String
        Dim Contatore As Integer
        Dim TotaleDocumenti As Integer
        Dim DataPiuVecchiaPresente As String

        ' The shared count is zeroed before any early exit, so an empty grid leaves it at 0.
        g_DocumentiResidui2CSol = 0
        DataPiuVecchiaPresente = ""
        If Griglia.RowCount = 0 Then
            CalcoloDocumentiEffettuato = True
            LabelIntervalloDiRiferimento.Text = ""
            Exit Sub
        End If

        ' The range end is the DataCerta value from DatiSoftware.ini in the shared folder when it
        ' reads as a date, otherwise today.
        If IsDateCris(LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "DataCerta", "", False)) Then
            DataFineStampa = DateValue(LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "DataCerta", "", False))
        Else
            DataFineStampa = Now.Date
        End If

        ' Contatore is still 0 here, so a single row always supplies its own purchase date,
        ' whether it is active or not.
        If Griglia.RowCount = 1 Then
            DataPiuVecchiaPresente = Griglia.Rows(Contatore).Cells(4).FormattedValue
        End If
        TotaleDocumenti = 0
        For Contatore = 0 To Griglia.RowCount - 1
            If Griglia.Rows(Contatore).Cells(10).Value = 1 Then
                ' The range start comes from the first active row: the licence end date of the row
                ' before it, or its own purchase date if it is row 0. Example: row 0 inactive, row
                ' 1 active gives row 0's end date.
                If DataPiuVecchiaPresente = "" Then
                    If Contatore > 0 Then
                        DataPiuVecchiaPresente = Griglia.Rows(Contatore - 1).Cells(7).FormattedValue
                    Else
                        DataPiuVecchiaPresente = Griglia.Rows(Contatore).Cells(4).FormattedValue
                    End If
                End If
                ' Val turns non-numeric text into 0, so a blank document count adds nothing.
                TotaleDocumenti = TotaleDocumenti + Val(Griglia.Rows(Contatore).Cells(9).FormattedValue)
                Griglia.Rows(Contatore).DefaultCellStyle.ForeColor = Color.Black
                Griglia.Rows(Contatore).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
                Griglia(9, Contatore).Style.ForeColor = Color.Green
                Griglia.Rows(Contatore).DefaultCellStyle.BackColor = Color.White
            Else
                Griglia.Rows(Contatore).DefaultCellStyle.ForeColor = Color.DarkGray
                Griglia.Rows(Contatore).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
                Griglia(9, Contatore).Style.ForeColor = Color.Gray
                Griglia.Rows(Contatore).DefaultCellStyle.BackColor = Color.FromArgb(248, 248, 248)
            End If
            Griglia.Rows(Contatore).Cells(8).Value = Griglia.Rows(Contatore).Cells(6).FormattedValue & " - " & Griglia.Rows(Contatore).Cells(7).FormattedValue
        Next
        Griglia.ClearSelection()

        ErroreFunzioneContatoreFatture2CSol = False
        If IsDateCris(DataPiuVecchiaPresente) Then
            ' Example: packages totalling 500, 120 invoices and 5 orders in the range give 375
            ' remaining and 125 used.
            g_DocumentiResidui2CSol = TotaleDocumenti - FattureConservate2CSol(DateValue(DataPiuVecchiaPresente), DateValue(DataFineStampa)) - NumeroOrdiniNSO(DateValue(DataPiuVecchiaPresente), DateValue(DataFineStampa))
        Else
            ' Without a valid start date no invoices are subtracted, only NumeroOrdiniNSO called
            ' with empty arguments.
            g_DocumentiResidui2CSol = TotaleDocumenti - NumeroOrdiniNSO("", "")
        End If
        If ErroreFunzioneContatoreFatture2CSol = False Then
            DocumentiResidui.Text = g_DocumentiResidui2CSol & " "
            DocumentiAccumulati.Text = TotaleDocumenti & " "
            DocumentiUtilizzati.Text = TotaleDocumenti - g_DocumentiResidui2CSol & " "
        Else
            g_DocumentiResidui2CSol = 0
            DocumentiResidui.Text = "0"
            DocumentiAccumulati.Text = "0"
            DocumentiUtilizzati.Text = "0"
        End If
        ' Shows the range used; on the error path this still runs before the form closes.
        LabelIntervalloDiRiferimento.Text = "Intervallo di riferimento per il calcolo: " & DataPiuVecchiaPresente & " - " & DataFineStampa
        CalcoloDocumentiEffettuato = True
        If ErroreFunzioneContatoreFatture2CSol = True Then
            Me.Close()
        End If
    End Sub

    Private Sub DocumentiResidui_TextChanged(sender As Object, e As System.EventArgs) Handles DocumentiResidui.TextChanged
        ' Zero or negative remaining documents are shown in dark red, any positive count in green.
        If Val(DocumentiResidui.Text) <= 0 Then
            DocumentiResidui.ForeColor = Color.FromArgb(192, 0, 0)
        Else
            DocumentiResidui.ForeColor = Color.Green
        End If
    End Sub

    Private Sub Acquista_EnabledChanged(sender As Object, e As System.EventArgs) Handles Acquista.EnabledChanged
        ' The button's picture and text colour follow its enabled state, which Load sets from the
        ' remaining count.
        If Acquista.Enabled = True Then
            Acquista.Image = ImmagineAcquista1.Image
            Acquista.ForeColor = Color.Black
        Else
            Acquista.Image = ImmagineAcquista0.Image
            Acquista.ForeColor = Color.White
        End If
    End Sub

    Private Sub Acquista_Click(sender As System.Object, e As System.EventArgs) Handles Acquista.Click
        ' When UtenteXPlainDaBloccare returns True, the purchase stops with a message before any
        ' confirmation is asked.
        If UtenteXPlainDaBloccare(g_CodiceCliente2CSolution) = True Then
            MsgBox("Utente non abilitato all'acquisto!" & Chr(10) & Chr(13) & "Contattare EvnoLin a info@assistenza.example", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Acquistare uno o più pacchetti di documenti aggiuntivi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' After AcquistaPacchettiFE returns, the form is disposed, not refreshed.
        AcquistaPacchettiFE()

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the invoices listed by GetElectronicInvoices plus those returned by GetFattureParam
    ''' for the same range; on any failure it returns 0 and sets
    ''' ErroreFunzioneContatoreFatture2CSol.
    ''' </summary>
    Public Function FattureConservate2CSol(ByVal DataInizio As Date, ByVal DataFine As Date) As Integer
        On Error GoTo L0

        Dim FattureTrovate As Integer
        Dim FattureGestionaleTrovate As Integer
        Dim FattureEmesseFE As Integer

        FattureTrovate = 0
        FattureGestionaleTrovate = 0
        FattureEmesseFE = 0

        Dim risposta As New com.welretec.ElectronicInvoiceResponse
        Dim filter = New com.welretec.ElectronicInvoiceFilter
        Dim RichiestaGetFatture As New com.welretec.testfppa.GetFattureRequest

        Autentificazione.CustomerCode = g_CodiceCliente2CSolution
        Autentificazione.Password = System.Text.Encoding.ASCII.GetBytes(g_PasswordCifrata2CSolution)
        ' Both services get range bounds converted by TrasformaDataPerFE2CSol, with "Inizio" for
        ' the start date and "Fine" for the end date.
        filter.DateStart = TrasformaDataPerFE2CSol(DataInizio, "Inizio")
        filter.DateEnd = TrasformaDataPerFE2CSol(DataFine, "Fine")
        filter.DataFullInvoices = True
        risposta = SolutionDOC_Hub1.GetElectronicInvoices(Autentificazione, filter)

        ' A non-empty ResultMessage means the request failed; the second service is then never
        ' called.
        If risposta.ResultMessage <> "" Then
            Me.Cursor = Cursors.Default
            FattureTrovate = 0
            ErroreFunzioneContatoreFatture2CSol = True
            MsgBox(risposta.ResultMessage, MsgBoxStyle.Critical)
            Return FattureTrovate
        End If
        FattureTrovate = risposta.ElectronicInvoices.Length


        RichiestaGetFatture = New com.welretec.testfppa.GetFattureRequest
        RichiestaGetFatture.DataInizio = TrasformaDataPerFE2CSol(DataInizio, "Inizio")
        ' Generated web-service proxies send optional value-type fields only when their matching
        ' Specified flag is True.
        RichiestaGetFatture.DataInizioSpecified = True
        RichiestaGetFatture.DataFine = TrasformaDataPerFE2CSol(DataFine, "Fine")
        RichiestaGetFatture.DataFineSpecified = True
        FattureEmesseFE = FatturaPassivaPA1.GetFattureParam(g_CodiceCliente2CSolution, System.Text.Encoding.ASCII.GetBytes(g_PasswordCifrata2CSolution), "", RichiestaGetFatture).Length

        FattureConservate2CSol = FattureTrovate + FattureEmesseFE
        On Error GoTo 0

        Exit Function
' Any runtime error in the function lands here and is reported the same way as a ResultMessage
' failure.
L0:
        Me.Cursor = Cursors.Default
        FattureTrovate = 0
        ErroreFunzioneContatoreFatture2CSol = True
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Return FattureTrovate
    End Function

    Private Sub InfoDocumentiUtilizzati_Click(sender As Object, e As EventArgs) Handles InfoDocumentiUtilizzati.Click
        ' Explains why the used count is larger than the invoices alone: NumeroOrdiniNSO is also
        ' subtracted in CalcolaDocumentiResidui.
        MsgBox("Attenzione, nei documenti utilizzati vengonno conteggiati anche gli ordini NSO ricevuti.", vbInformation)
    End Sub

End Class
