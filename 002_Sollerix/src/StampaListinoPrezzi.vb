''' <summary>
''' Prints a price list from the TabellaStampa table, laid out with company details taken from
''' TabellaConfigurazioni. ReportStart loads the logo, opens a reader over the print rows and binds
''' it as the data source. The report header's Format handler then styles the logo and heading from
''' the first configuration row. Each detail row reformats its price, and ReportEnd releases the
''' images and closes the reader. The reader field is the state the handlers share: it is opened at
''' start and must stay open until the report ends, because the report keeps pulling rows from it.
''' </summary>
Public Class StampaListinoPrezzi

    ''' <summary>
    ''' Holds the query text for the print rows; only ReportStart sets and uses it.
    ''' </summary>
    Private sqlString As String
    ''' <summary>
    ''' Kept as a field rather than a local because the report reads rows from it after ReportStart
    ''' returns; ReportEnd is the only place it is closed.
    ''' </summary>
    Private reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Runs after the last page. Image.FromFile keeps the source file locked until the Image is
    ''' disposed, so disposing both pictures frees g_FileLogoTmp for the next print or for
    ''' replacement.
    ''' </summary>
    Private Sub StampaListinoPrezzi_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        'REM per liberare le risorse di logo
        If Me.Logo.Image IsNot Nothing Then Me.Logo.Image.Dispose()
        Me.Logo.Image = Nothing
        Me.Logo.Dispose()

        If Me.LogoFull.Image IsNot Nothing Then Me.LogoFull.Image.Dispose()
        Me.LogoFull.Image = Nothing
        Me.LogoFull.Dispose()
        'REM fine
        If reader IsNot Nothing Then reader.Close()

    End Sub

    Private Sub StampaListinoPrezzi_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        'linea che seguono servono per vedere se è presente il logo
        On Error Resume Next
        ' Clearing both pictures first means a failed load below leaves them empty rather than
        ' holding a previous image.
        Me.LogoFull.Image = Nothing
        Me.Logo.Image = Nothing


        ' g_LogoFullAzienda decides which picture box receives the logo file; the other box is
        ' hidden, so only one logo is ever shown from this branch.
        If g_LogoFullAzienda = True Then
            Me.LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            Me.LogoFull.Visible = True
            Me.Logo.Visible = False

        Else
            Me.Logo.Image = Image.FromFile(g_FileLogoTmp)
            Me.Logo.Visible = True
            Me.LogoFull.Visible = False

        End If
        ' Restores normal error handling. With On Error Resume Next still active, a failed query
        ' would go unnoticed and the report would have no data source.
        On Error GoTo 0
        ' The ORDER BY on Indice is what fixes the printed order of the rows; without it the order
        ' is whatever the database returns.
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        ' The print table is read through ConnessioneDBLSollerix, while the configuration in the
        ' header uses ConnessioneDB.
        Dim comm As New OleDb.OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' An OleDbConnection allows only one open data reader at a time, so no other command can
        ' run on ConnessioneDBLSollerix until ReportEnd closes this one.
        reader = comm.ExecuteReader

        ' The report reads the reader forward-only, one record per detail band, which fills the
        ' bound fields such as Prezzo before Detail1_Format runs.
        Me.DataSource = reader

        ' Prints only the date part of the current time, in the system's short date format.
        Info1.Text = "Data di stampa: " & FormatDateTime(Now.Date, DateFormat.ShortDate)
        Info2.Text = "Magazzino: " & F_Magazzino.Magazzino.Text
        ' Contains is case-sensitive, so only the exact substring "i.i." in the selected price
        ' type switches the column label.
        If F_Magazzino.ComboPrezzo.Text.Contains("i.i.") Then
            LabelPrezzo.Text = "Prezzo (i.i.)"
        Else
            LabelPrezzo.Text = "Prezzo"
        End If

    End Sub

    ''' <summary>
    ''' Only the first row returned by the configuration query is read. If the query returns no
    ''' rows, every setting below is skipped and the designer's layout stays as it is.
    ''' </summary>
    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format

        Dim cmd As New OleDb.OleDbCommand
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        Dim ReaderConfig As OleDb.OleDbDataReader = cmd.ExecuteReader
        If ReaderConfig.HasRows Then
            'Running the migration to ADO.NET 2.0
            ReaderConfig.Read()
            If ReaderConfig.Item("VisualizzaLogoInStampa") = 0 Then
                'Running the migration to ADO.NET 2.0
                Me.Logo.Visible = False
                ' With the logo hidden, the heading controls are moved to the left edge so they
                ' take its place. When the logo is shown, only Logo is positioned; LogoFull is not
                ' touched here.
                Me.Intestazione_RagioneSociale.Left = 0.1
                Me.LineaIntestazione.Left = 0.1
                Me.Intestazione_Riga1.Left = 0.1
                Me.Intestazione_Riga2.Left = 0.1
                Me.Intestazione_Riga3.Left = 0.1
                Me.Intestazione_Riga4.Left = 0.1
                Me.Intestazione_Riga5.Left = 0.1

            Else
                Me.Logo.Left = 0.1
                Me.Logo.Visible = True
            End If
            'Running the migration to ADO.NET 2.0
            If ReaderConfig.Item("VisualizzaIntestazioneInStampa") = 1 Then
                ' Riga1 is built as "Indirizzo - Cap Comune (Provincia) - Nazione". For example,
                ' Via Roma 1, 00100, Roma, RM, Italia gives "Via Roma 1 - 00100 Roma (RM) -
                ' Italia".
                Me.Intestazione_RagioneSociale.Text = ReaderConfig.Item("RagioneSociale")
                Me.Intestazione_Riga1.Text = ReaderConfig.Item("Indirizzo") & " - " & ReaderConfig.Item("Cap") & " " & ReaderConfig.Item("Comune") & " (" & ReaderConfig.Item("Provincia") & ") - " & ReaderConfig.Item("Nazione")
                ' The IT prefix is joined directly to the number. For example, a PIva of
                ' 01234567890 prints as "P.Iva IT01234567890 - C.F. " followed by the fiscal code.
                If g_PIvaConIT = True Then
                    Me.Intestazione_Riga2.Text = "P.Iva IT" & ReaderConfig.Item("PIva") & " - C.F. " & ReaderConfig.Item("CodiceFiscale")
                Else
                    Me.Intestazione_Riga2.Text = "P.Iva " & ReaderConfig.Item("PIva") & " - C.F. " & ReaderConfig.Item("CodiceFiscale")
                End If
                Me.Intestazione_Riga3.Text = ReaderConfig.Item("Riga1")
                Me.Intestazione_Riga4.Text = ReaderConfig.Item("Riga2")
                Me.Intestazione_Riga5.Text = ReaderConfig.Item("Riga3")

            Else
                ' Every heading control and the line are hidden together, so the line-visibility
                ' setting further down applies only when the heading is shown.
                Me.Intestazione_RagioneSociale.Visible = False
                Me.LineaIntestazione.Visible = False
                Me.Intestazione_Riga1.Visible = False
                Me.Intestazione_Riga2.Visible = False
                Me.Intestazione_Riga3.Visible = False
                Me.Intestazione_Riga4.Visible = False
                Me.Intestazione_Riga5.Visible = False

            End If

        ' The whole header band is dropped only when all three flags are 0. VB's And evaluates
        ' every operand, so all three columns are read in every case.
        If ReaderConfig.Item("VisualizzaLogoInStampa") = 0 And ReaderConfig.Item("LogoFull") = 0 And ReaderConfig.Item("VisualizzaIntestazioneInStampa") = 0 Then
            Me.ReportHeader1.Visible = False
        End If

        ' Only the R component is tested for DBNull; when R is null the line falls back to a fixed
        ' blue (0, 0, 192). Color.FromArgb throws if any component is outside 0–255.
        If Not IsDBNull(ReaderConfig.Item("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(ReaderConfig.Item("ColoreLineaIntestazioneR"), ReaderConfig.Item("ColoreLineaIntestazioneG"), ReaderConfig.Item("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If
        ' The line's visibility comes from VisualizzaLineaInStampa only while the heading is
        ' shown; otherwise it keeps the hidden state set in the Else branch above.
        If ReaderConfig.Item("VisualizzaIntestazioneInStampa") = 1 Then
            Me.LineaIntestazione.Visible = Converti10(ReaderConfig.Item("VisualizzaLineaInStampa"))
        End If
        ' Bold is set first as the default. The four checks below then override it for each 0/1
        ' combination of italic and bold; for example, italic 1 and bold 0 gives Italic. A flag
        ' value other than 0 or 1 leaves the bold default in place.
        Me.Intestazione_RagioneSociale.Font = New Font(ReaderConfig.Item("FontRagioneSociale").ToString, ReaderConfig.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If ReaderConfig.Item("RagioneSocialeInCorsivo") = 0 And ReaderConfig.Item("RagioneSocialeGrassetto") = 0 Then
            Me.Intestazione_RagioneSociale.Font = New Font(ReaderConfig.Item("FontRagioneSociale").ToString, ReaderConfig.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If ReaderConfig.Item("RagioneSocialeInCorsivo") = 1 And ReaderConfig.Item("RagioneSocialeGrassetto") = 0 Then
            Me.Intestazione_RagioneSociale.Font = New Font(ReaderConfig.Item("FontRagioneSociale").ToString, ReaderConfig.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If ReaderConfig.Item("RagioneSocialeInCorsivo") = 0 And ReaderConfig.Item("RagioneSocialeGrassetto") = 1 Then
            Me.Intestazione_RagioneSociale.Font = New Font(ReaderConfig.Item("FontRagioneSociale").ToString, ReaderConfig.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If ReaderConfig.Item("RagioneSocialeInCorsivo") = 1 And ReaderConfig.Item("RagioneSocialeGrassetto") = 1 Then
            Me.Intestazione_RagioneSociale.Font = New Font(ReaderConfig.Item("FontRagioneSociale").ToString, ReaderConfig.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        Me.Intestazione_RagioneSociale.ForeColor = Color.FromArgb(ReaderConfig.Item("ColoreRagioneSocialeR"), ReaderConfig.Item("ColoreRagioneSocialeG"), ReaderConfig.Item("ColoreRagioneSocialeB"))
        ' The five heading rows share one font name and size. They start as Regular, and the flag
        ' checks below then replace the style for all five rows at once.
        Me.Intestazione_Riga1.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga2.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga3.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga4.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga5.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        If ReaderConfig.Item("RigheInCorsivo") = 0 And ReaderConfig.Item("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga2.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga3.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga4.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga5.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If ReaderConfig.Item("RigheInCorsivo") = 1 And ReaderConfig.Item("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If ReaderConfig.Item("RigheInCorsivo") = 0 And ReaderConfig.Item("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga2.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga3.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga4.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga5.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If ReaderConfig.Item("RigheInCorsivo") = 1 And ReaderConfig.Item("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(ReaderConfig.Item("FontRighe").ToString, ReaderConfig.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        ' All five rows take the same colour; as with FromArgb above, a component outside 0–255
        ' throws.
        Me.Intestazione_Riga1.ForeColor = Color.FromArgb(ReaderConfig.Item("ColoreRigheR"), ReaderConfig.Item("ColoreRigheG"), ReaderConfig.Item("ColoreRigheB"))
        Me.Intestazione_Riga2.ForeColor = Color.FromArgb(ReaderConfig.Item("ColoreRigheR"), ReaderConfig.Item("ColoreRigheG"), ReaderConfig.Item("ColoreRigheB"))
        Me.Intestazione_Riga3.ForeColor = Color.FromArgb(ReaderConfig.Item("ColoreRigheR"), ReaderConfig.Item("ColoreRigheG"), ReaderConfig.Item("ColoreRigheB"))
        Me.Intestazione_Riga4.ForeColor = Color.FromArgb(ReaderConfig.Item("ColoreRigheR"), ReaderConfig.Item("ColoreRigheG"), ReaderConfig.Item("ColoreRigheB"))
        Me.Intestazione_Riga5.ForeColor = Color.FromArgb(ReaderConfig.Item("ColoreRigheR"), ReaderConfig.Item("ColoreRigheG"), ReaderConfig.Item("ColoreRigheB"))
        End If
        ' Closing here frees ConnessioneDB for other commands, because only one reader can be open
        ' on it at a time.
        ReaderConfig.Close()

    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    ''' <summary>
    ''' Reformats the bound price for each row. Text is converted with ConvertiInNumero and printed
    ''' with g_DecimaliPrezzo decimals in the current culture's separators; for example, 12.5 with 2
    ''' decimals prints as 12.50. A value that converts to 0 prints as blank, and empty text is left
    ''' untouched.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        Dim ValoreDaFormattare As Double
        If Prezzo.Text <> "" Then
            ValoreDaFormattare = ConvertiInNumero(Prezzo.Text)
            If ValoreDaFormattare <> 0 Then
                Prezzo.Text = FormatNumber(ValoreDaFormattare, g_DecimaliPrezzo)
            Else
                Me.Prezzo.Text = ""
            End If
        End If
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

End Class
