' Prints a statement-style report whose rows come from TabellaStampa in Indice order, with a
' subtitle built from the date and agent fields of F_SituazioneCompletaPagamentiAnagrafiche and a
' company header styled from TabellaConfigurazioni. ReportStart loads the logo, opens the data
' reader and hands it to the report as its DataSource; the report then pulls rows from that reader
' until ReportEnd closes it and disposes the logo pictures. PageHeader1_Format queries the
' configuration table again on every page to lay out and style the header. Detail1_Format restyles
' each printed row from text flags the row itself carries.
Imports Newtonsoft.Json
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Drawing.Printing

Public Class StampaEstrattoContoClientiFornitori
    ''' <summary>
    ''' Holds the query text for the data reader; it is set only in ReportStart.
    ''' </summary>
    Dim sqlString As String
    ''' <summary>
    ''' Shared between ReportStart, which opens it and binds it as DataSource, and ReportEnd, which
    ''' closes it; it has to stay open for the whole run because the report reads its rows from it
    ''' while printing.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader
    ''' <summary>
    ''' Clears and disposes both logo pictures once the run ends, releasing the images loaded in
    ''' ReportStart, and closes the report's reader.
    ''' </summary>
    Private Sub StampaSituazionePagamenti_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        Logo.Image = Nothing
        Logo.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        ' The check covers a run where ReportStart stopped before ExecuteReader assigned the
        ' field.
        If reader IsNot Nothing Then reader.Close()
    End Sub
    ''' <summary>
    ''' Runs once before any section is formatted: it picks the logo picture, opens the data reader
    ''' and builds the subtitle in Riga1.
    ''' </summary>
    Private Sub StampaSituazionePagamenti_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim Comando As New OleDb.OleDbCommand
        ' With Resume Next, a missing or unreadable file at g_FileLogoTmp leaves the picture
        ' empty, and execution goes on to the Visible assignments, so the report still prints
        ' without a logo.
        On Error Resume Next
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' g_LogoFullAzienda chooses which of the two picture controls receives the image; the
        ' other is hidden.
        If g_LogoFullAzienda = True Then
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
        ' Create the DataReader
        Dim MyCommand As New OleDb.OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The reader runs on ConnessioneDBLSollerix, while the page header queries ConnessioneDB.
        reader = MyCommand.ExecuteReader
        Me.DataSource = reader

        ' The date part is added only when Al holds a valid date, and the agent is appended after
        ' it. For example, a valid date D with agent A gives "Situazione al: D - Agente: A", and
        ' agent A alone gives "Agente: A". The empty-text check relies on Riga1 having no designer
        ' text.
        If IsDateCris(F_SituazioneCompletaPagamentiAnagrafiche.Al.Text) = True Then
            Riga1.Text = "Situazione al: " & F_SituazioneCompletaPagamentiAnagrafiche.Al.Text
        End If

        If F_SituazioneCompletaPagamentiAnagrafiche.Agente.Text <> "" Then
            If Riga1.Text = "" Then
                Riga1.Text = "Agente: " & F_SituazioneCompletaPagamentiAnagrafiche.Agente.Text
            Else
                Riga1.Text = Riga1.Text & " - Agente: " & F_SituazioneCompletaPagamentiAnagrafiche.Agente.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for every page header, opening and closing its own reader on ConnessioneDB each time,
    ''' and uses only the first row with indice &gt; 0.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim Comando As New OleDb.OleDbCommand
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Reader.HasRows Then
            Reader.Read()
            ' A value of 0 hides Logo and moves the header texts and line to left 0.1; any other
            ' value shows Logo at left 0.1. LogoFull is not touched here and keeps the visibility
            ' ReportStart gave it.
            If Reader("VisualizzaLogoInStampa") = 0 Then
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
            'Inserisco l'intestazione
            If Reader("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = Reader("RagioneSociale")
                Intestazione_Riga1.Text = Reader("Indirizzo") & " - " & Reader("Cap") & " " & Reader("Comune") & " (" & Reader("Provincia") & ") - " & Reader("Nazione")
                ' g_PIvaConIT adds the "IT" prefix in front of the VAT number.
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & Reader("PIva") & " - C.F. " & Reader("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & Reader("PIva") & " - C.F. " & Reader("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = Reader("Riga1")
                Intestazione_Riga4.Text = Reader("Riga2")
                Intestazione_Riga5.Text = Reader("Riga3")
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
        If Not Reader.HasRows Then Reader.Close() : Exit Sub
        ' The header section is hidden only when the logo, full-logo and header flags are all 0;
        ' the reader is still on the first row read above.
        If Reader("VisualizzaLogoInStampa") = 0 And Reader("LogoFull") = 0 And Reader("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If
        'Dimensione Font e colore Ragione Sociale
        If IsDBNull(Reader("ColoreLineaIntestazioneR")) = False Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(Reader("ColoreLineaIntestazioneR"), Reader("ColoreLineaIntestazioneG"), Reader("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If
        If Reader("VisualizzaIntestazioneInStampa") = 1 Then
            ' Line visibility comes from VisualizzaLineaInStampa through Converti10 only when the
            ' header is shown; otherwise the line stays hidden from the branch above.
            LineaIntestazione.Visible = Converti10(Reader("VisualizzaLineaInStampa"))
        End If
        ' Bold is the starting style, and the four checks below replace it for each 0/1
        ' combination of the italic and bold flags. For example, italic 1 and bold 0 gives Italic.
        ' A flag value outside 0 and 1 matches no check, so the name stays Bold.
        Intestazione_RagioneSociale.Font = New System.Drawing.Font(Reader("FontRagioneSociale").ToString, Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If Reader("RagioneSocialeInCorsivo") = 0 And Reader("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(Reader("FontRagioneSociale").ToString, Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If Reader("RagioneSocialeInCorsivo") = 1 And Reader("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(Reader("FontRagioneSociale").ToString, Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If Reader("RagioneSocialeInCorsivo") = 0 And Reader("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(Reader("FontRagioneSociale").ToString, Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If Reader("RagioneSocialeInCorsivo") = 1 And Reader("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New System.Drawing.Font(Reader("FontRagioneSociale").ToString, Reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(Reader("ColoreRagioneSocialeR"), Reader("ColoreRagioneSocialeG"), Reader("ColoreRagioneSocialeB"))
        'Formattazione riga intestazione
        Intestazione_Riga1.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        If Reader("RigheInCorsivo") = 0 And Reader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If Reader("RigheInCorsivo") = 1 And Reader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If Reader("RigheInCorsivo") = 0 And Reader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If Reader("RigheInCorsivo") = 1 And Reader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(Reader("FontRighe").ToString, Reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        'Aggiunto per avere un colore unico delle righe dell'intestazione
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(Reader("ColoreRigheR"), Reader("ColoreRigheG"), Reader("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(Reader("ColoreRigheR"), Reader("ColoreRigheG"), Reader("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(Reader("ColoreRigheR"), Reader("ColoreRigheG"), Reader("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(Reader("ColoreRigheR"), Reader("ColoreRigheG"), Reader("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(Reader("ColoreRigheR"), Reader("ColoreRigheG"), Reader("ColoreRigheB"))
        ' The reader is closed here only when a configuration row exists; the empty case closes it
        ' earlier.
        Reader.Close()
    End Sub

    ''' <summary>
    ''' Runs for each detail row. A RigaRagioneSociale text of "1" marks the row as a heading: its
    ''' description is 9pt bold and Shape1 is shown. Every other row gets 8pt regular with the shape
    ''' hidden.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        If RigaRagioneSociale.Text = "1" Then
            Descrizione1.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
            Shape1.Visible = True
        Else
            Descrizione1.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            Shape1.Visible = False
        End If
        ' With Colora "si", only Dare and Avere are recoloured, red and green, and Residuo and
        ' Pagato keep whatever colour they last had. Otherwise all four amounts are set.
        If Colora.Text = "si" Then
            Dare.ForeColor = System.Drawing.Color.Red
            Avere.ForeColor = System.Drawing.Color.Green
        Else
            ' A Dare text that is exactly the dash string prints the four amounts in DarkGray; any
            ' other row uses DimGray.
            If Dare.Text = "---------------" Then
                Dare.ForeColor = System.Drawing.Color.DarkGray
                Avere.ForeColor = System.Drawing.Color.DarkGray
                Residuo.ForeColor = System.Drawing.Color.DarkGray
                Pagato.ForeColor = System.Drawing.Color.DarkGray
            Else
                Dare.ForeColor = System.Drawing.Color.DimGray
                Avere.ForeColor = System.Drawing.Color.DimGray
                Residuo.ForeColor = System.Drawing.Color.DimGray
                Pagato.ForeColor = System.Drawing.Color.DimGray
            End If
        End If
    End Sub

    ''' <summary>
    ''' No formatting is applied here, so the page footer prints as laid out in the designer.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format


    End Sub

    ''' <summary>
    ''' GroupHeader2 is left as designed; this handler changes nothing.
    ''' </summary>
    Private Sub GroupHeader2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader2.Format


    End Sub

    ''' <summary>
    ''' GroupHeader1 is left as designed; this handler changes nothing.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format


    End Sub
End Class
