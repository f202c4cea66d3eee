' Prints an ActiveReports listing of the rows in TabellaStampa, taken in Indice order, under a
' company heading read from TabellaConfigurazioni. ReportStart loads the logo from the
' g_FileLogoTmp file and opens the reader that becomes the report's DataSource. It also copies the
' filter text and the six totals from the F_Enasarco form into header and summary fields.
' PageHeader1_Format lays out the heading on every page, and Detail1_Format styles each row from
' its bound fields. The reader field links ReportStart to ReportEnd, which closes it and disposes
' the logo images once generation is over.
Imports DataDynamics.ActiveReports.Document
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class StampaEnasarco

	''' <summary>
	''' Holds the data query text. It is set and used only in ReportStart.
	''' </summary>
	Dim sqlString As String
	''' <summary>
	''' Opened in ReportStart and left open as the report's DataSource. It must stay open while the
	''' report pulls rows, so it is closed only in ReportEnd.
	''' </summary>
	Dim reader As OleDbDataReader


	''' <summary>
	''' Runs after generation. Disposing the bitmaps releases the logo file that Bitmap.FromFile
	''' keeps open. Both images are then set to Nothing before their controls are disposed.
	''' </summary>
	Private Sub StampaSituazionePagamenti_ReportEnd(sender As Object, e As EventArgs) Handles Me.ReportEnd

		If Logo.Image IsNot Nothing Then Logo.Image.Dispose()
		Logo.Image = Nothing
		Logo.Dispose()

		If LogoFull.Image IsNot Nothing Then LogoFull.Image.Dispose()
		LogoFull.Image = Nothing
		LogoFull.Dispose()

		' The reader is not closed earlier because rows are read from it for the whole run. The
		' null check covers a ReportStart that failed before ExecuteReader returned.
		If reader IsNot Nothing Then reader.Close()

	End Sub

	''' <summary>
	''' Prepares the report before any section is formatted: logo choice, data binding, the filter
	''' heading and the totals.
	''' </summary>
	Private Sub StampaSituazionePagamenti_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart

		Dim cmd As OleDbCommand = New OleDbCommand

		' A missing or unreadable logo file must not stop the report. Because both images were
		' cleared to Nothing first, a failed FromFile leaves the image empty, and the following
		' visibility lines still run.
		On Error Resume Next

		LogoFull.Image = Nothing
		Logo.Image = Nothing
		' g_LogoFullAzienda picks which picture control shows the logo. The other control is
		' hidden so that only one image appears.
		If (g_LogoFullAzienda) Then
			LogoFull.Image = System.Drawing.Bitmap.FromFile(g_FileLogoTmp)
			LogoFull.Visible = True
			Logo.Visible = False
		Else
			Logo.Image = System.Drawing.Bitmap.FromFile(g_FileLogoTmp)
			Logo.Visible = True
			LogoFull.Visible = False
		End If
		' Normal error handling is restored here, so a failure in the query below raises an error
		' instead of being skipped.
		On Error GoTo 0

		sqlString = "Select * FROM TabellaStampa ORDER BY TabellaStampa.Indice"

		' This query uses ConnessioneDBLSollerix, while the page header reads its settings through
		' ConnessioneDB. The ORDER BY on Indice sets the order in which the detail rows print.
		Dim command As OleDbCommand = New OleDbCommand(sqlString, ConnessioneDBLSollerix)
		reader = command.ExecuteReader()

		Me.DataSource = reader


		' The group header appears only when at least one filter (Dal, Al or Anagrafica) has text.
		' With no filters it is hidden together with Line1.
		If F_Enasarco.Dal.Text <> "" Or F_Enasarco.Al.Text <> "" Or F_Enasarco.Anagrafica.text <> "" Then
			Me.GroupHeader1.Visible = True
		Else
			Me.GroupHeader1.Visible = False
			Line1.visible = False
		End If

		' Three exclusive cases build the period line. If only Dal is filled, Riga1 reads
		' "Enasarco documenti dal: " followed by that text. If both fields are empty, none of the
		' cases matches and Riga1 keeps its designer text.
		If F_Enasarco.Dal.text <> "" And F_Enasarco.Al.Text <> "" Then
			Riga1.Text = "Enasarco documenti dal: " & F_Enasarco.Dal.text & "  -  al: " & F_Enasarco.Al.Text
		End If
		If F_Enasarco.Dal.text <> "" And F_Enasarco.Al.Text = "" Then
			Riga1.Text = "Enasarco documenti dal: " & F_Enasarco.Dal.text
		End If
		If F_Enasarco.Dal.text = "" And F_Enasarco.Al.Text <> "" Then
			Riga1.Text = "Enasarco documenti al: " & F_Enasarco.Al.Text
		End If

		' When Anagrafica is empty, Riga2 keeps its designer text.
		If F_Enasarco.Anagrafica.text <> "" Then
			Riga2.Text = "Cliente / Fornitore: " & F_Enasarco.Anagrafica.text
		End If

		' Each total is read as text from the form, converted with ConvertiInNumeroPerDB,
		' formatted with g_DecimaliValuta decimals and suffixed with " €". For example, a
		' converted 1234.5 with 2 decimals gives "1.234,50 €" under an Italian culture, since
		' FormatNumber follows the current culture's separators.
		TotaleUscita.Text = FormatNumber(ConvertiInNumeroPerDB(F_Enasarco.TotaleUscita.text), g_DecimaliValuta) & " €"
		TotaleUscitaSaldato.Text = FormatNumber(ConvertiInNumeroPerDB(F_Enasarco.TotaleUscitaSaldato.text), g_DecimaliValuta) & " €"
		TotaleUscitaDaSaldare.Text = FormatNumber(ConvertiInNumeroPerDB(F_Enasarco.TotaleUscitaDaSaldare.text), g_DecimaliValuta) & " €"

		TotaleIngresso.Text = FormatNumber(ConvertiInNumeroPerDB(F_Enasarco.TotaleIngresso.text), g_DecimaliValuta) & " €"
		TotaleIngressoSaldato.Text = FormatNumber(ConvertiInNumeroPerDB(F_Enasarco.TotaleIngressoSaldato.text), g_DecimaliValuta) & " €"
		TotaleIngressoDaSaldare.Text = FormatNumber(ConvertiInNumeroPerDB(F_Enasarco.TotaleIngressoDaSaldare.text), g_DecimaliValuta) & " €"
	End Sub

	''' <summary>
	''' Runs each time a page header is formatted, so the configuration is queried again for every
	''' page. Only the first row returned with indice &gt; 0 is used.
	''' </summary>
	Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader1.Format

		Dim cmd As OleDbCommand = New OleDbCommand

		' g_Comando is shared program-wide, and this assignment overwrites any value it held.
		g_Comando = "Select * from TabellaConfigurazioni where indice > 0"

		cmd.CommandText = g_Comando
		cmd.Connection = ConnessioneDB
		Dim myreader As OleDbDataReader = cmd.ExecuteReader()
		If myreader.HasRows Then
			myreader.Read()

			' When the logo is off, Logo is hidden and the heading text and line move to left 0.1
			' to take its place. Otherwise Logo itself is placed at 0.1. LogoFull is not moved
			' here.
			If (myreader("VisualizzaLogoInStampa") = 0) Then
				Logo.Visible = False
				Intestazione_RagioneSociale.left = 0.1
				LineaIntestazione.left = 0.1
				Intestazione_Riga1.left = 0.1
				Intestazione_Riga2.left = 0.1
				Intestazione_Riga3.left = 0.1
				Intestazione_Riga4.left = 0.1
				Intestazione_Riga5.left = 0.1
			Else
				Logo.left = 0.1
				Logo.Visible = True
			End If

			' Riga1 joins the address fields as "Indirizzo - Cap Comune (Provincia) - Nazione".
			' When the heading is off, all its controls, including the line, are hidden instead.
			If (myreader("VisualizzaIntestazioneInStampa") = 1) Then
				Intestazione_RagioneSociale.Text = myreader("RagioneSociale")
				Intestazione_Riga1.Text = myreader("Indirizzo") & " - " & myreader("Cap") & " " & myreader("Comune") & " (" & myreader("Provincia") & ") - " & myreader("Nazione")
				' g_PIvaConIT puts "IT" directly in front of the PIva value, with no space.
				If g_PIvaConIT Then
					Intestazione_Riga2.Text = "P.Iva IT" & myreader("PIva") & " - C.F. " & myreader("CodiceFiscale")
				Else
					Intestazione_Riga2.Text = "P.Iva " & myreader("PIva") & " - C.F. " & myreader("CodiceFiscale")
				End If
				Intestazione_Riga3.Text = myreader("Riga1")
				Intestazione_Riga4.Text = myreader("Riga2")
				Intestazione_Riga5.Text = myreader("Riga3")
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

		' With no configuration row, the header keeps its designer layout. The exit also keeps the
		' code below from reading fields when there is no current row.
		If Not myreader.HasRows Then
			myreader.Close()
			Exit Sub
		End If

		' The whole page header is hidden only when the logo, LogoFull and the heading are all set
		' to 0.
		If ((myreader("VisualizzaLogoInStampa") = 0) And (myreader("LogoFull") = 0) And (myreader("VisualizzaIntestazioneInStampa") = 0)) Then
			PageHeader1.Visible = False
		End If

		' Only the red column is checked for null. When it is null, the line uses the fixed colour
		' (0, 0, 192).
		If Not IsDBNull(myreader("ColoreLineaIntestazioneR")) Then
			LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(myreader("ColoreLineaIntestazioneR"), myreader("ColoreLineaIntestazioneG"), myreader("ColoreLineaIntestazioneB"))
		Else
			LineaIntestazione.LineColor = System.Drawing.Color.FromArgb(0, 0, 192)
		End If

		' The line's visibility is read from VisualizzaLineaInStampa only when the heading is
		' shown. Otherwise it stays hidden as set above.
		If myreader("VisualizzaIntestazioneInStampa") = 1 Then
			LineaIntestazione.Visible = Converti10(myreader("VisualizzaLineaInStampa"))
		End If

		' Bold is the first choice. The four flag combinations below replace it, so if either flag
		' holds a value other than 0 or 1, the name stays bold.
		Intestazione_RagioneSociale.Font = New System.Drawing.Font(myreader("FontRagioneSociale").ToString, myreader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
		If (myreader("RagioneSocialeInCorsivo") = 0 And myreader("RagioneSocialeGrassetto") = 0) Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(myreader("FontRagioneSociale").ToString, myreader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Regular)
		If (myreader("RagioneSocialeInCorsivo") = 1 And myreader("RagioneSocialeGrassetto") = 0) Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(myreader("FontRagioneSociale").ToString, myreader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Italic)
		If (myreader("RagioneSocialeInCorsivo") = 0 And myreader("RagioneSocialeGrassetto") = 1) Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(myreader("FontRagioneSociale").ToString, myreader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold)
		If (myreader("RagioneSocialeInCorsivo") = 1 And myreader("RagioneSocialeGrassetto") = 1) Then Intestazione_RagioneSociale.Font = New System.Drawing.Font(myreader("FontRagioneSociale").ToString, myreader("DimensioneCarattereRagioneSocialeInStampa"), FontStyle.Bold Or FontStyle.Italic)
		Intestazione_RagioneSociale.ForeColor = System.Drawing.Color.FromArgb(myreader("ColoreRagioneSocialeR"), myreader("ColoreRagioneSocialeG"), myreader("ColoreRagioneSocialeB"))

		' Regular is set first for all five lines and acts as the fallback when RigheInCorsivo or
		' RigheGrassetto is outside 0/1. Exactly one of the four blocks below applies otherwise.
		Intestazione_Riga1.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
		Intestazione_Riga2.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
		Intestazione_Riga3.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
		Intestazione_Riga4.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
		Intestazione_Riga5.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)

		If (myreader("RigheInCorsivo") = 0 And myreader("RigheGrassetto") = 0) Then
			Intestazione_Riga1.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
			Intestazione_Riga2.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
			Intestazione_Riga3.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
			Intestazione_Riga4.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
			Intestazione_Riga5.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Regular)
		End If

		If (myreader("RigheInCorsivo") = 1 And myreader("RigheGrassetto") = 0) Then
			Intestazione_Riga1.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
			Intestazione_Riga2.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
			Intestazione_Riga3.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
			Intestazione_Riga4.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
			Intestazione_Riga5.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Italic)
		End If

		If (myreader("RigheInCorsivo") = 0 And myreader("RigheGrassetto") = 1) Then
			Intestazione_Riga1.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
			Intestazione_Riga2.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
			Intestazione_Riga3.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
			Intestazione_Riga4.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
			Intestazione_Riga5.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold)
		End If

		If (myreader("RigheInCorsivo") = 1 And myreader("RigheGrassetto") = 1) Then
			Intestazione_Riga1.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
			Intestazione_Riga2.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
			Intestazione_Riga3.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
			Intestazione_Riga4.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
			Intestazione_Riga5.Font = New System.Drawing.Font(myreader("FontRighe").ToString, myreader("DimensioneCarattereRigheInStampa"), FontStyle.Bold Or FontStyle.Italic)
		End If
		' All five heading lines share a single RGB colour read from the configuration row.
		Intestazione_Riga1.ForeColor = System.Drawing.Color.FromArgb(myreader("ColoreRigheR"), myreader("ColoreRigheG"), myreader("ColoreRigheB"))
		Intestazione_Riga2.ForeColor = System.Drawing.Color.FromArgb(myreader("ColoreRigheR"), myreader("ColoreRigheG"), myreader("ColoreRigheB"))
		Intestazione_Riga3.ForeColor = System.Drawing.Color.FromArgb(myreader("ColoreRigheR"), myreader("ColoreRigheG"), myreader("ColoreRigheB"))
		Intestazione_Riga4.ForeColor = System.Drawing.Color.FromArgb(myreader("ColoreRigheR"), myreader("ColoreRigheG"), myreader("ColoreRigheB"))
		Intestazione_Riga5.ForeColor = System.Drawing.Color.FromArgb(myreader("ColoreRigheR"), myreader("ColoreRigheG"), myreader("ColoreRigheB"))

		' Closed here, after the last field has been read, on the path where a row existed.
		myreader.Close()


	End Sub

	''' <summary>
	''' Runs for each data row after its bound fields are filled. Both tests compare text, so only
	''' the exact string "1" counts as true.
	''' </summary>
	Private Sub Detail1_Format(sender As Object, e As EventArgs) Handles Detail1.Format
		' A Descrizione5 of "1" shows the ImmaginePagata picture on that row. Any other value
		' hides it, so the setting never carries over to the next row.
		If Me.Descrizione5.Text = "1" Then
			Me.ImmaginePagata.Visible = True
		Else
			Me.ImmaginePagata.Visible = False
		End If

		' Bold rows print every column in black. Regular rows print Descrizione3 in green and
		' Descrizione4 in red, so that colour tells the two columns apart.
		If Me.Grassetto.Text = "1" Then
			Me.Descrizione1.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Bold)
			Me.Descrizione2.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Bold)
			Me.Descrizione3.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Bold)
			Me.Descrizione4.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Bold)
            Descrizione3.ForeColor = System.Drawing.Color.Black
            Descrizione4.ForeColor = System.Drawing.Color.Black

        Else
			Me.Descrizione1.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Regular)
			Me.Descrizione2.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Regular)
			Me.Descrizione3.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Regular)
			Me.Descrizione4.Font = New System.Drawing.Font("Arial", 8, Drawing.FontStyle.Regular)
            Descrizione3.ForeColor = System.Drawing.Color.Green
            Descrizione4.ForeColor = System.Drawing.Color.Red

        End If

	End Sub

	Private Sub PageFooter1_Format(sender As Object, e As EventArgs) Handles PageFooter1.Format

	End Sub


	Private Sub GroupHeader2_Format(sender As Object, e As EventArgs) Handles GroupHeader2.Format

	End Sub
End Class
