' Adds new tables to an existing database during an upgrade by sending a sequence of DDL
' statements through OleDbCommand on the shared connection ConnessioneDB. Each routine runs only
' when the numeric form of g_VersioneDatabasePrimaDellAggiornamento is lower than that of
' VersioneNEWDatabase. It then creates the table and adds one column per statement. The column
' text comes from CampoDB, and the chosen syntax depends on TipoDB. The statement is staged in the
' shared g_Comando before it runs. Each routine turns on On Error Resume Next, so a failing
' statement is skipped and the rest of the sequence still runs.
Option Explicit On

Imports System.Data.OleDb
Imports System.Runtime.InteropServices.Marshal
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni variabili a livello FORM"

#End Region


#Region "Tabelle aggiunte dalla versione 5.6.6.0 a                4.1.7.6"


    ''' <summary>
    ''' Builds the barcode table whose rows link a barcode to an article, by index and by code, with
    ''' an active flag and an extra integer and long field; it depends on ConnessioneDB already
    ''' being open.
    ''' </summary>
    Sub TabellaCodiciABarre()

        ' With Resume Next, a CREATE on a table that already exists, or an ADD of a column that is
        ' already there, raises no error to the caller and control moves to the next statement.
        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella As String = "TabellaCodiciABarre"

        ' Both versions go through ConvertiInNumero before the comparison. When the pre-upgrade
        ' version converts to a smaller number than the new one, the whole block runs; when they
        ' are equal or the old one is higher, no statement is sent.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Only the exact string "Access" selects the Access path. With that value the table is
            ' created with no column list and the key is added by a later ALTER. With any other
            ' value it is created already holding an IDENTITY(1,1) primary key named Indice.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            ' The CREATE must run before any ALTER below. If it fails, each later ALTER targets a
            ' missing table and is skipped in turn under Resume Next.
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            '//////////////////////////

            If TipoDB = "Access" Then
                '//////////////////////////
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY")
                ' The Access path adds the auto-numbered primary key as a separate step. This
                ' gives both branches a column named Indice before the data columns are appended.
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB

                Comando.ExecuteNonQuery()
                Comando.Dispose()

                '//////////////////////////
            End If

            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceArticoloAssociato", "LONG")
            ' From here, each column goes into its own ALTER TABLE. That way one rejected column
            ' does not stop the ones after it. CampoDB receives TipoDB so the type name can be
            ' rendered for the active database.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceArticoloAssociato", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "CodiceABarre", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "RandomPerCancellazione", "INTEGER")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceArticoloAssociatoOK", "LONG")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        ' Restores normal error handling so that errors after this routine are not silently
        ' skipped.
        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Builds the warehouse table with the same create-then-alter sequence. It holds a code,
    ''' descriptive and address text fields, a contact and phone, a memo note, active and default
    ''' integer flags, a country and three extra text lines.
    ''' </summary>
    Sub TabellaMagazzini()

        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella As String = "TabellaMagazzini"

        ' Same version gate as the barcode table. Both routines compare the same globals, so for a
        ' given upgrade they either both run or both skip.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then

            ' Same split as above. Access gets a bare CREATE and a later counter key, while other
            ' engines get the IDENTITY key inline.
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()

            '//////////////////////////

            If TipoDB = "Access" Then
                '//////////////////////////
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB

                Comando.ExecuteNonQuery()
                Comando.Dispose()

                '//////////////////////////
            End If

            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Codice", "TEXT", "255")
            ' Each text field is requested with a length argument of "255" passed to CampoDB, with
            ' the data columns added in the order listed.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Descrizione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Denominazione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indirizzo", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Cap", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Comune", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Provincia", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Referente", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Telefono", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Note", "MEMO")
            ' Note is the only column here passed as "MEMO" and without a length argument, unlike
            ' the 255-length text fields.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Attivo", "INTEGER")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Predefinito", "INTEGER")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Nazione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Riga1", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Riga2", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()
            '//////////////////////////
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Riga3", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        ' Returns to normal error handling once all the warehouse statements have been attempted.
        On Error GoTo 0

    End Sub

#End Region


#Region "Tabelle aggiunte dalla versione 5.7.7.6 a                4.1.7.6"

    ''' <summary>
    ''' Builds the table of saved Excel import configurations: a type and a name, three integer
    ''' option fields, and 42 numbered text columns.
    ''' </summary>
    Sub TabellaConfigurazioniImportazioniExcel()

        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim NomeTabella As String = "TabellaConfigurazioniImportazioniExcel"

        ' Uses the same version gate, so this table is added only during an upgrade where the
        ' numeric old version is below the new one.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()

            '//////////////////////////

            If TipoDB = "Access" Then
                '//////////////////////////
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB

                Comando.ExecuteNonQuery()
                Comando.Dispose()

                '//////////////////////////
            End If

            ' Data columns start here, after the key column is in place on both branches.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "TipoImportazione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NomeConfigurazione", "TEXT", "255")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Aggiorna", "INTEGER")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()


            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "NonAggiornare", "INTEGER")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "AggiornaCodice", "INTEGER")
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The counter starts at 1 so the first generated column is named ComboBox1.
            Dim i As Integer = 1

            Do
                ' The name is formed by appending the counter to "ComboBox". On the first pass i
                ' is 1, so the column is ComboBox1 with length "255".
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ComboBox" & i, "TEXT", "255")
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB

                Comando.ExecuteNonQuery()
                Comando.Dispose()

                ' The test follows the body, so the body runs for i = 1 through 42. When i becomes
                ' 43 the loop ends, and 42 ComboBox columns have been requested.
                i = i + 1
            Loop While i <= 42

        End If

        ' Error trapping goes back to normal only after the full loop, so a failure on one
        ' ComboBox column does not stop the rest.
        On Error GoTo 0

    End Sub


#End Region


End Class
