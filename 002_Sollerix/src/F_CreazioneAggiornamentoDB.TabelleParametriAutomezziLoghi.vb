' Builds five tables during a database update: document parameters, vehicles, two company-logo
' tables and an end-of-page image table for documents. Each routine follows the same path. It
' compares the pre-update database version with the new one, issues one CREATE TABLE, then one
' ALTER TABLE ... ADD per column through a single OleDbCommand bound to ConnessioneDB. The SQL
' text passes through the shared g_Comando string, and the column definitions come from CampoDB,
' keyed by TipoDB. Errors are suppressed inside every routine, so a table or column that already
' exists does not stop the statements after it.
Imports System.Data.OleDb
Imports ActiveReports.Export.Pdf.Section
Imports ActiveReports.Export.Rtf.Section
Imports ActiveReports.Document.Section
Imports ActiveReports.Document
Imports System.Web.Mail
Imports ActiveReports.Export

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits Form

    ''' <summary>
    ''' Creates TabellaParametriDocumenti and adds its columns. These are the associated document
    ''' code, INTEGER columns named for stock, debit/credit, shipping and print options, text and
    ''' memo settings for the end-of-document message and signature, and percentage and price
    ''' columns for purchase and five sale levels.
    ''' </summary>
    Public Sub TabellaParametriDocumenti()
        ' With Resume Next, any statement that raises an error is skipped and the next one runs.
        ' An existing table or column therefore leaves the remaining schema work intact, but any
        ' other failure also passes without notice.
        On Error Resume Next

        ' One command object serves every statement in this routine. Only its CommandText changes
        ' between executions, and Connection is reassigned each time.
        Dim TabellaCampo As New OleDbCommand
        Dim NomeTabella As String

        '/// SELECT * FROM TabellaParametriDocumenti 
        'NON DARE SPAZIO  NEL NOME ACCORCIARLO...

        NomeTabella = "TabellaParametriDocumenti"

        'QUESTA TABELLA NON SERVIVA ALLORA LA VERSIONE DEL DATABASE 7.5.3

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' The whole block runs only when the converted pre-update version is below the
            ' converted new version. With old 10 and new 11 every statement is attempted; with
            ' both at 11 nothing is touched. Inside, the CREATE text depends on TipoDB.
            If TipoDB = "Access" Then
                ' For Access the table is created with no column list. The Indice key is then
                ' added by a separate ALTER a few steps below.
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                ' For every TipoDB other than "Access", Indice is declared inline as an identity
                ' column starting at 1 with step 1. That is why the later Indice ALTER is wrapped
                ' in an Access-only check.
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If


            ' CREATE has to run before any ALTER. If it fails, for example because the table is
            ' already there, the ALTERs still run against the existing table and add whatever
            ' columns it lacks.
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            ' ConnessioneDB is not opened here, and ExecuteNonQuery needs an open connection. The
            ' caller must open it first; otherwise every statement in the block fails silently.
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' This second step is for Access only. Indice is added as a COUNTER primary key, so
            ' both database types end with an auto-numbered Indice key as the first column.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabellaCampo.CommandText = g_Comando
                TabellaCampo.Connection = ConnessioneDB
                TabellaCampo.ExecuteNonQuery()
                ' Rilascio l'oggetto Command
                TabellaCampo.Dispose()
            End If

            ' Each column gets its own ALTER statement, so a column that already exists fails
            ' alone without blocking the ones after it. CampoDB receives TipoDB, the column name,
            ' an Access-style type name and a size. TEXT columns pass "255" and the other types
            ' pass an empty size.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceDocumentoAssociato", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' A long run of INTEGER columns starts here. Each one is added with the same four
            ' arguments pattern and an empty size.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DocumentoACliente", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DocumentoAFornitore", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DocumentoDaTerzi", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CaricaMagazzino", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScaricaMagazzino", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImpegnaMagazzino", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' OrdinaDaClienteMagazzino and OrdinaAFornitoreMagazzino continue the stock-related
            ' INTEGER columns begun with CaricaMagazzino.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "OrdinaDaClienteMagazzino", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "OrdinaAFornitoreMagazzino", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' CreaDebito and CreaCredito are added back to back as two separate INTEGER columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CreaDebito", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CreaCredito", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DatiAccompagnatori", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Destinazione", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' Evaso is the last INTEGER in this stretch before the TEXT and MEMO columns that
            ' follow.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Evaso", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' Tipologia and Annotazioni use TEXT with the same "255" size argument as
            ' CodiceDocumentoAssociato.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipologia", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Annotazioni", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' MessaggioFineDocumento is MEMO with an empty size, unlike the TEXT columns whose
            ' length is set through the size argument.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "MessaggioFineDocumento", "MEMO", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()


            ' The message has a separate INTEGER column next to its MEMO text. The signature
            ' caption and its INTEGER column below follow the same text-then-flag pairing.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AbilitaMessaggioFineDocumento", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DicituraFirmaFineDocumento", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AbilitaFirmaFineDocumento", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' AggiornaAcquisto and AggiornaVendita1 through 5 make six INTEGER columns: one for
            ' purchase and one for each numbered sale level.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiornaAcquisto", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiornaVendita1", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiornaVendita2", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiornaVendita3", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiornaVendita4", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiornaVendita5", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' The six PercentualeRicarico columns mirror the six Aggiorna columns as DOUBLE, in
            ' the same order: purchase first, then sale levels 1 to 5.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeRicaricoAcquisto", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeRicaricoVendita1", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeRicaricoVendita2", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeRicaricoVendita3", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeRicaricoVendita4", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PercentualeRicaricoVendita5", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' A third group of six DOUBLE columns, PrezzoRicarico, keeps the same
            ' purchase-then-five-sales order as the two groups above.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoRicaricoAcquisto", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoRicaricoVendita1", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoRicaricoVendita2", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoRicaricoVendita3", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoRicaricoVendita4", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoRicaricoVendita5", "DOUBLE", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' VenditaAlBanco, Agente and Seriali are further INTEGER columns, each added through
            ' its own statement.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "VenditaAlBanco", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Agente", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' Seriali and every column after it use the same execute-then-Dispose step as the
            ' earlier columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Seriali", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CreaAutomaticamenteAnagraficaArticolo", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            TabellaCampo.Dispose()

            ' SezioneTotaliInStampa is the only TEXT column in this closing group. The others from
            ' Seriali onward are INTEGER.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "SezioneTotaliInStampa", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "EsportazioneXML", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            TabellaCampo.Dispose()

            ' Lotti and CreaAutomaticamenteLotto are added in that order as two INTEGER columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Lotti", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CreaAutomaticamenteLotto", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            TabellaCampo.Dispose()

            ' This is the last column for this table. A column appended after it stays inside the
            ' version check, so it is attempted only when an update raises the version.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "InserisciCodiceArticoloFornitore", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            TabellaCampo.Dispose()


        End If
        ' Turns off the Resume Next handler. This line is reached whether or not the version block
        ' ran.
        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Creates TabellaAutomezzi with Indice, five TEXT 255 columns and two INTEGER columns. The
    ''' TEXT columns are Codice, Descrizione, Modello, Targa and Proprietario; the INTEGER ones are
    ''' Attivo and Predefinito. It uses the same version gate and error suppression as
    ''' TabellaParametriDocumenti.
    ''' </summary>
    Public Sub TabellaAutomezzi()
        ' Any failing CREATE or ALTER below is skipped, so running this against a database that
        ' already has the table adds only the missing columns.
        On Error Resume Next

        Dim TabellaCampo As New OleDbCommand
        Dim NomeTabella As String

        '/// SELECT * FROM TabellaAutomezzi
        'NON DARE SPAZIO  NEL NOME ACCORCIARLO...

        NomeTabella = "TabellaAutomezzi"


        ' The gate is again the numeric comparison of the stored version with VersioneNEWDatabase.
        ' Equal or higher stored versions skip the whole table.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Same split as in the document table: Access gets an empty CREATE, and any other
            ' database type gets the identity key inline.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If


            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' This Access-only ALTER must come before the data columns so that Indice is the first
            ' column in both layouts.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabellaCampo.CommandText = g_Comando
                TabellaCampo.Connection = ConnessioneDB
                TabellaCampo.ExecuteNonQuery()
                ' Rilascio l'oggetto Command
                TabellaCampo.Dispose()
            End If

            ' Codice is the first data column; all five TEXT columns pass the "255" size argument.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Descrizione", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Modello", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Targa", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Proprietario", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' Attivo and Predefinito pass an empty size, as every INTEGER column in this file
            ' does.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Predefinito", "INTEGER", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

        End If


        ' Ends error suppression for this routine.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Creates TabellaLogoAzienda with Indice and a single LONGBINARY column, LogoAzienda, holding
    ''' binary data.
    ''' </summary>
    Public Sub TabellaLogoAzienda()
        ' As in the other routines, a failure here is skipped rather than raised to the caller.
        On Error Resume Next

        Dim TabellaCampo As New OleDbCommand
        Dim NomeTabella As String

        '/// SELECT * FROM TabellaLogoAzienda
        'NON DARE SPAZIO  NEL NOME ACCORCIARLO...

        NomeTabella = "TabellaLogoAzienda"


        ' The table is attempted only when the converted stored version is lower than the new one.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If


            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' This adds the Access key column. Without it, an Access table here would hold only
            ' LogoAzienda and have no primary key.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabellaCampo.CommandText = g_Comando
                TabellaCampo.Connection = ConnessioneDB
                TabellaCampo.ExecuteNonQuery()
                ' Rilascio l'oggetto Command
                TabellaCampo.Dispose()
            End If

            ' LONGBINARY passes an empty size, like the INTEGER and DOUBLE columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "LogoAzienda", "LONGBINARY", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

        End If


        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Creates TabellaLogoAziendale. It follows the same pattern as TabellaLogoAzienda, but its
    ''' binary column is Immagine and a TEXT 255 NomeDatabase column is added after it.
    ''' </summary>
    Public Sub TabellaLogoAziendale()
        On Error Resume Next

        Dim TabellaCampo As New OleDbCommand
        Dim NomeTabella As String

        '/// SELECT * FROM TabellaLogoAziendale
        'NON DARE SPAZIO  NEL NOME ACCORCIARLO...

        NomeTabella = "TabellaLogoAziendale"


        ' Same version gate as the other tables. Nothing is created when the versions match.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If


            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' On Access, Indice is added before Immagine, which keeps the key first as in the
            ' identity branch.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabellaCampo.CommandText = g_Comando
                TabellaCampo.Connection = ConnessioneDB
                TabellaCampo.ExecuteNonQuery()
                ' Rilascio l'oggetto Command
                TabellaCampo.Dispose()
            End If

            ' Immagine is LONGBINARY with an empty size.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Immagine", "LONGBINARY", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()


            ' NomeDatabase is added after Immagine in a separate statement, so it is still
            ' attempted if the Immagine ALTER failed.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NomeDatabase", "TEXT", "255")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

        End If


        ' Restores normal error handling at the end of this routine.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Creates TabellaImmagineFinePaginaDocumenti with Indice and one LONGBINARY column that
    ''' carries the same name as the table.
    ''' </summary>
    Public Sub TabellaImmagineFinePaginaDocumenti()
        On Error Resume Next

        Dim TabellaCampo As New OleDbCommand
        Dim NomeTabella As String

        '/// SELECT * FROM TabellaImmagineFinePaginaDocumenti
        'NON DARE SPAZIO  NEL NOME ACCORCIARLO...

        NomeTabella = "TabellaImmagineFinePaginaDocumenti"


        ' The comparison again uses ConvertiInNumero on both version values. For example, stored
        ' 10 against new 11 runs the block, while stored 11 skips it.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If


            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

            ' The Access key step matches the other four routines: a COUNTER PRIMARY KEY named
            ' Indice.
            If TipoDB = "Access" Then
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                TabellaCampo.CommandText = g_Comando
                TabellaCampo.Connection = ConnessioneDB
                TabellaCampo.ExecuteNonQuery()
                ' Rilascio l'oggetto Command
                TabellaCampo.Dispose()
            End If

            ' This is the only data column of this table. It is added with an empty size, like the
            ' other LONGBINARY columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImmagineFinePaginaDocumenti", "LONGBINARY", "")
            TabellaCampo.CommandText = g_Comando
            TabellaCampo.Connection = ConnessioneDB
            TabellaCampo.ExecuteNonQuery()
            ' Rilascio l'oggetto Command
            TabellaCampo.Dispose()

        End If


        ' Switches error handling back off before the routine returns.
        On Error GoTo 0

    End Sub


End Class
