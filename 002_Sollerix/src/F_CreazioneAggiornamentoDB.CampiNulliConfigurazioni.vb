' Fills in default values for configuration columns that are still null after a database upgrade,
' and does so only when the version recorded before the upgrade is lower than the new one. It
' reads the first row of TabellaConfigurazioni with indice above zero and checks the columns one
' by one, building an UPDATE for each null it finds. For a local archive each UPDATE runs at once
' on ConnessioneDB. For a cloud archive the statements are collected into one semicolon-separated
' batch, passed through TraduciQueryPerSQL and sent in a single command at the end. In both modes
' every row except indice 1 is then deleted, which leaves one configuration row.
Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes a default for each checked configuration column that is null, then trims the table to
    ''' the row with indice 1; which columns get written depends only on the first row the reader
    ''' returns.
    ''' </summary>
    Public Sub ValorizzaCampiNulliConfigurazioni()

        ' Both versions go through ConvertiInNumero before they are compared, so when the
        ' pre-upgrade version is equal to or above the new one the method returns before any
        ' default is written or any row is deleted.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub

        ' Three commands share ConnessioneDB: one reads the current row, one runs each local
        ' statement, and one sends the whole cloud batch.
        Dim M_OleDbComando As New OleDbCommand
        Dim M_OleDbComandoEsecuzione As New OleDbCommand
        Dim M_OleDbComandoSincronizzaTabella As New OleDbCommand
        ' The random generator serves only the numeric suffix of CodiceIdentificativoDB further
        ' down.
        Dim M_GeneratoreCasuale As New Random
        Randomize()
        M_GeneratoreCasuale = New Random()
        ' Collects every statement built below, each ended with ";", whether or not it also runs
        ' locally; only the cloud branch at the end uses the collected text.
        Dim ParteComnando As String = ""

        ' g_Comando is a shared field that this method overwrites for every statement, so its
        ' value afterwards is the last statement built here.
        g_Comando = "Select * from TabellaConfigurazioni where indice > 0 "

        M_OleDbComando.CommandText = g_Comando
        M_OleDbComando.Connection = ConnessioneDB
        Dim M_OleDbLettore As OleDbDataReader = M_OleDbComando.ExecuteReader()

        ' With no rows, none of the null checks run, but the DELETE below still runs; with several
        ' rows, only the first one read is checked.
        If M_OleDbLettore.HasRows() Then
            M_OleDbLettore.Read()

            ' Each block follows one pattern: test a column for DBNull, build an UPDATE with no
            ' WHERE clause so it sets that column in every row of the table, add it to the batch,
            ' and run it only for a local archive.
            If IsDBNull(M_OleDbLettore("DimensioneCarattereRagioneSocialeInStampa")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "DimensioneCarattereRagioneSocialeInStampa = 16 "

                ParteComnando = ParteComnando & g_Comando & ";"

                ' For a cloud archive nothing runs here; the statement waits in ParteComnando
                ' until after the reader is closed.
                If g_ArchivioinCloud = False Then
                    ' The one execution command object is reused by every block, so each block
                    ' sets CommandText and Connection again before ExecuteNonQuery.
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("RagioneSocialeInCorsivo")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "RagioneSocialeInCorsivo = 0 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("RigheInCorsivo")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "RigheInCorsivo = 0 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("DimensioneCarattereRigheInStampa")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "DimensioneCarattereRigheInStampa = 9 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("RigheGrassetto")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "RigheGrassetto = 0 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            ' This bold flag defaults to 1, while the other bold and italic flags in this method
            ' default to 0.
            If IsDBNull(M_OleDbLettore("RagioneSocialeGrassetto")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "RagioneSocialeGrassetto = 1 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("FontRagioneSociale")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "FontRagioneSociale = 'Arial' "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("FontRighe")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "FontRighe = 'Arial' "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            ' VB's Or evaluates all three null checks, and a null in any one component resets all
            ' three to 0, which also overwrites components that already had values.
            If IsDBNull(M_OleDbLettore("ColoreRagioneSocialeR")) Or IsDBNull(M_OleDbLettore("ColoreRagioneSocialeG")) Or IsDBNull(M_OleDbLettore("ColoreRagioneSocialeB")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "ColoreRagioneSocialeR = 0, "
                g_Comando = g_Comando & "ColoreRagioneSocialeG = 0, "
                g_Comando = g_Comando & "ColoreRagioneSocialeB = 0 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("ColoreRigheR")) Or IsDBNull(M_OleDbLettore("ColoreRigheG")) Or IsDBNull(M_OleDbLettore("ColoreRigheB")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "ColoreRigheR = 0, "
                g_Comando = g_Comando & "ColoreRigheG = 0, "
                g_Comando = g_Comando & "ColoreRigheB = 0 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("VisualizzaImmagineFinePaginaInDocumenti")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "VisualizzaImmagineFinePaginaInDocumenti = 0 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("DecimaliValuta")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' The new column copies DecimaliPrezzo from the same row through Val; for example,
                ' a DecimaliPrezzo of 2 gives "DecimaliValuta = 2".
                g_Comando = g_Comando & "DecimaliValuta = " & Val(M_OleDbLettore("DecimaliPrezzo")) & ""

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("DataCreazioneDatabase")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' Today's date is turned into quoted text by string concatenation, so the text of
                ' the literal follows the date format of the machine running the update.
                g_Comando = g_Comando & "DataCreazioneDatabase = " & "'" & DateValue(CStr(Now.Date)) & "'"

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("FormatoNumerazioneDocumenti")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' The numbering format is stored as the quoted text N.ro.
                g_Comando = g_Comando & "FormatoNumerazioneDocumenti = " & "'" & "N.ro" & "'"

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("IT")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "IT = 0"

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("NomeCodiceIdentificativoArticolo")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' Seriale becomes the default name for the article identifier code.
                g_Comando = g_Comando & "NomeCodiceIdentificativoArticolo = 'Seriale' "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("DataIDU")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' The date literal is parsed by DateValue from a fixed string and concatenated
                ' back into text, so both steps depend on the current culture's date format.
                g_Comando = g_Comando & "DataIDU = " & "'" & DateValue("01/01/2013") & "'"

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("DataUltimaConnessioneInternet")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' This uses the same fixed DateValue literal as DataIDU, so both columns get the
                ' same default.
                g_Comando = g_Comando & "DataUltimaConnessioneInternet = " & "'" & DateValue("01/01/2013") & "'"

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If


            If IsDBNull(M_OleDbLettore("ContatoreAvvisoAggiornamento")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' The counter starts at 1, not 0.
                g_Comando = g_Comando & "ContatoreAvvisoAggiornamento = 1 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("CodiceIdentificativoDB")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' The identifier is the text ShowDriveInfo returns for c:\, then "W", then a
                ' number from Next(10000, 99999); the upper bound is exclusive, so the number runs
                ' from 10000 to 99998. For example, with a drive text of X and a draw of 12345,
                ' the stored value is XW12345.
                g_Comando = g_Comando & "CodiceIdentificativoDB = " & "'" & ShowDriveInfo("c:\") & "W" & CStr(M_GeneratoreCasuale.Next(10000, 99999)) & "'"

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If

            If IsDBNull(M_OleDbLettore("DataInizioPrimaNota")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' The start date for the first-entry journal defaults to today, written with the
                ' same culture-dependent text as DataCreazioneDatabase.
                g_Comando = g_Comando & "DataInizioPrimaNota = " & "'" & DateValue(CStr(Now.Date)) & "'"

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If


            ' Only DimensioneCarattereRigheDocumento is tested, yet the UPDATE also sets the two
            ' simplified-model font sizes to 9 and overwrites any values they already had.
            If IsDBNull(M_OleDbLettore("DimensioneCarattereRigheDocumento")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                g_Comando = g_Comando & "DimensioneCarattereRigheDocumento = 9, "
                g_Comando = g_Comando & "DimensioneCarattereOggettoModelloSemplificato = 9, "
                g_Comando = g_Comando & "DimensioneCarattereDescrizioneModelloSemplificato = 9 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If


            If IsDBNull(M_OleDbLettore("ImportoMinimoLiquidazioneIva")) Then

                g_Comando = "UPDATE TabellaConfigurazioni SET "
                ' Str always writes a period as the decimal separator and adds a leading space for
                ' positive numbers, so if ConvertiInNumero gives 25.82 the SQL reads "= 25.82" on
                ' any locale; IvaPerCassa is reset only through this same null check.
                g_Comando = g_Comando & "ImportoMinimoLiquidazioneIva = " & Str(ConvertiInNumero("25,82")) & ", "
                g_Comando = g_Comando & "IvaPerCassa = 0 "

                ParteComnando = ParteComnando & g_Comando & ";"

                If g_ArchivioinCloud = False Then
                    M_OleDbComandoEsecuzione.CommandText = g_Comando
                    M_OleDbComandoEsecuzione.Connection = ConnessioneDB
                    M_OleDbComandoEsecuzione.ExecuteNonQuery()
                    M_OleDbComandoEsecuzione.Dispose()
                End If
            End If
        End If

        ' This runs even when no column was null and even when the SELECT found no rows. It
        ' removes every row other than indice 1, so the table keeps only one configuration row.
        g_Comando = "DELETE from TabellaConfigurazioni where indice <> 1"
        ' The DELETE is always added to the batch, so ParteComnando is never empty once execution
        ' gets here.
        ParteComnando = ParteComnando & g_Comando & ";"

        If g_ArchivioinCloud = False Then
            M_OleDbComandoEsecuzione.CommandText = g_Comando
            M_OleDbComandoEsecuzione.Connection = ConnessioneDB
            M_OleDbComandoEsecuzione.ExecuteNonQuery()
            M_OleDbComandoEsecuzione.Dispose()
        End If

        ' The reader stays open through every local UPDATE and the DELETE and is closed only once
        ' all of them have run.
        M_OleDbLettore.Close()

        ' Given the DELETE added above, the non-empty test always holds at this point, so a cloud
        ' archive always gets the final batch.
        If g_ArchivioinCloud = True And ParteComnando <> "" Then

            ' The semicolon-separated batch is passed through TraduciQueryPerSQL before it runs,
            ' and the text it returns replaces the batch.
            ParteComnando = TraduciQueryPerSQL(ParteComnando)

            ' All collected statements go out in one ExecuteNonQuery, so the cloud database gets
            ' the defaults and the DELETE in the same order they were built.
            M_OleDbComandoSincronizzaTabella.CommandText = ParteComnando
            M_OleDbComandoSincronizzaTabella.Connection = ConnessioneDB
            M_OleDbComandoSincronizzaTabella.ExecuteNonQuery()
            M_OleDbComandoSincronizzaTabella.Dispose()

        End If

    End Sub

End Class
