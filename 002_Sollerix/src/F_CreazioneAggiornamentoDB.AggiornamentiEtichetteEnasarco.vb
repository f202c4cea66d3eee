' Upgrade steps for an existing database, all run on the shared connection ConnessioneDB: some
' realign existing rows, others add default rows that are missing. Some steps exit when the
' version recorded before the update (g_VersioneDatabasePrimaDellAggiornamento) is already at or
' past VersioneNEWDatabase. Others check a named flag with LeggiVarString and write "Eseguita"
' with ScriviVarString only after their work succeeds, so they run once but run again if an
' exception stops them partway. When g_ArchivioinCloud is true, SQL text goes through
' TraduciQueryPerSQL, and some loops become one set-based statement or one batch. The shared
' g_Comando field holds the SQL text being built between steps.
Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form



    '==============================================================
    Public Sub RiallineaTipologiaDocumentiFatturaElettronica()

        ' Both version values go through ConvertiInNumero so they are compared as numbers, not as
        ' strings; the step runs only when the old database is below the target version.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        ' The second guard stops a rerun within the same target version; the flag is written only
        ' at the end of the method, so a failure in either branch leaves it unset.
        If LeggiVarString("Funzione_RiallineaTipologiaDocumentiFatturaElettronica") = "Eseguita" Then
            Exit Sub
        End If

        Dim Comando_OleDb_1 As New OleDbCommand
        Dim Comando_OleDb_2 As New OleDbCommand

        Dim RDR_Documenti As OleDbDataReader

        Dim Testo As String

        ' The cloud branch does each rule as one UPDATE with a join, while the local branch below
        ' reaches the same result by looping over the parameter rows in code.
        If g_ArchivioinCloud = True Then
            ' Marks document types whose parameters have DocumentoDaTerzi = 0 and CreaDebito = 1
            ' as TD04, always leaving code 'BA' alone.
            Testo = "UPDATE TabellaTipiDiDocumenti SET TipoDocumentoFatturaElettronica = 'TD04 - Nota di credito' From TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaParametriDocumenti.CodiceDocumentoAssociato WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 0 and TabellaParametriDocumenti.CreaDebito = 1 and TabellaParametriDocumenti.CodiceDocumentoAssociato <> 'BA' "
            Testo = TraduciQueryPerSQL(Testo)
            Comando_OleDb_1.CommandText = Testo
            Comando_OleDb_1.Connection = ConnessioneDB
            Comando_OleDb_1.ExecuteNonQuery()
            Comando_OleDb_1.Dispose()

            ' This runs after the TD04 update, so a code that meets both rules (CreaDebito = 1 and
            ' CreaCredito = 1 with DocumentoACliente = 1) ends up as TD01; swapping the two
            ' statements would change that result.
            Testo = "UPDATE TabellaTipiDiDocumenti SET TipoDocumentoFatturaElettronica = 'TD01 - Fattura' From TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaParametriDocumenti.CodiceDocumentoAssociato WHERE TabellaParametriDocumenti.DocumentoACliente = 1 and TabellaParametriDocumenti.CreaCredito = 1 and TabellaParametriDocumenti.CodiceDocumentoAssociato <> 'BA' "
            Testo = TraduciQueryPerSQL(Testo)
            Comando_OleDb_1.CommandText = Testo
            Comando_OleDb_1.Connection = ConnessioneDB
            Comando_OleDb_1.ExecuteNonQuery()
            Comando_OleDb_1.Dispose()
        Else
            ' Locally each parameter row is read and both rules are tested in code, with the same
            ' 'BA' exclusion placed in the SELECT.
            Testo = "SELECT * FROM TabellaParametriDocumenti Where CodiceDocumentoAssociato <> 'BA' "

            Comando_OleDb_1.CommandText = Testo
            Comando_OleDb_1.Connection = ConnessioneDB
            RDR_Documenti = Comando_OleDb_1.ExecuteReader()
            If RDR_Documenti.HasRows Then
                Do While RDR_Documenti.Read = True
                    ' `And` in VB evaluates both sides; the two Ifs are tested in order on the
                    ' same row, so, as in the cloud branch, a row meeting both rules is written
                    ' TD04 first and then overwritten with TD01.
                    If RDR_Documenti("DocumentoDaTerzi") = 0 And RDR_Documenti("CreaDebito") = 1 Then
                        Testo = "UPDATE TabellaTipiDiDocumenti SET TipoDocumentoFatturaElettronica = 'TD04 - Nota di credito' "
                        Testo = Testo + "Where Codice = ? "
                        Comando_OleDb_2.CommandText = Testo
                        ' The command is reused for every row, so its parameters are cleared
                        ' first; OleDb binds `?` placeholders by position, not by the "@Codice"
                        ' name, so a leftover parameter would shift the binding.
                        Comando_OleDb_2.Parameters.Clear()
                        Comando_OleDb_2.Parameters.AddWithValue("@Codice", RDR_Documenti("CodiceDocumentoAssociato"))
                        Comando_OleDb_2.Connection = ConnessioneDB
                        Comando_OleDb_2.ExecuteNonQuery()
                        Comando_OleDb_2.Dispose()
                    End If

                    If RDR_Documenti("DocumentoACliente") = 1 And RDR_Documenti("CreaCredito") = 1 Then
                        Testo = "UPDATE TabellaTipiDiDocumenti SET TipoDocumentoFatturaElettronica = 'TD01 - Fattura' "
                        Testo = Testo + "Where Codice = ? "
                        Comando_OleDb_2.CommandText = Testo
                        Comando_OleDb_2.Parameters.Clear()
                        Comando_OleDb_2.Parameters.AddWithValue("@Codice", RDR_Documenti("CodiceDocumentoAssociato"))
                        Comando_OleDb_2.Connection = ConnessioneDB
                        Comando_OleDb_2.ExecuteNonQuery()
                        Comando_OleDb_2.Dispose()
                    End If
                Loop
            End If
            ' The reader is closed outside the HasRows test, so it is released even when the query
            ' returns no rows.
            RDR_Documenti.Close()
        End If

        ' Setting the flag last means a partial run is repeated in full next time; both updates
        ' only overwrite values, so a repeated run gives the same result.
        ScriviVarString("Funzione_RiallineaTipologiaDocumentiFatturaElettronica", "Eseguita")

    End Sub


    '==============================================================
    Public Sub AggiungiConfigurazioniStampaEtichette()

        ' Only the version guard applies here; rerunning within a version is prevented by the
        ' existence check below, not by a flag.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando_OleDb As New OleDbCommand
        Dim Comando_OleDb_2 As New OleDbCommand

        Dim RDR_TabellaComune As OleDbDataReader

        Dim Trovato As Boolean = False
        Dim Testo As String

        ' Any row with Indice > 0 counts as present, so the three presets are added only to an
        ' empty table; if even one configuration exists, none is added.
        Testo = "Select Indice FROM TabellaConfigurazioniStampaEtichette where Indice > 0 "

        Comando_OleDb.CommandText = Testo
        Comando_OleDb.Connection = ConnessioneDB
        RDR_TabellaComune = Comando_OleDb.ExecuteReader()
        If RDR_TabellaComune.HasRows Then
            Trovato = True
        End If
        RDR_TabellaComune.Close()

        If Trovato = False Then
            ' Values map by position onto this 39-column list, so a new column needs a value at
            ' the same position in all three presets. Here NumeroColonne 3 × NumeroRighe 8 gives
            ' the 24 labels in the preset's name.
            g_Comando = "INSERT INTO TabellaConfigurazioniStampaEtichette (NomeConfigurazione, NumeroColonne, NumeroRighe, DistanzaTraColonne, DistanzaTraRighe, MargineSinistro, MargineSuperiore, XBarcode, XCodiceArticolo, XDescrizioneArticolo, XDescrizioneLibera, XPrezzo, YBarcode, YCodiceArticolo, YDescrizioneArticolo, YDescrizioneLibera, YPrezzo, LBarcode, HBarcode, DBarcode, DCodiceArticolo, DDescrizioneArticolo, DDescrizioneLibera, DPrezzo, CCodiceArticolo, CDescrizioneArticolo, CDescrizioneLibera, CPrezzo, VisualizzaBarcode, VisualizzaBarcodeNumerico, VisualizzaCodiceArticolo, VisualizzaDescrizioneArticolo, VisualizzaDescrizioneLibera, VisualizzaPrezzo, GBarcodeNumerico, GCodiceArticolo, GDescrizioneArticolo, GDescrizioneLibera, GPrezzo) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'24 Etichette 3x8', "
            g_Comando = g_Comando & "3, "
            g_Comando = g_Comando & "8, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "20, "
            g_Comando = g_Comando & "10, "
            g_Comando = g_Comando & "10, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "10, "
            g_Comando = g_Comando & "3, "
            g_Comando = g_Comando & "22, "
            g_Comando = g_Comando & "25, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "28, "
            g_Comando = g_Comando & "30, "
            g_Comando = g_Comando & "20, "
            g_Comando = g_Comando & "8, "
            g_Comando = g_Comando & "8, "
            g_Comando = g_Comando & "8, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "8, "
            g_Comando = g_Comando & "15, "
            g_Comando = g_Comando & "15, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "15, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0 "
            g_Comando = g_Comando & ") "
            Comando_OleDb_2.CommandText = g_Comando
            Comando_OleDb_2.Connection = ConnessioneDB
            Comando_OleDb_2.ExecuteNonQuery()
            Comando_OleDb_2.Dispose()

            ' Second preset: 4 columns × 10 rows = 40 labels, with most X/Y/D/C settings for the
            ' description fields left at 0.
            g_Comando = "INSERT INTO TabellaConfigurazioniStampaEtichette (NomeConfigurazione, NumeroColonne, NumeroRighe, DistanzaTraColonne, DistanzaTraRighe, MargineSinistro, MargineSuperiore, XBarcode, XCodiceArticolo, XDescrizioneArticolo, XDescrizioneLibera, XPrezzo, YBarcode, YCodiceArticolo, YDescrizioneArticolo, YDescrizioneLibera, YPrezzo, LBarcode, HBarcode, DBarcode, DCodiceArticolo, DDescrizioneArticolo, DDescrizioneLibera, DPrezzo, CCodiceArticolo, CDescrizioneArticolo, CDescrizioneLibera, CPrezzo, VisualizzaBarcode, VisualizzaBarcodeNumerico, VisualizzaCodiceArticolo, VisualizzaDescrizioneArticolo, VisualizzaDescrizioneLibera, VisualizzaPrezzo, GBarcodeNumerico, GCodiceArticolo, GDescrizioneArticolo, GDescrizioneLibera, GPrezzo) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'40 Etichette 4x10', "
            g_Comando = g_Comando & "4, "
            g_Comando = g_Comando & "10, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "11, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "5, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "19, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "22, "
            g_Comando = g_Comando & "30, "
            g_Comando = g_Comando & "15, "
            g_Comando = g_Comando & "8, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "8, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "8, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "15, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "15, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0 "
            g_Comando = g_Comando & ") "
            Comando_OleDb_2.CommandText = g_Comando
            Comando_OleDb_2.Connection = ConnessioneDB
            Comando_OleDb_2.ExecuteNonQuery()
            Comando_OleDb_2.Dispose()

            ' Third preset: 2 × 6 = 12 labels, and the only one with nonzero MargineSinistro (5)
            ' and MargineSuperiore (13); its last value sets GPrezzo to 1.
            g_Comando = "INSERT INTO TabellaConfigurazioniStampaEtichette (NomeConfigurazione, NumeroColonne, NumeroRighe, DistanzaTraColonne, DistanzaTraRighe, MargineSinistro, MargineSuperiore, XBarcode, XCodiceArticolo, XDescrizioneArticolo, XDescrizioneLibera, XPrezzo, YBarcode, YCodiceArticolo, YDescrizioneArticolo, YDescrizioneLibera, YPrezzo, LBarcode, HBarcode, DBarcode, DCodiceArticolo, DDescrizioneArticolo, DDescrizioneLibera, DPrezzo, CCodiceArticolo, CDescrizioneArticolo, CDescrizioneLibera, CPrezzo, VisualizzaBarcode, VisualizzaBarcodeNumerico, VisualizzaCodiceArticolo, VisualizzaDescrizioneArticolo, VisualizzaDescrizioneLibera, VisualizzaPrezzo, GBarcodeNumerico, GCodiceArticolo, GDescrizioneArticolo, GDescrizioneLibera, GPrezzo) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'Frontalini 2x6', "
            g_Comando = g_Comando & "2, "
            g_Comando = g_Comando & "6, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "5, "
            g_Comando = g_Comando & "13, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "5, "
            g_Comando = g_Comando & "12, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "19, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "12, "
            g_Comando = g_Comando & "12, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "26, "
            g_Comando = g_Comando & "30, "
            g_Comando = g_Comando & "30, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "10, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "1, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "1 "
            g_Comando = g_Comando & ") "
            Comando_OleDb_2.CommandText = g_Comando
            Comando_OleDb_2.Connection = ConnessioneDB
            Comando_OleDb_2.ExecuteNonQuery()
            Comando_OleDb_2.Dispose()
        End If

    End Sub

    '==============================================================
    Public Sub ScriviVersioneApp()

        ' There is no guard, so the application version is written on every call.
        Dim Comando_OleDb As New OleDbCommand
        Dim RDR_TabellaComune As OleDbDataReader
        Dim Testo As String

        ' Any existing row decides between updating and inserting; the UPDATE changes every row
        ' with Indice > 0, so all of them get the same Versione.
        Testo = "Select * FROM TabellaApp where Indice > 0 "

        Comando_OleDb.CommandText = Testo
        Comando_OleDb.Connection = ConnessioneDB
        RDR_TabellaComune = Comando_OleDb.ExecuteReader()
        If RDR_TabellaComune.HasRows Then
            g_Comando = "UPDATE TabellaApp SET "
            g_Comando = g_Comando + "Versione = '" & g_VersioneApp & "' "
            g_Comando = g_Comando + "WHERE Indice > 0 "
        Else
            g_Comando = "INSERT INTO TabellaApp (Versione) VALUES ('" & g_VersioneApp & "')"
        End If
        ' The reader is closed before the same command object is given the write statement and
        ' executed.
        RDR_TabellaComune.Close()
        Comando_OleDb.CommandText = g_Comando
        Comando_OleDb.Connection = ConnessioneDB
        Comando_OleDb.ExecuteNonQuery()
        Comando_OleDb.Dispose()


    End Sub

    '==============================================================
    Public Sub ValorizzaRiBaPagamentoManualeInScadenza()

        ' Guarded only by its flag, not by the database version, so it runs once whatever the
        ' upgrade path.
        If LeggiVarString("Funzione_ValorizzaRiBaPagamentoManualeInScadenza") = "Eseguita" Then
            Exit Sub
        End If

        Dim Comando_OleDb As New OleDbCommand
        Dim Comando_OleDb_2 As New OleDbCommand
        Dim RDR_TabellaComune As OleDbDataReader
        Dim Testo As String

        ' For each document with RiBaPagamentoManuale = 1, the flag is copied to its due-date
        ' rows, which are linked by IndiceDocumentoAssociato = the document's Indice.
        Testo = "Select * FROM TabellaDocumenti where RiBaPagamentoManuale = 1 "

        Comando_OleDb.CommandText = Testo
        Comando_OleDb.Connection = ConnessioneDB
        RDR_TabellaComune = Comando_OleDb.ExecuteReader()
        If RDR_TabellaComune.HasRows Then
            Do While RDR_TabellaComune.Read = True
                g_Comando = "UPDATE TabellaScadenze SET "
                g_Comando = g_Comando + "RiBaPagamentoManuale = 1 "
                ' Only due dates where the flag is null or 0 are changed; isnull with one argument
                ' is the Access form, which TraduciQueryPerSQL handles for the cloud archive. For
                ' example, document 12 updates only those of its due dates that are not already 1.
                g_Comando = g_Comando + "WHERE IndiceDocumentoAssociato = " & RDR_TabellaComune("Indice") & " and (isnull(RiBaPagamentoManuale) or RiBaPagamentoManuale = 0) "
                If g_ArchivioinCloud = True Then
                    g_Comando = TraduciQueryPerSQL(g_Comando)
                End If
                Comando_OleDb_2.CommandText = g_Comando
                Comando_OleDb_2.Connection = ConnessioneDB
                Comando_OleDb_2.ExecuteNonQuery()
                Comando_OleDb_2.Dispose()
            Loop
        End If
        RDR_TabellaComune.Close()

        ' The flag is written even when no document matched, so documents flagged later are not
        ' handled by this method.
        ScriviVarString("Funzione_ValorizzaRiBaPagamentoManualeInScadenza", "Eseguita")

    End Sub

    '==============================================================
    Public Sub CompilaTabellaEnasarco()

        ' Runs on every call but inserts only when the table has no row with Indice > 0. It then
        ' adds 2018 with 8 and 2019 with 8.25, each with 100 and 0.
        Dim Comando_OleDb As New OleDbCommand
        Dim Comando_OleDb_2 As New OleDbCommand
        Dim RDR_TabellaComune As OleDbDataReader

        g_Comando = "Select Indice FROM TabellaMassimaliEnasarco where indice > 0 "

        Comando_OleDb.CommandText = g_Comando
        Comando_OleDb.Connection = ConnessioneDB
        RDR_TabellaComune = Comando_OleDb.ExecuteReader()
        If Not RDR_TabellaComune.HasRows Then
            g_Comando = "INSERT INTO TabellaMassimaliEnasarco (AnnoEnasarco, EnasarcoProposto, PercentualeCalcoloEnasarcoProposto, MassimaleEnasarco) "
            g_Comando += "VALUES ("
            g_Comando += "'2018',"
            g_Comando += "8,"
            g_Comando += "100,"
            g_Comando += "0"
            g_Comando += ")"
            Comando_OleDb_2.CommandText = g_Comando
            Comando_OleDb_2.Connection = ConnessioneDB
            Comando_OleDb_2.ExecuteNonQuery()
            Comando_OleDb_2.Dispose()

            g_Comando = "INSERT INTO TabellaMassimaliEnasarco (AnnoEnasarco, EnasarcoProposto, PercentualeCalcoloEnasarcoProposto, MassimaleEnasarco) "
            g_Comando += "VALUES ("
            g_Comando += "'2019',"
            ' The decimal is written with a dot directly in the SQL text, so it does not depend on
            ' the current culture's decimal separator.
            g_Comando += "8.25,"
            g_Comando += "100,"
            g_Comando += "0"
            g_Comando += ")"
            Comando_OleDb_2.CommandText = g_Comando
            Comando_OleDb_2.Connection = ConnessioneDB
            Comando_OleDb_2.ExecuteNonQuery()
            Comando_OleDb_2.Dispose()
        End If
        ' Here the reader stays open while the two INSERTs run and is closed only afterwards,
        ' unlike the other methods in this class, which close it first.
        RDR_TabellaComune.Close()

    End Sub

    '==============================================================
    Public Sub RiallinaQtaArticoliMovimentiManuali()


        ' No guard: every call recomputes Qta for all movements of type 'Manuale', so it can be
        ' run again without changing the result.
        Dim Comando_OleDb As New OleDbCommand
        Dim Comando_OleDb_2 As New OleDbCommand
        Dim Comando_Cloud As New OleDbCommand

        Dim RDR_Documenti As OleDbDataReader

        Dim TestoCloud As String = ""


        g_Comando = "Select * FROM TabellaMovimentiArticoli where TipoMovimento = 'Manuale' "

        Comando_OleDb.CommandText = g_Comando
        Comando_OleDb.Connection = ConnessioneDB
        RDR_Documenti = Comando_OleDb.ExecuteReader()
        If RDR_Documenti.HasRows Then
            Do While RDR_Documenti.Read = True
                g_Comando = "UPDATE TabellaMovimentiArticoli SET "
                ' Qta takes Carica when it is not null, otherwise Scarica. For example, Carica
                ' null and Scarica 5 gives Qta = 5. If both are null, Scarica's null goes into the
                ' text.
                If Not IsDBNull(RDR_Documenti("Carica")) Then
                    ' InvariantCulture keeps a dot as the decimal separator, so 2.5 is written as
                    ' "2.5" and not "2,5", which SQL would read as two values.
                    g_Comando = g_Comando & "Qta = " & Convert.ToString(RDR_Documenti("Carica"), System.Globalization.CultureInfo.InvariantCulture) & " "
                Else
                    g_Comando = g_Comando & "Qta = " & Convert.ToString(RDR_Documenti("Scarica"), System.Globalization.CultureInfo.InvariantCulture) & " "
                End If
                g_Comando = g_Comando & "WHERE Indice = " & RDR_Documenti("Indice") & " "
                ' Each statement is also added to TestoCloud with a ';' separator. Locally it runs
                ' at once; for the cloud archive the whole batch waits until the reader is closed.
                TestoCloud = TestoCloud & g_Comando & ";"
                If g_ArchivioinCloud = False Then
                    Comando_OleDb_2.CommandText = g_Comando
                    Comando_OleDb_2.Connection = ConnessioneDB
                    Comando_OleDb_2.ExecuteNonQuery()
                    Comando_OleDb_2.Dispose()
                End If
            Loop
        End If
        RDR_Documenti.Close()

        ' The batch runs only if at least one manual movement was found, and it is translated as a
        ' whole by TraduciQueryPerSQL before being sent in one command.
        If g_ArchivioinCloud = True And TestoCloud <> "" Then
            TestoCloud = TraduciQueryPerSQL(TestoCloud)
            Comando_Cloud.CommandText = TestoCloud
            Comando_Cloud.Connection = ConnessioneDB
            Comando_Cloud.ExecuteNonQuery()
            Comando_Cloud.Dispose()
        End If


    End Sub


    '==============================================================
    Public Sub AttivaFEDocumentoFA()

        ' The flag key differs from the method name and must be kept exactly as written, or this
        ' step would run again on databases that already recorded it.
        If LeggiVarString("Funzione_AttivaFEDocumentoFA3") = "Eseguita" Then
            Exit Sub
        End If

        Dim Comando_OleDb As New OleDbCommand
        Dim Comando_OleDb_2 As New OleDbCommand
        Dim RDR_TabellaComune As OleDbDataReader

        ' Selects the parameter rows for the four codes FA, FA-DDT, FAA and NC; each one is then
        ' updated by its own Indice to set EsportazioneXML = 1.
        g_Comando = "Select * FROM TabellaParametriDocumenti where CodiceDocumentoAssociato = 'FA' or CodiceDocumentoAssociato = 'FA-DDT' or CodiceDocumentoAssociato = 'FAA' or CodiceDocumentoAssociato = 'NC'"

        Comando_OleDb.CommandText = g_Comando
        Comando_OleDb.Connection = ConnessioneDB
        RDR_TabellaComune = Comando_OleDb.ExecuteReader()
        If RDR_TabellaComune.HasRows Then
            Do While RDR_TabellaComune.Read = True
                g_Comando = "UPDATE TabellaParametriDocumenti SET "
                g_Comando = g_Comando + "EsportazioneXML = 1 "
                g_Comando = g_Comando + "WHERE Indice = " & RDR_TabellaComune("Indice") & " "
                Comando_OleDb_2.CommandText = g_Comando
                Comando_OleDb_2.Connection = ConnessioneDB
                Comando_OleDb_2.ExecuteNonQuery()
                Comando_OleDb_2.Dispose()
            Loop
        End If
        ' The flag is written after the loop, so if an update fails partway, the step repeats next
        ' time; setting the value to 1 again is harmless.
        RDR_TabellaComune.Close()

        ScriviVarString("Funzione_AttivaFEDocumentoFA3", "Eseguita")

    End Sub

    '==============================================================
    Public Sub AggiungiIva0()

        ' Adds VAT code '0' only when no row with that Codice exists, so repeated calls never
        ' create duplicates; there is no flag or version guard.
        Dim Comando_OleDb As New OleDbCommand
        Dim Comando_OleDb_2 As New OleDbCommand
        Dim RDR_TabellaComune As OleDbDataReader

        Dim Trovato As Boolean = False

        Dim Testo As String = "Select Indice FROM TabellaIva where Codice = '0'"

        Comando_OleDb.CommandText = Testo
        Comando_OleDb.Connection = ConnessioneDB
        RDR_TabellaComune = Comando_OleDb.ExecuteReader()
        If RDR_TabellaComune.HasRows Then
            Trovato = True
        End If
        RDR_TabellaComune.Close()


        If Trovato = False Then
            ' The row is active (Attiva 1), not the default (Predefinita 0), has rate 0 with
            ' Detraibilita 100, and has class 'Esente'.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('0',0,'Aliquota 0% (generica)','',1,0,100,'Esente')"
            Comando_OleDb_2.CommandText = g_Comando
            Comando_OleDb_2.Connection = ConnessioneDB
            Comando_OleDb_2.ExecuteNonQuery()
            Comando_OleDb_2.Dispose()
        End If


    End Sub

    '==============================================================
    Public Sub AggiungiIvaRF()

        ' Same pattern as for code '0', keyed on Codice 'RF'; an existing RF row is left exactly
        ' as it is, even if its fields differ from these defaults.
        Dim Comando_OleDb As New OleDbCommand
        Dim Comando_OleDb_2 As New OleDbCommand
        Dim RDR_TabellaComune As OleDbDataReader

        Dim Trovato As Boolean = False

        Dim Testo As String = "Select Indice FROM TabellaIva where Codice = 'RF'"

        Comando_OleDb.CommandText = Testo
        Comando_OleDb.Connection = ConnessioneDB
        RDR_TabellaComune = Comando_OleDb.ExecuteReader()
        If RDR_TabellaComune.HasRows Then
            Trovato = True
        End If
        RDR_TabellaComune.Close()


        If Trovato = False Then
            ' The new RF row has rate 0, Detraibilita 100, class 'Non soggetto' and an Annotazioni
            ' text, while the code '0' row leaves Annotazioni empty.
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('RF',0,'Non soggetto art. 1 c.54-89 L.190/2014 Reg. forfettario','Regime forfettario',1,0,100,'Non soggetto')"
            Comando_OleDb_2.CommandText = g_Comando
            Comando_OleDb_2.Connection = ConnessioneDB
            Comando_OleDb_2.ExecuteNonQuery()
            Comando_OleDb_2.Dispose()
        End If

    End Sub


    '==============================================================
    Public Sub ModificaClasseIvaBollo()

        ' Guarded only by its flag; the update itself targets one fixed code.
        If LeggiVarString("Funzione_ModificaClasseIvaBollo") = "Eseguita" Then
            Exit Sub
        End If

        Dim Comando_OleDb_2 As New OleDbCommand

        ' If no row has Codice 'E15', zero rows change, yet the flag below is still written, so an
        ' E15 row added later keeps whatever class it is given.
        g_Comando = "UPDATE TabellaIva SET Classe = 'Escluso' WHERE Codice = 'E15' "
        Comando_OleDb_2.CommandText = g_Comando
        Comando_OleDb_2.Connection = ConnessioneDB
        Comando_OleDb_2.ExecuteNonQuery()
        Comando_OleDb_2.Dispose()

        ScriviVarString("Funzione_ModificaClasseIvaBollo", "Eseguita")

    End Sub

End Class
