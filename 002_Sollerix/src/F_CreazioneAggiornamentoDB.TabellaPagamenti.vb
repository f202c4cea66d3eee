' Creates the TabellaPagamenti table on ConnessioneDB and adds its columns one ALTER TABLE at a
' time. Each SQL statement is built in the shared g_Comando, and CampoDB supplies the column text
' for the current TipoDB. Table creation and the first group of columns run only when the stored
' database version is lower than the new one. The four August and December columns after that
' block run on every call. Any failing statement is skipped by On Error Resume Next, and the next
' one still runs.
Imports System.Data.OleDb


Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads ConnessioneDB, TipoDB and both version values, so these must be set and the connection
    ''' open before the call. Otherwise every statement fails silently, and nothing reports the
    ''' failure back to the caller.
    ''' </summary>
    Public Sub TabellaPagamenti()
        ' Turning errors into skips lets the unconditional ALTERs at the end run again on a table
        ' that already has those columns without stopping the method.
        On Error Resume Next
        ' A single command object serves every statement below; only CommandText is replaced
        ' before each ExecuteNonQuery.
        Dim Comando As New OleDbCommand
        Dim Nome_Tabella As String = "TabellaPagamenti"
        ' Both versions are compared as numbers after ConvertiInNumero. If the old version equals
        ' or exceeds the new one, table creation and every column in this block are skipped.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            ' Comandi Vari
            If TipoDB = "Access" Then
                ' For Access the CREATE TABLE has no column list; the key column Indice is added
                ' by the separate Access-only ALTER below.
                g_Comando = "CREATE TABLE " & Nome_Tabella & " "
            Else
                ' Other database types create the table with Indice as an auto-incrementing
                ' integer primary key that starts at 1 and steps by 1.
                g_Comando = "CREATE TABLE " & Nome_Tabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                ' If the table already exists this statement fails and is skipped, and the ALTERs
                ' that follow still try to add each column.
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Solo in Access
            If TipoDB = "Access" Then
                ' COUNTER is the Access auto-number type, so Indice here plays the same role as
                ' the IDENTITY column created for other database types.
                g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                With Comando
                    .CommandText = g_Comando
                    .Connection = ConnessioneDB
                    .ExecuteNonQuery()
                    .Dispose()
                End With
            End If
            ' Comandi Vari
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            ' Text columns pass "255" as the fourth CampoDB argument; integer and double columns
            ' pass an empty string there.
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With

            ' Comando di Esecuzione 
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "Descrizione", "TEXT", "255")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "NumeroRate", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "MesiPrimaRata", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "MesiPrimaRataPiuGiorni", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "MesiTraRate", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "MesiTraRatePiuGiorni", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "RipartizioneIva", "TEXT", "255")
            ' RipartizioneIva and DecorrenzaPrimaRata are declared as TEXT, unlike the integer
            ' month and day columns around them.
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "DecorrenzaPrimaRata", "TEXT", "255")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "DecorrenzaPrimaRataPiuGiorni", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "ImpostaDocumentoComePagato", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            ' 9.7.2
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "TipoRiba", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            ' 9.7.2.4
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "TipoBonificoBancario", "INTEGER", "")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            ' 9.7.2.5
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "Conto", "TEXT", "255")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            ' 9.7.4
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "CodicePerFatturaPA", "TEXT", "255")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            ' 9.7.4
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "DescrizioneSpeseIncasso", "TEXT", "255")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            ' 9.7.4
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "ImportoSpeseIncasso", "DOUBLE", "")
            ' ImportoSpeseIncasso is the only DOUBLE column, so it can hold fractional amounts,
            ' unlike the INTEGER fields.
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
            ' Lancio il comando
            ' 9.7.4
            g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "CodiceIvaSpeseIncasso", "TEXT", "255")
            With Comando
                .CommandText = g_Comando
                .Connection = ConnessioneDB
                .ExecuteNonQuery()
                .Dispose()
            End With
        End If
        ' 9.7.8
        g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "RateDiAgosto", "TEXT", "50")
        ' From here on the statements sit outside the version check and run on every call. On a
        ' table that already has these columns, each ALTER fails and is skipped. The text columns
        ' in this group use a length of "50" rather than "255".
        With Comando
            .CommandText = g_Comando
            .Connection = ConnessioneDB
            .ExecuteNonQuery()
            .Dispose()
        End With
        ' Lancio il comando
        g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "GiorniPosticipaAgosto", "INTEGER", "")
        With Comando
            .CommandText = g_Comando
            .Connection = ConnessioneDB
            .ExecuteNonQuery()
            .Dispose()
        End With
        ' Lancio il comando

        ' 9.7.8
        g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "RateDiDicembre", "TEXT", "50")
        ' December repeats the August pattern: a 50-length text column followed by an integer
        ' column of days.
        With Comando
            .CommandText = g_Comando
            .Connection = ConnessioneDB
            .ExecuteNonQuery()
            .Dispose()
        End With
        ' Lancio il comando
        g_Comando = "ALTER TABLE " & Nome_Tabella & " ADD " & CampoDB(TipoDB, "GiorniPosticipaDicembre", "INTEGER", "")
        ' After this last statement, On Error GoTo 0 restores normal error handling before the
        ' method returns.
        With Comando
            .CommandText = g_Comando
            .Connection = ConnessioneDB
            .ExecuteNonQuery()
            .Dispose()
        End With
        ' Lancio il comando

        On Error GoTo 0
    End Sub

End Class
