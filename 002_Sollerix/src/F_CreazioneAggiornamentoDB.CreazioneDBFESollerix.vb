Imports System.IO

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "Creazione DBF E-Sollerix"

    Public Sub CreaDBFESollerix()
        ' Every failing statement below is skipped and execution continues with the next one. On
        ' an existing database this makes the routine work as an upgrade. CREATE TABLE fails for
        ' tables already present, and each ALTER fails only for a column that already exists, so
        ' only missing tables and columns are added. A failed Create or Open is not skipped: it is
        ' raised to the caller, because every later command would fail without the connection.
        On Error Resume Next
        Dim catalogo As ADOX.Catalog
        Dim comando As New OleDb.OleDbCommand
        Dim connessione As New OleDb.OleDbConnection
        Dim nomeTabella As String
        Dim chiave As ADOX.Key
        Dim tabella As ADOX.Table

        catalogo = New ADOX.Catalog
        tabella = New ADOX.Table
        chiave = New ADOX.Key

        ' The file is created only when it is missing, so an existing database keeps its data and
        ' schema. Create and the connection string below use the same provider, path and password;
        ' if they ever differ, Open fails on a file this routine has just made.
        On Error GoTo 0
        If File.Exists(g_PercorsoDBFESollerix) = False Then
            catalogo.Create("Provider=" & "Microsoft.Jet.OLEDB.4.0" & ";" & "Data Source=" & g_PercorsoDBFESollerix & ";Jet OLEDB:Database Password=" & "DB_PASSWORD_PLACEHOLDER" & "")
            CallByName(catalogo.ActiveConnection, "Close", CallType.Method)
        End If
        ' Set on every call, whether or not the file was just created.
        StringaConnessioneDBLSollerix = "Provider=" & "Microsoft.Jet.OLEDB.4.0" & ";" & "Data Source=" & g_PercorsoDBFESollerix & ";Jet OLEDB:Database Password=" & "DB_PASSWORD_PLACEHOLDER" & ""
        connessione.ConnectionString = StringaConnessioneDBLSollerix
        connessione.Open()
        On Error Resume Next

        'Creazione Tabella TabellaVersioneSoftware
        comando = New OleDb.OleDbCommand
        nomeTabella = "TabellaVersioneSoftware"
        ' The table starts with no columns, and each column is added by its own ALTER. A column
        ' that already exists or is rejected therefore does not stop the others. To add a column,
        ' append another ALTER block for that table. Changing the type or size of an existing
        ' block has no effect on databases where that column is already present, because that
        ' ALTER simply fails and is skipped.
        g_Comando = "CREATE TABLE " & nomeTabella & " "
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Indice
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Indice COUNTER PRIMARY KEY"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Versione
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Versione TEXT(50)"
        ' TEXT(n) sets the maximum number of characters. Jet rejects a longer value on insert or
        ' update rather than truncating it, so data written here must fit these sizes.
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo NomeSoftware
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN NomeSoftware TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella

        'Creazione Tabella TabellaFEInviate
        nomeTabella = "TabellaFEInviate"
        g_Comando = "CREATE TABLE " & nomeTabella & " "
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Indice
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Indice COUNTER PRIMARY KEY"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo CodiceUtente2C
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN CodiceUtente2C TEXT(100)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo IdSdi
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN IdSdi TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo DataSdi
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN DataSdi DATETIME"
        ' In Jet SQL, DATETIME and DATE name the same Date/Time type. DataSdi and DataDocumento
        ' are stored alike, and both can hold a time part.
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo ProgressivoInvio
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN ProgressivoInvio TEXT(20)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo PartitaIva
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN PartitaIva TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo NumeroDocumento
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN NumeroDocumento TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo DataDocumento
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN DataDocumento DATE"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Esito
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Esito TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo DataAggiornamentoRecord
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN DataAggiornamentoRecord DATE"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo TipoDocumento
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN TipoDocumento TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Id2CSol
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Id2CSol TEXT(100)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo FormatoTrasmissione
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN FormatoTrasmissione TEXT(10)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo MessaggioEsito
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN MessaggioEsito TEXT(100)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo IdEsito
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN IdEsito TEXT(100)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo NomeFileOriginaleFatturaPA
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN NomeFileOriginaleFatturaPA TEXT(100)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo CodiceFiscaleDestinatario
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN CodiceFiscaleDestinatario TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo AnagraficaDestinatario
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN AnagraficaDestinatario TEXT(255)"
        ' 255 is the largest size a Jet TEXT column accepts. A longer value would need a MEMO
        ' column instead.
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella

        'Creazione Tabella TabellaFERicevute
        nomeTabella = "TabellaFERicevute"
        ' Same field layout idea as TabellaFEInviate, but with sender data (RagioneSociale,
        ' CodiceFiscaleMittente) in place of recipient data, and its own status columns.
        g_Comando = "CREATE TABLE " & nomeTabella & " "
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Indice
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Indice COUNTER PRIMARY KEY"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo CodiceUtente2C
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN CodiceUtente2C TEXT(100)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo IdSdi
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN IdSdi TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo DataSdi
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN DataSdi DATETIME"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo PartitaIva
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN PartitaIva TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo RagioneSociale
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN RagioneSociale TEXT(250)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Stato
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Stato TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo CampoPerAggiornamentoRecord
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN CampoPerAggiornamentoRecord TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo NumeroDocumento
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN NumeroDocumento TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo DataDocumento
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN DataDocumento DATE"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo TipoDocumento
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN TipoDocumento TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo IdDocumento
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN IdDocumento TEXT(100)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Formato
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Formato TEXT(20)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo CanaleSdi
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN CanaleSdi TEXT(20)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo CodiceUfficio
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN CodiceUfficio TEXT(20)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo CodiceFiscaleMittente
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN CodiceFiscaleMittente TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo StatoEsiti
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN StatoEsiti TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo NomeFile
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN NomeFile TEXT(50)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella

        'Creazione Tabella TabellaRisultati
        nomeTabella = "TabellaRisultati"
        ' Each step in this table follows the same rule as the others. On an existing database
        ' only the columns not yet present are added.
        g_Comando = "CREATE TABLE " & nomeTabella & " "
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Indice
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Indice COUNTER PRIMARY KEY"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo CodiceUtente2C
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN CodiceUtente2C TEXT(100)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella
        'Modifica Tabella campo Descrizione
        g_Comando = "ALTER TABLE " & nomeTabella & " ADD COLUMN Descrizione TEXT(255)"
        comando.CommandText = g_Comando
        comando.Connection = connessione
        comando.ExecuteNonQuery()
        comando.Dispose()
        'Fine modifica tabella

        connessione.Close()
        ' Restores normal error handling. The Close above still ran under Resume Next, so a
        ' failure there is skipped too.
        On Error GoTo 0
    End Sub

#End Region

End Class
