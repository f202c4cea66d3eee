''' <summary>
''' Prints the statistics report. At start it loads the company logo and binds the detail rows to an
''' OleDb reader over TabellaStampa. It also copies the period, type, customer, agent and totals
''' already shown on F_StatisticheNEW into header labels and total fields. Which column group
''' (Documenti, Iva, Articoli) appears follows the text of the form's TipoVisualizzazione, and the
''' totals come from the incoming or outgoing set according to the form's selected tab. When the
''' report header is formatted, the first TabellaConfigurazioni row decides logo placement, heading
''' text, fonts and colours. The print reader and logo images live for the whole run and are
''' released in ReportEnd.
''' </summary>
Public Class StampaStatistiche

    Private sqlString As String
    ''' <summary>
    ''' Opened in ReportStart as the report's data source and closed in ReportEnd; between the two
    ''' it holds ConnessioneDBLSollerix.
    ''' </summary>
    Private reader As OleDb.OleDbDataReader

    Private Sub StampaMagazzino_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd
        ' Image.FromFile keeps g_FileLogoTmp locked until the image is disposed, so both images
        ' are disposed here to release the file once printing ends.
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()

        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        ' The null test covers a run where ReportStart stopped before ExecuteReader; closing the
        ' reader frees ConnessioneDBLSollerix for other commands.
        If reader IsNot Nothing Then reader.Close()

    End Sub

    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        ' Any failure while loading the logo file is skipped. Both images are cleared first, so on
        ' failure the visible picture control simply shows nothing.
        On Error Resume Next

        LogoFull.Image = Nothing
        Logo.Image = Nothing

        ' g_LogoFullAzienda chooses which of the two picture controls gets the file: LogoFull when
        ' True, otherwise Logo. The other control is hidden.
        If g_LogoFullAzienda Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If

        ' Normal error handling is restored here, so a failing query or form read below raises
        ' instead of being silently skipped.
        On Error GoTo 0

        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        Dim command As OleDb.OleDbCommand
        command = New OleDb.OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The reader stays open as the report's data source for the whole run, so
        ' ConnessioneDBLSollerix is busy until it is closed. Detail rows print in Indice order.
        reader = command.ExecuteReader()

        Me.DataSource = reader

        ' The three tests cover each combination of valid dates. For example, Dal alone gives
        ' "Periodo: dal" plus the short date, and Dal and Al together give "dal … al …". When
        ' neither field holds a date, Info1 keeps its designer text.
        If IsDateCris(F_StatisticheNEW.Dal.Text) And Not (IsDateCris(F_StatisticheNEW.Al.Text)) Then
            Info1.Text = "Periodo: dal " & FormatDateTime(DateValue(F_StatisticheNEW.Dal.Text), DateFormat.ShortDate)
        End If

        If Not (IsDateCris(F_StatisticheNEW.Dal.Text)) And IsDateCris(F_StatisticheNEW.Al.Text) Then
            Info1.Text = "Periodo: al " & FormatDateTime(DateValue(F_StatisticheNEW.Al.Text), DateFormat.ShortDate)
        End If

        If IsDateCris(F_StatisticheNEW.Dal.Text) And IsDateCris(F_StatisticheNEW.Al.Text) Then
            Info1.Text = "Periodo: dal " & FormatDateTime(DateValue(F_StatisticheNEW.Dal.Text), DateFormat.ShortDate) & " al " & FormatDateTime(DateValue(F_StatisticheNEW.Al.Text), DateFormat.ShortDate)
        End If

        ' The tab name decides between outgoing and incoming wording here and below; any tab other
        ' than TabPageInUscita is treated as incoming.
        If F_StatisticheNEW.TabControl1.SelectedTab.Name = "TabPageInUscita" Then

            ' The tests run in the order Documenti, Iva, Articoli, and each match overwrites
            ' Info2, so if the text contained several of these words the last match would win.
            ' With no match, Info2 is left unchanged.
            If F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Documenti") Then
                Info2.Text = "Tipo: Documenti in uscita"
            End If

            If F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Iva") Then
                Info2.Text = "Tipo: Iva relativa a documenti in uscita"
            End If

            If F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Articoli") Then
                Info2.Text = "Tipo: Articoli in uscita"
            End If

        Else

            If F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Documenti") Then
                Info2.Text = "Tipo: Documenti in ingresso"
            End If

            If F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Iva") Then
                Info2.Text = "Tipo: Iva relativa a documenti in ingresso"
            End If

            If F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Articoli") Then
                Info2.Text = "Tipo: Articoli in ingresso"
            End If

        End If

        ' Only a non-blank customer code shows the line, and the printed value is the company name
        ' from RagioneSociale, not the code.
        If Not (Trim(F_StatisticheNEW.CodiceAnagrafica.Text) = "") Then
            Info3.Text = "Cliente: " & F_StatisticheNEW.RagioneSociale.Text
        End If

        If Not (Trim(F_StatisticheNEW.CodiceAgente.Text) = "") Then
            Info4.Text = "Agente: " & F_StatisticheNEW.Agente.Text
        End If


        ' Without "Documenti" in the view type, all labels, fields and totals of the Documenti
        ' group are hidden. Otherwise they keep their designer visibility and only the four totals
        ' are filled in.
        If Not (F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Documenti")) Then
            Label1Documenti.Visible = False
            Label2Documenti.Visible = False
            Label3Documenti.Visible = False
            Label4Documenti.Visible = False
            Label5Documenti.Visible = False
            Label6Documenti.Visible = False

            Campo1Documenti.Visible = False
            Campo2Documenti.Visible = False
            Campo3Documenti.Visible = False
            Campo4Documenti.Visible = False
            Campo5Documenti.Visible = False
            Campo6Documenti.Visible = False

            Totali1Documenti.Visible = False
            Totali2Documenti.Visible = False
            Totali3Documenti.Visible = False
            Totali4Documenti.Visible = False
        Else
            ' The totals are copied as text from the form's total boxes, so the report prints them
            ' exactly as the form formatted them and recomputes nothing from the detail rows.
            If F_StatisticheNEW.TabControl1.SelectedTab.Name = "TabPageInUscita" Then
                Totali1Documenti.Text = F_StatisticheNEW.TotaleImponibileUscita.Text
                Totali2Documenti.Text = F_StatisticheNEW.TotaleIvaUscita.Text
                Totali3Documenti.Text = F_StatisticheNEW.TotaleUscita.Text
                Totali4Documenti.Text = F_StatisticheNEW.TotaleRitenutaUscita.Text
            Else
                Totali1Documenti.Text = F_StatisticheNEW.TotaleImponibileIngresso.Text
                Totali2Documenti.Text = F_StatisticheNEW.TotaleIvaIngresso.Text
                Totali3Documenti.Text = F_StatisticheNEW.TotaleIngresso.Text
                Totali4Documenti.Text = F_StatisticheNEW.TotaleRitenutaIngresso.Text
            End If
        End If

        ' The Articoli and Iva groups are only ever switched on here, never off. If the view type
        ' lacks the word, they keep whatever visibility the designer gave them.
        If F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Articoli") Then
            Label1Articoli.Visible = True
            Label2Articoli.Visible = True
            Label3Articoli.Visible = True
            Label4Articoli.Visible = True

            Campo1Articoli.Visible = True
            Campo2Articoli.Visible = True
            Campo3Articoli.Visible = True
            Campo4Articoli.Visible = True

            Totali1Articoli.Visible = True
            Totali2Articoli.Visible = True

            If F_StatisticheNEW.TabControl1.SelectedTab.Name = "TabPageInUscita" Then
                Totali1Articoli.Text = F_StatisticheNEW.TotaleQuantitaArticoliUscita.Text
                ' The second Articoli total reuses the form's taxable-amount total
                ' (TotaleImponibile), not a separate article figure.
                Totali2Articoli.Text = F_StatisticheNEW.TotaleImponibileUscita.Text
            Else
                Totali1Articoli.Text = F_StatisticheNEW.TotaleQuantitaArticoliIngresso.Text
                Totali2Articoli.Text = F_StatisticheNEW.TotaleImponibileIngresso.Text
            End If
        End If

        If F_StatisticheNEW.TipoVisualizzazione.Text.Contains("Iva") Then
            Label1Iva.Visible = True
            Label2Iva.Visible = True
            Label3Iva.Visible = True
            Label4Iva.Visible = True
            Label5Iva.Visible = True

            Campo1Iva.Visible = True
            Campo2Iva.Visible = True
            Campo3Iva.Visible = True
            Campo4Iva.Visible = True
            Campo5Iva.Visible = True

            Totali1Iva.Visible = True
            Totali2Iva.Visible = True
            Totali3Iva.Visible = True

            ' The Iva totals take the same taxable, VAT and grand totals as the Documenti group,
            ' picked by the same tab test.
            If F_StatisticheNEW.TabControl1.SelectedTab.Name = "TabPageInUscita" Then
                Totali1Iva.Text = F_StatisticheNEW.TotaleImponibileUscita.Text
                Totali2Iva.Text = F_StatisticheNEW.TotaleIvaUscita.Text
                Totali3Iva.Text = F_StatisticheNEW.TotaleUscita.Text
            Else
                Totali1Iva.Text = F_StatisticheNEW.TotaleImponibileIngresso.Text
                Totali2Iva.Text = F_StatisticheNEW.TotaleIvaIngresso.Text
                Totali3Iva.Text = F_StatisticheNEW.TotaleIngresso.Text
            End If
        End If

    End Sub

    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format


        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        ' This overwrites the shared g_Comando, so other code that reads it afterwards sees this
        ' configuration query.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        cmd.CommandText = g_Comando
        ' Configuration is read through ConnessioneDB, not ConnessioneDBLSollerix. That connection
        ' is still busy with the open print-table reader, and an OleDb connection serves one open
        ' reader at a time.
        cmd.Connection = ConnessioneDB
        Dim rsConf As OleDb.OleDbDataReader = cmd.ExecuteReader()
        ' Only the first returned row is used. The query has no ORDER BY, so with several rows
        ' above indice 0 the choice depends on the provider.
        If rsConf.HasRows Then
            rsConf.Read()

            ' A value of 0 hides the logo and pulls every heading element to the left edge. Any
            ' other value places Logo at the left and makes it visible, which overrides the
            ' visibility ReportStart set for it.
            If rsConf("VisualizzaLogoInStampa") = 0 Then
                Logo.Visible = False

                ''NON E' VISIBILE IL LOGO
                ''SPOSTO TUTTO L'ALTRO CONTENUTO DELL'INTESTAZIONE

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

            ' Only the value 1 fills the heading; any other value hides every heading control,
            ' including the separator line.
            If rsConf("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = rsConf("RagioneSociale")

                Intestazione_Riga1.Text = rsConf("Indirizzo") & " - " & rsConf("Cap") & " " & rsConf("Comune") & " (" & rsConf("Provincia") & ") - " & rsConf("Nazione")
                ' With g_PIvaConIT set, "IT" is written straight before the VAT number with no
                ' space, e.g. "P.Iva IT" followed by the digits, then " - C.F. " and the tax code.
                If g_PIvaConIT Then
                    Intestazione_Riga2.Text = "P.Iva IT" & rsConf("PIva") & " - C.F. " & rsConf("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & rsConf("PIva") & " - C.F. " & rsConf("CodiceFiscale")
                End If


                Intestazione_Riga3.Text = rsConf("Riga1")
                Intestazione_Riga4.Text = rsConf("Riga2")
                Intestazione_Riga5.Text = rsConf("Riga3")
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
        ' With no configuration row the header keeps its designer texts.
        If Not rsConf.HasRows Then rsConf.Close() : Exit Sub
        ' rsConf is still on the first row read above. The whole header section is dropped only
        ' when the logo, full logo and heading flags are all 0.
        If rsConf("VisualizzaLogoInStampa") = 0 And rsConf("LogoFull") = 0 And rsConf("VisualizzaIntestazioneInStampa") = 0 Then
            Me.ReportHeader1.Visible = False
        End If

        ' Only the red column is tested for null; when it has a value, green and blue are read
        ' too. A null red falls back to the fixed colour (0, 0, 192).
        If Not (IsDBNull(rsConf("ColoreLineaIntestazioneR"))) Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(rsConf("ColoreLineaIntestazioneR"), rsConf("ColoreLineaIntestazioneG"), rsConf("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If

        ''RIGA INTESTAZIONE
        If rsConf("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(rsConf("VisualizzaLineaInStampa"))
        End If
        ' Bold is the starting style. The four tests below replace it for each 0/1 combination of
        ' the italic and bold flags, so a flag outside 0 and 1 leaves the name in bold. Example:
        ' RagioneSocialeInCorsivo = 1 and RagioneSocialeGrassetto = 0 gives Italic.
        Intestazione_RagioneSociale.Font = New System.Drawing.Font(rsConf("FontRagioneSociale").ToString, rsConf("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold)


        If rsConf("RagioneSocialeInCorsivo") = 0 And rsConf("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(rsConf("FontRagioneSociale").ToString, rsConf("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Regular)
        End If

        If rsConf("RagioneSocialeInCorsivo") = 1 And rsConf("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(rsConf("FontRagioneSociale").ToString, rsConf("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Italic)
        End If

        If rsConf("RagioneSocialeInCorsivo") = 0 And rsConf("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(rsConf("FontRagioneSociale").ToString, rsConf("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold)
        End If

        If rsConf("RagioneSocialeInCorsivo") = 1 And rsConf("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(rsConf("FontRagioneSociale").ToString, rsConf("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If

        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(rsConf("ColoreRagioneSocialeR"), rsConf("ColoreRagioneSocialeG"), rsConf("ColoreRagioneSocialeB"))

        ' All five heading rows share one font name, size and colour. Regular is set first and
        ' kept when the flags match none of the four combinations below. Example: RigheInCorsivo =
        ' 1 and RigheGrassetto = 1 gives Bold Or Italic.
        Intestazione_Riga1.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga2.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga3.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga4.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga5.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)

        If rsConf("RigheInCorsivo") = 0 And rsConf("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga2.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga3.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga4.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga5.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        End If

        If rsConf("RigheInCorsivo") = 1 And rsConf("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
        End If

        If rsConf("RigheInCorsivo") = 0 And rsConf("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga2.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga3.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga4.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga5.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
        End If

        If rsConf("RigheInCorsivo") = 1 And rsConf("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(rsConf("FontRighe").ToString, rsConf("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If

        ' Fonts and colours are applied even when the heading was hidden above, which has no
        ' visible effect on the printout.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(rsConf("ColoreRigheR"), rsConf("ColoreRigheG"), rsConf("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(rsConf("ColoreRigheR"), rsConf("ColoreRigheG"), rsConf("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(rsConf("ColoreRigheR"), rsConf("ColoreRigheG"), rsConf("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(rsConf("ColoreRigheR"), rsConf("ColoreRigheG"), rsConf("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(rsConf("ColoreRigheR"), rsConf("ColoreRigheG"), rsConf("ColoreRigheB"))

        ' Closes the configuration reader on the normal path; the no-row path closes it before its
        ' early exit.
        rsConf.Close()

    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    ''' <summary>
    ''' No per-row logic: detail fields take their values from the TabellaStampa reader bound in
    ''' ReportStart, in Indice order.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub


End Class
