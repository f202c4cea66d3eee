' Prints a list of rows read from TabellaStampa, with a company header styled from the first row
' of TabellaConfigurazioni. ReportStart loads the logo image from g_FileLogoTmp into either Logo
' or LogoFull. It then opens the reader field and binds it as the report's DataSource.
' PageHeader1_Format queries the configuration again each time the header is formatted, and
' Detail1_Format sets bold text row by row. ReportEnd must run last: it disposes the images and
' closes the reader that ReportStart left open.
Imports System.Data.OleDb

Public Class StampaMovimentiMagazzinoO
    ' Una riproduzione informale di un report viene visualizzata nell'anteprima statica e modificabile
    ' fino a quando non viene assegnato a Reporting Engine per l'anteprima. Il seguente gestore
    ' di eventi viene chiamato subito prima della visualizzazione dell'anteprima. Viene utilizzato 
    ' per la creazione dinamica del report.
    Dim sqlString As String
    ''' <summary>
    ''' Kept as a field because it stays open as the DataSource while detail rows are rendered, and
    ''' ReportEnd needs it to close it.
    ''' </summary>
    Dim reader As OleDbDataReader
    '
    Private Sub StampaMovimentiMagazzino_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        ' The reader is still Nothing if ReportStart failed before ExecuteReader; closing it frees
        ' ConnessioneDBLSollerix for other commands.
        If reader IsNot Nothing Then reader.Close()
    End Sub
    '
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' A missing or unreadable logo file makes FromFile throw; Resume Next skips that statement
        ' and goes on, so the report still prints and the chosen control is made visible with no
        ' image.
        On Error Resume Next
        'CARICO IL LOGO FULL
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' Only one of the two logo controls is shown; g_LogoFullAzienda chooses which one gets the
        ' image.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' Normal error handling is restored here, so a failing query below raises an error instead
        ' of leaving the report without data.
        On Error GoTo 0
        ' Ordering by Indice sets the order in which the detail rows print.
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        Dim ComandoDB As New OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The reader must not be closed here, because the report reads from it while rendering;
        ' ReportEnd closes it.
        reader = ComandoDB.ExecuteReader()
        Me.DataSource = reader
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim Comando As New OleDbCommand()
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB 'Passaggio della connessione
        Dim Lettore As OleDbDataReader 'DATAREADER
        Lettore = Comando.ExecuteReader 'ESECUZIONE DELLA QUERY E POPOLAMENTO DEL DATAREADER
        ' With no configuration row, the header keeps its designer layout and the method returns
        ' after closing the reader.
        If Lettore.HasRows Then
            Lettore.Read()
            ' When the logo is hidden, the header line and the five text lines move to Left 0.1 to
            ' take the space the logo would use; LogoFull is not affected here.
            If Lettore("VisualizzaLogoInStampa") = 0 Then
                Me.Logo.Visible = False
                Me.Intestazione_RagioneSociale.Left = 0.1!
                Me.LineaIntestazione.Left = 0.1!
                Me.Intestazione_Riga1.Left = 0.1!
                Me.Intestazione_Riga2.Left = 0.1!
                Me.Intestazione_Riga3.Left = 0.1!
                Me.Intestazione_Riga4.Left = 0.1!
                Me.Intestazione_Riga5.Left = 0.1!
            Else
                Me.Logo.Left = 0.1!
                Me.Logo.Visible = True
            End If
            ' Only the value 1 fills the header text; any other value hides all the header text
            ' controls and the line.
            If Lettore("VisualizzaIntestazioneInStampa") = 1 Then
                Me.Intestazione_RagioneSociale.Text = Lettore("RagioneSociale")
                Me.Intestazione_Riga1.Text = Lettore("Indirizzo") & " - " & Lettore("Cap") & " " & Lettore("Comune") & " (" & Lettore("Provincia") & ") - " & Lettore("Nazione")
                ' The prefix is joined straight to the number, e.g. PIva 01234567890 prints as
                ' "P.Iva IT01234567890".
                If g_PIvaConIT = True Then
                    Me.Intestazione_Riga2.Text = "P.Iva IT" & Lettore("PIva") & " - C.F. " & Lettore("CodiceFiscale")
                Else
                    Me.Intestazione_Riga2.Text = "P.Iva " & Lettore("PIva") & " - C.F. " & Lettore("CodiceFiscale")
                End If
                Me.Intestazione_Riga3.Text = Lettore("Riga1")
                Me.Intestazione_Riga4.Text = Lettore("Riga2")
                Me.Intestazione_Riga5.Text = Lettore("Riga3")
            Else
                Me.Intestazione_RagioneSociale.Visible = False
                Me.LineaIntestazione.Visible = False
                Me.Intestazione_Riga1.Visible = False
                Me.Intestazione_Riga2.Visible = False
                Me.Intestazione_Riga3.Visible = False
                Me.Intestazione_Riga4.Visible = False
                Me.Intestazione_Riga5.Visible = False
            End If
        Else
            Lettore.Close()
            Exit Sub
        End If
        ' The whole header is hidden only when the logo, the full logo and the heading flags are
        ' all 0.
        If Lettore("VisualizzaLogoInStampa") = 0 And Lettore("LogoFull") = 0 And Lettore("VisualizzaIntestazioneInStampa") = 0 Then
            Me.PageHeader1.Visible = False
        End If
        '
        If Not IsDBNull(Lettore("ColoreLineaIntestazioneR")) Then
            Me.LineaIntestazione.LineColor = Color.FromArgb(Lettore("ColoreLineaIntestazioneR"), Lettore("ColoreLineaIntestazioneG"), Lettore("ColoreLineaIntestazioneB"))
        Else
            Me.LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If
        ' Line visibility from VisualizzaLineaInStampa applies only when the heading is shown;
        ' otherwise the line stays hidden from the branch above.
        If Lettore("VisualizzaIntestazioneInStampa") = 1 Then
            Me.LineaIntestazione.Visible = Converti10(Lettore("VisualizzaLineaInStampa"))
        End If
        '
        Me.Intestazione_RagioneSociale.Font = New Font(Lettore("FontRagioneSociale").ToString, Lettore("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If Lettore("RagioneSocialeInCorsivo") = 0 And Lettore("RagioneSocialeGrassetto") = 0 Then
            Me.Intestazione_RagioneSociale.Font = New Font(Lettore("FontRagioneSociale").ToString, Lettore("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If Lettore("RagioneSocialeInCorsivo") = 1 And Lettore("RagioneSocialeGrassetto") = 0 Then
            Me.Intestazione_RagioneSociale.Font = New Font(Lettore("FontRagioneSociale").ToString, Lettore("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If Lettore("RagioneSocialeInCorsivo") = 0 And Lettore("RagioneSocialeGrassetto") = 1 Then
            Me.Intestazione_RagioneSociale.Font = New Font(Lettore("FontRagioneSociale").ToString, Lettore("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If Lettore("RagioneSocialeInCorsivo") = 1 And Lettore("RagioneSocialeGrassetto") = 1 Then
            Me.Intestazione_RagioneSociale.Font = New Font(Lettore("FontRagioneSociale").ToString, Lettore("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' Company name colour is taken from the separate R, G and B columns; Color.FromArgb needs
        ' each in 0–255.
        Me.Intestazione_RagioneSociale.ForeColor = Color.FromArgb(Lettore("ColoreRagioneSocialeR"), Lettore("ColoreRagioneSocialeG"), Lettore("ColoreRagioneSocialeB"))
        ' Same pattern for the five text lines: Regular is set first, and flag values other than 0
        ' or 1 keep it.
        Me.Intestazione_Riga1.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga2.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga3.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga4.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga5.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        If Lettore("RigheInCorsivo") = 0 And Lettore("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga2.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga3.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga4.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga5.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If Lettore("RigheInCorsivo") = 1 And Lettore("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If Lettore("RigheInCorsivo") = 0 And Lettore("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga2.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga3.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga4.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga5.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If Lettore("RigheInCorsivo") = 1 And Lettore("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(Lettore("FontRighe").ToString, Lettore("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' All five lines share one colour from the ColoreRighe columns.
        Me.Intestazione_Riga1.ForeColor = Color.FromArgb(Lettore("ColoreRigheR"), Lettore("ColoreRigheG"), Lettore("ColoreRigheB"))
        Me.Intestazione_Riga2.ForeColor = Color.FromArgb(Lettore("ColoreRigheR"), Lettore("ColoreRigheG"), Lettore("ColoreRigheB"))
        Me.Intestazione_Riga3.ForeColor = Color.FromArgb(Lettore("ColoreRigheR"), Lettore("ColoreRigheG"), Lettore("ColoreRigheB"))
        Me.Intestazione_Riga4.ForeColor = Color.FromArgb(Lettore("ColoreRigheR"), Lettore("ColoreRigheG"), Lettore("ColoreRigheB"))
        Me.Intestazione_Riga5.ForeColor = Color.FromArgb(Lettore("ColoreRigheR"), Lettore("ColoreRigheG"), Lettore("ColoreRigheB"))
        ' Closing here frees ConnessioneDB before the next page re-runs this query.
        Lettore.Close()
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        If txtGrassetto1.Text = "1" Then
            txtDescrizione1.Font = New Font(txtDescrizione1.Font, FontStyle.Bold)
        Else
            txtDescrizione1.Font = New Font(txtDescrizione1.Font, FontStyle.Regular)
        End If
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
    End Sub

End Class
