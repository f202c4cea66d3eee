' Runs one-time data migrations on the database during an upgrade, as part of the form that
' creates and updates it. Each Sub first compares the database version recorded before the upgrade
' with the new version and returns at once when the database is already current. Several routines
' also keep a "Eseguita" marker in TabellaVariabili through LeggiVarString and ScriviVarString, so
' they run only once even across later upgrades. All commands share ConnessioneDB. When the
' archive is in the cloud (g_ArchivioinCloud), most queries pass through TraduciQueryPerSQL, and
' some routines take a different or batched path. A few routines rely on each other's results,
' such as the barcode cleanup reading the field that the index realignment fills.
Imports System.Data.OleDb

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts every autofattura (CodiceDocumento 'AFA' and TipoDocumento 'Autofattura') into the VAT
    ''' settlement register as a "Vendita" movement through InserisciMovimentoLiquidazioneIva, using
    ''' the creditable VAT computed by TrovaTotaleIvaACreditoAutofattura; guarded by both the
    ''' version check and a one-shot marker.
    ''' </summary>
    Public Sub RiallineaAutofattureNonInseriteErroneamenteInRegistroIva()
        ' Versions are compared as numbers, so an equal or newer pre-upgrade version skips the
        ' whole routine, one-shot marker included.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '.
        Dim Riga_Letta As Boolean
        Dim Indice_Letto As Long
        '
        Dim TotaleImponibile As Double
        Dim TotaleIvaCalcolata As Double
        Dim TotaleIvaDetratta As Double
        '
        Dim Cmd_Documenti As New OleDbCommand
        Dim Cmd_Righe As New OleDbCommand
        Dim Cmd_Comando As New OleDbCommand

        Dim Stringa_Query As String
        '
        Dim ReadOnly_Documenti As OleDbDataReader

        'Questa funzione serve solo una volta
        If LeggiVarString("Funzione_RiallineaAutofattureNonInseriteErroneamenteInRegistroIva") = "Eseguita" Then Exit Sub
        '
        'Riallinea Autofatture non Inserite in Registro Iva 
        '
        Stringa_Query = "Select * FROM TabellaDocumenti Where CodiceDocumento = 'AFA' and TipoDocumento = 'Autofattura' "
        ' Cloud archives need the Access-style query rewritten for the SQL server dialect before
        ' it is executed.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
        '
        Cmd_Righe.CommandText = Stringa_Query

        ' ExecuteReader needs this shared connection to be open already; it is the same connection
        ' used by the helper called inside the loop.
        Cmd_Righe.Connection = ConnessioneDB
        '
        Dim ReadOnly_Righe As OleDbDataReader
        ReadOnly_Righe = Cmd_Righe.ExecuteReader
        ' With no autofatture the loop is skipped, but the one-shot marker is still written at the
        ' end, so the routine will not look again on a later run.
        If ReadOnly_Righe.HasRows = True Then
            Do While ReadOnly_Righe.Read()
                '
                Dim Riferimento As String
                Dim TotaleDocumento As Double
                '
                'Riporta l'Autofattura nel Registro Iva
                ' 
                ' Cerca i Dati che non ci sono dalla vecchia Tabella
                If ReadOnly_Righe.Item("NettoDaPagare") <> 0 Then
                    ' The net amount to pay takes precedence when it is nonzero; the document
                    ' total is used only as a fallback.
                    TotaleDocumento = ReadOnly_Righe.Item("NettoDaPagare")
                Else
                    ' Example: NettoDaPagare 0 and TotaleDocumento 122 gives a register total of
                    ' 122, while NettoDaPagare 100 would give 100 whatever the document total is.
                    TotaleDocumento = ReadOnly_Righe.Item("TotaleDocumento")
                End If
                '
                TotaleIvaDetratta = TrovaTotaleIvaACreditoAutofattura(ReadOnly_Righe.Item("Indice"))
                '
                Riferimento = "Vendita"
                '
                FunzioniGenerali.InserisciMovimentoLiquidazioneIva(Val(ReadOnly_Righe.Item("Indice")), Riferimento, "", ConvertiInStringa(ReadOnly_Righe.Item("TipoDocumento")), ConvertiInStringa(ReadOnly_Righe.Item("NumeroDocumento")), ConvertiInStringa(ReadOnly_Righe.Item("SerieDocumento")), DateValue(ReadOnly_Righe.Item("DataDocumento")), "rif. " & ReadOnly_Righe.Item("Riferimento") & " N° " & ReadOnly_Righe.Item("NumeroRiferimento") & " del " & ReadOnly_Righe.Item("DataRiferimento"), TotaleDocumento, ReadOnly_Righe.Item("TotaleIva"), TotaleIvaDetratta, ReadOnly_Righe.Item("EsigibilitaIva"), "Documento", DateValue(ReadOnly_Righe.Item("DataRiferimento")), 0)
                '
            Loop
        End If
        '
        ReadOnly_Righe.Close()
        '
        FunzioniGenerali.ScriviVarString("Funzione_RiallineaAutofattureNonInseriteErroneamenteInRegistroIva", "Eseguita")

    End Sub

    ''' <summary>
    ''' Adds up the deductible VAT of one document by reading its lines from TabellaRighe and
    ''' weighting each line's VAT by the deduction percentage of its VAT code.
    ''' </summary>
    Public Function TrovaTotaleIvaACreditoAutofattura(ByVal IndiceDocumentoTMP As Long) As Double
        Dim Comando As New OleDbCommand
        Dim PercentualeDetrazione As Double
        Dim Stringa_Query As String
        Dim ReadOnly_Righe As OleDbDataReader
        Dim Totale As Double = 0
        '
        Stringa_Query = "Select CodiceIva, Imponibile, ValoreIva from TabellaRighe Where IndiceDocumento = " & IndiceDocumentoTMP & ""
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe = Comando.ExecuteReader
        If ReadOnly_Righe.HasRows = True Then
            Do While ReadOnly_Righe.Read
                ' The deduction percentage comes from the VAT code of each line, so lines with
                ' different codes in the same document can be deducted at different rates.
                PercentualeDetrazione = FunzioniGenerali.TrovaPercentualeDetrazioneCodiceIva(ReadOnly_Righe.Item("CodiceIva"))
                ' Evaluated left to right: Imponibile 1000, ValoreIva 22 and a percentage of 50
                ' give 1000/100=10, then 10*22=220, then 220/100=2.2, then 2.2*50=110, which is
                ' half of the 220 of VAT.
                Totale += ReadOnly_Righe.Item("Imponibile") / 100 * ReadOnly_Righe.Item("ValoreIva") / 100 * PercentualeDetrazione
            Loop
        End If
        '
        ReadOnly_Righe.Close()
        ' A document with no lines returns 0.
        Return Totale
    End Function

    ''' <summary>
    ''' For autofattura VAT rows ('AFA') where either register field is null, copies Imponibile into
    ''' ImponibilePerRegistroIva and Importo into ImpostaPerRegistroIva. Rows that already have both
    ''' values are left alone, so a repeat run changes nothing and no one-shot marker is needed.
    ''' </summary>
    Public Sub ImpostaCampiNulliTabellaIvaDelDocumentoPerAutofatturaInRegistroIva()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '.
        Dim Comando As New OleDbCommand
        Dim Stringa_Query As String
        '
        Stringa_Query = "UPDATE TabellaIvaDelDocumento SET ImponibilePerRegistroIva = Imponibile, ImpostaPerRegistroIva = Importo WHERE CodiceDocumento = 'AFA' and (isnull(ImponibilePerRegistroIva) or isnull(ImpostaPerRegistroIva)) "
        ' The isnull(...) syntax is Access style, so it is translated for the cloud archive.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

    End Sub

    ''' <summary>
    ''' Seeds three default presence-diary types (Ordinario, Malattia, Ferie, ordered 1 to 3, all
    ''' active), but only when the table holds no row with Indice above 0.
    ''' </summary>
    Public Sub InserisciTipologieDiarioPresenzeDefault()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '
        Dim Comando As New OleDbCommand
        Dim Stringa_Query As String
        Dim ReadOnly_Righe As OleDbDataReader
        Dim Trovato As Boolean

        ' Any existing row counts, even a single one, so a table with custom types added by the
        ' user is never given the defaults.
        Trovato = False
        '
        Stringa_Query = "Select Indice FROM TabellaTipologieDiarioPresenze where Indice > 0 "
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe = Comando.ExecuteReader
        If ReadOnly_Righe.HasRows = True Then
            ' Only the presence of rows matters here; no row is actually read.
            Trovato = True
        End If
        '
        ReadOnly_Righe.Close()
        '
        If Trovato = True Then Exit Sub
        '
        Stringa_Query = "INSERT INTO TabellaTipologieDiarioPresenze (Ordinamento, Tipologia, Attiva)"
        Stringa_Query += "VALUES ("
        Stringa_Query += "1,"
        Stringa_Query += "'Ordinario',"
        Stringa_Query += "1"
        Stringa_Query += ")"
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        '
        Stringa_Query = "INSERT INTO TabellaTipologieDiarioPresenze (Ordinamento, Tipologia, Attiva)"
        Stringa_Query += "VALUES ("
        Stringa_Query += "2,"
        Stringa_Query += "'Malattia',"
        Stringa_Query += "1"
        Stringa_Query += ")"
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        '
        Stringa_Query = "INSERT INTO TabellaTipologieDiarioPresenze (Ordinamento, Tipologia, Attiva)"
        Stringa_Query += "VALUES ("
        Stringa_Query += "3,"
        Stringa_Query += "'Ferie',"
        Stringa_Query += "1"
        Stringa_Query += ")"
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the 'FAF-DDT' document type from the "Vendite" VAT register to "Acquisti" if it is set
    ''' to sales, and asks for a later register realignment; runs once through its marker.
    ''' </summary>
    Public Sub ModificaRegistroIvaDocumentoFAFDDT()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '
        Dim Comando As New OleDbCommand
        Dim Comando_Elimina As New OleDbCommand
        Dim Stringa_Query As String
        Dim ReadOnly_Righe As OleDbDataReader
        ' A Boolean starts as False, so when no 'FAF-DDT' row exists no update happens, yet the
        ' marker is still written at the end.
        Dim Errore As Boolean

        'Questa funzione serve solo una volta
        If LeggiVarString("Funzione_ModificaRegistroIvaDocumentoFAFDDT") = "Eseguita" Then Exit Sub
        '
        Stringa_Query = "Select RegistroIva FROM TabellaTipiDiDocumenti where Codice = 'FAF-DDT' "
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe = Comando.ExecuteReader
        If ReadOnly_Righe.HasRows = True Then
            ReadOnly_Righe.Read()
            ' Only the first matching row is read; any value other than exactly "Vendite" is left
            ' unchanged.
            If ReadOnly_Righe.Item("RegistroIva") = "Vendite" Then
                Errore = True
            Else
                Errore = False
            End If
        End If
        '
        ReadOnly_Righe.Close()
        '
        If Errore = True Then
            ' This query is not translated for the cloud, unlike the update queries of the other
            ' routines.
            Stringa_Query = "UPDATE TabellaTipiDiDocumenti SET RegistroIva = 'Acquisti' Where Codice = 'FAF-DDT' "
            Comando_Elimina.CommandText = Stringa_Query

            Comando_Elimina.Connection = ConnessioneDB
            Comando_Elimina.ExecuteNonQuery()
            Comando_Elimina.Dispose()
            'Per eseguire il riallineamento del registro Iva 
            FunzioniGenerali.ScriviVarString("EseguireRiallineamentoRegistroIva", "SI")
        End If
        ' Marked as done whether or not the document type needed changing.
        FunzioniGenerali.ScriviVarString("Funzione_ModificaRegistroIvaDocumentoFAFDDT", "Eseguita")
    End Sub


    ''' <summary>
    ''' Copies IndiceArticoloAssociato into the IndiceArticoloAssociatoOK field in
    ''' TabellaCodiciABarre, TabellaFornitoriArticoli and TabellaCodiciFatturaPA, touching only rows
    ''' with a positive old index and a still-null new field. Runs once through its marker.
    ''' </summary>
    Public Sub RiallineaCampoIndiceArticoloAssociatoINTEGERinNuovoCampoLONG()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '
        Dim Comando As New OleDbCommand
        Dim Comando_Elimina As New OleDbCommand
        Dim Stringa_Query As String
        Dim ReadOnly_Righe As OleDbDataReader
        Dim ReadOnly_Righe1 As OleDbDataReader
        Dim ReadOnly_Righe2 As OleDbDataReader
        '
        'Questa funzione serve solo una volta
        '
        If LeggiVarString("Funzione_RiallineaCampoIndiceArticoloAssociatoINTEGERinNuovoCampoLONG") = "Eseguita" Then Exit Sub
        '
        Stringa_Query = "Select * FROM TabellaCodiciABarre where IndiceArticoloAssociato > 0 and isnull(IndiceArticoloAssociatoOK)"
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe = Comando.ExecuteReader
        ' The SELECT only decides whether the UPDATE is needed. The UPDATE repeats the same filter
        ' and sets all matching rows in one statement, not one per row read.
        If ReadOnly_Righe.HasRows = True Then
            '
            Stringa_Query = "UPDATE TabellaCodiciABarre SET IndiceArticoloAssociatoOK = IndiceArticoloAssociato WHERE IndiceArticoloAssociato > 0 and isnull(IndiceArticoloAssociatoOK) "
            If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
            '
            Comando_Elimina.CommandText = Stringa_Query

            Comando_Elimina.Connection = ConnessioneDB
            Comando_Elimina.ExecuteNonQuery()
            Comando_Elimina.Dispose()
            '
        End If
        '
        ReadOnly_Righe.Close()
        '
        Stringa_Query = "Select * FROM TabellaFornitoriArticoli where IndiceArticoloAssociato > 0 and isnull(IndiceArticoloAssociatoOK)"
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe1 = Comando.ExecuteReader
        ' Same pattern for the supplier-article table; the filter skips rows already converted, so
        ' a partial earlier run is completed, not duplicated.
        If ReadOnly_Righe1.HasRows = True Then
            '
            Stringa_Query = "UPDATE TabellaFornitoriArticoli SET IndiceArticoloAssociatoOK = IndiceArticoloAssociato WHERE IndiceArticoloAssociato > 0 and isnull(IndiceArticoloAssociatoOK) "
            If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
            '
            Comando_Elimina.CommandText = Stringa_Query

            Comando_Elimina.Connection = ConnessioneDB
            Comando_Elimina.ExecuteNonQuery()
            Comando_Elimina.Dispose()
            '
        End If
        '
        ReadOnly_Righe1.Close()
        '
        Stringa_Query = "Select * FROM TabellaCodiciFatturaPA where IndiceArticoloAssociato > 0 and isnull(IndiceArticoloAssociatoOK) "
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe2 = Comando.ExecuteReader
        ' Same pattern for the electronic-invoice code table.
        If ReadOnly_Righe2.HasRows = True Then
            '
            Stringa_Query = "UPDATE TabellaCodiciFatturaPA SET IndiceArticoloAssociatoOK = IndiceArticoloAssociato WHERE IndiceArticoloAssociato > 0 and isnull(IndiceArticoloAssociatoOK) "
            If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
            '
            Comando_Elimina.CommandText = Stringa_Query

            Comando_Elimina.Connection = ConnessioneDB
            Comando_Elimina.ExecuteNonQuery()
            Comando_Elimina.Dispose()
            '
        End If
        '
        ReadOnly_Righe2.Close()
        '
        FunzioniGenerali.ScriviVarString("Funzione_RiallineaCampoIndiceArticoloAssociatoINTEGERinNuovoCampoLONG", "Eseguita")
    End Sub

    ''' <summary>
    ''' Deletes barcodes whose IndiceArticoloAssociatoOK does not match any row in TabellaArticoli.
    ''' It reads the field filled by RiallineaCampoIndiceArticoloAssociatoINTEGERinNuovoCampoLONG,
    ''' so it must run after that routine: run earlier, barcodes still linked only through the old
    ''' field would be deleted. It has no one-shot marker and does nothing for cloud archives.
    ''' </summary>
    Public Sub EliminaCodiciABarreNonAssociati()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '
        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim ComandoDelete As New OleDbCommand
        Dim MyRandom As New Random
        Dim Stringa_Query As String
        Dim Stringa_Query1 As String
        Dim Stringa_QueryDelete As String
        Dim I As Integer
        Dim ReadOnly_Righe As OleDbDataReader
        Dim ReadOnly_Righe1 As OleDbDataReader
        '
        Randomize()
        MyRandom = New Random
        I = MyRandom.Next(1, 50000)

        ' Cloud archives leave the routine here, before any query, so their barcodes are never
        ' checked.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then Exit Sub

        Stringa_Query = "SELECT * FROM TabellaCodiciABarre Where Indice > 0 "
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe = Comando.ExecuteReader
        If ReadOnly_Righe.HasRows = True Then
            Do While ReadOnly_Righe.Read()
                ' A null IndiceArticoloAssociatoOK is looked up as Indice 0, so such a barcode is
                ' deleted unless an article with Indice 0 exists.
                Stringa_Query1 = "SELECT * FROM TabellaArticoli Where Indice = " & If(IsDBNull(ReadOnly_Righe.Item("IndiceArticoloAssociatoOK")), 0, ReadOnly_Righe.Item("IndiceArticoloAssociatoOK")) & ""
                '
                Comando1.CommandText = Stringa_Query1

                Comando1.Connection = ConnessioneDB
                '
                ReadOnly_Righe1 = Comando1.ExecuteReader
                ' One lookup query runs per barcode; a barcode is kept as soon as the article
                ' query returns any row.
                If ReadOnly_Righe1.HasRows = False Then
                    Stringa_QueryDelete = "DELETE from TabellaCodiciABarre WHERE Indice = " & ReadOnly_Righe.Item("Indice") & ""
                    ComandoDelete.CommandText = Stringa_QueryDelete

                    ComandoDelete.Connection = ConnessioneDB
                    ComandoDelete.ExecuteNonQuery()
                    ComandoDelete.Dispose()
                    '
                End If
                '
                ReadOnly_Righe1.Close()
                '
            Loop
        End If
        '
        ReadOnly_Righe.Close()
        '
    End Sub

    ''' <summary>
    ''' Fills Descrizione255 with the first 255 characters of Descrizione wherever it is null or
    ''' empty. The cloud path uses SUBSTRING and the local path uses MID, because each database uses
    ''' its own function for the same cut. Example: a 300-character description keeps characters 1
    ''' to 255.
    ''' </summary>
    Sub ValorizzaCampoDescrizione255RigheInventario()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '.
        Dim Cmd_Comando As New OleDbCommand
        '
        On Error Resume Next
        ' The statement is built in the shared global g_Comando, which any later code reading that
        ' variable will see overwritten.
        If g_ArchivioinCloud = True Then
            g_Comando = "UPDATE TabellaRigheInventario SET Descrizione255 = SUBSTRING(Descrizione,1,255) Where isnull(Descrizione255) or Descrizione255 = '' "
        Else
            g_Comando = "UPDATE TabellaRigheInventario SET Descrizione255 = MID(Descrizione,1,255) Where isnull(Descrizione255) or Descrizione255 = '' "
        End If
        '
        If g_ArchivioinCloud = True Then g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)
        Cmd_Comando.CommandText = g_Comando
        Cmd_Comando.Connection = ConnessioneDB
        Cmd_Comando.ExecuteNonQuery()
        Cmd_Comando.Dispose()
        ' Between On Error Resume Next and this line, any failure in building or running the
        ' update is silently skipped.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills the signed totals used by analysis: documents whose type parameters have CreaCredito =
    ''' 1 keep the sign of their totals, CreaDebito = 1 are negated, and types with neither keep
    ''' their sign. Only documents whose TotaleImponibileConSegno is still null, and which join to a
    ''' row in TabellaParametriDocumenti, are touched.
    ''' </summary>
    Public Sub ValorizzaTotaliDocumentoConSegnoPerAnalisi(ByVal AggiornaDBLocalePerEsportazioneinCloudTMP As Boolean)
        '
        Dim Stringa_Query As String
        Dim Stringa_Query2 As String
        '
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '
        On Error GoTo Errore

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand

        ' A single batched command is used only for a cloud archive that is not being prepared for
        ' cloud export. Passing True for the parameter forces the row-by-row path even when
        ' g_ArchivioinCloud is set.
        If DichiarazioniGenerali.g_ArchivioinCloud = True And AggiornaDBLocalePerEsportazioneinCloudTMP = False Then
            Stringa_Query = "UPDATE TabellaDocumenti SET TotaleImponibileConSegno = TotaleImponibile, TotaleDaVisualizzareInCercaDocumentiConSegno = TotaleDaVisualizzareInCercaDocumenti " &
                "From TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaParametriDocumenti.CodiceDocumentoAssociato " &
                "WHERE isnull(TotaleImponibileConSegno) and TabellaParametriDocumenti.CreaCredito = 1; "
            '
            Stringa_Query += "UPDATE TabellaDocumenti SET TotaleImponibileConSegno = TotaleImponibile * -1, TotaleDaVisualizzareInCercaDocumentiConSegno = TotaleDaVisualizzareInCercaDocumenti * -1 " &
                "From TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaParametriDocumenti.CodiceDocumentoAssociato " &
                "WHERE isnull(TotaleImponibileConSegno) and TabellaParametriDocumenti.CreaDebito = 1; "
            '
            Stringa_Query += "UPDATE TabellaDocumenti SET TotaleImponibileConSegno = TotaleImponibile, TotaleDaVisualizzareInCercaDocumentiConSegno = TotaleDaVisualizzareInCercaDocumenti " &
                "From TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaParametriDocumenti.CodiceDocumentoAssociato " &
                "WHERE isnull(TotaleImponibileConSegno) and TabellaParametriDocumenti.CreaCredito = 0 and TabellaParametriDocumenti.CreaDebito = 0 "

            '
            Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
            ' The three UPDATE ... FROM ... INNER JOIN statements run in order inside one command.
            ' A type with both CreaCredito and CreaDebito set is filled by the first one, so the
            ' isnull filter of the second leaves it positive.
            Comando.CommandText = Stringa_Query
            '
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        Else
            '--------------------------Documenti di Credito---------------------------------

            Stringa_Query = "Select * FROM TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaParametriDocumenti.CodiceDocumentoAssociato where  isnull(TotaleImponibileConSegno) and TabellaParametriDocumenti.CreaCredito = 1 "
            ' Credit pass: each matching document is updated one by one by its own Indice.
            Comando.CommandText = Stringa_Query
            Comando.Connection = ConnessioneDB
            '
            Dim ReadOnlyRighe As OleDbDataReader
            ReadOnlyRighe = Comando.ExecuteReader
            If ReadOnlyRighe.HasRows = True Then
                Do While ReadOnlyRighe.Read
                    Stringa_Query2 = "UPDATE TabellaDocumenti SET "
                    Stringa_Query2 += "TotaleImponibileConSegno = TotaleImponibile, "
                    Stringa_Query2 += "TotaleDaVisualizzareInCercaDocumentiConSegno = TotaleDaVisualizzareInCercaDocumenti "
                    '
                    Stringa_Query2 = Stringa_Query2 & "WHERE Indice = " & ReadOnlyRighe.Item("TabellaDocumenti.Indice")
                    Comando1.CommandText = Stringa_Query2

                    Comando1.Connection = ConnessioneDB
                    Comando1.ExecuteNonQuery()
                    Comando1.Dispose()
                    '
                Loop
            End If
            '
            ReadOnlyRighe.Close()

            '--------------------------Documenti di Debito---------------------------------

            Stringa_Query = "Select * FROM TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaParametriDocumenti.CodiceDocumentoAssociato where  isnull(TotaleImponibileConSegno) and TabellaParametriDocumenti.CreaDebito = 1 "
            ' Debit pass. The credit pass has already filled its documents, so a type flagged both
            ' ways no longer matches here and stays positive, as in the cloud path. Example:
            ' TotaleImponibile 100 on a debit-only type gives -100.
            Comando.CommandText = Stringa_Query
            Comando.Connection = ConnessioneDB
            '
            Dim ReadOnlyRighe1 As OleDbDataReader
            ReadOnlyRighe1 = Comando.ExecuteReader
            If ReadOnlyRighe1.HasRows = True Then
                Do While ReadOnlyRighe1.Read
                    Stringa_Query2 = "UPDATE TabellaDocumenti SET "
                    Stringa_Query2 += "TotaleImponibileConSegno = TotaleImponibile * -1, "
                    Stringa_Query2 += "TotaleDaVisualizzareInCercaDocumentiConSegno = TotaleDaVisualizzareInCercaDocumenti * -1 "
                    '
                    Stringa_Query2 = Stringa_Query2 & "WHERE Indice = " & ReadOnlyRighe1.Item("TabellaDocumenti.Indice")
                    Comando1.CommandText = Stringa_Query2

                    Comando1.Connection = ConnessioneDB
                    Comando1.ExecuteNonQuery()
                    Comando1.Dispose()
                    '
                Loop
            End If
            '
            ReadOnlyRighe1.Close()

            '--------------------------Documenti altro ( così com'è come segno )-----------------------------------
            Stringa_Query = "Select * FROM TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaDocumenti.CodiceDocumento = TabellaParametriDocumenti.CodiceDocumentoAssociato where  isnull(TotaleImponibileConSegno) and TabellaParametriDocumenti.CreaCredito = 0 and TabellaParametriDocumenti.CreaDebito = 0 "
            ' Documents whose types create neither credit nor debit are copied with their sign
            ' unchanged.
            Comando.CommandText = Stringa_Query
            Comando.Connection = ConnessioneDB
            Dim ReadOnlyRighe2 As OleDbDataReader
            ReadOnlyRighe2 = Comando.ExecuteReader
            If ReadOnlyRighe2.HasRows = True Then
                Do While ReadOnlyRighe2.Read
                    Stringa_Query2 = "UPDATE TabellaDocumenti SET "
                    Stringa_Query2 += "TotaleImponibileConSegno = TotaleImponibile, "
                    Stringa_Query2 += "TotaleDaVisualizzareInCercaDocumentiConSegno = TotaleDaVisualizzareInCercaDocumenti "
                    '
                    Stringa_Query2 = Stringa_Query2 & "WHERE Indice = " & ReadOnlyRighe2.Item("TabellaDocumenti.Indice")
                    Comando1.CommandText = Stringa_Query2

                    Comando1.Connection = ConnessioneDB
                    Comando1.ExecuteNonQuery()
                    Comando1.Dispose()
                    '
                Loop
                '
            End If
            '
            ReadOnlyRighe2.Close()

        End If

        On Error GoTo 0
        Exit Sub
' Any error shows its description in a message box and ends the routine. Updates already run
' before the failure stay in the database.
Errore:
        MsgBox(Err.Description)

    End Sub

    ''' <summary>
    ''' Sets TotaleEvasi to Qta for fully evaded rows (Evaso = 1) whose TotaleEvasi is still null,
    ''' in both TabellaRighe and TabellaMovimentiArticoli. Rows that already have a value are kept.
    ''' </summary>
    Public Sub ValorizzaTotaliEvasiInRighe()
        Dim Stringa_Query As String
        '
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '
        Dim Comando As New OleDbCommand
        '
        On Error Resume Next
        '
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then
            ' The cloud path sends both updates as one semicolon-separated batch after
            ' translation.
            DichiarazioniGenerali.g_Comando = "UPDATE TabellaRighe SET TotaleEvasi = Qta Where Evaso = 1 and isnull(TotaleEvasi); UPDATE TabellaMovimentiArticoli SET TotaleEvasi = Qta Where Evaso = 1 and isnull(TotaleEvasi) "
            DichiarazioniGenerali.g_Comando = FunzioniGenerali.TraduciQueryPerSQL(DichiarazioniGenerali.g_Comando)
            Comando.CommandText = DichiarazioniGenerali.g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        Else
            ' The local path runs the two updates as separate commands. Because of On Error Resume
            ' Next, a failure in the first does not stop the second.
            DichiarazioniGenerali.g_Comando = "UPDATE TabellaRighe SET TotaleEvasi = Qta Where Evaso = 1 and isnull(TotaleEvasi) "
            Comando.CommandText = DichiarazioniGenerali.g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            DichiarazioniGenerali.g_Comando = "UPDATE TabellaMovimentiArticoli SET TotaleEvasi = Qta Where Evaso = 1 and isnull(TotaleEvasi) "
            Comando.CommandText = DichiarazioniGenerali.g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If
        '
        On Error GoTo 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs once through its marker. It first gives every registry record with a null CodiceUfficio
    ''' cleared electronic-invoice fields. It then turns each stored per-record recipient code into
    ''' a Public Administration setting on that record.
    ''' </summary>
    Public Sub RiallineamentoAnagraficheFatturaElettronica()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '
        'Questa funzione serve solo una volta
        If LeggiVarString("Funzione_RiallineamentoAnagraficheFatturaElettronica") = "Eseguita" Then Exit Sub
        '..
        Dim Comando As New OleDbCommand
        Dim Comando_Elimina As New OleDbCommand
        '
        Dim Indice_Letto As Long
        Dim Valore_Letto As String
        Dim Trovato As Boolean
        Dim Stringa_Query As String
        Dim ReadOnly_Righe As OleDbDataReader
        '
        '
        Stringa_Query = "UPDATE TabellaAnagrafiche SET PubblicaAmministrazione = 0, AziendaPrivata = 0, CodiceUfficio = '', PEC = '' Where isnull(CodiceUfficio)"
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()


        ' The prefix 'F_EsportazioneXML_CodiceDestinatarioTrasmissione_' is 49 characters long, so
        ' left(NomeVariabile,49) picks exactly the variables that start with it.
        Stringa_Query = "Select * FROM TabellaVariabili where left(NomeVariabile,49) = 'F_EsportazioneXML_CodiceDestinatarioTrasmissione_' "
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then Stringa_Query = FunzioniGenerali.TraduciQueryPerSQL(Stringa_Query)
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe = Comando.ExecuteReader
        If ReadOnly_Righe.HasRows = True Then
            '
            Dim Query As String
            '
            Do While ReadOnly_Righe.Read()
                ' The registry index is the text after the prefix. For a name ending in "_123",
                ' Mid from character 50 gives "123" and Val gives 123. A non-numeric suffix gives
                ' 0, so only a record with Indice 0 could match.
                Indice_Letto = Val(Mid(ReadOnly_Righe.Item("NomeVariabile"), 50, Len(ReadOnly_Righe.Item("NomeVariabile"))))
                ' Single quotes in the stored code are doubled on the next line so that the SQL
                ' string literal stays well formed.
                Valore_Letto = ReadOnly_Righe.Item("ValoreString")
                '
                Query = "UPDATE TabellaAnagrafiche SET PubblicaAmministrazione = 1, AziendaPrivata = 0, CodiceUfficio = '" & Replace(Valore_Letto, "'", "''") & "' Where Indice = " & Indice_Letto & ""
                ' Each named record becomes a Public Administration entry and not a private
                ' company. This overwrites the reset done just above for those records.
                If DichiarazioniGenerali.g_ArchivioinCloud = True Then Query = FunzioniGenerali.TraduciQueryPerSQL(Query)
                Comando_Elimina.CommandText = Query

                Comando_Elimina.Connection = ConnessioneDB
                Comando_Elimina.ExecuteNonQuery()
                Comando_Elimina.Dispose()
                '
            Loop
        End If
        '
        ReadOnly_Righe.Close()
        '
        FunzioniGenerali.ScriviVarString("Funzione_RiallineamentoAnagraficheFatturaElettronica", "Eseguita")
        '
    End Sub

    ''' <summary>
    ''' Adds a 5% VAT code ('5', active, not the default, 100 percent deductible, class
    ''' 'Imponibile') unless any TabellaIva row already has Valore 5. It has no one-shot marker; the
    ''' existence check alone keeps a repeat run from adding a second row.
    ''' </summary>
    Public Sub AggiungiIva5()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then Exit Sub
        '..
        Dim Comando As New OleDbCommand
        Dim Comando_Elimina As New OleDbCommand
        '
        Dim Trovato As Boolean
        Dim Stringa_Query As String
        Dim ReadOnly_Righe As OleDbDataReader
        '
        ' Controlla se già esiste un codice IVA con Valore 5
        ' Se esiste, non fare nulla
        '
        Trovato = False
        Stringa_Query = "Select Indice FROM TabellaIva where Valore = 5 "
        '
        Comando.CommandText = Stringa_Query

        Comando.Connection = ConnessioneDB
        '
        ReadOnly_Righe = Comando.ExecuteReader
        ' The check goes by rate value, not by code, so an existing 5% rate under another code
        ' also blocks the insert.
        If ReadOnly_Righe.HasRows = True Then
            Trovato = True
        End If
        ReadOnly_Righe.Close()
        '
        If Trovato = False Then
            '
            ' NON esiste codice IVA con valore 5
            '
            g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('5',5,'Aliquota 5%','',1,0,100,'Imponibile')"
            ' The insert text is kept in the shared global g_Comando before it is assigned to the
            ' command.
            Comando_Elimina.CommandText = g_Comando

            Comando_Elimina.Connection = ConnessioneDB
            Comando_Elimina.ExecuteNonQuery()
            Comando_Elimina.Dispose()
            '
        End If
    End Sub
End Class
