' Prints the TabellaScadenze rows picked by the current selection, with a company heading, per-row
' formatting and totals taken from F_Scadenzario. ReportStart loads the logo, builds the SELECT
' from g_QuerySelezioneReport plus the grid sort saved for F_Scadenzario, and binds an open
' OleDbDataReader as the report's data source. ReportEnd closes that reader and disposes the
' command and both logo controls. ReportHeader1 styles the heading from the first
' TabellaConfigurazioni row, Detail1 reformats each row's date and amounts, and ReportFooter1
' copies totals already shown on the form. The reader must stay open from ReportStart to ReportEnd
' while the report reads its rows.
Imports System.Drawing
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Public Class StampaScadenzario

  ''' <summary>
  ''' Final query text, built in ReportStart.
  ''' </summary>
  Private sqlString As String
  ''' <summary>
  ''' Data source of the report; it is opened in ReportStart and closed in ReportEnd, so it lives at
  ''' class level rather than as a local.
  ''' </summary>
  Private reader As OleDbDataReader
  ''' <summary>
  ''' Command that owns the reader above; it is disposed only after the reader is closed.
  ''' </summary>
  Private com As OleDbCommand

  ''' <summary>
  ''' Releases what ReportStart acquired: the logo bitmaps loaded from file, the two picture
  ''' controls, then the reader before its command.
  ''' </summary>
  Private Sub StampaScadenzario_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

    ' The image is disposed before its reference is cleared so the bitmap loaded with
    ' Image.FromFile is released and not left to the garbage collector.
    If Me.Logo.Image IsNot Nothing Then Me.Logo.Image.Dispose()
    Me.Logo.Image = Nothing : Me.Logo.Dispose()
    If Me.LogoFull.Image IsNot Nothing Then Me.LogoFull.Image.Dispose()
    Me.LogoFull.Image = Nothing : Me.LogoFull.Dispose()
    If reader IsNot Nothing Then reader.Close()
    If com IsNot Nothing Then com.Dispose()

  End Sub

  ''' <summary>
  ''' Runs before any section is formatted, so the data source and the logo must be ready here.
  ''' </summary>
  Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

    ' A missing or unreadable logo file only leaves the image empty instead of stopping the
    ' report.
    On Error Resume Next
    ' Both images are cleared first so a failed FromFile leaves Nothing rather than an earlier
    ' image.
    Me.LogoFull.Image = Nothing
    Me.Logo.Image = Nothing
    ' g_LogoFullAzienda picks which of the two picture controls shows the same file; the other is
    ' hidden.
    If g_LogoFullAzienda Then
      LogoFull.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
      Me.LogoFull.Visible = True
      Me.Logo.Visible = False
    Else
      Me.Logo.Image = System.Drawing.Image.FromFile(g_FileLogoTmp)
      Me.Logo.Visible = True
      Me.LogoFull.Visible = False
    End If

    ' Normal error handling is restored, so failures while building or running the query do
    ' propagate.
    On Error GoTo 0

    ' The text of g_QuerySelezioneReport is appended as it stands after the fixed condition, so it
    ' has to continue the WHERE clause.
    sqlString = "Select TabellaScadenze.Data, TabellaScadenze.Anagrafica, TabellaScadenze.Descrizione255, TabellaScadenze.Riferimento, TabellaScadenze.Pagamento, TabellaScadenze.Banca, TabellaScadenze.Dare, TabellaScadenze.Avere, TabellaScadenze.ResiduoDaPagare FROM (TabellaScadenze LEFT JOIN TabellaAnagrafiche ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica) LEFT JOIN TabellaPagamenti ON TabellaPagamenti.Codice = TabellaScadenze.CodicePagamento where TabellaScadenze.indice > 0 " & g_QuerySelezioneReport

    ' The saved sort column index is used as a Boolean: 0 means no ORDER BY, so the first grid
    ' column can never drive the sort.
    Dim index As Integer = CaricaOrdinamentoGriglia("F_Scadenzario", F_Scadenzario.Griglia.Name, "Colonna")

    If index Then

      ' The grid column's Name is used as the field name, so it must match a TabellaScadenze
      ' column; for example a saved index 3 orders by the name of grid column 3.
      sqlString = sqlString & " order by TabellaScadenze." & F_Scadenzario.Griglia.Columns(index).Name

      ' Only a stored value of 1 gives descending order; any other value keeps the default
      ' ascending order.
      If CaricaOrdinamentoGriglia("F_Scadenzario", F_Scadenzario.Griglia.Name, "Ordinamento") = 1 Then
        sqlString = sqlString & " desc "
      End If

    End If

    ' Translation runs on the finished text, ORDER BY included.
    If g_ArchivioinCloud Then
      sqlString = TraduciQueryPerSQL(sqlString)
    End If

    ' The command runs on the shared ConnessioneDB, and the open reader stays in use until
    ' ReportEnd closes it.
    com = New OleDbCommand(sqlString, ConnessioneDB)
    reader = com.ExecuteReader
    Me.DataSource = reader
    Me.DataDiStampa.Text = "Data di stampa: " & FormatDateTime(Now.Date, vbShortDate)

  End Sub

  ''' <summary>
  ''' Reads only the first configuration row; with no rows the heading keeps its design-time layout
  ''' and text.
  ''' </summary>
  Private Sub ReportHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader1.Format

    Dim adocommand As New OleDbCommand
    ' The query text is also left in the global g_Comando.
    g_Comando = "Select * from TabellaConfigurazioni where indice > 0"
    adocommand.CommandText = g_Comando
    adocommand.Connection = ConnessioneDB
    ' This local reader hides the class field, so closing it in Finally does not touch the
    ' report's data source.
    Dim reader As OleDbDataReader
    reader = adocommand.ExecuteReader
    Try

    If reader.HasRows Then
      reader.Read()

      ' Without a logo the heading text and line move to the left edge, at 0.1.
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
        Me.Logo.Left = 0.1
        Me.Logo.Visible = True
      End If

      ' At 1 the heading text is filled from the company fields; any other value hides all heading
      ' controls.
      If reader("VisualizzaIntestazioneInStampa") = 1 Then
        Me.Intestazione_RagioneSociale.Text = reader("RagioneSociale")

        Me.Intestazione_Riga1.Text = reader("Indirizzo") & " - " & reader("Cap") & " " & reader("Comune") & " (" & reader("Provincia") & ") - " & reader("Nazione")
        If g_PIvaConIT Then
          Me.Intestazione_Riga2.Text = "P.Iva IT" & reader("PIva") & " - C.F. " & reader("CodiceFiscale")
        Else
          Me.Intestazione_Riga2.Text = "P.Iva " & reader("PIva") & " - C.F. " & reader("CodiceFiscale")
        End If

        Me.Intestazione_Riga3.Text = reader("Riga1")
        Me.Intestazione_Riga4.Text = reader("Riga2")
        Me.Intestazione_Riga5.Text = reader("Riga3")
      Else
        Me.Intestazione_RagioneSociale.Visible = False
        Me.LineaIntestazione.Visible = False
        Me.Intestazione_Riga1.Visible = False
        Me.Intestazione_Riga2.Visible = False
        Me.Intestazione_Riga3.Visible = False
        Me.Intestazione_Riga4.Visible = False
        Me.Intestazione_Riga5.Visible = False
      End If

    ' The whole header section is hidden only when logo, full logo and heading flags are all 0.
    If reader("VisualizzaLogoInStampa") = 0 And reader("LogoFull") = 0 And reader("VisualizzaIntestazioneInStampa") = 0 Then Me.ReportHeader1.Visible() = False

    ' Only the red component is checked for null; when it is null the default line colour is RGB
    ' 0, 0, 192.
    If Not IsDBNull(reader("ColoreLineaIntestazioneR")) Then
      Me.LineaIntestazione.LineColor = Color.FromArgb(reader("ColoreLineaIntestazioneR"), reader("ColoreLineaIntestazioneG"), reader("ColoreLineaIntestazioneB"))
    Else
      Me.LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
    End If

    ' The line's own flag is applied only when the heading is shown, since the Else branch above
    ' already hid it.
    If reader("VisualizzaIntestazioneInStampa") = 1 Then Me.LineaIntestazione.Visible = Converti10(reader("VisualizzaLineaInStampa"))

    ' Bold is set first as a fallback; the four checks below replace it only when both flags are 0
    ' or 1.
    Me.Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

    If reader("RagioneSocialeInCorsivo") = 0 And reader("RagioneSocialeGrassetto") = 0 Then Me.Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)

    If reader("RagioneSocialeInCorsivo") = 1 And reader("RagioneSocialeGrassetto") = 0 Then Me.Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)

    If reader("RagioneSocialeInCorsivo") = 0 And reader("RagioneSocialeGrassetto") = 1 Then Me.Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)

    If reader("RagioneSocialeInCorsivo") = 1 And reader("RagioneSocialeGrassetto") = 1 Then Me.Intestazione_RagioneSociale.Font = New System.Drawing.Font(reader("FontRagioneSociale").ToString, reader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic Or FontStyle.Bold)

    Me.Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRagioneSocialeR"), reader("ColoreRagioneSocialeG"), reader("ColoreRagioneSocialeB"))

    ' Regular is set first as the fallback for the five lines; the checks below replace it when
    ' both flags are 0 or 1.
    Me.Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
    Me.Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
    Me.Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
    Me.Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
    Me.Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

    If reader("RigheInCorsivo") = 0 And reader("RigheGrassetto") = 0 Then

      Me.Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
      Me.Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
      Me.Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
      Me.Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
      Me.Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

    End If

    If reader("RigheInCorsivo") = 1 And reader("RigheGrassetto") = 0 Then

      Me.Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
      Me.Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
      Me.Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
      Me.Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
      Me.Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)

    End If

    If reader("RigheInCorsivo") = 0 And reader("RigheGrassetto") = 1 Then

      Me.Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
      Me.Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
      Me.Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
      Me.Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
      Me.Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)

    End If

    If reader("RigheInCorsivo") = 1 And reader("RigheGrassetto") = 1 Then

      Me.Intestazione_Riga1.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic Or FontStyle.Bold)
      Me.Intestazione_Riga2.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic Or FontStyle.Bold)
      Me.Intestazione_Riga3.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic Or FontStyle.Bold)
      Me.Intestazione_Riga4.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic Or FontStyle.Bold)
      Me.Intestazione_Riga5.Font = New System.Drawing.Font(reader("FontRighe").ToString, reader("DimensioneCarattereRigheInStampa"), FontStyle.Italic Or FontStyle.Bold)

    End If

    ' All five lines share one colour from the ColoreRighe fields.
    Me.Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
    Me.Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
    Me.Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
    Me.Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))
    Me.Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(reader("ColoreRigheR"), reader("ColoreRigheG"), reader("ColoreRigheB"))

    End If

    Finally
      ' Closing in Finally frees the connection for the next command even if a field conversion
      ' above throws.
      reader.Close()
    End Try

  End Sub

  Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

  End Sub

  ''' <summary>
  ''' Runs once per row, after the bound fields are filled and before the row is printed.
  ''' </summary>
  Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

    ' The date is reformatted only when IsDateCris accepts the text; otherwise the text is printed
    ' as it came.
    If IsDateCris(Me.Data.Text) Then
      Me.Data.Text = FormatDateTime(Me.Data.Text, vbShortDate)
    End If

    ' Zero amounts print blank. Other values are formatted with g_DecimaliValuta decimals in the
    ' current culture, so 1234.5 with 2 decimals may print as 1.234,50.
    If ConvertiInNumero(Me.Avere.Text) <> 0 Then
      Me.Avere.Text = FormatNumber(ConvertiInNumero(Me.Avere.Text), g_DecimaliValuta)
    Else
      Me.Avere.Text = ""
    End If

    If ConvertiInNumero(Me.Dare.Text) <> 0 Then
      Me.Dare.Text = FormatNumber(ConvertiInNumero(Me.Dare.Text), g_DecimaliValuta)
    Else
      Me.Dare.Text = ""
    End If

    If ConvertiInNumero(Me.ResiduoDaPagare.Text) <> 0 Then
      Me.ResiduoDaPagare.Text = FormatNumber(ConvertiInNumero(Me.ResiduoDaPagare.Text), g_DecimaliValuta)
    Else
      Me.ResiduoDaPagare.Text = ""
    End If

  End Sub

  Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format


  End Sub

  ''' <summary>
  ''' Totals are copied from the text boxes of F_Scadenzario rather than summed from the printed
  ''' rows, so they show whatever the form last displayed.
  ''' </summary>
  Private Sub ReportFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFooter1.Format

    Me.PagatoDare.Text = F_Scadenzario.PagatoDare.Text
    Me.PagatoAvere.Text = F_Scadenzario.PagatoAvere.Text
    Me.PagatoSaldo.Text = F_Scadenzario.PagatoSaldo.Text

    Me.ResiduoDare.Text = F_Scadenzario.ResiduoDare.Text
    Me.ResiduoAvere.Text = F_Scadenzario.ResiduoAvere.Text
    Me.ResiduoSaldo.Text = F_Scadenzario.ResiduoSaldo.Text

    Me.TotaleDare.Text = F_Scadenzario.TotaleDare.Text
    Me.TotaleAvere.Text = F_Scadenzario.TotaleAvere.Text
    Me.Saldo.Text = F_Scadenzario.Saldo.Text

  End Sub

End Class
