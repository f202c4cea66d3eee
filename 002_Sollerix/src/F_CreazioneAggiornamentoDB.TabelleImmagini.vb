Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "Aggiornamento"
    ''' <summary>
    ''' Creates the table holding the image printed at the bottom of A5 documents. It runs only when
    ''' the version before the update is lower than VersioneNEWDatabase; otherwise nothing is done.
    ''' </summary>
    Sub TabellaImmagineFinePaginaDocumentiA5()
        'L'immagine in fondo ai documenti A5
        On Error Resume Next
        Dim oleDbCommand1 As New OleDbCommand
        Dim NomeTabella As String = "TabellaImmagineFinePaginaDocumentiA5"
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            'Se la versione del database da aggiornare è minore alla versione del database necessaria allora lo aggiorno
            'Tabella dati
            If TipoDB = "Access" Then
                ' On Access the table is created here with no column list; the Indice key is added
                ' by the ALTER below.
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                ' On SQL Server Indice starts at 1 and grows by 1 for each row.
                g_Comando = "CREATE TABLE " & NomeTabella & " (" _
                            & "Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            oleDbCommand1.CommandText = g_Comando
            oleDbCommand1.Connection = ConnessioneDB
            oleDbCommand1.ExecuteNonQuery()
            oleDbCommand1.Dispose()
            'Aggiungo i campi alla tabella
            If TipoDB = "Access" Then
                'Su SQL il campo indice è già stato creato sopra
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                oleDbCommand1.CommandText = g_Comando
                oleDbCommand1.Connection = ConnessioneDB
                oleDbCommand1.ExecuteNonQuery()
                oleDbCommand1.Dispose()
            End If
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "ImmagineFinePaginaDocumentiA5", "LONGBINARY", "")
            oleDbCommand1.CommandText = g_Comando
            oleDbCommand1.Connection = ConnessioneDB
            oleDbCommand1.ExecuteNonQuery()
            oleDbCommand1.Dispose()
        End If
        ' Restores normal error handling before returning.
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Creates the table of images linked to any record. The pair Tipo plus IndiceAssociato
    ''' identifies the linked record.
    ''' </summary>
    Sub TabellaImmagini()
        'Salva ed estrae le immagini inserita all'interno di un codice qualunque.
        On Error Resume Next
        Dim oleDbCommand1 As New OleDbCommand
        Dim NomeTabella As String = "TabellaImmagini"
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) < ConvertiInNumero(VersioneNEWDatabase) Then
            'Se la versione del database da aggiornare è minore alla versione del database necessaria allora lo aggiorno
            'Tabella dati
            If TipoDB = "Access" Then
                g_Comando = "CREATE TABLE " & NomeTabella & " "
            Else
                g_Comando = "CREATE TABLE " & NomeTabella & " (" _
                            & "Indice INT IDENTITY (1,1) PRIMARY KEY)"
            End If
            oleDbCommand1.CommandText = g_Comando
            oleDbCommand1.Connection = ConnessioneDB
            oleDbCommand1.ExecuteNonQuery()
            oleDbCommand1.Dispose()
            'Aggiungo i campi alla tabella
            If TipoDB = "Access" Then
                'Su SQL il campo indice è già stato creato sopra
                g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Indice", "COUNTER PRIMARY KEY", "")
                oleDbCommand1.CommandText = g_Comando
                oleDbCommand1.Connection = ConnessioneDB
                oleDbCommand1.ExecuteNonQuery()
                oleDbCommand1.Dispose()
            End If
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Tipo", "TEXT", "255")
            oleDbCommand1.CommandText = g_Comando
            oleDbCommand1.Connection = ConnessioneDB
            oleDbCommand1.ExecuteNonQuery()
            oleDbCommand1.Dispose()
            ' Holds the index of the linked record of the kind named in Tipo.
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "IndiceAssociato", "LONG", "")
            oleDbCommand1.CommandText = g_Comando
            oleDbCommand1.Connection = ConnessioneDB
            oleDbCommand1.ExecuteNonQuery()
            oleDbCommand1.Dispose()
            g_Comando = "ALTER TABLE " & NomeTabella & " ADD " & CampoDB(TipoDB, "Immagine", "LONGBINARY", "")
            oleDbCommand1.CommandText = g_Comando
            oleDbCommand1.Connection = ConnessioneDB
            oleDbCommand1.ExecuteNonQuery()
            oleDbCommand1.Dispose()
        End If
        On Error GoTo 0
    End Sub
#End Region
End Class
