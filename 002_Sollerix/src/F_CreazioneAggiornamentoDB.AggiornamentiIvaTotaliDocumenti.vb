' Upgrade steps that bring an older database up to the new schema level, all running on the shared
' ConnessioneDB. Each public method first compares the version recorded before the update with
' VersioneNEWDatabase and does nothing unless the old one is lower. The steps add missing VAT
' codes, clear saved column widths, copy document references into their own table, blank orphan
' customer codes, and fill new total, VAT-register and ordering columns. Each step avoids redoing
' its work in one of three ways: a one-time flag in TabellaVariabili, an existence check, or a
' selection of only rows whose target column is still null. Every query that uses IsNull is passed
' through TraduciQueryPerSQL when g_ArchivioinCloud is True, and g_Comando is shared scratch text
' that later steps overwrite.
Imports Sollerix.My.Resources
Imports AddIn.CreaFatture.Enumerazioni
Imports Sollerix.ClassiEsterne

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "Metodi"

    ''' <summary>
    ''' Adds the zero-rate VAT code 'OM' only if no TabellaIva row already has that Codice, so
    ''' calling it again after a successful run inserts nothing.
    ''' </summary>
    Public Sub AggiungiIvaOM()
        ' Both versions go through ConvertiInNumero and the step is skipped when the old value is
        ' greater than or equal to the new one; every method below opens with this same guard.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Trovato As Boolean = False
            Dim Query As String
            Dim Lettore As OleDb.OleDbDataReader
            Query = "Select Indice FROM TabellaIva where Codice = 'OM' "
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            ' Existence is judged by HasRows alone, so one or more matching rows both count as
            ' found. The reader is closed before the insert is attempted.
            If Lettore.HasRows Then Trovato = True
            Lettore.Close()
            If Trovato = False Then
                ' The VALUES follow the column list in order: rate 0, active 1, not default 0,
                ' detraibility 100, class 'Imponibile'. The text is built in the shared g_Comando
                ' before being copied into Comando2.
                g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('OM',0,'Omaggi Art. 2 comma 2 n. 4 DPR 633/72','',1,0,100,'Imponibile')"
                Comando2.CommandText = g_Comando
                Comando2.Connection = ConnessioneDB
                Comando2.ExecuteNonQuery()
                Comando2.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the 22% intra-EU purchase code '22in' with the same check-then-insert pattern, so an
    ''' existing row with that code blocks the insert.
    ''' </summary>
    Public Sub AggiungiIva22IN()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Trovato As Boolean = False
            Dim Query As String
            Dim Lettore As OleDb.OleDbDataReader
            ' The lookup uses the same lowercase code that the insert writes, so a later run finds
            ' the row this step created.
            Query = "Select Indice FROM TabellaIva where Codice = '22in'"
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            If Lettore.HasRows Then Trovato = True
            Lettore.Close()
            If Trovato = False Then
                ' Rate 22, active, not default, full detraibility, class 'Acq. intra-UE'.
                g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('22in',22,'Aliq. 22% acquisti intra-Ue','',1,0,100,'Acq. intra-UE')"
                Comando2.CommandText = g_Comando
                Comando2.Connection = ConnessioneDB
                Comando2.ExecuteNonQuery()
                Comando2.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the 22% reverse-charge code '22rc' in the same way, inserting only when the lookup
    ''' returns no rows.
    ''' </summary>
    Public Sub AggiungiIva22RC()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Trovato As Boolean = False
            Dim Query As String
            Dim Lettore As OleDb.OleDbDataReader
            Query = "Select Indice FROM TabellaIva where Codice = '22rc'"
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            If Lettore.HasRows Then Trovato = True
            Lettore.Close()
            If Trovato = False Then
                ' Rate 22, active, not default, full detraibility, class 'Acq. rev. charge'.
                g_Comando = "INSERT INTO TabellaIva (Codice, Valore, DicituraInStampa, Annotazioni, Attiva, Predefinita, Detraibilita, Classe) VALUES ('22rc',22,'Aliq. 22% reverse-charge','',1,0,100,'Acq. rev. charge')"
                Comando2.CommandText = g_Comando
                Comando2.Connection = ConnessioneDB
                Comando2.ExecuteNonQuery()
                Comando2.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes all saved document-grid column widths once. A flag variable records completion, so
    ''' this step does not depend on row state.
    ''' </summary>
    Public Sub CancellaDimensionamentoColonneDocumenti()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Stringa As String
            'se la funzione è stata già eseguita, esci
            Stringa = LeggiVarString("Funzione_CancellaDimensionamentoColonneDocumenti")
            If Stringa = "Eseguita" Then Exit Sub
            'cancella le righe delle variabili
            g_Comando = "DELETE from TabellaVariabili where left(nomevariabile,22) = 'F_Documenti_DimColonna' "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            ' The flag is written only after the delete has returned. If ExecuteNonQuery throws,
            ' the flag stays unset and the delete is attempted again on the next run.
            Comando.Dispose()
            'scrivi nella TabellaVariabili l'avvenuto aggiornamento del database
            ScriviVarString("Funzione_CancellaDimensionamentoColonneDocumenti", "Eseguita")
        End If
    End Sub

    ''' <summary>
    ''' Copies the single reference held on each document into TabellaRiferimentiDocumenti, creating
    ''' one row per document that has a DataRiferimento. IndiceDocumentoRiferimento is set to 0
    ''' because only the reference's text, number and date are available.
    ''' </summary>
    Public Sub AggiornaRiferimentiDocumenti()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Comando3 As New OleDb.OleDbCommand
            Dim Lettore As OleDb.OleDbDataReader
            Dim Query As String
            Dim Vuoto As Boolean = True
            Dim RiferimentoTabella, NumeroRiferimentoTabella, DataRiferimentoTabella As String
            'continua solo se la tabella TabellaRiferimentiDocumenti è vuota
            Query = "Select Indice FROM TabellaRiferimentiDocumenti where Indice > 0 "
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            ' Any existing row with Indice above zero counts as already migrated, and the whole
            ' step is skipped. The target table's contents are the only run-once guard here.
            If Lettore.HasRows Then
                Vuoto = False
            End If
            Lettore.Close()
            If Vuoto = False Then Exit Sub
            'prendi tutti i riferimenti contenuti in TabellaDocumenti
            RiferimentoTabella = ""
            NumeroRiferimentoTabella = ""
            DataRiferimentoTabella = ""
            ' Only the date column is tested for null. Riferimento and NumeroRiferimento must
            ' still be non-null on these rows, because CStr raises InvalidCastException on DBNull.
            Query = "Select * FROM TabellaDocumenti where not isnull(DataRiferimento) "
            If g_ArchivioinCloud = True Then
                Query = TraduciQueryPerSQL(Query)
            End If
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            If Lettore.HasRows Then
                Do While Lettore.Read()
                    Query = "INSERT INTO TabellaRiferimentiDocumenti (IndiceDocumentoAssociato, IndiceDocumentoRiferimento, DocumentoRiferimento, NumeroDocumentoRiferimento, DataDocumentoRiferimento ) "
                    Query += "VALUES ("
                    ' The document's Indice is concatenated unquoted as a numeric literal into
                    ' IndiceDocumentoAssociato.
                    Query = Query & "" & Lettore("Indice") & ", "
                    Query = Query & "0, "                   'IndiceDocumentoRiferimento
                    Query = Query & "'" & ConvertiInStringa(CStr(Lettore("Riferimento"))) & "', "
                    Query = Query & "'" & ConvertiInStringa(CStr(Lettore("NumeroRiferimento"))) & "', "
                    ' The date is passed as a parameter, so the current culture's date format does not apply.
                    Query = Query & "? "
                    Query += ")"
                    Comando2.Parameters.Clear()
                    ' Comando2 is reused for every row, so Clear is needed or the positional ?
                    ' parameters would pile up across iterations. DateValue parses the stored
                    ' value's text and keeps only the date part.
                    Comando2.Parameters.AddWithValue("?", DateValue(CStr(Lettore("DataRiferimento"))))
                    Comando2.CommandText = Query
                    Comando2.Connection = ConnessioneDB
                    Comando2.ExecuteNonQuery()
                    Comando2.Dispose()
                Loop
            End If
            Lettore.Close()
        End If
    End Sub

    ''' <summary>
    ''' Once, guarded by a flag variable, clears the customer data copied onto documents that carry
    ''' a CodiceAnagrafica but no linked IndiceAnagrafica.
    ''' </summary>
    Public Sub EliminaCodiciAnagraficaSenzaAnagraficaDaDocumenti()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As OleDb.OleDbCommand
            Dim Stringa As String
            'se la funzione è stata già eseguita, esci
            Stringa = LeggiVarString("Funzione_EliminaCodiciAnagraficaSenzaAnagraficaDaDocumenti")
            If Stringa = "Eseguita" Then Exit Sub
            'elimina i dati anagrafici inseriti ma non corretti
            Comando = New OleDb.OleDbCommand
            Stringa = "UPDATE TabellaDocumenti SET "
            Stringa &= "IndiceAnagrafica = 0, "
            Stringa &= "CodiceAnagrafica = '', "
            Stringa &= "RagioneSociale = '', "
            Stringa &= "Indirizzo = '', "
            Stringa &= "Cap = '', "
            Stringa &= "Comune = '', "
            Stringa &= "Provincia = '', "
            Stringa &= "PartitaIva = '', "
            Stringa &= "CodiceFiscale = '' "
            ' Only rows with IndiceAnagrafica 0 and a non-empty code match. All nine customer
            ' fields are reset on them, while documents with index 0 and an empty code are left as
            ' they are.
            Stringa &= "WHERE IndiceAnagrafica = 0 and CodiceAnagrafica <> '' "
            Comando.CommandText = Stringa
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            ScriviVarString("Funzione_EliminaCodiciAnagraficaSenzaAnagraficaDaDocumenti", "Eseguita")
        End If
    End Sub

    ''' <summary>
    ''' Fills the three absolute totals for every document where at least one of them is null. All
    ''' three are rewritten, even when only one was missing.
    ''' </summary>
    Public Sub ValorizzaTotaliAssolutiDocumento()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Lettore As OleDb.OleDbDataReader
            Dim Query As String
            ' Selecting only null-total rows makes the step repeatable: rows it has already filled
            ' are not picked up again.
            Query = "Select * FROM TabellaDocumenti where IsNull(TotaleImponibileAssoluto) or IsNull(TotaleIvaAssoluto) or IsNull(TotaleDocumentoAssoluto) "
            If g_ArchivioinCloud = True Then
                Query = TraduciQueryPerSQL(Query)
            End If
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            If Lettore.HasRows Then
                Do While Lettore.Read()
                    g_Comando = "UPDATE TabellaDocumenti SET "
                    ' Sign rule: for a document type that DocumentoCreaDebitoCredito reports as
                    ' "Debito" and whose DocumentoDaTerzi parameter is "0", the totals are
                    ' negated; every other combination copies them unchanged. For example, an own
                    ' Debito document with TotaleDocumento 122 gets TotaleDocumentoAssoluto -122.
                    If DocumentoCreaDebitoCredito(CStr(Lettore("CodiceDocumento"))) = "Debito" And TrovaParametriDocumento(CStr(Lettore("CodiceDocumento")), "DocumentoDaTerzi") = "0" Then
                        ' Str always writes a period as the decimal separator regardless of
                        ' culture, so the value stays a valid SQL numeric literal.
                        g_Comando &= "TotaleImponibileAssoluto = " & Str(Lettore("TotaleImponibile") * (-1)) & ", "
                        g_Comando &= "TotaleIvaAssoluto = " & Str(Lettore("TotaleIva") * (-1)) & ", "
                        g_Comando &= "TotaleDocumentoAssoluto = " & Str(Lettore("TotaleDocumento") * (-1)) & " "
                    Else
                        g_Comando &= "TotaleImponibileAssoluto = " & Str(Lettore("TotaleImponibile")) & ", "
                        g_Comando &= "TotaleIvaAssoluto = " & Str(Lettore("TotaleIva")) & ", "
                        g_Comando &= "TotaleDocumentoAssoluto = " & Str(Lettore("TotaleDocumento")) & " "
                    End If
                    g_Comando = g_Comando & "WHERE Indice = " & Lettore("Indice") & " "
                    Comando2.CommandText = g_Comando
                    Comando2.Connection = ConnessioneDB
                    Comando2.ExecuteNonQuery()
                    Comando2.Dispose()
                Loop
            End If
            Lettore.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the total shown in the document search for rows where it is null. It prefers
    ''' NettoDaPagare when that is positive and otherwise uses TotaleDocumento.
    ''' </summary>
    Public Sub ValorizzaTotaleDaVisualizzareInCercaDocumenti()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Lettore As OleDb.OleDbDataReader
            Dim Query As String
            Query = "Select Indice, NettoDaPagare, TotaleDocumento FROM TabellaDocumenti where IsNull(TotaleDaVisualizzareInCercaDocumenti) "
            If g_ArchivioinCloud = True Then
                Query = TraduciQueryPerSQL(Query)
            End If
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            If Lettore.HasRows Then
                Do While Lettore.Read()
                    ' A null TotaleDocumento is repaired to 0 together with the display total, so
                    ' such rows always end up with both columns at 0.
                    If IsDBNull(Lettore("TotaleDocumento")) = True Then
                        g_Comando = "UPDATE TabellaDocumenti SET "
                        g_Comando &= "TotaleDocumento = 0, "
                        g_Comando &= "TotaleDaVisualizzareInCercaDocumenti = 0 "
                        g_Comando = g_Comando & "WHERE Indice = " & Lettore("Indice") & " "
                    Else
                        g_Comando = "UPDATE TabellaDocumenti SET "
                        If IsDBNull(Lettore("NettoDaPagare")) = False Then
                            ' For example, NettoDaPagare 100 with TotaleDocumento 122 shows 100.
                            ' NettoDaPagare 0, a negative value or null shows 122.
                            If Lettore("NettoDaPagare") > 0 Then
                                g_Comando &= "TotaleDaVisualizzareInCercaDocumenti = " & Str(Lettore("NettoDaPagare")) & " "
                            Else
                                g_Comando &= "TotaleDaVisualizzareInCercaDocumenti = " & Str(Lettore("TotaleDocumento")) & " "
                            End If
                        Else
                            g_Comando &= "TotaleDaVisualizzareInCercaDocumenti = " & Str(Lettore("TotaleDocumento")) & " "
                        End If
                        g_Comando = g_Comando & "WHERE Indice = " & Lettore("Indice") & " "
                    End If
                    Comando2.CommandText = g_Comando
                    Comando2.Connection = ConnessioneDB
                    Comando2.ExecuteNonQuery()
                    Comando2.Dispose()
                Loop
            End If
            Lettore.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the net, VAT and gross split for document lines that lack a gross value, then sets
    ''' IvaInclusa to 0 on documents where it is null.
    ''' </summary>
    Public Sub RiallineaPerIvaInclusa()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Comando3 As New OleDb.OleDbCommand
            Dim Lettore As OleDb.OleDbDataReader
            Dim Imponibile, Importo, TotaleLordo As Double
            Dim Query As String
            'calcola imponibile, iva e ivato delle righe in cui l'ivato non è valorizzato
            Query = "Select * FROM TabellaRighe where isnull(Ivato) "
            If g_ArchivioinCloud = True Then
                Query = TraduciQueryPerSQL(Query)
            End If
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            If Lettore.HasRows Then
                Do While Lettore.Read()
                    ' Totale is taken as the net amount. Gross comes from AggiungiIva with the
                    ' rate that TrovaValoreCodiceIva finds for the line's CodiceIva, and the VAT
                    ' is the difference; for example, if AggiungiIva returns 122 for a Totale of
                    ' 100, the row gets Imponibile 100, Iva 22 and Ivato 122.
                    Imponibile = Lettore("Totale")
                    TotaleLordo = AggiungiIva(Lettore("Totale"), TrovaValoreCodiceIva(Lettore("CodiceIva")))
                    Importo = TotaleLordo - Imponibile
                    Query = "UPDATE TabellaRighe SET "
                    Query &= "Imponibile = " & Str(Imponibile) & ", "
                    Query &= "Iva = " & Str(Importo) & ", "
                    Query &= "Ivato = " & Str(TotaleLordo) & " "
                    Query &= "Where Indice = " & Lettore("Indice") & " "
                    Comando2.CommandText = Query
                    Comando2.Connection = ConnessioneDB
                    Comando2.ExecuteNonQuery()
                    Comando2.Dispose()
                Loop
            End If
            ' The reader is closed before the document-level update runs on the same connection
            ' through Comando3.
            Lettore.Close()
            'metti la Iva Inclusa a No se nel documento non era fissata la Iva Inclusa
            Query = "UPDATE TabellaDocumenti SET IvaInclusa = 0 Where isnull(IvaInclusa) "
            If g_ArchivioinCloud = True Then
                Query = TraduciQueryPerSQL(Query)
            End If
            Comando3.CommandText = Query
            Comando3.Connection = ConnessioneDB
            Comando3.ExecuteNonQuery()
            Comando3.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the register-signed taxable amount and tax on document VAT rows that lack them. The
    ''' join limits this to document types whose parameters create a debit or a credit.
    ''' </summary>
    Public Sub ValorizzaCampiTabellaIvaDocumentoPerRegistroIva()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Lettore As OleDb.OleDbDataReader
            Dim Query As String = ""
            Dim Debito As String
            Dim DaTerzi As Boolean
            Query = "Select * FROM TabellaIvaDelDocumento INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaIvaDelDocumento.CodiceDocumento Where isnull(TabellaIvaDelDocumento.ImponibilePerRegistroIva) and (TabellaParametriDocumenti.CreaDebito = 1 or TabellaParametriDocumenti.CreaCredito = 1) "
            If g_ArchivioinCloud = True Then
                Query = TraduciQueryPerSQL(Query)
            End If
            Comando.CommandText = Query
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            If Lettore.HasRows Then
                Do While Lettore.Read()
                    Query = ""
                    ' DocumentoDaTerzi is true only when the parameter is exactly "1"; any other
                    ' value is treated as an own document.
                    If TrovaParametriDocumento(Lettore("CodiceDocumento"), "DocumentoDaTerzi") = "1" Then DaTerzi = True Else DaTerzi = False
                    Debito = DocumentoCreaDebitoCredito(Lettore("CodiceDocumento"))
                    'secondo la presenza di Debito o Credito devo sistemare i saldi invertendo il segno di imponibile ed imposta in caso di Debito
                    If DaTerzi = False Then
                        If Debito = "Credito" Then
                            ' The table-qualified field name picks the VAT row's Indice out of the
                            ' columns returned by SELECT * over the join.
                            Query = "UPDATE TabellaIvaDelDocumento SET " & _
                                    "ImponibilePerRegistroIva = " & Str(Lettore("Imponibile")) & ", " & _
                                    "ImpostaPerRegistroIva = " & Str(Lettore("Importo")) & " " & _
                                    "Where Indice = " & Lettore("TabellaIvaDelDocumento.Indice") & " "
                        ElseIf Debito = "Debito" Then
                            Query = "UPDATE TabellaIvaDelDocumento SET " & _
                                    "ImponibilePerRegistroIva = " & Str(Lettore("Imponibile") * (-1)) & ", " & _
                                    "ImpostaPerRegistroIva = " & Str(Lettore("Importo") * (-1)) & " " & _
                                    "Where Indice = " & Lettore("TabellaIvaDelDocumento.Indice") & " "
                        End If
                    Else
                        If Debito = "Debito" Then
                            Query = "UPDATE TabellaIvaDelDocumento SET " & _
                                    "ImponibilePerRegistroIva = " & Str(Lettore("Imponibile")) & ", " & _
                                    "ImpostaPerRegistroIva = " & Str(Lettore("Importo")) & " " & _
                                    "Where Indice = " & Lettore("TabellaIvaDelDocumento.Indice") & " "
                        ElseIf Debito = "Credito" Then
                            Query = "UPDATE TabellaIvaDelDocumento SET " & _
                                    "ImponibilePerRegistroIva = " & Str(Lettore("Imponibile") * (-1)) & ", " & _
                                    "ImpostaPerRegistroIva = " & Str(Lettore("Importo") * (-1)) & " " & _
                                    "Where Indice = " & Lettore("TabellaIvaDelDocumento.Indice") & " "
                        End If
                    End If
                    ' When DocumentoCreaDebitoCredito returns neither "Debito" nor "Credito",
                    ' Query stays empty. The row is then skipped and keeps its null value.
                    If Query <> "" Then
                        Comando2.CommandText = Query
                        Comando2.Connection = ConnessioneDB
                        Comando2.ExecuteNonQuery()
                        Comando2.Dispose()
                    End If
                Loop
            End If
            Lettore.Close()
        End If
    End Sub

    ''' <summary>
    ''' Gives each document type without an Ordinamento a consecutive position in Codice order.
    ''' </summary>
    Public Sub ValorizzaCampoOrdinamentoDocumenti()
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            'non fare nulla
        Else
            Dim Comando As New OleDb.OleDbCommand
            Dim Comando2 As New OleDb.OleDbCommand
            Dim Lettore As OleDb.OleDbDataReader
            Dim Contatore As Integer
            'Prendi il numero di documenti a cui aggiungere l'ordinamento al Db
            g_Comando = "Select * from TabellaTipiDiDocumenti where IsNull(Ordinamento) order by Codice "
            If g_ArchivioinCloud = True Then
                g_Comando = TraduciQueryPerSQL(g_Comando)
            End If
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader()
            ' Numbering starts at 1 regardless of the Ordinamento values other types already have.
            ' For example, three unordered types sorted as A, B, C get 1, 2 and 3.
            Contatore = 1
            If Lettore.HasRows Then
                Do While Lettore.Read()
                    ' g_Comando is reused here for the UPDATE. The SELECT text was already
                    ' assigned to Comando before the reader opened, so overwriting it does not
                    ' affect the rows being read.
                    g_Comando = "UPDATE TabellaTipiDiDocumenti SET "
                    g_Comando &= "Ordinamento = " & Val(Contatore) & " "
                    g_Comando = g_Comando & "WHERE Indice = " & Lettore("Indice") & " "
                    Comando2.CommandText = g_Comando
                    Comando2.Connection = ConnessioneDB
                    Comando2.ExecuteNonQuery()
                    Comando2.Dispose()
                    ' The counter advances only after each update, so positions follow the
                    ' reader's order without gaps.
                    Contatore += 1
                Loop
            End If
            Lettore.Close()
        End If
    End Sub

#End Region

End Class
