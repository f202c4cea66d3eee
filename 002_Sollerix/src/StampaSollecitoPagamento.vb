' Builds a printed payment reminder as an ActiveReports report. At report start it loads the
' company logo from a temporary file, binds the report to every TabellaStampa row in Indice order,
' and copies the reminder body from the F_SollecitiPagamenti form. When the report header is
' formatted, it reads the first TabellaConfigurazioni row to fill and style the company heading,
' then calls CaricaDestinatario to fill the four recipient lines from TabellaAnagrafiche. When the
' report ends, both logo images are disposed. The logo controls and the reader are shared between
' these handlers and the report engine, which pulls rows from the reader after ReportStart
' returns.
Partial Public Class StampaSollecitoPagamento
    Inherits DataDynamics.ActiveReports.ActiveReport

    Dim sqlString As String

    ''' <summary>
    ''' The reader becomes the report's DataSource, so it has to stay open while the engine reads
    ''' rows. For that reason it is not closed in ReportStart.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader
    ''' <summary>
    ''' Image.FromFile keeps the logo file locked until the image is disposed, so both images are
    ''' released once printing ends. The Nothing checks cover the logo control that stayed empty,
    ''' because ReportStart loads only one of the two.
    ''' </summary>
    Private Sub StampaPrimaNota_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()

        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()

    End Sub

    ''' <summary>
    ''' Looks up one TabellaAnagrafiche row by indice and writes it into the four recipient lines.
    ''' The query runs on the shared ConnessioneDB and overwrites the global g_Comando. Val turns
    ''' the key text into a number, so "12abc" becomes 12 and non-numeric text becomes 0.
    ''' </summary>
    Public Sub CaricaDestinatario()

        Dim CmdDest As New OleDb.OleDbCommand
        Dim L_Reader As OleDb.OleDbDataReader

        ' When all the selected due dates belong to the same registry entry, its index comes from
        ' IndiceAnagraficaTMP. Otherwise the text typed in the IndiceAnagrafica box is used.
        If F_SollecitiPagamenti.LeScadenzeFannoParteDellaStessaAnagrafica = True Then
            g_Comando = "Select * from TabellaAnagrafiche where indice = " & Val(F_SollecitiPagamenti.IndiceAnagraficaTMP)
        Else
            g_Comando = "Select * from TabellaAnagrafiche where indice = " & Val(F_SollecitiPagamenti.IndiceAnagrafica.Text)
        End If

        CmdDest.CommandText = g_Comando
        CmdDest.Connection = ConnessioneDB
        L_Reader = CmdDest.ExecuteReader()

        If L_Reader.HasRows Then
            ' Only the first matching row is read.
            L_Reader.Read()
            DestinatarioRiga1.Text = L_Reader("RagioneSociale").ToString
            DestinatarioRiga2.Text = L_Reader("Indirizzo").ToString
            ' The province is added in parentheses only when it is not blank after trimming. For
            ' example, Cap 20100, Comune Milano and Provincia MI give "20100 Milano (MI)", and a
            ' blank province gives "20100 Milano".
            If Trim(L_Reader("Provincia").ToString) <> "" Then
                DestinatarioRiga3.Text = L_Reader("Cap").ToString & " " & L_Reader("Comune").ToString & " (" & L_Reader("Provincia").ToString & ")"
            Else
                DestinatarioRiga3.Text = L_Reader("Cap").ToString & " " & L_Reader("Comune").ToString
            End If
            DestinatarioRiga4.Text = L_Reader("Stato").ToString
        Else
            ' With no matching row all four lines are emptied, so no text from the layout remains
            ' on the page.
            DestinatarioRiga1.Text = ""
            DestinatarioRiga2.Text = ""
            DestinatarioRiga3.Text = ""
            DestinatarioRiga4.Text = ""
        End If
        ' The reader is closed here so the connection is free for the next command.
        L_Reader.Close()


    End Sub

    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        ' A missing or unreadable logo file must not stop the print, so errors are ignored until
        ' On Error GoTo 0 below. In that case the images simply stay Nothing.
        On Error Resume Next

        ' Clearing both images first means a failed load leaves no image behind.
        LogoFull.Image = Nothing
        Logo.Image = Nothing

        ' g_LogoFullAzienda picks the full-width LogoFull or the smaller Logo, and only the chosen
        ' one is made visible. ReportHeader1_Format later sets Logo.Visible again from the
        ' configuration.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If

        On Error GoTo 0

        ' Every TabellaStampa row, in Indice order, becomes one pass of the detail section.
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        ' For the cloud archive, the query text is passed through TraduciQueryPerSQL before it
        ' runs.
        If g_ArchivioinCloud = True Then
            sqlString = TraduciQueryPerSQL(sqlString)
        End If

        Dim Comm As New OleDb.OleDbCommand(sqlString, ConnessioneDB)


        reader = Comm.ExecuteReader()
        ' From here on the report engine reads rows from this reader.
        Me.DataSource = reader


        ' The body is copied once, at report start. Edits made on screen afterwards do not reach
        ' this print.
        ' Mono's RichTextBox writes the euro sign as \'20AC, which RTF reads as a space and "AC":
        ' it goes to the report as the Windows-1252 byte \'80.
        CorpoRich.RTF = F_SollecitiPagamenti.CorpoDaInviare.Rtf.Replace("\'20AC", "\'80")

    End Sub

    ''' <summary>
    ''' Styles the company heading from the configuration row and then fills the recipient. Every
    ''' column is read from the same open reader, so Reader0 is closed only after the last one is
    ''' used.
    ''' </summary>
    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format

        Dim Cmd1 As New OleDb.OleDbCommand
        Dim Reader0 As OleDb.OleDbDataReader

        ' Only the first row returned with indice above 0 is read.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"

        Cmd1.CommandText = g_Comando
        Cmd1.Connection = ConnessioneDB
        Reader0 = Cmd1.ExecuteReader()

        If Reader0.HasRows Then
            Reader0.Read()

            ' When the logo is hidden, the name, the rule and the five heading lines all move to
            ' the left edge at 0.1, taking the space the logo would use.
            If Reader0("VisualizzaLogoInStampa") = 0 Then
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

            Intestazione_RagioneSociale.Text = Reader0("RagioneSociale")
            ' The address line joins its parts, for example "Via Roma 1 - 20100 Milano (MI) -
            ' Italia". The parentheses and dashes are written even when a part is empty.
            Intestazione_Riga1.Text = Reader0("Indirizzo") & " - " & Reader0("Cap") & " " & Reader0("Comune") & " (" & Reader0("Provincia") & ") - " & Reader0("Nazione")

            ' With g_PIvaConIT set, the VAT number is printed with an IT prefix, for example
            ' "P.Iva IT01234567890".
            If g_PIvaConIT = True Then
                Intestazione_Riga2.Text = "P.Iva IT" & Reader0("PIva") & " - C.F. " & Reader0("CodiceFiscale")
            Else
                Intestazione_Riga2.Text = "P.Iva " & Reader0("PIva") & " - C.F. " & Reader0("CodiceFiscale")
            End If

            Intestazione_Riga3.Text = Reader0("Riga1")
            Intestazione_Riga4.Text = Reader0("Riga2")
            Intestazione_Riga5.Text = Reader0("Riga3")

        ' Only the R column is tested for NULL. When it is NULL, the rule falls back to the colour
        ' with RGB 0, 0, 192.
        If Not IsDBNull(Reader0("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(Reader0("ColoreLineaIntestazioneR"), Reader0("ColoreLineaIntestazioneG"), Reader0("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If

        '---- Rigo Linea Intestaz.
        If Reader0("VisualizzaIntestazioneInStampa") = 1 Then
            ' The rule's visibility is changed only when VisualizzaIntestazioneInStampa is 1;
            ' otherwise it keeps the visibility set in the layout.
            LineaIntestazione.Visible = Converti10(Reader0("VisualizzaLineaInStampa"))
        End If

        ' The name font starts as bold, and each of the four italic/bold flag pairs below replaces
        ' it. For example, italic 1 and bold 0 give Italic. Flag values other than 0 or 1 leave
        ' the bold font in place.
        Intestazione_RagioneSociale.Font = New Font(Reader0("FontRagioneSociale").ToString, Reader0("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

        If Reader0("RagioneSocialeInCorsivo") = 0 And Reader0("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(Reader0("FontRagioneSociale").ToString, Reader0("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If

        If Reader0("RagioneSocialeInCorsivo") = 1 And Reader0("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(Reader0("FontRagioneSociale").ToString, Reader0("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If

        If Reader0("RagioneSocialeInCorsivo") = 0 And Reader0("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(Reader0("FontRagioneSociale").ToString, Reader0("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If

        If Reader0("RagioneSocialeInCorsivo") = 1 And Reader0("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(Reader0("FontRagioneSociale").ToString, Reader0("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(Reader0("ColoreRagioneSocialeR"), Reader0("ColoreRagioneSocialeG"), Reader0("ColoreRagioneSocialeB"))

        ' The five heading lines share one font name and size, starting as Regular. The flag pairs
        ' below then swap in Italic, Bold or both, the same way as for the name.
        Intestazione_Riga1.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

        If Reader0("RigheInCorsivo") = 0 And Reader0("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If

        If Reader0("RigheInCorsivo") = 1 And Reader0("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If

        If Reader0("RigheInCorsivo") = 0 And Reader0("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If

        If Reader0("RigheInCorsivo") = 1 And Reader0("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(Reader0("FontRighe").ToString, Reader0("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        ' All five heading lines get the same colour from the ColoreRighe columns.
        Intestazione_Riga1.ForeColor = Color.FromArgb(Reader0("ColoreRigheR"), Reader0("ColoreRigheG"), Reader0("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = Color.FromArgb(Reader0("ColoreRigheR"), Reader0("ColoreRigheG"), Reader0("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = Color.FromArgb(Reader0("ColoreRigheR"), Reader0("ColoreRigheG"), Reader0("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = Color.FromArgb(Reader0("ColoreRigheR"), Reader0("ColoreRigheG"), Reader0("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = Color.FromArgb(Reader0("ColoreRigheR"), Reader0("ColoreRigheG"), Reader0("ColoreRigheB"))

        End If

        ' Closed before CaricaDestinatario, which runs its own query on the same connection.
        Reader0.Close()

        ' The recipient is filled together with the report header, so it is loaded once per print.
        CaricaDestinatario()

    End Sub


    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub



    ''' <summary>
    ''' Detail rows take their values from the TabellaStampa reader bound in ReportStart, and no
    ''' per-row formatting is done here.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format

    End Sub

    Private Sub GroupHeader1_Format_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

    End Sub
End Class
