' Upgrades an existing database's schema by changing the data types of a fixed set of columns, and
' handles two buttons for choosing a folder and creating a new database. ModificaTipologiaCampi
' runs only when the version recorded before the update is lower than the target version. It then
' takes one of two paths depending on g_ArchivioinCloud: one ALTER per command with
' DOUBLE/LONG/MEMO types, or a single semicolon-separated batch with FLOAT/INT/TEXT types. Both
' paths go through the shared ConnessioneDB connection and leave the last SQL text in g_Comando.
' The create button checks its two text boxes, then passes them to CreaDatabase.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region

    ''' <summary>
    ''' Retypes quantity columns as floating point, index and ordering columns as integers, and one
    ''' description column as long text. Both branches change the same columns in the same order, so
    ''' a column added to one branch should be added to the other.
    ''' </summary>
    Public Sub ModificaTipologiaCampi()
        Dim CmdDB As OleDb.OleDbCommand


        ' Both versions go through ConvertiInNumero so the test compares numbers rather than text.
        ' When the prior version already equals or exceeds the new one, the method returns before
        ' any command is built, so a database that is already up to date is left unchanged.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        ' One command object serves every statement; CommandText and Connection are set again
        ' before each execution.
        CmdDB = New OleDb.OleDbCommand

        ' Each ALTER runs as its own ExecuteNonQuery with no transaction or error handling. If one
        ' throws, the method stops there: columns altered earlier keep their new type and later
        ' ones are never reached.
        If Not g_ArchivioinCloud Then
            ' The quantity columns of TabellaMovimentiArticoli are changed to DOUBLE so they can
            ' hold fractional amounts.
            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Scarica DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Carica DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Impegna DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN OrdinaPerCliente DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN OrdinaAFornitore DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()


            ' TabellaRighe gets the same change for four of those five quantity columns;
            ' OrdinaAFornitore is not altered in this table.
            g_Comando = "ALTER TABLE TabellaRighe ALTER COLUMN Scarica DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaRighe ALTER COLUMN Carica DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaRighe ALTER COLUMN Impegna DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaRighe ALTER COLUMN OrdinaPerCliente DOUBLE"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            ' From here on, ordering and index columns in several tables become LONG integers.
            g_Comando = "ALTER TABLE TabellaAnagrafiche ALTER COLUMN OrdinamentoNumerico LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaDiarioPresenze ALTER COLUMN IndiceDipendente LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaRiferimentiDocumenti ALTER COLUMN IndiceDocumentoAssociato LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaRiferimentiDocumenti ALTER COLUMN IndiceDocumentoRiferimento LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaCodiciABarre ALTER COLUMN IndiceArticoloAssociato LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaFornitoriArticoli ALTER COLUMN IndiceArticoloAssociato LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaFornitoriArticoli ALTER COLUMN IndiceFornitore LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaDatiAggiuntiviPA ALTER COLUMN IndiceDocumento LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaAssociataDatiAggiuntiviPA ALTER COLUMN IndiceDocumento LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            g_Comando = "ALTER TABLE TabellaCodiciFatturaPA ALTER COLUMN IndiceArticoloAssociato LONG"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()

            ' The single text column is widened to MEMO so descriptions are not limited to a short
            ' text length.
            g_Comando = "ALTER TABLE TabellaDistintaBase ALTER COLUMN DescrizioneArticolo MEMO"
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()
        Else
            ' The whole migration is concatenated into one command text, with semicolons
            ' separating the statements, and sent in a single call. The connection must accept
            ' multi-statement batches. The final statement needs no trailing semicolon because
            ' nothing follows it.
            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Scarica FLOAT;"
            g_Comando += "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Carica FLOAT;"
            g_Comando += "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Impegna FLOAT;"
            g_Comando += "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN OrdinaPerCliente FLOAT;"
            g_Comando += "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN OrdinaAFornitore FLOAT;"
            g_Comando += "ALTER TABLE TabellaRighe ALTER COLUMN Scarica FLOAT;"
            g_Comando += "ALTER TABLE TabellaRighe ALTER COLUMN Carica FLOAT;"
            g_Comando += "ALTER TABLE TabellaRighe ALTER COLUMN Impegna FLOAT;"
            g_Comando += "ALTER TABLE TabellaRighe ALTER COLUMN OrdinaPerCliente FLOAT;"
            g_Comando += "ALTER TABLE TabellaAnagrafiche ALTER COLUMN OrdinamentoNumerico INT;"
            g_Comando += "ALTER TABLE TabellaDiarioPresenze ALTER COLUMN IndiceDipendente INT;"
            g_Comando += "ALTER TABLE TabellaRiferimentiDocumenti ALTER COLUMN IndiceDocumentoAssociato INT;"
            g_Comando += "ALTER TABLE TabellaRiferimentiDocumenti ALTER COLUMN IndiceDocumentoRiferimento INT;"
            g_Comando += "ALTER TABLE TabellaCodiciABarre ALTER COLUMN IndiceArticoloAssociato INT;"
            g_Comando += "ALTER TABLE TabellaFornitoriArticoli ALTER COLUMN IndiceArticoloAssociato INT;"
            g_Comando += "ALTER TABLE TabellaFornitoriArticoli ALTER COLUMN IndiceFornitore INT;"
            g_Comando += "ALTER TABLE TabellaDatiAggiuntiviPA ALTER COLUMN IndiceDocumento INT;"
            g_Comando += "ALTER TABLE TabellaAssociataDatiAggiuntiviPA ALTER COLUMN IndiceDocumento INT;"
            g_Comando += "ALTER TABLE TabellaCodiciFatturaPA ALTER COLUMN IndiceArticoloAssociato INT;"
            g_Comando += "ALTER TABLE TabellaDistintaBase ALTER COLUMN DescrizioneArticolo TEXT"
            ' After this point, g_Comando holds the complete batch.
            CmdDB.CommandText = g_Comando
            CmdDB.Connection = ConnessioneDB
            CmdDB.ExecuteNonQuery()
            CmdDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen folder into PercorsoDatabase, which CreaDb_Click later checks before
    ''' creating anything.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FolderBrowserDialog1.ShowDialog()
        PercorsoDatabase.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Both fields must be non-empty. A blank path or name shows a critical message and returns
    ''' without calling CreaDatabase. The path is checked first, so when both are blank only the
    ''' path message appears.
    ''' </summary>
    Private Sub CreaDb_Click(sender As Object, e As EventArgs) Handles CreaDb.Click
        If PercorsoDatabase.Text = "" Then
            MsgBox("Selezionare il percorso", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If NomeDatabase.Text = "" Then
            MsgBox("Inserire il nome", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The folder and name are passed exactly as typed, without trimming, so a name made only
        ' of spaces passes the checks above.
        Call CreaDatabase(PercorsoDatabase.Text, NomeDatabase.Text, "Creazione", False)
    End Sub
End Class
