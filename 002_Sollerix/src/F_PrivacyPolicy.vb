' Shows a consent dialog that lets the user continue only after all three acceptance boxes are
' ticked. On Continua it marks acceptance in the local configuration table, then may insert an
' acceptance record on the central SQL Server, sets the global accepted flag and closes. Annulla
' ends the whole application instead. The links open each document in the browser returned by
' ChromeInstallato, or in the system default handler, and any launch error is ignored.
Imports System.Data.OleDb
Imports System.Convert
Imports System.String

Public Class F_PrivacyPolicy

	Private Sub F_PrivacyPolicy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The shared form icon is applied only when the global flag says one has been set.
		If g_IconaFormImposta Then
			Me.Icon = g_IconaForm
		End If
	End Sub
	Private Sub Continua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Continua.Click
		' Boxes are checked in a fixed order, so only the first unticked one is reported and
		' nothing is written until all three pass.
		If Not AccettoPrivacyPolicy.Checked Then
			MsgBox("Per poter continuare è necessario accettare le privacy policy", MsgBoxStyle.Exclamation)
		ElseIf Not AccettoTerminiECondizioni.Checked Then
			MsgBox("Per poter continuare è necessario accettare i termini e condizioni", MsgBoxStyle.Exclamation)
		ElseIf Not AccettoNominaResponsabile.Checked Then
			MsgBox("Per poter continuare è necessario accettare la nomina del responsabile", MsgBoxStyle.Exclamation)
		Else

			' The local write runs first, so if it throws, the server insert and the global flag
			' are both skipped.
			ScriviDatiAccettazioneDB()
			' A cloud-only archive always sends the record to the server; any other setup sends it
			' only when an internet connection is detected.
			If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
				ScriviDatiAccettazioneServer()
			Else
				If EsistenzaConnessioneInternet() Then
					ScriviDatiAccettazioneServer()
				End If
			End If


			' The flag is set only after both writes return without an exception.
			g_PrivacyPolicyAccettateSulDatabase = True
			Me.Close()


		End If

	End Sub

	Public Sub ScriviDatiAccettazioneDB()

		Dim Comando As New OleDb.OleDbCommand

		' With no WHERE clause, every row of TabellaConfigurazioni gets the flag. The shared
		' ConnessioneDB must already be open.
		g_Comando = "UPDATE TabellaConfigurazioni SET "
		g_Comando = g_Comando & "AccettazionePrivacyPolicy = 1 "

		Comando.CommandText = g_Comando
		Comando.Connection = ConnessioneDB
		Comando.ExecuteNonQuery()
		Comando.Dispose()

	End Sub

	Public Sub ScriviDatiAccettazioneServer()
		Dim Comando As New OleDb.OleDbCommand
		Dim Connessione As New OleDb.OleDbConnection

		' The server address comes from IPServerPrincipaleSQL, and the catalog is fixed to
		' DBUtenti.
		Connessione.ConnectionString = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=DBUtenti;User Id=YOUR_DB_USER;Password=YOUR_DB_PASSWORD;"
		Connessione.Open()
		Try

		g_Comando = "INSERT INTO PrivacyPolicy (PartitaIva, CloudCode, NomeDatabase,AccettazionePrivacyPolicy, AccettazioneTerminiECondizioni, AccettazioneNominaResponsabile, DataEOraAccettazionePrivacyPolicy, DataEOraAccettazioneTerminiECondizioni, DataEOraAccettazioneNominaResponsabile) "
		g_Comando = g_Comando & "VALUES ("
		g_Comando = g_Comando & "?,"
		g_Comando = g_Comando & "?,"
		g_Comando = g_Comando & "?,"
		' The three acceptance columns are literal 1s, because the dialog never lets the user
		' reach this point with a box unticked.
		g_Comando = g_Comando & "1, "
		g_Comando = g_Comando & "1, "
		g_Comando = g_Comando & "1, "
		g_Comando = g_Comando & "?, "
		g_Comando = g_Comando & "?, "
		g_Comando = g_Comando & "? "
		g_Comando = g_Comando & ")"

		Comando.CommandText = g_Comando
		Comando.Connection = Connessione
		' OleDb binds the ? markers by position and ignores the names, so these six calls must
		' stay in the same order as the markers. Concatenating with "" turns a Nothing global into
		' an empty string.
		Comando.Parameters.AddWithValue("@PartitaIva", "" & g_PartitaIvaInseritaInConfigurazioni)
		Comando.Parameters.AddWithValue("@CloudCode", "" & g_CloudCode)
		Comando.Parameters.AddWithValue("@NomeDatabase", "" & g_NomeDataBaseinCloud)
		' The timestamps are stored as text formatted by the current culture. Now is read three
		' times, so the values can differ slightly.
		Comando.Parameters.AddWithValue("@DataEOraAccettazionePrivacyPolicy", CStr(Now))
		Comando.Parameters.AddWithValue("@DataEOraAccettazioneTerminiECondizioni", CStr(Now))
		Comando.Parameters.AddWithValue("@DataEOraAccettazioneNominaResponsabile", CStr(Now))
		Comando.ExecuteNonQuery()
		Finally
			Comando.Dispose()

			Connessione.Close()
		End Try
	End Sub


	Private Sub LinkPrivacyPolicy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkPrivacyPolicy.LinkClicked
		' Launch failures are swallowed, so a bad URL or browser just opens nothing.
		On Error Resume Next
		' A non-empty result is passed as the program to run, with the URL as its argument.
		If ChromeInstallato() <> "" Then
			Process.Start(ChromeInstallato(), g_URLPrivacyPolicyIubenda)
		Else
			Process.Start(g_URLPrivacyPolicyIubenda)
		End If
		On Error GoTo 0
	End Sub

	Private Sub LinkTerminiECondizioni_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTerminiECondizioni.LinkClicked
		On Error Resume Next
		If ChromeInstallato() <> "" Then
			Process.Start(ChromeInstallato(), g_URLTerminiECondizioniIubenda)
		Else
			Process.Start(g_URLTerminiECondizioniIubenda)
		End If
		On Error GoTo 0
	End Sub

	Private Sub LinkNominaCondizioni_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNominaCondizioni.LinkClicked
		On Error Resume Next
		If ChromeInstallato() <> "" Then
			Process.Start(ChromeInstallato(), g_URLNominaResponsabileIubenda)
		Else
			Process.Start(g_URLNominaResponsabileIubenda)
		End If
		On Error GoTo 0
	End Sub

	Private Sub Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annulla.Click
		End
	End Sub

	Private Sub AccettoPrivacyPolicy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccettoPrivacyPolicy.CheckedChanged
		If AccettoPrivacyPolicy.Checked Then
			AccettoPrivacyPolicy.ForeColor = Color.Green
		Else
			' Unchecked boxes show dark red and turn green once ticked. The other two boxes follow
			' the same rule.
			AccettoPrivacyPolicy.ForeColor = Color.FromArgb(192, 0, 0)
		End If


	End Sub

	Private Sub AccettoTerminiECondizioni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccettoTerminiECondizioni.CheckedChanged
		If AccettoTerminiECondizioni.Checked Then
			AccettoTerminiECondizioni.ForeColor = Color.Green
		Else
			AccettoTerminiECondizioni.ForeColor = Color.FromArgb(192, 0, 0)
		End If
	End Sub

	Private Sub AccettoNominaResponsabile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccettoNominaResponsabile.CheckedChanged
		If AccettoNominaResponsabile.Checked Then
			AccettoNominaResponsabile.ForeColor = Color.Green
		Else
			AccettoNominaResponsabile.ForeColor = Color.FromArgb(192, 0, 0)
		End If
	End Sub
End Class
