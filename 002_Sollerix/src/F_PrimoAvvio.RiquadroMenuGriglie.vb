' Builds the start form's side panel of notice boxes and handles its menu items and its three
' grids. AggiornaSituazioneGroupBoxMenu reads the shared infopro.ini settings and combines them
' with licence, cloud and header globals. It then hides every notice box and shows again only the
' ones that apply, placing each in 96-pixel slots. The menu handlers open table and import forms.
' The grid handlers open a latest document, a deadline or a memo by the index in cell 0 of the
' clicked row, raising AggiornareContenutiGroupBoxInfoAvvio while the linked form works, and
' ImpostaMemo stores the done flag toggled from the memo grid.
Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Security.Permissions
Imports System.Web
Imports System.Diagnostics
Imports ActiveReports
Imports System.Windows
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Windows.Forms


Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides which notice boxes to show and fills them. The eight Boolean flags below start
    ''' False, are set in the first half and drive the layout in the second half, so a flag set
    ''' after its box has been placed would have no effect.
    ''' </summary>
    Sub AggiornaSituazioneGroupBoxMenu()
        Dim ColoreBox As Color = Color.FromArgb(255, 192, 128)

        Dim ColoreScritta As Color = Color.DodgerBlue
        Dim ColoreScrittaRosso As Color = Color.OrangeRed

        Dim AnnoSoftwareOnLine As String = ""
        Dim GiorniPreavvisoScadenzaCloud As Integer
        Dim VersioneSoftwareOnLine As String = ""
        Dim Nuove_Versione As Boolean = False
        Dim PubblicitaSmartphone As String = ""
        Dim MostraSuggerimenti As String = ""
        Dim TitoloSuggerimenti As String = ""
        Dim TestoSuggerimenti As String = ""
        Dim VisualizzaBannerGenerico As String = ""
        Dim LabelNewsVisibileBannerGenerico As String = ""
        Dim ColoreLabelNewsBannerGenerico As String = ""
        Dim TestoLabelNewsBannerGenerico As String = ""
        ' A form-level field, not a local. It is reset here so that, when infopro.ini is missing,
        ' no link from an earlier call survives and the news label keeps its default cursor.
        LinkLabelNewsBannerGenerico = ""
        Dim TitoloBannerGenerico As String = ""
        Dim TestoBannerGenerico As String = ""
        Dim ColoreTestoBannerGenerico As String = ""
        Dim GrassettoTestoBannerGenerico As String = ""
        Dim ColoreTitoloBannerGenerico As String = ""
        Dim GrassettoTitoloBannerGenerico As String = ""

        Dim AggiornamentoSoftware As Boolean
        Dim ImpostaAvvisi As Boolean
        Dim BannerGenerico As Boolean
        Dim IntestazioneNonConfigurata As Boolean
        Dim CloudCode As Boolean
        Dim Licenza As Boolean
        Dim Smartphone As Boolean
        Dim ImpostaSuggerimenti As Boolean

        ' Every setting comes from the same shared file. When the file is missing, all these
        ' strings stay empty and every ini-driven box stays hidden. GiorniPreavvisoScadenzaCloud
        ' then stays 0, so the cloud warning appears only once the access has already expired.
        If (File.Exists(g_CartellaCondivisa & "\infopro.ini") = True) Then
            ' Sollerix OnLine
            AnnoSoftwareOnLine = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "AnnoSoftwareOnLine", "", False)
            VersioneSoftwareOnLine = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "VersioneSoftwareOnLine", "", False)
            ' Val of an empty or non-numeric value gives 0, so a missing key falls back to a
            ' 30-day warning window. A value of 15 warns when 14 or fewer days remain.
            GiorniPreavvisoScadenzaCloud = Val(LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "GiorniPreavvisoScadenzaCloud", "", False))
            If GiorniPreavvisoScadenzaCloud = 0 Then GiorniPreavvisoScadenzaCloud = 30
            ' Infobox
            PubblicitaSmartphone = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerAppPerSmartphone", "Visualizza", "", False)
            ' Stored in a global rather than a local, so the link outlives this call.
            g_LinkAppPerSmartphone = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerAppPerSmartphone", "Link", "", False)
            VisualizzaBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "Visualizza", "", False)
            LabelNewsVisibileBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "LabelNewsVisibile", "", False)
            g_LinkBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "Link", "", False)
            TitoloBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "Titolo", "", False)
            TestoBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "Testo", "", False)
            ColoreLabelNewsBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "ColoreLabelNews", "", False)
            TestoLabelNewsBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "LabelNews", "", False)
            LinkLabelNewsBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "LinkLabelNews", "", False)
            ColoreTestoBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "ColoreTesto", "", False)
            GrassettoTestoBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "GrassettoTesto", "", False)
            ColoreTitoloBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "ColoreTitolo", "", False)
            GrassettoTitoloBannerGenerico = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "BannerGenerico", "GrassettoTitolo", "", False)

            ' Suggerimenti
            MostraSuggerimenti = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "SezioneSuggerimenti", "Attiva", "", False)
            TitoloSuggerimenti = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "SezioneSuggerimenti", "Titolo", "", False)
            TestoSuggerimenti = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "SezioneSuggerimenti", "Testo", "", False)

        End If

        '******************************************************************************************************************************
        ' AGGIORNAMENTO SOFTWARE
        '******************************************************************************************************************************
        If (File.Exists(g_CartellaCondivisa & "\infopro.ini") = True) Then
            ' The online version string is compared as a number with the running g_Versione. Only
            ' a strictly higher value raises the update box and sets the download link text.
            If ConvertiInNumero(VersioneSoftwareOnLine) > g_Versione Then
                AggiornamentoSoftware = True
                ScaricaVersioneNEW.Text = "Scarica la versione " & VersioneSoftwareOnLine
                LabelAggiornamentoNEW.Text = "Online è disponibile un aggiornamento per Sollerix!"
                LabelAggiornamentoNEW.Visible = True
                ScaricaVersioneNEW.Visible = True
                Nuove_Versione = True
            End If
        End If

        If True Then
            ' The licence box is considered only when the stored expiry parses as a date and is
            ' today or later. An expiry already past leaves Licenza False.
            If IsDateCris(g_DataScadenzaLicenzaInDB) = True Then
                Dim DataScadenza As Date = DateValue(g_DataScadenzaLicenzaInDB)
                If Date.Compare(DataScadenza, DateValue(Now.Date)) >= 0 Then
                    ' For an activated copy the label gets the expiry date even when the 30-day
                    ' test below fails; the text is only seen when the box is shown.
                    If g_Attivato Then Label10.Text = "La tua licenza è prossima alla scadenza!" & vbLf & vbCr & "Scadenza: " & g_DataScadenzaLicenzaInDB

                    ' Days are counted from today to the expiry. An expiry 10 days away gives 10 <
                    ' 30 and shows the box; one 30 or more days away does not.
                    If DateDiff(DateInterval.Day, DateValue(Now.Date), DateValue(g_DataScadenzaLicenzaInDB)) < 30 Then
                        Licenza = True
                    Else
                        Licenza = False
                    End If
                End If

            End If


            ' Cloud access expiry is checked only for a cloud archive that is not a local SQL one.
            If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then

                ' In test mode no warning appears until today is after the end of the test period.
                ' From then on, the same rule as in the branch below applies.
                If g_DatabaseInCloudTEST = True Then
                    If Now.Date > DateValue(g_DataFinePeriodoTestCloud) Then
                        If IsDateCris(g_ScadenzaAccessoCloud) Then
                            If DateDiff(DateInterval.Day, Now.Date, DateValue(g_ScadenzaAccessoCloud)) < GiorniPreavvisoScadenzaCloud Then
                                CloudCode = True
                            End If
                        End If
                    Else
                        ' La Scadenza Cloud Code si vedrà dopo il periodo di test
                    End If
                Else

                    If IsDateCris(g_ScadenzaAccessoCloud) Then
                        ' DateDiff counts from today to the access expiry. With the default 30
                        ' days, an expiry 20 days away gives 20 and warns, and an expiry already
                        ' past gives a negative count and also warns.
                        If DateDiff(DateInterval.Day, Now.Date, DateValue(g_ScadenzaAccessoCloud)) < GiorniPreavvisoScadenzaCloud Then
                            CloudCode = True
                        End If
                    End If
                End If
            End If

            ' Avvisi 
            If CaricaAvvisi() = True Then ImpostaAvvisi = True

            ' Smartphone
            If PubblicitaSmartphone = "si" And (g_ArchivioinCloud = False) Then Smartphone = True

            ' Suggerimenti
            If MostraSuggerimenti = "si" And (g_Attivato = True) Then
                ' Suggestions need both the ini switch set to si and an activated copy. The labels
                ' are filled here because the texts are held only in locals.
                ImpostaSuggerimenti = True
                LabelTitoloSuggerimenti.Text = TitoloSuggerimenti
                LabelTestoSuggerimenti.Text = TestoSuggerimenti
            End If

            ' Banner Generico
            If VisualizzaBannerGenerico = "si" Then BannerGenerico = True
        End If

        ' IntestazioneNonConfigurata
        If g_IntestazioneConfigurata = False Then
            ' A header not yet configured adds its own box, placed last in the stack.
            IntestazioneNonConfigurata = True
        End If

        ' All boxes are hidden first, so a box shown by an earlier call disappears when its
        ' condition no longer holds. Each block below then shows and places its own box in a fixed
        ' order: update, licence, cloud, notices, banner, smartphone, suggestions, header.
        GroupBoxSmartphone.Visible = False
        GroupBoxSuggerisci.Visible = False
        GroupBoxAggiornamento.Visible = False
        GroupBoxRinnovoCodiceRimozionePubblicita.Visible = False
        GroupBoxRinnovoCloudCode.Visible = False
        GroupBoxAvvisi.Visible = False
        GroupBoxGenerico.Visible = False
        GroupBoxIntestazioneNonConfigurata.Visible = False

        If AggiornamentoSoftware = True Then
            GroupBoxAggiornamento.Visible = True
            GroupBoxAggiornamento.SendToBack()
            ' The box is made visible before its slot is looked up. A value of 1 from
            ' TrovaPrimaPosizioneLiberaGroupBox places it at y = 0, 2 at y = 96 and 3 at y = 192.
            GroupBoxAggiornamento.Location = New Point(0, (96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1)))
            ' Blinking starts only for a positive NumeroDiLampeggiAggiornamento.
            ' NumeroLampeggioAggiornamento is reset first, so a count left from an earlier run
            ' does not carry over.
            If NumeroDiLampeggiAggiornamento > 0 Then
                NumeroLampeggioAggiornamento = 0
                TimerLampeggioAggiornamento.Enabled = True
                TimerLampeggioAggiornamento.Start()
            End If
        Else
            GroupBoxAggiornamento.Visible = False
        End If


        If Licenza = True Then
            GroupBoxRinnovoCodiceRimozionePubblicita.Visible = True
            GroupBoxRinnovoCodiceRimozionePubblicita.SendToBack()
            GroupBoxRinnovoCodiceRimozionePubblicita.Location = New Point(0, (96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1)))
        Else
            GroupBoxRinnovoCodiceRimozionePubblicita.Visible = False
        End If

        If CloudCode = True Then
            GroupBoxRinnovoCloudCode.Visible = True
            ' The cloud label is filled only when its box will show, unlike the licence label,
            ' which is set during the check above.
            Label16.Text = "Il ""Cloud Code"" è prossimo alla scadenza!" & vbLf & vbCr & "Scadenza: " & g_ScadenzaAccessoCloud
            GroupBoxRinnovoCloudCode.SendToBack()
            GroupBoxRinnovoCloudCode.Location = New Point(0, (96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1)))
        Else
            GroupBoxRinnovoCloudCode.Visible = False
        End If

        If ImpostaAvvisi = True Then
            GroupBoxAvvisi.Visible = True
            GroupBoxAvvisi.SendToBack()
            GroupBoxAvvisi.Location = New Point(0, (96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1)))
        Else
            GroupBoxAvvisi.Visible = False
        End If

        If BannerGenerico = True Then
            LabelTitoloBannerGenerico.Text = TitoloBannerGenerico
            LabelTestoBannerGenerico.Text = TestoBannerGenerico

            ' The news label is changed only when enabled; when disabled, its visibility and text
            ' are left as they were.
            If LabelNewsVisibileBannerGenerico = "si" Then
                LabelNewsBannerGenerico.Visible = True
                LabelNewsBannerGenerico.Text = TestoLabelNewsBannerGenerico
                ' An empty colour keeps the label's current colour. Otherwise the value is parsed
                ' by ColorTranslator.FromHtml, which accepts forms such as #FF0000 or Red.
                If Not ColoreLabelNewsBannerGenerico = "" Then LabelNewsBannerGenerico.ForeColor = ColorTranslator.FromHtml(ColoreLabelNewsBannerGenerico)

                ' A hand cursor marks the label as clickable only when a news link is configured.
                If Not LinkLabelNewsBannerGenerico = "" Then
                    LabelNewsBannerGenerico.Cursor = Cursors.Hand
                Else
                    LabelNewsBannerGenerico.Cursor = Cursors.Default
                End If
            End If

            If Not ColoreTestoBannerGenerico = "" Then LabelTestoBannerGenerico.ForeColor = ColorTranslator.FromHtml(ColoreTestoBannerGenerico)

            ' Bold replaces the font with the same family at a fixed 9 points, whatever the
            ' designer size was.
            If GrassettoTestoBannerGenerico = "si" Then LabelTestoBannerGenerico.Font = New System.Drawing.Font(LabelTestoBannerGenerico.Font.FontFamily, 9, FontStyle.Bold)

            If Not ColoreTitoloBannerGenerico = "" Then LabelTitoloBannerGenerico.ForeColor = ColorTranslator.FromHtml(ColoreTitoloBannerGenerico)

            If GrassettoTitoloBannerGenerico = "si" Then LabelTitoloBannerGenerico.Font = New System.Drawing.Font(LabelTitoloBannerGenerico.Font.FontFamily, 9, FontStyle.Bold)

            ' The banner text shows a hand cursor only when g_LinkBannerGenerico holds a link.
            If Not g_LinkBannerGenerico = "" Then
                LabelTestoBannerGenerico.Cursor = Cursors.Hand
            Else
                LabelTestoBannerGenerico.Cursor = Cursors.Default
            End If

            GroupBoxGenerico.Visible = True
            GroupBoxGenerico.SendToBack()
            GroupBoxGenerico.Location = New Point(0, (96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1)))

            ' When the notices box is shown, this box and every one placed after it are pushed 30
            ' pixels further down. For example, a slot value of 3 gives y = 192, moved to 222. The
            ' update, licence and cloud boxes, placed earlier, are not shifted.
            If ImpostaAvvisi = True Then GroupBoxGenerico.Location = New Point(0, GroupBoxGenerico.Location.Y + 30)
        Else
            GroupBoxGenerico.Visible = False
        End If

        If Smartphone = True Then
            GroupBoxSmartphone.Visible = True
            GroupBoxSmartphone.SendToBack()
            GroupBoxSmartphone.Location = New Point(0, (96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1)))
            If ImpostaAvvisi = True Then GroupBoxSmartphone.Location = New Point(0, GroupBoxSmartphone.Location.Y + 30)
        Else
            GroupBoxSmartphone.Visible = False
        End If

        If ImpostaSuggerimenti = True Then
            GroupBoxSuggerisci.Visible = True
            GroupBoxSuggerisci.SendToBack()
            GroupBoxSuggerisci.Location = New Point(0, (96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1)))
            If ImpostaAvvisi = True Then GroupBoxSuggerisci.Location = New Point(0, GroupBoxSuggerisci.Location.Y + 30)
        Else
            GroupBoxSuggerisci.Visible = False
        End If

        ' IntestazioneNonConfigurata
        If IntestazioneNonConfigurata = True Then
            GroupBoxIntestazioneNonConfigurata.Visible = True
            GroupBoxIntestazioneNonConfigurata.SendToBack()
            GroupBoxIntestazioneNonConfigurata.Location = New Point(0, (96 * (TrovaPrimaPosizioneLiberaGroupBox() - 1)))
            If ImpostaAvvisi = True Then GroupBoxIntestazioneNonConfigurata.Location = New Point(0, GroupBoxIntestazioneNonConfigurata.Location.Y + 30)
        Else
            GroupBoxIntestazioneNonConfigurata.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Opens the documents table and focuses its Codice field. On Error Resume Next lets a failure
    ''' in any of these steps pass, so the cursor is still reset to the default.
    ''' </summary>
    Private Sub DocumentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentiToolStripMenuItem.Click

        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_TabellaDocumenti.Show()
        F_TabellaDocumenti.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_TabellaDocumenti.Codice.Focus()
        On Error GoTo 0

    End Sub


    Private Sub ImportaAnagraficheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaAnagrafiche.Click

        ' The two import items share one form and differ only in the value put in
        ' g_TipoImportazioneExcel, which is set before the form is shown.
        g_TipoImportazioneExcel = "Anagrafiche"
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_ImportazioneExcel.Show()
        F_ImportazioneExcel.WindowState = FormWindowState.Normal
        F_ImportazioneExcel.FileDaImportare.Focus()
        Cursor = Cursors.Default
        On Error GoTo 0

    End Sub

    Private Sub ImportaArticoliToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaArticoli.Click

        g_TipoImportazioneExcel = "Articoli"
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_ImportazioneExcel.Show()
        F_ImportazioneExcel.WindowState = FormWindowState.Normal
        F_ImportazioneExcel.FileDaImportare.Focus()
        Cursor = Cursors.Default
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern as the documents item, applied to the vehicles table.
    ''' </summary>
    Private Sub AutomezziToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutomezziToolStripMenuItem.Click

        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_TabellaAutomezzi.Show()
        F_TabellaAutomezzi.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_TabellaAutomezzi.Codice.Focus()
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern, applied to the document wording table.
    ''' </summary>
    Private Sub DicitureDocumentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DicitureDocumentiToolStripMenuItem.Click

        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_TabellaDiciture.Show()
        F_TabellaDiciture.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_TabellaDiciture.Codice.Focus()
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern, applied to the units of measure table.
    ''' </summary>
    Private Sub UnitàDiMisuraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitàDiMisuraToolStripMenuItem.Click

        On Error Resume Next
        Cursor = Cursors.WaitCursor
        F_TabellaUM.Show()
        F_TabellaUM.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        F_TabellaUM.Codice.Focus()
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Asks for confirmation, opens the SoftwareOnLine address from infopro.ini, then shuts the
    ''' program down. Cancel is the only way out without closing.
    ''' </summary>
    Private Sub ScaricaVersioneNEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScaricaVersioneNEW.Click

        If MsgBox("Attenzione, il software Sollerix si chiuderà automaticamente e partirà il download della nuova versione!", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Cancel Then Exit Sub
        If File.Exists(g_CartellaCondivisa & "\infopro.ini") Then
            ' Process.Start hands the configured value to the shell, so a web address opens in the
            ' default browser.
            Process.Start(LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "SoftwareOnLine", "", False))
        End If

        ' If the ini file is missing, nothing is downloaded but the program still closes. Other
        ' open forms are closed first and g_PuoiChiudereFormPrimoAvvio is raised before Me.Close;
        ' End then stops the whole process.
        ChiudiTuttiFormAperti(Me.Name)
        g_PuoiChiudereFormPrimoAvvio = True

        Me.Close()
        End

    End Sub

    Private Sub GrigliaUltimiDocumenti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles GrigliaUltimiDocumenti.MouseUp
        ' Clearing the selection on mouse-up and on every selection change keeps the grid free of
        ' highlighted rows. The click handler reads CurrentCellAddress and CurrentRow, which
        ' clearing the selection leaves in place.
        Me.GrigliaUltimiDocumenti.ClearSelection()
    End Sub

    Private Sub GrigliaUltimiDocumenti_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles GrigliaUltimiDocumenti.SelectionChanged
        Me.GrigliaUltimiDocumenti.ClearSelection()
    End Sub

    Private Sub GrigliaUltimiDocumenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles GrigliaUltimiDocumenti.Click

        On Error Resume Next

        ' Column 9 is the open-document cell, and cell 0 holds the document index. A row whose
        ' index gives 0 through Val, such as an empty or text row, is ignored.
        If GrigliaUltimiDocumenti.CurrentCellAddress.X = 9 Then
            If Val(GrigliaUltimiDocumenti.Rows(GrigliaUltimiDocumenti.CurrentRow.Index).Cells(0).Value) = 0 Then
                Exit Sub
            End If

            ' The scroll position is saved in PrimaRigaVisualizzataUltimiDocumenti before the
            ' document form takes over.
            PrimaRigaVisualizzataUltimiDocumenti = GrigliaUltimiDocumenti.FirstDisplayedScrollingRowIndex

            AggiornareContenutiGroupBoxInfoAvvio = True

            ' Val reads the leading number of the formatted cell text, so a cell showing 125 gives
            ' index 125.
            g_IndiceDocumento = Val(GrigliaUltimiDocumenti.Rows(GrigliaUltimiDocumenti.CurrentRow.Index).Cells(0).FormattedValue)
            Cursor = Cursors.WaitCursor
            ' Closing the default instance first makes Show create a new instance, rather than
            ' bringing forward one already open on another document.
            F_Documenti.Close()
            F_Documenti.Show()
            Cursor = Cursors.Default
        End If

        ' Apre elenco completo documenti
        If GrigliaUltimiDocumenti.CurrentCellAddress.X = 2 And GrigliaUltimiDocumenti.Rows(GrigliaUltimiDocumenti.CurrentRow.Index).Cells(2).FormattedValue = "Altri documenti ..." Then
            ' The full list opens only from column 2 of the row whose text is exactly "Altri
            ' documenti ...".
            F_ElencoDocumenti.Show()
        End If
        On Error GoTo 0
    End Sub

    Private Sub GrigliaUltimiDocumenti_CellMouseLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) _
       Handles GrigliaUltimiDocumenti.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaUltimiDocumenti_CellMouseMove(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
        Handles GrigliaUltimiDocumenti.CellMouseMove


        ' And binds tighter than Or, so the hand appears over column 9 on any row, and over column
        ' 2 only on row index 50.
        If e.ColumnIndex = 9 Or e.ColumnIndex = 2 And e.RowIndex = 50 Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If

    End Sub

    Private Sub GrigliaScadenze_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles GrigliaScadenze.MouseUp
        Me.GrigliaScadenze.ClearSelection()
    End Sub

    Private Sub GrigliaScadenze_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles GrigliaScadenze.SelectionChanged
        Me.GrigliaScadenze.ClearSelection()
    End Sub


    Private Sub GrigliaScadenze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles GrigliaScadenze.Click

        On Error Resume Next

        ' Column 6 opens the deadline whose index is in cell 0. As in the documents grid, rows
        ' with index 0 are ignored.
        If GrigliaScadenze.CurrentCellAddress.X = 6 Then
            If Val(GrigliaScadenze.Rows(GrigliaScadenze.CurrentRow.Index).Cells(0).Value) = 0 Then
                Exit Sub
            End If

            AggiornareContenutiGroupBoxInfoAvvio = True

            PrimaRigaVisualizzataScadenze = GrigliaScadenze.FirstDisplayedScrollingRowIndex
            g_IndiceScadenza = Val(GrigliaScadenze.Rows(GrigliaScadenze.CurrentRow.Index).Cells(0).FormattedValue)
            ' ShowDialog blocks until the deadline form closes, so the call below runs only after
            ' any edit is finished.
            F_InserimentoScadenza.ShowDialog()
            F_PrimoAvvio_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
        End If

        On Error GoTo 0

    End Sub

    Private Sub GrigliaScadenze_CellMouseLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles GrigliaScadenze.CellMouseLeave
        Cursor = Cursors.Default
    End Sub


    Private Sub GrigliaScadenze_CellMouseMove(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
        Handles GrigliaScadenze.CellMouseMove

        If e.ColumnIndex = 6 Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub


    Private Sub GrigliaMemo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles GrigliaMemo.MouseUp
        Me.GrigliaMemo.ClearSelection()
    End Sub


    Private Sub GrigliaMemo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles GrigliaMemo.SelectionChanged
        Me.GrigliaMemo.ClearSelection()
    End Sub

    Private Sub GrigliaMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles GrigliaMemo.Click

        On Error Resume Next

        ' Column 5 opens the memo whose index is in cell 0.
        If GrigliaMemo.CurrentCellAddress.X = 5 Then

            If Val(GrigliaMemo.Rows(GrigliaMemo.CurrentRow.Index).Cells(0).Value) = 0 Then Exit Sub

            PrimaRigaVisualizzataMemo = GrigliaMemo.FirstDisplayedScrollingRowIndex

            AggiornareContenutiGroupBoxInfoAvvio = True

            g_IndiceMemo = Val(GrigliaMemo.Rows(GrigliaMemo.CurrentRow.Index).Cells(0).FormattedValue)
            Cursor = Cursors.WaitCursor

            ' As with documents, closing first gives ShowDialog a new default instance for the
            ' chosen g_IndiceMemo.
            F_Memo.Close()


            F_Memo.ShowDialog()

            ' The flag is raised again around the reload and lowered afterwards.
            ' g_MemoInseritaModificata is cleared, so the next dialog starts from False and the
            ' grid is reloaded only after a reported change.
            AggiornareContenutiGroupBoxInfoAvvio = True

            If g_MemoInseritaModificata Then
                InserisciMemo()
            End If

            AggiornareContenutiGroupBoxInfoAvvio = False

            g_MemoInseritaModificata = False

        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Sets Eseguita on the TabellaMemo row with the given Indice, using the shared ConnessioneDB,
    ''' which must already be open for ExecuteNonQuery to run.
    ''' </summary>
    Sub ImpostaMemo(ByVal IndiceMemo As Integer, ByVal Eseguita As Integer)
        Dim cmd As New OleDbCommand

        ' g_Comando also receives the SQL text, overwriting any earlier command kept there.
        g_Comando = "UPDATE TabellaMemo SET Eseguita = ? WHERE Indice = ? "

        cmd.CommandText = g_Comando
        ' OLE DB uses positional ? markers, so the parameters must be added in the same order as
        ' the markers; their names play no part in matching.
        cmd.Parameters.AddWithValue("@Eseguita", Eseguita)
        cmd.Parameters.AddWithValue("@Indice", Val(IndiceMemo))
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()

    End Sub


    Private Sub GrigliaMemo_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles GrigliaMemo.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clicking the Eseguita check box (column 4) marks the memo as done or to do, then the grid is
    ''' reloaded.
    ''' </summary>
    Private Sub GrigliaMemo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaMemo.CellContentClick
        ' RowIndex -1 is the header row, and only the check box column 4 acts.
        If e.RowIndex < 0 Or e.ColumnIndex <> 4 Then Exit Sub
        If Val(GrigliaMemo.Rows(e.RowIndex).Cells(0).Value) = 0 Then Exit Sub

        ' The new value is the opposite of the cell's current one. A checked cell, read as 1 by
        ' ConvertiTrueFalse, writes 0, and anything else writes 1.
        ImpostaMemo(Val(GrigliaMemo.Rows(e.RowIndex).Cells(0).Value), IIf(ConvertiTrueFalse(GrigliaMemo.Rows(e.RowIndex).Cells(4).Value) = 1, 0, 1))

        ' The grid is reloaded from the table so the check box matches the stored value, with
        ' AggiornareContenutiGroupBoxInfoAvvio raised only for the reload.
        AggiornareContenutiGroupBoxInfoAvvio = True
        InserisciMemo()
        AggiornareContenutiGroupBoxInfoAvvio = False
    End Sub

End Class
