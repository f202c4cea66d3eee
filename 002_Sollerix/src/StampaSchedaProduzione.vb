''' <summary>
''' Prints a production sheet by combining the values on the open production-sheet form with rows
''' read from the database. At report start it loads the logo from a temporary file and opens a
''' reader over the sheet and its component rows. It binds that reader as the data source and copies
''' header values from the form. The page header reads the first configuration row to place, show or
''' hide the logo and company heading and to set their fonts and colors. Each detail row reformats
''' its quantities and lot text, and at report end the logo images and the shared reader are
''' released.
''' </summary>
Public Class StampaSchedaProduzione

    Private sqlString As String
    ''' <summary>
    ''' Opened in ReportStart and bound as the report data source, so it must stay open while the
    ''' detail rows are read; ReportEnd is where it gets closed.
    ''' </summary>
    Private reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Disposing the images releases the logo file. Image.FromFile keeps its source file locked
    ''' until the image is disposed. The reader check covers a run in which ReportStart failed
    ''' before ExecuteReader, leaving the field Nothing.
    ''' </summary>
    Private Sub StampaSchedaProduzione_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
        If reader IsNot Nothing Then reader.Close()
    End Sub

    ''' <summary>
    ''' Runs once before any record is read: it prepares the data source and the texts that come
    ''' from the form rather than from the query.
    ''' </summary>
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

        On Error Resume Next

        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' Only one of the two picture controls receives the image, chosen by g_LogoFullAzienda,
        ' and the other is hidden.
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
        sqlString = "Select * FROM TabellaSchedaProduzione, TabellaAssociataSchedaProduzione, TabellaConfigurazioni "
        ' Val turns the form's index text into a number, so "12" filters on 12 and text with no
        ' leading digits filters on 0. The same value selects the sheet row and its associated
        ' component rows.
        sqlString = sqlString & " Where TabellaSchedaProduzione.Indice = " & Val(F_SchedaProduzione.Indice.Text)
        sqlString = sqlString & " and TabellaAssociataSchedaProduzione.IndiceAssociatoSchedaProduzione = " & Val(F_SchedaProduzione.Indice.Text)
        ' Component rows come out in the order of the associated table's Indice.
        sqlString = sqlString & " ORDER BY TabellaAssociataSchedaProduzione.Indice "

        ' ConnessioneDB must already be open here. The reader is kept in the field instead of a
        ' local so ReportEnd can close it.
        Dim cmd As New OleDb.OleDbCommand(sqlString, ConnessioneDB)
        reader = cmd.ExecuteReader

        Me.DataSource = reader

        ' The group footer is shown only when the form's notes box holds text.
        If F_SchedaProduzione.Annotazioni.Text <> "" Then
            Me.GroupFooter1.Visible = True
        Else
            Me.GroupFooter1.Visible = False
        End If

        ArticoloDaProdurre1.Text = F_SchedaProduzione.DataRiferimento.Text
        ArticoloDaProdurre2.Text = F_SchedaProduzione.CodiceArticoloDaProdurre.Text & "  -  " & F_SchedaProduzione.DescrizioneArticoloDaProdurre.Text
        ' The quantity text is parsed with ConvertiInNumero and printed with g_DecimaliQta
        ' decimals; with two decimals, 5 prints as 5 followed by two zero decimals.
        ArticoloDaProdurre3.Text = FormatNumber(ConvertiInNumero(F_SchedaProduzione.QuantitaArticoloDaProdurre.Text), g_DecimaliQta)

        Label13.Text = " n° " & F_SchedaProduzione.NumeroSchedaProduzione.Text & " del " & F_SchedaProduzione.DataSchedaProduzione.Text
        Magazzino.Text = "(" & F_SchedaProduzione.CodiceMagazzino.Text & ") " & F_SchedaProduzione.Magazzino.Text

        ' The lot label is built in two steps. If only an expiry is filled, " - Scad.: …" is
        ' appended to whatever Lotto already holds.
        If F_SchedaProduzione.NumeroLotto.Text <> "" Then
            Lotto.Text = "Lotto: " & F_SchedaProduzione.NumeroLotto.Text
        End If

        If F_SchedaProduzione.ScadenzaLotto.Text <> "" Then
            Lotto.Text = Lotto.Text & " - Scad.: " & F_SchedaProduzione.ScadenzaLotto.Text
        End If

    End Sub

    ''' <summary>
    ''' Runs each time the page header is formatted. It opens its own reader on the shared
    ''' connection and uses only the first configuration row with indice &gt; 0.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim RsStampe As OleDb.OleDbDataReader

        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        RsStampe = Cmd.ExecuteReader()

        ' With no configuration row the header keeps its designed layout and texts.
        If RsStampe.HasRows = False Then
            RsStampe.Close()
            Exit Sub
        End If

        If RsStampe.HasRows = True Then

            RsStampe.Read()

            ' A value of 0 hides the logo and moves the heading texts and line to Left 0.1, into
            ' the space the logo used.
            If RsStampe("VisualizzaLogoInStampa") = 0 Then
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

            ' A value of 1 fills the heading from the company fields; any other value hides all
            ' heading texts and the line.
            If RsStampe("VisualizzaIntestazioneInStampa") = 1 Then

                Intestazione_RagioneSociale.Text = RsStampe("RagioneSociale")
                Intestazione_Riga1.Text = RsStampe("Indirizzo") & " - " & RsStampe("Cap") & " " & RsStampe("Comune") & " (" & RsStampe("Provincia") & ") - " & RsStampe("Nazione")

                ' g_PIvaConIT decides whether the VAT number is printed with the IT prefix.
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & RsStampe("PIva") & " - C.F. " & RsStampe("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & RsStampe("PIva") & " - C.F. " & RsStampe("CodiceFiscale")
                End If

                Intestazione_Riga3.Text = RsStampe("Riga1")
                Intestazione_Riga4.Text = RsStampe("Riga2")
                Intestazione_Riga5.Text = RsStampe("Riga3")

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

        ' The whole header is hidden only when the logo, full-logo and heading flags are all 0.
        If RsStampe("VisualizzaLogoInStampa") = 0 And RsStampe("LogoFull") = 0 And RsStampe("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If

        ' Only the R column is tested for null. When R is present, G and B are converted with CInt
        ' as well.
        If Not IsDBNull(RsStampe("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(CInt(RsStampe("ColoreLineaIntestazioneR")), CInt(RsStampe("ColoreLineaIntestazioneG")), CInt(RsStampe("ColoreLineaIntestazioneB")))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192) 'Default Rgb: 0, 0, 192
        End If

        ' Line visibility comes from the stored flag only when the heading is shown; otherwise it
        ' stays hidden from the branch above.
        If RsStampe("VisualizzaIntestazioneInStampa") = 1 Then
            LineaIntestazione.Visible = Converti10(RsStampe("VisualizzaLineaInStampa"))
        End If

        ' Bold is the starting style. The four checks below replace it for each italic/bold
        ' combination of 0 and 1, so italic=1 with bold=0 ends as Italic. Flag values other than 0
        ' or 1 leave it Bold.
        Intestazione_RagioneSociale.Font = New Drawing.Font(RsStampe("FontRagioneSociale").ToString, RsStampe("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Bold)

        If RsStampe("RagioneSocialeInCorsivo") = 0 And RsStampe("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Drawing.Font(RsStampe("FontRagioneSociale").ToString, RsStampe("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Regular)
        End If

        If RsStampe("RagioneSocialeInCorsivo") = 1 And RsStampe("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Drawing.Font(RsStampe("FontRagioneSociale").ToString, RsStampe("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Italic)
        End If

        If RsStampe("RagioneSocialeInCorsivo") = 0 And RsStampe("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Drawing.Font(RsStampe("FontRagioneSociale").ToString, RsStampe("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Bold)
        End If

        If RsStampe("RagioneSocialeInCorsivo") = 1 And RsStampe("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Drawing.Font(RsStampe("FontRagioneSociale").ToString, RsStampe("DimensioneCarattereRagioneSocialeInStampa"), Drawing.FontStyle.Italic Or Drawing.FontStyle.Bold)
        End If

        ' The company name color is built from three separate RGB columns.
        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(CInt(RsStampe("ColoreRagioneSocialeR")), CInt(RsStampe("ColoreRagioneSocialeG")), CInt(RsStampe("ColoreRagioneSocialeB")))

        ' Regular is the starting style for the five address lines. The four checks below replace
        ' it according to the italic and bold flags, so a flag outside 0/1 leaves them Regular.
        Intestazione_Riga1.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        Intestazione_Riga2.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        Intestazione_Riga3.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        Intestazione_Riga4.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        Intestazione_Riga5.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)

        If RsStampe("RigheInCorsivo") = 0 And RsStampe("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
            Intestazione_Riga2.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
            Intestazione_Riga3.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
            Intestazione_Riga4.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
            Intestazione_Riga5.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Regular)
        End If

        If RsStampe("RigheInCorsivo") = 1 And RsStampe("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Italic)
        End If

        If RsStampe("RigheInCorsivo") = 0 And RsStampe("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
            Intestazione_Riga2.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
            Intestazione_Riga3.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
            Intestazione_Riga4.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
            Intestazione_Riga5.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold)
        End If

        If RsStampe("RigheInCorsivo") = 1 And RsStampe("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New Drawing.Font(RsStampe("FontRighe").ToString, RsStampe("DimensioneCarattereRigheInStampa"), Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
        End If

        ' All five address lines share one color from the ColoreRighe columns.
        Intestazione_Riga1.ForeColor = Color.FromArgb(CInt(RsStampe("ColoreRigheR")), CInt(RsStampe("ColoreRigheG")), CInt(RsStampe("ColoreRigheB")))
        Intestazione_Riga2.ForeColor = Color.FromArgb(CInt(RsStampe("ColoreRigheR")), CInt(RsStampe("ColoreRigheG")), CInt(RsStampe("ColoreRigheB")))
        Intestazione_Riga3.ForeColor = Color.FromArgb(CInt(RsStampe("ColoreRigheR")), CInt(RsStampe("ColoreRigheG")), CInt(RsStampe("ColoreRigheB")))
        Intestazione_Riga4.ForeColor = Color.FromArgb(CInt(RsStampe("ColoreRigheR")), CInt(RsStampe("ColoreRigheG")), CInt(RsStampe("ColoreRigheB")))
        Intestazione_Riga5.ForeColor = Color.FromArgb(CInt(RsStampe("ColoreRigheR")), CInt(RsStampe("ColoreRigheG")), CInt(RsStampe("ColoreRigheB")))

        RsStampe.Close()

    End Sub

    ''' <summary>
    ''' Runs for each record before it is printed. The bound text boxes hold the raw field values,
    ''' which are parsed and rewritten with g_DecimaliQta decimals. The tests below parse the
    ''' already formatted text again with ConvertiInNumero.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        QuantitaArticolo.Text = FormatNumber(ConvertiInNumero(QuantitaArticolo.Text), g_DecimaliQta)
        TotaleQuantitaArticolo.Text = FormatNumber(ConvertiInNumero(TotaleQuantitaArticolo.Text), g_DecimaliQta)
        Giacenza.Text = FormatNumber(ConvertiInNumero(Giacenza.Text), g_DecimaliQta)

        ' Rows without an article code show blank cells instead of a formatted zero.
        If ConvertiInNumero(QuantitaArticolo.Text) = 0 And CodiceArticolo.Text = "" Then
            QuantitaArticolo.Text = ""
        End If

        If ConvertiInNumero(TotaleQuantitaArticolo.Text) = 0 And CodiceArticolo.Text = "" Then
            TotaleQuantitaArticolo.Text = ""
        End If

        If ConvertiInNumero(Giacenza.Text) = 0 And CodiceArticolo.Text = "" Then
            Giacenza.Text = ""
        End If

        ' Highlights a shortage: a total of 10 against a stock of 4 prints the total in firebrick,
        ' and a total of 4 against 10 prints it in black.
        If ConvertiInNumero(TotaleQuantitaArticolo.Text) > ConvertiInNumero(Giacenza.Text) Then
            TotaleQuantitaArticolo.ForeColor = Color.Firebrick
        Else
            TotaleQuantitaArticolo.ForeColor = Color.Black
        End If

        ' A lot number adds a second line to the row, so the height goes from 0.2 to 0.4 to fit
        ' it. Without a lot, the row returns to single height.
        If NumeroLottoOK.Text <> "" Then
            DescrizioneLotto.Text = " » Lotto: " & NumeroLottoOK.Text
            ' The expiry is appended only when its text parses as a date, and it is then printed
            ' in short date format.
            If IsDate(ScadenzaLottoOK.Text) Then
                DescrizioneLotto.Text = DescrizioneLotto.Text & "  -  " & "Scad.: " & FormatDateTime(ScadenzaLottoOK.Text, DateFormat.ShortDate)
            End If
            DescrizioneLotto.Visible = True
            Detail1.Height = 0.4
        Else
            DescrizioneLotto.Visible = False
            Detail1.Height = 0.2
        End If

    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

End Class
