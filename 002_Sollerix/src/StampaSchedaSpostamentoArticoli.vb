' Prints the item-movement sheet as an ActiveReports report. When the report starts, it loads the
' company logo from a temporary file and binds the report to the rows of TabellaStampa in Indice
' order. It also shows the movement date typed on the F_SpostamentoArticoli form. When the report
' header is formatted, the first row returned from TabellaConfigurazioni sets whether the logo and
' the company heading appear, and sets their position, fonts and colours. Each detail row
' reformats its quantity, and at report end the logo images and the reader opened at start are
' released, so ReportStart and ReportEnd work as a pair.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class StampaSchedaSpostamentoArticoli

    ''' <summary>
    ''' Holds the data-source query; only ReportStart sets and uses it.
    ''' </summary>
    Private sqlString As String
    ''' <summary>
    ''' Kept as a field because it is the report's DataSource and must stay open while detail rows
    ''' are read; ReportEnd closes it.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Bound to ReportEnd through Handles, whatever its name. It disposes the image loaded in
    ''' ReportStart and both picture controls, then closes the data reader. The Nothing check covers
    ''' a start that failed before the reader was assigned.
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
    ''' <summary>
    ''' Bound to ReportStart through Handles; runs before any section is formatted.
    ''' </summary>
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' A missing or unreadable logo file leaves the image at Nothing instead of stopping the
        ' report.
        On Error Resume Next
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' g_LogoFullAzienda chooses which of the two picture controls receives the same logo file;
        ' the other is hidden so only one is drawn.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' Error trapping is switched back on here, so failures in the query below are raised
        ' normally.
        On Error GoTo 0
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        Dim iCommand As New OleDb.OleDbCommand(sqlString, ConnessioneDBLSollerix)

        ' Detail rows come from ConnessioneDBLSollerix, while the header configuration is read
        ' through ConnessioneDB.
        reader = iCommand.ExecuteReader
        Me.DataSource = reader

        ' The date is copied as text from the form's control, without parsing or formatting.
        Me.Info1.Text = "Data di spostamento: " & F_SpostamentoArticoli.DataRiferimentoSpostamentoArticoli.Text


    End Sub

    ''' <summary>
    ''' Reads the configuration and lays out the heading. The reader is local and closed in Finally,
    ''' apart from the report's own reader.
    ''' </summary>
    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format
        Dim cm As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        ' g_Comando is a shared global; its previous value is overwritten here.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        cm.CommandText = g_Comando
        cm.Connection = ConnessioneDB

        dr = cm.ExecuteReader
        Try
        If dr.HasRows = True Then
            dr.Read()
            ' With the logo off, every heading control moves to left 0.1 to take the logo's place;
            ' with it on, only the logo moves there. This branch touches Logo but never LogoFull.
            If dr("VisualizzaLogoInStampa") = 0 Then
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
            ' Only the value 1 fills the heading text; any other value hides the company name, the
            ' line and all five rows.
            If dr("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = dr("RagioneSociale")
                'Stampo l'intestazione
                Intestazione_Riga1.Text = dr("Indirizzo") & " - " & dr("Cap") & " " & dr("Comune") & " (" & dr("Provincia") & ") - " & dr("Nazione")
                ' With g_PIvaConIT set, "IT" is put right before the VAT number, e.g. PIva 12345
                ' prints as "P.Iva IT12345".
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & dr("PIva") & " - " & "C.F. " & dr("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & dr("PIva") & " - " & "C.F. " & dr("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = dr("Riga1")
                Intestazione_Riga4.Text = dr("Riga2")
                Intestazione_Riga5.Text = dr("Riga3")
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
        ' When no configuration row exists, the remaining styling is skipped; Exit Sub still
        ' passes through Finally, so dr is closed.
        If Not dr.HasRows Then Exit Sub
        ' The whole header band is hidden only when the logo, the full logo and the heading are
        ' all set to 0.
        If dr("VisualizzaLogoInStampa") = 0 And dr("LogoFull") = 0 And dr("VisualizzaIntestazioneInStampa") = 0 Then
            ReportHeader1.Visible = False
        End If

        ' Only the red column is checked for null; when it has a value, green and blue are read as
        ' well. With no value, the line falls back to RGB 0,0,192.
        If Not IsDBNull(dr("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(dr("ColoreLineaIntestazioneR"), dr("ColoreLineaIntestazioneG"), dr("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If
        ' Line visibility comes from VisualizzaLineaInStampa only when the heading is shown;
        ' otherwise the line stays hidden from the earlier branch.
        If dr("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(dr("VisualizzaLineaInStampa"))
        End If

        ' Bold is set first as the default; the four checks below replace it for each 0/1
        ' combination. For example, Corsivo 1 with Grassetto 0 ends as Italic, and values outside
        ' 0/1 keep Bold.
        Intestazione_RagioneSociale.Font = New Font(dr("FontRagioneSociale").ToString, dr("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If dr("RagioneSocialeInCorsivo") = 0 And dr("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(dr("FontRagioneSociale").ToString, dr("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If dr("RagioneSocialeInCorsivo") = 1 And dr("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(dr("FontRagioneSociale").ToString, dr("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If dr("RagioneSocialeInCorsivo") = 0 And dr("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(dr("FontRagioneSociale").ToString, dr("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If dr("RagioneSocialeInCorsivo") = 1 And dr("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(dr("FontRagioneSociale").ToString, dr("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' The company name colour is built from the three RGB columns and is applied even when the
        ' heading is hidden.
        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(dr("ColoreRagioneSocialeR"), dr("ColoreRagioneSocialeG"), dr("ColoreRagioneSocialeB"))

        ' The five rows follow the same pattern as the company name, but their default is Regular
        ' and all rows share one font and size.
        Intestazione_Riga1.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        If dr("RigheInCorsivo") = 0 And dr("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If dr("RigheInCorsivo") = 1 And dr("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If dr("RigheInCorsivo") = 0 And dr("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If dr("RigheInCorsivo") = 1 And dr("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(dr("FontRighe").ToString, dr("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' All five rows get the same colour from the ColoreRighe columns.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(dr("ColoreRigheR"), dr("ColoreRigheG"), dr("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(dr("ColoreRigheR"), dr("ColoreRigheG"), dr("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(dr("ColoreRigheR"), dr("ColoreRigheG"), dr("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(dr("ColoreRigheR"), dr("ColoreRigheG"), dr("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(dr("ColoreRigheR"), dr("ColoreRigheG"), dr("ColoreRigheB"))

        Finally
            ' Runs on every exit path, including Exit Sub and exceptions, so the configuration
            ' reader never stays open.
            dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Empty handler; the page header uses only its designed layout.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        ' The bound text is converted back to a number and printed with g_DecimaliQta decimals.
        ' For example, if ConvertiInNumero yields 3 and g_DecimaliQta is 2, FormatNumber gives
        ' 3.00 with the current culture's separators.
        Qta.Text = FormatNumber(ConvertiInNumero(Qta.Text), g_DecimaliQta)

    End Sub

    ''' <summary>
    ''' Empty handler; the page footer needs no runtime changes.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

End Class
