' Prints a list of articles from TabellaStampa, grouped visually by document, under a company
' header built from configuration settings. ReportStart loads the logo and opens a reader on
' TabellaStampa ordered by Indice as the report's data source. It also fills the info lines from
' the F_GestioneEvasi form and records the designer positions of the detail controls.
' ReportHeader1_Format reads TabellaConfigurazioni on a second connection to set logo placement,
' header text, fonts and colours. Detail1_Format runs once per row and compares each row's
' document with the previous one, while ReportEnd releases the logo images and closes the data
' reader.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Data.OleDb
Public Class StampaEvasioneArticoli
    Dim sqlString As String
    ''' <summary>
    ''' Data source reader opened in ReportStart and kept as a field so ReportEnd can close it once
    ''' printing is over.
    ''' </summary>
    Dim reader As OleDbDataReader
    ''' <summary>
    ''' Last non-empty document text seen by Detail1_Format; it persists across rows, so each row is
    ''' compared with the previous document.
    ''' </summary>
    Dim UltimoDocumentoInserito As String
    ''' <summary>
    ''' Designer Y of the Documento field, captured before any row is formatted; article fields are
    ''' moved to this Y when a row shares or lacks a document.
    ''' </summary>
    Dim DocumentoLocationY As Double
    ''' <summary>
    ''' Designer Y positions in a fixed order (code, description, unit, OC, OFArticolo, Imponibile);
    ''' Detail1_Format reads indexes 0 to 5 in that same order.
    ''' </summary>
    Dim ArticoliLocationY() As Single
    ''' <summary>
    ''' Designer height of the detail band, reapplied at the start of every row because rows without
    ''' a document shrink the band.
    ''' </summary>
    Dim AltezzaDettaglio As Single
    ''' <summary>
    ''' Disposes both logo images and controls and closes the data reader. It runs once, after all
    ''' sections have been formatted.
    ''' </summary>
    Private Sub StampaListinoPrezzi_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        If reader IsNot Nothing Then reader.Close()

    End Sub
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' A missing or unreadable logo file must not stop the report, so errors are ignored only
        ' while the image is loaded.
        On Error Resume Next
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' g_LogoFullAzienda picks which of the two logo controls receives the image; the other is
        ' hidden, so only one logo shows.
        If g_LogoFullAzienda Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If

        ' Normal error handling is restored here, so a failing query below raises instead of being
        ' skipped.
        On Error GoTo 0

        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"

        Dim comando As OleDbCommand = New OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The reader is stored in the field rather than a local, because the report consumes it
        ' row by row after this handler returns and ReportEnd closes it.
        reader = comando.ExecuteReader()

        Me.DataSource = reader

        Info1.Text = "Data di stampa: " & FormatDateTime(Now.Date, DateFormat.ShortDate)
        ' Values are taken from the F_GestioneEvasi form's controls as they stand when the report
        ' starts.
        Info2.Text = "Magazzino: " & F_GestioneEvasi.Magazzino.Text
        ' With an empty reference, Info3 keeps whatever text the designer gave it.
        If F_GestioneEvasi.ComboRiferimentoDocumento.Text <> "" Then
            Info3.Text = "Riferimento: " & F_GestioneEvasi.ComboRiferimentoDocumento.Text
        End If
        ' Positions and height are captured here, before the first Detail1_Format, so they hold
        ' the designer values rather than ones already moved by a row.
        DocumentoLocationY = Documento.Location.Y
        ArticoliLocationY = New Single() {CodiceArticolo.Location.Y, DescrizioneArticolo.Location.Y, UMArticolo.Location.Y, OC.Location.Y, OFArticolo.Location.Y, Imponibile.Location.Y}
        AltezzaDettaglio = Detail1.Height
    End Sub
    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format
        ' Reads configuration on ConnessioneDB, not the connection that feeds the detail rows, and
        ' stores the query text in the shared g_Comando.
        Dim comando As OleDbCommand = New OleDbCommand
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        ' This local reader shadows the field of the same name, so closing it in Finally leaves
        ' the report's data source open.
        Dim reader As OleDbDataReader = comando.ExecuteReader()
        Try
        ' Only the first configuration row with indice > 0 is used; with no such row the handler
        ' exits and the Finally block still closes the reader.
        If reader.HasRows Then
            reader.Read()
            ' With the logo off, the header text and line are shifted to the left margin to take
            ' its place; with it on, the logo itself sits at that margin. LogoFull is not touched
            ' here.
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
            ' A value of 1 fills the five header lines from the company columns; any other value
            ' hides all header text and the separator line.
            If reader("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = reader("RagioneSociale")
                Intestazione_Riga1.Text = reader("Indirizzo") & " - " & reader("Cap") & " " & reader("Comune") & " (" & reader("Provincia") & ") - " & reader("Nazione")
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
        Else
            Exit Sub
        End If
        ' The whole header band is hidden only when logo, full logo and header text are all
        ' switched off (each flag 0).
        If (reader("VisualizzaLogoInStampa") = 0) And (reader("LogoFull") = 0) And reader("VisualizzaIntestazioneInStampa") = 0 Then
            Me.ReportHeader1.Visible = False
        End If
        ' Only the R column is tested for null; a null selects a fixed fallback colour.
        If Not IsDBNull(reader("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(reader("ColoreLineaIntestazioneR"), reader("ColoreLineaIntestazioneG"), reader("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If
        ' When header text is off the line was already hidden above and stays hidden, because this
        ' block is skipped.
        If reader("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(reader("VisualizzaLineaInStampa"))
        End If
        'Legge Impostazioni Intestazione di Stampa
        Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Bold)
        If reader("RagioneSocialeInCorsivo") = 0 And reader("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Regular)
        End If
        If reader("RagioneSocialeInCorsivo") = 1 And reader("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Italic)
        End If
        If reader("RagioneSocialeInCorsivo") = 0 And reader("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Bold)
        End If
        If reader("RagioneSocialeInCorsivo") = 1 And reader("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString(), CType(reader("DimensioneCarattereRagioneSocialeInStampa"), Single), System.Drawing.FontStyle.Bold Or FontStyle.Italic)
        End If
        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(reader("ColoreRagioneSocialeR"), reader("ColoreRagioneSocialeG"), reader("ColoreRagioneSocialeB"))
        ' The five lines start as Regular, then the flag pairs below override them exactly as for
        ' the company name; for example, italic 0 with bold 1 gives Bold.
        Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
        Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Regular)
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
            Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString(), CType(reader("DimensioneCarattereRigheInStampa"), Single), System.Drawing.FontStyle.Bold Or FontStyle.Italic)
        End If
        Intestazione_Riga1.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))


        Finally
        ' Runs on every exit path, including the early Exit Sub when no configuration row exists.
        reader.Close()
        End Try


    End Sub
    ''' <summary>
    ''' No per-page formatting; the page header keeps its designer layout.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub
    ''' <summary>
    ''' Runs once per data row. Visibility, band height and article positions are reset first, so
    ''' changes made for the previous row do not carry over.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Documento.Visible = True
        RagioneSociale.Visible = True
        ' Without this reset the halving below would compound; a 0.6 design height would shrink to
        ' 0.2, then to 0 on the next documentless row.
        Detail1.Height = AltezzaDettaglio
        CodiceArticolo.Location = New PointF(CodiceArticolo.Location.X, ArticoliLocationY(0))
        DescrizioneArticolo.Location = New PointF(DescrizioneArticolo.Location.X, ArticoliLocationY(1))
        UMArticolo.Location = New PointF(UMArticolo.Location.X, ArticoliLocationY(2))
        OC.Location = New PointF(OC.Location.X, ArticoliLocationY(3))
        OFArticolo.Location = New PointF(OFArticolo.Location.X, ArticoliLocationY(4))
        Imponibile.Location = New PointF(Imponibile.Location.X, ArticoliLocationY(5))
        ' The first row always shows its separator line and records its document. If that row's
        ' document is empty, the field stays empty and the next row is treated as first again.
        If UltimoDocumentoInserito = "" Then
            UltimoDocumentoInserito = Me.Documento.Text
            Line1.Visible = True
        Else
            If Me.Documento.Text <> "" Then
                ' A row with the same document as the previous one hides the separator and moves
                ' its article fields up to the document's Y.
                If UltimoDocumentoInserito = Me.Documento.Text Then
                    Line1.Visible = False
                    ' Locations set here are moved back to the designer's at the start of each
                    ' row.
                    CodiceArticolo.Location = New PointF(CodiceArticolo.Location.X, DocumentoLocationY)
                    DescrizioneArticolo.Location = New PointF(DescrizioneArticolo.Location.X, DocumentoLocationY)
                    UMArticolo.Location = New PointF(UMArticolo.Location.X, DocumentoLocationY)
                    OC.Location = New PointF(OC.Location.X, DocumentoLocationY)
                    OFArticolo.Location = New PointF(OFArticolo.Location.X, DocumentoLocationY)
                    Imponibile.Location = New PointF(Imponibile.Location.X, DocumentoLocationY)
                Else
                    Line1.Visible = True
                End If
                UltimoDocumentoInserito = Me.Documento.Text
            Else
                Line1.Visible = False
                Documento.Visible = False
                RagioneSociale.Visible = False
                CodiceArticolo.Location = New PointF(CodiceArticolo.Location.X, DocumentoLocationY)
                DescrizioneArticolo.Location = New PointF(DescrizioneArticolo.Location.X, DocumentoLocationY)
                UMArticolo.Location = New PointF(UMArticolo.Location.X, DocumentoLocationY)
                OC.Location = New PointF(OC.Location.X, DocumentoLocationY)
                OFArticolo.Location = New PointF(OFArticolo.Location.X, DocumentoLocationY)
                Imponibile.Location = New PointF(Imponibile.Location.X, DocumentoLocationY)
                ' Halves the restored design height and subtracts 0.1; for example, 0.6 becomes
                ' 0.2.
                Detail1.Height = Detail1.Height / 2 - 0.1
            End If
        End If
        ' Rows with a blank IndiceDocumento get bold OC, OFArticolo and Imponibile values; all
        ' other rows use regular weight. Fonts are set on every row because a control keeps the
        ' last one assigned.
        If Trim(IndiceDocumento.Text) = "" Then
            OC.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            OFArticolo.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            Imponibile.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        Else
            OC.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            OFArticolo.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            Imponibile.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' No per-page formatting; the page footer keeps its designer layout.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

End Class
