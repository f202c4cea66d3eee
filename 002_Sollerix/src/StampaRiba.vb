' Prints a list of the Ri.Ba. due dates marked as selected, read through OleDb from TabellaRiba
' and filtered by the values on the F_RiBa form. ReportStart loads the logo, builds the
' parameterised query and binds its open reader as the report's data source. The page header reads
' the first configuration row to lay out the company heading, its fonts and its colours. Each
' detail row adds its amount to a running total that the group footer prints. ReportEnd frees the
' logo images and closes the reader, which must stay open for the whole run because the report
' reads its rows from it.
Imports System.Data.OleDb
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class StampaRiba
    ''' <summary>
    ''' Query text, built in ReportStart and then handed to the command.
    ''' </summary>
    Dim sqlString As String
    ''' <summary>
    ''' Shared between ReportStart, which opens it and binds it as DataSource, and ReportEnd, which
    ''' closes it.
    ''' </summary>
    Dim reader As OleDbDataReader
    ''' <summary>
    ''' Running sum of detail amounts, added to in Detail1_Format and printed in
    ''' GroupFooter1_Format; nothing resets it, so it starts at zero only once for each report
    ''' instance.
    ''' </summary>
    Dim TotaleRiba As Double

    ''' <summary>
    ''' Runs after every row has been printed, so this is the first point where the reader can be
    ''' closed without cutting the data short.
    ''' </summary>
    Private Sub StampaRiba_ReportEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

        Logo.Image = Nothing
        Logo.Dispose()

        LogoFull.Image = Nothing

        LogoFull.Dispose()

        ' The reader is Nothing if ReportStart failed before ExecuteReader, so the check keeps
        ' cleanup from throwing.
        If reader IsNot Nothing Then reader.Close()

    End Sub


    Private Sub StampaRiba_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

        ' Image.FromFile throws when the logo file is missing or unreadable; the error is skipped
        ' and the logo stays empty, so the report still prints.
        On Error Resume Next
        ' Both images are cleared first so that a failed load leaves a blank control and not a
        ' previous picture.
        LogoFull.Image = Nothing

        Logo.Image = Nothing

        ' The same temporary file feeds one of two controls, and the flag picks which one is
        ' visible.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            Me.LogoFull.Visible = True
            Me.Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Me.Logo.Visible = True
            Me.LogoFull.Visible = False
        End If


        ' Restores normal error handling so that query failures below raise an error and are not
        ' silently skipped.
        On Error GoTo 0

        ' Base filter: only rows flagged as selected; every later clause is appended with "and".
        sqlString = "Select * FROM TabellaRiba WHERE TabellaRiba.RibaSelezionata = 1 "

        Dim comando As New OleDbCommand()

        ' OleDb binds ? placeholders by position, so parameters must be added in the same order
        ' the clauses appear; the @ names are only labels. With both dates valid, the command gets
        ' two date parameters before any bank code.
        If IsDateCris(F_RiBa.Dal.Text) = True And IsDateCris(F_RiBa.Al.Text) = True Then
            sqlString = sqlString + " and TabellaRiba.DataScadenza >= ? " & " and TabellaRiba.DataScadenza <= ? "
            comando.Parameters.Add("@Dal", OleDbType.Date).Value = CDate(F_RiBa.Dal.Text)
            comando.Parameters.Add("@Al", OleDbType.Date).Value = CDate(F_RiBa.Al.Text)
        End If

        ' The three date branches exclude each other, and when neither date is valid no date
        ' clause is added. With only Dal valid, the bank code becomes the second parameter.
        If IsDateCris(F_RiBa.Dal.Text) = True And IsDateCris(F_RiBa.Al.Text) = False Then
            sqlString = sqlString + " and TabellaRiba.DataScadenza >= ? "
            comando.Parameters.Add("@Dal", OleDbType.Date).Value = CDate(F_RiBa.Dal.Text)
        End If

        If IsDateCris(F_RiBa.Dal.Text) = False And IsDateCris(F_RiBa.Al.Text) = True Then
            sqlString = sqlString + " and TabellaRiba.DataScadenza <= ? "
            comando.Parameters.Add("@Al", OleDbType.Date).Value = CDate(F_RiBa.Al.Text)
        End If

        ' An empty bank code means no filter on the company's own bank.
        If F_RiBa.CodiceBanca.Text <> "" Then
            sqlString = sqlString + " and CodiceBancaPropria = ?"
            comando.Parameters.Add("@CodiceBanca", OleDbType.VarWChar).Value = F_RiBa.CodiceBanca.Text
        End If

        If F_RiBa.NascondiEsportateStampate.Checked = True Then
            ' A NULL flag counts as not yet exported or printed, so such rows stay visible.
            sqlString = sqlString & " and (TabellaRiba.EsportataStampata = 0 or isnull(TabellaRiba.EsportataStampata))"
        End If

        ' The ORDER BY must stay last, after every WHERE clause.
        sqlString = sqlString + " ORDER BY TabellaRiba.DataScadenza "

        ' Translation runs on the finished text, so any clause added after this line would escape
        ' it.
        If g_ArchivioinCloud Then
            sqlString = TraduciQueryPerSQL(sqlString)
        End If


        comando.CommandText = sqlString
        comando.Connection = ConnessioneDB

        ' Runs on the shared ConnessioneDB, which must already be open; the reader stays open
        ' until ReportEnd.
        reader = comando.ExecuteReader()

        Me.DataSource = reader


        ' Controls are bound by column name to the Select * result, so these names must match
        ' TabellaRiba columns.
        Cliente.DataField = "RagioneSociale"

        Indirizzo.DataField = "Indirizzo"
        Cap.DataField = "Cap"
        Comune.DataField = "Comune"
        Provincia.DataField = "Provincia"

        PartitaIva.DataField = "PartitaIva"
        TabellaRiba_CodiceFiscale.DataField = "CodiceFiscale"

        Banca.DataField = "BancaCliente"
        Iban.DataField = "IbanBancaCliente"
        Bic.DataField = "BicBancaCliente"

    End Sub


    ''' <summary>
    ''' Runs each time a page header is formatted, so the configuration is read again for every
    ''' page. Only the first row returned is used.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim comando As New OleDbCommand()

        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"

        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB

        Dim reader1 As OleDbDataReader = comando.ExecuteReader()

        If reader1.HasRows Then
            reader1.Read()

            ' With the logo hidden, the heading controls move to the left edge at 0.1 to take its
            ' space.
            If reader1("VisualizzaLogoInStampa") = 0 Then
                Logo.Visible = False

                Intestazione_RagioneSociale.Left = 0.1
                Me.LineaIntestazione.Left = 0.1
                Me.Intestazione_Riga1.Left = 0.1
                Me.Intestazione_Riga2.Left = 0.1
                Me.Intestazione_Riga3.Left = 0.1
                Me.Intestazione_Riga4.Left = 0.1
                Me.Intestazione_Riga5.Left = 0.1
            Else
                Logo.Left = 0.1
                Logo.Visible = True
            End If


            If reader1("VisualizzaIntestazioneInStampa") = 1 Then

                Intestazione_RagioneSociale.Text = reader1("RagioneSociale")
                Intestazione_Riga1.Text = reader1("Indirizzo") & " - " & reader1("Cap") & " " & reader1("Comune") & " (" & reader1("Provincia") & ") - " & reader1("Nazione")
                If g_PIvaConIT Then
                    Intestazione_Riga2.Text = "P.Iva IT" & reader1("PIva") & " - C.F. " & reader1("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & reader1("PIva") & " - C.F. " & reader1("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = reader1("Riga1")
                Intestazione_Riga4.Text = reader1("Riga2")
                Intestazione_Riga5.Text = reader1("Riga3")

            Else

                Intestazione_RagioneSociale.Visible = False
                Me.LineaIntestazione.Visible = False
                Me.Intestazione_Riga1.Visible = False
                Me.Intestazione_Riga2.Visible = False
                Me.Intestazione_Riga3.Visible = False
                Me.Intestazione_Riga4.Visible = False
                Me.Intestazione_Riga5.Visible = False

            End If

        Else
            ' With no configuration row, the header keeps its design-time layout and the reader is
            ' closed before leaving.
            reader1.Close()
            Exit Sub
        End If

        ' The whole header is hidden only when logo, full logo and heading flags are all 0.
        If reader1("VisualizzaLogoInStampa") = 0 And reader1("LogoFull") = 0 And reader1("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If

        ' Only the red component is tested for NULL; when it is NULL the line falls back to a
        ' fixed blue of 0, 0, 192.
        If IsDBNull(reader1("ColoreLineaIntestazioneR")) = False Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(reader1("ColoreLineaIntestazioneR"), reader1("ColoreLineaIntestazioneG"), reader1("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If

        If reader1("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(reader1("VisualizzaLineaInStampa"))
        End If

        ' Bold is the default. The four cases below replace it for each 0/1 combination, e.g.
        ' Corsivo 1 and Grassetto 0 gives Italic. Any other flag values leave Bold in place.
        Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader1("FontRagioneSociale").ToString(), reader1("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Bold)

        If reader1("RagioneSocialeInCorsivo") = 0 And reader1("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader1("FontRagioneSociale").ToString(), reader1("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Regular)
        End If
        If reader1("RagioneSocialeInCorsivo") = 1 And reader1("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader1("FontRagioneSociale").ToString(), reader1("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Italic)
        End If
        If reader1("RagioneSocialeInCorsivo") = 0 And reader1("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader1("FontRagioneSociale").ToString(), reader1("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Bold)
        End If
        If reader1("RagioneSocialeInCorsivo") = 1 And reader1("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader1("FontRagioneSociale").ToString(), reader1("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
        End If

        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(reader1("ColoreRagioneSocialeR"), reader1("ColoreRagioneSocialeG"), reader1("ColoreRagioneSocialeB"))

        ' The five heading lines share one font and size. Regular is set first, then the flag
        ' cases below may replace it, following the same pattern as the company-name font.
        Intestazione_Riga1.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        Intestazione_Riga2.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        Intestazione_Riga3.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        Intestazione_Riga4.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        Intestazione_Riga5.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)

        If reader1("RigheInCorsivo") = 0 And reader1("RigheGrassetto") = 0 Then

            Intestazione_Riga1.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)

        End If

        If reader1("RigheInCorsivo") = 1 And reader1("RigheGrassetto") = 0 Then

            Intestazione_Riga1.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)

        End If

        If reader1("RigheInCorsivo") = 0 And reader1("RigheGrassetto") = 1 Then

            Intestazione_Riga1.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)

        End If


        If reader1("RigheInCorsivo") = 1 And reader1("RigheGrassetto") = 1 Then

            Intestazione_Riga1.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader1("FontRighe").ToString(), reader1("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)

        End If


        ' All five heading lines take the same colour from the configuration row.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(reader1("ColoreRigheR"), reader1("ColoreRigheG"), reader1("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(reader1("ColoreRigheR"), reader1("ColoreRigheG"), reader1("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(reader1("ColoreRigheR"), reader1("ColoreRigheG"), reader1("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(reader1("ColoreRigheR"), reader1("ColoreRigheG"), reader1("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(reader1("ColoreRigheR"), reader1("ColoreRigheG"), reader1("ColoreRigheB"))


        ' Closed here because reader1 is local to this handler; the report's main reader stays
        ' open.
        reader1.Close()
    End Sub

    ''' <summary>
    ''' Runs once per record after its fields are bound. The amount is summed before its text is
    ''' reformatted: once the currency sign is appended, the text would no longer be the plain bound
    ''' number.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format

        TotaleRiba += ConvertiInNumero(Me.ImportoScadenza.Text)
        DataScadenza.Text = FormatDateTime(DataScadenza.Text, DateFormat.ShortDate)
        ' With g_DecimaliValuta at 2, a bound amount of 150.5 is shown with two decimals, in the
        ' current culture's number format, followed by the euro sign.
        ImportoScadenza.Text = FormatNumber(ImportoScadenza.Text, g_DecimaliValuta) + " €"
        ' The bound document total is replaced by a labelled, formatted figure.
        TotaleDocumento.Text = "Totale documento: " & FormatNumber(ConvertiInNumero(TotaleDocumento.Text), g_DecimaliValuta) + " €  "

        ' The caption next to the BIC is shown only when the record has a BIC.
        If Bic.Text = "" Then
            Me.Label7.Visible = False
        Else
            Me.Label7.Visible = True
        End If

        ' Likewise, the caption next to the IBAN is shown only when an IBAN is present.
        If Iban.Text = "" Then
            Me.Label8.Visible = False
        Else
            Me.Label8.Visible = True
        End If

    End Sub

    Private Sub PageFooter1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub


    ''' <summary>
    ''' The title is built from the raw date box text and checks only that it is not empty, while
    ''' the query uses IsDateCris. When both boxes are empty, Label1 keeps its design-time text.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

        If F_RiBa.Dal.Text <> "" And F_RiBa.Al.Text <> "" Then
            Label1.Text = "Scadenze Ri.Ba. dal " & F_RiBa.Dal.Text & " al " & F_RiBa.Al.Text
        End If

        If F_RiBa.Dal.Text = "" And F_RiBa.Al.Text <> "" Then
            Label1.Text = "Scadenze Ri.Ba. al " & F_RiBa.Al.Text
        End If

        If F_RiBa.Dal.Text <> "" And F_RiBa.Al.Text = "" Then
            Label1.Text = "Scadenze Ri.Ba. dal " & F_RiBa.Dal.Text
        End If

        ' The own-bank line is shown only when a bank code filtered the query, matching the clause
        ' added in ReportStart.
        LabelBancaPropria.Text = "Su: " & F_RiBa.Banca.Text & " Iban " & F_RiBa.Iban.Text

        If F_RiBa.CodiceBanca.Text = "" Then
            Me.LabelBancaPropria.Visible = False
        Else
            Me.LabelBancaPropria.Visible = True
        End If

        ' The print date is written only when it parses as a date; otherwise the label keeps its
        ' design-time text.
        If IsDateCris(F_RiBa.Data.Text) = True Then
            LabelDataDiStampa.Text = "Data di stampa: " & F_RiBa.Data.Text
        End If

    End Sub

    ''' <summary>
    ''' Prints the sum of every detail formatted before this footer, so it relies on the detail rows
    ''' being formatted first.
    ''' </summary>
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        Totale.Text = FormatNumber(TotaleRiba, g_DecimaliValuta) + " €"
    End Sub
End Class
