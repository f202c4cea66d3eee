Imports System.IO

''' <summary>
''' The e-invoice service window (also called F_InviaFatturaXMLzalvoVo by older callers). What it
''' does depends on g_ChiChiamaFormInvio, set by the caller before Show:
''' "Invio" sends g_NomeFileFatturaElettronicaPADaEsportare through the hub and closes;
''' "Contatore" opens the counter F_ContatoreFE; "Inviate" lists the invoices sent and "Ricevute" the
''' received ones (which can be imported) as DBFE.mdb holds them; "IlPortaleDelCommercialista" lists
''' the invoices sent through the hub and "UploadDocumenti" those the hub keeps in conservation.
''' </summary>
Public Class F_InviaFatturaXML2CSolution

    ''' <summary>Result of the last "Invio": True only when the hub accepted the file.</summary>
    Public InvioFEAvvenutoConSuccesso As Boolean

    ''' <summary>File contents of the rows shown, by row, for viewing and importing.</summary>
    Private FileRighe As New List(Of Byte())
    Private NomiFileRighe As New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Uploads one invoice file to the hub with the company's FE credentials. Returns "" when the
    ''' hub accepted it (IdHub then holds its id), else the reason of the refusal or of the failure.
    ''' </summary>
    Public Shared Function InviaFileAlloSdi(ByVal NomeFileTMP As String, ByRef IdHub As String) As String
        Dim Hub As New com.welretec.SolutionDOC_Hub()
        Dim Risposta As com.welretec.SendInvoiceResponse
        IdHub = ""
        Try
            Hub.Credentials = Nothing
            Hub.UseDefaultCredentials = False
            Risposta = Hub.SendElectronicInvoice(Autenticazione(), Path.GetFileName(NomeFileTMP), File.ReadAllBytes(NomeFileTMP))
        Catch ex As Exception
            Return ex.Message
        End Try
        If Risposta Is Nothing Then Return "Nessuna risposta dal servizio."
        If Trim(Risposta.ResultMessage & "") <> "" Then Return Risposta.ResultMessage
        IdHub = Risposta.Id & ""
        Return ""
    End Function

    ''' <summary>The credentials of every hub call: the stored customer code and encrypted password.</summary>
    Private Shared Function Autenticazione() As com.welretec.Auth
        Dim Auth As New com.welretec.Auth()
        Auth.CustomerCode = g_CodiceCliente2CSolution & ""
        Auth.Password = System.Text.Encoding.ASCII.GetBytes(g_PasswordCifrata2CSolution & "")
        Return Auth
    End Function

    Private Sub F_InviaFatturaXML2CSolution_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        InvioFEAvvenutoConSuccesso = False
        Visualizza.Visible = False
        Importa.Visible = False
        Select Case g_ChiChiamaFormInvio
            Case "Inviate", "IlPortaleDelCommercialista"
                LabelTitolo.Text = "Fatture elettroniche inviate (ultimi 12 mesi)"
                Visualizza.Visible = True
            Case "Ricevute"
                LabelTitolo.Text = "Fatture elettroniche ricevute (ultimi 12 mesi)"
                Visualizza.Visible = True
                Importa.Visible = True
            Case "UploadDocumenti"
                LabelTitolo.Text = "Documenti in conservazione (fatture inviate, ultimi 12 mesi)"
                Visualizza.Visible = True
            Case Else
                LabelTitolo.Text = "Fatturazione elettronica"
        End Select
    End Sub

    Private Sub F_InviaFatturaXML2CSolution_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Select Case g_ChiChiamaFormInvio
            Case "Invio"
                Dim IdHub As String = ""
                Dim Esito As String
                Cursor = Cursors.WaitCursor
                Esito = InviaFileAlloSdi(g_NomeFileFatturaElettronicaPADaEsportare, IdHub)
                Cursor = Cursors.Default
                If Esito = "" Then
                    InvioFEAvvenutoConSuccesso = True
                    MsgBox("Fattura inviata (Id " & IdHub & ").", MsgBoxStyle.Information)
                Else
                    MsgBox("Invio non riuscito:" & vbCrLf & Esito, MsgBoxStyle.Critical)
                End If
                Me.Close()
            Case "Contatore"
                F_ContatoreFE.Close()
                F_ContatoreFE.Show()
                Me.Close()
            Case Else
                AggiornaElenco()
        End Select
    End Sub

    ''' <summary>
    ''' Fills the grid. "Inviate" and "Ricevute", which F_AggiornamentoFEInCorso opens once DBFE.mdb is
    ''' free, show the local situation that AggiornaSituazioneLocaleFE.exe keeps there; the other modes
    ''' list the sent invoices the hub holds.
    ''' </summary>
    Public Sub AggiornaElenco()
        Dim Tabella As New DataTable
        Dim Errore As String = ""
        FileRighe.Clear()
        NomiFileRighe.Clear()
        Cursor = Cursors.WaitCursor
        Try
            If g_ChiChiamaFormInvio = "Inviate" Or g_ChiChiamaFormInvio = "Ricevute" Then
                ElencoLocale(Tabella)
            Else
                Errore = ElencoDalHub(Tabella, FileRighe, NomiFileRighe)
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Servizio di fatturazione elettronica non raggiungibile:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        If Errore <> "" Then
            Cursor = Cursors.Default
            MsgBox(Errore, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Griglia.DataSource = Tabella
        Griglia.ClearSelection()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The account's rows of DBFE.mdb, newest first: TabellaFERicevute in "Ricevute", else
    ''' TabellaFEInviate. Their files are taken from the hub when a row is viewed or imported.
    ''' </summary>
    Private Sub ElencoLocale(ByVal Tabella As DataTable)
        Dim Sql As String
        If g_ChiChiamaFormInvio = "Ricevute" Then
            Sql = "SELECT IdSdi AS [Identificativo SdI], NomeFile AS [Nome file], DataSdi AS [Data ricezione], RagioneSociale AS Mittente, NumeroDocumento AS Numero, DataDocumento AS [Data documento] FROM TabellaFERicevute WHERE CodiceUtente2C = ? ORDER BY DataSdi DESC"
        Else
            Sql = "SELECT Id2CSol AS Id, IdSdi AS [Identificativo SdI], NomeFileOriginaleFatturaPA AS [Nome file], DataSdi AS [Data invio], Esito AS Stato, MessaggioEsito AS Messaggio, AnagraficaDestinatario AS Destinatario, NumeroDocumento AS Numero, DataDocumento AS [Data documento] FROM TabellaFEInviate WHERE CodiceUtente2C = ? ORDER BY DataSdi DESC"
        End If
        Dim Connessione As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoDBFESollerix & ";Jet OLEDB:Database Password=DB_PASSWORD")
        Try
            Dim Comando As New OleDbCommand(Sql, Connessione)
            Comando.Parameters.AddWithValue("CodiceUtente2C", g_CodiceCliente2CSolution & "")
            Dim Adattatore As New OleDbDataAdapter(Comando)
            Adattatore.Fill(Tabella)
        Finally
            Connessione.Close()
        End Try
        For Each Riga As DataRow In Tabella.Rows
            FileRighe.Add(Nothing)
            NomiFileRighe.Add(Riga("Nome file") & "")
        Next
    End Sub

    ''' <summary>
    ''' The invoices the hub holds for the account in the last 12 months, with their files: received
    ''' ones in "Ricevute", else sent ones. Returns "" or the hub's refusal.
    ''' </summary>
    Private Function ElencoDalHub(ByVal Tabella As DataTable, ByVal Files As List(Of Byte()), ByVal Nomi As List(Of String)) As String
        If g_ChiChiamaFormInvio = "Ricevute" Then
            Dim Servizio As New com.welretec.testfppa.FatturaPassivaPA()
            Dim Richiesta As New com.welretec.testfppa.GetFattureRequest()
            Richiesta.DataInizio = Today.AddYears(-1)
            Richiesta.DataInizioSpecified = True
            Richiesta.DataFine = Today.AddDays(1).AddSeconds(-1)
            Richiesta.DataFineSpecified = True
            Dim Fatture() As com.welretec.testfppa.Fattura = Servizio.GetFattureParam(g_CodiceCliente2CSolution & "", System.Text.Encoding.ASCII.GetBytes(g_PasswordCifrata2CSolution & ""), "", Richiesta)
            Tabella.Columns.Add("Identificativo SdI")
            Tabella.Columns.Add("Nome file")
            Tabella.Columns.Add("Data ricezione")
            If Fatture IsNot Nothing Then
                For Each Fattura In Fatture
                    Tabella.Rows.Add(Fattura.IdentificativoSdi, Fattura.NomeFile, Fattura.DataRicezione)
                    Files.Add(Fattura.File)
                    Nomi.Add(Fattura.NomeFile)
                Next
            End If
        Else
            Dim Hub As New com.welretec.SolutionDOC_Hub()
            Dim Filtro As New com.welretec.ElectronicInvoiceFilter()
            Filtro.DateStart = Format(Today.AddYears(-1), "yyyy-MM-dd") & "T00:00:00"
            Filtro.DateEnd = Format(Today, "yyyy-MM-dd") & "T23:59:59"
            Filtro.DataFullInvoices = True
            Dim Risposta As com.welretec.ElectronicInvoiceResponse = Hub.GetElectronicInvoices(Autenticazione(), Filtro)
            If Trim(Risposta.ResultMessage & "") <> "" Then Return Risposta.ResultMessage
            Tabella.Columns.Add("Id")
            Tabella.Columns.Add("Identificativo SdI")
            Tabella.Columns.Add("Nome file")
            Tabella.Columns.Add("Data invio", GetType(Date))
            Tabella.Columns.Add("Stato")
            Tabella.Columns.Add("Messaggio")
            If Risposta.ElectronicInvoices IsNot Nothing Then
                For Each Fattura In Risposta.ElectronicInvoices
                    Tabella.Rows.Add(Fattura.Id, Fattura.IdSdi, Fattura.FileName, Fattura.DateSend, Fattura.State, Fattura.StateMessage)
                    Files.Add(Fattura.File)
                    Nomi.Add(Fattura.FileName)
                Next
            End If
        End If
        Return ""
    End Function

    ''' <summary>Writes the file of the selected row to the temporary folder and returns its path ("" if none).</summary>
    Private Function FileRigaSelezionata() As String
        If Griglia.CurrentRow Is Nothing Then Return ""
        Dim Riga As Integer = Griglia.CurrentRow.Index
        If Riga < 0 Or Riga >= FileRighe.Count Then Return ""
        ' A row of DBFE.mdb: its file is the one the hub holds under the same name.
        If FileRighe(Riga) Is Nothing Then
            Dim Files As New List(Of Byte()), Nomi As New List(Of String)
            Try
                ElencoDalHub(New DataTable, Files, Nomi)
            Catch ex As Exception
                MsgBox("Servizio di fatturazione elettronica non raggiungibile:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try
            If Nomi.IndexOf(NomiFileRighe(Riga)) >= 0 Then FileRighe(Riga) = Files(Nomi.IndexOf(NomiFileRighe(Riga)))
        End If
        If FileRighe(Riga) Is Nothing Then Return ""
        Directory.CreateDirectory(g_CartellaCondivisaFileTemporanei)
        Dim Percorso As String = Path.Combine(g_CartellaCondivisaFileTemporanei, Path.GetFileName(NomiFileRighe(Riga) & ""))
        If Path.GetExtension(Percorso).ToLower <> ".xml" Then Percorso &= ".xml"
        File.WriteAllBytes(Percorso, FileRighe(Riga))
        Return Percorso
    End Function

    Private Sub Visualizza_Click(sender As Object, e As EventArgs) Handles Visualizza.Click
        Dim Percorso As String = FileRigaSelezionata()
        If Percorso = "" Then
            MsgBox("Nessun documento selezionato!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        F_AnteprimaDiSTampaVisualizzatoreXML.Dispose()
        F_AnteprimaDiSTampaVisualizzatoreXML.PercorsoFile.Text = Percorso
        F_AnteprimaDiSTampaVisualizzatoreXML.AggiornaTreeview()
        F_AnteprimaDiSTampaVisualizzatoreXML.CaricaDatiInDatabaseTemp()
        If Not F_AnteprimaDiSTampaVisualizzatoreXML.ErroreVisualizzazione Then F_AnteprimaDiSTampaVisualizzatoreXML.Show()
    End Sub

    Private Sub Importa_Click(sender As Object, e As EventArgs) Handles Importa.Click
        Dim Percorso As String = FileRigaSelezionata()
        If Percorso = "" Then
            MsgBox("Nessun documento selezionato!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        F_ImportazioneDocumentiXML.Dispose()
        F_ImportazioneDocumentiXML.FileDaImportare = Percorso
        F_ImportazioneDocumentiXML.ShowDialog()
    End Sub

    Private Sub Aggiorna_Click(sender As Object, e As EventArgs) Handles Aggiorna.Click
        AggiornaElenco()
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
