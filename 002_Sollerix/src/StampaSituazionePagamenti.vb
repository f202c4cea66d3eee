''' <summary>
''' Prints a payment summary whose rows are read, in Indice order, from TabellaStampa over
''' ConnessioneDBLSollerix, with titles and totals taken live from the open
''' F_SituazioneCompletaPagamentiDocumenti form. ReportStart loads the logo, binds the field reader
''' as the data source and builds the filter lines. Each page header is styled from the company
''' configuration row. Each detail row is styled from the values of its hidden bound fields.
''' PrimaRiga is set in ReportStart and cleared after the first detail row, and ReportEnd frees the
''' logo images and closes the reader that ReportStart opened.
''' </summary>
Public Class StampaSituazionePagamenti


    Dim sqlString As String
    ''' <summary>
    ''' Stays open from ReportStart until ReportEnd, because the report pulls its rows from it
    ''' forward-only while printing.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader
    ''' <summary>
    ''' True only until the first detail row has been formatted, so no divider is drawn above the
    ''' very first row.
    ''' </summary>
    Dim PrimaRiga As Boolean

    Private Sub StampaSituazionePagamenti_ReportEnd(sender As Object, e As System.EventArgs) Handles Me.ReportEnd
        ' Image.FromFile keeps the logo file locked until the image is disposed, so both images
        ' are released here before the controls themselves.
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()

        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()

        ' Reader is Nothing if ReportStart stopped before ExecuteReader, so it is checked before
        ' closing.
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()

    End Sub

    Private Sub StampaSituazionePagamenti_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
        Dim Comando As New OleDb.OleDbCommand
        Dim LogoPath As String

        ' A missing or unreadable logo file raises an error in FromFile. That error is ignored
        ' here, so the image stays Nothing (it is cleared just below) while the visibility lines
        ' still run.
        On Error Resume Next
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' PageHeader1_Format sets Logo.Visible again on every page from the configuration flag, so
        ' what this branch sets for Logo holds only until the first header is formatted.
        If g_LogoFullAzienda = True Then 'Carico il logo a piena grandezza del documento
            LogoFull.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If

        ' Normal error handling is restored so that failures in the query and binding below are
        ' raised instead of skipped.
        On Error GoTo 0

        ' The rows are already prepared in TabellaStampa, and Indice alone decides the order in
        ' which they print.
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"

        Dim Command As New OleDb.OleDbCommand(sqlString, ConnessioneDBLSollerix)
        reader = Command.ExecuteReader()


        ' The open reader is bound directly, which is why it is kept in the field and closed only
        ' in ReportEnd.
        Me.DataSource = reader

        ' With a month chosen and no quarter, Riga1 becomes the year text followed by " - Mese: "
        ' and the month. Each non-empty filter adds its own " - " segment in turn.
        Riga1.Text = "Anno: " & F_SituazioneCompletaPagamentiDocumenti.Anno.Text
        If F_SituazioneCompletaPagamentiDocumenti.Mese.Text <> "" Then
            Riga1.Text = Riga1.Text & " - Mese: " & F_SituazioneCompletaPagamentiDocumenti.Mese.Text
        End If
        If F_SituazioneCompletaPagamentiDocumenti.Trimestre.Text <> "" Then
            Riga1.Text = Riga1.Text & " - " & F_SituazioneCompletaPagamentiDocumenti.Trimestre.Text
        End If

        Dim TipoAnagrafica As String = ""

        ' The party type is looked up only when a party code was entered. Otherwise TipoAnagrafica
        ' stays empty and Riga2 keeps its designer state.
        If F_SituazioneCompletaPagamentiDocumenti.CodiceRagioneSociale.Text <> "" Then
            TipoAnagrafica = TrovaTipoAnagrafica(F_SituazioneCompletaPagamentiDocumenti.CodiceRagioneSociale.Text)
        End If

        If TipoAnagrafica <> "" Then
            Riga2.Visible = True
            ' The group header is enlarged to 0.67 report units to leave room for the second title
            ' line.
            Me.GroupHeader2.Height = 0.67

            Riga2.Text = TipoAnagrafica & ": " & F_SituazioneCompletaPagamentiDocumenti.RagioneSociale.Text

        End If


        ' Reset here so that a report run more than once again starts without a divider on its
        ' first row.
        PrimaRiga = True


    End Sub

    ''' <summary>
    ''' This runs each time the page header is formatted. It reads the company settings from
    ''' ConnessioneDB, while the rows come from ConnessioneDBLSollerix.
    ''' </summary>
    Private Sub PageHeader1_Format(sender As Object, e As EventArgs) Handles PageHeader1.Format
        Dim Comando As New OleDb.OleDbCommand
        ' This local reader shadows the field reader, so closing it at the end leaves the report's
        ' data source untouched.
        Dim reader As OleDb.OleDbDataReader


        ' Only the first row with indice > 0 is read, and g_Comando is a shared global that is
        ' overwritten here.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB


        reader = Comando.ExecuteReader()

        If reader.HasRows Then
            reader.Read()


            ' With the logo hidden, all header texts and the line move to 0.1 to take its place.
            ' With the logo shown, it is pinned at 0.1.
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

            ' Header texts are filled only when the flag equals 1. Any other value hides every
            ' header element.
            If reader("VisualizzaIntestazioneInStampa") = 1 Then

                Intestazione_RagioneSociale.Text = reader!RagioneSociale
                Intestazione_Riga1.Text = reader!Indirizzo & " - " & reader!Cap & " " & reader!Comune & " (" & reader!Provincia & ") - " & reader!Nazione
                ' g_PIvaConIT adds the "IT" prefix directly in front of the VAT number.
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & reader!PIva & " - C.F. " & reader!CodiceFiscale
                Else
                    Intestazione_Riga2.Text = "P.Iva " & reader!PIva & " - C.F. " & reader!CodiceFiscale
                End If
                Intestazione_Riga3.Text = reader!Riga1
                Intestazione_Riga4.Text = reader!Riga2
                Intestazione_Riga5.Text = reader!Riga3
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
        If Not reader.HasRows Then reader.Close() : Exit Sub

        ' When the logo, full logo and header flags are all 0, the whole page header is hidden.
        If reader("VisualizzaLogoInStampa") = 0 And reader("LogoFull") = 0 And reader("VisualizzaIntestazioneInStampa") = 0 Then
            Me.PageHeader1.Visible = False
        End If

        ' Only the red component is tested for null. When it is null, the line falls back to RGB
        ' 0,0,192.
        If Not IsDBNull(reader!ColoreLineaIntestazioneR) Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(reader!ColoreLineaIntestazioneR, reader!ColoreLineaIntestazioneG, reader!ColoreLineaIntestazioneB)
        Else
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If

        If reader("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(reader!VisualizzaLineaInStampa)
        End If

        ' Bold is set first as the default. Each combination of italic and bold flags that are
        ' exactly 0 or 1 then replaces it, so any other flag values leave it bold.
        Intestazione_RagioneSociale.Font = New Font(reader!FontRagioneSociale.ToString, reader!DimensioneCarattereRagioneSocialeInStampa, System.Drawing.FontStyle.Bold)

        If reader!RagioneSocialeInCorsivo = 0 And reader!RagioneSocialeGrassetto = 0 Then
            Intestazione_RagioneSociale.Font = New Font(reader!FontRagioneSociale.ToString, reader!DimensioneCarattereRagioneSocialeInStampa, System.Drawing.FontStyle.Regular)
        End If

        If reader!RagioneSocialeInCorsivo = 1 And reader!RagioneSocialeGrassetto = 0 Then
            Intestazione_RagioneSociale.Font = New Font(reader!FontRagioneSociale.ToString, reader!DimensioneCarattereRagioneSocialeInStampa, System.Drawing.FontStyle.Italic)
        End If

        If reader!RagioneSocialeInCorsivo = 0 And reader!RagioneSocialeGrassetto = 1 Then
            Intestazione_RagioneSociale.Font = New Font(reader!FontRagioneSociale.ToString, reader!DimensioneCarattereRagioneSocialeInStampa, System.Drawing.FontStyle.Bold)
        End If
        If reader!RagioneSocialeInCorsivo = 1 And reader!RagioneSocialeGrassetto = 1 Then
            Intestazione_RagioneSociale.Font = New Font(reader!FontRagioneSociale.ToString, reader!DimensioneCarattereRagioneSocialeInStampa, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If

        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(reader!ColoreRagioneSocialeR, reader!ColoreRagioneSocialeG, reader!ColoreRagioneSocialeB)

        ' Same scheme for the five address lines, with Regular as the default, so flag values
        ' other than 0 or 1 leave them regular.
        Intestazione_Riga1.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)

        If reader!RigheInCorsivo = 0 And reader!RigheGrassetto = 0 Then
            Intestazione_Riga1.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Regular)
        End If

        If reader!RigheInCorsivo = 1 And reader!RigheGrassetto = 0 Then
            Intestazione_Riga1.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Italic)
        End If

        If reader!RigheInCorsivo = 0 And reader!RigheGrassetto = 1 Then
            Intestazione_Riga1.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold)
        End If

        If reader!RigheInCorsivo = 1 And reader!RigheGrassetto = 1 Then
            Intestazione_Riga1.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(reader!FontRighe.ToString, reader!DimensioneCarattereRigheInStampa, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If

        ' All five lines share one color built from the ColoreRighe components.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(reader!ColoreRigheR, reader!ColoreRigheG, reader!ColoreRigheB)
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(reader!ColoreRigheR, reader!ColoreRigheG, reader!ColoreRigheB)
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(reader!ColoreRigheR, reader!ColoreRigheG, reader!ColoreRigheB)
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(reader!ColoreRigheR, reader!ColoreRigheG, reader!ColoreRigheB)
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(reader!ColoreRigheR, reader!ColoreRigheG, reader!ColoreRigheB)


        ' Closed on every page, because this method runs again for the next header and reads
        ' ConnessioneDB once more.
        reader.Close()

    End Sub

    Private Sub Detail1_Format(sender As Object, e As EventArgs) Handles Detail1.Format


        ' A bound value of exactly "1" makes the description bold and shows Shape1 as a highlight
        ' behind the row.
        If txtGrassetto1.Text = "1" Then
            Descrizione2.Font = New Font(Descrizione2.Font, FontStyle.Bold)
            Shape1.Visible = True
        Else
            Descrizione2.Font = New Font(Descrizione2.Font, FontStyle.Regular)
            Shape1.Visible = False
        End If

        ' Rows Documento, Scadenza, Documento show the divider only above the third row. The first
        ' Documento row is skipped because PrimaRiga is still True then.
        If Descrizione1.Text = "Documento" And Not PrimaRiga = True Then
            LineaDivisoria.Visible = True
        Else
            LineaDivisoria.Visible = False
        End If


        If Descrizione1.Text = "Scadenza" Then

            ' Val turns a non-numeric text into 0, so anything other than 1 shows the unpaid-due
            ' icon. Rows that are not Scadenza show neither icon.
            If Val(Descrizione10.Text) = 1 Then
                ImmaginescadenzaPagata.Visible = True
                ImmagineScadenza.Visible = False
            Else
                ImmaginescadenzaPagata.Visible = False
                ImmagineScadenza.Visible = True
            End If
        Else
            ImmaginescadenzaPagata.Visible = False
            ImmagineScadenza.Visible = False
        End If


        ' Colors are chosen by name. A value other than Green, Gray or Red sets nothing, so the
        ' control keeps the color from the previous row.
        If Descrizione7.Text = "Green" Then
            Descrizione4.ForeColor = System.Drawing.Color.Green
        End If
        If Descrizione7.Text = "Gray" Then
            Descrizione4.ForeColor = System.Drawing.Color.Gray
        End If
        If Descrizione7.Text = "Red" Then
            Descrizione4.ForeColor = System.Drawing.Color.Red
        End If

        If Descrizione8.Text = "Red" Then
            Descrizione5.ForeColor = System.Drawing.Color.Red
        End If
        If Descrizione8.Text = "Gray" Then
            Descrizione5.ForeColor = System.Drawing.Color.Gray
        End If
        If Descrizione8.Text = "Green" Then
            Descrizione5.ForeColor = System.Drawing.Color.Green
        End If


        If Descrizione9.Text = "Green" Then
            Descrizione6.ForeColor = System.Drawing.Color.Green
        End If
        If Descrizione9.Text = "Gray" Then
            Descrizione6.ForeColor = System.Drawing.Color.Gray
        End If
        If Descrizione9.Text = "Red" Then
            Descrizione6.ForeColor = System.Drawing.Color.Red
        End If
        ' Cleared after the first row, so later Documento rows get their divider.
        PrimaRiga = False

        'Riporto i totali Avere e Dare
        RiepilogoAvere.Text = FormatNumber(ConvertiInNumeroPerDB(F_SituazioneCompletaPagamentiDocumenti.TotaleAvere.Text), g_DecimaliValuta)
        ' These summary totals are copied from the form on every row, so each row repeats the same
        ' values. Each one is converted with ConvertiInNumeroPerDB and formatted to
        ' g_DecimaliValuta decimals.
        RiepilogoDare.Text = FormatNumber(ConvertiInNumeroPerDB(F_SituazioneCompletaPagamentiDocumenti.TotaleDare.Text), g_DecimaliValuta)
        RiepilogoAvereSaldato.Text = FormatNumber(ConvertiInNumeroPerDB(F_SituazioneCompletaPagamentiDocumenti.SaldatoAvere.Text), g_DecimaliValuta)
        RiepilogoDareSaldato.Text = FormatNumber(ConvertiInNumeroPerDB(F_SituazioneCompletaPagamentiDocumenti.SaldatoDare.Text), g_DecimaliValuta)
        RiepilogoAvereDaSaldare.Text = FormatNumber(ConvertiInNumeroPerDB(F_SituazioneCompletaPagamentiDocumenti.DaSaldareAvere.Text), g_DecimaliValuta)
        RiepilogoDareDaSaldare.Text = FormatNumber(ConvertiInNumeroPerDB(F_SituazioneCompletaPagamentiDocumenti.DaSaldareDare.Text), g_DecimaliValuta)

    End Sub

    ''' <summary>
    ''' Nothing is changed at format time, so the footer prints as laid out.
    ''' </summary>
    Private Sub PageFooter1_Format(sender As Object, e As EventArgs) Handles PageFooter1.Format
    End Sub

    ''' <summary>
    ''' The height of this group header is set once in ReportStart, not here.
    ''' </summary>
    Private Sub GroupHeader2_Format(sender As Object, e As EventArgs) Handles GroupHeader2.Format
    End Sub
End Class
