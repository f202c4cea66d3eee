''' <summary>
''' Prints the VAT settlement report: each row of TabellaStampa becomes a detail line, and the
''' company header, reporting period and final totals are added around those lines. ReportStart
''' loads the logo from g_FileLogoTmp and binds an open data reader as the report's data source.
''' ReportEnd releases the logo images and closes that reader, so the two must run as a pair. The
''' page header rebuilds the company heading on every page from the configuration table. The group
''' sections copy the period and the already computed totals as text from the F_RegistroIva form, so
''' that form must be open and filled in while the report prints.
''' </summary>
Public Class StampaLiquidazioneIva
    Dim sqlString As String
    ''' <summary>
    ''' Stays open from ReportStart to ReportEnd because the report pulls its rows from it while it
    ''' prints; closing it earlier would cut the detail section short.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader
    Dim TotaleResiduoTMP As Double
    Dim TotalePagatoTMP As Double
    Dim TotaleDareTMP As Double
    Dim TotaleAvereTMP As Double

    Private Sub StampaLiquidazioneIva_PageStart(sender As Object, e As System.EventArgs) Handles Me.PageStart
        ' The printed number is the actual page number shifted by a configurable starting number,
        ' followed by the year text from the form: with g_NumeroDiPartenzaPagina = 15 and
        ' PageNumber "3", the label reads "Pagina 17/" followed by the year.
        Pagina.Text = "Pagina " & (DichiarazioniGenerali.g_NumeroDiPartenzaPagina + (Val(PageNumber) - 1)) & "/" & F_RegistroIva.Anno.Text
    End Sub

    Private Sub StampaLiquidazioneIva_ReportEnd(sender As Object, e As System.EventArgs) Handles Me.ReportEnd
        ' Image.FromFile keeps the source file locked while the Image lives, so disposing here
        ' releases g_FileLogoTmp once printing ends.
        If Me.Logo.Image IsNot Nothing Then Me.Logo.Image.Dispose()
        Me.Logo.Image = Nothing
        Me.Logo.Dispose()
        If Me.LogoFull.Image IsNot Nothing Then Me.LogoFull.Image.Dispose()
        Me.LogoFull.Image = Nothing
        Me.LogoFull.Dispose()
        ' Reader is Nothing only if ReportStart stopped before opening it; otherwise this is where
        ' the bound data source is closed.
        If reader IsNot Nothing Then reader.Close()
    End Sub

    Private Sub StampaLiquidazioneIva_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
        ' Any failure loading the logo file is skipped, so a missing or unreadable image leaves
        ' the picture empty instead of stopping the report.
        On Error Resume Next
        Me.LogoFull.Image = Nothing
        Me.Logo.Image = Nothing
        ' Only one of the two picture controls shows the logo; g_LogoFullAzienda picks which one,
        ' and the other is hidden.
        If g_LogoFullAzienda Then
            LogoFull.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' Normal error handling is restored here, so a failing query below still raises an error.
        On Error GoTo 0

        ' The report prints whatever TabellaStampa holds at this moment, in the order the provider
        ' returns it, over the ConnessioneDBLSollerix connection.
        sqlString = "Select * FROM TabellaStampa "
        Dim cmd As New OleDb.OleDbCommand(sqlString, ConnessioneDBLSollerix)
        reader = cmd.ExecuteReader()
        Me.DataSource = reader
    End Sub

    Private Sub PageHeader1_Format(sender As Object, e As System.EventArgs) Handles PageHeader1.Format
        ' Runs on every page, so the configuration is read again for each page header; it uses
        ' ConnessioneDB, a connection separate from the one feeding the detail rows.
        Dim cmdCf As New OleDb.OleDbCommand
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        cmdCf.CommandText = g_Comando
        cmdCf.Connection = ConnessioneDB
        Dim Rd As OleDb.OleDbDataReader = cmdCf.ExecuteReader()
        Try
        If (Rd.HasRows = True) Then
            ' Only the first row with indice > 0 is used.
            Rd.Read()
            ' When the logo is off, the small logo is hidden and all heading text moves to the
            ' left edge (0.1) to fill its space; only Logo is affected here, not LogoFull.
            If Rd.Item("VisualizzaLogoInStampa") = 0 Then
                Me.Logo.Visible = False
                Intestazione_RagioneSociale.Left = 0.1
                LineaIntestazione.Left = 0.1
                Intestazione_Riga1.Left = 0.1
                Intestazione_Riga2.Left = 0.1
                Intestazione_Riga3.Left = 0.1
                Intestazione_Riga4.Left = 0.1
                Intestazione_Riga5.Left = 0.1
            Else
                Me.Logo.Left = 0.1
                Me.Logo.Visible = True
            End If
            If Rd.Item("VisualizzaIntestazioneInStampa") = 1 Then
                Me.Intestazione_RagioneSociale.Text = Rd.Item("RagioneSociale")
                ' Builds the address line, e.g. "Via Roma 1 - 00100 Roma (RM) - Italia" from
                ' Indirizzo, Cap, Comune, Provincia and Nazione.
                Me.Intestazione_Riga1.Text = Rd.Item("Indirizzo") & " - " & Rd.Item("Cap") & " " & Rd.Item("Comune") & " (" & Rd.Item("Provincia") & ") - " & Rd.Item("Nazione")
                ' With g_PIvaConIT the country prefix is joined directly to the number, e.g.
                ' "P.Iva IT01234567890 - C.F. ...".
                If g_PIvaConIT Then
                    Intestazione_Riga2.Text = "P.Iva IT" & Rd.Item("PIva") & " - C.F. " & Rd.Item("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & Rd.Item("PIva") & " - C.F. " & Rd.Item("CodiceFiscale")
                End If
                Me.Intestazione_Riga3.Text = Rd.Item("Riga1")
                Me.Intestazione_Riga4.Text = Rd.Item("Riga2")
                Me.Intestazione_Riga5.Text = Rd.Item("Riga3")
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
        ' With no configuration row nothing below runs and the heading keeps its designer
        ' settings; the Finally block still closes Rd.
        If Not Rd.HasRows Then Exit Sub
        ' The whole page header is hidden only when the logo, the full logo and the heading flags
        ' are all 0.
        If (Rd.Item("VisualizzaLogoInStampa") = 0 And Rd.Item("LogoFull") = 0 And Rd.Item("VisualizzaIntestazioneInStampa") = 0) Then PageHeader1.Visible = False
        ' Only the red component is checked for DBNull; when it is null the line falls back to a
        ' fixed blue, (0, 0, 192).
        If Not IsDBNull(Rd.Item("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(Rd.Item("ColoreLineaIntestazioneR"), Rd.Item("ColoreLineaIntestazioneG"), Rd.Item("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If
        ' Line visibility follows VisualizzaLineaInStampa only when the heading is shown;
        ' otherwise the line stays hidden, as set in the Else branch above.
        If Rd.Item("VisualizzaIntestazioneInStampa") = 1 Then Me.LineaIntestazione.Visible = FunzioniGenerali.Converti10(Rd.Item("VisualizzaLineaInStampa"))
        ' Bold is the starting style; each of the four checks below replaces it for its own pair
        ' of flag values, so any flag values other than 0 or 1 leave the name bold.
        Me.Intestazione_RagioneSociale.Font = New Font(Rd.Item("FontRagioneSociale").ToString, Rd.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If Rd.Item("RagioneSocialeInCorsivo") = 0 And Rd.Item("RagioneSocialeGrassetto") = 0 Then Me.Intestazione_RagioneSociale.Font = New Font(Rd.Item("FontRagioneSociale").ToString, Rd.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        If Rd.Item("RagioneSocialeInCorsivo") = 1 And Rd.Item("RagioneSocialeGrassetto") = 0 Then Me.Intestazione_RagioneSociale.Font = New Font(Rd.Item("FontRagioneSociale").ToString, Rd.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        If Rd.Item("RagioneSocialeInCorsivo") = 0 And Rd.Item("RagioneSocialeGrassetto") = 1 Then Me.Intestazione_RagioneSociale.Font = New Font(Rd.Item("FontRagioneSociale").ToString, Rd.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If Rd.Item("RagioneSocialeInCorsivo") = 1 And Rd.Item("RagioneSocialeGrassetto") = 1 Then Me.Intestazione_RagioneSociale.Font = New Font(Rd.Item("FontRagioneSociale").ToString, Rd.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        Me.Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(Rd.Item("ColoreRagioneSocialeR"), Rd.Item("ColoreRagioneSocialeG"), Rd.Item("ColoreRagioneSocialeB"))
        ' The five rows start out regular; the blocks below override the style for each
        ' combination of italic and bold flags.
        Me.Intestazione_Riga1.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga2.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga3.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga4.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga5.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        If Rd.Item("RigheInCorsivo") = 0 And Rd.Item("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga2.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga3.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga4.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga5.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If Rd.Item("RigheInCorsivo") = 1 And Rd.Item("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If Rd.Item("RigheInCorsivo") = 0 And Rd.Item("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga2.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga3.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga4.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga5.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If Rd.Item("RigheInCorsivo") = 1 And Rd.Item("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(Rd.Item("FontRighe").ToString, Rd.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' All five heading rows share the same RGB colour from the configuration.
        Me.Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(Rd.Item("ColoreRigheR"), Rd.Item("ColoreRigheG"), Rd.Item("ColoreRigheB"))
        Me.Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(Rd.Item("ColoreRigheR"), Rd.Item("ColoreRigheG"), Rd.Item("ColoreRigheB"))
        Me.Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(Rd.Item("ColoreRigheR"), Rd.Item("ColoreRigheG"), Rd.Item("ColoreRigheB"))
        Me.Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(Rd.Item("ColoreRigheR"), Rd.Item("ColoreRigheG"), Rd.Item("ColoreRigheB"))
        Me.Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(Rd.Item("ColoreRigheR"), Rd.Item("ColoreRigheG"), Rd.Item("ColoreRigheB"))
        Finally
            ' The configuration reader is closed even after the Exit Sub or an exception, so the
            ' next page's header can open a new reader on the same connection.
            Rd.Close()
        End Try
    End Sub

    Private Sub Detail1_Format(sender As Object, e As System.EventArgs) Handles Detail1.Format
        ' A value of "1" in txtGrassetto1 makes the row bold; New Font(Colonna1.Font, style) keeps
        ' the current family and size and changes only the style.
        If txtGrassetto1.Text = "1" Then
            Colonna1.Font = New Font(Colonna1.Font, FontStyle.Bold)
        Else
            Colonna1.Font = New Font(Colonna1.Font, FontStyle.Regular)
        End If
        ' Rows where either amount column converts to a nonzero number are indented four spaces,
        ' while rows with both amounts zero stay flush left; a row with Colonna2 "120,00" and
        ' Colonna3 empty is indented.
        If ConvertiInNumero(Colonna2.Text) <> 0 Or ConvertiInNumero(Colonna3.Text) <> 0 Then
            Colonna1.Text = "    " & Colonna1.Text
        End If
    End Sub

    Private Sub PageFooter1_Format(sender As Object, e As System.EventArgs) Handles PageFooter1.Format

    End Sub

    Private Sub GroupHeader1_Format(sender As Object, e As System.EventArgs) Handles GroupHeader1.Format
        ' The period comes from the form's choice of month or quarter; if neither option is
        ' checked, the label keeps its designer text.
        If F_RegistroIva.Mensile.Checked Then
            LabelPeriodo.Text = "Periodo di riferimento: " & F_RegistroIva.Mese.Text & "  " & F_RegistroIva.Anno.Text
        End If
        If F_RegistroIva.Trimestrale.Checked Then
            LabelPeriodo.Text = "Periodo di riferimento: " & F_RegistroIva.Trimestre.Text & "  " & F_RegistroIva.Anno.Text
        End If
    End Sub

    Private Sub GroupFooter1_Format(sender As Object, e As System.EventArgs) Handles GroupFooter1.Format

    End Sub

    Private Sub GroupFooter3_Format(sender As Object, e As System.EventArgs) Handles GroupFooter3.Format
        ' The totals are copied as text already formatted on F_RegistroIva; the report does no
        ' arithmetic of its own, so it prints whatever the form shows when this section is
        ' formatted.
        IvaADebito.Text = F_RegistroIva.IvaADebito.Text
        IvaACredito.Text = F_RegistroIva.IvaACredito.Text
        AccontoGiaVersato.Text = F_RegistroIva.AccontoGiaVersato.Text
        SaldoPrecedenteADebito.Text = F_RegistroIva.SaldoPrecedenteADebito.Text
        SaldoPrecedenteACredito.Text = F_RegistroIva.SaldoPrecedenteACredito.Text
        LabelIvaDaVersare.Text = F_RegistroIva.LabelCalcoli.Text
        IvaDaVersareADebito.Text = F_RegistroIva.IvaDaVersareADebito.Text
        IvaDaVersareACredito.Text = F_RegistroIva.IvaDaVersareACredito.Text
        ' The "..." placeholder shown on the form is printed as blank.
        If IvaDaVersareADebito.Text = "..." Then
            IvaDaVersareADebito.Text = ""
        End If
        If IvaDaVersareACredito.Text = "..." Then
            IvaDaVersareACredito.Text = ""
        End If
        ' An extra percentage is printed with its label only when the form field is not empty; for
        ' example, "1" prints as "1 %".
        If F_RegistroIva.Maggiorazione.Text <> "" Then
            Maggiorazione.Text = F_RegistroIva.Maggiorazione.Text & " %"
            Maggiorazione.Visible = True
            LabelMaggiorazione.Visible = True
        Else
            Maggiorazione.Visible = False
            LabelMaggiorazione.Visible = False
        End If
    End Sub

    Private Sub GroupHeader3_Format(sender As Object, e As System.EventArgs) Handles GroupHeader3.Format

    End Sub

    Private Sub GroupHeader2_Format(sender As Object, e As System.EventArgs)

    End Sub

End Class
