' Prints agents' commission movements. At report start it loads the company logo from a temporary
' file and builds a parameterized query on TabellaMovimentiAgenti from the filter fields of
' F_ProvvigioniAgenti. It then binds the open reader as the data source. On every page the header
' rereads the configuration table to lay out the company heading. Each detail row formats its
' amounts and hands its document index to a sub-report. Group sections copy the filter summary and
' the totals already shown on the form, and ReportEnd releases the logo images and the reader.
Imports DDCssLib
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Data.OleDb
Public Class StampaProvvigioniAgenti
    ''' <summary>
    ''' Query text rebuilt from scratch at each ReportStart, starting from an always-true Indice
    ''' condition so every filter can be appended as " and ...".
    ''' </summary>
    Private sqlString As String
    ''' <summary>
    ''' Opened in ReportStart and kept open for the whole run, because the report reads its rows
    ''' from it as DataSource. It is closed only in ReportEnd, and stays Nothing if the query
    ''' failed.
    ''' </summary>
    Private reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Clears each image reference before disposing its control, then closes the data reader once
    ''' no more rows are needed.
    ''' </summary>
    Private Sub StampaProvvigioniAgenti_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd
        Logo.Image = Nothing
        Logo.Dispose()

        LogoFull.Image = Nothing
        LogoFull.Dispose()
        If reader IsNot Nothing Then reader.Close()
    End Sub

    ''' <summary>
    ''' Runs once before any row is read; the Handles clause, not the method name, ties it to this
    ''' report's ReportStart.
    ''' </summary>
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        ' With errors suppressed, a missing or unreadable logo file does not stop the print. Both
        ' images are cleared first, so a failed load leaves the chosen control empty rather than
        ' showing a previous image.
        On Error Resume Next
        '-------------------------------------------------------------'
        '+++++++++++++++ Carica Logo su pagina ++++++++++++++++++++++'
        '-------------------------------------------------------------'
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' g_LogoFullAzienda chooses which of the two logo controls shows the same file; the other
        ' one is hidden.
        If (g_LogoFullAzienda = True) Then
            LogoFull.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' Restores normal error handling so that failures in the query below raise exceptions
        ' instead of being skipped.
        On Error GoTo 0    'Reset controlllo errori
        '-------------------------------------------------------------'
        '+++++++++++++++ Carica Logo su pagina ++++++++++++++++++++++'
        '-------------------------------------------------------------'

        sqlString = "Select * FROM TabellaMovimentiAgenti WHERE TabellaMovimentiAgenti.Indice > 0 "

        ' The placeholders are positional "?" marks. OleDb binds parameters by the order they are
        ' added, not by their "@" names, so each AddWithValue must stay in the same order as its
        ' clause in sqlString.
        Dim command As OleDbCommand = New OleDbCommand()

        'Giorni
        If IsDateCris(F_ProvvigioniAgenti.Dal.Text) And IsDateCris(F_ProvvigioniAgenti.Al.Text) Then
            ' The three date checks are mutually exclusive, so at most one date clause is added.
            ' With both dates valid the range is inclusive at both ends; with only Dal it has no
            ' upper bound, and with only Al no lower bound.
            sqlString = sqlString & " and DataDocumento >= ?  and DataDocumento <= ? "
            ' CDate parses text already accepted by IsDateCris; .Date keeps only the day part of
            ' the value.
            command.Parameters.AddWithValue("@Dal", CDate(F_ProvvigioniAgenti.Dal.Text).Date)
            command.Parameters.AddWithValue("@Al", CDate(F_ProvvigioniAgenti.Al.Text).Date)
        End If

        If IsDateCris(F_ProvvigioniAgenti.Dal.Text) And Not IsDateCris(F_ProvvigioniAgenti.Al.Text) Then
            sqlString = sqlString & " and DataDocumento >= ? "
            command.Parameters.AddWithValue("@Dal", CDate(F_ProvvigioniAgenti.Dal.Text).Date)
        End If

        If Not IsDateCris(F_ProvvigioniAgenti.Dal.Text) And IsDateCris(F_ProvvigioniAgenti.Al.Text) Then
            sqlString = sqlString & " and DataDocumento <= ? "
            command.Parameters.AddWithValue("@Al", CDate(F_ProvvigioniAgenti.Al.Text).Date)
        End If

        'Clienti
        If F_ProvvigioniAgenti.CodiceAnagrafica.Text <> "" Then
            ' Customer code must match exactly; an empty field adds no clause and no parameter.
            sqlString = sqlString & " and CodiceAnagrafica = ? "
            command.Parameters.AddWithValue("@CodiceAnagrafica", F_ProvvigioniAgenti.CodiceAnagrafica.Text)
        End If
        If F_ProvvigioniAgenti.Comune.Text <> "" Then
            ' Comune and Provincia are wrapped in % for a substring match, so "Mil" finds any
            ' value containing those letters.
            sqlString = sqlString & " and Comune like ? "
            command.Parameters.AddWithValue("@Comune", "%" & F_ProvvigioniAgenti.Comune.Text & "%")
        End If
        If F_ProvvigioniAgenti.Provincia.Text <> "" Then
            sqlString = sqlString & " and Provincia like ? "
            command.Parameters.AddWithValue("@Provincia", "%" & F_ProvvigioniAgenti.Provincia.Text & "%")
        End If

        If F_ProvvigioniAgenti.CodiceDocumento.Text <> "" Then
            ' No trailing space is needed here because every later fragment begins with a space.
            sqlString = sqlString & " and CodiceDocumento = ?"
            command.Parameters.AddWithValue("@CodiceDocumento", F_ProvvigioniAgenti.CodiceDocumento.Text)
        End If

        If F_ProvvigioniAgenti.CodiceAgente.Text <> "" Then
            sqlString = sqlString & " and CodiceAgente = ?"
            command.Parameters.AddWithValue("@CodiceAgente", F_ProvvigioniAgenti.CodiceAgente.Text)
        End If

        If F_ProvvigioniAgenti.NascondiProvvigioniPagate.Checked = True Then
            ' This filter is literal text with no parameter, so it does not shift the positions of
            ' the "?" parameters.
            sqlString = sqlString & " and ProvvigionePagata = 0 "
        End If

        ' Newest documents first; documents on the same date are ordered by number, highest first.
        sqlString = sqlString & " ORDER BY TabellaMovimentiAgenti.DataDocumento DESC, TabellaMovimentiAgenti.NumeroDocumento DESC "

        ' The rewrite runs only after the statement, ORDER BY included, is complete, so any clause
        ' added later would escape it.
        If g_ArchivioinCloud = True Then
            sqlString = TraduciQueryPerSQL(sqlString)
        End If

        command.CommandText = sqlString
        command.Connection = ConnessioneDB
        ' The reader is stored in the field, not a local, so ReportEnd can close it after the last
        ' row.
        reader = command.ExecuteReader()

        ' The reader is forward-only, so the report consumes it in a single pass in query order.
        DataSource = reader

        ' The single sub-report instance created with the field below is attached here, before any
        ' detail row is formatted.
        SubReportProvvigioniAgenti.Report = SottoReportProvvigioniAgenti

        ' "Normale" gives a compact 0.46 row with a separator line and leaves the sub-report's
        ' visibility as designed. Any other value gives a 1.23 row with the sub-report shown and
        ' the line hidden.
        If F_ProvvigioniAgenti.TipoStampa = "Normale" Then
            Detail1.Height = 0.46
            Line2.Visible = True
        Else
            Detail1.Height = 1.23
            SubReportProvvigioniAgenti.Visible = True
            Line2.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' One sub-report object, created with the report, shared by every detail row; its parameter is
    ''' changed per row in Detail1_Format.
    ''' </summary>
    Private SottoReportProvvigioniAgenti As New SRProvvigioniAgenti
    ''' <summary>
    ''' Runs for each page, so the configuration table is queried once per page on the shared
    ''' ConnessioneDB, while the main reader is still open. Only the first returned row is used.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

        Dim Comando As New OleDb.OleDbCommand()

        ' Overwrites the global g_Comando with this query text.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim ReaderConfigurazioni As OleDb.OleDbDataReader = Comando.ExecuteReader()

        If ReaderConfigurazioni.HasRows Then
            ReaderConfigurazioni.Read()

            ' With the logo turned off, the heading texts and line move to the left edge, 0.1, to
            ' fill the space. Only Logo is hidden here; LogoFull keeps the visibility set in
            ' ReportStart.
            If ReaderConfigurazioni("VisualizzaLogoInStampa") = 0 Then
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

            ' With the heading enabled the texts come from configuration; otherwise every heading
            ' control is hidden and keeps its designer text.
            If ReaderConfigurazioni("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = ReaderConfigurazioni("RagioneSociale")

                ' Example: Indirizzo "Via A 1", Cap "20100", Comune "Milano", Provincia "MI",
                ' Nazione "Italia" gives "Via A 1 - 20100 Milano (MI) - Italia".
                Intestazione_Riga1.Text = ReaderConfigurazioni("Indirizzo") & " - " & ReaderConfigurazioni("Cap") & " " & ReaderConfigurazioni("Comune") & " (" & ReaderConfigurazioni("Provincia") & ") - " & ReaderConfigurazioni("Nazione")
                ' g_PIvaConIT adds the "IT" prefix to the VAT number.
                If g_PIvaConIT Then
                    Intestazione_Riga2.Text = "P.Iva IT" & ReaderConfigurazioni("PIva") & " - C.F. " & ReaderConfigurazioni("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & ReaderConfigurazioni("PIva") & " - C.F. " & ReaderConfigurazioni("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = ReaderConfigurazioni("Riga1")
                Intestazione_Riga4.Text = ReaderConfigurazioni("Riga2")
                Intestazione_Riga5.Text = ReaderConfigurazioni("Riga3")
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
        If Not ReaderConfigurazioni.HasRows Then ReaderConfigurazioni.Close() : Exit Sub
        ' The whole page header is hidden only when logo, full logo and heading are all switched
        ' off; the styling below still runs on the hidden controls.
        If ReaderConfigurazioni("VisualizzaLogoInStampa") = 0 And ReaderConfigurazioni("LogoFull") = 0 And ReaderConfigurazioni("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If


        ' Only the red component is tested for null; when it is present, green and blue are read
        ' as well. Otherwise the line defaults to RGB 0,0,192.
        If IsDBNull(ReaderConfigurazioni("ColoreLineaIntestazioneR")) = False Then
            LineaIntestazione.LineColor = Color.FromArgb(ReaderConfigurazioni("ColoreLineaIntestazioneR"), ReaderConfigurazioni("ColoreLineaIntestazioneG"), ReaderConfigurazioni("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)

        End If

        ' Line visibility follows VisualizzaLineaInStampa only when the heading is shown;
        ' otherwise the line stays hidden from the branch above.
        If ReaderConfigurazioni("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(ReaderConfigurazioni("VisualizzaLineaInStampa"))
        End If


        ' Bold is the starting style. The four flag combinations below replace it, so flag values
        ' other than 0 and 1 leave it bold.
        Intestazione_RagioneSociale.Font = New Font(ReaderConfigurazioni("FontRagioneSociale").ToString, ReaderConfigurazioni("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold)

        If ReaderConfigurazioni("RagioneSocialeInCorsivo") = 0 And ReaderConfigurazioni("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderConfigurazioni("FontRagioneSociale").ToString, ReaderConfigurazioni("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Regular)
        End If

        If ReaderConfigurazioni("RagioneSocialeInCorsivo") = 1 And ReaderConfigurazioni("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderConfigurazioni("FontRagioneSociale").ToString, ReaderConfigurazioni("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Italic)
        End If

        If ReaderConfigurazioni("RagioneSocialeInCorsivo") = 0 And ReaderConfigurazioni("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderConfigurazioni("FontRagioneSociale").ToString, ReaderConfigurazioni("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold)

        End If

        If ReaderConfigurazioni("RagioneSocialeInCorsivo") = 1 And ReaderConfigurazioni("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderConfigurazioni("FontRagioneSociale").ToString, ReaderConfigurazioni("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If
        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(ReaderConfigurazioni("ColoreRagioneSocialeR"), ReaderConfigurazioni("ColoreRagioneSocialeG"), ReaderConfigurazioni("ColoreRagioneSocialeB"))

        ' Rows start in regular style, then the same four-way choice on RigheInCorsivo and
        ' RigheGrassetto applies. Flag values outside 0 and 1 leave them regular.
        Intestazione_Riga1.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)


        If ReaderConfigurazioni("RigheInCorsivo") = 0 And ReaderConfigurazioni("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        End If

        If ReaderConfigurazioni("RigheInCorsivo") = 1 And ReaderConfigurazioni("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)

        End If

        If ReaderConfigurazioni("RigheInCorsivo") = 0 And ReaderConfigurazioni("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
        End If

        If ReaderConfigurazioni("RigheInCorsivo") = 1 And ReaderConfigurazioni("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(ReaderConfigurazioni("FontRighe").ToString, ReaderConfigurazioni("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If

        ' All five heading rows share one colour taken from the ColoreRighe components.
        Intestazione_Riga1.ForeColor = Color.FromArgb(ReaderConfigurazioni("ColoreRigheR"), ReaderConfigurazioni("ColoreRigheG"), ReaderConfigurazioni("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = Color.FromArgb(ReaderConfigurazioni("ColoreRigheR"), ReaderConfigurazioni("ColoreRigheG"), ReaderConfigurazioni("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = Color.FromArgb(ReaderConfigurazioni("ColoreRigheR"), ReaderConfigurazioni("ColoreRigheG"), ReaderConfigurazioni("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = Color.FromArgb(ReaderConfigurazioni("ColoreRigheR"), ReaderConfigurazioni("ColoreRigheG"), ReaderConfigurazioni("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = Color.FromArgb(ReaderConfigurazioni("ColoreRigheR"), ReaderConfigurazioni("ColoreRigheG"), ReaderConfigurazioni("ColoreRigheB"))


        ' Closed here so the next page's header can open a fresh reader on the same connection.
        ReaderConfigurazioni.Close()

    End Sub

    ''' <summary>
    ''' Rewrites the bound text of each row. Provvigione becomes a currency string.
    ''' ProvvigioneMaturata is blank when zero, dim gray when below Provvigione, and black
    ''' otherwise. Example with g_DecimaliValuta 2: a commission of 100 with 40 accrued prints
    ''' "40,00 €" in gray.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Provvigione.Text = FormatNumber(ConvertiInNumero(Provvigione.Text), g_DecimaliValuta) & " €"
        If Not ConvertiInNumero(ProvvigioneMaturata.Text) = 0 Then
            If ConvertiInNumero(ProvvigioneMaturata.Text) < ConvertiInNumero(Provvigione.Text) Then
                ProvvigioneMaturata.ForeColor = Color.DimGray
            Else
                ProvvigioneMaturata.ForeColor = Color.Black
            End If
            ProvvigioneMaturata.Text = FormatNumber(ConvertiInNumero(ProvvigioneMaturata.Text), g_DecimaliValuta) & " €"
        Else
            ProvvigioneMaturata.Text = ""
        End If
        ' Each row passes its own IndiceDocumentoTMP value to the shared sub-report's
        ' IndiceDocumento parameter before that row's sub-report is formatted.
        SubReportProvvigioniAgenti.Report.Parameters("IndiceDocumento").Value = IndiceDocumentoTMP.Text
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

    ''' <summary>
    ''' Builds the printed summary of active filters, one Chr(13)-separated line each. The date
    ''' parts test only for non-empty text, while the query uses IsDateCris.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

        FiltriRicerca.Text = "Data di stampa: " & Now.Date & Chr(13)

        ' When a document type is set, its line replaces the text instead of appending to it, so
        ' the print-date line is not shown in that case.
        If (F_ProvvigioniAgenti.Doc.Text <> "") Then
            FiltriRicerca.Text = "Documenti: " & F_ProvvigioniAgenti.CodiceDocumento.Text & " - " & F_ProvvigioniAgenti.TipoDocumento.Text
            If F_ProvvigioniAgenti.Dal.Text <> "" And F_ProvvigioniAgenti.Al.Text <> "" Then
                FiltriRicerca.Text = FiltriRicerca.Text & "  (dal: " & F_ProvvigioniAgenti.Dal.Text & " al: " & F_ProvvigioniAgenti.Al.Text & ")" & Chr(13)
            End If
            If F_ProvvigioniAgenti.Dal.Text = "" And F_ProvvigioniAgenti.Al.Text <> "" Then
                FiltriRicerca.Text = FiltriRicerca.Text & "  (al: " & F_ProvvigioniAgenti.Al.Text & ")" & Chr(13)
            End If
            If F_ProvvigioniAgenti.Dal.Text <> "" And F_ProvvigioniAgenti.Al.Text = "" Then
                FiltriRicerca.Text = FiltriRicerca.Text & "  (dal: " & F_ProvvigioniAgenti.Dal.Text & ")" & Chr(13)
            End If
        Else
            If F_ProvvigioniAgenti.Dal.Text <> "" And F_ProvvigioniAgenti.Al.Text <> "" Then
                FiltriRicerca.Text = FiltriRicerca.Text & "Documenti dal: " & F_ProvvigioniAgenti.Dal.Text & " al: " & F_ProvvigioniAgenti.Al.Text & Chr(13)
            End If
            If F_ProvvigioniAgenti.Dal.Text = "" And F_ProvvigioniAgenti.Al.Text <> "" Then
                FiltriRicerca.Text = FiltriRicerca.Text & "Documenti al: " & F_ProvvigioniAgenti.Al.Text & Chr(13)
            End If
            If F_ProvvigioniAgenti.Dal.Text <> "" And F_ProvvigioniAgenti.Al.Text = "" Then
                FiltriRicerca.Text = FiltriRicerca.Text & "Documenti dal: " & F_ProvvigioniAgenti.Dal.Text & Chr(13)
            End If
        End If

        If (F_ProvvigioniAgenti.CodiceAgente.Text <> "") Then
            FiltriRicerca.Text = FiltriRicerca.Text & "Agente: " & F_ProvvigioniAgenti.CodiceAgente.Text & " - " & F_ProvvigioniAgenti.Agente.Text & Chr(13)
        End If

        ' The customer line shows name and VAT number from the form, while the query filters on
        ' CodiceAnagrafica.
        If (F_ProvvigioniAgenti.RagioneSociale.Text <> "") Then
            FiltriRicerca.Text = FiltriRicerca.Text & "Cliente: " & F_ProvvigioniAgenti.RagioneSociale.Text & " P.Iva " & F_ProvvigioniAgenti.PartitaIva.Text & Chr(13)
        End If

        If (F_ProvvigioniAgenti.Comune.Text <> "") Then
            FiltriRicerca.Text = FiltriRicerca.Text & "Comune: " & F_ProvvigioniAgenti.Comune.Text & Chr(13)
        End If
        If (F_ProvvigioniAgenti.Provincia.Text <> "") Then
            FiltriRicerca.Text = FiltriRicerca.Text & "Provincia: " & F_ProvvigioniAgenti.Provincia.Text & Chr(13)
        End If

    End Sub

    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

    End Sub

    ''' <summary>
    ''' Totals are copied as text from the form, not summed from the printed rows, so they show
    ''' whatever the form currently displays.
    ''' </summary>
    Private Sub GroupFooter3_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter3.Format
        ProvvigioniTotali.Text = F_ProvvigioniAgenti.TotaleProvvigioni.Text
        ProvvigioniMaturate.Text = F_ProvvigioniAgenti.TotaleProvvigioniMaturate.Text
        ProvvigioniDaMaturare.Text = F_ProvvigioniAgenti.TotaleProvvigioniDaMaturare.Text
        ProvvigioniDaPagare.Text = F_ProvvigioniAgenti.TotaleProvvigioniDaPagare.Text
        ProvvigioniPagate.Text = F_ProvvigioniAgenti.TotaleProvvigioniPagate.Text

    End Sub

    Private Sub GroupHeader3_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader3.Format

    End Sub

    Private Sub GroupHeader2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader2.Format

    End Sub


End Class
