' Prints the stored print lines as a report under a company header built from saved settings. At
' report start a logo image is loaded from a file and the print-line rows become the data source.
' Each time the page header is formatted, it reads the first configuration row and sets the
' header's texts, visibility, fonts and colours from it. Each detail row is made bold or regular
' from its own flag. At report end the data reader is closed and the logo images are released.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Printing


Partial Public Class StampaGenericaV

    ''' <summary>
    ''' Holds the print-line query text; it is only used to build the command in ReportStart.
    ''' </summary>
    Dim sqlString As String
    ''' <summary>
    ''' The reader stays open as the report's DataSource for the whole run, so it is closed in
    ''' ReportEnd, not in ReportStart.
    ''' </summary>
    Dim reader As OleDbDataReader
   
    ''' <summary>
    ''' Runs once after the last page is produced, when neither the data rows nor the logo pictures
    ''' are needed any more.
    ''' </summary>
    Private Sub StampaGenericaV_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
        ' Image.FromFile keeps the file open until the image is disposed, so both logo images are
        ' disposed here to release g_FileLogoTmp.
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
    End Sub

    ''' <summary>
    ''' Runs before any section is formatted, so the logo and the data source are ready before the
    ''' first page header and detail row.
    ''' </summary>
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' If the logo file is missing or unreadable, the load fails silently and the picture stays
        ' empty instead of stopping the report.
        On Error Resume Next
        ' Both pictures are cleared first, so after a failed load neither one keeps an older
        ' image.
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' g_LogoFullAzienda picks which picture control gets the logo; the other control is
        ' hidden.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        On Error GoTo 0

        ' Each print line prints once, however many configuration rows there are. Ordering by
        ' Indice keeps the lines in their stored sequence.
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        ' Runs on the shared ConnessioneDB connection; the reader it returns is kept in the reader
        ' field.
        Dim cmd As New OleDbCommand(sqlString, ConnessioneDB)
        reader = cmd.ExecuteReader()
        Me.DataSource = reader
    End Sub

    ''' <summary>
    ''' Runs each time a page header is formatted, so the configuration row is read again for every
    ''' page.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim dbCmd As OleDbCommand = New OleDbCommand
        Dim DBReader As OleDbDataReader

        ' Only rows with indice greater than zero count; just the first of them is read below.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        dbCmd.CommandText = g_Comando
        dbCmd.Connection = ConnessioneDB
        DBReader = dbCmd.ExecuteReader()
        Try

        ' With no configuration row the header keeps its designer texts.
        If DBReader.HasRows Then
            DBReader.Read()


            ' A zero flag hides the logo and moves every header text and the rule to Left 0.1, so
            ' the text takes the logo's place.
            If DBReader("VisualizzaLogoInStampa") = 0 Then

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

            ' Only a flag of exactly 1 fills the header texts; any other value hides them all in
            ' the Else branch.
            If DBReader("VisualizzaIntestazioneInStampa") = 1 Then

                Intestazione_RagioneSociale.Text = DBReader("RagioneSociale")
                ' Builds one address line as "Indirizzo - Cap Comune (Provincia) - Nazione" from
                ' the stored fields.
                Intestazione_Riga1.Text = DBReader("Indirizzo") & " - " & DBReader("Cap") & " " & DBReader("Comune") & " (" & DBReader("Provincia") & ") - " & DBReader("Nazione")
                ' With g_PIvaConIT set, "IT" goes straight before the stored VAT number with no
                ' space; otherwise the number follows "P.Iva " directly.
                If g_PIvaConIT = True Then
                Intestazione_Riga2.Text = "P.Iva IT" & DBReader("PIva") & " - C.F. " & DBReader("CodiceFiscale")
                Else
                Intestazione_Riga2.Text = "P.Iva " & DBReader("PIva") & " - C.F. " & DBReader("CodiceFiscale")
                End If

                Intestazione_Riga3.Text = DBReader("Riga1")
                Intestazione_Riga4.Text = DBReader("Riga2")
                Intestazione_Riga5.Text = DBReader("Riga3")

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
        ' The steps below read more columns from the row, so they are skipped when there is none;
        ' the Finally block still closes the reader.
        If Not DBReader.HasRows Then Exit Sub

        ' The whole header section is hidden only when the logo, full-logo and header flags are
        ' all zero.
        If DBReader("VisualizzaLogoInStampa") = 0 And DBReader("LogoFull") = 0 And DBReader("VisualizzaIntestazioneInStampa") = 0 Then

            PageHeader1.Visible = False

        End If

        ' Only the red column is checked for null; when it has a value, the green and blue columns
        ' are used as they are.
        If Not IsDBNull(DBReader("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(DBReader("ColoreLineaIntestazioneR"), DBReader("ColoreLineaIntestazioneG"), DBReader("ColoreLineaIntestazioneB"))
        Else
            ' With no stored colour, the rule is drawn with red 0, green 0 and blue 192, a dark
            ' blue.
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 0192)
        End If

        ' The rule's visibility follows VisualizzaLineaInStampa only while the header is shown;
        ' otherwise it stays hidden from the branch above.
        If DBReader("VisualizzaIntestazioneInStampa") = 1 Then

            LineaIntestazione.Visible = (Converti10(DBReader("VisualizzaLineaInStampa")))

        End If

        ' Bold is set first as the default; the four checks below replace it for each 0/1
        ' combination. For example, italic 1 and bold 1 give Bold Or Italic, and flag values other
        ' than 0 or 1 leave it bold.
        Intestazione_RagioneSociale.Font = New Font(DBReader("FontRagioneSociale").ToString, DBReader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

        If DBReader("RagioneSocialeInCorsivo") = 0 And DBReader("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(DBReader("FontRagioneSociale").ToString, DBReader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If

        If DBReader("RagioneSocialeInCorsivo") = 1 And DBReader("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(DBReader("FontRagioneSociale").ToString, DBReader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If

        If DBReader("RagioneSocialeInCorsivo") = 0 And DBReader("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(DBReader("FontRagioneSociale").ToString, DBReader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If

        If DBReader("RagioneSocialeInCorsivo") = 1 And DBReader("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(DBReader("FontRagioneSociale").ToString, DBReader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        ' The company name colour is built from three separate red, green and blue columns.
        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(DBReader("ColoreRagioneSocialeR"), DBReader("ColoreRagioneSocialeG"), DBReader("ColoreRagioneSocialeB"))

        ' All five lines start as regular in the shared font and size; the checks below then apply
        ' the italic and bold flags, and flag values other than 0 or 1 leave them regular.
        Intestazione_Riga1.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

        If DBReader("RigheInCorsivo") = 0 And DBReader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

        End If
        If DBReader("RigheInCorsivo") = 1 And DBReader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)

        End If

        If DBReader("RigheInCorsivo") = 0 And DBReader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)

        End If
        If DBReader("RigheInCorsivo") = 1 And DBReader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(DBReader("FontRighe").ToString, DBReader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)

        End If

        ' All five header lines use the same colour, taken from the ColoreRighe columns.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(DBReader("ColoreRigheR"), DBReader("ColoreRigheG"), DBReader("ColoreRigheB"))

        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(DBReader("ColoreRigheR"), DBReader("ColoreRigheG"), DBReader("ColoreRigheB"))

        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(DBReader("ColoreRigheR"), DBReader("ColoreRigheG"), DBReader("ColoreRigheB"))

        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(DBReader("ColoreRigheR"), DBReader("ColoreRigheG"), DBReader("ColoreRigheB"))

        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(DBReader("ColoreRigheR"), DBReader("ColoreRigheG"), DBReader("ColoreRigheB"))

        Finally
        ' Closing the reader here, including after the early Exit Sub, frees the connection for
        ' the next page header.
        DBReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs once for each print-line row, just before it is laid out.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        ' Only the exact text "1" in txtGrassetto1 makes the description bold. The Else branch
        ' sets it back to regular so one bold row does not leave the rows after it bold.
        If txtGrassetto1.Text = "1" Then
            txtDescrizione1.Font = New Font(txtDescrizione1.Font, FontStyle.Bold)
        Else
            txtDescrizione1.Font = New Font(txtDescrizione1.Font, FontStyle.Regular)

        End If
    End Sub

    ''' <summary>
    ''' Nothing is set here, so the footer prints as it is laid out in the designer.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

End Class
