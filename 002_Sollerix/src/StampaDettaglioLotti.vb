' Prints a lot-detail report with ActiveReports, one detail row per record of TabellaStampa in
' Indice order. ReportStart loads the logo, binds an open OleDb reader as the data source and
' saves the designer positions of the detail fields. ReportHeader1_Format lays out the company
' header from the first TabellaConfigurazioni row. Detail1_Format compares each row's lot number
' with the previous one's, kept in a field across rows, and hides the separator and raises the
' fields for consecutive rows of the same lot. ReportStart must run before any detail formatting
' because the saved positions come from it, and ReportEnd releases the images and the reader.
Imports System.Data.OleDb
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class StampaDettaglioLotti
    Dim sqlString As String
    ''' <summary>
    ''' Opened in ReportStart and left open while the report pulls rows from it; only ReportEnd
    ''' closes it.
    ''' </summary>
    Dim reader As OleDbDataReader
    ''' <summary>
    ''' Lot number of the last row that had a non-empty one; empty until such a row has been
    ''' formatted, which Detail1_Format treats as the first row.
    ''' </summary>
    Dim UltimoDocumentoInserito As String
    ''' <summary>
    ''' Y of NumeroLotto, the line onto which Documento, RagioneSociale, Caricati and Scaricati are
    ''' raised when a row needs no line of its own for the lot number.
    ''' </summary>
    Dim DocumentoLocationY As Double
    ''' <summary>
    ''' These four Y values and AltezzaDettaglio hold the designer layout, captured once so that
    ''' Detail1_Format can restore it before changing any row.
    ''' </summary>
    Dim DocumentoDesignerY As Single
    Dim RagioneSocialeDesignerY As Single
    Dim CaricatiDesignerY As Single
    Dim ScaricatiDesignerY As Single
    Dim AltezzaDettaglio As Single
    Private Sub StampaListinoPrezzi_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Disposes the images loaded from g_FileLogoTmp at ReportStart before the picture controls
        ' are disposed, then closes the reader of the rows.
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        If reader IsNot Nothing Then reader.Close()
    End Sub
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' A missing or unreadable logo file does not stop the report: the failing statement is
        ' skipped and the picture keeps the Nothing set just below.
        On Error Resume Next
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' Only one of the two picture controls shows the logo; the flag decides whether the
        ' full-width or the normal one is used and the other is hidden.
        If (g_LogoFullAzienda) = True Then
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
        Dim Comando As OleDbCommand
        Comando = New OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The reader is not closed here because, as DataSource, the report reads its rows after
        ' this handler returns.
        reader = Comando.ExecuteReader()
        DataSource = reader
        ' The date follows the short date format of the current culture.
        Info1.Text = "Data di stampa: " + FormatDateTime(Now.Date(), DateFormat.ShortDate)
        ' Read before any detail row is formatted, while the controls still sit at their designer
        ' positions.
        Me.DocumentoLocationY = NumeroLotto.Location.Y
        Me.DocumentoDesignerY = Me.Documento.Location.Y
        Me.RagioneSocialeDesignerY = Me.RagioneSociale.Location.Y
        Me.CaricatiDesignerY = Me.Caricati.Location.Y
        Me.ScaricatiDesignerY = Me.Scaricati.Location.Y
        Me.AltezzaDettaglio = Me.Detail1.Height
    End Sub
    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format
        Dim Rs As OleDbDataReader
        Dim Coman As OleDbCommand
        Coman = New OleDbCommand()
        ' Only the first row returned is read; any later configuration rows are ignored.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        Coman.CommandText = g_Comando
        Coman.Connection = ConnessioneDB
        Rs = Coman.ExecuteReader()
        Try
        If Rs.HasRows = True Then
            Rs.Read()
            ' Without the logo, the header text and its line are moved to a left edge of 0.1 to
            ' take the logo's place; LogoFull is not touched here.
            If Rs.Item("VisualizzaLogoInStampa") = 0 Then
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
            If Rs.Item("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = Rs.Item("RagioneSociale")
                ' Builds "Indirizzo - Cap Comune (Provincia) - Nazione" from the columns in that
                ' order.
                Intestazione_Riga1.Text = Rs.Item("Indirizzo") & " - " & Rs.Item("Cap") & " " & Rs.Item("Comune") & " (" & Rs.Item("Provincia") & ") - " & Rs.Item("Nazione")
                ' With the flag set, "IT" is joined to the VAT number without a space.
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & Rs.Item("PIva") & " - C.F. " & Rs.Item("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & Rs.Item("PIva") & " - C.F. " & Rs.Item("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = Rs.Item("Riga1")
                Intestazione_Riga4.Text = Rs.Item("Riga2")
                Intestazione_Riga5.Text = Rs.Item("Riga3")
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
        ' With no configuration row the header keeps its designer content; the Finally block still
        ' closes Rs on this exit.
        If Rs.HasRows = False Then Exit Sub
        ' The whole header is hidden only when logo, full logo and header text are all 0; And
        ' evaluates all three columns.
        If Rs.Item("VisualizzaLogoInStampa") = 0 And
            Rs.Item("LogoFull") = 0 And
            Rs.Item("VisualizzaIntestazioneInStampa") = 0 Then
            Me.ReportHeader1.Visible = False
        End If
        ' Only the red column is checked for null; when it has a value, green and blue are read as
        ' they are, otherwise the line is drawn in (0, 0, 192).
        If Not IsDBNull(Rs.Item("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(Rs.Item("ColoreLineaIntestazioneR"), Rs.Item("ColoreLineaIntestazioneG"), Rs.Item("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If
        ' When the header text is off, the line stays hidden from the branch above whatever
        ' VisualizzaLineaInStampa says.
        If Rs.Item("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = FunzioniGenerali.Converti10(Rs.Item("VisualizzaLineaInStampa"))
        End If

        '-----------------------------------------------------------------------------------------------------------------
        'FONT RAGIONE SOCIALE
        '-----------------------------------------------------------------------------------------------------------------
        Intestazione_RagioneSociale.Font = New Font(Rs.Item("FontRagioneSociale").ToString(), Rs.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

        ' The font was set to Bold just above; each of the four 0/1 combinations replaces it, and
        ' a flag with any other value leaves it Bold.
        If Rs.Item("RagioneSocialeInCorsivo") = 0 And Rs.Item("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(Rs.Item("FontRagioneSociale").ToString(), Rs.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If Rs.Item("RagioneSocialeInCorsivo") = 1 And Rs.Item("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(Rs.Item("FontRagioneSociale").ToString(), Rs.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If Rs.Item("RagioneSocialeInCorsivo") = 0 And Rs.Item("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(Rs.Item("FontRagioneSociale").ToString(), Rs.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If Rs.Item("RagioneSocialeInCorsivo") = 1 And Rs.Item("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(Rs.Item("FontRagioneSociale").ToString(), Rs.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(Rs.Item("ColoreRagioneSocialeR"), Rs.Item("ColoreRagioneSocialeG"), Rs.Item("ColoreRagioneSocialeB"))
        '-----------------------------------------------------------------------------------------------------------------
        'FONT RIGHE
        '-----------------------------------------------------------------------------------------------------------------
        Intestazione_Riga1.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        ' As for the company name, each of the five lines first gets a Regular font, which the 0/1
        ' combinations below replace; other flag values leave it Regular.
        Intestazione_Riga2.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        If Rs.Item("RigheInCorsivo") = 0 And Rs.Item("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If Rs.Item("RigheInCorsivo") = 1 And Rs.Item("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If Rs.Item("RigheInCorsivo") = 0 And Rs.Item("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If Rs.Item("RigheInCorsivo") = 1 And Rs.Item("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(Rs.Item("FontRighe").ToString(), Rs.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' All five header lines share one colour, built from the same three columns.
        Intestazione_Riga1.ForeColor = Color.FromArgb(Rs.Item("ColoreRigheR"), Rs.Item("ColoreRigheG"), Rs.Item("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = Color.FromArgb(Rs.Item("ColoreRigheR"), Rs.Item("ColoreRigheG"), Rs.Item("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = Color.FromArgb(Rs.Item("ColoreRigheR"), Rs.Item("ColoreRigheG"), Rs.Item("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = Color.FromArgb(Rs.Item("ColoreRigheR"), Rs.Item("ColoreRigheG"), Rs.Item("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = Color.FromArgb(Rs.Item("ColoreRigheR"), Rs.Item("ColoreRigheG"), Rs.Item("ColoreRigheB"))
        Finally
            ' Runs on the early Exit Sub and on any exception, so the configuration reader is
            ' closed in every case once opened.
            Rs.Close()
        End Try
    End Sub
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
    End Sub
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Every row starts from the designer layout, so a row moved up or shrunk below does not
        ' carry its layout over to the next ones.
        Me.Detail1.Height = Me.AltezzaDettaglio
        Me.Documento.Location = New PointF(Me.Documento.Location.X, Me.DocumentoDesignerY)
        Me.RagioneSociale.Location = New PointF(Me.RagioneSociale.Location.X, Me.RagioneSocialeDesignerY)
        Me.Caricati.Location = New PointF(Me.Caricati.Location.X, Me.CaricatiDesignerY)
        Me.Scaricati.Location = New PointF(Me.Scaricati.Location.X, Me.ScaricatiDesignerY)
        NumeroLotto.Visible = True
        ' First row, or every earlier row had an empty lot number: the lot starts a group, so the
        ' separator line is shown.
        If Me.UltimoDocumentoInserito = "" Then
            Me.UltimoDocumentoInserito = NumeroLotto.Text
            Line1.Visible = True
        Else
            If NumeroLotto.Text <> "" Then
                ' Same lot as the row before: the separator is hidden and the four fields are
                ' raised to the lot number's line, so the row takes one line instead of two.
                If Me.UltimoDocumentoInserito = NumeroLotto.Text Then
                    Line1.Visible = False
                    Me.Documento.Location = New PointF(Me.Documento.Location.X, Me.DocumentoLocationY)
                    Me.RagioneSociale.Location = New PointF(Me.RagioneSociale.Location.X, Me.DocumentoLocationY)
                    Me.Caricati.Location = New PointF(Me.Caricati.Location.X, Me.DocumentoLocationY)
                    Me.Scaricati.Location = New PointF(Me.Scaricati.Location.X, Me.DocumentoLocationY)
                Else
                    Line1.Visible = True
                End If
                ' Only non-empty lot numbers are remembered, so a row with an empty lot does not
                ' break the comparison between the rows around it.
                Me.UltimoDocumentoInserito = NumeroLotto.Text
            Else
                ' Empty lot number: lot and separator are hidden, the fields go up to the lot's
                ' line and the section is shortened.
                Line1.Visible = False
                NumeroLotto.Visible = False
                Me.Documento.Location = New PointF(Me.Documento.Location.X, Me.DocumentoLocationY)
                Me.RagioneSociale.Location = New PointF(Me.RagioneSociale.Location.X, Me.DocumentoLocationY)
                Me.Caricati.Location = New PointF(Me.Caricati.Location.X, Me.DocumentoLocationY)
                Me.Scaricati.Location = New PointF(Me.Scaricati.Location.X, Me.DocumentoLocationY)
                ' Because the height is reset from AltezzaDettaglio at the top of every row, the
                ' halving never compounds; a designer height of 0.6, for example, becomes 0.6 / 2
                ' - 0.1 = 0.2.
                Me.Detail1.Height = (Me.Detail1.Height / 2) - 0.1
            End If
        End If
    End Sub
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
    End Sub

End Class
