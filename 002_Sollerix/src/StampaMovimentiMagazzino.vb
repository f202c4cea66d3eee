' Prints the rows of TabellaStampa as a report, with a company heading drawn from the first
' TabellaConfigurazioni row. ReportStart loads the logo from the temporary logo file, opens a
' reader on the ConnessioneDBLSollerix connection and binds it as the data source. That reader
' stays open while the report runs, and ReportEnd closes it and disposes the logo images. Each
' time a page header is formatted, a separate reader on ConnessioneDB sets the heading's text,
' visibility, fonts and colours. Each detail row switches its description between bold and
' regular.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Color

Public Class StampaMovimentiMagazzino
    ''' <summary>
    ''' Holds the query text, which is built and used only in ReportStart.
    ''' </summary>
    Dim sqlString As String

    'ORDINATO PER RIGHEDOCUMENTO - INDICE

    Private Sub StampaMovimentiMagazzino_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Image.FromFile keeps the source file locked until the image is disposed, so disposing
        ' both logos here releases the temporary logo file.
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        ' The guard covers the case where ReportStart never assigned the reader, for example when
        ' the query threw.
        If Me.reader IsNot Nothing Then Me.reader.Close()
    End Sub

    ''' <summary>
    ''' Shared by ReportStart, which opens it, and ReportEnd, which closes it, so it must stay open
    ''' for the whole report run.
    ''' </summary>
    Dim reader As OleDbDataReader

    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' If the logo file is missing or unreadable, the failing FromFile call is skipped, the
        ' image stays Nothing and the report prints without a logo, though the Visible flags below
        ' are still set.
        On Error Resume Next
        LogoFull.Image = Nothing
        Logo.Image = Nothing

        ' The global flag picks which picture control shows the logo, and the other one is hidden.
        If g_LogoFullAzienda = True Then
            Me.LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            Me.LogoFull.Visible = True
            Me.Logo.Visible = False
        Else
            Me.Logo.Image = Image.FromFile(g_FileLogoTmp)
            Me.Logo.Visible = True
            Me.LogoFull.Visible = False
        End If
        ' Restores normal error handling, so a failing query below raises instead of being
        ' silently skipped.
        On Error GoTo 0

        ' Sorting by Indice fixes the order in which the rows print.
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        Dim cmd As New OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The reader stays open as the data source while the report runs and is read through
        ' ConnessioneDBLSollerix, not the settings connection.
        Me.reader = cmd.ExecuteReader
        DataSource = Me.reader
    End Sub

    ''' <summary>
    ''' Runs on every page header, so the configuration is queried once per page. Only the first row
    ''' with indice &gt; 0 is used.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim dataAdapter As New OleDbCommand
        ' This local reader shadows the class field, so closing it in Finally does not touch the
        ' report's data source.
        Dim reader As OleDbDataReader
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"

        dataAdapter.CommandText = g_Comando
        dataAdapter.Connection = ConnessioneDB
        reader = dataAdapter.ExecuteReader
        Try
        ' With no configuration row, the heading keeps its designer defaults, and the exit below
        ' still runs Finally.
        If reader.HasRows Then
            reader.Read()

            ' With the logo turned off, every heading label moves to Left 0.1 to take over the
            ' space the logo occupied.
            If reader("VisualizzaLogoInStampa") = 0 Then
                Me.Logo.Visible = False

                Me.Intestazione_RagioneSociale.Left = 0.1
                Me.LineaIntestazione.Left = 0.1
                Me.Intestazione_Riga1.Left = 0.1
                Me.Intestazione_Riga2.Left = 0.1
                Me.Intestazione_Riga3.Left = 0.1
                Me.Intestazione_Riga4.Left = 0.1
                Me.Intestazione_Riga5.Left = 0.1
            Else
                ' Only Logo is repositioned here. LogoFull keeps its designer position.
                Me.Logo.Left = 0.1
                Me.Logo.Visible = True
            End If

            If reader("VisualizzaIntestazioneInStampa") = 1 Then
                Me.Intestazione_RagioneSociale.Text = reader("RagioneSociale")
                ' The address prints as "Indirizzo - Cap Comune (Provincia) - Nazione", for
                ' example "Via Roma 1 - 00100 Roma (RM) - Italia".
                Me.Intestazione_Riga1.Text = reader("Indirizzo") & " - " & reader("Cap") & " " & reader("Comune") & " (" & reader("Provincia") & ") - " & reader("Nazione")
                ' The global setting decides whether the VAT number gets the "IT" prefix.
                If g_PIvaConIT = True Then
                    Me.Intestazione_Riga2.Text = "P.Iva IT" & reader("PIva") & " - C.F. " & reader("CodiceFiscale")
                Else
                    Me.Intestazione_Riga2.Text = "P.Iva " & reader("PIva") & " - C.F. " & reader("CodiceFiscale")
                End If
                ' ToString turns a DBNull field into an empty string, so a missing extra line
                ' prints blank.
                Me.Intestazione_Riga3.Text = reader("Riga1").ToString
                Me.Intestazione_Riga4.Text = reader("Riga2").ToString
                Me.Intestazione_Riga5.Text = reader("Riga3").ToString
            Else
                Me.Intestazione_RagioneSociale.Visible = False
                Me.LineaIntestazione.Visible = False
                Me.Intestazione_Riga1.Visible = False
                Me.Intestazione_Riga2.Visible = False
                Me.Intestazione_Riga3.Visible = False
                Me.Intestazione_Riga4.Visible = False
                Me.Intestazione_Riga5.Visible = False
            End If

        End If
        If Not reader.HasRows Then Exit Sub
        ' The header section is hidden only when the logo, the full logo and the heading are all
        ' switched off.
        If reader("VisualizzaLogoInStampa") = 0 And reader("LogoFull") = 0 And reader("VisualizzaIntestazioneInStampa") = 0 Then
            Me.PageHeader1.Visible = False
        End If

        ' Only the red component is tested for DBNull. When it is null, the default colour (0, 0,
        ' 192) is used.
        If Not IsDBNull(reader("ColoreLineaIntestazioneR")) Then
            Me.LineaIntestazione.LineColor = Color.FromArgb(reader("ColoreLineaIntestazioneR"), reader("ColoreLineaIntestazioneG"), reader("ColoreLineaIntestazioneB"))
        Else
            Me.LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If

        If reader("VisualizzaIntestazioneInStampa") = 1 Then
            ' The separator line's visibility is taken from the configuration only when the
            ' heading is shown. Otherwise it was already hidden above.
            Me.LineaIntestazione.Visible = Converti10(reader("VisualizzaLineaInStampa"))
        End If

        ' The font starts as Bold, and the four checks below override it for each 0/1 combination
        ' of the italic and bold flags. For example, italic=1 and bold=1 gives Bold Or Italic. A
        ' flag holding any other value leaves this Bold default in place.
        Me.Intestazione_RagioneSociale.Font = New Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

        If reader("RagioneSocialeInCorsivo") = 0 And reader("RagioneSocialeGrassetto") = 0 Then
            Me.Intestazione_RagioneSociale.Font = New Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If reader("RagioneSocialeInCorsivo") = 1 And reader("RagioneSocialeGrassetto") = 0 Then
            Me.Intestazione_RagioneSociale.Font = New Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If

        If reader("RagioneSocialeInCorsivo") = 0 And reader("RagioneSocialeGrassetto") = 1 Then
            Me.Intestazione_RagioneSociale.Font = New Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If reader("RagioneSocialeInCorsivo") = 1 And reader("RagioneSocialeGrassetto") = 1 Then
            Me.Intestazione_RagioneSociale.Font = New Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' Color.FromArgb throws when a component lies outside 0–255. If that happens, Finally
        ' still closes the reader.
        Me.Intestazione_RagioneSociale.ForeColor = Color.FromArgb(reader("ColoreRagioneSocialeR"), reader("ColoreRagioneSocialeG"), reader("ColoreRagioneSocialeB"))

        ' The five heading lines follow the same pattern as the company name, but default to
        ' Regular before the italic and bold flags are checked.
        Me.Intestazione_Riga1.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga2.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga3.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga4.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga5.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        If reader("RigheInCorsivo") = 0 And reader("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga2.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga3.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga4.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga5.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If reader("RigheInCorsivo") = 1 And reader("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If reader("RigheInCorsivo") = 0 And reader("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga2.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga3.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga4.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga5.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If reader("RigheInCorsivo") = 1 And reader("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' All five heading lines share one RGB colour from the configuration row.
        Me.Intestazione_Riga1.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Me.Intestazione_Riga2.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Me.Intestazione_Riga3.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Me.Intestazione_Riga4.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Me.Intestazione_Riga5.ForeColor = Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
        Finally
        ' Closing the reader here, on every exit path, frees ConnessioneDB for the next page
        ' header's query.
        reader.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Runs for each data row. A txtGrassetto1 value of exactly "1" makes the description bold, and
    ''' any other value, including empty, makes it regular. New Font(font, style) keeps the existing
    ''' family and size.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        If Me.txtGrassetto1.Text = "1" Then
            Me.txtDescrizione1.Font = New Font(Me.txtDescrizione1.Font, FontStyle.Bold)
        Else
            Me.txtDescrizione1.Font = New Font(Me.txtDescrizione1.Font, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' The page footer keeps its designer layout, and nothing is changed when it is formatted.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

End Class
