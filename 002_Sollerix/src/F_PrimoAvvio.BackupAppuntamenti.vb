' Handles a group of menu and button actions on the main start-up form: opening an electronic
' invoice file (.xml or .p7m) for preview, ending the session with or without a manual database
' backup, keeping at most 100 backup archives, showing today's appointment and intervention
' markers, toggling automatic FE notifications, and opening assistance and other forms. Both
' invoice viewers follow one path: the picked file is unwrapped or copied to a timestamped temp
' file in the shared temp folder, checked for the invoice header, cleaned, and rewritten under its
' own name before a viewer form is reset and loaded. The backup path runs EseguiBackupManuale,
' which loads the ElencoBackupManuali list to find old archives and reloads it afterwards so the
' list stays current. Many handlers run under On Error Resume Next, so a failing step is skipped
' rather than reported.
Imports System.IO
Imports System.Security.Cryptography.Pkcs
Imports System.Xml
Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports System.Math
Imports Newtonsoft.Json
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading
Imports Ionic
Imports Sollerix.StyleManager

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the picked invoice in the plain XML preview form F_AnteprimaXML. The CSS files are
    ''' refreshed before the license check, so they are updated even when an unlicensed user is sent
    ''' to F_Licenza instead.
    ''' </summary>
    Private Sub OriginaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OriginaleToolStripMenuItem.Click
        ' The intermediate copy is named from the current time to the second. The file the viewer
        ' reads is written later under the user's own file name.
        Dim NomeFileTemp As String = "XMLTemp-" & Format(Now, "ddMMyyyyHHmmss") & ".xml"
        AggiornaCSSPerVisualizzazioneXML(g_CartellaCondivisaFileTemporanei, "Tutti")

        If Not g_Attivato Then
            ' Closing first makes sure the license form is not already visible, since ShowDialog
            ' cannot open a form that is already shown.
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        Dim NomeFileXMLSenzaEstensione As String
        OpenFileDialog1.Filter = "Fattura Elettronica (*.xml,*.p7m)|*.xml;*.p7m"
        OpenFileDialog1.Title = "Seleziona fattura elettronica ..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            On Error Resume Next
            ' The comparison ignores case: only a .p7m file is unwrapped. Any other
            ' file is copied unchanged and must already be XML.
            If String.Equals(Path.GetExtension(OpenFileDialog1.FileName), ".p7m", StringComparison.OrdinalIgnoreCase) Then
                ' A .p7m file is a CMS signed envelope. Decode parses it, and ContentInfo.Content
                ' gives the embedded invoice bytes that are written to the temp file.
                Dim f As New SignedCms
                If File.Exists(OpenFileDialog1.FileName) Then
                    f.Decode(File.ReadAllBytes(OpenFileDialog1.FileName))
                End If
                NomeFileXMLSenzaEstensione = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                File.WriteAllBytes(g_CartellaCondivisaFileTemporanei & "\" & NomeFileTemp, f.ContentInfo.Content)
            Else
                NomeFileXMLSenzaEstensione = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                File.Copy(OpenFileDialog1.FileName, g_CartellaCondivisaFileTemporanei & "\" & NomeFileTemp)
            End If
            Dim XMLDoc As New XmlDocument()
            XMLDoc.Load(g_CartellaCondivisaFileTemporanei & "\" & NomeFileTemp)
            ' InnerXml serialises the loaded document back to a string. The marker check and the
            ' cleaning below work on this text, not on the file.
            Dim contenuto = XMLDoc.InnerXml.ToString()
            ' A file that fails to decode or load leaves contenuto without the header marker,
            ' because Resume Next skips the failing call. Such a file therefore ends at the 'not
            ' an electronic invoice' message.
            If Not contenuto.Contains("FatturaElettronicaHeader") Then
                MsgBox("Attenzione, il file selezionato non è una fattura elettronica.", MsgBoxStyle.Exclamation)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The cleaned text, not the temp copy, is what gets saved below and read by the
            ' viewer.
            contenuto = PulisciTestoFatturaXML(contenuto)
            ' Err is cleared just before the write, so the test below reflects only this write and
            ' not earlier errors skipped by Resume Next.
            Err.Clear()
            ' Writes to the original name with .xml in the temp folder, replacing any file of that
            ' name left by an earlier preview.
            File.WriteAllText(g_CartellaCondivisaFileTemporanei & "\" & NomeFileXMLSenzaEstensione & ".xml", contenuto)
            If Err.Number = 0 AndAlso File.Exists(g_CartellaCondivisaFileTemporanei & "\" & NomeFileXMLSenzaEstensione & ".xml") Then
                ' Disposing the default form instance makes the next reference create a new one,
                ' so each preview starts from a fresh form.
                F_AnteprimaXML.Dispose()
                ' The stylesheet is chosen from the cleaned content by TrovaFileCSSDaUtilizzare
                ' and resolved in the same temp folder refreshed at the start. Both text boxes are
                ' filled before CaricaXML is called.
                F_AnteprimaXML.CSS.Text = g_CartellaCondivisaFileTemporanei & "\" & TrovaFileCSSDaUtilizzare(contenuto)
                F_AnteprimaXML.FileDaVisualizzare.Text = g_CartellaCondivisaFileTemporanei & "\" & NomeFileXMLSenzaEstensione & ".xml"
                F_AnteprimaXML.CaricaXML()
                F_AnteprimaXML.Show()
            End If
            On Error GoTo 0
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same pick, unwrap, check and clean path as the Originale handler, but it feeds the print
    ''' preview F_AnteprimaDiSTampaVisualizzatoreXML, which refuses simplified invoices.
    ''' </summary>
    Private Sub CompattaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompattaToolStripMenuItem.Click
        Dim NomeFileTemp As String = "XMLTemp-" & Format(Now, "ddMMyyyyHHmmss") & ".xml"

        AggiornaCSSPerVisualizzazioneXML(g_CartellaCondivisaFileTemporanei, "Tutti")

        If Not g_Attivato Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        Dim NomeFileXMLSenzaEstensione As String

        OpenFileDialog1.Filter = "Fattura Elettronica (*.xml,*.p7m)|*.xml;*.p7m"
        OpenFileDialog1.Title = "Seleziona fattura elettronica ..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            On Error Resume Next
            If String.Equals(Path.GetExtension(OpenFileDialog1.FileName), ".p7m", StringComparison.OrdinalIgnoreCase) Then
                Dim f As New SignedCms
                If File.Exists(OpenFileDialog1.FileName) Then
                    f.Decode(File.ReadAllBytes(OpenFileDialog1.FileName))
                End If
                NomeFileXMLSenzaEstensione = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                File.WriteAllBytes(g_CartellaCondivisaFileTemporanei & "\" & NomeFileTemp, f.ContentInfo.Content)
            Else
                NomeFileXMLSenzaEstensione = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                File.Copy(OpenFileDialog1.FileName, g_CartellaCondivisaFileTemporanei & "\" & NomeFileTemp)
            End If
            Dim XMLDoc As New XmlDocument()
            XMLDoc.Load(g_CartellaCondivisaFileTemporanei & "\" & NomeFileTemp)
            Dim contenuto = XMLDoc.InnerXml.ToString()
            If Not contenuto.Contains("FatturaElettronicaHeader") Then
                MsgBox("Attenzione, il file selezionato non è una fattura elettronica.", MsgBoxStyle.Exclamation)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            contenuto = PulisciTestoFatturaXML(contenuto)


            ' Simplified invoices (transmission format FSM10) stop here with a pointer to the
            ' Originale print. The check runs on the cleaned text.
            If contenuto.Contains("<FormatoTrasmissione>FSM10</FormatoTrasmissione>") Then
                MsgBox("Il presente documento è in forma semplificata, pertanto è necessario utilizzare la stampa ""Originale"".", MsgBoxStyle.Exclamation)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Err.Clear()
            File.WriteAllText(g_CartellaCondivisaFileTemporanei & "\" & NomeFileXMLSenzaEstensione & ".xml", contenuto)
            If Err.Number = 0 AndAlso File.Exists(g_CartellaCondivisaFileTemporanei & "\" & NomeFileXMLSenzaEstensione & ".xml") Then
                ' A fresh default instance is created as in the Originale handler. The path is set
                ' first, then the tree and the temporary database are loaded, in that order.
                F_AnteprimaDiSTampaVisualizzatoreXML.Dispose()
                F_AnteprimaDiSTampaVisualizzatoreXML.PercorsoFile.Text = g_CartellaCondivisaFileTemporanei & "\" & NomeFileXMLSenzaEstensione & ".xml"
                F_AnteprimaDiSTampaVisualizzatoreXML.AggiornaTreeview()
                F_AnteprimaDiSTampaVisualizzatoreXML.CaricaDatiInDatabaseTemp()
                ' The form is shown only when loading left ErroreVisualizzazione False. Otherwise
                ' the new instance stays hidden.
                If Not F_AnteprimaDiSTampaVisualizzatoreXML.ErroreVisualizzazione Then
                    F_AnteprimaDiSTampaVisualizzatoreXML.Show()
                End If
            End If
            On Error GoTo 0
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub VisualizzaFileXMLFatturaElettronicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisualizzaFileXMLFatturaElettronicaToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Ends the session after a manual backup. It is refused while
    ''' g_AggiornamentoSituazioneLocaleFEInCorso is set.
    ''' </summary>
    Private Sub TerminaSessione2_Click(sender As Object, e As EventArgs) Handles TerminaSessione2.Click
        Me.Cursor = Cursors.WaitCursor
        If g_AggiornamentoSituazioneLocaleFEInCorso Then
            MsgBox("Aggiornamento situazione locale FE in corso, riprovare più tardi ...", MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim data As DateTime = Now
        ' Today's date, without the time part, is stored before the backup is taken.
        SalvaDataIDU(data.Date)

        ' A failed backup only shows a warning. The session still ends.
        Dim BackupRiuscito As Boolean = EseguiBackupManuale()
        If Not BackupRiuscito Then
            Me.Cursor = Cursors.Default
            MsgBox("Attenzione, non è stato possibile effettuare il backup!", MsgBoxStyle.Exclamation)
        Else
            If Not g_DisabilitaLogOperazioni Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Eseguito Backup manuale", True)
        End If

        ' When logging is disabled, both the end-of-session entry and the pruning of old log
        ' records are skipped.
        If Not g_DisabilitaLogOperazioni Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Termina sessione", True)
            CancellareRecordVecchiLog()
        End If


        Me.Cursor = Cursors.Default
        If BackupRiuscito Then MsgBox("Backup eseguito correttamente!", MsgBoxStyle.Information)
        ChiudiTuttiFormAperti(Me.Name)
        ' The flag is set before Close, so it already reads True while the form closes.
        g_PuoiChiudereFormPrimoAvvio = True
        Me.Close()
        ' After the connection is closed, End stops the program at once.
        If ConnessioneDB.State = ConnectionState.Open Then
            ConnessioneDB.Close()
        End If
        End
    End Sub


    ''' <summary>
    ''' Lists only full paths whose file name starts with Bak- and whose extension is .zip, which is
    ''' the pattern EseguiBackupManuale writes. GetFiles throws if the folder is missing.
    ''' </summary>
    Sub CaricaElencoBackupManuali()
        Dim Files() As String = Directory.GetFiles(g_PercorsoBaseBackupManuali)
        ElencoBackupManuali.Items.Clear()
        For Each stamp As String In Files
            If Mid(Path.GetFileName(stamp.ToString()), 1, 4) = "Bak-" And Path.GetExtension(stamp.ToString()) = ".zip" Then
                ElencoBackupManuali.Items.Add(stamp.ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the database folder, zips the copy into the backup folder and prunes old archives.
    ''' Returns False when either folder is missing or when any step raises an error, which jumps to
    ''' Err_Deb.
    ''' </summary>
    Function EseguiBackupManuale() As Boolean
        On Error GoTo Err_Deb
        EseguiBackupManuale = False
        If Not Directory.Exists(g_PercorsoBaseBackupManuali) Then
            Exit Function
        End If
        If Not Directory.Exists(g_CartellaTemporaneaBackupManuali) Then
            Exit Function
        End If
        ' The temp folder is emptied by deleting it whole. CreateDirectory below rebuilds it
        ' together with the g_DBNome subfolder, so only this copy gets compressed.
        My.Computer.FileSystem.DeleteDirectory(g_CartellaTemporaneaBackupManuali, FileIO.DeleteDirectoryOption.DeleteAllContents)

        Dim i As Integer
        ' The name is Bak-, the time to the second, a dash, g_DBNome and .zip, which matches the
        ' filter in CaricaElencoBackupManuali.
        Dim NomeFileBackup As String = "Bak-" & Format(Now(), "ddMMyyyyHHmmss") & "-" & g_DBNome & ".zip"
        Directory.CreateDirectory(g_CartellaTemporaneaBackupManuali & "\" & g_DBNome)
        My.Computer.FileSystem.CopyDirectory(g_DBPercorso & "\" & g_DBNome, g_CartellaTemporaneaBackupManuali & "\" & g_DBNome, True)

        ' The setting must match this string exactly. Any other value uses Zip.
        If g_MetodoDiCompressioneFile = "Zip - DLL" Then
            ASZip(g_CartellaTemporaneaBackupManuali, g_PercorsoBaseBackupManuali & "\" & NomeFileBackup)
        Else
            Zip(g_CartellaTemporaneaBackupManuali, g_PercorsoBaseBackupManuali & "\" & NomeFileBackup)
        End If

        ' The list is loaded here to count the archives, including the new one. It is reloaded
        ' after the deletions so it shows what remains.
        CaricaElencoBackupManuali()

        ' At most 100 archives are kept. With 103 entries, i runs 0 to 2 and deletes the
        ' three oldest by last write time.
        If ElencoBackupManuali.Items.Count > 100 Then
            ' Archives are sorted oldest first by last write time, not by the time in the name.
            Dim BackupOrdinati() As String = ElencoBackupManuali.Items.Cast(Of Object)().Select(Function(x) x.ToString).OrderBy(Function(x) File.GetLastWriteTime(x)).ToArray()
            For i = 0 To ElencoBackupManuali.Items.Count - 100 - 1
                File.Delete(BackupOrdinati(i))
            Next
        End If
        CaricaElencoBackupManuali()

        EseguiBackupManuale = True
        On Error GoTo 0
        Exit Function
Err_Deb:

        EseguiBackupManuale = False
    End Function
    ''' <summary>
    ''' Asks whether to back up. Yes takes the backup path in TerminaSessione2_Click, and No goes to
    ''' TerminaSessione_Click.
    ''' </summary>
    Private Sub TerminaSessioneConBackup_Click(sender As Object, e As EventArgs) Handles TerminaSessioneConBackup.Click
        If MsgBox("Eseguire un backup del database?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            TerminaSessione2_Click("", AcceptButton)
        Else
            TerminaSessione_Click("", AcceptButton)
        End If
    End Sub

    ''' <summary>
    ''' Opens the assistance purchase page with the archive's activation code in the URL. This is
    ''' only allowed with an activated license.
    ''' </summary>
    Private Sub AcquistaAssistenzaTelefonica_Click(sender As Object, e As EventArgs) Handles AcquistaAssistenzaTelefonica.Click
        On Error Resume Next
        If Not g_Attivato Then
            MsgBox("Attenzione, l'assistenza telefonica può esser acquistata solo se si è in possesso di una licenza valida", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim CodiceAttivazione As String = TrovaCodiceAttivazioneArchivio()
        ' A non-empty path from ChromeInstallato is used as the browser executable, with the URL
        ' as its argument. Otherwise the URL goes to the shell, which opens the default handler.
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://www.shop.example/acquisto/index/attivazione/" & CodiceAttivazione & "/cod/assistenza")
        Else
            Process.Start("https://www.shop.example/acquisto/index/attivazione/" & CodiceAttivazione & "/cod/assistenza")
        End If
        On Error GoTo 0
    End Sub

    Private Sub InformazioniAssistenza_Click(sender As Object, e As EventArgs) Handles InformazioniAssistenza.Click
        On Error Resume Next
        ' Uses the same browser choice as the purchase handler to open LinkInformazioniAssistenza.
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), LinkInformazioniAssistenza)
        Else
            Process.Start(LinkInformazioniAssistenza)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets the two header markers from today's rows in TabellaAppuntamenti: PanelAppuntamento for
    ''' appointments and PanelIntervento for interventions.
    ''' </summary>
    Sub ControllaEsistenzaAppuntamentoOdierno()
        On Error Resume Next
        Dim ConsultaDB As New OleDbCommand
        Dim Db As OleDbDataReader
        Dim Appuntamento As Boolean
        Dim Intervento As Boolean

        ' Today's date is embedded as text in a datevalue() call. When the archive is in the
        ' cloud, the query is rewritten by TraduciQueryPerSQL.
        g_Comando = "Select * From TabellaAppuntamenti Where Data = datevalue('" & DateValue(Now.Date) & "') "
        If g_ArchivioinCloud Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        ConsultaDB.CommandText = g_Comando
        ConsultaDB.Connection = ConnessioneDB
        Db = ConsultaDB.ExecuteReader
        If Db IsNot Nothing AndAlso Db.HasRows Then
            Do While Db.Read
                ' A null, empty or Appuntamento Tipo counts as an appointment, and Intervento
                ' counts as an intervention. Any other value is ignored, and the loop stops once
                ' both kinds are found.
                If Not IsDBNull(Db.Item("Tipo")) Then
                    Select Case Db.Item("Tipo")
                        Case "Intervento"
                            Intervento = True
                        Case "Appuntamento"
                            Appuntamento = True
                        Case ""
                            Appuntamento = True
                    End Select
                Else
                    Appuntamento = True
                End If
                If Appuntamento And Intervento Then Exit Do
            Loop
        End If

        ' If the query fails, Resume Next leaves both flags False, so both panels are hidden.
        If Not Appuntamento And Not Intervento Then
            PanelAppuntamento.Visible = False
            PanelIntervento.Visible = False
        End If

        ' A single marker takes the whole slot at x 455 with width 75. With both markers the slot
        ' is split: the appointment at 455 with width 37 and the intervention at 491 with width
        ' 38, ending at 529.
        If Appuntamento And Not Intervento Then
            PanelAppuntamento.Location = New Point(455, 66)
            PanelAppuntamento.Width = 75
            PanelAppuntamento.Visible = True
            PanelIntervento.Visible = False
        End If

        If Not Appuntamento And Intervento Then
            PanelIntervento.Location = New Point(455, 66)
            PanelIntervento.Width = 75
            PanelAppuntamento.Visible = False
            PanelIntervento.Visible = True
        End If

        If Appuntamento And Intervento Then
            PanelAppuntamento.Location = New Point(455, 66)
            PanelIntervento.Location = New Point(491, 66)
            PanelAppuntamento.Width = 37
            PanelIntervento.Width = 38
            PanelAppuntamento.Visible = True
            PanelIntervento.Visible = True
        End If

        Db.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the send form in document upload mode. It requires an internet connection and a web
    ''' service that is not under maintenance.
    ''' </summary>
    Private Sub ConservaDocumentiXML_Click(sender As Object, e As EventArgs) Handles ConservaDocumentiXML.Click
        On Error Resume Next
        If Not EsistenzaConnessioneInternet() Then
            MsgBox("Attenzione, connessione ad internet non presente, impossibile continuare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If g_WebServiceInManutenzione Then
            MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The caller mode is set before the form opens. Close followed by Show reopens the form
        ' rather than reusing an open instance.
        g_ChiChiamaFormInvio = "UploadDocumenti"
        Me.Cursor = Cursors.WaitCursor
        F_InviaFatturaXML2CSolution.Close()
        F_InviaFatturaXML2CSolution.Show()
        Me.Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    Private Sub InviaSuggerimenti_Click(sender As Object, e As EventArgs) Handles InviaSuggerimenti.Click
        Me.Cursor = Cursors.WaitCursor
        ' Setting Normal after Show brings the form back even if it was minimised.
        F_Suggerimenti.Show()
        F_Suggerimenti.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Behaves the same as InviaSuggerimenti_Click.
    ''' </summary>
    Private Sub LabelSuggerimenti_Click(sender As Object, e As EventArgs)

        Me.Cursor = Cursors.WaitCursor
        F_Suggerimenti.Show()
        F_Suggerimenti.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the account statement form and puts focus on its Tutti control. Errors are skipped.
    ''' </summary>
    Private Sub EstrattoContoClientiFornitori_Click(sender As Object, e As EventArgs) Handles EstrattoContoClientiFornitori.Click
        On Error Resume Next
        F_SituazioneCompletaPagamentiAnagrafiche.Show()
        F_SituazioneCompletaPagamentiAnagrafiche.WindowState = FormWindowState.Normal
        F_SituazioneCompletaPagamentiAnagrafiche.Tutti.Focus()
        On Error GoTo 0
    End Sub

    Private Sub CompattazioneDatabase_Click(sender As Object, e As EventArgs) Handles CompattazioneDatabase.Click
        F_CompattazioneDatabase.Show()
    End Sub


    ''' <summary>
    ''' Toggles the check by hand on mouse up and starts or stops TimerNotificheFE to match. Without
    ''' a client code nothing changes.
    ''' </summary>
    Private Sub NotificheFEAutomatiche_MouseUp(sender As Object, e As MouseEventArgs) Handles NotificheFEAutomatiche.MouseUp
        If g_CodiceCliente2CSolution = "" Then
            MsgBox("Nessun codice cliente trovato, impossibile attivare le notifiche!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If NotificheFEAutomatiche.Checked Then
            NotificheFEAutomatiche.Checked = False
            ' Turning notifications off also hides the notification box. Turning them on does not
            ' show the box here.
            GroupBoxNotificheFE.Visible = False
            TimerNotificheFE.Stop()
            TimerNotificheFE.Enabled = False
        Else
            NotificheFEAutomatiche.Checked = True
            TimerNotificheFE.Enabled = True
            TimerNotificheFE.Start()
        End If

        ' Boolean.GetHashCode gives 1 for True and 0 for False. The key includes user and machine
        ' name, so each user on each PC keeps a separate setting.
        ScriviVarInteger("F_PrimoAvvio_NotificheFEAutomatiche_" & g_Utente & "_" & My.Computer.Name, NotificheFEAutomatiche.Checked.GetHashCode)

        If NotificheFEAutomatiche.Checked Then
            If Not g_DisabilitaLogOperazioni Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Abilitazione notifiche FE per (Utente:" & g_Utente & " - Pc: " & My.Computer.Name & ")", False)
            End If
            MsgBox("Notifiche FE abilitate!", MsgBoxStyle.Information)
        Else
            If Not g_DisabilitaLogOperazioni Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Disabilitazione notifiche FE per (Utente:" & g_Utente & " - Pc: " & My.Computer.Name & ")", False)
            End If
            MsgBox("Notifiche FE disabilitate!", MsgBoxStyle.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds GrigliaNotificheFE with a single fill-width Descrizione column in Arial 9. The grid
    ''' is hidden during the rebuild.
    ''' </summary>
    Sub DimensionaGrigliaNotifiche()
        ' Detaching the data source first lets the row and column counts be set by hand, which a
        ' bound grid does not allow.
        GrigliaNotificheFE.DataSource = Nothing
        GrigliaNotificheFE.RowCount = 1
        GrigliaNotificheFE.ColumnCount = 0
        GrigliaNotificheFE.Refresh()
        GrigliaNotificheFE.Visible = False


        Dim CellaTestoQuantita As New DataGridViewTextBoxColumn()
        CellaTestoQuantita.HeaderText = "Descrizione"
        CellaTestoQuantita.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        CellaTestoQuantita.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        GrigliaNotificheFE.Columns.Insert(0, CellaTestoQuantita)

        GrigliaNotificheFE.Visible = True
    End Sub

End Class
