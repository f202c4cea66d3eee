' Database upgrade maintenance steps on the update form, each a public routine that runs SQL over
' the shared ConnessioneDB connection. The steps delete TabellaAnagrafiche rows with an empty code
' or name, and rename old grid-style Tipo values in TabellaDatiAggiuntiviPA. They also clear
' Impegna when the pre-update version is 10.2.4 or lower, replace NULL text columns with empty
' strings, and copy document delivery destinations into the destinations table. Two routines
' branch on g_ArchivioinCloud: in that mode statements are joined with semicolons, passed through
' TraduciQueryPerSQL and sent as one batch, otherwise each runs on its own.
' AllineamentoDestinazioniAnagrafiche uses DestinazioneGiaInseritaInAnagrafica for duplicate
' checks and a stored flag so it completes only once, and three routines overwrite the shared
' g_Comando variable.
Imports System.Data.OleDb


Partial Public Class F_CreazioneAggiornamentoDB
    Inherits Form


    'Elimina le anagrafiche senza ragione sociale o senza codice
    Public Sub EliminaAnagraficheVuoteErrate()

        Dim Comando As New OleDbCommand

        ' Only empty strings match; under SQL comparison rules a row whose Codice or
        ' RagioneSociale is NULL satisfies neither test and is kept.
        Dim Query As String = "DELETE FROM TabellaAnagrafiche where Codice = '' or RagioneSociale = '' "

        Comando.CommandText = Query
        Comando.Connection = ConnessioneDB

        ' The count of deleted rows is discarded, and there is no handler here, so any provider
        ' exception reaches the caller.
        Comando.ExecuteNonQuery()

        Comando.Dispose()

    End Sub

    ''' <summary>
    ''' Renames six legacy Tipo values to plain names, e.g. a row with Tipo 'GrigliaOrdini' becomes
    ''' 'Ordine'. No target value equals any source value, so statement order does not matter and a
    ''' second run finds nothing left to change.
    ''' </summary>
    Public Sub RiallineaTabellaDatiAggiuntiviPA()

        Dim Comando As New OleDbCommand

        ' In cloud mode the six UPDATEs are concatenated with semicolons and run in a single call
        ' after TraduciQueryPerSQL processes the text; the local branch issues the same six
        ' mappings one by one, so a new mapping must be added to both branches.
        If g_ArchivioinCloud Then

            Dim Query As String = "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'DDT' WHERE Tipo = 'GrigliaDDT'; "
            Query = Query & "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Ordine' WHERE Tipo = 'GrigliaOrdini'; "
            Query = Query & "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Contratto' WHERE Tipo = 'GrigliaContratto'; "
            Query = Query & "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Convenzione' WHERE Tipo = 'GrigliaConvenzione'; "
            Query = Query & "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Ricezione' WHERE Tipo = 'GrigliaRicezione'; "
            Query = Query & "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Fatture Collegate' WHERE Tipo = 'GrigliaFatture'; "

            Query = TraduciQueryPerSQL(Query)

            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        Else

            ' Locally each statement is a separate ExecuteNonQuery on the same command object,
            ' with CommandText replaced before every call and no TraduciQueryPerSQL step.
            Dim Query As String = "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'DDT' WHERE Tipo = 'GrigliaDDT' "

            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

            Query = "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Ordine' WHERE Tipo = 'GrigliaOrdini' "

            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

            Query = "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Contratto' WHERE Tipo = 'GrigliaContratto' "

            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

            Query = "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Convenzione' WHERE Tipo = 'GrigliaConvenzione' "

            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

            Query = "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Ricezione' WHERE Tipo = 'GrigliaRicezione' "

            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

            Query = "UPDATE TabellaDatiAggiuntiviPA SET Tipo = 'Fatture Collegate' WHERE Tipo = 'GrigliaFatture' "

            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()


        End If

    End Sub

    ''' <summary>
    ''' Acts only when the database version recorded before the upgrade, after ConvertiInNumero, is
    ''' no greater than the converted "10.2.4"; for any higher converted value the routine does
    ''' nothing.
    ''' </summary>
    Public Sub ResetCampoImpegna()

        Dim Comando As New OleDbCommand

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) <= ConvertiInNumero("10.2.4") Then

            ' Impegna becomes Null, not zero or an empty string, and rows whose Indice is 0 or
            ' below are left unchanged.
            Dim Query As String = "UPDATE TabellaMovimentiArticoli SET Impegna = Null Where Indice > 0 "

            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Replaces NULL with an empty string in a fixed list of text columns across many tables. Each
    ''' step assigns g_Comando, appends it plus ';' to QuerySQL, and runs it at once only when not
    ''' in cloud mode, so a new column needs all three parts to behave the same in both modes.
    ''' </summary>
    Public Sub EliminaCampiNoteNulli()

        Dim Comando As New OleDbCommand
        Dim ComandoSQL As New OleDbCommand

        Dim QuerySQL As String = ""

        ' isnull(Note) is the one-argument IsNull form; the local path sends this text exactly as
        ' written, while the cloud path sends it only after TraduciQueryPerSQL.
        g_Comando = "UPDATE TabellaAnagrafiche SET [Note] = '' where isnull(Note)"

        ' QuerySQL grows on every step in both modes; in local mode it is built but never
        ' executed.
        QuerySQL = QuerySQL & g_Comando & ";"

        ' In cloud mode nothing runs here; every statement waits for the single batch at the end
        ' of the routine.
        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaArticoli SET [Note] = '' where isnull(Note)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaMagazzini SET [Note] = '' where isnull(Note)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        ' Columns are handled one statement each, so a table can appear several times, as
        ' TabellaDocumenti does for three columns; only NULL values change, existing text is never
        ' touched.
        g_Comando = "UPDATE TabellaDocumenti SET [NoteDocumento] = '' where isnull(NoteDocumento)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaDocumenti SET [NoteDestinazione] = '' where isnull(NoteDestinazione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaDocumenti SET [AnnotazioniOFT] = '' where isnull(AnnotazioniOFT)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaDestinazioniAnagrafica SET [NoteDestinazione] = '' where isnull(NoteDestinazione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaAutomezziAziendali SET [Note] = '' where isnull(Note)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaConfigurazioni SET [TestoPredefinitoEmail] = '' where isnull(TestoPredefinitoEmail)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaConfigurazioni SET [CodiceControllo] = '' where isnull(CodiceControllo)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaParametriDocumenti SET [MessaggioFineDocumento] = '' where isnull(MessaggioFineDocumento)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaScadenze SET [Descrizione] = '' where isnull(Descrizione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaDicitureDocumenti SET [Dicitura] = '' where isnull(Dicitura)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaRighe SET [Descrizione] = '' where isnull(Descrizione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaRighe SET [DescrizioneRTF] = '' where isnull(DescrizioneRTF)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaMovimentiArticoli SET [Descrizione] = '' where isnull(Descrizione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaRigheInventario SET [Descrizione] = '' where isnull(Descrizione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaRigheSpostamentoArticoli SET [Descrizione] = '' where isnull(Descrizione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        ' The same NULL-only rule applies to attachment content: an attachment that already has
        ' data keeps it.
        g_Comando = "UPDATE TabellaAllegati SET [AllegatoBase64] = '' where isnull(AllegatoBase64)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaMemo SET [Descrizione] = '' where isnull(Descrizione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaCommesse SET [Annotazioni] = '' where isnull(Annotazioni)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaLavagna SET [TestoLavagna] = '' where isnull(TestoLavagna)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaModelliSollecitoPagamento SET [Corpo] = '' where isnull(Corpo)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaLog SET [Descrizione] = '' where isnull(Descrizione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaAppuntamenti SET [Descrizione] = '' where isnull(Descrizione)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If

        g_Comando = "UPDATE TabellaAppuntamenti SET [Annotazioni] = '' where isnull(Annotazioni)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If


        g_Comando = "UPDATE TabellaCondizioniAllegate SET [Corpo] = '' where isnull(Corpo)"

        QuerySQL = QuerySQL & g_Comando & ";"

        If Not g_ArchivioinCloud Then

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()

            Comando.Dispose()

        End If


        ' QuerySQL cannot be empty here because every block above appends to it, so the cloud flag
        ' alone decides whether the batch runs.
        If g_ArchivioinCloud And QuerySQL <> "" Then

            ' Translation is applied once to the full concatenated batch, not to each statement
            ' separately.
            QuerySQL = TraduciQueryPerSQL(QuerySQL)

            ComandoSQL.CommandText = QuerySQL
            ComandoSQL.Connection = ConnessioneDB

            ComandoSQL.ExecuteNonQuery()

            ComandoSQL.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Copies the delivery destination stored on each document into TabellaDestinazioniAnagrafica
    ''' as a non-default (Predefinita = 0) destination of that document's registry entry, skipping
    ''' any whose code, name and address already exist there.
    ''' </summary>
    Public Sub AllineamentoDestinazioniAnagrafiche()

        Dim ComandoOFT As New OleDbCommand
        Dim ComandoSQL As New OleDbCommand
        Dim Reader As OleDbDataReader

        ' Run-once guard: the flag is written only after the loop finishes, so if any read or
        ' insert throws, the flag stays unset and the whole copy is attempted again on the next
        ' call.
        If LeggiVarString("Funzione_AllineamentoDestinazioniAnagrafiche") = "Eseguita" Then Exit Sub

        ' The <> '' test also excludes NULL names, so RagioneSocialeDestinazione is never DBNull
        ' below and is passed without the "" & prefix used on the other fields.
        g_Comando = "Select * from TabellaDocumenti where RagioneSocialeDestinazione <> '' "

        ComandoOFT.CommandText = g_Comando
        ComandoOFT.Connection = ConnessioneDB

        Reader = ComandoOFT.ExecuteReader

        Try

        If Reader.HasRows Then

            While Reader.Read()

                ' The check queries the table being filled, so rows inserted earlier in this loop
                ' count; two documents with the same code, name and address yield one destination.
                ' Prefixing with "" turns a DBNull field into an empty string before it is
                ' compared.
                If Not DestinazioneGiaInseritaInAnagrafica("" & Reader("CodiceAnagrafica"), Reader("RagioneSocialeDestinazione"), "" & Reader("IndirizzoDestinazione")) Then

                    g_Comando = "INSERT INTO TabellaDestinazioniAnagrafica (IndiceAnagrafica, CodiceAnagrafica, RagioneSocialeDestinazione, IndirizzoDestinazione, CapDestinazione, ComuneDestinazione, ProvinciaDestinazione, StatoDestinazione, TelefonoDestinazione, NoteDestinazione, Predefinita) "

                    ' OleDb binds ? placeholders by position, not by the @ names, so the
                    ' AddWithValue calls below must stay in the same order as the column list.
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 0 )"

                    ' Parameters are cleared on each pass because ComandoSQL is reused for every
                    ' inserted row.
                    ComandoSQL.Parameters.Clear()
                    ' IndiceAnagrafica is passed as read from the document, without the string
                    ' conversion applied to the text fields.
                    ComandoSQL.Parameters.AddWithValue("@IndiceAnagrafica", Reader("IndiceAnagrafica"))
                    ComandoSQL.Parameters.AddWithValue("@CodiceAnagrafica", ConvertiInStringa("" & Reader("CodiceAnagrafica")))
                    ComandoSQL.Parameters.AddWithValue("@RagioneSocialeDestinazione", ConvertiInStringa(Reader("RagioneSocialeDestinazione")))
                    ComandoSQL.Parameters.AddWithValue("@IndirizzoDestinazione", ConvertiInStringa("" & Reader("IndirizzoDestinazione")))
                    ComandoSQL.Parameters.AddWithValue("@CapDestinazione", ConvertiInStringa("" & Reader("CapDestinazione")))
                    ComandoSQL.Parameters.AddWithValue("@ComuneDestinazione", ConvertiInStringa("" & Reader("ComuneDestinazione")))
                    ComandoSQL.Parameters.AddWithValue("@ProvinciaDestinazione", ConvertiInStringa("" & Reader("ProvinciaDestinazione")))
                    ComandoSQL.Parameters.AddWithValue("@StatoDestinazione", ConvertiInStringa("" & Reader("StatoDestinazione")))
                    ComandoSQL.Parameters.AddWithValue("@TelefonoDestinazione", ConvertiInStringa("" & Reader("TelefonoDestinazione")))
                    ComandoSQL.Parameters.AddWithValue("@NoteDestinazione", ConvertiInStringa("" & Reader("NoteDestinazione")))

                    ComandoSQL.CommandText = g_Comando
                    ComandoSQL.Connection = ConnessioneDB

                    ComandoSQL.ExecuteNonQuery()

                    ComandoSQL.Dispose()

                End If

            End While

        End If

        Finally
            ' Runs even when a read or insert throws, so the reader on ConnessioneDB is closed
            ' before the exception leaves the routine.
            Reader.Close()
            ComandoOFT.Dispose()
        End Try

        ScriviVarString("Funzione_AllineamentoDestinazioniAnagrafiche", "Eseguita")

    End Sub

    ''' <summary>
    ''' Returns True when at least one TabellaDestinazioniAnagrafica row has exactly the given code,
    ''' destination name and address, False otherwise; it also overwrites the shared g_Comando with
    ''' its query text.
    ''' </summary>
    Public Function DestinazioneGiaInseritaInAnagrafica(CodiceAnagraficaTMP As String, RagioneSocialeDestinazioneTMP As String, IndirizzoDestinazioneTMP As String) As Boolean

        Dim Comando As New OleDbCommand
        Dim Reader As OleDbDataReader

        DestinazioneGiaInseritaInAnagrafica = False

        g_Comando = "Select Indice from TabellaDestinazioniAnagrafica where " &
                    "CodiceAnagrafica = ? and " &
                    "RagioneSocialeDestinazione = ? and " &
                    "IndirizzoDestinazione = ? "

        ' Added in the order of the three ? placeholders, since OleDb matches them by position;
        ' each value goes through ConvertiInStringa like the values inserted by the caller.
        Comando.Parameters.AddWithValue("@CodiceAnagrafica", ConvertiInStringa(CodiceAnagraficaTMP))
        Comando.Parameters.AddWithValue("@RagioneSocialeDestinazione", ConvertiInStringa(RagioneSocialeDestinazioneTMP))
        Comando.Parameters.AddWithValue("@IndirizzoDestinazione", ConvertiInStringa(IndirizzoDestinazioneTMP))

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Reader = Comando.ExecuteReader

        If Reader.HasRows Then

            ' Reading the row does not affect the result; HasRows alone decides it.
            Reader.Read()

            DestinazioneGiaInseritaInAnagrafica = True

        End If

        Reader.Close()


    End Function

    ''' <summary>
    ''' The Load handler has no body, so loading the form runs none of the routines above from here.
    ''' </summary>
    Private Sub F_CreazioneAggiornamentoDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

End Class
