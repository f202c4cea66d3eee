' Database upgrade steps for the VAT table, user permissions, document parameters and prima-nota
' accounts, run against the shared OleDb connection ConnessioneDB and building most statements in
' the shared g_Comando string. Most steps return at once unless the version stored before the
' upgrade (g_VersioneDatabasePrimaDellAggiornamento) is lower than VersioneNEWDatabase, so they
' act only while upgrading; AggiornamentoDetraibilitaIva and CaricaCodiciIvaInVettoriTMP have no
' such check. Steps that touch many rows either select only rows still holding a null, check for
' an existing row before inserting, or store an "Eseguita" marker through ScriviVarString that
' LeggiVarString reads on later runs, so repeating the upgrade does not apply them twice. Where
' g_ArchivioinCloud is set, some queries using Access isnull syntax pass through
' TraduciQueryPerSQL first. The account names Banca and Cassa seeded by CreaContiPrimaNota are the
' same literals later written into payment and bank rows.
Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits Form

#Region "Dichiarazioni"


#End Region

#Region "Aggiornamento"

    ''' <summary>
    ''' Fills missing deductibility percentages in TabellaIva: a null Detraibilita becomes 100 when
    ''' the rate Valore is positive and 0 when the rate is zero, so a 22 rate becomes fully
    ''' deductible and a 0 rate gets 0. Rows already holding a value, or whose rate is negative or
    ''' null, are not touched. There is no version check, so it runs on every call, but once applied
    ''' no row matches either condition.
    ''' </summary>
    Public Sub AggiornamentoDetraibilitaIva()

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand

        g_Comando = "UPDATE TabellaIva SET  "
        g_Comando = g_Comando & "Detraibilita = 100 "
        g_Comando = g_Comando & "where isnull(Detraibilita) and Valore > 0 "

        ' The statement uses the one-argument Access isnull form, so for the cloud archive it is
        ' rewritten by TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "UPDATE TabellaIva SET  "
        g_Comando = g_Comando & "Detraibilita = 0 "
        g_Comando = g_Comando & "where isnull(Detraibilita) and Valore = 0 "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Comando1.ExecuteNonQuery()
        Comando1.Dispose()

    End Sub


    ''' <summary>
    ''' Loads every active VAT code (Attiva = 1) into VCodiciIva, one record per row starting at
    ''' index 1 in the order the reader returns them; columns 1 to 7 hold code, rate, deductibility,
    ''' print label, class, table index and default flag. Rows beyond the last active code keep
    ''' whatever PulisciVettoreCodiciIva leaves there.
    ''' </summary>
    Public Sub CaricaCodiciIvaInVettoriTMP()

        Dim Comando As New OleDbCommand
        Dim Stringa As String = ""
        Dim Tabella As OleDbDataReader
        Dim Riga As Integer

        PulisciVettoreCodiciIva()

        Riga = 1

        Stringa = "Select * from TabellaIva where Attiva = 1 "

        Comando.CommandText = Stringa

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows = True Then

            While Tabella.Read

                VCodiciIva(Riga, 1) = Tabella.Item("Codice")
                VCodiciIva(Riga, 2) = Tabella.Item("Valore")
                VCodiciIva(Riga, 3) = Tabella.Item("Detraibilita")
                VCodiciIva(Riga, 4) = Tabella.Item("DicituraInStampa")

                ' A null Classe is stored as an empty string and, below, a null Predefinita as
                ' "0", so those two columns never hold DBNull; the other columns are copied as
                ' read.
                If Not IsDBNull(Tabella.Item("Classe")) Then
                    VCodiciIva(Riga, 5) = Tabella.Item("Classe")
                Else
                    VCodiciIva(Riga, 5) = ""
                End If

                VCodiciIva(Riga, 6) = Tabella.Item("Indice")

                If IsDBNull(Tabella.Item("Predefinita")) Then

                    VCodiciIva(Riga, 7) = "0"

                Else

                    VCodiciIva(Riga, 7) = Tabella.Item("Predefinita")

                End If

                Riga = Riga + 1

            End While

        End If

        Tabella.Close()

    End Sub

    ''' <summary>
    ''' Resets the five permissions listed below for every user with Indice above 0: users with
    ''' PermessiUtility = 1 get Riba and document grouping set to 1 and the other three set to 0,
    ''' every other user gets 0 for all five. The marker Funzione_AggiornaPermessiUtente is written
    ''' only at the end, so a failure before that point lets the step run again on the next upgrade.
    ''' </summary>
    Public Sub AggiornaPermessiUtente()

        ' Version gate: both versions are compared as numbers through ConvertiInNumero, so a
        ' database at 10 being upgraded to 11 passes, while one already at 11 returns here.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Tabella As OleDbDataReader

        ' Unlike the null-filling steps, this reset has no condition that stops matching after the
        ' first run, so the stored marker is what keeps it one-time.
        If LeggiVarString("Funzione_AggiornaPermessiUtente") = "Eseguita" Then
            Exit Sub
        End If

        'Registro elaborato in modalità premium
        g_Comando = "Select Indice, PermessiUtility from TabellaUtenti where Indice > 0 "

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        '-PermessiRegistroELiquidazioneIva
        '-PermessiRiba
        '-PermessiProvvigioniAgenti
        '-PermessiRaggruppamentoDocumenti
        '-PermessiBanco

        If Tabella.HasRows = True Then

            While Tabella.Read

                If Tabella.Item("PermessiUtility") = 1 Then

                    g_Comando = "UPDATE TabellaUtenti SET "
                    g_Comando = g_Comando & "PermessiRegistroELiquidazioneIva = 0, "
                    g_Comando = g_Comando & "PermessiRiba = 1, "
                    g_Comando = g_Comando & "PermessiProvvigioniAgenti = 0, "
                    g_Comando = g_Comando & "PermessiRaggruppamentoDocumenti = 1, "
                    g_Comando = g_Comando & "PermessiBanco = 0 "
                    ' Each UPDATE targets a single user by the Indice read from the current reader
                    ' row.
                    g_Comando = g_Comando & "WHERE Indice = " & Tabella.Item("Indice") & " "

                Else

                    g_Comando = "UPDATE TabellaUtenti SET "
                    g_Comando = g_Comando & "PermessiRegistroELiquidazioneIva = 0, "
                    g_Comando = g_Comando & "PermessiRiba = 0, "
                    g_Comando = g_Comando & "PermessiProvvigioniAgenti = 0, "
                    g_Comando = g_Comando & "PermessiRaggruppamentoDocumenti = 0, "
                    g_Comando = g_Comando & "PermessiBanco = 0 "
                    g_Comando = g_Comando & "WHERE Indice = " & Tabella.Item("Indice") & " "

                End If

                Comando2.CommandText = g_Comando
                Comando2.Connection = ConnessioneDB
                Comando2.ExecuteNonQuery()
                Comando2.Dispose()

            End While

        End If

        Tabella.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ScriviVarString("Funzione_AggiornaPermessiUtente", "Eseguita")

    End Sub 'AggiornaPermessiUtente

    ''' <summary>
    ''' Adds the rounding VAT code 'AR' (rate 0, active, not default, 100 deductible) unless a row
    ''' with that code already exists; the check is on Codice alone, so an existing 'AR' row with
    ''' other values is left as it is.
    ''' </summary>
    Public Sub AggiungiIvaArrotondamenti()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim CodiceIvaTrovato As Boolean
        Dim Comando As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Stringa As String
        Dim Tabella As OleDbDataReader

        CodiceIvaTrovato = False
        Stringa = "Select Indice FROM TabellaIva where Codice = 'AR' "

        Comando.CommandText = Stringa

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows Then
            CodiceIvaTrovato = True
        End If

        Tabella.Close()

        If CodiceIvaTrovato = False Then

            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita) VALUES ('AR',0,'Iva Arrotondamenti','Iva per arrotondamenti',1,0,100)"

            Comando2.CommandText = g_Comando
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()

        End If

    End Sub


    ''' <summary>
    ''' If TabellaConfigurazioniMF has no row with Indice above 0, inserts one default
    ''' configuration: COM1 at 9600 baud, parity None, 8 data bits, one stop bit, XOnXOff flow
    ''' control, separators Punto and Nessuno, totalizer Reparto, VAT codes 22, 10 and 4 in slots 1
    ''' to 3, PLU departments 1 to 3, all other slots empty. Existing rows are never changed.
    ''' </summary>
    Public Sub ValorizzaCampiNulliConfigurazioniMF()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Tabella As OleDbDataReader


        g_Comando = "Select Indice from TabellaConfigurazioniMF where indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows = False Then

            g_Comando = "INSERT INTO TabellaConfigurazioniMF (AperturaAutomaticaCassetto, Porta, BaudRate, Parita, DataBit, StopBit, SlowControl, SeparatoreDecimaliQuantita, SeparatoreDecimaliPrezzo, Totalizzatore, CodiceIva1, CodiceIva2, CodiceIva3, CodiceIva4, CodiceIva5, CodiceIva6, CodiceIva7, CodiceIva8, CodiceIva9, CodiceIva10, RepartoPLU1, RepartoPLU2, RepartoPLU3, RepartoPLU4, RepartoPLU5, RepartoPLU6, RepartoPLU7, RepartoPLU8, RepartoPLU9, RepartoPLU10)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "'COM1', "
            ' Numeric settings such as baud rate and data bits are inserted as quoted text,
            ' matching the other string values of the row.
            g_Comando = g_Comando & "'9600', "
            g_Comando = g_Comando & "'None', "
            g_Comando = g_Comando & "'8', "
            g_Comando = g_Comando & "'One', "
            g_Comando = g_Comando & "'XOnXOff', "
            g_Comando = g_Comando & "'Punto', "
            g_Comando = g_Comando & "'Nessuno', "
            g_Comando = g_Comando & "'Reparto', "
            g_Comando = g_Comando & "'22', "
            g_Comando = g_Comando & "'10', "
            g_Comando = g_Comando & "'4', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'1', "
            g_Comando = g_Comando & "'2', "
            g_Comando = g_Comando & "'3', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'' "
            g_Comando = g_Comando & ")"

            Comando2.CommandText = g_Comando
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()

        End If

        Tabella.Close()

    End Sub

    ''' <summary>
    ''' A document whose type has DocumentoDaTerzi = 1 through TrovaParametriDocumento and a
    ''' non-null DataRiferimento gets that date on all its TabellaIvaDelDocumento rows; every other
    ''' document, including a third-party one with a null DataRiferimento, gets its own
    ''' DataDocumento. The step runs once, guarded by its stored marker.
    ''' </summary>
    Public Sub InserisciDataRiferimentoInTabellaIvaDelDocumento()

        'Inserisce per i documenti provenienti da ddt di terzi la data riferimento nella tabella iva del documento
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Tabella As OleDbDataReader

        If LeggiVarString("Funzione_InserisciDataRiferimentoInTabellaIvaDelDocumento") = "Eseguita" Then
            Exit Sub
        End If

        g_Comando = "Select * from TabellaDocumenti Where Indice > 0 "

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows = True Then

            While Tabella.Read

                ' The same command is reused for every document, so its parameter list is emptied
                ' first; otherwise each pass would add another value and the single positional ?
                ' would no longer line up with one parameter.
                Comando2.Parameters.Clear()
                If TrovaParametriDocumento(Tabella.Item("CodiceDocumento"), "DocumentoDaTerzi") = 1 And Not IsDBNull(Tabella.Item("DataRiferimento")) Then
                    ' The date goes in as a positional OleDb parameter, while the document index
                    ' is concatenated after Val turns it into a number.
                    g_Comando = "UPDATE TabellaIvaDelDocumento SET DataRiferimento = ? where IndiceDocumento = " & Val(Tabella.Item("Indice")) & " "
                    Comando2.Parameters.AddWithValue("?", Tabella.Item("DataRiferimento"))
                Else
                    g_Comando = "UPDATE TabellaIvaDelDocumento SET DataRiferimento = ? where IndiceDocumento = " & Val(Tabella.Item("Indice")) & " "
                    Comando2.Parameters.AddWithValue("?", Tabella.Item("DataDocumento"))
                End If

                Comando2.CommandText = g_Comando
                Comando2.Connection = ConnessioneDB
                Comando2.ExecuteNonQuery()
                Comando2.Dispose()

            End While

        End If

        Tabella.Close()

        ScriviVarString("Funzione_InserisciDataRiferimentoInTabellaIvaDelDocumento", "Eseguita")

    End Sub

    ''' <summary>
    ''' Lowercases unit-of-measure codes, for example 'KG' becoming 'kg', in TabellaUM,
    ''' TabellaRighe, TabellaRigheInventario, TabellaMovimentiArticoli and TabellaArticoli on column
    ''' UM, and in TabellaAssociataSchedaProduzione and TabellaDistintaBase on column UMArticolo.
    ''' </summary>
    Public Sub SincronizzaUMMinuscolo()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        ' With On Error Resume Next a statement that fails, for instance on a missing table or
        ' column, is skipped and the remaining tables are still processed; On Error GoTo 0 at the
        ' end restores normal error raising.
        On Error Resume Next

        Dim Comando As New OleDbCommand

        g_Comando = "UPDATE TabellaUM SET UM = LCase(UM) WHERE UM = UCase(UM) "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "UPDATE TabellaRighe SET UM = LCase(UM) WHERE UM = UCase(UM) "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "UPDATE TabellaRigheInventario SET UM = LCase(UM) WHERE UM = UCase(UM) "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "UPDATE TabellaMovimentiArticoli SET UM = LCase(UM) WHERE UM = UCase(UM) "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "UPDATE TabellaArticoli SET UM = LCase(UM) WHERE UM = UCase(UM) "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "UPDATE TabellaAssociataSchedaProduzione SET UMArticolo = LCase(UMArticolo) WHERE UMArticolo = UCase(UMArticolo) "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "UPDATE TabellaDistintaBase SET UMArticolo = LCase(UMArticolo) WHERE UMArticolo = UCase(UMArticolo) "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Sets Seriali where it is still null in TabellaParametriDocumenti: 1 for document types that
    ''' load or unload stock, 0 otherwise; a type with CaricaMagazzino = 0 and ScaricaMagazzino = 1
    ''' gets 1. Rows already holding a value are not selected, so repeating the step changes
    ''' nothing.
    ''' </summary>
    Public Sub AggiornaParametriDocumenti()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Stringa As String
        Dim Tabella As OleDbDataReader

        Stringa = "Select * FROM TabellaParametriDocumenti where isnull(Seriali) "

        ' isnull(Seriali) is Access syntax, so the select is translated for the cloud archive
        ' before it is executed.
        If g_ArchivioinCloud = True Then
            Stringa = TraduciQueryPerSQL(Stringa)
        End If

        Comando.CommandText = Stringa

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows = True Then

            While Tabella.Read

                If Tabella.Item("CaricaMagazzino") = 1 Or Tabella.Item("ScaricaMagazzino") = 1 Then

                    g_Comando = "UPDATE TabellaParametriDocumenti SET Seriali = 1 where Indice = " & Tabella.Item("Indice") & " "
                    Comando1.CommandText = g_Comando
                    Comando1.Connection = ConnessioneDB
                    Comando1.ExecuteNonQuery()
                    Comando1.Dispose()

                Else

                    g_Comando = "UPDATE TabellaParametriDocumenti SET Seriali = 0 where Indice = " & Tabella.Item("Indice") & " "
                    Comando2.CommandText = g_Comando
                    Comando2.Connection = ConnessioneDB
                    Comando2.ExecuteNonQuery()
                    Comando2.Dispose()

                End If

            End While

        End If

        Tabella.Close()

    End Sub

    ''' <summary>
    ''' Seeds the accounts Banca, Cassa and Fuori Cassa, each with null opening balance and balance
    ''' date, only when TabellaContiPrimaNota has no row with Indice above 0. The marker is written
    ''' whether or not rows were inserted, so a table that already had accounts is not checked
    ''' again.
    ''' </summary>
    Public Sub CreaContiPrimaNota()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Comando3 As New OleDbCommand
        Dim Tabella As OleDbDataReader

        If LeggiVarString("Funzione_CreaContiPrimaNota") = "Eseguita" Then
            Exit Sub
        End If

        g_Comando = "Select Indice from TabellaContiPrimaNota Where Indice > 0 "

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows = False Then

            g_Comando = "INSERT INTO TabellaContiPrimaNota (Conto, SaldoIniziale, DataSaldo) "
            g_Comando = g_Comando & "VALUES ("
            ' 'Banca' and 'Cassa' are the same literal names that InserisciContiInPagamenti and
            ' InserisciContiInBanche write into Conto, so renaming them here means changing those
            ' methods as well.
            g_Comando = g_Comando & "'Banca', "
            g_Comando = g_Comando & "Null, "
            g_Comando = g_Comando & "Null "
            g_Comando = g_Comando & ")"

            Comando1.CommandText = g_Comando
            Comando1.Connection = ConnessioneDB
            Comando1.ExecuteNonQuery()
            Comando1.Dispose()

            g_Comando = "INSERT INTO TabellaContiPrimaNota (Conto, SaldoIniziale, DataSaldo) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'Cassa', "
            g_Comando = g_Comando & "Null, "
            g_Comando = g_Comando & "Null "
            g_Comando = g_Comando & ")"

            Comando2.CommandText = g_Comando
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()

            g_Comando = "INSERT INTO TabellaContiPrimaNota (Conto, SaldoIniziale, DataSaldo) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'Fuori Cassa', "
            g_Comando = g_Comando & "Null, "
            g_Comando = g_Comando & "Null "
            g_Comando = g_Comando & ")"

            Comando3.CommandText = g_Comando
            Comando3.Connection = ConnessioneDB
            Comando3.ExecuteNonQuery()
            Comando3.Dispose()

        End If

        Tabella.Close()

        ScriviVarString("Funzione_CreaContiPrimaNota", "Eseguita")

    End Sub


    ''' <summary>
    ''' Gives each payment with a null Conto an account: 'Banca' when TipoRiba or
    ''' TipoBonificoBancario equals 1, 'Cassa' otherwise; a payment with TipoRiba = 0 and
    ''' TipoBonificoBancario = 1 gets Banca. Only null accounts are selected, so accounts already
    ''' set are kept.
    ''' </summary>
    Public Sub InserisciContiInPagamenti()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim Tabella As OleDbDataReader

        g_Comando = "Select * from TabellaPagamenti Where isnull(Conto) "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows = True Then

            While Tabella.Read

                ' Either flag alone is enough to choose the bank account; a payment with both
                ' flags at 0 falls to the Else branch and is assigned Cassa.
                If Tabella.Item("TipoRiba") = 1 Or Tabella.Item("TipoBonificoBancario") = 1 Then

                    g_Comando = "UPDATE TabellaPagamenti SET "
                    g_Comando = g_Comando & "Conto = 'Banca' "
                    g_Comando = g_Comando & "WHERE Indice = " & Tabella.Item("Indice") & " "

                    Comando1.CommandText = g_Comando
                    Comando1.Connection = ConnessioneDB
                    Comando1.ExecuteNonQuery()
                    Comando1.Dispose()


                Else

                    g_Comando = "UPDATE TabellaPagamenti SET "
                    g_Comando = g_Comando & "Conto = 'Cassa' "
                    g_Comando = g_Comando & "WHERE Indice = " & Tabella.Item("Indice") & " "

                    Comando1.CommandText = g_Comando
                    Comando1.Connection = ConnessioneDB
                    Comando1.ExecuteNonQuery()
                    Comando1.Dispose()

                End If


            End While

        End If

        Tabella.Close()

    End Sub

    ''' <summary>
    ''' Every bank in TabellaBanche whose Conto is null gets 'Banca', one UPDATE per bank by its
    ''' Indice; banks that already have an account are not selected.
    ''' </summary>
    Public Sub InserisciContiInBanche()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim Tabella As OleDbDataReader


        g_Comando = "Select Indice from TabellaBanche Where isnull(Conto) "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows = True Then

            While Tabella.Read

                g_Comando = "UPDATE TabellaBanche SET "
                g_Comando = g_Comando & "Conto = 'Banca' "
                g_Comando = g_Comando & "WHERE Indice = " & Tabella.Item("Indice") & " "

                Comando1.CommandText = g_Comando
                Comando1.Connection = ConnessioneDB
                Comando1.ExecuteNonQuery()
                Comando1.Dispose()


            End While

        End If

        Tabella.Close()

    End Sub

    ''' <summary>
    ''' Adds an active, non-default 22% rate with code '22', fully deductible and class Imponibile,
    ''' unless some row already has Valore = 22; the check is on the rate, not the code, so an
    ''' existing 22% rate under any code stops the insert.
    ''' </summary>
    Public Sub AggiungiIva22()

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim CodiceIvaTrovato As Boolean
        Dim Comando As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Stringa As String
        Dim Tabella As OleDbDataReader

        CodiceIvaTrovato = False
        Stringa = "Select Indice FROM TabellaIva where Valore = 22 "

        Comando.CommandText = Stringa

        Comando.Connection = ConnessioneDB

        Tabella = Comando.ExecuteReader()

        If Tabella.HasRows Then
            CodiceIvaTrovato = True
        End If

        Tabella.Close()

        If CodiceIvaTrovato = False Then

            ' Unlike the 'AR' insert, this row also sets Classe, so CaricaCodiciIvaInVettoriTMP
            ' will load 'Imponibile' rather than an empty class for it.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('22',22,'Aliquota 22%','',1,0,100,'Imponibile')"

            Comando2.CommandText = g_Comando
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()

        End If

    End Sub

#End Region

End Class
