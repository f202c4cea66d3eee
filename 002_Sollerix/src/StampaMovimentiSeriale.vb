''' <summary>
''' An ActiveReports report that lists every stock movement row for one serial number, taken from
''' the global g_SerialeDaCercare. ReportStart loads the logo file and opens a data reader over the
''' matching rows, which it binds as the report's data source. ReportEnd closes that reader and
''' releases the logo images, so the reader field links the two events. Each time the page header
''' formats, it re-reads the configuration table to lay out the company heading, fonts and colours.
''' Each detail row's flags and codes become readable texts through extra lookups that share the
''' same global connection.
''' </summary>
Public Class StampaMovimentiSeriale
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Holds the row query text built in ReportStart.
    ''' </summary>
    Dim sqlString As String
    ''' <summary>
    ''' Opened in ReportStart and kept open while the report reads through it; ReportEnd closes it.
    ''' </summary>
    Dim reader As OleDb.OleDbDataReader

    Private Sub StampaMovimentiSeriale_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

        ' Closed here rather than in ReportStart because the report engine consumes this reader
        ' while generating the detail sections.
        If reader IsNot Nothing Then reader.Close()
        ' Image.FromFile keeps the logo file locked until the image is disposed, so each image is
        ' disposed before its control is cleared and disposed.
        If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
        Logo.Image = Nothing
        Logo.Dispose()
        If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
        LogoFull.Image = Nothing
        LogoFull.Dispose()
    End Sub

    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        On Error Resume Next ' prevent error messages when the logo file is not found
        LogoFull.Image = Nothing
        Logo.Image = Nothing

        ' One logo file feeds one of two picture controls: the full-width one when
        ' g_LogoFullAzienda is set, otherwise the small one. The other control is hidden.
        If g_LogoFullAzienda = True Then
            LogoFull.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            LogoFull.Visible = True
            Logo.Visible = False
        Else
            Logo.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
            Logo.Visible = True
            LogoFull.Visible = False
        End If
        ' Normal error handling is restored so that a failing query or reader below raises instead
        ' of being skipped silently.
        On Error GoTo 0 ' reset error handling

        ' Each row for the serial is joined with just the configuration row of lowest Indice. For
        ' example, three rows with the searched serial yield three records, each carrying that
        ' configuration row's columns, sorted by document date.
        sqlString = "Select * FROM TabellaRighe, TabellaConfigurazioni Where TabellaConfigurazioni.Indice = (Select Min(Indice) From TabellaConfigurazioni) And TabellaRighe.Seriale = ?"
        sqlString = sqlString & " ORDER BY TabellaRighe.DataDocumento "
        ' All commands in this report run on the global ConnessioneDB, which must already be open
        ' for ExecuteReader to succeed.
        Dim objCommand As New OleDb.OleDbCommand(sqlString, ConnessioneDB)
        ' OleDb binds "?" placeholders by position, so the parameter name is only a label. A
        ' Nothing serial is sent as an empty string, which matches no row unless a row has an
        ' empty serial.
        objCommand.Parameters.AddWithValue("@Seriale", If(g_SerialeDaCercare, ""))
        reader = objCommand.ExecuteReader()
        Me.DataSource = reader
        ' The title combines the global item-identifier name with the searched serial.
        LabelTitolo.Text = "Movimenti " & g_NomeCodiceIdentificativoArticolo & ": " & g_SerialeDaCercare
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand
        ' Only the first row returned is read, so with several configuration rows of Indice above
        ' 0 the provider's first row decides the heading. The shared g_Comando text is overwritten
        ' again by later lookups.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        comando.CommandText = g_Comando
        comando.Connection = ConnessioneDB
        Dim myReader As OleDb.OleDbDataReader = comando.ExecuteReader()
        Try
        If myReader.HasRows Then
            myReader.Read()

            ' Prepare Stampa Caratteristiche Logo
            If myReader("VisualizzaLogoInStampa") = 0 Then
                ' Without the small logo, the heading text and line move to 0.1 from the left edge
                ' to fill the space. LogoFull keeps the visibility set in ReportStart.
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

            ' A value of 1 fills the heading texts from the configuration row; any other value
            ' hides all heading controls and the line.
            If myReader("VisualizzaIntestazioneInStampa") = 1 Then
                Intestazione_RagioneSociale.Text = myReader("RagioneSociale")
                Intestazione_Riga1.Text = myReader("Indirizzo") & " - " & myReader("Cap") & " " & myReader("Comune") & " (" & myReader("Provincia") & ") - " & myReader("Nazione")
                ' With g_PIvaConIT set, "IT" is prepended directly to the VAT number, e.g. PIva
                ' "12345" gives "P.Iva IT12345 - C.F. ...".
                If g_PIvaConIT = True Then
                    Intestazione_Riga2.Text = "P.Iva IT" & myReader("PIva") & " - C.F. " & myReader("CodiceFiscale")
                Else : Intestazione_Riga2.Text = "P.Iva " & myReader("PIva") & " - C.F. " & myReader("CodiceFiscale")
                End If
                Intestazione_Riga3.Text = myReader("Riga1")
                Intestazione_Riga4.Text = myReader("Riga2")
                Intestazione_Riga5.Text = myReader("Riga3")
            Else
                Intestazione_RagioneSociale.Visible = False
                LineaIntestazione.Visible = False
                Intestazione_Riga1.Visible = False
                Intestazione_Riga2.Visible = False
                Intestazione_Riga3.Visible = False
                Intestazione_Riga4.Visible = False
                Intestazione_Riga5.Visible = False
            End If

        ' The whole page header disappears only when the small logo, the full logo column and the
        ' heading are all 0. This uses the LogoFull column, not g_LogoFullAzienda.
        If myReader("VisualizzaLogoInStampa") = 0 And myReader("LogoFull") = 0 And myReader("VisualizzaIntestazioneInStampa") = 0 Then
            PageHeader1.Visible = False
        End If

        ' Only the red column is tested for null. If it is null, a fixed colour (0, 0, 192) is
        ' used. Otherwise each of the three components must lie in 0–255 or FromArgb throws.
        If Not IsDBNull(myReader("ColoreLineaIntestazioneR")) Then
            LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(myReader("ColoreLineaIntestazioneR"), myReader("ColoreLineaIntestazioneG"), myReader("ColoreLineaIntestazioneB"))
        Else : LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
        End If

        ' The line's visibility follows the configuration only when the heading is shown;
        ' otherwise it stays hidden from the branch above.
        If myReader("VisualizzaIntestazioneInStampa") = 1 Then LineaIntestazione.Visible = FunzioniGenerali.Converti10(myReader("VisualizzaLineaInStampa"))

        ' Prepare Stampa Caratteristiche Carattere
        ' Selezione Fonts
        Intestazione_RagioneSociale.Font = New System.Drawing.Font(myReader("FontRagioneSociale").ToString, myReader("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold)
        ' The company-name font starts bold and is then replaced by the style matching the
        ' italic/bold flag pair. For example, italic 1 and bold 0 gives Italic. A flag outside 0/1
        ' matches no pair and leaves the bold default.
        If myReader("RagioneSocialeInCorsivo") = 0 And myReader("RagioneSocialeGrassetto") = 0 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(myReader("FontRagioneSociale").ToString, myReader("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Regular)
        If myReader("RagioneSocialeInCorsivo") = 1 And myReader("RagioneSocialeGrassetto") = 0 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(myReader("FontRagioneSociale").ToString, myReader("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Italic)
        If myReader("RagioneSocialeInCorsivo") = 0 And myReader("RagioneSocialeGrassetto") = 1 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(myReader("FontRagioneSociale").ToString, myReader("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold)
        If myReader("RagioneSocialeInCorsivo") = 1 And myReader("RagioneSocialeGrassetto") = 1 Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(myReader("FontRagioneSociale").ToString, myReader("DimensioneCarattereRagioneSocialeInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(myReader("ColoreRagioneSocialeR"), myReader("ColoreRagioneSocialeG"), myReader("ColoreRagioneSocialeB"))

        ' The five heading lines share one font and size. They start Regular and follow the same
        ' italic/bold flag table, e.g. italic 1 and bold 1 gives Bold Or Italic for all five.
        Intestazione_Riga1.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga2.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga3.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga4.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        Intestazione_Riga5.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        If myReader("RigheInCorsivo") = 0 And myReader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga2.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga3.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga4.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
            Intestazione_Riga5.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Regular)
        End If
        If myReader("RigheInCorsivo") = 1 And myReader("RigheGrassetto") = 0 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Italic)
        End If
        If myReader("RigheInCorsivo") = 0 And myReader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga2.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga3.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga4.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
            Intestazione_Riga5.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold)
        End If
        If myReader("RigheInCorsivo") = 1 And myReader("RigheGrassetto") = 1 Then
            Intestazione_Riga1.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga2.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga3.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga4.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
            Intestazione_Riga5.Font = New System.Drawing.Font(myReader("FontRighe").ToString, myReader("DimensioneCarattereRigheInStampa"), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If
        ' All five heading lines share one RGB colour, with the same 0–255 range rule per
        ' component.
        Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(myReader("ColoreRigheR"), myReader("ColoreRigheG"), myReader("ColoreRigheB"))
        Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(myReader("ColoreRigheR"), myReader("ColoreRigheG"), myReader("ColoreRigheB"))
        Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(myReader("ColoreRigheR"), myReader("ColoreRigheG"), myReader("ColoreRigheB"))
        Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(myReader("ColoreRigheR"), myReader("ColoreRigheG"), myReader("ColoreRigheB"))
        Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(myReader("ColoreRigheR"), myReader("ColoreRigheG"), myReader("ColoreRigheB"))
        End If

        Finally
        ' The reader is closed even if a conversion above throws, so the shared connection is not
        ' left with this reader open.
        myReader.Close()
        End Try

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' The stored date text is rewritten in short-date form before it is embedded in the
        ' reference texts below. DateValue throws if the text cannot be parsed as a date.
        DataDocumento.Text = FormatDateTime(DateValue(DataDocumento.Text), DateFormat.ShortDate)

        ' These tests are independent, so when several flags are "1" the last match wins, in the
        ' order Carica, Scarica, Impegna, OrdinaPerCliente, OrdinaAFornitore. If none is "1",
        ' Movimento keeps its current text.
        If Carica.Text = "1" Then Movimento.Text = " Carico"
        If Scarica.Text = "1" Then Movimento.Text = " Scarico"
        If Impegna.Text = "1" Then Movimento.Text = " Impegnato"
        If OrdinaPerCliente.Text = "1" Then Movimento.Text = " Ordinato per cliente"
        If OrdinaAFornitore.Text = "1" Then Movimento.Text = " Ordinato a fornitore"

        Dim CodiceMagazzinoTMP As String
        ' The warehouse code comes from the document found by its index, and its description is
        ' then looked up, giving "(code) - description".
        CodiceMagazzinoTMP = FunzioniGenerali.TrovaDatiDocumentoDaIndice(IndiceDocumento.Text, "CodiceMagazzino") ' trova codice magazzino documento
        CodiceMagazzino.Text = "(" & CodiceMagazzinoTMP & ") - " & FunzioniGenerali.TrovaDescrizioneCodiceMagazzino(CodiceMagazzinoTMP)

        ' Documents whose DocumentoDaTerzi parameter is 1 are labelled as supplier documents. They
        ' show the external reference first (Riferimento N°NumeroRiferimento del DataRiferimento),
        ' found by three separate lookups, followed by the internal document in parentheses.
        If TrovaParametriDocumento(CodiceDocumento.Text, "DocumentoDaTerzi") = 1 Then
            LabelClienteFornitore.Text = "Fornitore:"
            RiferimentoDocumento.Text = " " & FunzioniGenerali.TrovaDatiDocumentoDaIndice(IndiceDocumento.Text, "Riferimento") & " N°" & FunzioniGenerali.TrovaDatiDocumentoDaIndice(IndiceDocumento.Text, "NumeroRiferimento") & " del " & FunzioniGenerali.TrovaDatiDocumentoDaIndice(IndiceDocumento.Text, "DataRiferimento") & "  (Doc. interno: " & CodiceDocumento.Text & " - " & TipoDocumento.Text & " N°" & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text & ")"

        Else : LabelClienteFornitore.Text = "Cliente:"
            ' Number and series are joined without a separator, e.g. NumeroDocumento "12" and
            ' SerieDocumento "/A" give "N°12/A".
            RiferimentoDocumento.Text = " " & CodiceDocumento.Text & " - " & TipoDocumento.Text & " N°" & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text
        End If

        RiferimentoArticolo.Text = " " & Codice.Text & " - " & Descrizione.Text
        ' The counterpart name is looked up once per detail row; an unknown code shows only the
        ' code followed by " - ".
        RiferimentoClienteFornitore.Text = " " & CodiceAnagrafica.Text & " - " & TrovaRagioneSocialeAnagrafica(CodiceAnagrafica.Text)

    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub

    ''' <summary>
    ''' Returns the company name for a registry code from the first matching row, or an empty string
    ''' when no row matches.
    ''' </summary>
    Function TrovaRagioneSocialeAnagrafica(ByVal CodiceTMP As String) As String
        Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim myReader As OleDb.OleDbDataReader
        Dim RagioneSocialeTMP As String = ""

        g_Comando = "Select RagioneSociale FROM TabellaAnagrafiche Where Codice = ? "
        comando.CommandText = g_Comando
        ' As with the serial query, the "?" is bound by position, and a Nothing code is sent as an
        ' empty string.
        comando.Parameters.AddWithValue("@Codice", If(CodiceTMP, ""))
        comando.Connection = ConnessioneDB
        myReader = comando.ExecuteReader()

        If myReader.HasRows Then
            myReader.Read()
            RagioneSocialeTMP = myReader("RagioneSociale")
        End If
        ' Closed before returning so the shared connection has no reader left open when the next
        ' detail row runs its lookups.
        myReader.Close()
        Return RagioneSocialeTMP
    End Function


End Class
