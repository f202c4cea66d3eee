' Supports the registry card form: it fills the agent and expense-description drop-downs from
' ConnessioneDB, counts and deletes the card's attachments, keeps the recipient-code box in step
' with three mutually exclusive checkboxes, and copies values read from a QR code into the fields.
' Most user-facing handlers only set Modificato, and the close, print and QR actions first pass
' through VerificaModificato when it is True. AggiornaSituazioneCampiPA must run before
' CodiceUfficio.Text is written, so that the length counter uses the right MaxLength.
' CancellaAllegati trusts the Allegati label text set by AggiornaLabelAllegati to know whether any
' attachments exist.
Imports System.IO
Imports System.Net

Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Agente and CodiceAgente as parallel lists, where entry i of one matches entry i of
    ''' the other. Agente_SelectedIndexChanged depends on that alignment. The typed text is saved
    ''' and restored around Clear so the current value survives the reload.
    ''' </summary>
    Public Sub CaricaAgenti()

        ' Any runtime error skips to the next statement. If the query fails, the lists keep only
        ' the blank entries.
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Dim VecchioTextAgente As String = Agente.Text
        Agente.Text = ""
        Agente.Items.Clear()
        Agente.Text = VecchioTextAgente

        Dim VecchioTextCodiceAgente As String = CodiceAgente.Text
        CodiceAgente.Text = ""
        CodiceAgente.Items.Clear()
        CodiceAgente.Text = VecchioTextCodiceAgente

        ' The blank entry sits at index 0 in both lists, which keeps them aligned and lets the
        ' user pick no agent.
        CodiceAgente.Items.Add("")
        Agente.Items.Add("")

        ' Only active agents, sorted by name; each row adds its code and its name together, so the
        ' indices never drift apart.
        g_Comando = "Select Codice, Agente FROM TabellaAgenti WHERE Attivo = 1 ORDER BY Agente "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        reader = Comando.ExecuteReader
        If reader IsNot Nothing AndAlso reader.HasRows Then
            Do While reader.Read()

                CodiceAgente.Items.Add(reader.Item("Codice"))
                Agente.Items.Add(reader.Item("Agente"))

            Loop

        End If
        reader.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Mirrors the selected index onto CodiceAgente, then looks up commission data by that code.
    ''' For example, 5 with "Su fatturato" shows "5% su fatturato", and an unknown type shows "5% ".
    ''' A 0 percentage blanks the label.
    ''' </summary>
    Private Sub Agente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Agente.SelectedIndexChanged

        Dim ParametriAgenteTmp As ParametriAgente
        Dim TestoTmp As String = ""

        CodiceAgente.SelectedIndex = Agente.SelectedIndex

        ParametriAgenteTmp = TrovaParametriAgente(CodiceAgente.Text)

        Select Case ParametriAgenteTmp.TipoProvvigione
            Case "Al saldo del documento"
                TestoTmp = "saldo documento"
            Case "Su fatturato"
                TestoTmp = "su fatturato"
        End Select

        InfoAgente.Text = ParametriAgenteTmp.PercentualeProvvigione & "% " & TestoTmp

        If ParametriAgenteTmp.PercentualeProvvigione = 0 Then
            InfoAgente.Text = ""
        End If

        Modificato = True

    End Sub

    ''' <summary>
    ''' The modal dialog is shown from the worker's DoWork, so the worker stays busy until the
    ''' dialog closes.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        F_ComunicazioneDataBaseWeb.ShowDialog()

    End Sub

    ''' <summary>
    ''' Both a period (46) and a comma (44) become a comma, so either key enters the decimal
    ''' separator.
    ''' </summary>
    Private Sub ImportoFido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ImportoFido.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 46 Or KeyAscii = 44 Then
            e.KeyChar = ","
        End If

    End Sub

    ''' <summary>
    ''' SoloSeAmministratore only applies while blocking is on; turning blocking off also unchecks
    ''' it, so it cannot stay checked while disabled.
    ''' </summary>
    Private Sub BloccaSuperamentoFido_CheckedChanged(sender As Object, e As EventArgs) Handles BloccaSuperamentoFido.CheckedChanged

        If BloccaSuperamentoFido.Checked = True Then
            SoloSeAmministratore.Enabled = True
        Else
            SoloSeAmministratore.Enabled = False
            SoloSeAmministratore.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' MouseUp fires only on mouse interaction, so setting Checked from code while loading a card
    ''' does not mark it modified.
    ''' </summary>
    Private Sub SoloSeAmministratore_MouseUp(sender As Object, e As MouseEventArgs) Handles SoloSeAmministratore.MouseUp

        Modificato = True

    End Sub

    Private Sub BloccaSuperamentoFido_MouseUp(sender As Object, e As MouseEventArgs) Handles BloccaSuperamentoFido.MouseUp

        Modificato = True

    End Sub

    Private Sub AvvisaSuperamentoFidoInTuttiIDocumenti_MouseUp(sender As Object, e As MouseEventArgs) Handles AvvisaSuperamentoFidoInTuttiIDocumenti.MouseUp

        Modificato = True

    End Sub

    ''' <summary>
    ''' Resets to the no-attachment text and icon, then recounts. For example, 3 files give
    ''' "Allegati (3)" with the ImmagineAllegati icon. CancellaAllegati compares against the exact
    ''' "Allegati ..." text.
    ''' </summary>
    Public Sub AggiornaLabelAllegati()

        Dim NumeroFiles As Integer = 0

        Allegati.Text = "Allegati ..."
        Allegati.Image = ImmagineAllegati1.Image
        ' Val on an empty or non-numeric index gives 0.
        NumeroFiles = ContaNumeroAllegati(Val(Indice.Text))
        If NumeroFiles > 0 Then
            Allegati.Text = "Allegati (" & NumeroFiles & ")"
            Allegati.Image = ImmagineAllegati.Image
        Else
            Allegati.Text = "Allegati ..."
            Allegati.Image = ImmagineAllegati1.Image
        End If

    End Sub

    ''' <summary>
    ''' Counts the TabellaAllegati rows of type 'Anagrafiche' whose IndiceAssociato equals the
    ''' number in Indice.Text.
    ''' </summary>
    Public Function ContaNumeroAllegati(ByVal IndiceDocumentoTMP As Long) As Integer

        Dim Comando As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim QueryAllegati As String

        QueryAllegati = " select count(*) as SommaFile from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Anagrafiche'"

        ' For the cloud archive, the query text is passed through TraduciQueryPerSQL before it
        ' runs.
        If g_ArchivioinCloud = True Then
            QueryAllegati = TraduciQueryPerSQL(QueryAllegati)
        End If

        Comando.CommandText = QueryAllegati
        Comando.Connection = ConnessioneDB
        reader = Comando.ExecuteReader
        ' COUNT returns one row; a missing row or a DBNull value both give 0.
        If reader.HasRows Then
            reader.Read()
            If IsDBNull(reader.Item("SommaFile")) = False Then
                ContaNumeroAllegati = reader.Item("SommaFile")
            Else
                ContaNumeroAllegati = 0
            End If
        Else
            ContaNumeroAllegati = 0
        End If
        reader.Close()

    End Function

    ''' <summary>
    ''' Sets g_ChiChiamaFinestraAllegati before opening the modal F_Allegati, then recounts after it
    ''' closes so the label reflects any change.
    ''' </summary>
    Private Sub Allegati_Click(sender As Object, e As EventArgs) Handles Allegati.Click

        g_ChiChiamaFinestraAllegati = "Anagrafiche"
        F_Allegati.ShowDialog()
        AggiornaLabelAllegati()

    End Sub

    ''' <summary>
    ''' Does nothing while the label reads "Allegati ..." (no attachments counted). For Access it
    ''' deletes the PercorsoAllegatiDocumento folder recursively. For "SQLServerLocale" it removes
    ''' no files. For "inCloud" it deletes each listed file over FTP and then the card's folder. The
    ''' rows are removed for every type.
    ''' </summary>
    Public Sub CancellaAllegati()

        Dim Comando As New OleDb.OleDbCommand, Comando2 As New OleDb.OleDbCommand, QueryAllegati As String
        Dim reader As OleDb.OleDbDataReader, TipoDatabaseUtilizzato As String

        If Allegati.Text = "Allegati ..." Then
        Else

            TipoDatabaseUtilizzato = g_TipoDatabaseUtilizzato

            Select Case TipoDatabaseUtilizzato
                Case "Access"

                    If Directory.Exists(PercorsoAllegatiDocumento) Then
                        Directory.Delete(PercorsoAllegatiDocumento, True)
                    End If

                Case "SQLServerLocale"
                Case "inCloud"

                    ' The rows are read before the DELETE below, since their Nome values build
                    ' each remote file path.
                    QueryAllegati = " select * from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Anagrafiche'"

                    QueryAllegati = TraduciQueryPerSQL(QueryAllegati)

                    Comando.CommandText = QueryAllegati
                    Comando.Connection = ConnessioneDB
                    reader = Comando.ExecuteReader
                    If reader.HasRows Then
                        Do While reader.Read()

                            ' Remote path pattern is
                            ' URLGeneraleFTP/g_CloudCode/Anagrafiche/<index>/<Nome>. A failed
                            ' delete is swallowed inside DeleteFileFTP, so the loop continues.
                            DeleteFileFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Anagrafiche/" & Val(Indice.Text) & "/" & reader.Item("Nome"), UserFTP, PasswordFTP)

                        Loop
                    End If
                    reader.Close()

                    ' The folder is removed only after its files, since an FTP RMD on a non-empty
                    ' directory is normally refused.
                    DeleteCartellaFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Anagrafiche/" & Val(Indice.Text), UserFTP, PasswordFTP)

            End Select

            ' Runs for every database type, including any not named in the Select Case.
            g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Anagrafiche'"

            Comando2.CommandText = g_Comando
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Sends an FTP DELE with the given credentials. URI and web errors are caught and ignored, so
    ''' a missing file or bad path returns silently. The response is closed in Finally whether or
    ''' not a request succeeded.
    ''' </summary>
    Public Sub DeleteFileFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)

        'Variables
        Dim objFTP As FtpWebRequest = Nothing
        Dim objFTPResp As FtpWebResponse = Nothing
        Try

            'Create ftp request
            objFTP = DirectCast(WebRequest.Create(URL), FtpWebRequest)
            'Login with credential
            objFTP.Credentials = New NetworkCredential(bk, pw)

            objFTP.Method = "DELE"

            'Get response
            objFTPResp = DirectCast(objFTP.GetResponse(), FtpWebResponse)

        Catch ex As UriFormatException
        Catch ex As WebException
        Finally
            If objFTPResp IsNot Nothing Then objFTPResp.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as DeleteFileFTP, but sends RMD to remove a directory. Errors are ignored in
    ''' the same way.
    ''' </summary>
    Public Sub DeleteCartellaFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)

        'Variables
        Dim objFTP As FtpWebRequest = Nothing
        Dim objFTPResp As FtpWebResponse = Nothing
        Try

            'Create ftp request
            objFTP = DirectCast(WebRequest.Create(URL), FtpWebRequest)
            'Login with credential
            objFTP.Credentials = New NetworkCredential(bk, pw)

            objFTP.Method = "RMD"

            'Get response
            objFTPResp = DirectCast(objFTP.GetResponse(), FtpWebResponse)

        Catch ex As UriFormatException
        Catch ex As WebException
        Finally
            If objFTPResp IsNot Nothing Then objFTPResp.Close()
        End Try

    End Sub

    ''' <summary>
    ''' PubblicaAmministrazione sets MaxLength 6, while the other two set 7. RagioneSociale takes
    ''' Codice's back color except for UtentePrivato, where Cognome and Nome take it instead. With
    ''' none checked, the code is cleared and the box disabled.
    ''' </summary>
    Public Sub AggiornaSituazioneCampiPA()

        LabeIdentificativo.Text = ""

        If PubblicaAmministrazione.Checked = True Then
            CodiceUfficio.MaxLength = 6
            LabeIdentificativo.Text = "Codice Ufficio:"
            RagioneSociale.BackColor = Codice.BackColor
            Cognome.BackColor = Color.White
            Nome.BackColor = Color.White
        End If
        If AziendaPrivata.Checked = True Then
            CodiceUfficio.MaxLength = 7
            LabeIdentificativo.Text = "Cod. Destinatario:"
            RagioneSociale.BackColor = Codice.BackColor
            Cognome.BackColor = Color.White
            Nome.BackColor = Color.White
        End If
        If UtentePrivato.Checked = True Then
            CodiceUfficio.MaxLength = 7
            LabeIdentificativo.Text = "Cod. Destinatario:"
            RagioneSociale.BackColor = Color.White
            Cognome.BackColor = Codice.BackColor
            Nome.BackColor = Codice.BackColor
        End If
        ' The blocks run in order, so if several boxes were checked the later ones would win; the
        ' MouseUp handlers keep at most one checked.
        If PubblicaAmministrazione.Checked = False And AziendaPrivata.Checked = False And UtentePrivato.Checked = False Then
            CodiceUfficio.Text = ""
            CodiceUfficio.Enabled = False
            LabelNUmeroCaratteriCodiceUfficio.Visible = False
            RagioneSociale.BackColor = Codice.BackColor
            Cognome.BackColor = Color.White
            Nome.BackColor = Color.White
        End If
        If PubblicaAmministrazione.Checked = True Or AziendaPrivata.Checked = True Or UtentePrivato.Checked = True Then
            CodiceUfficio.Enabled = True
            LabelNUmeroCaratteriCodiceUfficio.Visible = True
        End If
        ' The counter shows current length against the limit, e.g. "(5 di 6)".
        LabelNUmeroCaratteriCodiceUfficio.Text = "(" & CodiceUfficio.TextLength & " di " & CodiceUfficio.MaxLength & ")"

        If PubblicaAmministrazione.Checked = True Or AziendaPrivata.Checked = True Or UtentePrivato.Checked = True Then
            If CodiceUfficio.TextLength = 0 Then
                LabelNUmeroCaratteriCodiceUfficio.ForeColor = Color.Gray
            Else
                ' Gray when empty, red for any other length than MaxLength, green when exact.
                ' MaxLength does not trim text assigned in code, so a 7-character code left after
                ' switching to PubblicaAmministrazione shows "(7 di 6)" in red.
                If Not CodiceUfficio.TextLength = CodiceUfficio.MaxLength Then
                    LabelNUmeroCaratteriCodiceUfficio.ForeColor = Color.Red
                Else
                    LabelNUmeroCaratteriCodiceUfficio.ForeColor = Color.Green
                End If
            End If
        Else
            LabelNUmeroCaratteriCodiceUfficio.ForeColor = Color.Green
        End If

    End Sub

    ''' <summary>
    ''' Makes the three checkboxes act like radio buttons that can also all be off. Unchecking the
    ''' current one leaves none checked, which disables CodiceUfficio.
    ''' </summary>
    Private Sub PubblicaAmministrazione_MouseUp(sender As Object, e As MouseEventArgs) Handles PubblicaAmministrazione.MouseUp

        If PubblicaAmministrazione.Checked Then
            AziendaPrivata.Checked = False
            UtentePrivato.Checked = False
        End If

        AggiornaSituazioneCampiPA()
        Modificato = True

    End Sub

    Private Sub AziendaPrivata_MouseUp(sender As Object, e As MouseEventArgs) Handles AziendaPrivata.MouseUp

        If AziendaPrivata.Checked Then
            PubblicaAmministrazione.Checked = False
            UtentePrivato.Checked = False
        End If

        AggiornaSituazioneCampiPA()
        Modificato = True

    End Sub

    Private Sub UtentePrivato_MouseUp(sender As Object, e As MouseEventArgs) Handles UtentePrivato.MouseUp

        If UtentePrivato.Checked Then
            PubblicaAmministrazione.Checked = False
            AziendaPrivata.Checked = False
        End If

        AggiornaSituazioneCampiPA()
        Modificato = True

    End Sub

    ''' <summary>
    ''' Repeats the counter and color rules of AggiornaSituazioneCampiPA on every keystroke; keep
    ''' the two in step when changing either.
    ''' </summary>
    Private Sub CodiceUfficio_TextChanged(sender As Object, e As EventArgs) Handles CodiceUfficio.TextChanged

        Modificato = True

        LabelNUmeroCaratteriCodiceUfficio.Text = "(" & CodiceUfficio.TextLength & " di " & CodiceUfficio.MaxLength & ")"

        If PubblicaAmministrazione.Checked = True Or AziendaPrivata.Checked = True Or UtentePrivato.Checked = True Then
            If CodiceUfficio.TextLength = 0 Then
                LabelNUmeroCaratteriCodiceUfficio.ForeColor = Color.Gray
            Else
                If Not CodiceUfficio.TextLength = CodiceUfficio.MaxLength Then
                    LabelNUmeroCaratteriCodiceUfficio.ForeColor = Color.Red
                Else
                    LabelNUmeroCaratteriCodiceUfficio.ForeColor = Color.Green
                End If
            End If
        Else
            LabelNUmeroCaratteriCodiceUfficio.ForeColor = Color.Green
        End If

    End Sub

    Private Sub PEC_TextChanged(sender As Object, e As EventArgs) Handles PEC.TextChanged

        Modificato = True

    End Sub

    Private Sub IndirizzoStabileOrganizzazione_TextChanged(sender As Object, e As EventArgs) Handles IndirizzoStabileOrganizzazione.TextChanged

        Modificato = True

    End Sub

    Private Sub CapStabileOrganizzazione_TextChanged(sender As Object, e As EventArgs) Handles CapStabileOrganizzazione.TextChanged

        Modificato = True

    End Sub

    Private Sub ComuneStabileOrganizzazione_TextChanged(sender As Object, e As EventArgs) Handles ComuneStabileOrganizzazione.TextChanged

        Modificato = True

    End Sub

    Private Sub NazioneStabileOrganizzazione_TextChanged(sender As Object, e As EventArgs) Handles NazioneStabileOrganizzazione.TextChanged

        Modificato = True

    End Sub

    ''' <summary>
    ''' A period becomes a comma, and a comma passes unchanged. Enter (13) is swallowed.
    ''' </summary>
    Private Sub ImportoSpese_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ImportoSpese.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 46 Then
            e.KeyChar = ","
        End If
        If KeyAscii = 13 Then
            e.Handled = True
        End If
        ' This final assignment overrides the earlier Handled value. Because it tests the possibly
        ' replaced character, and a comma is never 13, the outcome is the same.
        Dim KeyAscii2 As Integer = Convert.ToInt32(e.KeyChar)

        e.Handled = KeyAscii2 = 13

    End Sub

    Private Sub IvaSpese_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IvaSpese.SelectedIndexChanged

        Modificato = True

    End Sub

    ''' <summary>
    ''' On leaving the box, the text is converted with ConvertiInNumero and reformatted with
    ''' g_DecimaliValuta decimals. For example, with 2, an entry of 12.5 is shown with two decimal
    ''' places.
    ''' </summary>
    Private Sub ImportoSpese_LostFocus(sender As Object, e As EventArgs) Handles ImportoSpese.LostFocus

        ImportoSpese.Text = FormatNumber(ConvertiInNumero(ImportoSpese.Text), g_DecimaliValuta)

    End Sub

    Private Sub ImportoSpese_TextChanged(sender As Object, e As EventArgs) Handles ImportoSpese.TextChanged

        Modificato = True

    End Sub

    Private Sub DescrizioneSpese_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DescrizioneSpese.SelectedIndexChanged

        Modificato = True

    End Sub

    ''' <summary>
    ''' "Spese di Trasporto" is always the first item. Distinct descriptions already used in
    ''' documents with indice &gt; 0 follow, skipping blanks and that fixed text so it is not listed
    ''' twice.
    ''' </summary>
    Public Sub CaricaDescrizioneSpese()

        ' Errors, including a failed query, skip ahead and leave at least the fixed item.
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Dim VecchioText As String = DescrizioneSpese.Text
        DescrizioneSpese.Text = ""
        DescrizioneSpese.Items.Clear()
        DescrizioneSpese.Text = VecchioText

        DescrizioneSpese.Items.Add("Spese di Trasporto")

        g_Comando = "Select DescrizioneSpese FROM TabellaDocumenti WHERE indice > 0 GROUP BY DescrizioneSpese ORDER BY DescrizioneSpese "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        reader = Comando.ExecuteReader
        If reader IsNot Nothing AndAlso reader.HasRows Then
            Do While reader.Read()

                If reader.Item("DescrizioneSpese") <> "" And reader.Item("DescrizioneSpese") <> "Spese di Trasporto" Then
                    DescrizioneSpese.Items.Add(reader.Item("DescrizioneSpese"))
                End If

            Loop

        End If
        reader.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Shows the bank details only when a bank code is set; otherwise the click does nothing.
    ''' </summary>
    Private Sub InfoBancaAssociata_Click(sender As Object, e As EventArgs) Handles InfoBancaAssociata.Click

        If CodiceBancaAssociata.Text = "" Then
        Else
            MsgBox("Agenzia: " & AgenziaAssociata.Text & vbLf & vbCr & "Iban: " & IbanAssociata.Text & vbLf & vbCr & "BIC: " & BicAssociata.Text, vbInformation)
        End If

    End Sub

    ''' <summary>
    ''' Offers the current label text without its trailing colon as the default. Trimmed names
    ''' shorter than 2 characters, including a cancelled box (which returns ""), are ignored.
    ''' Otherwise the name is stored with ScriviVarString and shown with a colon.
    ''' </summary>
    Private Sub LabelCampoAltro_Click(sender As Object, e As EventArgs) Handles LabelCampoAltro.Click

        ' If the label were empty, Mid would get length -1 and raise an error; execution resumes
        ' with an empty name, which is then ignored.
        On Error Resume Next

        Dim NomeCampoParametricoUtente As String = ""

        NomeCampoParametricoUtente = InputBox("Nome campo:", "Nome campo parametrico", Mid(LabelCampoAltro.Text, 1, LabelCampoAltro.Text.Length - 1))
        If Trim(NomeCampoParametricoUtente).Length < 2 Then
        Else
            ScriviVarString("LabelCampoAltro_Anagrafica", Trim(NomeCampoParametricoUtente))
            LabelCampoAltro.Text = Trim(NomeCampoParametricoUtente) & ":"
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' With unsaved changes, closing proceeds only if VerificaModificato returns True.
    ''' </summary>
    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click

        On Error Resume Next

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        Me.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Sets g_ReportStampa and opens F_AnteprimaDiStampa non-modally. The wait cursor covers only
    ''' the Show call.
    ''' </summary>
    Private Sub StampaSchedaAnagrafica_Click(sender As Object, e As EventArgs) Handles StampaSchedaAnagrafica.Click

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        g_ReportStampa = "StampaSchedaAnagrafica"
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' "No" is the default button, so pressing Enter includes all due dates. Each choice first
    ''' checks with ControllaSeAnagraficaHaScadenze, "NonSaldate" or "Tutte", and stops with a
    ''' message when nothing matches.
    ''' </summary>
    Private Sub StampaSituazioneCreditiDebiti_Click(sender As Object, e As EventArgs) Handles StampaSituazioneCreditiDebiti.Click

        Dim Scelta As Boolean

        If Modificato = True Then If VerificaModificato() = False Then Exit Sub

        Scelta = MsgBox("Visualizzare solo le scadenze NON saldate dell'anagrafica?", vbQuestion + vbYesNo + vbDefaultButton2) = MsgBoxResult.Yes

        If Scelta = True Then
            If Not ControllaSeAnagraficaHaScadenze(Val(Indice.Text), "NonSaldate") Then
                MsgBox("L'anagrafica non ha scadenza non saldate!", vbExclamation)
                Exit Sub
            Else
                ' This global flag carries the choice to the report, and g_QuerySelezioneReport is
                ' cleared before the preview opens.
                g_VisualizzaSoloScadenzeNonSaldateInStampaSituazionePagamentiAnagrafica = True
            End If
        Else
            If Not ControllaSeAnagraficaHaScadenze(Val(Indice.Text), "Tutte") Then
                MsgBox("L'anagrafica non ha movimenti associati!", vbExclamation)
                Exit Sub
            Else
                g_VisualizzaSoloScadenzeNonSaldateInStampaSituazionePagamentiAnagrafica = False
            End If
        End If

        g_ReportStampa = "StampaSituazioneCreditiDebitiAnagrafica"

        g_QuerySelezioneReport = ""

        Me.Cursor = Cursors.WaitCursor

        F_AnteprimaDiStampa.Show()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Re-enabling always sets the ImmagineAllegati1 icon, even when attachments exist, until
    ''' AggiornaLabelAllegati runs again.
    ''' </summary>
    Private Sub Allegati_EnabledChanged(sender As Object, e As EventArgs) Handles Allegati.EnabledChanged

        If Allegati.Enabled = True Then
            Allegati.Image = ImmagineAllegati1.Image
            Allegati.ForeColor = Color.Black
        Else
            Allegati.Image = ImmagineAllegati0.Image
            Allegati.ForeColor = Color.White
        End If

    End Sub

    Private Sub Cancella_EnabledChanged(sender As Object, e As EventArgs) Handles Cancella.EnabledChanged

        If Cancella.Enabled = True Then
            Cancella.Image = ImmagineCancella1.Image
            Cancella.ForeColor = Color.Black
        Else
            Cancella.Image = ImmagineCancella0.Image
            Cancella.ForeColor = Color.White
        End If

    End Sub

    Private Sub Stampa_EnabledChanged(sender As Object, e As EventArgs) Handles Stampa.EnabledChanged

        If Stampa.Enabled = True Then
            Stampa.Image = ImmagineStampa1.Image
            Stampa.ForeColor = Color.Black
        Else
            Stampa.Image = ImmagineStampa0.Image
            Stampa.ForeColor = Color.White
        End If

    End Sub

    Private Sub InfoAltro_Click(sender As Object, e As EventArgs) Handles InfoAltro.Click

        MsgBox("Campo aggiuntivo parametrico presente tra i dati dell'intestatario del documento ...", vbInformation)

    End Sub

    ''' <summary>
    ''' Does nothing without a scanned VAT number. If a card is loaded (index not 0), Nuova_Click
    ''' starts a blank one. It then searches by VAT. On a match the user may load that card,
    ''' optionally overwrite it with the QR values, and the method exits. Otherwise every QR value
    ''' is written into the new card.
    ''' </summary>
    Public Sub CaricaDatiQRCodeInCampi()

        If g_PartitaIvaQRCode = "" Then
            Exit Sub
        End If

        If Not Val(Indice.Text) = 0 Then
            Nuova_Click("", AcceptButton)
        End If

        If Not g_PartitaIvaQRCode = "" Then
            PartitaIva.Text = g_PartitaIvaQRCode

            If CercaAnagraficaDa("PartitaIva") = True Then
                If MsgBox("La partita iva corrisponde ad un'anagrafica esistente, caricarla?", vbYesNo + vbQuestion) = vbYes Then
                    CaricaDatiAnagrafica("PartitaIva")
                    If MsgBox("Aggiornare i campi con quelli appena letti tramite QR-Code?", vbYesNo + vbQuestion + vbDefaultButton2) = vbYes Then
                        ' NonFareSelectChangeRagioneSociale is held True while the fields are
                        ' written and reset to False afterwards.
                        NonFareSelectChangeRagioneSociale = True
                        RagioneSociale.Text = g_RagioneSocialeQRCode
                        Indirizzo.Text = g_IndirizzoQRCode
                        Cap.Text = g_CapQRCode
                        Comune.Text = g_ComuneQRCode
                        Provincia.Text = g_ProvinciaQRCode
                        CodiceFiscale.Text = g_CodiceFiscaleQRCode
                        If Not g_CodiceDestinatarioQRCode = "" Then
                            ' A 7-character recipient code selects AziendaPrivata and a
                            ' 6-character one selects PubblicaAmministrazione; other lengths keep
                            ' the current checkboxes.
                            If g_CodiceDestinatarioQRCode.Length = 7 Then
                                AziendaPrivata.Checked = True
                                PubblicaAmministrazione.Checked = False
                                UtentePrivato.Checked = False
                            End If
                            If g_CodiceDestinatarioQRCode.Length = 6 Then
                                AziendaPrivata.Checked = False
                                PubblicaAmministrazione.Checked = True
                            End If
                            ' Must come before writing CodiceUfficio, so the counter is computed
                            ' against the new MaxLength.
                            AggiornaSituazioneCampiPA()
                            CodiceUfficio.Text = g_CodiceDestinatarioQRCode
                        End If
                        PEC.Text = g_PECQRCode
                        NonFareSelectChangeRagioneSociale = False
                    End If
                    CodiceFiscale.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' Reached when no card has this VAT number or the user declined to load the existing one.
        NonFareSelectChangeRagioneSociale = True
        RagioneSociale.Text = g_RagioneSocialeQRCode
        Indirizzo.Text = g_IndirizzoQRCode
        Cap.Text = g_CapQRCode
        Comune.Text = g_ComuneQRCode
        Provincia.Text = g_ProvinciaQRCode
        PartitaIva.Text = g_PartitaIvaQRCode
        CodiceFiscale.Text = g_CodiceFiscaleQRCode
        If Not g_CodiceDestinatarioQRCode = "" Then
            If g_CodiceDestinatarioQRCode.Length = 7 Then
                AziendaPrivata.Checked = True
                PubblicaAmministrazione.Checked = False
            End If
            If g_CodiceDestinatarioQRCode.Length = 6 Then
                AziendaPrivata.Checked = False
                PubblicaAmministrazione.Checked = True
            End If
            AggiornaSituazioneCampiPA()
            CodiceUfficio.Text = g_CodiceDestinatarioQRCode
        End If
        PEC.Text = g_PECQRCode
        NonFareSelectChangeRagioneSociale = False
        CodiceFiscale.Focus()

    End Sub

    ''' <summary>
    ''' Asks about unsaved changes first. Disposing the default F_QrCode instance makes ShowDialog
    ''' build a fresh form each time.
    ''' </summary>
    Private Sub QRCode_Click(sender As Object, e As EventArgs) Handles QRCode.Click

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        ApertoFormQRCode = True

        F_QrCode.Dispose()
        F_QrCode.ShowDialog()
        F_SchedaAnagrafica_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes

    End Sub


End Class
