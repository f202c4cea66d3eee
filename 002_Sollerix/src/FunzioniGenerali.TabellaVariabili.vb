' Copies the rows of the in-memory array VTabellaVariabiliNEW into the database table
' TabellaVariabiliNEW, then calls PulisciVettoreTabellaVariabiliNEW. Each row uses columns 1 to 7
' of the array, and reading stops at the first row whose column 1 is empty. With a local archive,
' each row is sent as its own parameterised INSERT. With a cloud archive, all rows are joined into
' one batch that is run once. Empty cells are written as an empty string, 0 or a null date.
Imports Sollerix.ClassAttachments
Imports System.Data.OleDb
Imports Sollerix.ClassTreePath
Imports Sollerix.ClassStoricoDocumenti
Imports Sollerix.ClassGadgetPredefiniti

Partial Module FunzioniGenerali

#Region " DICHIARAZIONI VARIABILI "

    Public Sub ScriviInTabellaVariabiliNEW()

        Dim Comando As OleDbCommand
        Dim Indice As Integer

        Comando = New OleDbCommand()

        If g_ArchivioinCloud = False Then   ' --- LOCALE ---

            ' At most 100 rows are read, starting from index 1. Any filled rows after the first
            ' empty key are ignored.
            For Indice = 1 To 100

                g_Comando = "INSERT INTO TabellaVariabiliNEW (IndiceTEXT, NomeVariabile, ValoreString, ValoreInteger, ValoreLong, ValoreDouble, ValoreDate) VALUES ( @IndiceTEXT, @NomeVariabile, @ValoreString, @ValoreInteger, @ValoreLong, @ValoreDouble, @ValoreDate)"

                Comando.Connection = ConnessioneDB
                Comando.CommandText = g_Comando

                ' Column 1 is the key. Nothing or "" here ends the loop, so no row after it is
                ' written.
                If IsNothing(VTabellaVariabiliNEW(Indice, 1)) Or VTabellaVariabiliNEW(Indice, 1) = "" Then
                    Exit For
                End If

                ' The same command object serves every row, so the previous row's parameters are
                ' removed before new ones are added.
                Comando.Parameters.Clear()

                ' OleDb binds parameters by position, so they are added in the same order as the
                ' columns in the INSERT.
                Comando.Parameters.AddWithValue("@IndiceTEXT", VTabellaVariabiliNEW(Indice, 1))

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 2)) And Not VTabellaVariabiliNEW(Indice, 2) = "" Then
                    Comando.Parameters.AddWithValue("@NomeVariabile", VTabellaVariabiliNEW(Indice, 2))
                Else
                    Comando.Parameters.AddWithValue("@NomeVariabile", "")
                End If

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 3)) And Not VTabellaVariabiliNEW(Indice, 3) = "" Then
                    Comando.Parameters.AddWithValue("@ValoreString", VTabellaVariabiliNEW(Indice, 3))
                Else
                    Comando.Parameters.AddWithValue("@ValoreString", "")
                End If

                ' Empty numeric cells become 0 rather than null.
                If Not IsNothing(VTabellaVariabiliNEW(Indice, 4)) And Not VTabellaVariabiliNEW(Indice, 4) = "" Then
                    Comando.Parameters.AddWithValue("@ValoreInteger", VTabellaVariabiliNEW(Indice, 4))
                Else
                    Comando.Parameters.AddWithValue("@ValoreInteger", 0)
                End If

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 5)) And Not VTabellaVariabiliNEW(Indice, 5) = "" Then
                    Comando.Parameters.AddWithValue("@ValoreLong", VTabellaVariabiliNEW(Indice, 5))
                Else
                    Comando.Parameters.AddWithValue("@ValoreLong", 0)
                End If

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 6)) And Not VTabellaVariabiliNEW(Indice, 6) = "" Then
                    Comando.Parameters.AddWithValue("@ValoreDouble", VTabellaVariabiliNEW(Indice, 6))
                Else
                    Comando.Parameters.AddWithValue("@ValoreDouble", 0)
                End If

                ' A value is bound only when IsDateCris accepts column 7. Otherwise the column
                ' gets a database null.
                If IsDateCris(VTabellaVariabiliNEW(Indice, 7)) And Not VTabellaVariabiliNEW(Indice, 7) = "" Then
                    Comando.Parameters.AddWithValue("@ValoreDate", DateValue(VTabellaVariabiliNEW(Indice, 7)))
                Else
                    Comando.Parameters.AddWithValue("@ValoreDate", DBNull.Value)
                End If

                ' Each row is written immediately, so a failure on one row leaves the earlier rows
                ' already inserted.
                Comando.ExecuteNonQuery()

                Comando.Dispose()

            Next Indice

        Else    ' --- CLOUD ---

            ' g_Comando is shared and built with &=, so without this reset the batch would start
            ' with the text left by the local branch or an earlier call.
            g_Comando = ""      ' --- NON RIMUOVI ---

            For Indice = 1 To 100

                If IsNothing(VTabellaVariabiliNEW(Indice, 1)) Or VTabellaVariabiliNEW(Indice, 1) = "" Then
                    Exit For
                End If

                ' Every row adds a full INSERT to a single string, and the whole batch is run once
                ' after the loop.
                g_Comando &= "INSERT INTO TabellaVariabiliNEW (IndiceTEXT, NomeVariabile, ValoreString, ValoreInteger, ValoreLong, ValoreDouble, ValoreDate) "

                g_Comando &= "VALUES (?, ?, ?, "

                ' Appending Indice keeps parameter names distinct across rows. The order of adding
                ' must still match the order of the ? markers in the batch.
                Comando.Parameters.AddWithValue("@IndiceTEXT" & Indice, VTabellaVariabiliNEW(Indice, 1))

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 2)) And Not VTabellaVariabiliNEW(Indice, 2) = "" Then
                    Comando.Parameters.AddWithValue("@NomeVariabile" & Indice, VTabellaVariabiliNEW(Indice, 2))
                Else
                    Comando.Parameters.AddWithValue("@NomeVariabile" & Indice, "")
                End If

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 3)) And Not VTabellaVariabiliNEW(Indice, 3) = "" Then
                    Comando.Parameters.AddWithValue("@ValoreString" & Indice, VTabellaVariabiliNEW(Indice, 3))
                Else
                    Comando.Parameters.AddWithValue("@ValoreString" & Indice, "")
                End If

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 4)) And Not VTabellaVariabiliNEW(Indice, 4) = "" Then
                    ' Numbers are written into the SQL text itself. For example, "12" in column 4
                    ' and empty columns 5 to 7 give "VALUES (?, ?, ?, 12,0,0,Null);".
                    g_Comando &= "" & Val(VTabellaVariabiliNEW(Indice, 4)) & ","
                Else
                    g_Comando &= "0,"
                End If

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 5)) And Not VTabellaVariabiliNEW(Indice, 5) = "" Then
                    g_Comando &= "" & Val(VTabellaVariabiliNEW(Indice, 5)) & ","
                Else
                    g_Comando &= "0,"
                End If

                If Not IsNothing(VTabellaVariabiliNEW(Indice, 6)) And Not VTabellaVariabiliNEW(Indice, 6) = "" Then
                    ' Str always uses a dot as the decimal separator, so the SQL literal does not
                    ' depend on regional settings.
                    g_Comando &= "" & Str(ConvertiInNumero(VTabellaVariabiliNEW(Indice, 6))) & ","
                Else
                    g_Comando &= "0,"
                End If

                ' A date parameter is added only when a ? marker is written. An invalid date
                ' becomes the literal Null with no parameter, so markers and parameters stay equal
                ' in number.
                If IsDateCris(VTabellaVariabiliNEW(Indice, 7)) And Not VTabellaVariabiliNEW(Indice, 7) = "" Then
                    g_Comando &= "?"
                    Comando.Parameters.AddWithValue("@ValoreDate" & Indice, DateValue(VTabellaVariabiliNEW(Indice, 7)))
                Else
                    g_Comando &= "Null"
                End If

                ' The semicolon separates the INSERT statements inside the batch.
                g_Comando &= ");"

            Next Indice

            Comando.Connection = ConnessioneDB
            Comando.CommandText = g_Comando

            ' The batch is empty when the very first key is empty, and then nothing is executed.
            If g_Comando <> "" Then
                Comando.ExecuteNonQuery()
            End If

            Comando.Dispose()

        End If

        ' Runs in both modes, after the rows have been written.
        PulisciVettoreTabellaVariabiliNEW()

    End Sub

#End Region

End Module
