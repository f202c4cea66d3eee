' Saves the additional data entered in six grids of the export form into TabellaDatiAggiuntiviPA,
' for the document whose index is shown in F_Documenti.Indice. It first deletes that document's
' existing rows, then builds one INSERT per grid row and writes the grid's name into the Tipo
' column. When g_ArchivioinCloud is False, each INSERT runs as soon as it is built. Otherwise the
' statements are joined into one string, passed through TraduciQueryPerSQL and run as a single
' batch at the end. Every statement is built in the shared g_Comando string and run on
' ConnessioneDB.
Imports System.Data.OleDb

Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid columns are read by position: cell 0 is the date and cell 1 the number. For every grid
    ''' except GrigliaDDT, cells 2, 3 and 4 feed CodiceCommessaConvenzione, CodiceCUP and CodiceCIG.
    ''' </summary>
    Public Sub SalvaDatiAggiuntivi()
        ' One command object serves the delete, every immediate insert and the final batch, and
        ' its text and connection are set again before each execution.
        Dim Comando As New OleDbCommand
        ' Collects the INSERT statements, each followed by a semicolon, only in cloud mode; in
        ' local mode it stays empty.
        Dim comandoLog As String = ""

        ' The delete runs at once in both modes, before any insert, so saving the same document
        ' again replaces its rows instead of adding duplicates. Val turns non-numeric index text
        ' into 0, so a blank index targets rows with IndiceDocumento 0.
        g_Comando = "DELETE from TabellaDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' A For from 0 to -1 would run no iterations anyway, so this check only makes the skip of
        ' an empty grid explicit.
        If GrigliaDDT.RowCount > 0 Then
            For c = 0 To GrigliaDDT.RowCount - 1
                g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG, Tipo, Data) "
                g_Comando += "VALUES ("
                ' The index is written unquoted, as a number, while each text field below wraps
                ' the ConvertiInStringa result in single quotes.
                g_Comando += "" & Val(F_Documenti.Indice.Text) & ", "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaDDT.Rows(c).Cells(1).FormattedValue)) & "', "
                ' GrigliaDDT carries only a date and a number, so the three code columns get empty
                ' strings, not Null.
                g_Comando += "'" & "" & "', " 'CodiceCommessaConvenzione
                g_Comando += "'" & "" & "', " 'CodiceCUP
                g_Comando += "'" & "" & "', " 'CodiceCIG
                ' Tipo stores the grid's name as literal text, which is the only thing that tells
                ' apart the rows coming from the six grids for the same document.
                g_Comando += "'" & "GrigliaDDT" & "', "
                If IsDateCris(GrigliaDDT.Rows(c).Cells(0).FormattedValue) = True Then
                    ' DateValue drops any time of day from the cell, and the resulting Date is
                    ' turned into text by concatenation before being quoted.
                    g_Comando += "'" & DateValue(GrigliaDDT.Rows(c).Cells(0).FormattedValue) & "' "
                Else
                    g_Comando += "Null "
                End If
                ' The closing parenthesis follows a value that already ends with a space, so a row
                ' without a date ends as "'GrigliaDDT', Null )".
                g_Comando += ")"
                ' In local mode each row is written immediately, so an insert that throws stops
                ' the method after the old rows are deleted and the earlier new rows are already
                ' saved.
                If g_ArchivioinCloud = False Then
                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()
                    Comando.Dispose()
                Else
                    ' With two DDT rows the log reads "INSERT ... );INSERT ... );", one statement
                    ' per row, each closed by a semicolon.
                    comandoLog &= g_Comando & ";"
                End If
            Next
        End If


        ' Same pattern as the DDT block, except that GrigliaOrdini fills all three code columns
        ' from its cells 2 to 4.
        If GrigliaOrdini.RowCount > 0 Then
            For c = 0 To GrigliaOrdini.RowCount - 1
                g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG, Tipo, Data) "
                g_Comando += "VALUES ("
                g_Comando += "" & Val(F_Documenti.Indice.Text) & ", "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaOrdini.Rows(c).Cells(1).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaOrdini.Rows(c).Cells(2).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaOrdini.Rows(c).Cells(3).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaOrdini.Rows(c).Cells(4).FormattedValue)) & "', "
                g_Comando += "'" & "GrigliaOrdini" & "', "
                ' Only a cell that passes IsDateCris goes through DateValue. Any other cell
                ' stores an unquoted SQL Null in Data.
                If IsDateCris(GrigliaOrdini.Rows(c).Cells(0).FormattedValue) = True Then
                    g_Comando += "'" & DateValue(GrigliaOrdini.Rows(c).Cells(0).FormattedValue) & "' "
                Else
                    g_Comando += "Null "
                End If
                g_Comando += ")"
                If g_ArchivioinCloud = False Then
                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()
                    Comando.Dispose()
                Else
                    comandoLog &= g_Comando & ";"
                End If
            Next
        End If

        ' GrigliaContratto uses the same column mapping as GrigliaOrdini and differs only in the
        ' Tipo text.
        If GrigliaContratto.RowCount > 0 Then
            For c = 0 To GrigliaContratto.RowCount - 1
                g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG, Tipo, Data) "
                g_Comando += "VALUES ("
                g_Comando += "" & Val(F_Documenti.Indice.Text) & ", "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaContratto.Rows(c).Cells(1).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaContratto.Rows(c).Cells(2).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaContratto.Rows(c).Cells(3).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaContratto.Rows(c).Cells(4).FormattedValue)) & "', "
                g_Comando += "'" & "GrigliaContratto" & "', "
                If IsDateCris(GrigliaContratto.Rows(c).Cells(0).FormattedValue) = True Then
                    g_Comando += "'" & DateValue(GrigliaContratto.Rows(c).Cells(0).FormattedValue) & "' "
                Else
                    g_Comando += "Null "
                End If
                g_Comando += ")"
                If g_ArchivioinCloud = False Then
                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()
                    Comando.Dispose()
                Else
                    comandoLog &= g_Comando & ";"
                End If
            Next
        End If

        ' GrigliaConvenzione follows the same mapping, with its rows tagged GrigliaConvenzione in
        ' Tipo.
        If GrigliaConvenzione.RowCount > 0 Then
            For c = 0 To GrigliaConvenzione.RowCount - 1
                g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG, Tipo, Data) "
                g_Comando += "VALUES ("
                g_Comando += "" & Val(F_Documenti.Indice.Text) & ", "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaConvenzione.Rows(c).Cells(1).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaConvenzione.Rows(c).Cells(2).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaConvenzione.Rows(c).Cells(3).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaConvenzione.Rows(c).Cells(4).FormattedValue)) & "', "
                g_Comando += "'" & "GrigliaConvenzione" & "', "
                If IsDateCris(GrigliaConvenzione.Rows(c).Cells(0).FormattedValue) = True Then
                    g_Comando += "'" & DateValue(GrigliaConvenzione.Rows(c).Cells(0).FormattedValue) & "' "
                Else
                    g_Comando += "Null "
                End If
                g_Comando += ")"
                If g_ArchivioinCloud = False Then
                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()
                    Comando.Dispose()
                Else
                    comandoLog &= g_Comando & ";"
                End If
            Next
        End If

        ' GrigliaRicezione rows follow the same mapping. Their place after the earlier grids
        ' decides where their statements sit in the cloud batch string.
        If GrigliaRicezione.RowCount > 0 Then
            For c = 0 To GrigliaRicezione.RowCount - 1
                g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG, Tipo, Data) "
                g_Comando += "VALUES ("
                g_Comando += "" & Val(F_Documenti.Indice.Text) & ", "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaRicezione.Rows(c).Cells(1).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaRicezione.Rows(c).Cells(2).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaRicezione.Rows(c).Cells(3).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaRicezione.Rows(c).Cells(4).FormattedValue)) & "', "
                g_Comando += "'" & "GrigliaRicezione" & "', "
                If IsDateCris(GrigliaRicezione.Rows(c).Cells(0).FormattedValue) = True Then
                    g_Comando += "'" & DateValue(GrigliaRicezione.Rows(c).Cells(0).FormattedValue) & "' "
                Else
                    g_Comando += "Null "
                End If
                g_Comando += ")"
                If g_ArchivioinCloud = False Then
                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()
                    Comando.Dispose()
                Else
                    comandoLog &= g_Comando & ";"
                End If
            Next
        End If

        ' GrigliaFatture is the last grid handled, so in cloud mode its statements close the batch
        ' string.
        If GrigliaFatture.RowCount > 0 Then
            For c = 0 To GrigliaFatture.RowCount - 1
                g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG, Tipo, Data) "
                g_Comando += "VALUES ("
                g_Comando += "" & Val(F_Documenti.Indice.Text) & ", "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaFatture.Rows(c).Cells(1).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaFatture.Rows(c).Cells(2).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaFatture.Rows(c).Cells(3).FormattedValue)) & "', "
                g_Comando += "'" & ConvertiInStringa(Trim(GrigliaFatture.Rows(c).Cells(4).FormattedValue)) & "', "
                g_Comando += "'" & "GrigliaFatture" & "', "
                If IsDateCris(GrigliaFatture.Rows(c).Cells(0).FormattedValue) = True Then
                    g_Comando += "'" & DateValue(GrigliaFatture.Rows(c).Cells(0).FormattedValue) & "' "
                Else
                    g_Comando += "Null "
                End If
                g_Comando += ")"
                If g_ArchivioinCloud = False Then
                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()
                    Comando.Dispose()
                Else
                    comandoLog &= g_Comando & ";"
                End If
            Next
        End If

        ' The batch runs only in cloud mode and only when at least one grid produced a statement.
        ' With every grid empty, only the earlier delete has changed the table.
        If g_ArchivioinCloud = True And comandoLog <> "" Then
            ' TraduciQueryPerSQL receives the whole semicolon-joined string, so all statements are
            ' converted together before a single ExecuteNonQuery sends them.
            comandoLog = TraduciQueryPerSQL(comandoLog)
            Comando.CommandText = comandoLog
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

    End Sub

End Class
