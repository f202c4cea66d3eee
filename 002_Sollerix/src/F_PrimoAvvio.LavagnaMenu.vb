' Keeps a per-user rich-text note area ("Lavagna") in the TabellaLavagna table and drives the main
' menu of F_PrimoAvvio. The note is loaded by user, saved on focus loss only if its text changed,
' and its formatting toolbar is kept in step by AggiornatbrOpzioniSelezionate after every edit and
' selection change. The menu handlers open other forms, using the shared globals g_Utente,
' g_Comando, ConnessioneDB and the g_CodiceDocumento values as the state passed between forms.
' Closing the session logs, closes every form and the connection, then ends the process.
Imports System.Data.OleDb

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upserts the current user's note: a SELECT on Utente decides between UPDATE and INSERT, and
    ''' the same command object is reused for the write. OleDb binds "?" placeholders by position,
    ''' not by name, so each AddWithValue order must match the placeholder order in its SQL. A
    ''' Nothing user or RTF is stored as an empty string.
    ''' </summary>
    Sub SalvaContenutoLavagna()
        Dim ComandoDB As New OleDbCommand
        Dim DB_Reader As OleDbDataReader
        g_Comando = "Select Indice FROM TabellaLavagna where Utente = ? "
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.Parameters.AddWithValue("@Utente", If(g_Utente, ""))
        DB_Reader = ComandoDB.ExecuteReader
        If DB_Reader.HasRows Then
            ' Parameters from the existence check are cleared so they don't shift the positional
            ' binding of the UPDATE.
            ComandoDB.Parameters.Clear()
            g_Comando = "UPDATE TabellaLavagna SET "
            g_Comando &= "DataUltimaModifica = '" & Now & "', "
            g_Comando &= "TestoLavagna = ?,"
            g_Comando &= "Utente = ? "
            g_Comando &= "WHERE Utente = ? "
            ComandoDB.Parameters.AddWithValue("@TestoLavagna", If(Lavagna.Rtf, ""))
            ComandoDB.Parameters.AddWithValue("@UtenteNuovo", If(g_Utente, ""))
            ComandoDB.Parameters.AddWithValue("@Utente", If(g_Utente, ""))
        Else
            ComandoDB.Parameters.Clear()
            g_Comando = "INSERT INTO TabellaLavagna (DataUltimaModifica, TestoLavagna, Utente) "
            g_Comando &= "VALUES ("
            g_Comando &= "'" & Now & "', "
            g_Comando &= "?,"
            g_Comando &= "? "
            g_Comando &= ")"
            ComandoDB.Parameters.AddWithValue("@TestoLavagna", If(Lavagna.Rtf, ""))
            ComandoDB.Parameters.AddWithValue("@Utente", If(g_Utente, ""))
        End If
        ' The reader is closed before the write because the same connection is then used for
        ' ExecuteNonQuery.
        DB_Reader.Close()
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.ExecuteNonQuery()
        ComandoDB.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the first row found for g_Utente into the editor; with no row the editor and the date
    ''' label are left as they are, and the label stays hidden.
    ''' </summary>
    Sub CaricaContenutoLavagna()
        Dim ComandoDB As New OleDbCommand
        Dim DB_Reader As OleDbDataReader
        g_Comando = "Select * FROM TabellaLavagna where Utente = ? "
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ComandoDB.Parameters.AddWithValue("@Utente", If(g_Utente, ""))
        DB_Reader = ComandoDB.ExecuteReader
        If DB_Reader.HasRows Then
            DB_Reader.Read()
            ' The stored value is passed through COnvertiTextToRTF before being assigned as RTF.
            Lavagna.Rtf = COnvertiTextToRTF(DB_Reader.Item("TestoLavagna"))
            LabelDataUltimaModificaLavagna.Text = "Ultima modifica: " & DB_Reader.Item("DataUltimaModifica")
            LabelDataUltimaModificaLavagna.Visible = True
        End If
        DB_Reader.Close()
    End Sub

    ''' <summary>
    ''' Copies the selection's style into the toolbar buttons. SelectionFont is Nothing when the
    ''' selection spans more than one font, so the font lines would throw; Resume Next skips each
    ''' failing line and the rest still run.
    ''' </summary>
    Sub AggiornatbrOpzioniSelezionate()
        On Error Resume Next
        tbrBold.Checked = Lavagna.SelectionFont.Bold
        tbrItalic.Checked = Lavagna.SelectionFont.Italic
        tbrUnderline.Checked = Lavagna.SelectionFont.Underline
        ' The three alignment buttons act as a radio group: exactly one is checked for Left,
        ' Center or Right.
        If Lavagna.SelectionAlignment = HorizontalAlignment.Left Then
            tbrLeft.Checked = True
            tbrCenter.Checked = False
            tbrRight.Checked = False
        End If
        If Lavagna.SelectionAlignment = HorizontalAlignment.Center Then
            tbrCenter.Checked = True
            tbrLeft.Checked = False
            tbrRight.Checked = False
        End If
        If Lavagna.SelectionAlignment = HorizontalAlignment.Right Then
            tbrRight.Checked = True
            tbrLeft.Checked = False
            tbrCenter.Checked = False
        End If
        tbrFont.Text = Lavagna.SelectionFont.Name
        tbrElenchiPuntati.Checked = Lavagna.SelectionBullet
        ' Outside a bulleted paragraph the indents are reset to 0, undoing the 10 set when bullets
        ' were switched on.
        If Lavagna.SelectionBullet = False Then
            Lavagna.BulletIndent = 0
            Lavagna.SelectionIndent = 0
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Toggles bold while keeping italic and underline. For a bold+italic selection: Bold is True
    ''' so the style starts as Regular, then Italic is ORed in, giving Italic alone. A mixed-font
    ''' selection (SelectionFont Nothing) is left unchanged.
    ''' </summary>
    Private Sub tbrBold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrBold.Click
        If Lavagna.SelectionFont IsNot Nothing Then
            Dim CurrentFont As System.Drawing.Font = Lavagna.SelectionFont
            Dim NewFontStyle As System.Drawing.FontStyle
            If Lavagna.SelectionFont.Bold = True Then
                NewFontStyle = FontStyle.Regular
            Else
                NewFontStyle = FontStyle.Bold
            End If
            If Lavagna.SelectionFont.Italic = True Then
                NewFontStyle = NewFontStyle Or FontStyle.Italic
            End If
            If Lavagna.SelectionFont.Underline = True Then
                NewFontStyle = NewFontStyle Or FontStyle.Underline
            End If
            Lavagna.SelectionFont = New Font(CurrentFont.FontFamily, CurrentFont.Size, NewFontStyle)
        End If
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' Toggles italic in the same way as bold, keeping underline and bold from the current font.
    ''' </summary>
    Private Sub tbrItalic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrItalic.Click
        If Lavagna.SelectionFont IsNot Nothing Then
            Dim CurrentFont As System.Drawing.Font = Lavagna.SelectionFont
            Dim NewFontStyle As System.Drawing.FontStyle
            If Lavagna.SelectionFont.Italic = True Then
                NewFontStyle = FontStyle.Regular
            Else
                NewFontStyle = FontStyle.Italic
            End If
            If Lavagna.SelectionFont.Underline = True Then
                NewFontStyle = NewFontStyle Or FontStyle.Underline
            End If
            If Lavagna.SelectionFont.Bold = True Then
                NewFontStyle = NewFontStyle Or FontStyle.Bold
            End If
            Lavagna.SelectionFont = New Font(CurrentFont.FontFamily, CurrentFont.Size, NewFontStyle)
        End If
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' Toggles underline, keeping italic and bold; family and size come from the current selection
    ''' font.
    ''' </summary>
    Private Sub tbrUnderline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrUnderline.Click
        If Lavagna.SelectionFont IsNot Nothing Then
            Dim CurrentFont As System.Drawing.Font = Lavagna.SelectionFont
            Dim NewFontStyle As System.Drawing.FontStyle
            If Lavagna.SelectionFont.Underline = True Then
                NewFontStyle = FontStyle.Regular
            Else
                NewFontStyle = FontStyle.Underline
            End If
            If Lavagna.SelectionFont.Italic = True Then
                NewFontStyle = NewFontStyle Or FontStyle.Italic
            End If
            If Lavagna.SelectionFont.Bold = True Then
                NewFontStyle = NewFontStyle Or FontStyle.Bold
            End If
            Lavagna.SelectionFont = New Font(CurrentFont.FontFamily, CurrentFont.Size, NewFontStyle)
        End If
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' Opens the font dialog preset to the selection font, or to no font when the selection mixes
    ''' fonts, and applies the choice only on OK.
    ''' </summary>
    Private Sub tbrFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrFont.Click
        If Lavagna.SelectionFont IsNot Nothing Then
            FontDialog1.Font = Lavagna.SelectionFont
        Else
            FontDialog1.Font = Nothing
        End If
        FontDialog1.ShowApply = True
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Lavagna.SelectionFont = FontDialog1.Font
            tbrFont.Text = FontDialog1.Font.Name
        End If
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' Aligns the selected paragraphs left; the refresh afterwards re-reads the alignment from the
    ''' control.
    ''' </summary>
    Private Sub tbrLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrLeft.Click
        Lavagna.SelectionAlignment = HorizontalAlignment.Left
        tbrLeft.Checked = True
        tbrCenter.Checked = False
        tbrRight.Checked = False
        AggiornatbrOpzioniSelezionate()
    End Sub

    Private Sub tbrCenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrCenter.Click
        Lavagna.SelectionAlignment = HorizontalAlignment.Center
        tbrCenter.Checked = True
        tbrLeft.Checked = False
        tbrRight.Checked = False
        AggiornatbrOpzioniSelezionate()
    End Sub

    Private Sub tbrRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrRight.Click
        Lavagna.SelectionAlignment = HorizontalAlignment.Right
        tbrRight.Checked = True
        tbrLeft.Checked = False
        tbrCenter.Checked = False
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' The dialog starts from the control's ForeColor, not the selection's color; the color is
    ''' applied only on OK.
    ''' </summary>
    Private Sub tbrColore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrColore.Click
        ColorDialog1.Color = Lavagna.ForeColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then Lavagna.SelectionColor = ColorDialog1.Color
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' Toggles bullets on the selection: on sets both indents to 10 before enabling bullets, off
    ''' resets them to 0.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrElenchiPuntati.Click
        If Lavagna.SelectionBullet = True Then
            Lavagna.BulletIndent = 0
            Lavagna.SelectionIndent = 0
            Lavagna.SelectionBullet = False
            tbrElenchiPuntati.Checked = False
        Else
            Lavagna.BulletIndent = 10
            Lavagna.SelectionIndent = 10
            Lavagna.SelectionBullet = True
            tbrElenchiPuntati.Checked = True
        End If
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' Snapshots the plain text on entry so LostFocus can tell whether anything was typed.
    ''' </summary>
    Private Sub Lavagna_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lavagna.GotFocus
        TestoLavagnaTMP = Lavagna.Text
    End Sub

    ''' <summary>
    ''' Swallows an arrow key at the text's edges: Up on the first line, Down on the line holding
    ''' the last character, Right at the end and Left at the start. Marking it handled keeps the
    ''' control from processing that key.
    ''' </summary>
    Private Sub Lavagna_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Lavagna.KeyDown
        If (Lavagna.GetLineFromCharIndex(Lavagna.SelectionStart) = 0 And e.KeyData = Keys.Up) Or (Lavagna.GetLineFromCharIndex(Lavagna.SelectionStart) = Lavagna.GetLineFromCharIndex(Lavagna.TextLength) And e.KeyData = Keys.Down) Or (Lavagna.SelectionStart = Lavagna.TextLength And e.KeyData = Keys.Right) Or (Lavagna.SelectionStart = 0 And e.KeyData = Keys.Left) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves only when plain Text differs from the snapshot; a change to formatting alone leaves
    ''' Text equal and doesn't trigger a save.
    ''' </summary>
    Private Sub Lavagna_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lavagna.LostFocus
        If TestoLavagnaTMP <> Lavagna.Text Then SalvaContenutoLavagna()
    End Sub

    Private Sub Lavagna_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lavagna.SelectionChanged
        AggiornatbrOpzioniSelezionate()
    End Sub

    ''' <summary>
    ''' Puts the toolbar back to defaults (control font, left aligned, no styles, no bullets)
    ''' without touching the text.
    ''' </summary>
    Sub PulisciSelezioniRichText()
        tbrFont.Text = Lavagna.Font.Name
        tbrLeft.Checked = True
        tbrCenter.Checked = False
        tbrRight.Checked = False
        tbrBold.Checked = False
        tbrItalic.Checked = False
        tbrUnderline.Checked = False
        tbrElenchiPuntati.Checked = False
    End Sub

    ''' <summary>
    ''' Places the string on a DataObject as RTF and reads it back in the same format, returning it
    ''' as a String.
    ''' </summary>
    Private Function COnvertiTextToRTF(ByVal RTFtext As String) As String
        Dim DO1 As New DataObject
        DO1.SetData(DataFormats.Rtf, RTFtext)
        Return DO1.GetData(DataFormats.Rtf)
    End Function

    ''' <summary>
    ''' Ends the session. While the local FE update flag is set it only warns, restores the cursor,
    ''' clears CliccatoSuX and returns, so nothing is saved or closed.
    ''' </summary>
    Private Sub TerminaSessione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TerminaSessione.Click
        If g_AggiornamentoSituazioneLocaleFEInCorso Then
            MsgBox("Aggiornamento situazione locale FE in corso, riprovare più tardi ...", vbExclamation)
            Cursor = Cursors.Default
            CliccatoSuX = False
            Exit Sub
        End If
        Dim DtToday As DateTime = Now
        ' The date saved is today's date with the time part dropped.
        SalvaDataIDU(DtToday.Date)
        ' Log writing and old-log cleanup run only when operation logging is enabled.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Termina sessione", True)
            CancellareRecordVecchiLog()
        End If
        ' Other forms are closed first, passing this form's Name, then the flag is raised before
        ' Me.Close so code checking it during closing sees True.
        ChiudiTuttiFormAperti(Name)
        g_PuoiChiudereFormPrimoAvvio = True
        Me.Close()
        ' The connection is closed only if open, right before End stops the whole process.
        If ConnessioneDB.State = ConnectionState.Open Then
            ConnessioneDB.Close()
        End If
        End
    End Sub

    ''' <summary>
    ''' Opens an outgoing document whose type code is the clicked menu item's Name. The names
    ''' "Ordinamento" and "AltriDocumenti" open the sorting dialog or the document table instead,
    ''' and clear the selected code.
    ''' </summary>
    Private Sub ApriNuovoDocumentoSelezionato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApriNuovoDocumentoSelezionato.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        g_OrdinamentoDocumentiAvvio = "Uscita"
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = CType(sender, ToolStripMenuItem).Name
        If g_CodiceDocumentoSelezionatoInGrigliaAvvio = "Ordinamento" Then
            F_OrdinamentoDocumenti.ShowDialog()
            g_CodiceDocumentoSelezionatoInGrigliaAvvio = ""
            Cursor = Cursors.Default
            Exit Sub
        End If
        If g_CodiceDocumentoSelezionatoInGrigliaAvvio = "AltriDocumenti" Then
            F_TabellaDocumenti.Show()
            g_CodiceDocumentoSelezionatoInGrigliaAvvio = ""
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' If F_Documenti is already shown, the code is written into its CodiceDocumento box and
        ' Doc is moved to the same index; otherwise the form is shown and the code stays set in
        ' the global.
        If F_Documenti.Visible Then
            F_Documenti.CodiceDocumento.Text = g_CodiceDocumentoSelezionatoInGrigliaAvvio
            F_Documenti.Doc.SelectedIndex = F_Documenti.CodiceDocumento.SelectedIndex
            g_CodiceDocumentoSelezionatoInGrigliaAvvio = ""
        Else
            F_Documenti.Show()
        End If
        ' Restores the document form from minimized or maximized and puts focus on RagioneSociale;
        ' Resume Next skips any failing line here.
        F_Documenti.WindowState = FormWindowState.Normal
        F_Documenti.RagioneSociale.Focus()
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same flow as the outgoing handler, except g_OrdinamentoDocumentiAvvio is set to "Ingresso".
    ''' </summary>
    Private Sub ApriNuovoDocumentoIngressoSelezionato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApriNuovoDocumentoIngressoSelezionato.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        g_OrdinamentoDocumentiAvvio = "Ingresso"
        g_CodiceDocumentoSelezionatoInGrigliaAvvio = CType(sender, ToolStripMenuItem).Name
        If g_CodiceDocumentoSelezionatoInGrigliaAvvio = "Ordinamento" Then
            F_OrdinamentoDocumenti.ShowDialog()
            g_CodiceDocumentoSelezionatoInGrigliaAvvio = ""
            Cursor = Cursors.Default
            Exit Sub
        End If
        If g_CodiceDocumentoSelezionatoInGrigliaAvvio = "AltriDocumenti" Then
            F_TabellaDocumenti.Show()
            g_CodiceDocumentoSelezionatoInGrigliaAvvio = ""
            Cursor = Cursors.Default
            Exit Sub
        End If
        If F_Documenti.Visible Then
            F_Documenti.CodiceDocumento.Text = g_CodiceDocumentoSelezionatoInGrigliaAvvio
            F_Documenti.Doc.SelectedIndex = F_Documenti.CodiceDocumento.SelectedIndex
            g_CodiceDocumentoSelezionatoInGrigliaAvvio = ""
        Else
            F_Documenti.Show()
        End If
        F_Documenti.WindowState = FormWindowState.Normal
        F_Documenti.RagioneSociale.Focus()
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the default document code; an empty g_CodiceDocumentoPredefinito makes it return
    ''' before the cursor changes.
    ''' </summary>
    Sub ApriNuovoDocumentoPredefinito()
        On Error Resume Next
        If g_CodiceDocumentoPredefinito = "" Then Exit Sub
        Cursor = Cursors.WaitCursor
        If F_Documenti.Visible Then
            F_Documenti.CodiceDocumento.Text = g_CodiceDocumentoPredefinito
            F_Documenti.Doc.SelectedIndex = F_Documenti.CodiceDocumento.SelectedIndex
        Else
            F_Documenti.Show()
        End If
        F_Documenti.WindowState = FormWindowState.Normal
        F_Documenti.RagioneSociale.Focus()
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Identical to ApriNuovoDocumentoPredefinito, using the same default code and setting no
    ''' ordering value.
    ''' </summary>
    Sub ApriNuovoDocumentoIngressoPredefinito()
        On Error Resume Next
        If g_CodiceDocumentoPredefinito = "" Then Exit Sub
        Cursor = Cursors.WaitCursor
        If F_Documenti.Visible Then
            F_Documenti.CodiceDocumento.Text = g_CodiceDocumentoPredefinito
            F_Documenti.Doc.SelectedIndex = F_Documenti.CodiceDocumento.SelectedIndex
        Else
            F_Documenti.Show()
        End If
        F_Documenti.WindowState = FormWindowState.Normal
        F_Documenti.RagioneSociale.Focus()
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows the document list restored and focuses its CodiceDocumento; errors are skipped line by
    ''' line.
    ''' </summary>
    Private Sub StoricoDocumentiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StoricoDocumenti.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_ElencoDocumenti.Show()
        F_ElencoDocumenti.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_ElencoDocumenti.CodiceDocumento.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Starts counter sales: an open F_Documenti is closed first, the flag is set, F_Banco is
    ''' shown, and F_Documenti is reopened minimized. WindowState is set before and after Show so it
    ''' stays minimized, and focus ends on F_Banco's Codice.
    ''' </summary>
    Private Sub VenditaAlBanco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VenditaAlBanco.Click
        Cursor = Cursors.WaitCursor
        If VerificaFormAperto("F_Documenti") Then F_Documenti.Close()
        g_FormDocumentiApertoDaBanco = True
        F_Banco.Show()
        F_Documenti.WindowState = FormWindowState.Minimized
        F_Documenti.Show()
        F_Documenti.WindowState = FormWindowState.Minimized
        F_Banco.Codice.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Focus goes to RagioneSociale when the code is proposed automatically, otherwise to Codice so
    ''' the user types one.
    ''' </summary>
    Private Sub NuovaAnagrafica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuovaAnagrafica.Click
        Cursor = Cursors.WaitCursor
        F_SchedaAnagrafica.Show()
        F_SchedaAnagrafica.WindowState = FormWindowState.Normal
        If F_SchedaAnagrafica.ProponiCodiceAutomaticamente.Checked = True Then
            F_SchedaAnagrafica.RagioneSociale.Focus()
        Else
            F_SchedaAnagrafica.Codice.Focus()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the registry list restored with focus on Tipologia, skipping any error line by line.
    ''' </summary>
    Private Sub ElencoAnagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ElencoAnagrafiche.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_ElencoAnagrafiche.Show()
        F_ElencoAnagrafiche.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_ElencoAnagrafiche.Tipologia.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens a new article sheet restored with focus on Codice.
    ''' </summary>
    Private Sub NuovoArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuovoArticolo.Click
        Cursor = Cursors.WaitCursor
        F_SchedaArticolo.Show()
        F_SchedaArticolo.WindowState = FormWindowState.Normal
        F_SchedaArticolo.Codice.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the warehouse form restored with focus on ComboPrezzo.
    ''' </summary>
    Private Sub Magazzin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Magazzin.Click
        Cursor = Cursors.WaitCursor
        F_Magazzino.Show()
        F_Magazzino.WindowState = FormWindowState.Normal
        F_Magazzino.ComboPrezzo.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the statistics form restored with focus on the Dal field.
    ''' </summary>
    Private Sub Statistiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Statistiche.Click
        Cursor = Cursors.WaitCursor
        F_StatisticheNEW.Show()
        F_StatisticheNEW.WindowState = FormWindowState.Normal
        F_StatisticheNEW.Dal.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the first-note form restored with focus on Data.
    ''' </summary>
    Private Sub PrimaNota_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrimaNota.Click
        Cursor = Cursors.WaitCursor
        F_PrimaNota.Show()
        F_PrimaNota.WindowState = FormWindowState.Normal
        F_PrimaNota.Data.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the due-dates form restored with focus on Dal.
    ''' </summary>
    Private Sub Scadenzario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Scadenzario.Click
        Cursor = Cursors.WaitCursor
        F_Scadenzario.Show()
        F_Scadenzario.WindowState = FormWindowState.Normal
        F_Scadenzario.Dal.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sizes the analysis form from ResizeFormAnalisi.ini in the shared folder when Dir finds it
    ''' (Dir returns "" when the file is missing), centered on screen; without the file the form
    ''' opens maximized.
    ''' </summary>
    Private Sub Analisi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Analisi.Click
        Cursor = Cursors.WaitCursor
        If Dir(g_CartellaCondivisa & "\ResizeFormAnalisi.ini") <> "" Then
            F_Analisi.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeFormAnalisi.ini", "ResizeFormAnalisi", "FormAnalisiWidth", "", False)
            F_Analisi.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeFormAnalisi.ini", "ResizeFormAnalisi", "FormAnalisiHeight", "", False)
            F_Analisi.StartPosition = FormStartPosition.CenterScreen
        Else
            F_Analisi.WindowState = FormWindowState.Maximized
        End If
        F_Analisi.Show()
        F_Analisi.Tipo.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' When ChromeInstallato returns a non-empty path, that program is started with the address as
    ''' argument; otherwise the address goes straight to Process.Start and the shell picks the
    ''' handler. Failures are ignored.
    ''' </summary>
    Private Sub VisitaIlSitoWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VisitaIlSitoWeb.Click
        On Error Resume Next
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://www.gestionale.example")
        Else
            Process.Start("https://www.gestionale.example")
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the update-history page with the same program choice as the site link.
    ''' </summary>
    Private Sub CronologiaAggiornamentiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CronologiaAggiornamenti.Click
        On Error Resume Next
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://www.gestionale.example/it/cronologiaaggiornamenti")
        Else
            Process.Start("https://www.gestionale.example/it/cronologiaaggiornamenti")
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the support page with the same program choice; errors are skipped.
    ''' </summary>
    Private Sub Forum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Forum.Click
        On Error Resume Next
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://supporto.gestionale.example")
        Else
            Process.Start("https://supporto.gestionale.example")
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens a new production sheet restored with focus on DataRiferimento.
    ''' </summary>
    Private Sub NuovaSchedaProduzione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuovaSchedaProduzione.Click
        Cursor = Cursors.WaitCursor
        F_SchedaProduzione.Show()
        F_SchedaProduzione.WindowState = FormWindowState.Normal
        F_SchedaProduzione.DataRiferimento.Focus()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the inventory list restored with focus on Dal, skipping any error line by line.
    ''' </summary>
    Private Sub ElencoInventari_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ElencoInventari.Click
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_ElencoInventari.Show()
        F_ElencoInventari.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_ElencoInventari.Dal.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens a new inventory restored with focus on NumeroInventario.
    ''' </summary>
    Private Sub NuovoInventarioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuovoInventario.Click
        Cursor = Cursors.WaitCursor
        F_Inventario.Show()
        F_Inventario.WindowState = FormWindowState.Normal
        F_Inventario.NumeroInventario.Focus()
        Cursor = Cursors.Default
    End Sub

End Class
