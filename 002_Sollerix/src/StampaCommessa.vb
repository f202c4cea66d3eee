' Prints the report for one job order. At report start it loads the company logo from the
' temporary logo file into one of two picture controls. It then opens a reader on the
' TabellaCommesse row whose indice comes from F_Commessa and binds that reader as the report's
' data source. It attaches each of four subreports only when the matching grid on F_Commessa has
' rows and its print box is ticked. Each page header reads TabellaConfigurazioni to set the logo,
' the company heading, and its fonts and colours, and report end closes the reader and releases
' the logo images.
Option Explicit On
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Data.OleDb

Public Class StampaCommessa

    ''' <summary>
    ''' Holds the job order query text; only ReportStart sets and uses it.
    ''' </summary>
    Dim sqlString As String
    ''' <summary>
    ''' Kept as a field because it is the report's DataSource and must stay open while the report
    ''' reads rows; ReportEnd closes it and checks it for Nothing first.
    ''' </summary>
    Dim reader As OleDbDataReader
    ''' <summary>
    ''' The four subreport instances are created with the report but are handed to their subreport
    ''' controls only when ReportStart decides that section prints.
    ''' </summary>
    Dim SottoReportCommesseDocumenti As New SRCommesseDocumenti
    Dim SottoReportCommesseScadenzeDaSaldare As New SRCommesseScadenzeDaSaldare
    Dim SottoReportCommesseScadenzeSaldate As New SRCommesseScadenzeSaldate
    Dim SottoReportCommesseArticoli As New SRCommesseArticoli

    ''' <summary>
    ''' Closes the reader of the job order row, disposes the bitmaps loaded from g_FileLogoTmp and
    ''' both picture controls once the report has finished.
    ''' </summary>
    Private Sub StampaSituazioneCreditiDebitiAnagrafica_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        ' Clearing the reference after disposing keeps the control from pointing at a released
        ' bitmap before the control itself is disposed.
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
    End Sub

    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Errors are skipped while the logo loads, so a missing or unreadable logo file prints no
        ' logo instead of stopping the report; the visibility lines after a failed load still run.
        On Error Resume Next

        ' Both images are cleared first so that a failed load leaves each control empty.
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' The same file feeds either the full-width control or the normal one, and exactly one of
        ' the two is made visible.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = System.Drawing.Bitmap.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = System.Drawing.Bitmap.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' Restores normal error handling so that database failures below raise errors instead of
        ' being skipped.
        On Error GoTo 0

        ' Val reads leading digits and gives 0 for text that has none, so "12abc" queries indice
        ' 12 and an empty box queries indice 0.
        sqlString = "Select * FROM TabellaCommesse where TabellaCommesse.indice = " & Val(F_Commessa.IndiceCommessa.Text)
        Dim cmd_01 As New OleDbCommand(sqlString, ConnessioneDB)
        ' The reader is not closed here, because the report engine reads from it after ReportStart
        ' returns.
        reader = cmd_01.ExecuteReader
        Me.DataSource = reader

        ' Both the row count and the checkbox are tested, because And evaluates both sides; when
        ' either fails the group is hidden and its subreport control gets no report.
        If F_Commessa.GrigliaDocumenti.RowCount > 0 And F_Commessa.StampaDocumenti.Checked = True Then
            SubReportCommesseDocumenti.Report = SottoReportCommesseDocumenti
            Me.GroupDocumenti.Visible = True
        Else
            Me.GroupDocumenti.Visible = False
        End If

        If F_Commessa.GrigliaScadenzeDaSaldare.RowCount > 0 And F_Commessa.StampaScadenzeDaSaldare.Checked = True Then
            SubReportCommesseScadenzeDaSaldare.Report = SottoReportCommesseScadenzeDaSaldare
            Me.GroupScadenzeDaSaldare.Visible = True
        Else
            Me.GroupScadenzeDaSaldare.Visible = False
        End If

        If F_Commessa.GrigliaScadenzeSaldate.RowCount > 0 And F_Commessa.StampaScadenzeSaldate.Checked = True Then
            SubReportCommesseScadenzeSaldate.Report = SottoReportCommesseScadenzeSaldate
            Me.GroupScadenzeSaldate.Visible = True
        Else
            Me.GroupScadenzeSaldate.Visible = False
        End If

        If F_Commessa.GrigliaArticoli.RowCount > 0 And F_Commessa.StampaArticoli.Checked = True Then
            SubReportCommesseArticoli.Report = SottoReportCommesseArticoli
            Me.GroupArticoli.Visible = True
        Else
            Me.GroupArticoli.Visible = False
        End If

        ' The print date uses the short date format of the current culture.
        DataDiStampa.Text = "Data di stampa: " & FormatDateTime(Now.Date, DateFormat.ShortDate)
        ' The job order title comes from the form's text boxes, not from the bound reader.
        Commessa.Text = F_Commessa.CodiceCommessa.Text & " - " & F_Commessa.DescrizioneCommessa.Text
    End Sub

    ''' <summary>
    ''' Runs on each formatting of the page header, so the configuration table is queried again for
    ''' every page.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader


        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        rs = cmd.ExecuteReader
        ' With no configuration row the header controls keep their designed values and nothing
        ' below runs.
        If rs.HasRows = False Then
            rs.Close()
            Exit Sub
        End If


        If rs.HasRows = True Then
            rs.Read()

            ' A value of 0 hides only the normal logo control and moves the heading controls to
            ' left 0.1 so they take its place; LogoFull is not touched here.
            If rs("VisualizzaLogoInStampa") = 0 Then
                Logo.Visible = False
                Intestazione_RagioneSociale.Left = 0.1
                LineaIntestazione.Left = 0.1
                Intestazione_Riga1.Left = 0.1
                Intestazione_Riga2.Left = 0.1
                Intestazione_Riga3.Left = 0.1
                Intestazione_Riga4.Left = 0.1
                Intestazione_Riga5.Left = 0.1
            Else
                Logo.Left = 0.1
                Logo.Visible = True
            End If

            ' Only a value of 1 fills the heading; any other value hides the company name, the
            ' line and all five heading rows.
            If rs("VisualizzaIntestazioneInStampa") = 1 Then

                Intestazione_RagioneSociale.Text = rs("RagioneSociale")
                ' Builds a row shaped as "Indirizzo - Cap Comune (Provincia) - Nazione" from the
                ' configuration fields.
                Intestazione_Riga1.Text = rs("Indirizzo") & " - " & rs("Cap") & " " & rs("Comune") & " (" & rs("Provincia") & ") - " & rs("Nazione")
                ' g_PIvaConIT adds an "IT" prefix directly before the VAT number.
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & rs("PIva") & " - C.F. " & rs("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & rs("PIva") & " - C.F. " & rs("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = rs("Riga1")
                Intestazione_Riga4.Text = rs("Riga2")
                Intestazione_Riga5.Text = rs("Riga3")

            Else
                Intestazione_RagioneSociale.Visible = False
                LineaIntestazione.Visible = False
                Intestazione_Riga1.Visible = False
                Intestazione_Riga2.Visible = False
                Intestazione_Riga3.Visible = False
                Intestazione_Riga4.Visible = False
                Intestazione_Riga5.Visible = False
            End If

        End If

        ' The whole header is hidden only when the logo, full logo and heading flags are all 0;
        ' any single non-zero flag keeps it.
        If rs("VisualizzaLogoInStampa") = 0 And rs("LogoFull") = 0 And rs("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If


        ' Only the red component is tested for DBNull; when it is null the line falls back to the
        ' colour (0, 0, 192).
        If Not IsDBNull(rs("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(rs("ColoreLineaIntestazioneR"), rs("ColoreLineaIntestazioneG"), rs("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If


        ' Line visibility is read only when the heading is shown; otherwise the line stays hidden
        ' by the earlier branch.
        If rs("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(rs("VisualizzaLineaInStampa"))
        End If

        ' Bold is set first as the default, and the four checks below override it. For example,
        ' italic 1 and bold 1 gives Bold Or Italic, while flag values other than 0 or 1 leave it
        ' bold.
        Intestazione_RagioneSociale.Font = New System.Drawing.Font(rs("FontRagioneSociale").ToString, CSng(rs("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Bold)
        If rs("RagioneSocialeInCorsivo") = 0 And rs("RagioneSocialeGrassetto") = 0 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(rs("FontRagioneSociale").ToString, CSng(rs("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Regular)
        If rs("RagioneSocialeInCorsivo") = 1 And rs("RagioneSocialeGrassetto") = 0 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(rs("FontRagioneSociale").ToString, CSng(rs("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Italic)
        If rs("RagioneSocialeInCorsivo") = 0 And rs("RagioneSocialeGrassetto") = 1 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(rs("FontRagioneSociale").ToString, CSng(rs("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Bold)
        If rs("RagioneSocialeInCorsivo") = 1 And rs("RagioneSocialeGrassetto") = 1 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(rs("FontRagioneSociale").ToString, CSng(rs("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Bold Or FontStyle.Italic)
        ' The company name colour is built from three separate R, G and B columns.
        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(rs("ColoreRagioneSocialeR"), rs("ColoreRagioneSocialeG"), rs("ColoreRagioneSocialeB"))

        ' The heading rows start as Regular, and the four checks below override them; flag values
        ' other than 0 or 1 leave them Regular.
        Intestazione_Riga1.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        Intestazione_Riga2.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        Intestazione_Riga3.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        Intestazione_Riga4.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        Intestazione_Riga5.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        If rs("RigheInCorsivo") = 0 And rs("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
            Intestazione_Riga2.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
            Intestazione_Riga3.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
            Intestazione_Riga4.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
            Intestazione_Riga5.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        End If
        If rs("RigheInCorsivo") = 1 And rs("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
        End If
        If rs("RigheInCorsivo") = 0 And rs("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
            Intestazione_Riga2.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
            Intestazione_Riga3.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
            Intestazione_Riga4.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
            Intestazione_Riga5.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
        End If
        If rs("RigheInCorsivo") = 1 And rs("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(rs("FontRighe").ToString, CSng(rs("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' All five heading rows share one colour taken from the ColoreRighe columns.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(rs("ColoreRigheR"), rs("ColoreRigheG"), rs("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(rs("ColoreRigheR"), rs("ColoreRigheG"), rs("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(rs("ColoreRigheR"), rs("ColoreRigheG"), rs("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(rs("ColoreRigheR"), rs("ColoreRigheG"), rs("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(rs("ColoreRigheR"), rs("ColoreRigheG"), rs("ColoreRigheB"))

        ' The configuration reader is closed on every format pass, as it is on the early exit, so
        ' each page opens a fresh one.
        rs.Close()
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

    End Sub


    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

    End Sub
End Class
