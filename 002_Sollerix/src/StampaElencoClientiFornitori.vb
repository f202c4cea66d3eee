' Prints a list of customers and/or suppliers, with one row per registry code that has a VAT
' number or tax code, and sums of taxable amount, VAT and document total over the matching
' documents. ReportStart builds the query from the F_ElencoClientiFornitori filter form and the
' saved grid sort, then binds an open OleDb reader as the report's DataSource. Each detail row
' passes its VAT number and tax code to a subreport. The page header styles the company heading
' from TabellaConfigurazioni, and the group header prints the active filters. ReportEnd releases
' the logo images and closes the reader that ReportStart opened.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class StampaElencoClientiFornitori

    Dim sqlString As String
    ''' <summary>
    ''' Opened in ReportStart and left open, because the report pulls its rows from it after
    ''' ReportStart returns; ReportEnd closes it.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' One subreport instance for the whole run: ReportStart attaches it to the subreport control,
    ''' and Detail1_Format sets its parameters for each row.
    ''' </summary>
    Private SottoReportElencoClientiFornitori As New SRElencoClientiFornitori

    ''' <summary>
    ''' The Nothing check on reader covers a run where ReportStart stopped before ExecuteReader, for
    ''' example on a query error.
    ''' </summary>
    Private Sub StampaElencoClientiFornitori_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd

        ' Detaches the image loaded from g_FileLogoTmp before each picture control is disposed.
        Logo.Image = Nothing
        Logo.Dispose()

        LogoFull.Image = Nothing
        LogoFull.Dispose()

        If reader IsNot Nothing Then
            reader.Close()
        End If

    End Sub


    ''' <summary>
    ''' Steps run in this order: logo, query text, reader and DataSource, then layout by print type.
    ''' </summary>
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

        ' Any error while loading the logo, such as a missing or unreadable g_FileLogoTmp, is
        ' skipped and the report goes on without a logo; On Error GoTo 0 below restores normal
        ' handling, so query errors are raised.
        On Error Resume Next

        ' Both are cleared first, so the control that is not loaded stays empty.
        LogoFull.Image = Nothing
        Logo.Image = Nothing


        ' g_LogoFullAzienda picks which of the two controls shows the same logo file; the other is
        ' hidden.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Drawing.Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Drawing.Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If

        On Error GoTo 0

        ' The base query joins document types to their parameters and to the documents. It takes
        ' identity columns through First and sums the absolute totals, and keeps only documents
        ' with a non-empty VAT number or tax code. Every later filter is appended with "and", so
        ' all of them must come before the Group By.
        sqlString = "Select First(TabellaDocumenti.CodiceDocumento) as PrimoDiCodiceDocumento, First(TabellaDocumenti.CodiceAnagrafica) as PrimoDiCodiceAnagrafica, First(TabellaDocumenti.RagioneSociale) as PrimoDiRagioneSociale, First(TabellaDocumenti.PartitaIva) as PrimoDiPartitaIva, First(TabellaDocumenti.CodiceFiscale) as PrimoDiCodiceFiscale,  sum(TabellaDocumenti.TotaleImponibileAssoluto) as SommaDiTotaleImponibile, sum(TabellaDocumenti.TotaleIvaAssoluto) as SommaDiTotaleIva, sum(TabellaDocumenti.TotaleDocumentoAssoluto) as SommaDiTotaleDocumento " & _
        " FROM (TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice) INNER JOIN TabellaDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaTipiDiDocumenti.Codice" & _
            " WHERE (TabellaDocumenti.PartitaIva <> '' or TabellaDocumenti.CodiceFiscale <> '') "

        ' "Clienti" adds DocumentoDaTerzi = 0 and "Fornitori" adds DocumentoDaTerzi = 1. "Clienti
        ' e Fornitori" adds only the credit-or-debit condition, and any other text adds no type
        ' filter at all.
        If F_ElencoClientiFornitori.Tipologia.Text = "Clienti" Then
            sqlString = sqlString & " and TabellaParametriDocumenti.DocumentoDaTerzi = 0 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If
        If F_ElencoClientiFornitori.Tipologia.Text = "Fornitori" Then
            sqlString = sqlString & " and TabellaParametriDocumenti.DocumentoDaTerzi = 1 and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If

        If F_ElencoClientiFornitori.Tipologia.Text = "Clienti e Fornitori" Then
            sqlString = sqlString & " and (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) "
        End If

        ' The three cases exclude each other: both bounds accepted by IsDateCris give an inclusive
        ' range, only Dal gives a lower bound, only Al an upper bound, and neither adds no date
        ' filter. Single quotes are doubled so the text stays inside the datevalue literal.
        If IsDateCris(F_ElencoClientiFornitori.Dal.Text) And IsDateCris(F_ElencoClientiFornitori.Al.Text) Then
            sqlString = sqlString & " and TabellaDocumenti.DataDocumento >= datevalue( '" & F_ElencoClientiFornitori.Dal.Text.Replace("'", "''") & "')  and TabellaDocumenti.DataDocumento <= datevalue( '" & F_ElencoClientiFornitori.Al.Text.Replace("'", "''") & "') "
        End If
        If IsDateCris(F_ElencoClientiFornitori.Dal.Text) And Not IsDateCris(F_ElencoClientiFornitori.Al.Text) Then
            sqlString = sqlString & " and TabellaDocumenti.DataDocumento >= datevalue( '" & F_ElencoClientiFornitori.Dal.Text.Replace("'", "''") & "') "
        End If
        If Not IsDateCris(F_ElencoClientiFornitori.Dal.Text) And IsDateCris(F_ElencoClientiFornitori.Al.Text) Then
            sqlString = sqlString & " and TabellaDocumenti.DataDocumento <= datevalue( '" & F_ElencoClientiFornitori.Al.Text.Replace("'", "''") & "') "
        End If

        ' A minimum above 0 adds a HAVING on the summed taxable amount, written in invariant
        ' culture so the decimal separator is a dot, e.g. 1500.5 becomes "1500.5", never "1500,5".
        ' Grouping by CodiceAnagrafica gives one row per registry code.
        If ConvertiInNumero(F_ElencoClientiFornitori.ImportoMinimo.Text) > 0 Then
            sqlString = sqlString & " Group By TabellaDocumenti.CodiceAnagrafica HAVING sum(TabellaDocumenti.TotaleImponibileAssoluto) >= " & ConvertiInNumero(F_ElencoClientiFornitori.ImportoMinimo.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)

        Else
            sqlString = sqlString & " Group By TabellaDocumenti.CodiceAnagrafica "
        End If

        ' The saved column index 0 to 6 follows the order of the selected columns. Because rows
        ' are grouped, sorting goes through First or Sum, and any other index adds no order by.
        Select Case CaricaOrdinamentoGriglia("F_ElencoClientiFornitori", F_ElencoClientiFornitori.Griglia.Name, "Colonna")
            Case 0
                sqlString = sqlString & " order by First(TabellaDocumenti.CodiceAnagrafica)"
            Case 1
                sqlString = sqlString & " order by First(TabellaDocumenti.RagioneSociale)"
            Case 2
                sqlString = sqlString & " order by First(TabellaDocumenti.PartitaIva)"
            Case 3
                sqlString = sqlString & " order by First(TabellaDocumenti.CodiceFiscale)"
            Case 4
                sqlString = sqlString & " order by Sum(TabellaDocumenti.TotaleImponibileAssoluto)"
            Case 5
                sqlString = sqlString & " order by Sum(TabellaDocumenti.TotaleIvaAssoluto)"
            Case 6
                sqlString = sqlString & " order by Sum(TabellaDocumenti.TotaleDocumentoAssoluto)"
        End Select

        ' A saved Ordinamento of 1 appends desc to the clause built just above.
        If CaricaOrdinamentoGriglia("F_ElencoClientiFornitori", F_ElencoClientiFornitori.Griglia.Name, "Ordinamento") = 1 Then
            sqlString = sqlString & " desc "
        End If

        ' For a cloud archive the finished query text is passed through TraduciQueryPerSQL before
        ' it runs.
        If g_ArchivioinCloud = True Then
            sqlString = TraduciQueryPerSQL(sqlString)
        End If

        ' Runs on the shared ConnessioneDB. The reader is kept in the field, not closed here,
        ' because it is the report's DataSource.
        Dim comando As New OleDb.OleDbCommand(sqlString, ConnessioneDB)
        reader = comando.ExecuteReader()

        DataSource = reader

        ' The title follows the form's choice, e.g. "Fornitori" gives "Elenco Fornitori".
        LabelTitolo.Text = "Elenco " & F_ElencoClientiFornitori.Tipologia.Text

        ' The subreport is always attached, but it is made visible only in the detailed layout
        ' below.
        SubReportElencoClientiFornitori.Report = SottoReportElencoClientiFornitori

        ' "Elenco" gives a 0.46 detail band with separator line Line2. Any other print type gives
        ' a 1.23 band that shows the subreport without the line. In Elenco mode the subreport's
        ' visibility is left as the designer set it.
        If F_ElencoClientiFornitori.TipoStampa = "Elenco" Then
            Detail1.Height = 0.46
            Line2.Visible = True

        Else
            Detail1.Height = 1.23
            SubReportElencoClientiFornitori.Visible = True
            Line2.Visible = False
        End If

    End Sub

   ''' <summary>
   ''' On each page header format, this reads the first TabellaConfigurazioni row with indice above
   ''' 0 and applies logo placement, heading text, line color and fonts from it.
   ''' </summary>
   Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format


        Dim r_righe As OleDb.OleDbDataReader
        Dim c_righe As New OleDb.OleDbCommand

        ' The query text is stored in the global g_Comando, overwriting whatever it held.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        c_righe.CommandText = g_Comando
        c_righe.Connection = ConnessioneDB

        r_righe = c_righe.ExecuteReader()

        If r_righe.HasRows Then
            r_righe.Read()

            'Visualizzazione dei colori delle righe e del carattere della ragione sociale
            If r_righe("VisualizzaLogoInStampa") = 0 Then
                ' Without a logo, the heading texts and line move to the left edge at 0.1. Only
                ' Logo is hidden here; LogoFull keeps the visibility ReportStart gave it.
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

            ' A setting of 1 fills the five heading lines from the configuration; g_PIvaConIT adds
            ' the "IT" prefix before the VAT number. Any other value hides the heading.
            If r_righe("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = r_righe("RagioneSociale")
                Intestazione_Riga1.Text = r_righe("Indirizzo") & " - " & r_righe("Cap") & " " & r_righe("Comune") & " (" & r_righe("Provincia") & ") - " & r_righe("Nazione")
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & r_righe("PIva") & " - C.F. " & r_righe("CodiceFiscale")
                Else : Intestazione_Riga2.Text = "P.Iva " & r_righe("PIva") & " - C.F. " & r_righe("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = r_righe("Riga1")
                Intestazione_Riga4.Text = r_righe("Riga2")
                Intestazione_Riga5.Text = r_righe("Riga3")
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
        If Not r_righe.HasRows Then r_righe.Close() : Exit Sub

        ' The whole page header is hidden only when logo, full logo and heading are all switched
        ' off.
        If (r_righe("VisualizzaLogoInStampa") = 0 And r_righe("LogoFull") = 0 And r_righe("VisualizzaIntestazioneInStampa") = 0) Then
            PageHeader1.Visible = False
        End If

        ' Only the red component is checked for null; a null red gives the fixed color 0,0,192.
        If Not IsDBNull(r_righe("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Drawing.Color.FromArgb(r_righe("ColoreLineaIntestazioneR"), r_righe("ColoreLineaIntestazioneG"), r_righe("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Drawing.Color.FromArgb(0, 0, 192)
        End If

        ' Converti10 sets line visibility only when the heading is shown; otherwise the line stays
        ' hidden from the branch above.
        If r_righe("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(r_righe("VisualizzaLineaInStampa"))
        End If

        ' Bold is set first as a fallback. The four italic/bold combinations below override it, so
        ' flag values other than 0 or 1 leave the name bold.
        Intestazione_RagioneSociale.Font = New Font(r_righe("FontRagioneSociale").ToString, r_righe("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

        If (r_righe("RagioneSocialeInCorsivo") = 0 And r_righe("RagioneSocialeGrassetto") = 0) Then Intestazione_RagioneSociale.Font = New Font(r_righe("FontRagioneSociale").ToString, r_righe("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        If (r_righe("RagioneSocialeInCorsivo") = 1 And r_righe("RagioneSocialeGrassetto") = 0) Then Intestazione_RagioneSociale.Font = New Font(r_righe("FontRagioneSociale").ToString, r_righe("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        If (r_righe("RagioneSocialeInCorsivo") = 0 And r_righe("RagioneSocialeGrassetto") = 1) Then Intestazione_RagioneSociale.Font = New Font(r_righe("FontRagioneSociale").ToString, r_righe("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If (r_righe("RagioneSocialeInCorsivo") = 1 And r_righe("RagioneSocialeGrassetto") = 1) Then Intestazione_RagioneSociale.Font = New Font(r_righe("FontRagioneSociale").ToString, r_righe("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic Or FontStyle.Bold)

        Intestazione_RagioneSociale.ForeColor = Drawing.Color.FromArgb(r_righe("ColoreRagioneSocialeR"), r_righe("ColoreRagioneSocialeG"), r_righe("ColoreRagioneSocialeB"))

        ' The heading lines start as Regular, and the italic/bold combinations below override
        ' them. Flag values other than 0 or 1 leave them Regular.
        Intestazione_Riga1.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

        If (r_righe("RigheInCorsivo") = 0 And r_righe("RigheGrassetto") = 0) Then
            Intestazione_Riga1.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If

        If (r_righe("RigheInCorsivo") = 1 And r_righe("RigheGrassetto") = 0) Then
            Intestazione_Riga1.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If

        If (r_righe("RigheInCorsivo") = 0 And r_righe("RigheGrassetto") = 1) Then
            Intestazione_Riga1.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If

        If (r_righe("RigheInCorsivo") = 1 And r_righe("RigheGrassetto") = 1) Then
            Intestazione_Riga1.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(r_righe("FontRighe").ToString, r_righe("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        ' All five heading lines share one RGB color from the configuration.
        Intestazione_Riga1.ForeColor = Drawing.Color.FromArgb(r_righe("ColoreRigheR"), r_righe("ColoreRigheG"), r_righe("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = Drawing.Color.FromArgb(r_righe("ColoreRigheR"), r_righe("ColoreRigheG"), r_righe("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = Drawing.Color.FromArgb(r_righe("ColoreRigheR"), r_righe("ColoreRigheG"), r_righe("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = Drawing.Color.FromArgb(r_righe("ColoreRigheR"), r_righe("ColoreRigheG"), r_righe("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = Drawing.Color.FromArgb(r_righe("ColoreRigheR"), r_righe("ColoreRigheG"), r_righe("ColoreRigheB"))

        ' Both exits close the reader: the early exit above when there is no row, and this line
        ' otherwise.
        r_righe.Close()

    End Sub

    ''' <summary>
    ''' Each row's three totals are reformatted with g_DecimaliValuta decimals. The row's VAT number
    ''' and tax code go to the subreport parameters, so its content follows the current row.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        TotaleImponibile.Text = FormatNumber(ConvertiInNumero(TotaleImponibile.Text), g_DecimaliValuta)
        TotaleIva.Text = FormatNumber(ConvertiInNumero(TotaleIva.Text), g_DecimaliValuta)
        Totale.Text = FormatNumber(ConvertiInNumero(Totale.Text), g_DecimaliValuta)

        SubReportElencoClientiFornitori.Report.Parameters("PartitaIva").Value = PartitaIva.Text
        SubReportElencoClientiFornitori.Report.Parameters("CodiceFiscale").Value = CodiceFiscale.Text

    End Sub

    ''' <summary>
    ''' This and the Format handlers below hold no code; their sections print as the designer laid
    ''' them out.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

    ''' <summary>
    ''' The filter summary starts with the print date and adds one vbCr-ended line per active
    ''' filter.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles GroupHeader1.Format

        FiltriRicerca.Text = "Data di stampa: " & Now.Date & vbCr


        ' These checks test only for empty text, while the query uses IsDateCris. A non-empty
        ' bound that IsDateCris rejects is printed here but not applied.
        If F_ElencoClientiFornitori.Dal.Text <> "" And F_ElencoClientiFornitori.Al.Text <> "" Then
            FiltriRicerca.Text = FiltriRicerca.Text & "Dal: " & F_ElencoClientiFornitori.Dal.Text & " al: " & F_ElencoClientiFornitori.Al.Text & vbCr
        End If
        If F_ElencoClientiFornitori.Dal.Text = "" And F_ElencoClientiFornitori.Al.Text <> "" Then
            FiltriRicerca.Text = FiltriRicerca.Text & "Al: " & F_ElencoClientiFornitori.Al.Text & vbCr
        End If
        If F_ElencoClientiFornitori.Dal.Text <> "" And F_ElencoClientiFornitori.Al.Text = "" Then
            FiltriRicerca.Text = FiltriRicerca.Text & "Dal: " & F_ElencoClientiFornitori.Dal.Text & vbCr
        End If

        ' Uses the same test above 0 as the HAVING clause and prints the amount as typed.
        If ConvertiInNumero(F_ElencoClientiFornitori.ImportoMinimo.Text) > 0 Then
            FiltriRicerca.Text = FiltriRicerca.Text & "Imponibile minimo: " & F_ElencoClientiFornitori.ImportoMinimo.Text & vbCr
        End If

    End Sub

    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

    End Sub

    Private Sub GroupFooter3_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter3.Format

    End Sub

    Private Sub GroupHeader3_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader3.Format

    End Sub

    Private Sub GroupHeader2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader2.Format

    End Sub
End Class
