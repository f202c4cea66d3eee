' Creates or extends database tables with OleDb DDL statements sent over the shared ConnessioneDB,
' during a database update. Each public Sub handles one table and does work only when
' ConvertiInNumero shows the version before the update is lower than VersioneNEWDatabase. Every
' Sub follows the same order: it builds the statement in the global g_Comando, creates the table
' (with its Indice key), then adds each remaining column with its own ALTER TABLE ... ADD, whose
' column text comes from CampoDB for the current TipoDB. On Error Resume Next is active around all
' statements, so a failing statement, such as creating a table or column that already exists, is
' skipped and the next one still runs.
Partial Public Class F_CreazioneAggiornamentoDB
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Builds TabellaAssociataSchedaProduzione one column at a time; every column after Indice is
	''' added by its own ALTER TABLE statement, so a failure on one column does not stop the others.
	''' </summary>
	Public Sub TabellaAssociataSchedaProduzione()

		'"TabellaAssociataSchedaProduzione"

		'*******************************************************************************
		'*																			   *
		'*	Questa Function si occupa della creazione della Tabella TabellaAssociataSchedaProduzione.					   *
		'*																			   *
		'*******************************************************************************


		On Error Resume Next

		' A single command object carries every statement in this Sub; before each execution its
		' CommandText is set from g_Comando and its Connection to ConnessioneDB.
		Dim Comando As New OleDb.OleDbCommand
		' The table name is joined directly into each DDL string, so it must be a valid identifier
		' for both database types.
		Dim NomeTabella As String = "TabellaAssociataSchedaProduzione"

		' Version gate: both values go through ConvertiInNumero before the numeric comparison,
		' e.g. 3 before and 4 new runs the block, while 4 and 4 skips it and the method changes
		' nothing.
		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

			' Only the exact string "Access" takes the Access branch; any other TipoDB value gets
			' the identity-key CREATE TABLE form.
			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & NomeTabella & " "
			Else
				' Outside Access the key is created together with the table: Indice starts at 1
				' and rises by 1 for each new row.
				g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If

			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB
			' If the table already exists this statement fails and the error is ignored; the ALTER
			' statements below still run, and those for existing columns fail one by one, so only
			' missing columns end up added.
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			'Creazione della Colonna Indice Solo in caso di MDB
			If TipoDB = "Access" Then
				' Access tables are created without a column list, so Indice is added here as a
				' COUNTER primary key, the Access counterpart of the IDENTITY key in the other
				' branch.
				g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				Comando.CommandText = g_Comando

				Comando.Connection = ConnessioneDB
				Comando.ExecuteNonQuery()
				Comando.Dispose()
			End If


			' CampoDB receives the database type, column name, a generic type name and a size, and
			' its result is appended after ADD; the size is empty for numeric and date types and
			' "255" for TEXT.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAssociatoSchedaProduzione", "LONG", "")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()



			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceArticolo", "LONG", "")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()



			' Text columns in this table are all passed a length of 255.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceArticolo", "TEXT", "255")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DescrizioneArticolo", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "UMArticolo", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "QuantitaArticolo", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleQuantitaArticolo", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoArticolo", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoAcquistoArticolo", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Giacenza", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotalePrezzoAcquistoArticolo", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceIvaArticolo", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceMagazzino", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroLotto", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			' ScadenzaLotto and ScadenzaLottoOK use the generic DATE type, leaving the mapping for
			' the target database to CampoDB.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScadenzaLotto", "DATE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroLottoOK", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScadenzaLottoOK", "DATE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			' ArticoloNonMovimentaMagazzino is stored as INTEGER rather than as a boolean column
			' type.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ArticoloNonMovimentaMagazzino", "INTEGER", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

		End If

		' Turns the error handler off again for the rest of the Sub; errors skipped above are not
		' reported to the caller in any way.
		On Error GoTo 0

	End Sub

	''' <summary>
	''' Builds TabellaDestinazioniAnagrafica with the same create-then-alter sequence; unlike the
	''' other Subs, it also adds two columns after the version block.
	''' </summary>
	Public Sub TabellaDestinazioniAnagrafica()

		'"TabellaDestinazioniAnagrafica"

		'*******************************************************************************
		'*																			   *
		'*	Questa Function si occupa della creazione della Tabella TabellaDestinazioniAnagrafica.					   *
		'*																			   *
		'*******************************************************************************


		On Error Resume Next

		Dim Comando As New OleDb.OleDbCommand
		Dim NomeTabella As String = "TabellaDestinazioniAnagrafica"

		' Same version gate as the other Subs: the table and its main columns are created only
		' when the previous version is lower than the new one.
		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & NomeTabella & " "
			Else
				g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If

			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			'Creazione della Colonna Indice Solo in caso di MDB
			If TipoDB = "Access" Then
				' The Indice key column is added separately only for Access, for the same reason
				' as in the other tables.
				g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				Comando.CommandText = g_Comando

				Comando.Connection = ConnessioneDB
				Comando.ExecuteNonQuery()
				Comando.Dispose()
			End If

			'END PARTE CHE DEVE ESISTERE SEMPRE IN OGNI TABELLA
			'------------------------------------------------------

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RagioneSocialeDestinazione", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndirizzoDestinazione", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CapDestinazione", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ComuneDestinazione", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ProvinciaDestinazione", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "StatoDestinazione", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TelefonoDestinazione", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			' NoteDestinazione uses MEMO so its notes are not held to the 255-character limit of
			' the other text columns.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NoteDestinazione", "MEMO", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			' Predefinita is stored as an INTEGER value.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Predefinita", "INTEGER", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

		End If

		' These two ALTER statements sit outside the version check, so they run on every call;
		' e.g. with equal versions only ZonaDestinazione and CodiceDestinazione are attempted, and
		' if they already exist the errors are ignored.
		g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ZonaDestinazione", "TEXT", "255")

		Comando.CommandText = g_Comando

		Comando.Connection = ConnessioneDB
		Comando.ExecuteNonQuery()
		Comando.Dispose()

		' CodiceDestinazione is passed a length of 50, shorter than the 255 used for the other
		' text columns in this table.
		g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceDestinazione", "TEXT", "50")

		Comando.CommandText = g_Comando

		Comando.Connection = ConnessioneDB
		Comando.ExecuteNonQuery()
		Comando.Dispose()

		' Error handling returns to normal only after the two unconditional ALTER statements, so
		' their failures are also skipped.
		On Error GoTo 0

	End Sub

	''' <summary>
	''' Builds TabellaPrimaNota behind the version gate; each column is added by a separate
	''' statement whose failure does not stop the rest.
	''' </summary>
	Public Sub TabellaPrimaNota()

		'"TabellaPrimaNota"

		'*******************************************************************************
		'*																			   *
		'*	Questa Function si occupa della creazione della Tabella TabellaPrimaNota.					   *
		'*																			   *
		'*******************************************************************************


		On Error Resume Next

		Dim Comando As New OleDb.OleDbCommand
		Dim NomeTabella As String = "TabellaPrimaNota"

		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & NomeTabella & " "
			Else
				g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If

			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			'Creazione della Colonna Indice Solo in caso di MDB
			If TipoDB = "Access" Then
				g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				Comando.CommandText = g_Comando

				Comando.Connection = ConnessioneDB
				Comando.ExecuteNonQuery()
				Comando.Dispose()
			End If

			' IndiceAssociatoDocumento and IndiceAssociatoScadenza are plain LONG columns; no
			' foreign-key constraint is declared here, so nothing in the schema checks the values
			' they hold.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAssociatoDocumento", "LONG", "")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAssociatoScadenza", "LONG", "")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()

			' Data is added as a DATE column through CampoDB like the other columns.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Data", "DATE", "")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Conto", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Descrizione", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Soggetto", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			' Money in and money out are kept in two separate DOUBLE columns, Entrate and Uscite,
			' rather than one signed amount.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Entrate", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Uscite", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

		End If

		On Error GoTo 0

	End Sub

	''' <summary>
	''' Builds TabellaContiPrimaNota with the same create-then-alter sequence and error suppression
	''' as the other tables.
	''' </summary>
	Public Sub TabellaContiPrimaNota()

		'"TabellaContiPrimaNota"

		'*******************************************************************************
		'*																			   *
		'*	Questa Function si occupa della creazione della Tabella TabellaContiPrimaNota.					   *
		'*																			   *
		'*******************************************************************************


		On Error Resume Next

		Dim Comando As New OleDb.OleDbCommand
		Dim NomeTabella As String = "TabellaContiPrimaNota"

		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & NomeTabella & " "
			Else
				g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If

			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			'Creazione della Colonna Indice Solo in caso di MDB
			If TipoDB = "Access" Then
				g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				Comando.CommandText = g_Comando

				Comando.Connection = ConnessioneDB
				Comando.ExecuteNonQuery()
				Comando.Dispose()
			End If

			'END PARTE CHE DEVE ESISTERE SEMPRE IN OGNI TABELLA
			'------------------------------------------------------

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Conto", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			' SaldoIniziale is a DOUBLE and DataSaldo a DATE; they are added as separate columns,
			' and nothing in the schema ties one to the other.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SaldoIniziale", "DOUBLE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataSaldo", "DATE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


		End If

		On Error GoTo 0

	End Sub

	''' <summary>
	''' Builds TabellaContatoriPubblicita with the same create-then-alter sequence, adding its
	''' columns only during an upgrade.
	''' </summary>
	Public Sub TabellaContatoriPubblicita()

		'"TabellaContatoriPubblicita"

		'*******************************************************************************
		'*																			   *
		'*	Questa Function si occupa della creazione della Tabella TabellaContatoriPubblicita.					   *
		'*																			   *
		'*******************************************************************************


		On Error Resume Next

		Dim Comando As New OleDb.OleDbCommand
		Dim NomeTabella As String = "TabellaContatoriPubblicita"

		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then


			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & NomeTabella & " "
			Else
				g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If

			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			'Creazione della Colonna Indice Solo in caso di MDB
			If TipoDB = "Access" Then
				g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				Comando.CommandText = g_Comando

				Comando.Connection = ConnessioneDB
				Comando.ExecuteNonQuery()
				Comando.Dispose()
			End If

			'END PARTE CHE DEVE ESISTERE SEMPRE IN OGNI TABELLA
			'------------------------------------------------------

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataAggiornamentoRecord", "DATE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			' ClickSoftware, StampeDocumenti, StampeVarie and PDF are four separate INTEGER
			' columns, each added by its own statement.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ClickSoftware", "INTEGER", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "StampeDocumenti", "INTEGER", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "StampeVarie", "INTEGER", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PDF", "INTEGER", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


		End If

		On Error GoTo 0

	End Sub

	''' <summary>
	''' Builds TabellaRiferimentiDocumenti with the same create-then-alter sequence and the same
	''' version gate.
	''' </summary>
	Public Sub TabellaRiferimentiDocumenti()

		'"TabellaRiferimentiDocumenti"

		'*******************************************************************************
		'*																			   *
		'*	Questa Function si occupa della creazione della Tabella TabellaRiferimentiDocumenti.					   *
		'*																			   *
		'*******************************************************************************


		On Error Resume Next

		Dim Comando As New OleDb.OleDbCommand
		Dim NomeTabella As String = "TabellaRiferimentiDocumenti"

		If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

			If TipoDB = "Access" Then
				g_Comando = "CREATE TABLE " & NomeTabella & " "
			Else
				g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
			End If

			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()

			'Creazione della Colonna Indice Solo in caso di MDB
			If TipoDB = "Access" Then
				g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
				Comando.CommandText = g_Comando

				Comando.Connection = ConnessioneDB
				Comando.ExecuteNonQuery()
				Comando.Dispose()
			End If

			' IndiceDocumentoAssociato and IndiceDocumentoRiferimento are both LONG columns with
			' no declared constraint, so each row pairs two index values without the schema
			' checking them.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceDocumentoAssociato", "LONG", "")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceDocumentoRiferimento", "LONG", "")
			Comando.CommandText = g_Comando
			Comando.Connection = ConnessioneDB

			Comando.ExecuteNonQuery()
			Comando.Dispose()

			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DocumentoRiferimento", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroDocumentoRiferimento", "TEXT", "255")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


			' DataDocumentoRiferimento is the last column added; the Sub then turns the error
			' handler off and returns.
			g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataDocumentoRiferimento", "DATE", "")

			Comando.CommandText = g_Comando

			Comando.Connection = ConnessioneDB
			Comando.ExecuteNonQuery()
			Comando.Dispose()


		End If

		On Error GoTo 0

	End Sub

End Class
