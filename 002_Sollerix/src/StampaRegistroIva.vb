' Prints a VAT register report whose rows come from the configuration table. At report start it
' loads the company logo from a temporary file, opens a reader over that table as the report's
' data source, and attaches two subreports. Each page header opens a second reader on the same
' connection to set logo and heading visibility, layout, fonts and colours. The group header
' writes the title and the period chosen on the F_RegistroIva form. ReportEnd releases the logo
' images and closes the reader that ReportStart opened, so the two run as a pair.
Imports System.Data.OleDb

Public Class StampaRegistroIva

    Dim sqlString As String
    ''' <summary>
    ''' Opened in ReportStart and kept open as the report's data source for the whole run; it is
    ''' closed only in ReportEnd, so ConnessioneDB must stay usable until then.
    ''' </summary>
    Dim reader As OleDbDataReader

    ''' <summary>
    ''' Subreport instances created with the report and bound to the two subreport controls in
    ''' ReportStart.
    ''' </summary>
    Dim SottoReportRegistroIva As New SRRegistroIva
    Dim SottoReportRiepilogoRegistroIva As New SRRiepilogoRegistroIva

    Private Sub StampaRegistroIva_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageStart
        ' Adds the report's page number, less one, to g_NumeroDiPartenzaPagina so numbering
        ' continues from a chosen start: with a start of 15, page 3 prints "Pagina 17/" followed
        ' by the text of F_RegistroIva.Anno.
        Pagina.Text = "Pagina " & g_NumeroDiPartenzaPagina + (Val(Me.PageNumber) - 1) & "/" & F_RegistroIva.Anno.Text
    End Sub

    Private Sub StampaRegistroIva_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Clears and disposes both picture controls; the Nothing check on the reader covers a run
        ' where ReportStart never reached ExecuteReader.
        Logo.Image = Nothing
        Logo.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        If reader IsNot Nothing Then reader.Close()
    End Sub

    Private Sub StampaRegistroIva_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart


        ' Errors while loading the logo are skipped: if g_FileLogoTmp is missing or not an image,
        ' the report still prints, with the visibility flags set but no picture.
        On Error Resume Next

        ' Both images are cleared first so a failed load leaves no image in either control.
        LogoFull.Image = Nothing
        Logo.Image = Nothing

        ' g_LogoFullAzienda picks which of the two picture controls shows the same file; the other
        ' one is hidden.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If

        ' Restores normal error handling, so a failure in the query below raises an exception
        ' instead of being passed over.
        On Error GoTo 0

        sqlString = "Select * FROM TabellaConfigurazioni "

        Dim comando As New OleDbCommand(sqlString, ConnessioneDB)
        reader = comando.ExecuteReader

        ' Binding the open reader as DataSource makes the report iterate its rows, which is why
        ' the reader stays open until ReportEnd.
        Me.DataSource = Me.reader

        ' Links each subreport control to the instance held in the fields above.
        Me.SubReportRegistroIva.Report = SottoReportRegistroIva
        Me.SubReportRiepilogoRegistroIva.Report = SottoReportRiepilogoRegistroIva


    End Sub

    ''' <summary>
    ''' Runs for each page header. It opens its own reader on ConnessioneDB, reads only the first
    ''' row with indice above 0, and applies that row to the header layout.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

        Dim CommandReportInt As New OleDbCommand
        ' The query text is also stored in the shared g_Comando, so that global holds this query
        ' after the header is formatted.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        CommandReportInt.CommandText = g_Comando
        CommandReportInt.Connection = ConnessioneDB
        Dim ReaderReportInt As OleDbDataReader

        ReaderReportInt = CommandReportInt.ExecuteReader
        Try
        If ReaderReportInt.HasRows Then
            ReaderReportInt.Read()

            ' With the logo hidden, the heading texts and line move to the left margin to take its
            ' place; otherwise the logo is pinned there.
            If ReaderReportInt("VisualizzaLogoInStampa") = 0 Then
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

            ' A value of 1 fills the five heading lines from the company fields; any other value
            ' hides them and the line. Riga1 reads as "address - postcode town (province) -
            ' country", and with g_PIvaConIT the VAT number is prefixed with "IT" and no space.
            If ReaderReportInt("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = ReaderReportInt("RagioneSociale")
                Intestazione_Riga1.Text = ReaderReportInt("Indirizzo") & " - " & ReaderReportInt("Cap") & " " & ReaderReportInt("Comune") & " (" & ReaderReportInt("Provincia") & ") - " & ReaderReportInt("Nazione")
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & ReaderReportInt("PIva") & " - C.F. " & ReaderReportInt("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & ReaderReportInt("PIva") & " - C.F. " & ReaderReportInt("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = ReaderReportInt("Riga1")
                Intestazione_Riga4.Text = ReaderReportInt("Riga2")
                Intestazione_Riga5.Text = ReaderReportInt("Riga3")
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

        ' With no rows there is nothing to read below; the Return still passes through Finally, so
        ' the reader is closed.
        If Not ReaderReportInt.HasRows Then Return

        ' The whole header is hidden only when the logo, the full logo and the heading are all set
        ' to 0.
        If ReaderReportInt("VisualizzaLogoInStampa") = 0 And ReaderReportInt("LogoFull") = 0 And ReaderReportInt("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If

        ' The line colour falls back to RGB (0, 0, 192) when the red column is null; only the red
        ' column is tested for null.
        If Not IsDBNull(ReaderReportInt("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(ReaderReportInt("ColoreLineaIntestazioneR"), ReaderReportInt("ColoreLineaIntestazioneG"), ReaderReportInt("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If

        If ReaderReportInt("VisualizzaIntestazioneInStampa") = 1 Then
            ' When the heading is shown, the line's visibility follows VisualizzaLineaInStampa as
            ' converted by Converti10.
            LineaIntestazione.Visible = Converti10(ReaderReportInt("VisualizzaLineaInStampa"))
        End If

        ' Bold is set first as a default. The four checks below then replace it for each
        ' combination of the italic and bold flags with values 0 and 1. Any other flag value, such
        ' as 2, leaves the bold default in place.
        Intestazione_RagioneSociale.Font = New Font(ReaderReportInt("FontRagioneSociale").ToString, ReaderReportInt("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

        If ReaderReportInt("RagioneSocialeInCorsivo") = 0 And ReaderReportInt("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderReportInt("FontRagioneSociale").ToString, ReaderReportInt("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If

        If ReaderReportInt("RagioneSocialeInCorsivo") = 1 And ReaderReportInt("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderReportInt("FontRagioneSociale").ToString, ReaderReportInt("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If

        If ReaderReportInt("RagioneSocialeInCorsivo") = 0 And ReaderReportInt("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderReportInt("FontRagioneSociale").ToString, ReaderReportInt("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If

        If ReaderReportInt("RagioneSocialeInCorsivo") = 1 And ReaderReportInt("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderReportInt("FontRagioneSociale").ToString, ReaderReportInt("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        ' The company name colour comes straight from the three RGB columns; Color.FromArgb throws
        ' if a component is outside 0 to 255.
        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(ReaderReportInt("ColoreRagioneSocialeR"), ReaderReportInt("ColoreRagioneSocialeG"), ReaderReportInt("ColoreRagioneSocialeB"))

        ' Same pattern for the five detail lines: Regular as the default, then replaced by the
        ' matching italic and bold combination. Flag values other than 0 or 1 keep Regular.
        Intestazione_Riga1.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

        If ReaderReportInt("RigheInCorsivo") = 0 And ReaderReportInt("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If

        If ReaderReportInt("RigheInCorsivo") = 1 And ReaderReportInt("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If

        If ReaderReportInt("RigheInCorsivo") = 0 And ReaderReportInt("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If

        If ReaderReportInt("RigheInCorsivo") = 1 And ReaderReportInt("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(ReaderReportInt("FontRighe").ToString, ReaderReportInt("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        ' All five lines share one colour built from the ColoreRighe columns.
        Intestazione_Riga1.ForeColor = Color.FromArgb(ReaderReportInt("ColoreRigheR"), ReaderReportInt("ColoreRigheG"), ReaderReportInt("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = Color.FromArgb(ReaderReportInt("ColoreRigheR"), ReaderReportInt("ColoreRigheG"), ReaderReportInt("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = Color.FromArgb(ReaderReportInt("ColoreRigheR"), ReaderReportInt("ColoreRigheG"), ReaderReportInt("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = Color.FromArgb(ReaderReportInt("ColoreRigheR"), ReaderReportInt("ColoreRigheG"), ReaderReportInt("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = Color.FromArgb(ReaderReportInt("ColoreRigheR"), ReaderReportInt("ColoreRigheG"), ReaderReportInt("ColoreRigheB"))

        Finally
            ' Runs on every exit from the block, including the early Return and any exception from
            ' a missing column or a bad font or colour value.
            ReaderReportInt.Close()
        End Try

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        ' The title appends g_QuerySelezioneReport to the fixed heading text.
        Label1.Text = "REGISTRO IVA " & g_QuerySelezioneReport

        ' The period line is set only for Mensile or Trimestrale. If neither is checked,
        ' LabelPeriodo keeps whatever text it already had. If both are checked, the quarter wins
        ' because it is written last.
        If F_RegistroIva.Mensile.Checked = True Then
            LabelPeriodo.Text = "Periodo di riferimento: " & F_RegistroIva.Mese.Text & "  " & F_RegistroIva.Anno.Text
        End If

        If F_RegistroIva.Trimestrale.Checked = True Then
            LabelPeriodo.Text = "Periodo di riferimento: " & F_RegistroIva.Trimestre.Text & "  " & F_RegistroIva.Anno.Text
        End If

    End Sub

End Class
