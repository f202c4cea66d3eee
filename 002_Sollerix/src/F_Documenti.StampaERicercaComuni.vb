' Prints the current document, exports it to PDF or prints it unattended, and runs the address
' lookup against a separate OleDb database of municipalities. The two click handlers force a save
' when Modificato is set, refuse a document with no body rows unless ModelloX is checked, and stop
' when the licence check leaves g_Attivato False. After those checks they set g_ReportStampa, run
' one report class and assign its Document to Viewer1, which then prints or is passed to
' PdfExport1. The lookup routines open and close the shared ConnessioneDBCOMUNI on each call and
' fill either the ComuniTrovati list or the single-result labels. ChiudiCampiRiceraComuni hides
' and empties that list and those labels again.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the report straight to the printer. Copies come from g_NumeroCopieStampaDocumento, and
    ''' the printer comes from g_StampantePredefinita when that is set. Any runtime error jumps to
    ''' ErroreStampa, which restores the cursor and shows Err.Description.
    ''' </summary>
    Sub StampaDirettaDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaDirettaDocumento.Click

        On Error GoTo ErroreStampa

        VisualizzaAnteprima.Checked = False
        ' DoEvents handles pending window messages, including those caused by clearing the preview
        ' checkbox, before the save and the report build start.
        Application.DoEvents()

        If Modificato = True Then
            Dim Risp As MsgBoxResult
            Risp = MsgBox("Attenzione, il documento è stato modificato, salvarlo prima di stampare!", vbExclamation + vbOKCancel)

            If Risp = vbCancel Then
                Exit Sub
            Else
                ' The flag is raised only around this one reuse of the save click handler and
                ' lowered right after, so it does not carry over to later saves.
                NoMSGConfermaOperazione = True
                SalvaDocumento_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
            End If
        End If

        ' A RowCount of 0 or 1 counts as an empty body. When ModelloX is checked, this check is
        ' skipped entirely.
        If Righe.RowCount <= 1 And ModelloX.Checked = False Then
            MsgBox("Attenzione, per poter stampare valorizzare almeno una riga nel corpo del documento!", MsgBoxStyle.Information)
            Righe.Focus()
            Exit Sub
        End If

        VerificaLicenza("DaDatabase", "", "")

        ' g_Attivato is read right after VerificaLicenza. When it is False, the licence form is
        ' closed, reopened modally, and printing stops.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        ' The conditions name is stored per document code. A non-empty value makes the A4 layout
        ' append the pages of the conditions report.
        g_NomeCondizioniDaAllegare = LeggiVarString("F_OpzioniStampaDocumento_CondizioniDaAllegare_" & CodiceDocumento.Text)

        'DICHIARAZIONI PER I SINGOLI DOCUMENTI

        If DaTerzi.Checked = True Then

            ' Documents received from third parties always use the incoming-document report,
            ' whatever FormatoStampa says.
            g_ReportStampa = "StampaDocumentoInEntrata"
            Dim r As New StampaDocumentoInEntrata
            r.Run()

            Viewer1.Document = r.Document

        Else

            ' Only these three exact texts are matched. Any other text builds no report, and
            ' Viewer1 keeps the Document it already had.
            Select Case FormatoStampa.Text

                Case Is = "A4 - Completo"

                    ' ModelloX changes only g_ReportStampa. The class built in both cases is
                    ' StampaDocumento.
                    If ModelloX.Checked = False Then
                        g_ReportStampa = "StampaDocumento"
                    Else
                        g_ReportStampa = "StampaSemplificato"
                    End If

                    If g_NomeCondizioniDaAllegare <> "" Then

                        Dim r As New StampaDocumento
                        r.Run()
                        Dim s As New StampaCondizioniAllegate
                        s.Run()

                        Dim f As Integer
                        ' Conditions pages are appended in order to the main document, so one
                        ' Document prints both. For example, 2 document pages plus 3 conditions
                        ' pages give 5 pages.
                        For f = 0 To s.Document.Pages.Count - 1
                            r.Document.Pages.Add(s.Document.Pages(f))
                        Next

                        Viewer1.Document = r.Document
                    Else
                        Dim r As New StampaDocumento
                        r.Run()
                        Viewer1.Document = r.Document
                    End If


                Case Is = "A5 - Semplificato doppio"

                    g_ReportStampa = "StampaDocumentoA5Doppio"
                    Dim r As New StampaDocumentoA5Doppio
                    r.Run()

                    Viewer1.Document = r.Document

                Case Is = "A5 - Semplificato"

                    g_ReportStampa = "StampaDocumentoA5Singolo"
                    Dim r As New StampaDocumentoA5Singolo
                    r.Run()

                    Viewer1.Document = r.Document

            End Select

        End If

        Me.Cursor = Cursors.WaitCursor

        ' If the copies value cannot convert to Short, the conversion raises an error that
        ' ErroreStampa reports.
        Viewer1.Document.Printer.PrinterSettings.Copies = CShort(g_NumeroCopieStampaDocumento)
        If g_StampantePredefinita <> "" Then Viewer1.Document.Printer.PrinterSettings.PrinterName = g_StampantePredefinita
        Viewer1.Document.Print()

        Me.Cursor = Cursors.Default

        ' Exit Sub keeps the normal path from falling into the error label below.
        On Error GoTo 0

        Exit Sub

ErroreStampa:

        Me.Cursor = Cursors.Default
        MsgBox(Err.Description)

    End Sub

    ''' <summary>
    ''' Runs the same save, row and licence checks as direct printing and then exports to PDF. There
    ''' is no DaTerzi branch here, so FormatoStampa alone picks the report.
    ''' </summary>
    Sub StampaPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaPdf.Click

        On Error GoTo ErroreStampa

        VisualizzaAnteprima.Checked = False
        Application.DoEvents()

        If Modificato = True Then
            Dim Risp As MsgBoxResult
            Risp = MsgBox("Attenzione, il documento è stato modificato, salvarlo prima di stampare!", vbExclamation + vbOKCancel)

            If Risp = vbCancel Then
                Exit Sub
            Else
                NoMSGConfermaOperazione = True
                SalvaDocumento_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
            End If
        End If

        If Righe.RowCount <= 1 And ModelloX.Checked = False Then
            MsgBox("Attenzione, per poter stampare valorizzare almeno una riga nel corpo del documento!", MsgBoxStyle.Information)
            Righe.Focus()
            Exit Sub
        End If

        VerificaLicenza("DaDatabase", "", "")

        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'DICHIARAZIONI PER I SINGOLI DOCUMENTI

        g_NomeCondizioniDaAllegare = LeggiVarString("F_OpzioniStampaDocumento_CondizioniDaAllegare_" & CodiceDocumento.Text)

        Select Case FormatoStampa.Text

            Case Is = "A4 - Completo"

                If ModelloX.Checked = False Then
                    g_ReportStampa = "StampaDocumento"
                Else
                    g_ReportStampa = "StampaSemplificato"
                End If

                If g_NomeCondizioniDaAllegare <> "" Then

                    Dim r As New StampaDocumento
                    r.Run()
                    Dim s As New StampaCondizioniAllegate
                    s.Run()

                    Dim f As Integer
                    For f = 0 To s.Document.Pages.Count - 1
                        r.Document.Pages.Add(s.Document.Pages(f))
                    Next

                    Viewer1.Document = r.Document
                Else
                    Dim r As New StampaDocumento
                    r.Run()
                    Viewer1.Document = r.Document
                End If

            Case Is = "A5 - Semplificato doppio"

                g_ReportStampa = "StampaDocumentoA5Doppio"
                Dim r As New StampaDocumentoA5Doppio
                r.Run()

                Viewer1.Document = r.Document

            Case Is = "A5 - Semplificato"

                g_ReportStampa = "StampaDocumentoA5Singolo"
                Dim r As New StampaDocumentoA5Singolo
                r.Run()

                Viewer1.Document = r.Document

        End Select

        Me.Cursor = Cursors.Default

        Dim Percorso As String
        ' The last folder is stored under a key built from the report name, such as
        ' PercorsoPredefinitoPDF_StampaDocumentoA5Singolo. This lets each layout remember its own
        ' folder.
        Percorso = LeggiVarString("PercorsoPredefinitoPDF_" & g_ReportStampa)

        ' In multiple-export mode no dialog is shown, and the file goes straight to
        ' g_PercorsoFileDaEsportareInPDF.
        If g_EsportazioneMultiplaDocumentiInPDF = False Then

            Dim PDFDirectory As New SaveFileDialog

            PDFDirectory.CreatePrompt = True

            ' For this exact configured partita IVA, with an activated licence and one of the
            ' listed document codes, the suggested file name leaves out the number and series.
            If g_PartitaIvaInseritaInConfigurazioni = "12345678901" And g_Attivato = True And (CodiceDocumento.Text = "FAPFL" Or CodiceDocumento.Text = "FAPLOR" Or CodiceDocumento.Text = "FAPPIA" Or CodiceDocumento.Text = "FAPCON" Or CodiceDocumento.Text = "FAPPAG" Or CodiceDocumento.Text = "FAPEDP") Then
                ' Date characters 1-2, 4-5 and 7-10 are joined with dashes, so text shaped
                ' dd/mm/yyyy becomes dd-mm-yyyy in the file name.
                PDFDirectory.FileName = TipoDocumento.Text & " del " & Mid(DataDocumento.Text, 1, 2) & "-" & Mid(DataDocumento.Text, 4, 2) & "-" & Mid(DataDocumento.Text, 7, 4)
            Else
                ' The series goes through PulisciSerieDocumento so that slashes and spaces in it
                ' do not end up in the file name.
                PDFDirectory.FileName = TipoDocumento.Text & " N° " & NumeroDocumento.Text & PulisciSerieDocumento(SerieDocumento.Text) & " del " & Mid(DataDocumento.Text, 1, 2) & "-" & Mid(DataDocumento.Text, 4, 2) & "-" & Mid(DataDocumento.Text, 7, 4)
            End If

            PDFDirectory.Filter = "PDF (*.pdf)|*.pdf"

            ' A missing, deleted or empty stored folder falls back to the user's Desktop.
            If Directory.Exists(Percorso) And Percorso <> "" Then
                PDFDirectory.InitialDirectory = Percorso
            Else
                PDFDirectory.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
            End If

            If PDFDirectory.ShowDialog() = Windows.Forms.DialogResult.OK Then

                PdfExport1.Export(Viewer1.Document, PDFDirectory.FileName)

                ' Only the folder part is remembered, and only after an export confirmed with OK.
                ScriviVarString("PercorsoPredefinitoPDF_" & g_ReportStampa, Path.GetDirectoryName(PDFDirectory.FileName))

                MsgBox("Esportazione Effettuata!", vbInformation)

            End If

        Else

            ' PDF1 is the fallback name. The name is joined to the folder as is, so any extension
            ' must already be part of it.
            If g_NomeFileDaEsportareInPDF = "" Then g_NomeFileDaEsportareInPDF = "PDF1"

            PdfExport1.Export(Viewer1.Document, g_PercorsoFileDaEsportareInPDF & "\" & g_NomeFileDaEsportareInPDF)

        End If

        On Error GoTo 0

        Exit Sub

ErroreStampa:

        MsgBox(Err.Description)

    End Sub

    ''' <summary>
    ''' Replaces each / and \ with - and drops spaces, leaving every other character unchanged. For
    ''' example, "A / 2" becomes "A-2". An empty input returns an empty string.
    ''' </summary>
    Public Function PulisciSerieDocumento(ByVal StringaTMP As String) As String

        Dim LenStringa As String
        Dim k As Integer
        Dim Carattere, StringaTMP1 As String
        PulisciSerieDocumento = ""
        StringaTMP1 = ""
        Carattere = ""
        LenStringa = ""
        For k = 1 To Len(StringaTMP)
            Carattere = Mid(StringaTMP, k, 1)
            Select Case LCase(Carattere)
                Case Is = "/"
                    Carattere = "-"
                Case Is = "\"
                    Carattere = "-"
                Case Is = " "
                    Carattere = ""
                Case Else
                    Carattere = Carattere
            End Select
            StringaTMP1 = StringaTMP1 & Carattere
        Next k
        LenStringa = StringaTMP1
        PulisciSerieDocumento = LenStringa

    End Function


    ''' <summary>
    ''' Prints without any dialog. It skips the save, row and licence checks, never appends
    ''' conditions pages, and ignores DaTerzi. It also has no error handler.
    ''' </summary>
    Public Sub StampaAutomatica()

        Me.Cursor = Cursors.WaitCursor

        Select Case FormatoStampa.Text

            Case Is = "A4 - Completo"

                If ModelloX.Checked = False Then
                    g_ReportStampa = "StampaDocumento"
                Else
                    g_ReportStampa = "StampaSemplificato"
                End If

                Dim r As New StampaDocumento
                r.Run()

                Viewer1.Document = r.Document

            Case Is = "A5 - Semplificato doppio"

                g_ReportStampa = "StampaDocumentoA5Doppio"
                Dim r As New StampaDocumentoA5Doppio
                r.Run()

                Viewer1.Document = r.Document

            Case Is = "A5 - Semplificato"

                g_ReportStampa = "StampaDocumentoA5Singolo"
                Dim r As New StampaDocumentoA5Singolo
                r.Run()

                Viewer1.Document = r.Document

        End Select

        Viewer1.Document.Printer.PrinterSettings.Copies = CShort(g_NumeroCopieStampaAutomaticaDocumenti)
        ' The automatic-print printer wins when set. Otherwise the default printer is used when
        ' set. When both are empty, the printer already on the document stays.
        If g_StampanteStampaAutomaticaDocumenti <> "" Then Viewer1.Document.Printer.PrinterSettings.PrinterName = g_StampanteStampaAutomaticaDocumenti Else If g_StampantePredefinita <> "" Then Viewer1.Document.Printer.PrinterSettings.PrinterName = g_StampantePredefinita
        Viewer1.Document.Print(False, False)

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Runs a count first, and the count decides the display. Zero matches hide everything, one
    ''' match fills the labels, and several matches fill the list.
    ''' </summary>
    Sub TrovaComuniDaCap()

        Dim ComandoSelect As New OleDbCommand

        ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select count(*) FROM Comuni where Cap = ? "

        ComandoSelect.CommandText = g_Comando
        ComandoSelect.Connection = ConnessioneDBCOMUNI
        ComandoSelect.Parameters.AddWithValue("@Cap", Cap.Text)

        Dim ContaRecord As Integer
        ContaRecord = CInt(ComandoSelect.ExecuteScalar())

        ' The same command object is reused, so the @Cap parameter added earlier stays bound to
        ' the placeholder of this second query.
        g_Comando = "Select * FROM Comuni where Cap = ? order by comune "

        ComandoSelect.CommandText = g_Comando
        ComandoSelect.Connection = ConnessioneDBCOMUNI

        Dim DatiAnagrafici As OleDbDataReader

        DatiAnagrafici = ComandoSelect.ExecuteReader()

        If ContaRecord <> 0 Then

            ' With several matches, CapTrovato and ProvinciaTrovata end up holding the values of
            ' the last row read, since rows come ordered by comune.
            If ContaRecord > 1 Then
                With DatiAnagrafici
                    Do While .Read = True
                        ComuniTrovati.Items.Add(DatiAnagrafici!Comune)
                        CapTrovato.Text = DatiAnagrafici!Cap
                        ProvinciaTrovata.Text = DatiAnagrafici!Provincia
                        ComuneTrovato.Visible = False
                        ProvinciaTrovata.Visible = True
                        CapTrovato.Visible = True
                        ComuniTrovati.Visible = True

                        ComuniTrovati.Focus()

                    Loop
                End With
            Else
                ' Exactly one row exists here, so a single Read positions the reader on it.
                DatiAnagrafici.Read()

                CapTrovato.Text = DatiAnagrafici!Cap
                ComuneTrovato.Text = DatiAnagrafici!Comune
                ProvinciaTrovata.Text = DatiAnagrafici!Provincia

                ComuneTrovato.Visible = True
                ProvinciaTrovata.Visible = True
                CapTrovato.Visible = True
                ComuniTrovati.Visible = False
            End If

        Else

            ChiudiCampiRiceraComuni()

        End If

        ' The reader is closed before its connection, because an open reader keeps that connection
        ' busy.
        DatiAnagrafici.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    ''' <summary>
    ''' Works like the CAP search but filters by province. It uses the reused parameter the same
    ''' way.
    ''' </summary>
    Sub TrovaComuniDaProvincia()

        Dim ComandoSelect As New OleDbCommand

        ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select count(*) FROM Comuni where Provincia = ? "

        ComandoSelect.CommandText = g_Comando
        ComandoSelect.Connection = ConnessioneDBCOMUNI
        ComandoSelect.Parameters.AddWithValue("@Provincia", Provincia.Text)

        Dim ContaRecord As Integer
        ContaRecord = CInt(ComandoSelect.ExecuteScalar())

        g_Comando = "Select * FROM Comuni where Provincia = ? order by Comune "

        ComandoSelect.CommandText = g_Comando
        ComandoSelect.Connection = ConnessioneDBCOMUNI

        Dim DatiAnagrafici As OleDbDataReader

        DatiAnagrafici = ComandoSelect.ExecuteReader()

        If ContaRecord <> 0 Then

            If ContaRecord > 1 Then
                ' Several municipalities in a province can have different CAPs, so CapTrovato is
                ' left empty. The selection handlers then see an empty Cap and call
                ' TrovaCapDaComune.
                CapTrovato.Text = ""
                With DatiAnagrafici
                    Do While .Read = True
                        ComuniTrovati.Items.Add(DatiAnagrafici!Comune)

                        ProvinciaTrovata.Text = DatiAnagrafici!Provincia

                        ComuneTrovato.Visible = False
                        ProvinciaTrovata.Visible = True
                        ComuniTrovati.Visible = True

                        ComuniTrovati.Focus()

                    Loop
                End With
            Else
                DatiAnagrafici.Read()

                ComuneTrovato.Text = DatiAnagrafici!Comune
                ProvinciaTrovata.Text = DatiAnagrafici!Provincia

                ComuneTrovato.Visible = True
                ProvinciaTrovata.Visible = True
                CapTrovato.Visible = True
                ComuniTrovati.Visible = False
            End If

        Else

            ChiudiCampiRiceraComuni()

        End If

        DatiAnagrafici.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    ''' <summary>
    ''' Copies the CAP of the first row whose Comune equals Comune.Text. When nothing matches,
    ''' Cap.Text is left unchanged.
    ''' </summary>
    Sub TrovaCapDaComune()

        Dim ComandoSelect As New OleDbCommand

        ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select Cap FROM Comuni where Comune = ? "

        ComandoSelect.CommandText = g_Comando
        ComandoSelect.Connection = ConnessioneDBCOMUNI
        ComandoSelect.Parameters.AddWithValue("@Comune", Comune.Text)

        Dim DatiAnagrafici As OleDbDataReader

        DatiAnagrafici = ComandoSelect.ExecuteReader()

        If DatiAnagrafici.HasRows = True Then
            DatiAnagrafici.Read()
            Cap.Text = DatiAnagrafici!Cap
        End If

        DatiAnagrafici.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    Private Sub Cap_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cap.KeyUp

        ' Each key release re-runs the query, but only while Comune is still empty.
        If Comune.Text = "" Then TrovaComuniDaCap()

    End Sub

    ''' <summary>
    ''' Hides and empties the lookup labels and list. It runs after a choice is made, on Esc, and
    ''' when a search finds nothing.
    ''' </summary>
    Sub ChiudiCampiRiceraComuni()

        ComuneTrovato.Visible = False
        ProvinciaTrovata.Visible = False
        CapTrovato.Visible = False
        ComuniTrovati.Visible = False

        ComuneTrovato.Text = ""
        ProvinciaTrovata.Text = ""
        CapTrovato.Text = ""
        ComuniTrovati.Text = ""

    End Sub

    Private Sub ComuniTrovati_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuniTrovati.DoubleClick

        If ComuniTrovati.SelectedItems.Count > 0 Then

            ' CapTrovato may be empty after a province search. The empty Cap then triggers a
            ' lookup by the chosen municipality.
            Cap.Text = CapTrovato.Text
            Comune.Text = ComuniTrovati.SelectedItem.ToString
            Provincia.Text = ProvinciaTrovata.Text
            If Cap.Text = "" Then TrovaCapDaComune()
            ChiudiCampiRiceraComuni()
            Stato.Focus()

        End If

    End Sub

    Private Sub ComuniTrovati_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComuniTrovati.KeyPress

        Select Case Asc(e.KeyChar)
            Case 13
                If ComuniTrovati.SelectedItems.Count > 0 Then
                    ' An address that is already all uppercase, including an empty one, makes the
                    ' copied values uppercase to match its style.
                    If Indirizzo.Text = UCase(Indirizzo.Text) Then
                        Cap.Text = UCase(CapTrovato.Text)
                        Comune.Text = UCase(ComuniTrovati.SelectedItem.ToString)
                        Provincia.Text = UCase(ProvinciaTrovata.Text)
                    Else
                        Cap.Text = CapTrovato.Text
                        Comune.Text = ComuniTrovati.SelectedItem.ToString
                        Provincia.Text = ProvinciaTrovata.Text
                    End If

                    ' When Cap comes out empty, TrovaCapDaComune looks it up from the chosen
                    ' municipality.
                    If Cap.Text = "" Then TrovaCapDaComune()
                    ChiudiCampiRiceraComuni()
                    Stato.Focus()
                Else
                    ChiudiCampiRiceraComuni()
                    Comune.Focus()
                End If
            Case 27
                ChiudiCampiRiceraComuni()
                Comune.Focus()
        End Select

        ' Handled is True only for Enter (13), so that key stops here after selection. Esc (27) is
        ' not marked handled.
        Dim intKeyAscii As Integer
        intKeyAscii = Convert.ToInt32(e.KeyChar)
        e.Handled = intKeyAscii = Keys.Enter
    End Sub

    Private Sub Provincia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Provincia.KeyUp

        ' The province search runs only while both Comune and Cap are empty, so it does not
        ' override a search on those fields.
        If (Comune.Text = "" And Cap.Text = "") Then TrovaComuniDaProvincia()

    End Sub

    ''' <summary>
    ''' Looks for an exact municipality name and shows only the first matching row in the labels.
    ''' When there is no match, the labels are hidden.
    ''' </summary>
    Sub TrovaComuneDaComune()

        Dim ComandoSelect As New OleDbCommand

        ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select * FROM Comuni where Comune = ? "

        ComandoSelect.CommandText = g_Comando
        ComandoSelect.Connection = ConnessioneDBCOMUNI
        ComandoSelect.Parameters.AddWithValue("@Comune", Comune.Text)

        Dim DatiAnagrafici As OleDbDataReader

        DatiAnagrafici = ComandoSelect.ExecuteReader()

        If DatiAnagrafici.HasRows = True Then

            DatiAnagrafici.Read()

            CapTrovato.Text = DatiAnagrafici!Cap
            ComuneTrovato.Text = DatiAnagrafici!Comune
            ProvinciaTrovata.Text = DatiAnagrafici!Provincia

            ComuneTrovato.Visible = True
            ProvinciaTrovata.Visible = True
            CapTrovato.Visible = True
            ComuniTrovati.Visible = False

        Else

            ChiudiCampiRiceraComuni()

        End If

        DatiAnagrafici.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    Private Sub Comune_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Comune.KeyUp

        ' Runs only while Provincia and Cap are both empty.
        If Provincia.Text = "" And Cap.Text = "" Then TrovaComuneDaComune()

    End Sub

    ''' <summary>
    ''' Returns False when every address and tax field is empty. Otherwise it returns False only
    ''' when RagioneSociale and Cognome are both blank after trimming. For example, an address
    ''' filled but both names blank gives False, and the same address with a Cognome gives True.
    ''' </summary>
    Function ControlloPerVerificareSeCreareAnagrafica() As Boolean

        ' FUNZIONE PER CONTROLLARE SE OCCORRE CREARE UNA NUOVA ANAGRAFICA ALL'ATTO DI SALVATAGGIO DEL DOCUMENTO

        ControlloPerVerificareSeCreareAnagrafica = True

        If Indirizzo.Text = "" And Cap.Text = "" And Comune.Text = "" And Provincia.Text = "" And Stato.Text = "" And PartitaIva.Text = "" And CodiceFiscale.Text = "" Then ControlloPerVerificareSeCreareAnagrafica = False

        If ControlloPerVerificareSeCreareAnagrafica = True Then


            If Trim(RagioneSociale.Text) = "" And Trim(Cognome.Text) = "" Then ControlloPerVerificareSeCreareAnagrafica = False

        End If


    End Function

    Private Sub RagioneSociale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp

    End Sub

    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged

        ' Any error in this handler is skipped, and execution continues with the next statement.
        On Error Resume Next

        ' While NonAggiornareAnagrafica is set, changing the selection loads nothing.
        If NonAggiornareAnagrafica = True Then Exit Sub

        ' SelectedIndex is -1 when the text is typed or cleared rather than picked: nothing to load.
        If RagioneSociale.SelectedIndex < 0 Then Exit Sub

        ' IndiceAnagrafica holds one item per RagioneSociale item at the same index, so both lists
        ' must be filled and reordered together.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items(RagioneSociale.SelectedIndex)

        ' An index of 0 is handled as a new record: the fields are cleared and a new code is
        ' assigned, except for Autofattura. CaricaDatiAnagrafica still runs afterwards in either
        ' case.
        If Val(IndiceAnagrafica.Text) = 0 Then
            If TipologiaParametriDocumento.Text <> "Autofattura" Then
                PulisciCampiAnagrafica()
                CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        CaricaDatiAnagrafica("Indice")

        Me.Cursor = Cursors.Default

        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            RagioneSociale.DropDownStyle = ComboBoxStyle.Simple
            Application.DoEvents()
            RagioneSociale.DropDownStyle = ComboBoxStyle.DropDown
        End If

        On Error GoTo 0

    End Sub

    Private Sub CodiceFiscale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceFiscale.KeyUp

        ' Only a full 16-character code is checked. Shorter or longer input stays white, so a code
        ' still being typed is not marked red.
        If Len(CodiceFiscale.Text) = 16 Then
            If ControllaCF(CodiceFiscale.Text) = False Then
                CodiceFiscale.BackColor = Color.Red
            Else
                CodiceFiscale.BackColor = Color.White
            End If
        Else
            CodiceFiscale.BackColor = Color.White
        End If

    End Sub

End Class
