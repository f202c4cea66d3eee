' Builds the assistance-card table column by column over an OLE DB connection, as one of the
' form's database creation scripts. The single routine first issues a CREATE TABLE, then one ALTER
' TABLE ... ADD per column. Each time it places the text in the shared g_Comando, hands it to a
' command bound to ConnessioneDB and runs it. Column definitions come from CampoDB, which receives
' the database kind held in TipoDB together with a column name, a type word and a size, so one
' list of calls serves both database kinds. Errors are passed over statement by statement, so a
' failing step leaves the rest of the sequence running.
Imports System.Data.OleDb
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form
#Region "Dichiarazioni"
#End Region
#Region "ScriptCreazioneDB"
    ''' <summary>
    ''' Expects ConnessioneDB to be open and TipoDB to be set before the call. An OleDbCommand
    ''' cannot run on a closed connection, and because errors are skipped, such a call returns
    ''' normally having created nothing.
    ''' </summary>
    Public Sub TabellaSchedaAssistenza()
        ' From here on, any failing statement is passed over and execution resumes at the next
        ' line. If the table already exists, CREATE TABLE fails and the ALTER steps still run.
        ' Each column already present makes its ALTER fail and be skipped, while absent ones are
        ' added, so running the routine again on an existing table adds only the missing columns.
        ' No error reaches the caller.
        On Error Resume Next
        ' One command object serves every statement; only its CommandText changes between steps.
        Dim Cmd As New OleDbCommand
        ' Every statement below is built from this name, so the table name is set in this one
        ' place.
        Dim NomeTabella As String = "TabellaSchedaAssistenza"
        ' The primary key is created differently per database. For Access the table is created
        ' with no column list and the key is added afterwards; for any other value the key goes in
        ' the CREATE statement itself.
        If TipoDB = "Access" Then
            g_Comando = "CREATE TABLE " & NomeTabella & " "
        Else
            ' IDENTITY (1,1) makes Indice number rows automatically, starting at 1 and stepping by
            ' 1, so the first row inserted gets 1 and the next gets 2.
            g_Comando = "CREATE TABLE " & NomeTabella & " (" & _
                                           "Indice INT IDENTITY (1,1) PRIMARY KEY" & _
                                           ")"
        End If
        ' g_Comando is a shared field, not a local. Each step overwrites it, so after the routine
        ' it holds only the last statement built.
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        ' The CREATE must run before any ALTER, since every later statement targets this table.
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' Only the Access branch needs this step, because its CREATE carried no columns. It runs
        ' ahead of every other ADD, so the key exists before the data columns are added.
        If TipoDB = "Access" Then
            ' CampoDB returns the text that follows ADD. Here it is given COUNTER PRIMARY KEY as
            ' the type word and an empty size, the same way the non-text columns below pass an
            ' empty size.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                                CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        End If
        ' From here each column follows one pattern: build ALTER TABLE TabellaSchedaAssistenza ADD
        ' plus CampoDB's definition, bind the connection, then execute. For this call CampoDB gets
        ' TipoDB, the name CodiceSchedaAssistenza, the type word TEXT and the size 20 as a string.
        ' Text columns pass their length, while LONG, DATE, MEMO, INTEGER and DOUBLE columns pass
        ' an empty string. These steps run for both database kinds.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CodiceSchedaAssistenza", "TEXT", "20")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "TipoSchedaAssistenza", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' The number is a LONG column while the code above is a TEXT of 20, so the two are stored
        ' as separate values.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "NumeroSchedaAssistenza", "LONG", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' Two DATE columns follow. The intervention time and duration after them are TEXT of 50
        ' rather than date or numeric types, so values are kept in whatever text form is written.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "DataSchedaAssistenza", "DATE", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "DataInterventoRiparazione", "DATE", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "OraIntervento", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "DurataIntervento", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Incaricato", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "StatoIntervento", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' MEMO is used here for notes with no fixed length, unlike the sized TEXT columns; like
        ' the other non-text types it passes an empty size.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Annotazioni", "MEMO", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' IndiceAnagrafica is a LONG and CodiceAnagrafica a TEXT of 50. The columns from
        ' RagioneSociale to Stato that follow store the name and address values as columns of this
        ' table.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "IndiceAnagrafica", "LONG", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CodiceAnagrafica", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' Lengths vary by field: 255 for names, addresses, towns and Stato; 10 for Cap and
        ' Provincia; 50 for PartitaIva and CodiceFiscale. A value written later must fit the
        ' length given here.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "RagioneSociale", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Indirizzo", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Cap", "TEXT", "10")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Comune", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Provincia", "TEXT", "10")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "PartitaIva", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CodiceFiscale", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Stato", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' A second address set with the Destinazione suffix repeats the layout of the first. It
        ' differs in that StatoDestinazione is a TEXT of 100 where Stato is 255, and it adds a
        ' telephone column and MEMO notes.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "RagioneSocialeDestinazione", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "IndirizzoDestinazione", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CapDestinazione", "TEXT", "10")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "ComuneDestinazione", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "ProvinciaDestinazione", "TEXT", "10")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "StatoDestinazione", "TEXT", "100")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "TelefonoDestinazione", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "NoteDestinazione", "MEMO", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' The requested and the performed work are both MEMO, so their length is not capped by a
        ' size argument.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "InterventoRiparazioneRichiesta", "MEMO", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "InterventoRiparazioneEffettuata", "MEMO", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' ValoreAvanzamentoRiparazione is an INTEGER with a TEXT caption of 50 beside it. They are
        ' separate columns, and nothing here ties one to the other.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "ValoreAvanzamentoRiparazione", "INTEGER", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "DicituraAvanzamentoRiparazione", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' Fatturato, and IvaInclusa further on, are INTEGER columns rather than a boolean type;
        ' the values they hold are set by whatever code writes the rows.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Fatturato", "INTEGER", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "DocumentoDiRiferimento", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "ZonaDestinazione", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' The article columns from DescrizioneArticolo to NoteArticolo are all TEXT of 255.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "DescrizioneArticolo", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "MarcaArticolo", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "ModelloArticolo", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "SerialeArticolo", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "AccessoriArticolo", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "NoteArticolo", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "IvaInclusa", "INTEGER", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Email", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Cognome", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Nome", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "TipoAnagrafica", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' The three totals are DOUBLE, a floating-point type, so amounts are stored as binary
        ' fractions rather than exact decimals.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "TotaleImponibile", "DOUBLE", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "TotaleIva", "DOUBLE", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "TotaleDocumento", "DOUBLE", "")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CodiceDestinazione", "TEXT", "50")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "CodiceUfficio", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "PEC", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' Altro is the last ADD. A new column should go in another block of these five lines
        ' placed before On Error GoTo 0. That way it is still covered by the error skipping and is
        ' added to existing tables on the next run.
        g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & _
                            CampoDB(TipoDB, "Altro", "TEXT", "255")
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' Switches off the skip-on-error handling set at the start, so any later statement in this
        ' procedure would raise its errors normally.
        On Error GoTo 0
    End Sub
#End Region
End Class
