' Prints a monthly attendance diary: one detail band per employee row of the diary table, an
' embedded sub-report for each employee, and a company heading styled from the configuration
' table. ReportStart must run first. It loads the logo, builds and runs the query for the year and
' month typed in F_DiarioPresenze, binds the resulting reader as the report's data source and
' attaches the sub-report. Each Detail1_Format pass then hands the current employee code to the
' sub-report, while PageHeader1_Format re-reads the configuration on every page header. ReportEnd
' closes the reader opened in ReportStart and frees the logo images.
Imports System.Data.OleDb


Public Class StampaDiarioPresenze
    ''' <summary>
    ''' Holds the diary query built in ReportStart.
    ''' </summary>
    Dim sqlString As String    ' Stringa SQL della tabella su cui eseguire join
    ''' <summary>
    ''' Opened in ReportStart and kept open for the whole run, because it is the report's data
    ''' source; only ReportEnd closes it.
    ''' </summary>
    Dim reader As OleDbDataReader
    ''' <summary>
    ''' A single sub-report instance is created with the report, attached in ReportStart and
    ''' re-parameterised for every detail band.
    ''' </summary>
    Dim SottoReportDiarioPresenze As New SRDiarioPresenze


    ''' <summary>
    ''' Releases what ReportStart acquired. The Nothing check covers a run where the query never
    ''' produced a reader.
    ''' </summary>
    Private Sub StampaGenericaV_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

        If reader IsNot Nothing Then reader.Close()

        ' The image is disposed before the reference is cleared, so the bitmap read from
        ' g_FileLogoTmp is released. After that the control itself is disposed; the same is
        ' repeated for LogoFull.
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()

        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()

    End Sub

    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Resume Next covers only the logo loading: if the logo file is missing or unreadable, the
        ' image stays Nothing and the report still prints without it.
        On Error Resume Next


        ' Clearing both images first guarantees that a failed FromFile leaves no leftover picture.
        LogoFull.Image = Nothing
        Logo.Image = Nothing

        ' The same file feeds one of two controls, and exactly one of them is made visible:
        ' LogoFull when g_LogoFullAzienda is set, otherwise Logo.
        If g_LogoFullAzienda Then
            LogoFull.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)

            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)

            Logo.Visible = True
            LogoFull.Visible = False
        End If

        ' Normal error handling is restored here, so a failing query raises instead of being
        ' silently skipped.
        On Error GoTo 0


        ' Val turns the year text into a number, so "2024" gives 2024 and non-numeric text gives
        ' 0, which matches no rows. The month is compared as quoted text. The LEFT JOIN keeps
        ' diary rows without a registry match, whose name fields then come back null. Rows with an
        ' empty CodiceDipendente are excluded, and output follows TabellaDiarioPresenze.Indice.
        sqlString = "Select * from TabellaDiarioPresenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Codice = TabellaDiarioPresenze.CodiceDipendente" + _
                    " " + "where Anno = " + (Val(F_DiarioPresenze.Anno.Text)).ToString + " and Mese = '" + ConvertiInStringa(F_DiarioPresenze.Mese.Text) + "' " + _
                    "and CodiceDipendente <> '' " + " ORDER BY TabellaDiarioPresenze.Indice "


        ' Runs on the shared connection ConnessioneDB. The reader is stored in the field rather
        ' than closed, because the report pulls its rows while rendering.
        Dim Comando As New OleDbCommand(sqlString, ConnessioneDB)
        reader = Comando.ExecuteReader()

        Me.DataSource = reader

        ' Built from the raw form text, e.g. Mese "Marzo" and Anno "2024" give "Marzo / 2024". It
        ' is reused below in the page-number format.
        Periodo.Text = F_DiarioPresenze.Mese.Text + " / " + F_DiarioPresenze.Anno.Text

        ' These column names must exist in the joined result. Dipendente and
        ' CodiceFiscaleDipendente take their values from the registry side of the join.
        IndiceDipendente.DataField = "IndiceDipendente"
        CodiceDipendente.DataField = "CodiceDipendente"
        Dipendente.DataField = "RagioneSociale"
        CodiceFiscaleDipendente.DataField = "CodiceFiscale"

        ' Attached once; its parameter is changed per record in Detail1_Format.
        SubReportDiarioPresenze.Report = SottoReportDiarioPresenze


        'gestione numeri pagina 12/04/2007
        Pagine.FormatString = Periodo.Text + " " + " -  Pagina {PageNumber} di {PageCount}"
    End Sub

    ''' <summary>
    ''' Runs each time a page header is formatted, so the configuration query is repeated for every
    ''' page. Only the first row with indice &gt; 0 is used.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim ComandoSQL As New OleDb.OleDbCommand()

        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        ComandoSQL.CommandText = g_Comando
        ComandoSQL.Connection = ConnessioneDB

        Dim reader As OleDb.OleDbDataReader = ComandoSQL.ExecuteReader()

        If reader.HasRows Then
            reader.Read()

            ' With the logo turned off, the heading texts and line move to 0.1 to take the logo's
            ' space; otherwise the logo is pinned at 0.1. Only Logo is touched here, not LogoFull.
            If reader("VisualizzaLogoInStampa") = 0 Then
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

            ' The heading is filled only when the flag is exactly 1. Any other value hides all
            ' heading lines, including the separator.
            If reader("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = reader("RagioneSociale")
                Intestazione_Riga1.Text = reader("Indirizzo") & " - " & reader("Cap") & " " & reader("Comune") & " (" & reader("Provincia") & ") - " & reader("Nazione")

                ' With g_PIvaConIT set, "IT" is prefixed directly to the stored VAT number with no
                ' space, e.g. "P.Iva IT" followed by the value.
                If g_PIvaConIT Then
                    Intestazione_Riga2.Text = "P.Iva IT" & reader("PIva") & " - C.F. " & reader("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & reader("PIva") & " - C.F. " & reader("CodiceFiscale")
                End If

                Intestazione_Riga3.Text = reader("Riga1")
                Intestazione_Riga4.Text = reader("Riga2")
                Intestazione_Riga5.Text = reader("Riga3")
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

        ' Without a configuration row, the reader is closed and the designed layout is left
        ' unchanged.
        If Not reader.HasRows Then
            reader.Close()
            Exit Sub
        End If

        ' The reader is still on the row read above. When logo, full logo and heading are all 0,
        ' the whole page header is hidden.
        If reader("VisualizzaLogoInStampa") = 0 And reader("LogoFull") = 0 And reader("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If
        ' Only the red component is checked for null. When it is null, the line falls back to
        ' FromArgb(0, 0, 192).
        If Not IsDBNull(reader("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(reader("ColoreLineaIntestazioneR"), reader("ColoreLineaIntestazioneG"), reader("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If

        ' The line's visibility is set from its own flag only when the heading is shown; otherwise
        ' it stays hidden from the branch above.
        If reader("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(CInt(reader("VisualizzaLineaInStampa")))
        End If

        ' Bold is set first as the baseline. The four checks below override it for each 0/1
        ' combination of italic and bold, so any other stored value leaves the name in bold.
        Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Bold)
        If reader("RagioneSocialeInCorsivo") = 0 And reader("RagioneSocialeGrassetto") = 0 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Regular)
        If reader("RagioneSocialeInCorsivo") = 1 And reader("RagioneSocialeGrassetto") = 0 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Italic)
        If reader("RagioneSocialeInCorsivo") = 0 And reader("RagioneSocialeGrassetto") = 1 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Bold)
        If reader("RagioneSocialeInCorsivo") = 1 And reader("RagioneSocialeGrassetto") = 1 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        ' The company name colour comes straight from three RGB columns, with no null fallback.
        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRagioneSocialeR"), reader("ColoreRagioneSocialeG"), reader("ColoreRagioneSocialeB"))

        ' All five address lines share one font name, size and colour. Regular is the baseline,
        ' and the combinations below replace it.
        Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)

        ' Italic and bold flags are mapped case by case. For example, italic 1 with bold 0 gives
        ' Italic, and both set give Bold Or Italic.
        If reader("RigheInCorsivo") = 0 And reader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        End If

        If reader("RigheInCorsivo") = 1 And reader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Italic)
        End If

        If reader("RigheInCorsivo") = 0 And reader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold)
        End If

        If reader("RigheInCorsivo") = 1 And reader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If

        ' The same RGB triple colours every address line.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))

        ' Closes the local reader. The report's data reader, held in the field, stays open.
        reader.Close()

    End Sub

    ''' <summary>
    ''' Runs once per diary row. The employee code bound in ReportStart becomes the sub-report's
    ''' first parameter before that band is printed.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        SottoReportDiarioPresenze.Parameters(0).Value = CodiceDipendente.Text

        ' The prefix is added only when a fiscal code is present, e.g. "ABC" becomes "C.F. ABC".
        ' An empty code stays blank rather than showing a bare "C.F.".
        If CodiceFiscaleDipendente.Text <> "" Then CodiceFiscaleDipendente.Text = "C.F. " + CodiceFiscaleDipendente.Text

    End Sub


    ''' <summary>
    ''' Has no body; the page text in Pagine is configured once in ReportStart.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
    End Sub
End Class
