''' <summary>
''' Prints a calendar of appointments or interventions, built from the selections on
''' F_CalendarioAppuntamenti. ReportStart chooses the logo picture, builds the SQL filter from the
''' form, opens a data reader on ConnessioneDB and binds it as the report's DataSource.
''' ReportHeader1_Format reads the configuration table to show, hide, place and style the company
''' header. Detail1_Format composes each record's summary and contact lines from bound fields.
''' ReportEnd releases the images and the reader. The reader field links ReportStart to ReportEnd
''' and must stay open in between, because the report pulls its rows from it while formatting
''' details.
''' </summary>
Public Class StampaCalendarioAppuntamenti
    ''' <summary>
    ''' Query text, rebuilt from scratch on every ReportStart and read only there.
    ''' </summary>
    Private sqlString As String
    ''' <summary>
    ''' Opened in ReportStart and closed in ReportEnd; closing it earlier would leave the detail
    ''' band with no rows to read.
    ''' </summary>
    Private reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Disposes and clears the images loaded in ReportStart, so the logo file is released, and
    ''' closes the reader of the report's rows at the end of the run.
    ''' </summary>
    Private Sub StampaCalendarioAppuntamenti_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        ' Stays Nothing if ReportStart raised an error before ExecuteReader, hence the check.
        If reader IsNot Nothing Then reader.Close()
    End Sub
    Private Sub StampaCalendarioAppuntamenti_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Error suppression covers only the logo loading: a missing or unreadable logo file leaves
        ' the picture Nothing, but the Visible lines after it still run and the report goes on.
        On Error Resume Next
        Dim cmd As OleDb.OleDbCommand

        ' Both pictures are cleared first, so the control that ends up hidden holds no image from
        ' an earlier run.
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' Exactly one of the two picture controls gets the logo and is shown; ReportHeader1_Format
        ' can later change Logo's visibility again.
        If g_LogoFullAzienda Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' Normal error raising is restored here, so failures in building or running the query
        ' reach the caller.
        On Error GoTo 0

        Label6.Text = "Calendario " & F_CalendarioAppuntamenti.TipoCalendario.Text

        ' Only the exact text "Appuntamenti" selects appointments, and these include rows whose
        ' Tipo is empty or null; any other text selects Tipo = 'Intervento' with the "Incaricato:"
        ' label.
        If F_CalendarioAppuntamenti.TipoCalendario.Text = "Appuntamenti" Then
            Label200.Text = "Riferimento:"
            sqlString = "Select * FROM TabellaAppuntamenti Where (Tipo = 'Appuntamento' or Tipo = ''" & " or isnull(Tipo)) and Riferimento = '" & ConvertiInStringa(F_CalendarioAppuntamenti.Riferimento.Text) & "'"
        Else
            Label200.Text = "Incaricato:"
            sqlString = "Select * FROM TabellaAppuntamenti Where Tipo = 'Intervento' and Riferimento = '" & ConvertiInStringa(F_CalendarioAppuntamenti.Riferimento.Text) & "'"
        End If

        ' Daily view matches one date; otherwise both bounds are inclusive, giving " and Data >=
        ' datevalue('<Dal>') and Data <= datevalue('<Al>') ".
        If F_CalendarioAppuntamenti.VisualizzazioneGiornaliera.Checked Then
            sqlString = sqlString & " and Data = datevalue('" & ConvertiInStringa(F_CalendarioAppuntamenti.Dal.Text) & "') "
        Else
            sqlString = sqlString & " and Data >= datevalue('" & ConvertiInStringa(F_CalendarioAppuntamenti.Dal.Text) & "') and Data <= datevalue('" & ConvertiInStringa(F_CalendarioAppuntamenti.Al.Text) & "') "
        End If
        ' The zone filter applies only when the text is exactly "Interventi" and the zone is not
        ' empty; an empty zone means every zone.
        If F_CalendarioAppuntamenti.TipoCalendario.Text = "Interventi" Then
            If F_CalendarioAppuntamenti.ZonaDestinazione.Text <> "" Then
                sqlString = sqlString & " and ZonaDestinazione = '" & ConvertiInStringa(F_CalendarioAppuntamenti.ZonaDestinazione.Text) & "' "
            End If
        End If
        ' Appended after every Where condition, so rows print in chronological order of
        ' DataCompleta.
        sqlString = sqlString & " Order By DataCompleta "

        ' The text is passed through TraduciQueryPerSQL only after it is complete, so any new
        ' filter must be appended above this point.
        If g_ArchivioinCloud Then
            sqlString = TraduciQueryPerSQL(sqlString)
        End If

        ' The reader is not closed here: it becomes the report's data source and ReportEnd closes
        ' it.
        cmd = New OleDb.OleDbCommand(sqlString, ConnessioneDB)
        reader = cmd.ExecuteReader
        Me.DataSource = reader

        ' The header repeats the period and reference the user picked, so the printout shows its
        ' own filter.
        PeriodoAppuntamentiRic.Text = F_CalendarioAppuntamenti.LabelIntervalloSelezionato.Text

        RiferimentoRic.Text = F_CalendarioAppuntamenti.Riferimento.Text
        ' For interventions with a zone, the reference shows as "<Riferimento> - Zona: <zona>",
        ' matching the extra filter added to the query.
        If F_CalendarioAppuntamenti.TipoCalendario.Text = "Interventi" Then
            If F_CalendarioAppuntamenti.ZonaDestinazione.Text <> "" Then
                RiferimentoRic.Text = RiferimentoRic.Text & " - Zona: " & F_CalendarioAppuntamenti.ZonaDestinazione.Text
            End If
        End If

        ' In daily view every row shares one date, so only the time is shown; a range also needs
        ' weekday, day and month.
        If F_CalendarioAppuntamenti.VisualizzazioneGiornaliera.Checked Then
            DataCompleta.OutputFormat = "HH:mm"
        Else
            DataCompleta.OutputFormat = "dddd dd MMM HH:mm"
        End If
    End Sub
    ''' <summary>
    ''' Lays out the company header from the first row of TabellaConfigurazioni with indice &gt; 0;
    ''' if there is no such row, the designer's layout is left as it is.
    ''' </summary>
    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format
        Dim cmd As OleDb.OleDbCommand
        ' This local reader shadows the field, so the report's open data reader is not affected.
        Dim reader As OleDb.OleDbDataReader

        cmd = New OleDb.OleDbCommand
        ' Also overwrites the global g_Comando with this query.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        reader = cmd.ExecuteReader
        If Not reader.HasRows Then
            reader.Close()
            Exit Sub
        End If
        ' Always true at this point, since the empty case returned just above.
        If reader.HasRows Then
            reader.Read()
            ' With the logo off, the header texts and line move to left 0.1 to take its space;
            ' otherwise the logo is placed there. Only Logo is affected, never LogoFull.
            If reader.Item("VisualizzaLogoInStampa") = 0 Then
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
            ' A value of 1 fills the header from the row, for example "Indirizzo - Cap Comune
            ' (Provincia) - Nazione"; any other value hides every header text and the line.
            If reader.Item("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = reader.Item("RagioneSociale")
                Intestazione_Riga1.Text = reader.Item("Indirizzo") & " - " & reader.Item("Cap") & " " & reader.Item("Comune") & " (" & reader.Item("Provincia") & ") - " & reader.Item("Nazione")
                ' g_PIvaConIT only decides whether "IT" goes before the VAT number.
                If g_PIvaConIT Then
                    Intestazione_Riga2.Text = "P.Iva IT" & reader.Item("PIva") & " - C.F. " & reader.Item("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & reader.Item("PIva") & " - C.F. " & reader.Item("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = reader.Item("Riga1")
                Intestazione_Riga4.Text = reader.Item("Riga2")
                Intestazione_Riga5.Text = reader.Item("Riga3")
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
        ' The whole header band is hidden only when the logo, the full logo and the header text
        ' flags are all 0.
        If reader.Item("VisualizzaLogoInStampa") = 0 And reader.Item("LogoFull") = 0 And reader.Item("VisualizzaIntestazioneInStampa") = 0 Then
            ReportHeader1.Visible = False
        End If

        ' Intestazione Report
        If Not IsDBNull(reader.Item("ColoreLineaIntestazioneR")) Then
            ' Only the R component is tested for null: a null R gives the default blue (0, 0,
            ' 192), while G and B are read as they are.
            LineaIntestazione.LineColor = Color.FromArgb(CInt(reader.Item("ColoreLineaIntestazioneR")), CInt(reader.Item("ColoreLineaIntestazioneG")), CInt(reader.Item("ColoreLineaIntestazioneB")))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If
        ' Otherwise the line stays hidden, as set in the branch above.
        If reader.Item("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(CInt(reader.Item("VisualizzaLineaInStampa")))
        End If

        ' Bold is the starting style; the four checks below override it for each 0/1 pair, so
        ' other flag values keep Bold. Example: RagioneSocialeInCorsivo = 1 and
        ' RagioneSocialeGrassetto = 0 gives Italic.
        Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, CSng(reader.Item("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Bold)
        If reader.Item("RagioneSocialeInCorsivo") = 0 And reader.Item("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, CSng(reader.Item("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Regular)
        End If
        If reader.Item("RagioneSocialeInCorsivo") = 1 And reader.Item("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, CSng(reader.Item("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Italic)
        End If
        If reader.Item("RagioneSocialeInCorsivo") = 0 And reader.Item("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, CSng(reader.Item("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Bold)
        End If
        If reader.Item("RagioneSocialeInCorsivo") = 1 And reader.Item("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, CSng(reader.Item("DimensioneCarattereRagioneSocialeInStampa")), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' Color.FromArgb throws if any component is outside 0–255.
        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(CInt(reader.Item("ColoreRagioneSocialeR")), CInt(reader.Item("ColoreRagioneSocialeG")), CInt(reader.Item("ColoreRagioneSocialeB")))

        ' The five address lines follow the same scheme as the company name, but start from
        ' Regular instead of Bold.
        Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        If reader.Item("RigheInCorsivo") = 0 And reader.Item("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Regular)
        End If
        If reader.Item("RigheInCorsivo") = 1 And reader.Item("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Italic)
        End If
        If reader.Item("RigheInCorsivo") = 0 And reader.Item("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold)
        End If
        If reader.Item("RigheInCorsivo") = 1 And reader.Item("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, CSng(reader.Item("DimensioneCarattereRigheInStampa")), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' All five lines share one colour taken from the ColoreRighe components.
        Intestazione_Riga1.ForeColor = Color.FromArgb(CInt(reader.Item("ColoreRigheR")), CInt(reader.Item("ColoreRigheG")), CInt(reader.Item("ColoreRigheB")))
        Intestazione_Riga2.ForeColor = Color.FromArgb(CInt(reader.Item("ColoreRigheR")), CInt(reader.Item("ColoreRigheG")), CInt(reader.Item("ColoreRigheB")))
        Intestazione_Riga3.ForeColor = Color.FromArgb(CInt(reader.Item("ColoreRigheR")), CInt(reader.Item("ColoreRigheG")), CInt(reader.Item("ColoreRigheB")))
        Intestazione_Riga4.ForeColor = Color.FromArgb(CInt(reader.Item("ColoreRigheR")), CInt(reader.Item("ColoreRigheG")), CInt(reader.Item("ColoreRigheB")))
        Intestazione_Riga5.ForeColor = Color.FromArgb(CInt(reader.Item("ColoreRigheR")), CInt(reader.Item("ColoreRigheG")), CInt(reader.Item("ColoreRigheB")))
        ' Closes only the local configuration reader; the early exit above closes it on its own
        ' path.
        reader.Close()
    End Sub
    ''' <summary>
    ''' No per-page header logic; the handler is left empty.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub
    ''' <summary>
    ''' Runs once for each record the report reads from the data source, after the bound fields are
    ''' filled.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim RecapitoSeparato As String = ""

        LabelDatiGeneraliAppuntamento.Text = DataCompleta.Text
        If Durata.Text <> "" Then
            ' Example: "09:30" with Durata "1:00" and Cliente "X" gives "09:30 (1:00)  X", with
            ' two spaces before the client from the two separators.
            LabelDatiGeneraliAppuntamento.Text = LabelDatiGeneraliAppuntamento.Text + " (" & Durata.Text & ") "
        End If
        LabelDatiGeneraliAppuntamento.Text = LabelDatiGeneraliAppuntamento.Text + " " + Cliente.Text

        ' For appointments the contact line joins only the non-empty phone fields, in a fixed
        ' order, each followed by a space.
        If F_CalendarioAppuntamenti.TipoCalendario.Text = "Appuntamenti" Then
            If TelefonoCasa.Text <> "" Then
                RecapitoSeparato = RecapitoSeparato + "Tel. casa: " + TelefonoCasa.Text + " "
            End If
            If TelefonoUfficio.Text <> "" Then
                RecapitoSeparato = RecapitoSeparato + "Tel. uff.: " + TelefonoUfficio.Text + " "
            End If
            If CellularePrivato.Text <> "" Then
                RecapitoSeparato = RecapitoSeparato + "Cellulare: " + CellularePrivato.Text + " "
            End If
            If CellulareUfficio.Text <> "" Then
                RecapitoSeparato = RecapitoSeparato + "Cellulare uff.: " + CellulareUfficio.Text + " "
            End If
            ' If every phone field is empty, Recapiti.Text is not assigned for this record.
            If RecapitoSeparato <> "" Then
                Recapiti.Text = "Recapiti: " & RecapitoSeparato
            End If
        Else
            ' Any other calendar type copies the interventions' contact field unchanged.
            Recapiti.Text = RecapitiIntervento.Text
        End If
    End Sub
    ''' <summary>
    ''' No page footer logic; the handler is left empty.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub
    ''' <summary>
    ''' No report footer logic; the handler is left empty.
    ''' </summary>
    Private Sub ReportFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooter1.Format

    End Sub
End Class
