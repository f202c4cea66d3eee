' Builds the current document as a PDF and hands it, with recipient, subject and body, to the mail
' client named in the configuration; two small menu handlers sit alongside. InviaEmail_Click first
' runs the checks that can cancel the send, then renders the report chosen by FormatoStampa into
' Viewer1 and exports it to the shared temporary folder. After that it either writes the message
' fields to an INI file for a helper program or starts the client with a command line.
' ArgomentoRigaDiComando quotes one command-line argument. EliminaSpazi percent-encodes every
' character, while EliminaInvio only turns line breaks into %0D.
Imports System.IO

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check that can cancel (client configured, unsaved changes, activation) runs before the
    ''' PDF is built, so an abandoned send exports no file. Each client branch compares
    ''' g_ClientDiPostaPredefinito to an exact label, so a value that matches no branch exports the
    ''' PDF and launches nothing.
    ''' </summary>
    Private Sub InviaEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InviaEmail.Click
        ' With Resume Next in the handler, any statement that fails is skipped and the method
        ' carries on. Rendering and export use their own handler, which stops before any mail client.
        On Error GoTo Errore
        ' Pumping messages right after unchecking the preview lets pending UI work, including any
        ' handling of that change, run before rendering blocks the UI thread.
        VisualizzaAnteprima.Checked = False
        Application.DoEvents()
        ' An empty setting stops here with directions to the parameters menu; nothing has been
        ' saved or rendered yet.
        If g_ClientDiPostaPredefinito = "" Then MsgBox("Attenzione, non è stato selezionato alcun client di posta." + Chr(13) + "Per impostare il client di posta da utilizzare andare in:" + Chr(13) + Chr(34) + "File" + Chr(34) + " -> " + Chr(34) + "Configurazioni" + Chr(34) + " -> " + Chr(34) + "Parametri" + Chr(34), MsgBoxStyle.Exclamation) : Exit Sub
        ' If VerificaModificato returns False, the whole send is cancelled; if it returns True and
        ' the document is still flagged as modified, the save prompt below runs.
        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If
        If Modificato = True Then
            If MsgBox("Attenzione, il documento è stato modificato, salvarlo prima di stampare!", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation) = vbCancel Then
                Exit Sub
            Else
                ' The flag is raised only for this save call and lowered straight after it, so it
                ' does not stay set for later operations on the form.
                NoMSGConfermaOperazione = True
                Call SalvaDocumento_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
            End If
        End If
        ' This check comes after the save, so a demo user's changes are still stored before the
        ' licence dialog takes the place of the send. Any open instance is closed before the
        ' dialog is shown modally.
        If g_Attivato = False Then MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation) : F_Licenza.Close() : F_Licenza.ShowDialog() : Exit Sub
        ' %RagioneSociale% in the configured template is replaced by the RagioneSociale text; all
        ' other characters, line breaks included, pass on to the encodings below.
        Dim TestoEmail As String = g_TestoEmail.Replace("%RagioneSociale%", RagioneSociale.Text)
        ' The setting is read per document code, so each document type can name its own
        ' conditions; an empty value means no conditions pages are appended.
        g_NomeCondizioniDaAllegare = LeggiVarString("F_OpzioniStampaDocumento_CondizioniDaAllegare_" + CodiceDocumento.Text)
        Dim TestoTMP1 As String
        Dim VERNomeFileCopiaCartellaClientiOutlook As String
        Dim VERTestoHTMLEmail As String
        Dim VERTestoEmailAnsi As String
        ' When the configured partita IVA equals this fixed value, the program is activated and
        ' the code is one of six FAP codes, the number is left out of both the file name and the
        ' subject; the same test repeats wherever that text is built. The date is cut by position,
        ' so dd/mm/yyyy becomes dd-mm-yyyy, because slashes are not allowed in a Windows file
        ' name.
        If g_PartitaIvaInseritaInConfigurazioni = "12345678901" And g_Attivato = True And (CodiceDocumento.Text = "FAPFL" Or CodiceDocumento.Text = "FAPLOR" Or CodiceDocumento.Text = "FAPPIA" Or CodiceDocumento.Text = "FAPCON" Or CodiceDocumento.Text = "FAPPAG" Or CodiceDocumento.Text = "FAPEDP") Then
            VERNomeFileCopiaCartellaClientiOutlook = TipoDocumento.Text + " del " + Mid(DataDocumento.Text, 1, 2) + "-" + Mid(DataDocumento.Text, 4, 2) + "-" + Mid(DataDocumento.Text, 7, 4) + ".pdf"
        Else
            ' Example: type Fattura, number 12 and date dd/mm/yyyy give "Fattura N° 12 del
            ' dd-mm-yyyy.pdf".
            VERNomeFileCopiaCartellaClientiOutlook = TipoDocumento.Text + " N° " + NumeroDocumento.Text + " del " + Mid(DataDocumento.Text, 1, 2) + "-" + Mid(DataDocumento.Text, 4, 2) + "-" + Mid(DataDocumento.Text, 7, 4) + ".pdf"
        End If
        ' Two encodings of the same text. The ANSI one percent-encodes every character for
        ' command-line clients, and the HTML one keeps characters as they are except line breaks,
        ' for the INI file; accented letters are replaced first in both.
        VERTestoEmailAnsi = EliminaSpazi(SostituisciLettereAccentate(TestoEmail))
        VERTestoHTMLEmail = EliminaInvio(SostituisciLettereAccentate(TestoEmail))
        If g_PartitaIvaInseritaInConfigurazioni = "12345678901" And g_Attivato = True And (CodiceDocumento.Text = "FAPFL" Or CodiceDocumento.Text = "FAPLOR" Or CodiceDocumento.Text = "FAPPIA" Or CodiceDocumento.Text = "FAPCON" Or CodiceDocumento.Text = "FAPPAG" Or CodiceDocumento.Text = "FAPEDP") Then
            TestoTMP1 = EliminaSpazi(TipoDocumento.Text + " del " + DataDocumento.Text)
        Else
            ' Subject for the command-line clients, percent-encoded in full: for example, the
            ' space in "n° 12" becomes %20, while the degree sign is kept as is.
            TestoTMP1 = EliminaSpazi(TipoDocumento.Text + " n° " + NumeroDocumento.Text + SerieDocumento.Text + " del " + DataDocumento.Text)
        End If
        ' The wait cursor covers rendering and export; both error labels restore the default
        ' cursor.
        Me.Cursor = Cursors.WaitCursor
        On Error GoTo ErroreEsportazione
        ' FormatoStampa's text must match one of the three labels exactly. Otherwise no report
        ' runs, and the export below uses whatever document Viewer1 already held.
        Select Case FormatoStampa.Text
            Case "A4 - Completo"
                ' g_ReportStampa is set to the report's name before each report is constructed and
                ' run.
                If ModelloX.Checked = False Then
                    g_ReportStampa = "StampaDocumento"
                Else
                    g_ReportStampa = "StampaSemplificato"
                End If
                ' The main report runs first, then each page of the conditions report is appended
                ' to its document in order, so the PDF holds the document followed by the
                ' conditions; a conditions report with no pages adds nothing.
                If g_NomeCondizioniDaAllegare <> "" Then
                    Dim Report1 As New StampaDocumento
                    Report1.Run()

                    Dim Report2 As New StampaCondizioniAllegate
                    Report2.Run()
                    Dim i As Integer
                    For i = 0 To Report2.Document.Pages.Count - 1
                        Report1.Document.Pages.Add(Report2.Document.Pages.Item(i))
                    Next
                    Viewer1.Document = Report1.Document
                Else
                    Dim Report As New StampaDocumento
                    Report.Run()
                    Viewer1.Document = Report.Document
                End If
            Case "A5 - Semplificato doppio"
                g_ReportStampa = "StampaDocumentoA5Doppio"
                Dim Report As New StampaDocumentoA5Doppio
                Report.Run()
                Viewer1.Document = Report.Document
            Case "A5 - Semplificato"
                g_ReportStampa = "StampaDocumentoA5Singolo"
                Dim Report As New StampaDocumentoA5Singolo
                Report.Run()
                Viewer1.Document = Report.Document
        End Select
        ' The PDF is written to the shared temporary folder under the name built above, and every
        ' client branch attaches this same path.
        PdfExport1.Export(Viewer1.Document, g_CartellaCondivisaFileTemporanei + "\" + VERNomeFileCopiaCartellaClientiOutlook)
        On Error GoTo Errore
        ' The recipient address is looked up from the anagraphic code and passed as it is to
        ' whichever client is used.
        Dim EmailAnagrafica As String = TrovaEmailAnagrafica(CodiceAnagrafica.Text)
        Me.Cursor = Cursors.Default
        'apertura con outlook
        If g_ClientDiPostaPredefinito = "Outlook 2003 / Windows Live Mail / Outlook Express" Then
            ' Removes any Email.ini under the user's application-data folder, then writes the four
            ' message keys to Email.ini in the shared folder. The body uses the line-break-only
            ' encoding, so it stays on one INI line with line feeds dropped.
            If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Sollerix\Email.ini") = True Then File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Sollerix\Email.ini")
            ScriviSuIni(g_CartellaCondivisa + "\" + "Email.ini", "Configurazioni", "Email", EmailAnagrafica, False)
            If g_PartitaIvaInseritaInConfigurazioni = "12345678901" And g_Attivato = True And (CodiceDocumento.Text = "FAPFL" Or CodiceDocumento.Text = "FAPLOR" Or CodiceDocumento.Text = "FAPPIA" Or CodiceDocumento.Text = "FAPCON" Or CodiceDocumento.Text = "FAPPAG" Or CodiceDocumento.Text = "FAPEDP") Then
                ScriviSuIni(g_CartellaCondivisa + "\" + "Email.ini", "Configurazioni", "OggettoEmail", TipoDocumento.Text + " del " + DataDocumento.Text, False)
            Else
                ScriviSuIni(g_CartellaCondivisa + "\" + "Email.ini", "Configurazioni", "OggettoEmail", TipoDocumento.Text + " n° " + NumeroDocumento.Text + SerieDocumento.Text + " del " + DataDocumento.Text, False)
            End If
            ScriviSuIni(g_CartellaCondivisa + "\" + "Email.ini", "Configurazioni", "PercorsoFile", g_CartellaCondivisaFileTemporanei + "\" + VERNomeFileCopiaCartellaClientiOutlook, False)
            ScriviSuIni(g_CartellaCondivisa + "\" + "Email.ini", "Configurazioni", "CorpoEmail", VERTestoHTMLEmail, False)
            ' The helper runs only if Email.exe sits next to the program; when it is absent
            ' nothing is launched and no message appears. The 1 is passed as its argument string.
            If File.Exists(My.Application.Info.DirectoryPath + "\Email.exe") = True Then Process.Start(My.Application.Info.DirectoryPath + "\Email.exe", 1)
        End If
        'apertura con thunderbird
        If g_ClientDiPostaPredefinito = "Mozilla Thunderbird" Then
            Dim TrovatoFile As Boolean = False
            Dim PercorsoFile As String = ""
            ' Each candidate that exists overwrites the previous one, so among the standard paths
            ' the last one found wins. The configured alternative path is tried only when none of
            ' them exists.
            If File.Exists("c:\Programmi\Mozilla Thunderbird\thunderbird.exe") = True Then PercorsoFile = "c:\Programmi\Mozilla Thunderbird\thunderbird.exe" : TrovatoFile = True
            If File.Exists("c:\Program files (x86)\Mozilla Thunderbird\thunderbird.exe") = True Then PercorsoFile = "c:\Program files (x86)\Mozilla Thunderbird\thunderbird.exe" : TrovatoFile = True
            If File.Exists("c:\Programmi (x86)\Mozilla Thunderbird\thunderbird.exe") = True Then PercorsoFile = "c:\Programmi (x86)\Mozilla Thunderbird\thunderbird.exe" + Chr(34) : TrovatoFile = True
            If File.Exists("c:\Program files\Mozilla Thunderbird\thunderbird.exe") = True Then PercorsoFile = "c:\Program files\Mozilla Thunderbird\thunderbird.exe" : TrovatoFile = True
            If g_PercorsoAlternativoClientDiPosta <> "" And TrovatoFile = False Then If File.Exists(g_PercorsoAlternativoClientDiPosta) = True Then PercorsoFile = g_PercorsoAlternativoClientDiPosta : TrovatoFile = True
            ' Shell's style 1 opens the client in normal, focused mode. When no executable is
            ' found, the handler stops with a message, and the exported PDF stays in the temporary
            ' folder.
            If TrovatoFile = True Then
                If g_PartitaIvaInseritaInConfigurazioni = "12345678901" And g_Attivato = True And (CodiceDocumento.Text = "FAPFL" Or CodiceDocumento.Text = "FAPLOR" Or CodiceDocumento.Text = "FAPPIA" Or CodiceDocumento.Text = "FAPCON" Or CodiceDocumento.Text = "FAPPAG" Or CodiceDocumento.Text = "FAPEDP") Then
                    ' -compose takes one comma-separated list of key='value' pairs. Quoting the
                    ' whole list keeps it as a single argument. A quoted value ends at the first
                    ' apostrophe followed by a comma, so the body goes unquoted and percent-encoded
                    ' (UTF-8), which Thunderbird decodes back to TestoEmail.
                    Shell(PercorsoFile + " -compose " + ArgomentoRigaDiComando("to='" + EmailAnagrafica + "',subject='" + TipoDocumento.Text + " del " + DataDocumento.Text + "',body=" + Uri.EscapeDataString(TestoEmail) + ",attachment='" + g_CartellaCondivisaFileTemporanei + "\" + VERNomeFileCopiaCartellaClientiOutlook + "'"), 1)
                Else
                    ' Same argument as above, with number and series added to the subject.
                    Shell(PercorsoFile + " -compose " + ArgomentoRigaDiComando("to='" + EmailAnagrafica + "',subject='" + TipoDocumento.Text + " n° " + NumeroDocumento.Text + SerieDocumento.Text + " del " + DataDocumento.Text + "',body=" + Uri.EscapeDataString(TestoEmail) + ",attachment='" + g_CartellaCondivisaFileTemporanei + "\" + VERNomeFileCopiaCartellaClientiOutlook + "'"), 1)
                End If
            Else
                MsgBox("Mozilla Thunderbird non risulta installato!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        'apertura con outlook
        If g_ClientDiPostaPredefinito = "Outlook 2007" Then
            Dim TrovatoFile As Boolean = False
            Dim PercorsoFile As String = ""
            ' Same search as the previous branch: later hits override earlier ones, then the
            ' configured alternative is tried.
            If File.Exists("c:\Programmi\Microsoft Office\Office12\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi\Microsoft Office\Office12\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files (x86)\Microsoft Office\Office12\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files (x86)\Microsoft Office\Office12\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Programmi (x86)\Microsoft Office\Office12\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi (x86)\Microsoft Office\Office12\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files\Microsoft Office\Office12\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files\Microsoft Office\Office12\OUTLOOK.exe" : TrovatoFile = True
            If g_PercorsoAlternativoClientDiPosta <> "" And TrovatoFile = False Then If File.Exists(g_PercorsoAlternativoClientDiPosta) = True Then PercorsoFile = g_PercorsoAlternativoClientDiPosta : TrovatoFile = True
            If TrovatoFile = True Then
                ' /a attaches the quoted PDF path, and /m receives recipient, subject and body
                ' joined with "&" as one quoted argument. Subject and body are already
                ' percent-encoded, so spaces and line breaks do not split that argument.
                Shell(PercorsoFile + " /a " + Chr(34) + g_CartellaCondivisaFileTemporanei + "\" + VERNomeFileCopiaCartellaClientiOutlook + Chr(34) + " /m " + ArgomentoRigaDiComando(EmailAnagrafica + "&subject=" + TestoTMP1 + "&body=" + VERTestoEmailAnsi), 1)
            Else
                MsgBox("Outlook 2007 non risulta installato!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        'apertura con outlook
        If g_ClientDiPostaPredefinito = "Outlook 2010" Then
            Dim TrovatoFile As Boolean = False
            Dim PercorsoFile As String = ""
            If File.Exists("c:\Programmi\Microsoft Office\Office14\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi\Microsoft Office\Office14\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files (x86)\Microsoft Office\Office14\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files (x86)\Microsoft Office\Office14\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Programmi (x86)\Microsoft Office\Office14\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi (x86)\Microsoft Office\Office14\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files\Microsoft Office\Office14\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files\Microsoft Office\Office14\OUTLOOK.exe" : TrovatoFile = True
            If g_PercorsoAlternativoClientDiPosta <> "" And TrovatoFile = False Then If File.Exists(g_PercorsoAlternativoClientDiPosta) = True Then PercorsoFile = g_PercorsoAlternativoClientDiPosta : TrovatoFile = True
            If TrovatoFile = True Then
                ' Same command line as the Office12 branch, pointing at the Office14 executable.
                Shell(PercorsoFile + " /a " + Chr(34) + g_CartellaCondivisaFileTemporanei + "\" + VERNomeFileCopiaCartellaClientiOutlook + Chr(34) + " /m " + ArgomentoRigaDiComando(EmailAnagrafica + "&subject=" + TestoTMP1 + "&body=" + VERTestoEmailAnsi), 1)
            Else
                MsgBox("Outlook 2010 non risulta installato!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        'apertura con outlook
        If g_ClientDiPostaPredefinito = "Outlook 2013" Then
            Dim TrovatoFile As Boolean = False
            Dim PercorsoFile As String = ""
            If File.Exists("c:\Programmi\Microsoft Office\Office15\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi\Microsoft Office\Office15\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files (x86)\Microsoft Office\Office15\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files (x86)\Microsoft Office\Office15\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Programmi (x86)\Microsoft Office\Office15\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi (x86)\Microsoft Office\Office15\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files\Microsoft Office\Office15\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files\Microsoft Office\Office15\OUTLOOK.exe" : TrovatoFile = True
            If g_PercorsoAlternativoClientDiPosta <> "" And TrovatoFile = False Then If File.Exists(g_PercorsoAlternativoClientDiPosta) = True Then PercorsoFile = g_PercorsoAlternativoClientDiPosta : TrovatoFile = True
            If TrovatoFile = True Then
                ' Same command line as the Office12 branch, pointing at the Office15 executable.
                Shell(PercorsoFile + " /a " + Chr(34) + g_CartellaCondivisaFileTemporanei + "\" + VERNomeFileCopiaCartellaClientiOutlook + Chr(34) + " /m " + ArgomentoRigaDiComando(EmailAnagrafica + "&subject=" + TestoTMP1 + "&body=" + VERTestoEmailAnsi), 1)
            Else
                MsgBox("Outlook 2013 non risulta installato!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        'apertura con outlook
        If g_ClientDiPostaPredefinito = "Outlook 2016" Then
            Dim TrovatoFile As Boolean = False
            Dim PercorsoFile As String = ""
            ' Eight candidates across the root\Office16 and Office16 folders; a hit in a plain
            ' Office16 folder overrides a root one because it is checked later.
            If File.Exists("c:\Programmi\Microsoft Office\root\Office16\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi\Microsoft Office\root\Office16\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files (x86)\Microsoft Office\root\Office16\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files (x86)\Microsoft Office\root\Office16\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Programmi (x86)\Microsoft Office\root\Office16\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi (x86)\Microsoft Office\root\Office16\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files\Microsoft Office\root\Office16\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files\Microsoft Office\root\Office16\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Programmi\Microsoft Office\Office16\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi\Microsoft Office\Office16\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files (x86)\Microsoft Office\Office16\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files (x86)\Microsoft Office\Office16\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Programmi (x86)\Microsoft Office\Office16\OUTLOOK.exe") = True Then PercorsoFile = "c:\Programmi (x86)\Microsoft Office\Office16\OUTLOOK.exe" : TrovatoFile = True
            If File.Exists("c:\Program files\Microsoft Office\Office16\OUTLOOK.exe") = True Then PercorsoFile = "c:\Program files\Microsoft Office\Office16\OUTLOOK.exe" : TrovatoFile = True
            If g_PercorsoAlternativoClientDiPosta <> "" And TrovatoFile = False Then If File.Exists(g_PercorsoAlternativoClientDiPosta) = True Then PercorsoFile = g_PercorsoAlternativoClientDiPosta : TrovatoFile = True
            If TrovatoFile = True Then
                ' Here "?" separates the recipient from the subject, giving a mailto-style query
                ' of the form recipient?subject=...&body=....
                Shell(PercorsoFile + " /a " + Chr(34) + g_CartellaCondivisaFileTemporanei + "\" + VERNomeFileCopiaCartellaClientiOutlook + Chr(34) + " /m " + ArgomentoRigaDiComando(EmailAnagrafica + "?subject=" + TestoTMP1 + "&body=" + VERTestoEmailAnsi), 1)
            Else
                MsgBox("Outlook 2016 non risulta installato!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        ' Blocks the UI thread for two seconds after launching, so the form is unresponsive for
        ' that time.
        Threading.Thread.Sleep(2000)
        On Error GoTo 0
        Exit Sub
' Restores the cursor, then continues at the statement after the one that failed.
Errore:
        Me.Cursor = Cursors.Default
        Resume Next
' Reached only from rendering or export: the user sees the error text, and no client is started.
ErroreEsportazione:
        Me.Cursor = Cursors.Default
        MsgBox("Errore durante la creazione del documento PDF: " + Err.Description, MsgBoxStyle.Critical)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Wraps one value in quotes so the standard Windows argument parser reads it back unchanged.
    ''' Backslashes stay literal except before a quote or at the very end, where they are doubled.
    ''' Example: C:\dir\ gives "C:\dir\\", and a\"b gives "a\\\"b".
    ''' </summary>
    Private Function ArgomentoRigaDiComando(ByVal Testo As String) As String
        Dim Risultato As New System.Text.StringBuilder()
        ' Barre counts backslashes that have been seen but not yet written, because how many to
        ' emit depends on the character that follows.
        Dim Barre As Integer = 0
        Risultato.Append(Chr(34))
        For Each Carattere As Char In Testo
            If Carattere = "\"c Then
                Barre += 1
            ElseIf Carattere = Chr(34) Then
                ' Before a quote, 2n+1 backslashes are written: 2n stand for the n pending ones,
                ' and one escapes the quote. One pending backslash therefore writes three.
                Risultato.Append("\"c, Barre * 2 + 1)
                Risultato.Append(Carattere)
                Barre = 0
            Else
                ' Before any other character, pending backslashes are written unchanged.
                Risultato.Append("\"c, Barre)
                Risultato.Append(Carattere)
                Barre = 0
            End If
        Next
        ' Trailing backslashes are doubled so the closing quote is not read as escaped; empty
        ' input gives just a pair of quotes.
        Risultato.Append("\"c, Barre * 2)
        Risultato.Append(Chr(34))
        Return Risultato.ToString()
    End Function

    ''' <summary>
    ''' Percent-encodes each character from the ANSI code Asc returns, so "Ab " becomes %41%62%20. A
    ''' carriage return becomes %0D, a line feed is dropped, and code 176 is kept as the character
    ''' itself. Hex writes no leading zero, so codes below 16 give a single digit.
    ''' </summary>
    Function EliminaSpazi(ByVal TestoTMP As String) As String
        Dim EliminaSpaziRET As String = ""
        Dim StringaTmpCar As String
        Dim TestoTMPInvio As String = ""
        Dim i As Integer
        For i = 1 To Len(TestoTMP)
            StringaTmpCar = Mid(TestoTMP, i, 1)
            If Asc(StringaTmpCar) = 13 Then
                TestoTMPInvio = TestoTMPInvio + "%0D"
            End If
            If Asc(StringaTmpCar) = 10 Then
                TestoTMPInvio = TestoTMPInvio + ""
            End If
            If Asc(StringaTmpCar) = 176 Then
                TestoTMPInvio = TestoTMPInvio + "°"
            End If
            If Asc(StringaTmpCar) <> 13 And Asc(StringaTmpCar) <> 10 And Asc(StringaTmpCar) <> 176 Then
                TestoTMPInvio = TestoTMPInvio + "%" + Hex(Asc(StringaTmpCar))
            End If
        Next
        EliminaSpaziRET = TestoTMPInvio
        EliminaSpazi = EliminaSpaziRET
    End Function
    ''' <summary>
    ''' Keeps every character except line breaks: a carriage return becomes %0D and a line feed is
    ''' dropped, so "a", CR, LF, "b" gives a%0Db.
    ''' </summary>
    Function EliminaInvio(ByVal TestoTMP As String) As String
        Dim EliminaSpaziRET As String = ""
        Dim StringaTmpCar As String
        Dim TestoTMPInvio As String = ""
        Dim i As Integer
        For i = 1 To Len(TestoTMP)
            StringaTmpCar = Mid(TestoTMP, i, 1)
            Select Case Asc(StringaTmpCar)
                Case 13
                    TestoTMPInvio = TestoTMPInvio + "%0D"
                Case 10
                    TestoTMPInvio = TestoTMPInvio + ""
                Case Else
                    TestoTMPInvio = TestoTMPInvio + StringaTmpCar
            End Select
        Next
        EliminaSpaziRET = TestoTMPInvio
        EliminaInvio = EliminaSpaziRET
    End Function
    Private Sub OpzioniStampaDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpzioniStampaDocumentoToolStripMenuItem.Click
        F_OpzioniStampaDocumento.ShowDialog()
    End Sub

    Private Sub InformazioniRiferimento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InformazioniRiferimento.Click
        On Error Resume Next
        ' The text reaches the information dialog through the global g_TestoInformazioni, so it
        ' must be set before ShowDialog; Resume Next lets any failure in between pass silently.
        g_TestoInformazioni = "In questa sezione devono essere inseriti i dati del documento ricevuto dal fornitore." + vbNewLine + vbNewLine
        g_TestoInformazioni = g_TestoInformazioni + "Automaticamente il programma potrà così creare le relative scadenze ..."
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

End Class
