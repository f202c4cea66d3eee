' Creates or extends four tables during a database update: an IVA liquidation detail table, an IVA
' summary table, an agents table and an agent movements table. Each routine does work only when
' the old database version number is lower than the new one. It then creates its table with an
' auto-numbered Indice key, written in the dialect chosen by TipoDB, and adds the remaining
' columns one ALTER TABLE at a time from field clauses returned by CampoDB. All four routines
' share the global connection ConnessioneDB and the global g_Comando string. Each one silences its
' own errors with On Error Resume Next, so a failing statement is skipped and the next one still
' runs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class F_CreazioneAggiornamentoDB
	Inherits System.Windows.Forms.Form

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''' TABELLA LIQUIDAZIONE IVA ''''''''''''''''''''''''''''
	Sub TabellaLiquidazioneIva()

		' With errors resumed, a CREATE against a table that already exists, or an ADD of a column
		' that is already there, does not stop the routine; the statements after it still run, so
		' any columns still missing are added even when the table existed before.
		On Error Resume Next
		' One command object serves every statement in this routine; before each execution it gets
		' the current g_Comando text and the shared ConnessioneDB connection.
		Dim myCommandAS As New OleDb.OleDbCommand
		Dim TabellaAS As String = "TabellaLiquidazioneIva"

		' Version gate: both values go through ConvertiInNumero and are compared as numbers, e.g.
		' 7 before and 8 new runs the whole block, while 8 and 8 skips it and the routine does
		' nothing.
		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
			' The Access branch issues CREATE TABLE with no column list and adds the Indice key in
			' a separate step below; any other TipoDB gets Indice as an IDENTITY key seeded at 1
			' with step 1 inside the CREATE itself.
			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & TabellaAS & " "
			Else
				g_Comando = "CREATE TABLE " & TabellaAS & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If
			' The CREATE must run before any ALTER so the added columns have a table to attach to;
			' g_Comando is overwritten by each statement, so after the routine it holds only the
			' last SQL text.
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			' Access only: adds Indice as a COUNTER primary key, giving Access tables the same
			' auto-numbered key that the other branch declared inline.
			If TipoDB = "Access" Then
				g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				myCommandAS.CommandText = g_Comando
				myCommandAS.Connection = ConnessioneDB
				myCommandAS.ExecuteNonQuery()
				myCommandAS.Dispose()
			End If

			' Each ADD appends the clause CampoDB returns for the database type, field name, type
			' keyword and size; text fields pass "255" as size, while LONG, DOUBLE, DATE and
			' INTEGER fields pass an empty size.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "IndiceDocumento", "LONG", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Tipo", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()


			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "RiferimentoInterno", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Documento", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			' Numero and Serie are stored as TEXT here, unlike NumeroDocumento in the agent
			' movements table, which is LONG.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Numero", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Serie", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Data", "DATE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Cliente", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Totale", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Iva", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' IVA owed and IVA credited are kept as two separate DOUBLE columns rather than one
			' signed amount.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "IvaADebito", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "IvaACredito", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "EsigibilitaIva", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "TipoMovimento", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "DataLiquidazioneIva", "DATE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			' SplitPayment is stored as an INTEGER, not as text or a boolean type.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "SplitPayment", "INTEGER", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

		End If

		' Turns off the resume-next handler; since the sub ends here, this marks the end of the
		' section whose errors are skipped.
		On Error GoTo 0

	End Sub

	''' <summary>
	''' Follows the same create-then-extend sequence as the liquidation table, for a summary table
	''' holding period flags, period identifiers and running amounts.
	''' </summary>
	Public Sub TabellaRiepilogoIva()

		' Errors are skipped here as well, so a rerun against an existing table only adds the
		' columns that fail to exist.
		On Error Resume Next
		Dim myCommandAS As New OleDb.OleDbCommand
		Dim TabellaAS As String = "TabellaRiepilogoIva"

		' The same numeric version comparison decides whether anything is created; when it is
		' false, neither the table nor its columns are touched.
		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & TabellaAS & " "
			Else
				g_Comando = "CREATE TABLE " & TabellaAS & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			' Access only: the key column is added after the bare CREATE, so it comes before the
			' other columns in the Access table.
			If TipoDB = "Access" Then
				g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				myCommandAS.CommandText = g_Comando
				myCommandAS.Connection = ConnessioneDB
				myCommandAS.ExecuteNonQuery()
				myCommandAS.Dispose()
			End If
			' Mensile and Trimestrale are INTEGER columns, while Anno, Mese and Trimestre below
			' are TEXT of size 255, so period identifiers are stored as strings.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Mensile", "INTEGER", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Trimestrale", "INTEGER", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Anno", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Mese", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Trimestre", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' The four amount columns from here on are DOUBLE and pass an empty size to CampoDB.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "AccontoGiaVersato", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "SaldoPrecedenteADebito", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "SaldoPrecedenteACredito", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Maggiorazione", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()


		End If

		' Ends the silenced section just before the sub returns.
		On Error GoTo 0

	End Sub

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''''''''''''' TABELLA AGENTI ''''''''''''''''''''''''''''
	Sub TabellaAgenti()
		' Any failing CREATE or ADD is skipped so that the rest of the agents columns are still
		' attempted.
		On Error Resume Next
		Dim myCommandAS As New OleDb.OleDbCommand
		Dim TabellaAS As String = "TabellaAgenti"
		' Gate on the converted version numbers; an old value equal to or above the new one leaves
		' the agents table unchanged.
		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
			' Here too, Access gets a bare CREATE and a later COUNTER key, and other database
			' types get an IDENTITY(1,1) key inline.
			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & TabellaAS & " "
			Else
				g_Comando = "CREATE TABLE " & TabellaAS & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			' Must follow the CREATE; if the Access table already had Indice, this ADD fails and
			' is skipped.
			If TipoDB = "Access" Then
				g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				myCommandAS.CommandText = g_Comando
				myCommandAS.Connection = ConnessioneDB
				myCommandAS.ExecuteNonQuery()
				myCommandAS.Dispose()
			End If

			' Codice and Agente are both TEXT 255; this routine declares no uniqueness on Codice.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Agente", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' The commission percentage is a DOUBLE, while Attivo and Predefinito below are stored
			' as INTEGER values.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "PercentualeProvvigione", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Predefinito", "INTEGER", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' TipoProvvigione is free TEXT; the schema does not restrict which values it may hold.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "TipoProvvigione", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

		End If
		' Disables the resume-next handler before the sub ends.
		On Error GoTo 0

	End Sub


	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''''''''''''''''''''' TABELLA MOVIMENTI AGENTI ''''''''''''''''''''''''''''''

	Public Sub TabellaMovimentiAgenti()

		' Skips failing statements so that an existing movements table still receives any columns
		' it lacks.
		On Error Resume Next
		Dim myCommandAS As New OleDb.OleDbCommand
		Dim TabellaAS As String = "TabellaMovimentiAgenti"
		' Runs the build only when the converted old version is lower than the new one, e.g. 7
		' versus 8; otherwise nothing is executed.
		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
			' Access gets a bare CREATE followed by a COUNTER key; other database types get Indice
			' as IDENTITY(1,1) directly.
			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & TabellaAS & " "
			Else
				g_Comando = "CREATE TABLE " & TabellaAS & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()
			' Access only: adds the auto-numbered primary key before the data columns.
			If TipoDB = "Access" Then
				g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				myCommandAS.CommandText = g_Comando
				myCommandAS.Connection = ConnessioneDB
				myCommandAS.ExecuteNonQuery()
				myCommandAS.Dispose()
			End If

			' Each movement row keeps its own copies of the agent code and names; no foreign key
			' to TabellaAgenti is declared, so the schema does not tie these values to an agent
			' row.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "CodiceAgente", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Agente", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "DescrizioneLungaAgente", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' Document reference fields follow: IndiceDocumento and NumeroDocumento are LONG, and
			' the code, type, series and long description are TEXT.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "IndiceDocumento", "LONG", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "CodiceDocumento", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "TipoDocumento", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' NumeroDocumento is numeric here, whereas the liquidation table stores its document
			' number as TEXT.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "NumeroDocumento", "LONG", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "SerieDocumento", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "DataDocumento", "DATE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "DescrizioneLungaDocumento", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' Customer data is copied into the movement as well: its index as LONG, and its code,
			' name and address parts as TEXT 255.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "DescrizioneLungaCliente", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Indirizzo", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Cap", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Comune", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Provincia", "TEXT", "255")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' The calculation base, the commission and the accrued commission are DOUBLE amounts
			' added with an empty size.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "BaseDiCalcolo", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "Provvigione", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "ProvvigioneMaturata", "DOUBLE", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()

			' ProvvigionePagata is stored as an INTEGER, unlike the DOUBLE amount columns above
			' it.
			g_Comando = "ALTER TABLE " & TabellaAS & " ADD " & CampoDB(TipoDB, "ProvvigionePagata", "INTEGER", "")
			myCommandAS.CommandText = g_Comando
			myCommandAS.Connection = ConnessioneDB
			myCommandAS.ExecuteNonQuery()
			myCommandAS.Dispose()


		End If

		' Ends the silenced section; because it is the last statement, it has no effect on later
		' code in this sub.
		On Error GoTo 0

	End Sub

End Class
