' Prints the list of registry records with a company heading. ReportStart loads the logo from the
' temporary file into one of two picture controls. It then opens a reader over TabellaStampa and
' binds it as the report's data source, and sets the title from the filter chosen on
' F_ElencoAnagrafiche. Each time the page header formats, it reads the configuration row from
' ConnessioneDB to position, fill, show or hide and style the heading. Each detail record merges
' Descrizione2 to Descrizione16 into the single Varie box. The reader field opened at start stays
' open while rows print and is closed, along with the logo images, in ReportEnd.
Imports System.Data.OleDb

Public Class StampaElencoAnagrafiche

    ''' <summary>
    ''' Holds the data query text; it is only used inside ReportStart.
    ''' </summary>
    Dim sqlString As String
    ''' <summary>
    ''' Shared between ReportStart, which opens it, and ReportEnd, which closes it. It is the
    ''' report's row source, so it must remain open for the whole run.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader

    ''' <summary>
    ''' Runs once after the last page. Disposing the images releases the logo file, which
    ''' Image.FromFile keeps locked for as long as the image exists.
    ''' </summary>
    Private Sub StampaElencoClientiFornitori_ReportEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()

        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()

        ' The check covers a run where ReportStart failed before ExecuteReader, leaving the field
        ' Nothing.
        If reader IsNot Nothing Then reader.Close()
    End Sub

    ''' <summary>
    ''' Must finish before any section formats, because it sets DataSource and the logo that the
    ''' page header then positions.
    ''' </summary>
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        On Error Resume Next   'IN CASO CI SIA UN ERRORE NELL'AGGIUNETRE L'IMMAGINE ALLA STAMPA NON VA KO CON IL PROGRAMMA
        ' Both images are cleared first so that, if FromFile fails under Resume Next, neither
        ' control keeps an older picture.
        LogoFull.Image = Nothing
        Logo.Image = Nothing

        ' Only one of the two controls receives the image and the other is hidden.
        ' PageHeader1_Format later sets Logo.Visible again from the configuration row on every
        ' page, so that setting can override this choice for Logo.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' From here errors raise normally, so a failing query or a closed connection stops the
        ' report instead of printing an empty list.
        On Error GoTo 0

        ' This reader replaces the OleDBDataSource set in the designer. Rows print in
        ' TabellaStampa.Indice order. It uses ConnessioneDBLSollerix, while the header
        ' configuration is read through ConnessioneDB.
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        Dim command As New OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The command needs ConnessioneDBLSollerix already open. The reader is kept in the field,
        ' not a local, so ReportEnd can close it.
        reader = command.ExecuteReader()

        ' Estrai tutte le righe
        DataSource = reader

        'Visualizzo il nom del report
        If (F_ElencoAnagrafiche.Tipologia.Text <> "Tutti") Then
            ' For example, a Tipologia of "Clienti" gives "Elenco Clienti", while "Tutti" gives
            ' the generic title.
            LabelTitolo.Text = "Elenco " & F_ElencoAnagrafiche.Tipologia.Text
        Else
            LabelTitolo.Text = "Elenco Anagrafiche"
        End If


    End Sub


    ''' <summary>
    ''' Runs once per page, so the configuration query is executed and closed again on every page.
    ''' Only the first row returned is used. It overwrites the shared g_Comando variable.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim CommandoCO As New OleDbCommand
        Dim ReaderCO As OleDbDataReader

        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        CommandoCO.CommandText = g_Comando
        CommandoCO.Connection = ConnessioneDB
        ReaderCO = CommandoCO.ExecuteReader()
        ' With no configuration rows, the whole block is skipped and the heading keeps its
        ' designer text and layout.
        If ReaderCO.HasRows = True Then
            ReaderCO.Read()
            'Visualizzazione Logo Azienda
            If ReaderCO("VisualizzaLogoInStampa") = 0 Then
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
            'Se intestazione è visibile riempo i campi
            If ReaderCO("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = ReaderCO("RagioneSociale")
                ' Builds address, postal code, town, province in parentheses and country on one
                ' line, joined by " - ".
                Intestazione_Riga1.Text = ReaderCO("Indirizzo") & " - " & ReaderCO("Cap") & " " & ReaderCO("Comune") & " (" & ReaderCO("Provincia") & ") - " & ReaderCO("Nazione")
                ' With the flag set, "IT" is placed directly before the VAT number with no space,
                ' as in "P.Iva IT" followed by the digits.
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & ReaderCO("PIva") & " - C.F. " & ReaderCO("CodiceFiscale")
                Else
                    Intestazione_Riga2.Text = "P.Iva " & ReaderCO("PIva") & " - C.F. " & ReaderCO("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = ReaderCO("Riga1")
                Intestazione_Riga4.Text = ReaderCO("Riga2")
                Intestazione_Riga5.Text = ReaderCO("Riga3")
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
        ' Leaving here on an empty table prevents the field reads below from running with no
        ' current row.
        If ReaderCO.HasRows = False Then
            ReaderCO.Close()
            Exit Sub
        End If

        'NON CREO PIU' L'INTESTAZIONE QUEL FOGLIO DEVE ESSERE TRASPARENTE
        'Devo Visualizzare L'inetestazione ?
        If ReaderCO("VisualizzaLogoInStampa") = 0 And ReaderCO("LogoFull") = 0 And ReaderCO("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If

        'PROPRIETA INTESTAZIONE
        'Colore per la linea
        If Not IsDBNull(ReaderCO("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = Color.FromArgb(ReaderCO("ColoreLineaIntestazioneR"), ReaderCO("ColoreLineaIntestazioneG"), ReaderCO("ColoreLineaIntestazioneB"))
        Else
            LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If

        'VISUALIZZA LINEA IN STAMPA
        If ReaderCO("VisualizzaIntestazioneInStampa") = 1 Then
            ' This runs only when the heading is shown. Otherwise the line was already hidden in
            ' the heading branch above.
            LineaIntestazione.Visible = Converti10(ReaderCO("VisualizzaLineaInStampa"))
        End If

        'PROPRIETA CARATTERI
        '***RAGIONE SOCIALE***
        Intestazione_RagioneSociale.Font = New Font(ReaderCO("FontRagioneSociale").ToString, ReaderCO("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

        'Grassetto
        If ReaderCO("RagioneSocialeInCorsivo") = 0 And ReaderCO("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderCO("FontRagioneSociale").ToString, ReaderCO("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        ' Italic 1 with bold 0 gives italic only.
        If ReaderCO("RagioneSocialeInCorsivo") = 1 And ReaderCO("RagioneSocialeGrassetto") = 0 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderCO("FontRagioneSociale").ToString, ReaderCO("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If ReaderCO("RagioneSocialeInCorsivo") = 0 And ReaderCO("RagioneSocialeGrassetto") = 1 Then
            Intestazione_RagioneSociale.Font = New Font(ReaderCO("FontRagioneSociale").ToString, ReaderCO("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If ReaderCO("RagioneSocialeInCorsivo") = 1 And ReaderCO("RagioneSocialeGrassetto") = 1 Then
            ' Bold (1) Or Italic (2) gives style 3, which sets both.
            Intestazione_RagioneSociale.Font = New Font(ReaderCO("FontRagioneSociale").ToString, ReaderCO("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        'COLORE
        Intestazione_RagioneSociale.ForeColor = Color.FromArgb(ReaderCO("ColoreRagioneSocialeR"), ReaderCO("ColoreRagioneSocialeG"), ReaderCO("ColoreRagioneSocialeB"))

        '***RIGHE***
        'Font Righe
        Intestazione_Riga1.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga2.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga3.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga4.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Intestazione_Riga5.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        'Grassetto
        If ReaderCO("RigheInCorsivo") = 0 And ReaderCO("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga2.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga3.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga4.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Intestazione_Riga5.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If ReaderCO("RigheInCorsivo") = 1 And ReaderCO("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If ReaderCO("RigheInCorsivo") = 0 And ReaderCO("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga2.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga3.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga4.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Intestazione_Riga5.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If ReaderCO("RigheInCorsivo") = 1 And ReaderCO("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga2.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga3.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga4.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Intestazione_Riga5.Font = New Font(ReaderCO("FontRighe").ToString, ReaderCO("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If
        'COlore righe
        Intestazione_Riga1.ForeColor = Color.FromArgb(ReaderCO("ColoreRigheR"), ReaderCO("ColoreRigheG"), ReaderCO("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = Color.FromArgb(ReaderCO("ColoreRigheR"), ReaderCO("ColoreRigheG"), ReaderCO("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = Color.FromArgb(ReaderCO("ColoreRigheR"), ReaderCO("ColoreRigheG"), ReaderCO("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = Color.FromArgb(ReaderCO("ColoreRigheR"), ReaderCO("ColoreRigheG"), ReaderCO("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = Color.FromArgb(ReaderCO("ColoreRigheR"), ReaderCO("ColoreRigheG"), ReaderCO("ColoreRigheB"))

        'Chiudo la connessione 
        ReaderCO.Close()

    End Sub


    ''' <summary>
    ''' Runs once per printed record and rebuilds Varie from scratch, so text from the previous
    ''' record never carries over.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim TestoVarie As String = ""

        ' Only Descrizione2 is trimmed before the test. For Descrizione3 to 16, text made only of
        ' spaces still counts as present and adds a line.
        If Trim(Descrizione2.Text) <> "" Then
            TestoVarie = Descrizione2.Text
        End If
        ' Each field is joined with a line break only when text already exists, so Varie never
        ' starts with a blank line. For example, if only Descrizione3 and Descrizione5 are filled,
        ' the result is those two values on two lines.
        If Descrizione3.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Descrizione3.Text
            Else
                TestoVarie = Descrizione3.Text
            End If
        End If
        If Descrizione4.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Descrizione4.Text
            Else
                TestoVarie = Descrizione4.Text
            End If
        End If
        If Descrizione5.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Descrizione5.Text
            Else
                TestoVarie = Descrizione5.Text
            End If
        End If
        If Descrizione6.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Descrizione6.Text
            Else
                TestoVarie = Descrizione6.Text
            End If
        End If

        ''''''''''''''''''''''''CAMPI AGGIUNTIVI''''''''''''''''''''''''''''''

        If Descrizione7.Text <> "" Then
            ' Descrizione7 to 15 are prefixed with the matching LabelCampo1 to 9 caption from the
            ' form, minus its last three characters, then ": ". For example, a 10-character
            ' caption keeps its first 7 characters. A caption shorter than three characters makes
            ' Mid receive a negative length, which raises an error.
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo1.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo1.Text) - 3) & ": " & Descrizione7.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo1.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo1.Text) - 3) & ": " & Descrizione7.Text
            End If
        End If
        If Descrizione8.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo2.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo2.Text) - 3) & ": " & Descrizione8.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo2.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo2.Text) - 3) & ": " & Descrizione8.Text
            End If
        End If
        If Descrizione9.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo3.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo3.Text) - 3) & ": " & Descrizione9.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo3.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo3.Text) - 3) & ": " & Descrizione9.Text
            End If
        End If
        If Descrizione10.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo4.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo4.Text) - 3) & ": " & Descrizione10.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo4.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo4.Text) - 3) & ": " & Descrizione10.Text
            End If
        End If
        If Descrizione11.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo5.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo5.Text) - 3) & ": " & Descrizione11.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo5.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo5.Text) - 3) & ": " & Descrizione11.Text
            End If
        End If
        If Descrizione12.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo6.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo6.Text) - 3) & ": " & Descrizione12.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo6.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo6.Text) - 3) & ": " & Descrizione12.Text
            End If
        End If
        If Descrizione13.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo7.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo7.Text) - 3) & ": " & Descrizione13.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo7.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo7.Text) - 3) & ": " & Descrizione13.Text
            End If
        End If
        If Descrizione14.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo8.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo8.Text) - 3) & ": " & Descrizione14.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo8.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo8.Text) - 3) & ": " & Descrizione14.Text
            End If
        End If
        If Descrizione15.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Mid(F_ElencoAnagrafiche.LabelCampo9.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo9.Text) - 3) & ": " & Descrizione15.Text
            Else
                TestoVarie = Mid(F_ElencoAnagrafiche.LabelCampo9.Text, 1, Len(F_ElencoAnagrafiche.LabelCampo9.Text) - 3) & ": " & Descrizione15.Text
            End If
        End If
        ' The last field is appended without any caption prefix, like Descrizione2 to 6.
        If Descrizione16.Text <> "" Then
            If TestoVarie <> "" Then
                TestoVarie &= vbCrLf & Descrizione16.Text
            Else
                TestoVarie = Descrizione16.Text
            End If
        End If
        'CARICO IL TESTO NELLE VARIE
        Varie.Text = TestoVarie
    End Sub


    ''' <summary>
    ''' No per-page footer logic; the footer prints its designer content unchanged.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub


    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        ' Concatenating a Date that has a midnight time prints only the date, in the current
        ' culture's short date format. The value is refreshed each time this group header formats.
        FiltriRicerca.Text = "Data di stampa: " & Now.Date
    End Sub


    ''' <summary>
    ''' The group footer formats with its designer content only.
    ''' </summary>
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

    End Sub


    ''' <summary>
    ''' Nothing is computed for the second group header.
    ''' </summary>
    Private Sub GroupHeader2_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader2.Format

    End Sub
End Class
