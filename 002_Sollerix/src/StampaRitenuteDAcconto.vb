' Builds the withholding-tax print report: at start it loads the company logo, binds the report to
' the rows of TabellaStampa and copies filters and totals from the F_Ritenute form. For each page,
' PageHeader1_Format reads TabellaConfigurazioni and lays out the company header's logo position,
' text, fonts and colors. For each row, Detail1_Format shows the paid image and sets bold or
' colored text from bound field values. ReportEnd closes the shared reader and disposes the logo
' images. The reader opened in ReportStart stays open for the whole run and is closed only in
' ReportEnd.
Imports System.Data.OleDb

Public Class StampaRitenuteDAcconto

    Dim sqlString As String
    ''' <summary>
    ''' Held at class level because the report pulls its rows from this reader after ReportStart
    ''' returns, so it can only be closed in ReportEnd.
    ''' </summary>
    Dim reader As OleDbDataReader

    Private Sub StampaSituazionePagamenti_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Closes the data reader the report read its rows from, now that every row has been
        ' printed.
        If reader IsNot Nothing Then reader.Close()
        ' Image.FromFile keeps the source file open until the image is disposed, so disposing both
        ' logos releases g_FileLogoTmp once printing ends.
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
    End Sub
    Private Sub StampaSituazionePagamenti_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim comando As New OleDb.OleDbCommand
        '------------------------------------------------------------------------------------
        ' Controlli prima della partenza
        '------------------------------------------------------------------------------------
        On Error Resume Next
        ' Both logo controls are cleared first so that only the one picked below holds an image.
        LogoFull.Image = Nothing
        Logo.Image = Nothing
        ' g_LogoFullAzienda picks the control: True loads the file into LogoFull and hides Logo,
        ' False does the reverse. Under On Error Resume Next a missing or unreadable file leaves
        ' the image empty, but the Visible settings still run.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        End If
        If g_LogoFullAzienda = False Then
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' Restores normal error handling, so failures in the query below raise exceptions.
        On Error GoTo 0


        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        ' The print table is read through ConnessioneDBLSollerix, not the ConnessioneDB used for
        ' the settings in the page header.
        Dim comm As New OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The rows come back in Indice order, and that order is the order the detail lines print
        ' in.
        reader = comm.ExecuteReader

        ' Binding the open reader directly means the report advances it row by row; closing it
        ' before ReportEnd would cut the report short.
        Me.DataSource = reader

        'Gestione del ritorno a capo utilizzando il font Wingdings
        Dim sFont As Font = New Font("Wingdings", 9)

        '----------------------------------------------------------------------------------------
        'Mostro o nascondo le righe Dichiarazione e Periodo:
        If F_Ritenute.Dal.Text <> "" Or F_Ritenute.Al.Text <> "" Or F_Ritenute.Anagrafica.Text <> "" Then
            ' GroupHeader1 is shown when any one of the three filters (from, to,
            ' customer/supplier) is filled in; with none set, both the header and Line1 are
            ' hidden.
            GroupHeader1.Visible = True
        Else
            GroupHeader1.Visible = False
            Line1.Visible = False
        End If
        ' The three tests below are mutually exclusive: both dates give the full range text, only
        ' Dal gives "dal", only Al gives "al". With both empty none matches and Riga1 keeps its
        ' design-time text.
        If F_Ritenute.Dal.Text <> "" And F_Ritenute.Al.Text <> "" Then
            Riga1.Text = "Ritenute documenti dal: " & F_Ritenute.Dal.Text & "  -  al: " & F_Ritenute.Al.Text
        End If
        If F_Ritenute.Dal.Text <> "" And F_Ritenute.Al.Text = "" Then
            Riga1.Text = "Ritenute documenti dal: " & F_Ritenute.Dal.Text
        End If
        If F_Ritenute.Dal.Text = "" And F_Ritenute.Al.Text <> "" Then
            Riga1.Text = "Ritenute documenti al: " & F_Ritenute.Al.Text
        End If
        ' With Anagrafica empty, Riga2 is left unchanged.
        If F_Ritenute.Anagrafica.Text <> "" Then
            Riga2.Text = "Cliente / Fornitore: " & F_Ritenute.Anagrafica.Text
        End If
        '----------------------------------------------------------------------------------------
        TotaleUscita.Text = FormatNumber(ConvertiInNumeroPerDB(F_Ritenute.TotaleUscita.Text), g_DecimaliValuta) & " €"
        ' Each of the six totals is re-parsed from the form's text with ConvertiInNumeroPerDB and
        ' reformatted with g_DecimaliValuta decimals plus a euro sign. For example, with
        ' g_DecimaliValuta set to 2 a total of 1500 is printed with two decimals.
        TotaleUscitaSaldato.Text = FormatNumber(ConvertiInNumeroPerDB(F_Ritenute.TotaleUscitaSaldato.Text), g_DecimaliValuta) & " €"
        TotaleUscitaDaSaldare.Text = FormatNumber(ConvertiInNumeroPerDB(F_Ritenute.TotaleUscitaDaSaldare.Text), g_DecimaliValuta) & " €"
        TotaleIngresso.Text = FormatNumber(ConvertiInNumeroPerDB(F_Ritenute.TotaleIngresso.Text), g_DecimaliValuta) & " €"
        TotaleIngressoSaldato.Text = FormatNumber(ConvertiInNumeroPerDB(F_Ritenute.TotaleIngressoSaldato.Text), g_DecimaliValuta) & " €"
        TotaleIngressoDaSaldare.Text = FormatNumber(ConvertiInNumeroPerDB(F_Ritenute.TotaleIngressoDaSaldare.Text), g_DecimaliValuta) & " €"
        '----------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Runs every time a page header is formatted, so the configuration query below runs once per
    ''' page and the header reflects the current settings.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim Comando As New OleDb.OleDbCommand
        ' Overwrites the shared g_Comando string as a side effect.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim lettura As OleDbDataReader = Comando.ExecuteReader
        '----------------------------------------------------------------------------------
        ' Gestione dell'Intestazione SOLO se il campo VisualizzaIntestazioneInStampa è "1"
        '----------------------------------------------------------------------------------
        If lettura.HasRows Then
            ' Only the first configuration row is used. If the query returns no rows, the whole
            ' block is skipped and the header keeps its design-time layout.
            lettura.Read()
            '--------------------------------------------------------------------------------------------
            ' Gestione della presenza e grandezza del logo (sia nella minima che nella completa):
            '--------------------------------------------------------------------------------------------
            If lettura("VisualizzaLogoInStampa") = 0 Then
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
                Logo.Visible = (g_LogoFullAzienda = False)
            End If
            ' A value of 1 fills the header text from the company fields; any other value hides
            ' the company name, header line and all five rows.
            If lettura("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = lettura("RagioneSociale")
                Intestazione_Riga1.Text = lettura("Indirizzo") & " - " & lettura("Cap") & " " & lettura("Comune") & " (" & lettura("Provincia") & ") - " & lettura("Nazione")
                ' With g_PIvaConIT set, "IT" is placed directly before the VAT number, e.g. PIva
                ' "X" prints "P.Iva ITX".
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & lettura("PIva") & " - C.F. " & lettura("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & lettura("PIva") & " - C.F. " & lettura("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = lettura("Riga1")
                Intestazione_Riga4.Text = lettura("Riga2")
                Intestazione_Riga5.Text = lettura("Riga3")

            Else
                Intestazione_RagioneSociale.Visible = False
                LineaIntestazione.Visible = False
                Intestazione_Riga1.Visible = False
                Intestazione_Riga2.Visible = False
                Intestazione_Riga3.Visible = False
                Intestazione_Riga4.Visible = False
                Intestazione_Riga5.Visible = False
            End If
        ' The whole page header is hidden only when the logo, full logo and header flags are all
        ' 0.
        If lettura("VisualizzaLogoInStampa") = 0 And lettura("LogoFull") = 0 And lettura("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If
        ' Only the red component is tested for DBNull; when it is missing, the line falls back to
        ' the blue Color.FromArgb(0, 0, 192).
        If Not IsDBNull(lettura("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(lettura("ColoreLineaIntestazioneR"), lettura("ColoreLineaIntestazioneG"), lettura("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If
        If lettura("VisualizzaIntestazioneInStampa") = 1 Then
            ' The line's visibility follows VisualizzaLineaInStampa only when the header is shown;
            ' otherwise it stays hidden from the branch above.
            LineaIntestazione.Visible = Converti10(lettura("VisualizzaLineaInStampa"))
        End If
        ' Bold is the default here; the four tests below replace it for each italic/bold
        ' combination of 0 and 1. Flag values other than 0 or 1 leave the company name bold.
        Intestazione_RagioneSociale.Font = New Font(lettura("FontRagioneSociale").ToString, lettura("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If lettura("RagioneSocialeInCorsivo") = 0 And lettura("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(lettura("FontRagioneSociale").ToString, lettura("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If lettura("RagioneSocialeInCorsivo") = 1 And lettura("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(lettura("FontRagioneSociale").ToString, lettura("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If lettura("RagioneSocialeInCorsivo") = 0 And lettura("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(lettura("FontRagioneSociale").ToString, lettura("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If lettura("RagioneSocialeInCorsivo") = 1 And lettura("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(lettura("FontRagioneSociale").ToString, lettura("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(lettura("ColoreRagioneSocialeR"), lettura("ColoreRagioneSocialeG"), lettura("ColoreRagioneSocialeB"))

        ' Regular is the default for all five rows; the four tests below override it with the
        ' italic/bold combination, so any other flag values leave the rows regular.
        Intestazione_Riga1.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

        If lettura("RigheInCorsivo") = 0 And lettura("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If lettura("RigheInCorsivo") = 1 And lettura("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If lettura("RigheInCorsivo") = 0 And lettura("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If lettura("RigheInCorsivo") = 1 And lettura("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(lettura("FontRighe").ToString, lettura("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        ' All five rows share one color, built from the ColoreRighe R, G and B fields.
        Intestazione_Riga1.ForeColor = Color.FromArgb(lettura("ColoreRigheR"), lettura("ColoreRigheG"), lettura("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = Color.FromArgb(lettura("ColoreRigheR"), lettura("ColoreRigheG"), lettura("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = Color.FromArgb(lettura("ColoreRigheR"), lettura("ColoreRigheG"), lettura("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = Color.FromArgb(lettura("ColoreRigheR"), lettura("ColoreRigheG"), lettura("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = Color.FromArgb(lettura("ColoreRigheR"), lettura("ColoreRigheG"), lettura("ColoreRigheB"))
        End If

        ' Closed at the end of each header because a new reader is opened on ConnessioneDB for
        ' every page.
        lettura.Close()
    End Sub

    ''' <summary>
    ''' Runs once per detail row, after the bound fields hold that row's values.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        '----------------------------------------------------------------------------------------
        'Se associato il campo Descrizione5 con il valore 1, nella colonna mostro l'immagine PAGATA:
        If Descrizione5.Text = "1" Then
            ImmaginePagata.Visible = True
        Else
            ImmaginePagata.Visible = False
        End If
        '----------------------------------------------------------------------------------------
        'Se associato il campo Grassetto con il valore 1, applico il carattere al grassetto:
        If Grassetto.Text = "1" Then
            Descrizione1.Font = New Font("Arial", 8, FontStyle.Bold)
            Descrizione2.Font = New Font("Arial", 8, FontStyle.Bold)
            Descrizione3.Font = New Font("Arial", 8, FontStyle.Bold)
            Descrizione4.Font = New Font("Arial", 8, FontStyle.Bold)
            Descrizione3.ForeColor = Color.Black
            Descrizione4.ForeColor = Color.Black
        Else
            Descrizione1.Font = New Font("Arial", 8, FontStyle.Regular)
            Descrizione2.Font = New Font("Arial", 8, FontStyle.Regular)
            Descrizione3.Font = New Font("Arial", 8, FontStyle.Regular)
            Descrizione4.Font = New Font("Arial", 8, FontStyle.Regular)
            Descrizione3.ForeColor = Color.Green
            Descrizione4.ForeColor = Color.Red
        End If
        '----------------------------------------------------------------------------------------
    End Sub
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub
    Private Sub GroupHeader2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader2.Format

    End Sub

End Class
