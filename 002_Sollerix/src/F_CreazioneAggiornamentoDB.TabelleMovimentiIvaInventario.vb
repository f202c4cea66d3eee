' Creates or extends three tables during the database update: TabellaMovimentiArticoli,
' TabellaIvaDelDocumento and TabellaInventario. Each public sub follows the same path: it compares
' the stored pre-update version with the new version, and only when the old one is lower does it
' send a CREATE TABLE and then one ALTER TABLE ... ADD per column through the shared connection
' ConnessioneDB. The SQL text passes through g_Comando, and each column definition comes from
' CampoDB, which is given TipoDB, the column name, a generic type and a size. Every sub runs under
' On Error Resume Next, so a failing statement is skipped and the next one still runs; calling a
' sub again on an existing table therefore only adds the columns it lacks. ConnessioneDB must
' already be open and TipoDB set before any of these subs is called.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "TabellaMovimentiArticoli"

    ''' <summary>
    ''' Builds TabellaMovimentiArticoli one column at a time. Nothing is returned and no error
    ''' reaches the caller, so the only way to check success is to inspect the table afterwards.
    ''' </summary>
    Public Sub TabellaMovimentiArticoli()

        ' From here on, every failing statement is ignored and execution continues with the next
        ' line. This lets the CREATE fail harmlessly when the table exists while later ALTERs
        ' still add new columns. It also hides a closed connection or a rejected definition, which
        ' would leave the table missing or incomplete with no message.
        On Error Resume Next

        ' One command object serves every statement. CommandText and Connection are set again
        ' before each ExecuteNonQuery, so each block stands on its own and can be moved or removed
        ' without touching its neighbours.
        Dim Comando As New OleDbCommand
        Dim NomeTabella = "TabellaMovimentiArticoli"

        ' The update runs only when the pre-update version is lower than the new one after both
        ' pass through ConvertiInNumero. For example, results of 10 and 11 run the block, while 11
        ' and 11 skip it and leave the table untouched.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' TipoDB chooses the dialect: the exact string "Access" takes the first branch, and
            ' any other value is treated as MS-SQL.
            If TipoDB = "Access" Then
                ' On Access the table is created without columns, and the key column Indice is
                ' added by the separate ALTER below. The two Access-only steps must therefore stay
                ' together and in this order.
                g_Comando = "CREATE TABLE " & NomeTabella & " "

            Else
                'MS-SQL
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"

            End If

            ' The statement text is read from g_Comando, which is not local to this sub. After the
            ' sub returns, it still holds the last statement built.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Only Access needs this step, since on MS-SQL Indice was already declared as an
            ' identity primary key in the CREATE. Running it there would try to add a duplicate
            ' column, and the error handler would skip it.
            If TipoDB = "Access" Then
                ' CampoDB receives the database type, the column name, a generic type and a size,
                ' and returns the definition appended after ADD. Here the whole "COUNTER PRIMARY
                ' KEY" phrase is passed in the type slot.
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' From here each column gets its own ALTER TABLE, so a failure affects only that
            ' column. If one definition is rejected, the table lacks just that column and every
            ' later one is still added.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataCreazione", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataModifica", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceDocumento", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Text columns pass "255" as the size argument, while numeric, date and memo columns
            ' pass an empty size.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroDocumento", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SerieDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataDocumento", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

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

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indirizzo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Cap", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Comune", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Provincia", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PartitaIva", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceFiscale", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Descrizione is the only MEMO column in this table, so it is the one text column not
            ' declared with the 255 size.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Descrizione", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "UM", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Quantities and prices are declared DOUBLE, a floating point type, so sums over these
            ' columns may carry rounding residue in the last digits.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Qta", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoUnitario", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoTotale", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceIva", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreIva", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Scarica, Carica, Impegna, OrdinaPerCliente and OrdinaAFornitore are five separate
            ' DOUBLE columns rather than one signed quantity, so a query combining them has to
            ' read each column.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Scarica", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Carica", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Impegna", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "OrdinaPerCliente", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "OrdinaAFornitore", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Evaso is declared INTEGER, unlike the DOUBLE columns around it, while TotaleEvasi
            ' further down is DOUBLE.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Evaso", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' A column added to this list reaches an existing database only on a run where the
            ' version guard passes, because the whole block is skipped otherwise.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataRiferimentoMovimentoArticoli", "DATE", "")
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

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScadenzaLotto", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleEvasi", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' TipoMovimento is the last column added. A new column goes after it as another block
            ' of the same five lines.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoMovimento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        ' Turns off the resume-next handling before returning. The If block may have been skipped
        ' entirely, in which case no statement was sent.
        On Error GoTo 0

    End Sub

#End Region

#Region "TabellaIvaDelDocumento"

    ''' <summary>
    ''' Applies the same steps to the table holding Iva rows per document. Each row points to a
    ''' document through IndiceDocumento and repeats the document's code, type, number, series and
    ''' date.
    ''' </summary>
    Public Sub TabellaIvaDelDocumento()

        ' As in the other subs, a failing CREATE or ALTER is skipped, so rerunning this on an
        ' existing table only adds the missing columns.
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella = "TabellaIvaDelDocumento"

        ' The version guard is repeated here because this public sub can be called without the
        ' others.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "

            Else
                'MS-SQL
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"

            End If

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Access-only key column, needed because the Access CREATE above declares no columns.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' IndiceDocumento is LONG, the same type as the document index in
            ' TabellaMovimentiArticoli, so the two tables can be matched on it without conversion.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceDocumento", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Valore", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Importo", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Imponibile", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' CodiceAnagrafica is TEXT 255 here as in the movements table, but this table carries
            ' no IndiceAnagrafica column.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TotaleIvato", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroDocumento", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SerieDocumento", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataDocumento", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' DataRiferimento is a second date next to DataDocumento. The movements table uses
            ' DataRiferimentoMovimentoArticoli instead.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataRiferimento", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' ImponibilePerRegistroIva and ImpostaPerRegistroIva are separate columns beside
            ' Imponibile and Importo, so a row can hold values that differ from those two.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImponibilePerRegistroIva", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImpostaPerRegistroIva", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            ' EsigibilitaIva is the last column of this table and the only text column after the
            ' document fields.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "EsigibilitaIva", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        ' Turns error handling back to normal before the sub ends, whether or not the guarded
        ' block ran.
        On Error GoTo 0

    End Sub

#End Region

#Region "TabellaInventario"

    ''' <summary>
    ''' Applies the same pattern to the inventory table. After the key it adds code, type, number,
    ''' two dates, Annotazioni, TipoCalcolo and CodiceMagazzino. All of these are TEXT 255 except
    ''' NumeroInventario, which is LONG, and the two dates.
    ''' </summary>
    Public Sub TabellaInventario()

        ' Errors are swallowed here too, so without an open connection the table stays absent and
        ' the caller is not told.
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella = "TabellaInventario"

        ' The same version guard as the other two subs. With equal versions nothing below runs.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "

            Else
                'MS-SQL
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"

            End If

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Access-only key column, needed because the Access CREATE declares no columns; MS-SQL
            ' already has Indice from its CREATE.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' Each inventory column follows the same five-line block, and a rejected definition
            ' drops only that one column.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceInventario", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoInventario", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' NumeroInventario is LONG, matching NumeroDocumento in the other tables rather than
            ' the TEXT code columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NumeroInventario", "LONG", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataInventario", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


            ' Like the other tables, this one keeps a separate reference date next to the main
            ' date.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DataRiferimentoInventario", "DATE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Annotazioni is declared with size 255, unlike Descrizione in the movements table,
            ' which is MEMO.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Annotazioni", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoCalcolo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' CodiceMagazzino has the same type and size as the column of the same name in
            ' TabellaMovimentiArticoli, so values can be compared between the two tables directly.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceMagazzino", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()


        End If

        ' Resume-next handling ends here, just before the sub returns.
        On Error GoTo 0

    End Sub

#End Region

End Class
