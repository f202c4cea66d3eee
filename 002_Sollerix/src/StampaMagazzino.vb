' Prints a warehouse listing with ActiveReports, taking its rows from TabellaStampa in Indice
' order and its company header from the first row of TabellaConfigurazioni. ReportStart opens the
' data reader, binds it as the report's DataSource and copies captions and column visibility from
' the F_Magazzino form. ReportEnd closes that reader, so the two handlers share the reader field
' across the whole run. The header is styled in ReportHeader1_Format through its own local reader
' on ConnessioneDB, while the data rows come from ConnessioneDBLSollerix. Detail1_Format then sets
' the active checkbox for each printed row.
Imports System.Data.OleDb
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Drawing.Printing

Public Class StampaMagazzino

    ''' <summary>
    ''' Holds the query text; only ReportStart assigns and reads it.
    ''' </summary>
    Dim sqlString As String
    ''' <summary>
    ''' Reader bound as the report's DataSource for the whole run; ReportStart opens it and
    ''' ReportEnd closes it.
    ''' </summary>
    Dim reader As OleDbDataReader

    ''' <summary>
    ''' The null check covers a run where ReportStart failed before the reader was assigned, so
    ''' closing is skipped instead of throwing.
    ''' </summary>
    Private Sub StampaMagazzino_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        If reader IsNot Nothing Then reader.Close()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is attached to this report's ReportStart event, which runs
    ''' before any section is formatted.
    ''' </summary>
    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"
        Dim command As New OleDbCommand(sqlString, ConnessioneDBLSollerix)
        ' The reader is left open on purpose, because the report pulls rows from it while
        ' rendering; it must not be closed here.
        reader = command.ExecuteReader()
        ' Each row the reader yields becomes one Detail1 instance, in the Indice order set by the
        ' query.
        Me.DataSource = reader
        ' Uses today's date without time, formatted in the current culture's short date pattern.
        Me.Info1.Text = "Data di stampa: " & FormatDateTime(Now.Date, DateFormat.ShortDate)
        ' Captions are read from F_Magazzino at print time, so the form's current warehouse, price
        ' list and grouping selections appear on the page.
        Me.Info2.Text = "Magazzino: " & F_Magazzino.Magazzino.Text
        Me.LabelPrezzo.Text = F_Magazzino.ComboPrezzo.Text
        Me.LabelCampo.Text = F_Magazzino.ComboGruppo.Text
        ' When the menu item is checked, both the captions and the data fields for the two
        ' ordered-quantity columns are hidden; otherwise their designer visibility is kept.
        If F_Magazzino.NascondiColonneOrdinatiToolStripMenuItem.Checked Then
            Me.LabelOrdinatiAFornitore.Visible = False
            Me.LabelOrdinatiPerCliente.Visible = False
            Me.OrdinatiAFornitore.Visible = False
            Me.OrdinatiPerCliente.Visible = False
        End If
    End Sub

    Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format
        ' A separate local command and reader, which shadow the field of the same name, so the
        ' DataSource reader is not disturbed.
        Dim command As New OleDbCommand
        ' Overwrites the shared g_Comando with this query; only the first row with indice above 0
        ' is used below.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
        command.CommandText = g_Comando
        command.Connection = ConnessioneDB
        Dim reader As OleDbDataReader = command.ExecuteReader()
        ' The Finally block closes the local reader on every exit, including the early Exit Sub
        ' when no configuration row exists.
        Try
        ' With no configuration row, the header keeps its designer defaults for text, fonts and
        ' visibility.
        If Not reader.HasRows Then Exit Sub
        If (reader.HasRows) Then
            reader.Read()
            If reader.Item("VisualizzaLogoInStampa") = 0 Then
            End If
            ' A flag of 1 fills the five header lines from the configuration; any other value
            ' hides the company name, the rule line and all five lines.
            If reader.Item("VisualizzaIntestazioneInStampa") = 1 Then
                Me.Intestazione_RagioneSociale.Text = reader.Item("RagioneSociale")
                ' Builds the address as Indirizzo - Cap Comune (Provincia) - Nazione, all from one
                ' row.
                Me.Intestazione_Riga1.Text = reader.Item("Indirizzo") & " - " & reader.Item("Cap") & " " & reader.Item("Comune") & " (" & reader.Item("Provincia") & ") - " & reader.Item("Nazione")
                ' With the global flag set, "IT" is joined directly to the VAT number with no
                ' space before the digits.
                If g_PIvaConIT = True Then
                    Me.Intestazione_Riga2.Text = "P.Iva IT" & reader.Item("PIva") & " - C.F. " & reader.Item("CodiceFiscale")
                Else
                    Me.Intestazione_Riga2.Text = "P.Iva " & reader.Item("PIva") & " - C.F. " & reader.Item("CodiceFiscale")
                End If
                Me.Intestazione_Riga3.Text = reader.Item("Riga1")
                Me.Intestazione_Riga4.Text = reader.Item("Riga2")
                Me.Intestazione_Riga5.Text = reader.Item("Riga3")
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
        ' The whole header section is hidden only when the logo, full-logo and header flags are
        ' all 0; And evaluates all three columns every time.
        If (reader.Item("VisualizzaLogoInStampa") = 0 And reader.Item("LogoFull") = 0 And reader.Item("VisualizzaIntestazioneInStampa") = 0) Then Me.ReportHeader1.Visible = False
        ' Only the red component is tested for DBNull; when it is null the line falls back to RGB
        ' 0, 0, 192.
        If Not IsDBNull(reader.Item("ColoreLineaIntestazioneR")) Then
            Me.LineaIntestazione.LineColor = Color.FromArgb(reader.Item("ColoreLineaIntestazioneR"), reader.Item("ColoreLineaIntestazioneG"), reader.Item("ColoreLineaIntestazioneB"))
        Else
            Me.LineaIntestazione.LineColor = Color.FromArgb(0, 0, 192)
        End If
        ' The rule line's visibility follows VisualizzaLineaInStampa only when the header is
        ' shown; otherwise it stays hidden from the Else branch above.
        If (reader.Item("VisualizzaIntestazioneInStampa") = 1) Then Me.LineaIntestazione.Visible = Converti10(reader.Item("VisualizzaLineaInStampa"))
        ' Bold is the starting style, and the four flag pairs below replace it. For example,
        ' RagioneSocialeInCorsivo = 1 and RagioneSocialeGrassetto = 0 gives Italic. Flag values
        ' other than 0 or 1 leave it Bold.
        Me.Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, reader.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        If reader.Item("RagioneSocialeInCorsivo") = 0 And reader.Item("RagioneSocialeGrassetto") = 0 Then
            Me.Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, reader.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
        End If
        If reader.Item("RagioneSocialeInCorsivo") = 1 And reader.Item("RagioneSocialeGrassetto") = 0 Then
            Me.Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, reader.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
        End If
        If reader.Item("RagioneSocialeInCorsivo") = 0 And reader.Item("RagioneSocialeGrassetto") = 1 Then
            Me.Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, reader.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
        End If
        If reader.Item("RagioneSocialeInCorsivo") = 1 And reader.Item("RagioneSocialeGrassetto") = 1 Then
            Me.Intestazione_RagioneSociale.Font = New Font(reader.Item("FontRagioneSociale").ToString, reader.Item("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If


        ' Colors the company name from three stored RGB components, each of which must lie between
        ' 0 and 255 for Color.FromArgb.
        Me.Intestazione_RagioneSociale.ForeColor = Color.FromArgb(reader.Item("ColoreRagioneSocialeR"), reader.Item("ColoreRagioneSocialeG"), reader.Item("ColoreRagioneSocialeB"))

        ' All five lines first get Regular in the configured face and size; the flag pairs below
        ' may then restyle them all together.
        Me.Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        Me.Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        ' Only an exact 0 or 1 in both flags matches one of these four blocks; any other value
        ' keeps the Regular style set just above.
        If reader.Item("RigheInCorsivo") = 0 And reader.Item("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
            Me.Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
        End If
        If reader.Item("RigheInCorsivo") = 1 And reader.Item("RigheGrassetto") = 0 Then
            Me.Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
        End If
        If reader.Item("RigheInCorsivo") = 0 And reader.Item("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
            Me.Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
        End If
        If reader.Item("RigheInCorsivo") = 1 And reader.Item("RigheGrassetto") = 1 Then
            Me.Intestazione_Riga1.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga2.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga3.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga4.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
            Me.Intestazione_Riga5.Font = New Font(reader.Item("FontRighe").ToString, reader.Item("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
        End If

        ' The same stored RGB color is applied to all five lines, whether they are visible or
        ' hidden.
        Me.Intestazione_Riga1.ForeColor = Color.FromArgb(reader.Item("ColoreRigheR"), reader.Item("ColoreRigheG"), reader.Item("ColoreRigheB"))
        Me.Intestazione_Riga2.ForeColor = Color.FromArgb(reader.Item("ColoreRigheR"), reader.Item("ColoreRigheG"), reader.Item("ColoreRigheB"))
        Me.Intestazione_Riga3.ForeColor = Color.FromArgb(reader.Item("ColoreRigheR"), reader.Item("ColoreRigheG"), reader.Item("ColoreRigheB"))
        Me.Intestazione_Riga4.ForeColor = Color.FromArgb(reader.Item("ColoreRigheR"), reader.Item("ColoreRigheG"), reader.Item("ColoreRigheB"))
        Me.Intestazione_Riga5.ForeColor = Color.FromArgb(reader.Item("ColoreRigheR"), reader.Item("ColoreRigheG"), reader.Item("ColoreRigheB"))
        Finally
        ' Releases the configuration reader; the DataSource reader stays open until ReportEnd.
        reader.Close()
        End Try
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Runs for each detail row; the box is checked only when the bound text is exactly "1", so
        ' "0", empty or any other text leaves it unchecked.
        Me.CheckAttivo.Checked = (Me.ArticoloAttivo.Text = "1")
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
    End Sub

End Class
