' Holds the one-off data migration steps of a database upgrade. Each public Sub fills new columns,
' settings or rows from existing data, using OleDb commands on the shared ConnessioneDB
' connection. Most steps first compare g_VersioneDatabasePrimaDellAggiornamento with
' VersioneNEWDatabase through ConvertiInNumero and return at once when the stored version already
' reaches the new one; AggiungiIndici has no such check. When g_ArchivioinCloud is set, query text
' goes through TraduciQueryPerSQL before it runs, except in one step that returns instead. Most
' steps touch only rows whose target is still null or empty, or are guarded by a stored flag or an
' empty table, so a second run keeps earlier results.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the null OrdinamentoNumerico of each TabellaAnagrafiche row from the numeric value of
    ''' its Codice. An outer reader supplies the rows, and each row gets its own UPDATE keyed by
    ''' Indice.
    ''' </summary>
    Public Sub ValorizzaCampoOrdinamentoNumericoAnagrafiche()


        ' Same version guard as the other steps: if the database was already at or above
        ' VersioneNEWDatabase before the upgrade, nothing is touched.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand
        Dim ComandoADO2 As New OleDb.OleDbCommand
        Dim ComandoADO3 As New OleDb.OleDbCommand

        ' Only rows still lacking a sort value are read, so values already set by hand or by an
        ' earlier run are kept.
        g_Comando = "Select * from TabellaAnagrafiche where IsNull(OrdinamentoNumerico) "

        If g_ArchivioinCloud Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        ComandoADO1.CommandText = g_Comando
        ComandoADO1.Connection = ConnessioneDB

        Dim Reader As OleDb.OleDbDataReader
        Reader = ComandoADO1.ExecuteReader()

        If Reader.HasRows Then
            While Reader.Read()

                g_Comando = "UPDATE TabellaAnagrafiche SET "

                ' Val reads the leading digits of Codice, so "00042" gives 42 and "12AB" gives 12,
                ' while a code with no leading digits gives 0. Codes of 99999 or more are stored
                ' as 0, so "123456" yields 0.
                If Val(Reader("Codice")) < 99999 Then
                    g_Comando = g_Comando & "OrdinamentoNumerico = " & Val(Reader("Codice")) & " "
                Else
                    g_Comando = g_Comando & "OrdinamentoNumerico = 0 "
                End If

                g_Comando = g_Comando & "WHERE Indice = " & Reader("Indice") & " "

                ComandoADO2.CommandText = g_Comando
                ComandoADO2.Connection = ConnessioneDB

                ComandoADO2.ExecuteNonQuery()

                ComandoADO2.Dispose()

            End While
        End If

        Reader.Close()

        ' Runs over the whole table, not just the rows updated above: any OrdinamentoNumerico
        ' above 99999, whatever its origin, is reset to 0.
        g_Comando = "UPDATE TabellaAnagrafiche SET "
        g_Comando = g_Comando & "OrdinamentoNumerico = 0 "
        g_Comando = g_Comando & "WHERE OrdinamentoNumerico > 99999 "

        ComandoADO3.CommandText = g_Comando
        ComandoADO3.Connection = ConnessioneDB

        ComandoADO3.ExecuteNonQuery()
        ComandoADO3.Dispose()

    End Sub

    ''' <summary>
    ''' Copies the first 255 characters of Descrizione into Descrizione255 for articles where it is
    ''' null or empty. MID(Descrizione,1,255) leaves shorter descriptions whole.
    ''' </summary>
    Public Sub ValorizzaCampoDescrizione255Articoli()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand

        ' With Resume Next, a failure in translating or running the UPDATE is skipped silently and
        ' the upgrade goes on.
        On Error Resume Next

        g_Comando = "UPDATE TabellaArticoli SET Descrizione255 = MID(Descrizione,1,255) Where isnull(Descrizione255) or Descrizione255 = '' "

        If g_ArchivioinCloud Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        ComandoADO1.CommandText = g_Comando
        ComandoADO1.Connection = ConnessioneDB

        ComandoADO1.ExecuteNonQuery()
        ComandoADO1.Dispose()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Adds a uniqueness constraint on the triple CodiceDocumento, NumeroDocumento, DataDocumento
    ''' of TabellaDocumenti. There is no version check, so it runs on every call. Any error, for
    ''' example from existing duplicate triples, is ignored by Resume Next.
    ''' </summary>
    Public Sub AggiungiIndici()


        On Error Resume Next

        Dim ComandoADO1 As New OleDb.OleDbCommand

        g_Comando = "ALTER TABLE TabellaDocumenti ADD CONSTRAINT ChiaveUnivocaDocumento UNIQUE (CodiceDocumento,NumeroDocumento,DataDocumento)"
        ComandoADO1.CommandText = g_Comando
        ComandoADO1.Connection = ConnessioneDB
        ComandoADO1.ExecuteNonQuery()

        ComandoADO1.Dispose()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Sets EsportazioneXML to 1 on document parameter rows linked to the codes 'FA' and 'NC', but
    ''' only where the field is still null, so an explicit 0 is kept.
    ''' </summary>
    Public Sub ImpostaEsportazioneXML()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand

        Dim Comando$ = "UPDATE TabellaParametriDocumenti SET EsportazioneXML = 1 where isnull(EsportazioneXML) and CodiceDocumentoAssociato = 'FA' "

        If g_ArchivioinCloud Then
            Comando = TraduciQueryPerSQL(Comando)
        End If

        ComandoADO1.CommandText = Comando
        ComandoADO1.Connection = ConnessioneDB
        ComandoADO1.ExecuteNonQuery()
        ComandoADO1.Dispose()

        ' Second pass with the same shape, for the 'NC' document code. The same command object is
        ' reused with new text.
        Comando = "UPDATE TabellaParametriDocumenti SET EsportazioneXML = 1 where isnull(EsportazioneXML) and CodiceDocumentoAssociato = 'NC' "

        If g_ArchivioinCloud Then
            Comando = TraduciQueryPerSQL(Comando)
        End If

        ComandoADO1.CommandText = Comando
        ComandoADO1.Connection = ConnessioneDB
        ComandoADO1.ExecuteNonQuery()
        ComandoADO1.Dispose()

    End Sub

    ''' <summary>
    ''' Derives CodicePerFatturaPA for each payment row that lacks it, from its flags and
    ''' description, and writes it back by Indice.
    ''' </summary>
    Public Sub InserisciCodicePerFatturaPA()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand, ComandoADO2 As New OleDb.OleDbCommand

        Dim Comando$ = "Select * FROM TabellaPagamenti where IsNull(CodicePerFatturaPA) "
        If g_ArchivioinCloud Then
            Comando = TraduciQueryPerSQL(Comando)
        End If
        ComandoADO1.CommandText = Comando
        ComandoADO1.Connection = ConnessioneDB

        Dim Reader As OleDb.OleDbDataReader
        Reader = ComandoADO1.ExecuteReader()

        If Reader.HasRows Then
            While Reader.Read()

                g_Comando = "UPDATE TabellaPagamenti SET "
                ' The order of tests sets the priority. A row with both TipoBonificoBancario and
                ' TipoRiba equal to 1 gets 'MP05 - Bonifico'. Descriptions must match 'Contanti'
                ' or 'Assegno' exactly, and any other row gets an empty string.
                If Reader("TipoBonificoBancario") = 1 Then
                    g_Comando = g_Comando & "CodicePerFatturaPA = 'MP05 - Bonifico' "
                ElseIf Reader("TipoRiba") = 1 Then
                    g_Comando = g_Comando & "CodicePerFatturaPA = 'MP12 - RIBA' "
                ElseIf Reader("Descrizione") = "Contanti" Then
                    g_Comando = g_Comando & "CodicePerFatturaPA = 'MP01 - Contanti' "
                ElseIf Reader("Descrizione") = "Assegno" Then
                    g_Comando = g_Comando & "CodicePerFatturaPA = 'MP02 - Assegno' "
                Else
                    ' Writing an empty string instead of leaving null means the row no longer
                    ' matches IsNull, so later runs do not revisit it.
                    g_Comando = g_Comando & "CodicePerFatturaPA = '' "
                End If
                g_Comando = g_Comando & "WHERE Indice = " & Reader("Indice") & " "

                ComandoADO2.CommandText = g_Comando
                ComandoADO2.Connection = ConnessioneDB

                ComandoADO2.ExecuteNonQuery()

                ComandoADO2.Dispose()

            End While
        End If

        Reader.Close()

    End Sub

    ''' <summary>
    ''' Turns on the "do not print totals" print option for each own D.D.T. document type
    ''' (DocumentoDaTerzi = 0). The options are stored as program variables, not as table rows.
    ''' </summary>
    Public Sub ImpostaNonStampareTotaliADDT()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand, ComandoADO2 As New OleDb.OleDbCommand

        ' Besides the version guard, a stored marker keeps this step to a single run even when the
        ' version check would let it through again.
        If LeggiVarString("Funzione_ImpostaNonStampareTotaliADDT") = "Eseguita" Then
            Exit Sub
        End If

        Dim Comando$ = "Select * FROM TabellaParametriDocumenti where Tipologia = 'D.D.T.' and DocumentoDaTerzi = 0 "
        If g_ArchivioinCloud Then
            Comando = TraduciQueryPerSQL(Comando)
        End If
        ComandoADO1.CommandText = Comando
        ComandoADO1.Connection = ConnessioneDB

        Dim Reader As OleDb.OleDbDataReader
        Reader = ComandoADO1.ExecuteReader()

        If Reader.HasRows Then
            While Reader.Read()
                ' The option key ends with the linked document code, so code "DT" writes
                ' F_OpzioniStampaDocumento_NonStampareTotali_DT = 1.
                ScriviVarInteger("F_OpzioniStampaDocumento_NonStampareTotali_" & Reader("CodiceDocumentoAssociato"), 1)
            End While
        End If

        Reader.Close()

        ' Written after the loop, so the marker is set only once every matching document type has
        ' been processed.
        ScriviVarString("Funzione_ImpostaNonStampareTotaliADDT", "Eseguita")

    End Sub

    ''' <summary>
    ''' Same truncated copy as for articles, applied to TabellaRighe. Rows that already have a
    ''' non-empty Descrizione255 are left as they are.
    ''' </summary>
    Public Sub ValorizzaCampoDescrizione255Righe()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand

        On Error Resume Next

        g_Comando = "UPDATE TabellaRighe SET Descrizione255 = MID(Descrizione,1,255) Where isnull(Descrizione255) or Descrizione255 = '' "

        If g_ArchivioinCloud Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        ComandoADO1.CommandText = g_Comando
        ComandoADO1.Connection = ConnessioneDB

        ComandoADO1.ExecuteNonQuery()
        ComandoADO1.Dispose()

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Sets AggiornaSoloPrezzoFornitore to 1 on articles where it is null. Errors are skipped
    ''' because of Resume Next.
    ''' </summary>
    Public Sub ImpostaAggiornaSoloPrezzoFornitore()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand

        On Error Resume Next

        g_Comando = "UPDATE TabellaArticoli SET AggiornaSoloPrezzoFornitore = 1 Where isnull(AggiornaSoloPrezzoFornitore) "

        If g_ArchivioinCloud Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        ComandoADO1.CommandText = g_Comando
        ComandoADO1.Connection = ConnessioneDB

        ComandoADO1.ExecuteNonQuery()
        ComandoADO1.Dispose()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Creates one row in TabellaMagazziniAssociataArticoli per article, linked to warehouse '01'
    ''' with the article's Qta and Attivo = 1.
    ''' </summary>
    Public Sub RiallineaAssociazioneMagazziniAdArticoli()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim Comando1 As New OleDb.OleDbCommand
        Dim Comando2 As New OleDb.OleDbCommand
        Dim Comando3 As New OleDb.OleDbCommand
        Dim Comando4 As New OleDb.OleDbCommand

        g_Comando = "Select Indice from TabellaMagazziniAssociataArticoli where Indice > 0 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Dim ReaderMagazziniAssociataArticoli As OleDb.OleDbDataReader = Comando1.ExecuteReader()
        ' Runs only while the association table is empty. A single existing row means the link was
        ' already built, so the step returns.
        If ReaderMagazziniAssociataArticoli.HasRows Then
            ReaderMagazziniAssociataArticoli.Close()
            Exit Sub
        End If
        ReaderMagazziniAssociataArticoli.Close()


        ' Stock movements with an empty article code are deleted before the associations are
        ' built.
        g_Comando = "DELETE from TabellaMovimentiArticoli where Codice = ''"
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Comando1.ExecuteNonQuery()
        Comando1.Dispose()

        Dim ContatoreArticoli% = 0
        ' The article count is needed in cloud mode to know when the last, partial batch of
        ' inserts is complete.
        g_Comando = "Select count(*) as TotaleArticoliDaAggiornare from TabellaArticoli where Indice > 0 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Dim ReaderArticoli As OleDb.OleDbDataReader = Comando1.ExecuteReader()
        If ReaderArticoli.HasRows Then
            ReaderArticoli.Read()
            If Not IsDBNull(ReaderArticoli("TotaleArticoliDaAggiornare")) Then
                ContatoreArticoli = ReaderArticoli("TotaleArticoliDaAggiornare")
            End If
        End If
        ReaderArticoli.Close()

        Dim ComandoCloud$ = ""
        Dim CicliParziali, Cicli As Integer


        g_Comando = "Select Codice, Qta from TabellaArticoli where Indice > 0 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        ReaderArticoli = Comando1.ExecuteReader()
        If ReaderArticoli.HasRows Then
            While ReaderArticoli.Read()

                g_Comando = "INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Qta, Attivo) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "'" + ConvertiInStringa(ReaderArticoli("Codice")) + "', "
                g_Comando = g_Comando & "'01',"
                ' Str turns Qta into text with a period as the decimal separator, whatever the
                ' regional settings, so the value fits in the SQL literal.
                g_Comando = g_Comando & "" + Str(ReaderArticoli("Qta")) + ","
                g_Comando = g_Comando & "1 "
                g_Comando = g_Comando & ")"
                ComandoCloud = ComandoCloud & g_Comando & ";"

                ' A local archive runs each INSERT at once. In cloud mode the statements are
                ' joined with ";" in ComandoCloud and sent in batches.
                If Not g_ArchivioinCloud Then
                    Comando3.CommandText = g_Comando
                    Comando3.Connection = ConnessioneDB
                    Comando3.ExecuteNonQuery()
                    Comando3.Dispose()
                Else
                    Cicli = Cicli + 1
                    CicliParziali = CicliParziali + 1
                    ' A full batch of 100 statements is translated and sent together, and the
                    ' buffer and partial counter are then cleared.
                    If Cicli Mod 100 = 0 Then
                        ComandoCloud = TraduciQueryPerSQL(ComandoCloud)
                        Comando4.CommandText = ComandoCloud
                        Comando4.Connection = ConnessioneDB
                        Comando4.ExecuteNonQuery()
                        Comando4.Dispose()
                        ComandoCloud = ""
                        CicliParziali = 0
                    ElseIf Cicli > ContatoreArticoli - (ContatoreArticoli Mod 100) And CicliParziali = ContatoreArticoli Mod 100 Then
                        ComandoCloud = TraduciQueryPerSQL(ComandoCloud)
                        Comando4.CommandText = ComandoCloud
                        Comando4.Connection = ConnessioneDB
                        Comando4.ExecuteNonQuery()
                        Comando4.Dispose()
                        ComandoCloud = ""
                        CicliParziali = 0
                    End If
                End If

            End While
        End If

        ReaderArticoli.Close()

    End Sub

    ''' <summary>
    ''' Local archives only. Deletes bill-of-materials rows whose IndiceArticoloComposto matches no
    ''' article Indice.
    ''' </summary>
    Public Sub EliminaArticoliAssociatiADistintaBaseInesistente()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        If g_ArchivioinCloud Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand
        Dim ComandoADO2 As New OleDb.OleDbCommand
        Dim ComandoADO3 As New OleDb.OleDbCommand
        ' This local g_Comando hides the shared field of the same name, so the SQL built here does
        ' not change the shared value.
        Dim g_Comando$

        g_Comando = "SELECT Indice, IndiceArticoloComposto FROM TabellaDistintaBase Where Indice > 0 "
        ComandoADO1.CommandText = g_Comando
        ComandoADO1.Connection = ConnessioneDB

        Dim ReaderDistintaBase As OleDb.OleDbDataReader
        ReaderDistintaBase = ComandoADO1.ExecuteReader()
        If ReaderDistintaBase.HasRows Then
            While ReaderDistintaBase.Read()

                ' For each bill-of-materials row, a second reader checks whether the composite
                ' article still exists while the outer reader stays open.
                g_Comando = "SELECT Indice FROM TabellaArticoli Where Indice = " & ReaderDistintaBase("IndiceArticoloComposto") & ""
                ComandoADO2.CommandText = g_Comando
                ComandoADO2.Connection = ConnessioneDB

                Dim ReaderArticoli As OleDb.OleDbDataReader
                ReaderArticoli = ComandoADO2.ExecuteReader()

                If Not ReaderArticoli.HasRows Then
                    g_Comando = "DELETE from TabellaDistintaBase WHERE Indice = " & ReaderDistintaBase("Indice") & ""
                    ComandoADO3.CommandText = g_Comando
                    ComandoADO3.Connection = ConnessioneDB
                    ComandoADO3.ExecuteNonQuery()
                    ComandoADO3.Dispose()
                End If
                ReaderArticoli.Close()

            End While
        End If

        ReaderDistintaBase.Close()

    End Sub

    ''' <summary>
    ''' Copies Iva into TotaleIva on every row, then walks purchase documents and sales documents in
    ''' turn to build, per document, the deductible VAT amount.
    ''' </summary>
    Public Sub AggiornaSituazioneLiquidazioneIvaOLD()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim ComandoADO1 As New OleDb.OleDbCommand
        Dim ComandoADO2 As New OleDb.OleDbCommand
        Dim ComandoADO3 As New OleDb.OleDbCommand
        Dim Comando$, NomeClienteFornitore$
        Dim PercentualeDetrazioneIva#

        Comando = "UPDATE TabellaRighe SET TotaleIva = Iva "
        ComandoADO1.CommandText = Comando
        ComandoADO1.Connection = ConnessioneDB
        ComandoADO1.ExecuteNonQuery()
        ComandoADO1.Dispose()

        ' Called after the TotaleIva copy and before the two reader loops that look up VAT-code
        ' values and deduction percentages.
        CaricaCodiciIvaInVettoriTMP()


        Dim IndiceDocumentoControllato As Long, PrimoGiroDoc As Boolean, TotPercentualeDetrazione#
        Dim ImportoSpese#, IvaSpeseValore#, PercentualeDetrazioneIvaSpese#

        ' Purchases are the rows of documents from third parties that create a debit. Ordering by
        ' code, number and date keeps each document's rows together, which the reset below relies
        ' on.
        g_Comando = "Select * FROM (TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice) INNER JOIN TabellaRighe ON TabellaRighe.CodiceDocumento = TabellaTipiDiDocumenti.Codice where TabellaParametriDocumenti.DocumentoDaTerzi = 1 and TabellaParametriDocumenti.CreaDebito = 1  ORDER BY TabellaRighe.CodiceDocumento, TabellaRighe.NumeroDocumento, TabellaRighe.DataDocumento "
        ComandoADO1.CommandText = g_Comando
        ComandoADO1.Connection = ConnessioneDB

        Dim ReaderRighe As OleDb.OleDbDataReader
        ReaderRighe = ComandoADO1.ExecuteReader()

        PrimoGiroDoc = True
        NomeClienteFornitore = ""
        If ReaderRighe.HasRows Then
            While ReaderRighe.Read()

                ' The check runs before IndiceDocumentoControllato is updated for the row, so a
                ' new document index resets the running total. The first row skips the reset, and
                ' the total starts at zero anyway.
                If ReaderRighe("IndiceDocumento") <> IndiceDocumentoControllato And PrimoGiroDoc = False Then
                    TotPercentualeDetrazione = 0
                End If

                NomeClienteFornitore = ReaderRighe("CodiceDocumento") & " N° " & ReaderRighe("NumeroDocumento") & ReaderRighe("SerieDocumento") & " del " & ReaderRighe("DataDocumento")

                'Percentuale Detrazione Iva
                PercentualeDetrazioneIva = TrovaPercentualeDetrazioneCodiceIva(ReaderRighe("CodiceIva"))

                ' Deductible VAT of a row equals taxable amount times VAT rate times deduction
                ' percentage. With Imponibile 200, rate 22 and deduction 50: 200/100 × 22 / 100 ×
                ' 50 = 22.
                TotPercentualeDetrazione = TotPercentualeDetrazione + (ReaderRighe("Imponibile") / 100) * FunzioniGenerali.TrovaValoreCodiceIva(ReaderRighe("CodiceIva")) / 100 * PercentualeDetrazioneIva

                'Spese di trasporto
                IndiceDocumentoControllato = ReaderRighe("IndiceDocumento")
                ' Transport costs add to the same total with their own VAT code. ImportoSpese 50
                ' at rate 22, fully deductible (100), adds 50/100 × 22 / 100 × 100 = 11.
                If Not IsDBNull(ReaderRighe("ImportoSpese")) Then
                    If ReaderRighe("ImportoSpese") > 0 Then
                        ImportoSpese = ReaderRighe("ImportoSpese")
                        IvaSpeseValore = ConvertiInNumero(TrovaValoreCodiceIva(ReaderRighe("IvaSpese")))
                        PercentualeDetrazioneIvaSpese = TrovaPercentualeDetrazioneCodiceIva(ReaderRighe("IvaSpese"))
                        TotPercentualeDetrazione = TotPercentualeDetrazione + (ImportoSpese / 100) * IvaSpeseValore / 100 * PercentualeDetrazioneIvaSpese
                    End If
                End If

                PrimoGiroDoc = False

            End While
        End If

        ReaderRighe.Close()

        ' Sales are rows of document types that create a credit. The same ordering groups the rows
        ' by document.
        g_Comando = "Select * FROM (TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice) INNER JOIN TabellaRighe ON TabellaRighe.CodiceDocumento = TabellaTipiDiDocumenti.Codice where TabellaParametriDocumenti.CreaCredito = 1 ORDER BY TabellaRighe.CodiceDocumento, TabellaRighe.NumeroDocumento, TabellaRighe.DataDocumento "
        ComandoADO1.CommandText = g_Comando
        ComandoADO1.Connection = ConnessioneDB

        Dim ReaderRigheVendita As OleDb.OleDbDataReader
        ReaderRigheVendita = ComandoADO1.ExecuteReader()

        ' PrimoGiroDoc is set back to True so the first sales row does not reset the total against
        ' the last purchase document index carried over from the previous loop.
        PrimoGiroDoc = True
        NomeClienteFornitore = ""
        Dim TipoDocumento$ = "", NumeroDocumento$ = "", SerieDocumento$ = "", DataDocumento As Date
        Dim TotPercentualeDetrazioneVendite# = 0
        If ReaderRigheVendita.HasRows Then
            While ReaderRigheVendita.Read()

                ' A change of IndiceDocumento starts a new document, so the sales running total
                ' goes back to 0.
                If ReaderRigheVendita("IndiceDocumento") <> IndiceDocumentoControllato And PrimoGiroDoc = False Then
                    TotPercentualeDetrazioneVendite = 0
                End If

                ' The sales description uses TipoDocumento where the purchase loop uses
                ' CodiceDocumento. The document fields below keep the values of the row read last.
                NomeClienteFornitore = ReaderRigheVendita("TipoDocumento") & " N° " & ReaderRigheVendita("NumeroDocumento") & ReaderRigheVendita("SerieDocumento") & " del " & ReaderRigheVendita("DataDocumento")

                IndiceDocumentoControllato = ReaderRigheVendita("IndiceDocumento")
                TipoDocumento = ReaderRigheVendita("TipoDocumento")
                NumeroDocumento = ReaderRigheVendita("NumeroDocumento")
                SerieDocumento = ReaderRigheVendita("SerieDocumento")
                DataDocumento = ReaderRigheVendita("DataDocumento")

                'Percentuale Detrazione Iva
                PercentualeDetrazioneIva = TrovaPercentualeDetrazioneCodiceIva(ReaderRigheVendita("CodiceIva"))

                ' Same formula as for purchases, summed into the separate sales total.
                TotPercentualeDetrazioneVendite = TotPercentualeDetrazioneVendite + (ReaderRigheVendita("Imponibile") / 100) * FunzioniGenerali.TrovaValoreCodiceIva(ReaderRigheVendita("CodiceIva")) / 100 * PercentualeDetrazioneIva

                'Spese di trasporto
                If Not IsDBNull(ReaderRigheVendita("ImportoSpese")) Then
                    ' Transport costs of the sales document are added only when the amount is
                    ' present and positive. Zero or null is skipped.
                    If ReaderRigheVendita("ImportoSpese") > 0 Then
                        ImportoSpese = ReaderRigheVendita("ImportoSpese")
                        IvaSpeseValore = ConvertiInNumero(TrovaValoreCodiceIva(ReaderRigheVendita("IvaSpese")))
                        PercentualeDetrazioneIvaSpese = TrovaPercentualeDetrazioneCodiceIva(ReaderRigheVendita("IvaSpese"))
                        TotPercentualeDetrazioneVendite = TotPercentualeDetrazioneVendite + (ImportoSpese / 100) * IvaSpeseValore / 100 * PercentualeDetrazioneIvaSpese
                    End If
                End If

                PrimoGiroDoc = False

            End While
        End If

        ReaderRigheVendita.Close()

    End Sub


End Class
