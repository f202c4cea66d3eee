' Creates the TabellaArticoli table and adds its columns over the shared OleDb connection
' ConnessioneDB, one ALTER TABLE ... ADD statement at a time. Each statement is built in the
' shared field g_Comando from the table name and a column definition that CampoDB returns for the
' current TipoDB, then run through a single reused OleDbCommand. The table creation and most
' columns are issued only when the database version recorded before the update is lower than
' VersioneNEWDatabase, while a closing group of columns is attempted on every call. Errors are
' ignored statement by statement, so each statement that reaches the database adds its object if
' missing and otherwise changes nothing.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its inputs are the shared values TipoDB,
    ''' ConnessioneDB, g_VersioneDatabasePrimaDellAggiornamento and VersioneNEWDatabase, and besides
    ''' the schema change it leaves the last SQL text in g_Comando. ConnessioneDB has to be open
    ''' before the call, because ExecuteNonQuery raises an error on a closed connection, and under
    ''' the handler below that error would be skipped for every statement, leaving the schema
    ''' untouched with no notice to the caller.
    ''' </summary>
    Sub TabellaArticoli()
        ' Every statement that fails, for example a CREATE on a table that already exists or an
        ' ADD of a column already present, is passed over and execution continues with the next
        ' line. This is what lets the routine run again on a database that already has some or all
        ' of these columns: only the missing ones get added. It also means no failure is reported,
        ' so a column definition the engine rejects simply does not appear.
        On Error Resume Next
        ' One command object serves every statement; each step overwrites CommandText and
        ' Connection before executing.
        Dim Comando As New OleDb.OleDbCommand

        Dim NomeTabella As String
        ' Every statement below concatenates this name, so the table name is set only here.
        NomeTabella = "TabellaArticoli"

        ' Version gate: both sides are passed through ConvertiInNumero before the comparison. If,
        ' say, the old version yields 5 and the new one 6, the whole block runs; if both yield 6,
        ' it is skipped and only the columns after End If are attempted.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            ' The two engines reach the auto-increment key Indice differently: the Access branch
            ' issues a CREATE TABLE with no column list and adds the key in a separate ALTER right
            ' after, while any TipoDB value other than "Access" gets Indice declared inline.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                ' IDENTITY (1,1) numbers rows from 1 in steps of 1; because the key is already
                ' declared here, the Access-only ALTER below is not run for this engine.
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If

            ' Connection is assigned after CommandText but before ExecuteNonQuery, where it is
            ' needed; the same four-line pattern repeats for every statement that follows.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            If TipoDB = "Access" Then
                ' Adds Indice as the Access auto-number primary key through CampoDB, with no size.
                ' On a table that already has Indice, this ADD fails and is skipped.
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            ' From here each column gets its own ALTER TABLE ... ADD, so each is independent and a
            ' rejected column does not stop the rest. CampoDB receives TipoDB, the column name, an
            ' Access-style type name and a size, and its result is placed after ADD; a size is
            ' passed only for TEXT columns, 255 throughout this block.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Descrizione is a MEMO column with no size, separate from the 255-character TEXT
            ' column Descrizione255 added later in this block; both are created.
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

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceIva", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' ValoreIva is DOUBLE while CodiceIva above is TEXT, so a code and a numeric value are
            ' stored in separate columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreIva", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Note", "MEMO", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoAcquisto", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Sale prices come in a fixed set of five, numbered 1 to 5, and the same numbering
            ' recurs in RicaricoVendita, Sconto1Vendita, Sconto2Vendita, PrezzoVenditaNIvaInclusa,
            ' PredefinitoVenditaN with its Ivato variant, and the ScontoVenditaNTEXT columns after
            ' the version block. A sixth price level would need a column in each of these groups.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita1", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita2", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita3", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita4", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita5", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Campo1 to Campo4 are generic 255-character TEXT columns; Campo5, added at the end of
            ' this block, belongs to the same series.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Campo1", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Campo2", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Campo3", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Campo4", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' RicaricoVendita1 to 5 are DOUBLE columns paired by number with PrezzoVendita1 to 5.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RicaricoVendita1", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RicaricoVendita2", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RicaricoVendita3", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RicaricoVendita4", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RicaricoVendita5", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Purchase has two discount columns, Sconto1Acquisto and Sconto2Acquisto, and each of
            ' the five sale levels has the same pair, named Sconto1VenditaN and Sconto2VenditaN,
            ' all DOUBLE.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto1Acquisto", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto2Acquisto", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto1Vendita1", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto1Vendita2", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto1Vendita3", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto1Vendita4", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto1Vendita5", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto2Vendita1", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto2Vendita2", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto2Vendita3", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto2Vendita4", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Sconto2Vendita5", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' ArticoloAttivo is declared INTEGER, as are NonMovimentaMagazzino, the Predefinito
            ' columns, AggiornaSoloPrezzoFornitore, InTuttiIMagazzini, EscludiDaStampaListino and
            ' RiallineaGiacenzePerCloud further down.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ArticoloAttivo", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Qta, OrdinatiPerCliente and OrdinatiAFornitore are DOUBLE, so fractional quantities
            ' can be stored.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Qta", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "OrdinatiPerCliente", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "OrdinatiAFornitore", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NonMovimentaMagazzino", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The VAT-inclusive columns mirror the purchase price and the five sale prices one for
            ' one, each as DOUBLE; base and inclusive values are separate columns, and nothing in
            ' this routine keeps them in step.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoAcquistoIvaInclusa", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita1IvaInclusa", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita2IvaInclusa", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita3IvaInclusa", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita4IvaInclusa", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PrezzoVendita5IvaInclusa", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' ScortaMinima and QuantitaRiordino are DOUBLE like the other quantity columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScortaMinima", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "QuantitaRiordino", "DOUBLE", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Tipologia, TipologiaPrezziDistinta and ListinoDaAggiornareDaDistinta are
            ' 255-character TEXT columns.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipologia", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipologiaPrezziDistinta", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ListinoDaAggiornareDaDistinta", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Twelve INTEGER columns follow in pairs, a plain one and an Ivato one for purchase
            ' and for each of the five sale levels.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoAcquisto", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoAcquistoIvato", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita1", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita1Ivato", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita2", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita2Ivato", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita3", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita3Ivato", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita4", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita4Ivato", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita5", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "PredefinitoVendita5Ivato", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Descrizione255", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiornaSoloPrezzoFornitore", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "InTuttiIMagazzini", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "EscludiDaStampaListino", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RiallineaGiacenzePerCloud", "INTEGER", "")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Campo5 is the last column inside the version gate; a column added at this point
            ' reaches only databases whose version before the update is below VersioneNEWDatabase,
            ' not those already at that version.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Campo5", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        ' These columns are outside the version gate, so they are attempted on every call whatever
        ' the versions are. On a table just created they are added after the rest; on an older
        ' table that lacks them they are added now; where they already exist each ADD fails and is
        ' skipped by the handler set at the start. This section is therefore where a column
        ' reaches databases already at the current version. UMCampoCalcolato has size 10.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "UMCampoCalcolato", "TEXT", "10")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' ValoreCampoCalcolato is DOUBLE, while the other two columns of this group,
        ' UMCampoCalcolato and DicituraAggiuntivaCampoCalcolato, are TEXT.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ValoreCampoCalcolato", "DOUBLE", "")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "DicituraAggiuntivaCampoCalcolato", "TEXT", "255")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' The purchase and five sale discounts get TEXT columns of size 50, alongside the DOUBLE
        ' discount columns added inside the version gate; nothing in this routine copies values
        ' between the two forms.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScontoAcquistoTEXT", "TEXT", "50")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScontoVendita1TEXT", "TEXT", "50")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScontoVendita2TEXT", "TEXT", "50")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScontoVendita3TEXT", "TEXT", "50")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScontoVendita4TEXT", "TEXT", "50")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Last ADD of the routine; a further unconditional column would follow this step with the
        ' same four-line pattern.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ScontoVendita5TEXT", "TEXT", "50")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Turns off Resume Next before leaving; an On Error setting applies only within the
        ' procedure that sets it, so callers keep their own error handling either way.
        On Error GoTo 0
    End Sub

End Class
