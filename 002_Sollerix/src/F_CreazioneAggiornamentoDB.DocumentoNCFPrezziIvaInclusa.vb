' Runs as steps of a database upgrade over the shared connection ConnessioneDB, building every SQL
' statement as concatenated text. The steps add the NCF document type with its parameter row, fill
' reference text on due-date rows from their linked documents, and compute missing VAT-inclusive
' article prices. The first two return at once unless the version recorded before the upgrade is
' lower than the new one, while the price step has no such guard. The two filling steps loop over
' an open data reader and run updates or a nested reader on other commands over the same
' connection while it is still open. Each step touches only rows that are missing or null, so
' running it again changes only what is still missing.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "AGGIORNA DB"

    ''' <summary>
    ''' Adds the NCF document type only if no TabellaTipiDiDocumenti row with that code exists yet,
    ''' and in that case also inserts its matching TabellaParametriDocumenti row, so repeated runs
    ''' never duplicate either row.
    ''' </summary>
    Public Sub AggiungiDocumentoNCF()
        Dim selectCommand As OleDb.OleDbCommand
        Dim CodiceNCF As Boolean
        Dim sqlString As String
        Dim myReader As OleDb.OleDbDataReader

        ' Both versions pass through ConvertiInNumero before comparing; when the pre-upgrade
        ' version is equal to or above the new one the step does nothing.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        selectCommand = New OleDb.OleDbCommand

        CodiceNCF = False
        ' Only whether a row exists matters here; the Indice value read is never used.
        sqlString = ("Select Indice FROM TabellaTipiDiDocumenti where Codice = 'NCF' ")

        selectCommand.CommandText = sqlString
        selectCommand.Connection = ConnessioneDB
        myReader = selectCommand.ExecuteReader

        If (myReader.HasRows) Then
            CodiceNCF = True
        End If
        ' The reader is closed before the same command object is reused for the inserts on this
        ' connection.
        myReader.Close()

        If CodiceNCF = False Then
            ' Values are positional against the column list: Attivo 1, Predefinito 0, empty Serie
            ' and Gruppo, and the 'Acquisti' register, so the type is active but not the default.
            sqlString = ("INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva)")
            sqlString += ("VALUES (")
            sqlString += ("'NCF',")
            sqlString += ("'Nota di Credito da Forn.',")
            sqlString += ("'',")
            sqlString += ("'',")
            sqlString += ("'Standard',")
            sqlString += ("1,")
            sqlString += ("0,")
            sqlString += ("'A4 - Completo',")
            sqlString += ("'Acquisti'")
            sqlString += (")")


            selectCommand.CommandText = sqlString
            selectCommand.Connection = ConnessioneDB
            selectCommand.ExecuteNonQuery()
            selectCommand.Dispose()

            '--------------------- PARAMETRI DOCUMENTI ----------------------------

            sqlString = ("INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto ) ")

            ' The 46 values below match the 46 columns above one for one, and the trailing comment
            ' on each names its column; adding or removing a column means editing both lists at
            ' the same position.
            sqlString += ("VALUES (")
            sqlString += ("'NCF', ")            '--------- CodiceDocumentoAssociato
            sqlString += ("0, ")                '--------- DocumentoACliente
            ' Among the customer, supplier, stock and debit/credit flags, only
            ' DocumentoAFornitore, DocumentoDaTerzi, ScaricaMagazzino and CreaCredito are set to
            ' 1.
            sqlString += ("1, ")                '--------- DocumentoAFornitore
            sqlString += ("1, ")                '--------- DocumentoDaTerzi
            sqlString += ("0, ")                '--------- CaricaMagazzino
            sqlString += ("1, ")                '--------- ScaricaMagazzino
            sqlString += ("0, ")                '--------- ImpegnaMagazzino
            sqlString += ("0, ")                '--------- OrdinaDaClienteMagazzino
            sqlString += ("0, ")                '--------- OrdinaAFornitoreMagazzino
            sqlString += ("0, ")                '--------- CreaDebito
            sqlString += ("1, ")                '--------- CreaCredito
            sqlString += ("0, ")                '--------- DatiAccompagnatori
            sqlString += ("1, ")                '--------- Destinazione
            sqlString += ("0, ")                '--------- Evaso
            ' Tipologia is text, 'Fattura', not a flag.
            sqlString += ("'Fattura', ")        '--------- Tipologia
            sqlString += ("'', ")               '--------- Annotazioni
            sqlString += ("'', ")               '--------- MessaggioFineDocumento
            sqlString += ("0, ")                '--------- AbilitaMessaggioFineDocumento
            sqlString += ("'', ")               '--------- DicituraFirmaFineDocumento
            sqlString += ("0, ")                '--------- AbilitaFirmaFineDocumento
            sqlString += ("0, ")                '--------- AggiornaAcquisto
            sqlString += ("0, ")                '--------- AggiornaVendita1
            sqlString += ("0, ")                '--------- AggiornaVendita2
            sqlString += ("0, ")                '--------- AggiornaVendita3
            sqlString += ("0, ")                '--------- AggiornaVendita4
            sqlString += ("0, ")                '--------- AggiornaVendita5
            sqlString += ("0, ")                '--------- PercentualeRicaricoAcquisto
            sqlString += ("0, ")                '--------- PercentualeRicaricoVendita1
            sqlString += ("0, ")                '--------- PercentualeRicaricoVendita2
            sqlString += ("0, ")                '--------- PercentualeRicaricoVendita3
            sqlString += ("0, ")                '--------- PercentualeRicaricoVendita4
            sqlString += ("0, ")                '--------- PercentualeRicaricoVendita5
            sqlString += ("0, ")                '--------- PrezzoRicaricoAcquisto
            sqlString += ("0, ")                '--------- PrezzoRicaricoVendita1
            sqlString += ("0, ")                '--------- PrezzoRicaricoVendita2
            sqlString += ("0, ")                '--------- PrezzoRicaricoVendita3
            sqlString += ("0, ")                '--------- PrezzoRicaricoVendita4
            sqlString += ("0, ")                '--------- PrezzoRicaricoVendita5
            sqlString += ("1, ")                '--------- VenditaAlBanco
            sqlString += ("0, ")                '--------- Agente
            ' Seriali receives the text 'Standard', unlike the neighbouring 0/1 flags.
            sqlString += ("'Standard', ")       '--------- Seriali
            sqlString += ("0, ")                '--------- CreaAutomaticamenteAnagraficaArticolo
            sqlString += ("0, ")                '--------- SezioneTotaliInStampa
            sqlString += ("0, ")                '--------- EsportazioneXML
            sqlString += ("0, ")                '--------- Lotti
            sqlString += ("0 ")                 '--------- CreaAutomaticamenteLotto
            sqlString += (")")

            selectCommand.CommandText = sqlString
            selectCommand.Connection = ConnessioneDB
            selectCommand.ExecuteNonQuery()
            selectCommand.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' For each due-date row whose RiferimentoDocumentoInterno is null, finds its document through
    ''' IndiceDocumentoAssociato and writes reference text built from that document. A due date
    ''' whose document is not found keeps a null reference and is picked up again on a later run
    ''' that passes the version check.
    ''' </summary>
    Public Sub InserisciRiferimentoScadenze()
        Dim comando As String
        Dim Reader As OleDb.OleDbDataReader
        Dim Reader1 As OleDb.OleDbDataReader
        Dim Testo As String

        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If

        Dim DBCommand As New OleDb.OleDbCommand
        Dim DBCommand1 As New OleDb.OleDbCommand
        Dim DBCommand2 As New OleDb.OleDbCommand
        Dim DBCommand3 As New OleDb.OleDbCommand
        Dim DBCommand4 As New OleDb.OleDbCommand
        Dim DBCommand5 As New OleDb.OleDbCommand

        ' isnull() here is Access syntax; for a cloud archive the query is passed through
        ' TraduciQueryPerSQL first.
        comando = "Select * FROM TabellaScadenze where isnull(RiferimentoDocumentoInterno) "

        If g_ArchivioinCloud = True Then
            comando = TraduciQueryPerSQL(comando)
        End If

        DBCommand.CommandText = comando
        DBCommand.Connection = ConnessioneDB
        Reader = DBCommand.ExecuteReader

        If Reader.HasRows Then
            While Reader.Read
                ' The nested lookup runs on its own command while the outer reader stays open on
                ' the same connection.
                comando = "Select * FROM TabellaDocumenti where Indice = " & Reader("IndiceDocumentoAssociato")
                DBCommand1.CommandText = comando
                DBCommand1.Connection = ConnessioneDB
                Reader1 = DBCommand1.ExecuteReader

                If Reader1.HasRows Then
                    Reader1.Read()
                    ' Builds text of the form type, "N°", number, "del", date; for example type
                    ' "Fattura" and number 12 give "Fattura N° 12 del " followed by the date as
                    ' concatenation renders it.
                    Testo = Reader1("TipoDocumento") & " N° " & Reader1("NumeroDocumento") & " del " & Reader1("DataDocumento")
                    ' The text goes through ConvertiInStringa before being wrapped in quotes, and
                    ' the update targets only this due date by its Indice from the outer reader.
                    g_Comando = "UPDATE TabellaScadenze SET RiferimentoDocumentoInterno = '" & ConvertiInStringa(Testo) & "' where Indice = " & Reader("Indice")
                    DBCommand2.CommandText = g_Comando
                    DBCommand2.Connection = ConnessioneDB
                    DBCommand2.ExecuteNonQuery()
                    DBCommand2.Dispose()


                    ' Documents whose parameters mark them as DocumentoDaTerzi also get the
                    ' supplier's own reference, built from Riferimento, NumeroRiferimento and
                    ' DataRiferimento.
                    If TrovaParametriDocumento(Reader1("CodiceDocumento"), "DocumentoDaTerzi") = 1 Then
                        Testo = "Rif. " & Reader1("Riferimento") & " N° " & Reader1("NumeroRiferimento") & " del " & Reader1("DataRiferimento")
                        g_Comando = "UPDATE TabellaScadenze SET RiferimentoDocumentoFornitore = '" & ConvertiInStringa(Testo) & "' where Indice = " & Reader("Indice")
                        DBCommand3.CommandText = g_Comando
                        DBCommand3.Connection = ConnessioneDB
                        DBCommand3.ExecuteNonQuery()
                        DBCommand3.Dispose()


                        ' The same supplier text is written to Riferimento as well, so both
                        ' columns hold identical values.
                        g_Comando = "UPDATE TabellaScadenze SET Riferimento = '" & ConvertiInStringa(Testo) & "' where Indice = " & Reader("Indice")
                        DBCommand5.CommandText = g_Comando
                        DBCommand5.Connection = ConnessioneDB
                        DBCommand5.ExecuteNonQuery()
                        DBCommand5.Dispose()
                    Else
                        ' Documents not from third parties get an empty supplier reference, not
                        ' null, and their Riferimento is left as it was.
                        g_Comando = "UPDATE TabellaScadenze SET RiferimentoDocumentoFornitore = '' where Indice = " & Reader("Indice")
                        DBCommand4.CommandText = g_Comando
                        DBCommand4.Connection = ConnessioneDB
                        DBCommand4.ExecuteNonQuery()
                        DBCommand4.Dispose()
                    End If
                End If
                ' Closing the inner reader on each pass is needed before DBCommand1 runs the next
                ' lookup.
                Reader1.Close()
            End While
        End If

        Reader.Close()
    End Sub

    ''' <summary>
    ''' Fills each null VAT-inclusive price, purchase and sale prices 1 to 5, from its base price
    ''' and the article's ValoreIva through AggiungiIva. It has no version check, so it runs on
    ''' every call, but it writes only columns still null. A column stays null while its base price
    ''' is null, and the row keeps being selected.
    ''' </summary>
    Public Sub ValorizzaPrezziIvaInclusaArticoli()
        Dim DBCommand1 As New OleDb.OleDbCommand
        Dim DBCommand2 As New OleDb.OleDbCommand
        Dim DBCommand3 As New OleDb.OleDbCommand
        Dim DBCommand4 As New OleDb.OleDbCommand
        Dim DBCommand5 As New OleDb.OleDbCommand
        Dim DBCommand6 As New OleDb.OleDbCommand
        Dim DBCommand As New OleDb.OleDbCommand
        Dim Reader1 As OleDb.OleDbDataReader

        ' Selects any article with at least one of the six VAT-inclusive prices null; each column
        ' is then checked on its own below.
        g_Comando = "Select * from TabellaArticoli where isnull(PrezzoAcquistoIvaInclusa) or isnull(PrezzoVendita1IvaInclusa) or isnull(PrezzoVendita2IvaInclusa) or isnull(PrezzoVendita3IvaInclusa) or isnull(PrezzoVendita4IvaInclusa) or isnull(PrezzoVendita5IvaInclusa) "
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        DBCommand1.CommandText = g_Comando
        DBCommand1.Connection = ConnessioneDB
        Reader1 = DBCommand1.ExecuteReader

        If Reader1.HasRows Then
            While (Reader1.Read)
                ' A column is filled only when it is null and its base price is present, so values
                ' already stored are never recomputed.
                If IsDBNull(Reader1("PrezzoAcquistoIvaInclusa")) And Not IsDBNull(Reader1("PrezzoAcquisto")) Then
                    ' Str renders a number with a period and a leading space for positive values,
                    ' so a result of 12.2 becomes " 12.2" and the SQL reads "= 12.2" whatever the
                    ' regional decimal separator.
                    g_Comando = "UPDATE TabellaArticoli SET PrezzoAcquistoIvaInclusa = " & Str(AggiungiIva(Reader1("PrezzoAcquisto"), Reader1("ValoreIva"))) & " Where Indice = " & Reader1("Indice")
                    DBCommand2.CommandText = g_Comando
                    DBCommand2.Connection = ConnessioneDB
                    DBCommand2.ExecuteNonQuery()
                    DBCommand2.Dispose()
                End If
                ' The five sale prices follow the same pattern as the purchase price, each with
                ' its own base column.
                If IsDBNull(Reader1("PrezzoVendita1IvaInclusa")) And Not IsDBNull(Reader1("PrezzoVendita1")) Then
                    g_Comando = "UPDATE TabellaArticoli SET PrezzoVendita1IvaInclusa = " & Str(AggiungiIva(Reader1("PrezzoVendita1"), Reader1("ValoreIva"))) & " Where Indice = " & Reader1("Indice")
                    DBCommand3.CommandText = g_Comando
                    DBCommand3.Connection = ConnessioneDB
                    DBCommand3.ExecuteNonQuery()
                    DBCommand3.Dispose()
                End If
                ' Sale prices 2 to 5 reuse DBCommand3, replacing its text before each run.
                If IsDBNull(Reader1("PrezzoVendita2IvaInclusa")) And Not IsDBNull(Reader1("PrezzoVendita2")) Then
                    g_Comando = "UPDATE TabellaArticoli SET PrezzoVendita2IvaInclusa = " & Str(AggiungiIva(Reader1("PrezzoVendita2"), Reader1("ValoreIva"))) & " Where Indice = " & Reader1("Indice")
                    DBCommand3.CommandText = g_Comando
                    DBCommand3.Connection = ConnessioneDB
                    DBCommand3.ExecuteNonQuery()
                    DBCommand3.Dispose()
                End If
                If IsDBNull(Reader1("PrezzoVendita3IvaInclusa")) And Not IsDBNull(Reader1("PrezzoVendita3")) Then
                    g_Comando = "UPDATE TabellaArticoli SET PrezzoVendita3IvaInclusa = " & Str(AggiungiIva(Reader1("PrezzoVendita3"), Reader1("ValoreIva"))) & " Where Indice = " & Reader1("Indice")
                    DBCommand3.CommandText = g_Comando
                    DBCommand3.Connection = ConnessioneDB
                    DBCommand3.ExecuteNonQuery()
                    DBCommand3.Dispose()
                End If
                If IsDBNull(Reader1("PrezzoVendita4IvaInclusa")) And Not IsDBNull(Reader1("PrezzoVendita4")) Then
                    g_Comando = "UPDATE TabellaArticoli SET PrezzoVendita4IvaInclusa = " & Str(AggiungiIva(Reader1("PrezzoVendita4"), Reader1("ValoreIva"))) & " Where Indice = " & Reader1("Indice")
                    DBCommand3.CommandText = g_Comando
                    DBCommand3.Connection = ConnessioneDB
                    DBCommand3.ExecuteNonQuery()
                    DBCommand3.Dispose()
                End If
                If IsDBNull(Reader1("PrezzoVendita5IvaInclusa")) And Not IsDBNull(Reader1("PrezzoVendita5")) Then
                    g_Comando = "UPDATE TabellaArticoli SET PrezzoVendita5IvaInclusa = " & Str(AggiungiIva(Reader1("PrezzoVendita5"), Reader1("ValoreIva"))) & " Where Indice = " & Reader1("Indice")
                    DBCommand3.CommandText = g_Comando
                    DBCommand3.Connection = ConnessioneDB
                    DBCommand3.ExecuteNonQuery()
                    DBCommand3.Dispose()
                End If
            End While
        End If
        ' The article reader stays open for the whole loop and is closed only after every update
        ' has run.
        Reader1.Close()
    End Sub
#End Region

End Class
