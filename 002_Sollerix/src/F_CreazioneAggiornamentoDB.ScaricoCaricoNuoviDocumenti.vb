' Applies one-time data changes during a database upgrade. All four methods work through the
' shared connection ConnessioneDB, and the first also builds its SQL in the shared string
' g_Comando. AllineaCampiScaricoCarico makes three passes. It copies each row's Qta into every
' positive movement flag in TabellaMovimentiArticoli, then does the same in TabellaRighe, then
' calls AggiornaSaldoArticolo for each article with a nonzero Qta. Last, it stores a completion
' flag. AggiungiDocumenti, AggiungiDocumentoOFT and AggiungiDocumentoAFA each add one document
' type (BA, OFT, AFA) as a pair of rows, one in TabellaTipiDiDocumenti and one in
' TabellaParametriDocumenti, but only when that code is not there yet. Each method starts by
' comparing the version recorded before the upgrade with VersioneNEWDatabase, and returns at once
' when the database is already at or past it.
Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only when both the version guard and the stored flag Funzione_AllineaCampiScaricoCarico
    ''' allow it. For each row with a nonzero Qta, it looks at the five flag columns Scarica,
    ''' Carica, Impegna, OrdinaPerCliente and OrdinaAFornitore. Each one that holds a positive value
    ''' is overwritten with Qta, so a flag of 1 on a row with Qta 4 becomes 4. A flag that is null,
    ''' zero or negative is left as it is.
    ''' </summary>
    Public Sub AllineaCampiScaricoCarico()

        ' ConvertiInNumero turns both version strings into numbers so they compare as numbers.
        ' When the version before the upgrade is equal to or newer than VersioneNEWDatabase, the
        ' method returns before any command is built or any flag is read.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If


        ' Comando2 to Comando10 and ComandoA each serve exactly one of the ten UPDATE statements
        ' below. Comando1 opens the readers for the first two passes, and ComandoB opens the
        ' reader for the article pass.
        Dim Comando1 As New OleDb.OleDbCommand
        Dim Comando2 As New OleDb.OleDbCommand

        Dim Comando3 As New OleDb.OleDbCommand
        Dim Comando4 As New OleDb.OleDbCommand
        Dim Comando5 As New OleDb.OleDbCommand
        Dim Comando6 As New OleDb.OleDbCommand

        Dim Comando7 As New OleDb.OleDbCommand
        Dim Comando8 As New OleDb.OleDbCommand
        Dim Comando9 As New OleDb.OleDbCommand
        Dim Comando10 As New OleDb.OleDbCommand

        Dim ComandoA As New OleDb.OleDbCommand
        Dim ComandoB As New OleDb.OleDbCommand


        Dim MyReaderTestate As OleDb.OleDbDataReader
        Dim MyReaderRighe As OleDb.OleDbDataReader

        Dim MyReaderArticoli As OleDb.OleDbDataReader
        ' IndiceTestata and IndiceRiga hold the Indice of the row just read, and it goes into the
        ' WHERE clause of that row's UPDATEs.
        Dim IndiceTestata As Long
        Dim IndiceRiga As Long

        ' The flag is written only at the very end, so a run that stops partway leaves it unset
        ' and the whole method repeats next time. Repeating leaves rows that were already
        ' rewritten unchanged. A flag already set to a positive Qta is rewritten to the same
        ' value, and one set to a negative Qta is no longer positive, so it is skipped.
        If LeggiVarString("Funzione_AllineaCampiScaricoCarico") = "Eseguita" Then
            Exit Sub
        End If

        CaricaParametri()

        ' First pass: every row of TabellaMovimentiArticoli with Indice above zero, so rows with
        ' Indice zero or negative are never touched. All columns are read because Qta and the five
        ' flags are all needed.
        g_Comando = " select * from TabellaMovimentiArticoli where Indice > 0 "

        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        MyReaderTestate = Comando1.ExecuteReader()

        ' An empty table skips the loop and goes straight to closing the reader, with nothing
        ' updated.
        If MyReaderTestate.HasRows Then

            Do While MyReaderTestate.Read()
                IndiceTestata = MyReaderTestate("Indice")
                ' Qta is checked for DBNull before the numeric test, so the comparison only ever
                ' sees a real value. A null or zero Qta leaves all five flags of the row
                ' untouched.
                If Not IsDBNull(MyReaderTestate("Qta")) Then
                    If MyReaderTestate("Qta") <> 0 Then
                        ' The five flag checks are independent, not alternatives. A row with both
                        ' Scarica and Carica positive gets both set to Qta, each by its own
                        ' UPDATE.
                        If Not IsDBNull(MyReaderTestate("Scarica")) Then
                            If MyReaderTestate("Scarica") > 0 Then


                                ' With Qta 2.5 and Indice 17, the text becomes "UPDATE
                                ' TabellaMovimentiArticoli SET Scarica =  2.5 WHERE Indice = 17 ".
                                ' Str always writes a period as the decimal separator and a
                                ' leading space for positive numbers, so the literal reads the
                                ' same under any regional setting.
                                g_Comando = "UPDATE TabellaMovimentiArticoli SET "
                                g_Comando = g_Comando & "Scarica = " & Str(MyReaderTestate("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceTestata & " "

                                Comando2.CommandText = g_Comando
                                Comando2.Connection = ConnessioneDB
                                ' The UPDATE runs while MyReaderTestate is still open on the same
                                ' connection, and it affects rows whose Indice equals the one just
                                ' read.
                                Comando2.ExecuteNonQuery()
                                Comando2.Dispose()

                            End If
                        End If
                        If Not IsDBNull(MyReaderTestate("Carica")) Then
                            If MyReaderTestate("Carica") > 0 Then

                                g_Comando = "UPDATE TabellaMovimentiArticoli SET "
                                g_Comando = g_Comando & "Carica = " & Str(MyReaderTestate("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceTestata & " "

                                Comando3.CommandText = g_Comando
                                Comando3.Connection = ConnessioneDB
                                Comando3.ExecuteNonQuery()
                                Comando3.Dispose()

                            End If
                        End If
                        ' Impegna here, and OrdinaPerCliente and OrdinaAFornitore below, follow
                        ' the same pattern. Only the column named in the SET clause and the
                        ' command object change.
                        If Not IsDBNull(MyReaderTestate("Impegna")) Then
                            If MyReaderTestate("Impegna") > 0 Then

                                g_Comando = "UPDATE TabellaMovimentiArticoli SET "
                                g_Comando = g_Comando & "Impegna = " & Str(MyReaderTestate("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceTestata & " "

                                Comando4.CommandText = g_Comando
                                Comando4.Connection = ConnessioneDB
                                Comando4.ExecuteNonQuery()
                                Comando4.Dispose()

                            End If
                        End If
                        If Not IsDBNull(MyReaderTestate("OrdinaPerCliente")) Then
                            If MyReaderTestate("OrdinaPerCliente") > 0 Then

                                g_Comando = "UPDATE TabellaMovimentiArticoli SET "
                                g_Comando = g_Comando & "OrdinaPerCliente = " & Str(MyReaderTestate("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceTestata & " "

                                Comando5.CommandText = g_Comando
                                Comando5.Connection = ConnessioneDB
                                Comando5.ExecuteNonQuery()
                                Comando5.Dispose()

                            End If
                        End If
                        If Not IsDBNull(MyReaderTestate("OrdinaAFornitore")) Then
                            If MyReaderTestate("OrdinaAFornitore") > 0 Then

                                g_Comando = "UPDATE TabellaMovimentiArticoli SET "
                                g_Comando = g_Comando & "OrdinaAFornitore = " & Str(MyReaderTestate("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceTestata & " "

                                Comando6.CommandText = g_Comando
                                Comando6.Connection = ConnessioneDB
                                Comando6.ExecuteNonQuery()
                                Comando6.Dispose()

                            End If
                        End If


                    End If
                End If

            Loop
        End If

        ' The reader must be closed before Comando1 runs the second SELECT on the same connection.
        MyReaderTestate.Close()

        ' Second pass: TabellaRighe gets the same rules as the first pass, row by row. Comando7 to
        ' Comando10 and ComandoA run its five UPDATEs.
        g_Comando = " select * from TabellaRighe where Indice > 0 "

        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        MyReaderRighe = Comando1.ExecuteReader()

        If MyReaderRighe.HasRows Then

            Do While MyReaderRighe.Read()
                IndiceRiga = MyReaderRighe("Indice")
                ' The same null check comes first here, so a row with a null Qta is skipped
                ' without any comparison.
                If Not IsDBNull(MyReaderRighe("Qta")) Then
                    If MyReaderRighe("Qta") <> 0 Then
                        If Not IsDBNull(MyReaderRighe("Scarica")) Then
                            If MyReaderRighe("Scarica") > 0 Then


                                ' A row with Indice 40, Qta -1 and Scarica 1 yields "UPDATE
                                ' TabellaRighe SET Scarica = -1 WHERE Indice = 40 ". A negative
                                ' quantity therefore turns the flag negative, and on a repeated
                                ' run the Scarica > 0 test skips that row.
                                g_Comando = "UPDATE TabellaRighe SET "
                                g_Comando = g_Comando & "Scarica = " & Str(MyReaderRighe("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceRiga & " "

                                Comando7.CommandText = g_Comando
                                Comando7.Connection = ConnessioneDB
                                Comando7.ExecuteNonQuery()
                                Comando7.Dispose()

                            End If
                        End If
                        If Not IsDBNull(MyReaderRighe("Carica")) Then
                            If MyReaderRighe("Carica") > 0 Then

                                g_Comando = "UPDATE TabellaRighe SET "
                                g_Comando = g_Comando & "Carica = " & Str(MyReaderRighe("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceRiga & " "

                                Comando8.CommandText = g_Comando
                                Comando8.Connection = ConnessioneDB
                                Comando8.ExecuteNonQuery()
                                Comando8.Dispose()

                            End If
                        End If
                        If Not IsDBNull(MyReaderRighe("Impegna")) Then
                            If MyReaderRighe("Impegna") > 0 Then

                                g_Comando = "UPDATE TabellaRighe SET "
                                g_Comando = g_Comando & "Impegna = " & Str(MyReaderRighe("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceRiga & " "

                                Comando9.CommandText = g_Comando
                                Comando9.Connection = ConnessioneDB
                                Comando9.ExecuteNonQuery()
                                Comando9.Dispose()

                            End If
                        End If
                        If Not IsDBNull(MyReaderRighe("OrdinaPerCliente")) Then
                            If MyReaderRighe("OrdinaPerCliente") > 0 Then

                                g_Comando = "UPDATE TabellaRighe SET "
                                g_Comando = g_Comando & "OrdinaPerCliente = " & Str(MyReaderRighe("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceRiga & " "

                                Comando10.CommandText = g_Comando
                                Comando10.Connection = ConnessioneDB
                                Comando10.ExecuteNonQuery()
                                Comando10.Dispose()

                            End If
                        End If
                        If Not IsDBNull(MyReaderRighe("OrdinaAFornitore")) Then
                            If MyReaderRighe("OrdinaAFornitore") > 0 Then

                                g_Comando = "UPDATE TabellaRighe SET "
                                g_Comando = g_Comando & "OrdinaAFornitore = " & Str(MyReaderRighe("Qta")) & " "
                                g_Comando = g_Comando & "WHERE Indice = " & IndiceRiga & " "

                                ComandoA.CommandText = g_Comando
                                ComandoA.Connection = ConnessioneDB
                                ComandoA.ExecuteNonQuery()
                                ComandoA.Dispose()

                            End If
                        End If


                    End If
                End If

            Loop
        End If

        ' Both flag rewrites are done and their readers closed before the article pass starts.
        MyReaderRighe.Close()

        ' Third pass: reads only Codice and Qta from TabellaArticoli, again limited to rows with
        ' Indice above zero.
        g_Comando = " select Codice, Qta from TabellaArticoli where Indice > 0 "

        ComandoB.CommandText = g_Comando
        ComandoB.Connection = ConnessioneDB
        MyReaderArticoli = ComandoB.ExecuteReader()

        If MyReaderArticoli.HasRows Then

            Do While MyReaderArticoli.Read()
                If Not IsDBNull(MyReaderArticoli("Qta")) Then
                    ' Articles whose Qta is null or zero are not passed to AggiornaSaldoArticolo.
                    If MyReaderArticoli("Qta") <> 0 Then
                        ' The extra parentheses make the argument an expression, so it is passed
                        ' by value even if the parameter is ByRef. The second argument is the
                        ' fixed "01" for every article.
                        AggiornaSaldoArticolo((MyReaderArticoli("Codice")), "01")

                    End If
                End If
            Loop
        End If

        MyReaderArticoli.Close()

        ' Written only after all three passes finish, so its presence marks a run that got through
        ' to the end.
        ScriviVarString("Funzione_AllineaCampiScaricoCarico", "Eseguita")

    End Sub
    ''' <summary>
    ''' Adds document type BA. When no TabellaTipiDiDocumenti row has Codice 'BA', it inserts the
    ''' type row, then its parameter row in TabellaParametriDocumenti, then calls
    ''' CancellaAssociazioneDocumentiVenditaAlBanco for BA. Presence is judged from the type table
    ''' alone. So if a BA type row already exists, nothing is written, even when its parameter row
    ''' is missing.
    ''' </summary>
    Public Sub AggiungiDocumenti()

        ' Same version guard as the other upgrade steps. There is no stored run flag here; the
        ' existence check below is what stops a second insert.
        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If


        Dim ComandoVerifica As New OleDb.OleDbCommand
        Dim DatiEsistenti As Boolean
        Dim Verifica As String
        Dim DatiReader As OleDb.OleDbDataReader

        Dim Inserimento As String

        DatiEsistenti = False
        ' Only whether any row comes back matters; the Indice values are never read.
        Verifica = "Select Indice FROM TabellaTipiDiDocumenti where Codice = 'BA' "
        ComandoVerifica.CommandText = Verifica
        ComandoVerifica.Connection = ConnessioneDB
        DatiReader = ComandoVerifica.ExecuteReader()
        If DatiReader.HasRows Then

            DatiEsistenti = True

        End If
        ' Closed before ComandoVerifica is reused for the INSERT.
        DatiReader.Close()


        '***************************************************************************************
        If Not DatiEsistenti Then

            ' Values match the nine columns by position: Codice 'BA', Documento 'Banco', empty
            ' Serie, Gruppo 'Vendita al Banco', ModelloDocumento 'Standard', Attivo 1, Predefinito
            ' 0, FormatoStampa 'A4 - Completo', RegistroIva 'Vendite'.
            Inserimento = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva)"
            Inserimento = Inserimento + "VALUES ("
            Inserimento = Inserimento + "'BA',"
            Inserimento = Inserimento + "'Banco',"
            Inserimento = Inserimento + "'',"
            Inserimento = Inserimento + "'Vendita al Banco',"
            Inserimento = Inserimento + "'Standard',"
            Inserimento = Inserimento + "1,"
            Inserimento = Inserimento + "0,"
            Inserimento = Inserimento + "'A4 - Completo',"
            Inserimento = Inserimento + "'Vendite'"
            Inserimento = Inserimento + ")"

            ComandoVerifica.CommandText = Inserimento
            ComandoVerifica.Connection = ConnessioneDB
            ComandoVerifica.ExecuteNonQuery()
            ComandoVerifica.Dispose()


            '***************************************************************************************


            Inserimento = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto ) "
            ' The 46 values match the column list above one to one, in order. Adding or moving a
            ' column means editing both lists at the same position. For BA the nonzero settings
            ' are DocumentoACliente 1, ScaricaMagazzino 1, CreaCredito 1, Tipologia 'Fattura',
            ' VenditaAlBanco 1, Seriali 1 and SezioneTotaliInStampa 'Standard'. Every other flag,
            ' percentage and price is 0 or an empty string.
            Inserimento = Inserimento + "VALUES ("
            Inserimento = Inserimento + "'BA', "
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            ' ScaricaMagazzino is the only one of the five warehouse columns set for BA.
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "'Fattura', "
            Inserimento = Inserimento + "'', "
            Inserimento = Inserimento + "'', "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "'', "
            Inserimento = Inserimento + "0, "
            ' These eighteen zeros fill AggiornaAcquisto through PrezzoRicaricoVendita5, so no
            ' purchase or sale price is updated and no markup is applied.
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            ' VenditaAlBanco 1, then Agente 0 and Seriali 1.
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "'Standard', "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0 "
            Inserimento = Inserimento + ")"

            ' The type row was written by its own statement above. If this INSERT fails, the next
            ' run finds BA in TabellaTipiDiDocumenti and does not try the parameter row again.
            ComandoVerifica.CommandText = Inserimento
            ComandoVerifica.Connection = ConnessioneDB
            ComandoVerifica.ExecuteNonQuery()
            ComandoVerifica.Dispose()

            ' Called only in the branch that has just created BA, so an existing BA type never
            ' reaches it from here.
            CancellaAssociazioneDocumentiVenditaAlBanco("BA")

        End If

        '***************************************************************************************


    End Sub
    ''' <summary>
    ''' Adds document type OFT with the same steps as for BA: check Codice, then insert the type row
    ''' and the parameter row. No call follows the inserts.
    ''' </summary>
    Public Sub AggiungiDocumentoOFT()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If


        Dim ComandoVerifica As New OleDb.OleDbCommand
        Dim DatiEsistenti As Boolean
        Dim Verifica As String
        Dim DatiReader As OleDb.OleDbDataReader

        Dim Inserimento As String

        DatiEsistenti = False
        ' Only the type table is checked, so an existing OFT type row blocks both inserts.
        Verifica = "Select Indice FROM TabellaTipiDiDocumenti where Codice = 'OFT' "
        ComandoVerifica.CommandText = Verifica
        ComandoVerifica.Connection = ConnessioneDB
        DatiReader = ComandoVerifica.ExecuteReader()
        If DatiReader.HasRows Then

            DatiEsistenti = True

        End If
        DatiReader.Close()


        '***************************************************************************************
        If Not DatiEsistenti Then


            ' Type row: Documento 'Offerta', empty Serie and Gruppo, ModelloDocumento
            ' 'Semplificato', Attivo 1, Predefinito 0, FormatoStampa 'A4 - Completo' and an empty
            ' RegistroIva.
            Inserimento = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva)"
            Inserimento = Inserimento + "VALUES ("
            Inserimento = Inserimento + "'OFT',"
            Inserimento = Inserimento + "'Offerta',"
            Inserimento = Inserimento + "'',"
            Inserimento = Inserimento + "'',"
            Inserimento = Inserimento + "'Semplificato',"
            Inserimento = Inserimento + "1,"
            Inserimento = Inserimento + "0,"
            Inserimento = Inserimento + "'A4 - Completo',"
            Inserimento = Inserimento + "''"
            Inserimento = Inserimento + ")"

            ComandoVerifica.CommandText = Inserimento
            ComandoVerifica.Connection = ConnessioneDB
            ComandoVerifica.ExecuteNonQuery()
            ComandoVerifica.Dispose()

            '***************************************************************************************


            Inserimento = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto ) "
            ' In the first fourteen columns, DocumentoACliente 1 and Destinazione 1 are the only
            ' flags set. So none of the five warehouse columns is on, and neither debit nor credit
            ' is created. Tipologia is 'Preventivo'.
            Inserimento = Inserimento + "VALUES ("
            Inserimento = Inserimento + "'OFT', "
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "'Preventivo', "
            Inserimento = Inserimento + "'', "
            Inserimento = Inserimento + "'', "
            Inserimento = Inserimento + "0, "
            ' This caption fills DicituraFirmaFineDocumento, and the 1 on the next line sets
            ' AbilitaFirmaFineDocumento. Of the three seeded types, OFT is the only one with it
            ' set.
            Inserimento = Inserimento + "'Firma per Accettazione', "
            Inserimento = Inserimento + "1, "
            ' Twenty-two zeros cover AggiornaAcquisto through
            ' CreaAutomaticamenteAnagraficaArticolo, which leaves VenditaAlBanco, Agente and
            ' Seriali off.
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            ' SezioneTotaliInStampa is 'Semplificato', then EsportazioneXML, Lotti and
            ' CreaAutomaticamenteLotto are 0.
            Inserimento = Inserimento + "'Semplificato', "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0 "
            Inserimento = Inserimento + ")"

            ' As with BA, a failure here leaves the OFT type row without its parameter row, and
            ' the existence check then skips OFT on later runs.
            ComandoVerifica.CommandText = Inserimento
            ComandoVerifica.Connection = ConnessioneDB
            ComandoVerifica.ExecuteNonQuery()
            ComandoVerifica.Dispose()

        End If

        '***************************************************************************************

    End Sub
    ''' <summary>
    ''' Adds document type AFA with the same check-then-insert steps as the other two, and no call
    ''' after the inserts.
    ''' </summary>
    Public Sub AggiungiDocumentoAFA()


        If ConvertiInNumero(g_VersioneDatabasePrimaDellAggiornamento) >= ConvertiInNumero(VersioneNEWDatabase) Then
            Exit Sub
        End If


        Dim ComandoVerifica As New OleDb.OleDbCommand
        Dim DatiEsistenti As Boolean
        Dim Verifica As String
        Dim DatiReader As OleDb.OleDbDataReader

        Dim Inserimento As String

        DatiEsistenti = False
        ' The existence check is on Codice 'AFA' in the type table only.
        Verifica = "Select Indice FROM TabellaTipiDiDocumenti where Codice = 'AFA' "
        ComandoVerifica.CommandText = Verifica
        ComandoVerifica.Connection = ConnessioneDB
        DatiReader = ComandoVerifica.ExecuteReader()
        If DatiReader.HasRows Then

            DatiEsistenti = True

        End If
        DatiReader.Close()


        '***************************************************************************************
        If Not DatiEsistenti Then

            ' Type row: Documento 'Autofattura', Gruppo 'Fatturazione', ModelloDocumento
            ' 'Standard', Attivo 1, Predefinito 0, FormatoStampa 'A4 - Completo', and empty Serie
            ' and RegistroIva.
            Inserimento = "INSERT INTO TabellaTipiDiDocumenti (Codice, Documento, Serie, Gruppo, ModelloDocumento, Attivo, Predefinito, FormatoStampa, RegistroIva)"
            Inserimento = Inserimento + "VALUES ("
            Inserimento = Inserimento + "'AFA',"
            Inserimento = Inserimento + "'Autofattura',"
            Inserimento = Inserimento + "'',"
            Inserimento = Inserimento + "'Fatturazione',"
            Inserimento = Inserimento + "'Standard',"
            Inserimento = Inserimento + "1,"
            Inserimento = Inserimento + "0,"
            Inserimento = Inserimento + "'A4 - Completo',"
            Inserimento = Inserimento + "''"
            Inserimento = Inserimento + ")"

            ComandoVerifica.CommandText = Inserimento
            ComandoVerifica.Connection = ConnessioneDB
            ComandoVerifica.ExecuteNonQuery()
            ComandoVerifica.Dispose()

            '***************************************************************************************

            Inserimento = "INSERT INTO TabellaParametriDocumenti (CodiceDocumentoAssociato, DocumentoACliente, DocumentoAFornitore, DocumentoDaTerzi, CaricaMagazzino, ScaricaMagazzino, ImpegnaMagazzino, OrdinaDaClienteMagazzino, OrdinaAFornitoreMagazzino, CreaDebito, CreaCredito, DatiAccompagnatori, Destinazione, Evaso, Tipologia, Annotazioni, [MessaggioFineDocumento], AbilitaMessaggioFineDocumento, DicituraFirmaFineDocumento, AbilitaFirmaFineDocumento, AggiornaAcquisto, AggiornaVendita1, AggiornaVendita2, AggiornaVendita3, AggiornaVendita4, AggiornaVendita5, PercentualeRicaricoAcquisto, PercentualeRicaricoVendita1, PercentualeRicaricoVendita2, PercentualeRicaricoVendita3, PercentualeRicaricoVendita4, PercentualeRicaricoVendita5, PrezzoRicaricoAcquisto, PrezzoRicaricoVendita1, PrezzoRicaricoVendita2, PrezzoRicaricoVendita3, PrezzoRicaricoVendita4, PrezzoRicaricoVendita5, VenditaAlBanco, Agente, Seriali, CreaAutomaticamenteAnagraficaArticolo, SezioneTotaliInStampa, EsportazioneXML, Lotti, CreaAutomaticamenteLotto ) "
            ' The first fourteen columns match OFT: a customer document with Destinazione, no
            ' warehouse movement, and no debit or credit. But Tipologia is 'Autofattura',
            ' Annotazioni gets a fixed text, and the end-of-document signature stays off.
            Inserimento = Inserimento + "VALUES ("
            Inserimento = Inserimento + "'AFA', "
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "1, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "'Autofattura', "
            ' Chr(34) puts double quotes inside the single-quoted SQL literal, where they need no
            ' escaping. A single quote added to this text would have to be doubled to keep the
            ' statement valid.
            Inserimento = Inserimento + "'Documento da emettere prevalentemente per far " & Chr(34) & "quadrare" & Chr(34) & " i conti Iva negli acquisti intracomunitari', "
            Inserimento = Inserimento + "'', "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "'', "
            Inserimento = Inserimento + "0, "
            ' Twenty-two zeros again, from AggiornaAcquisto through
            ' CreaAutomaticamenteAnagraficaArticolo.
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            ' SezioneTotaliInStampa is 'Standard', followed by the three zeros that complete the
            ' 46 values.
            Inserimento = Inserimento + "'Standard', "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0, "
            Inserimento = Inserimento + "0 "
            Inserimento = Inserimento + ")"

            ComandoVerifica.CommandText = Inserimento
            ComandoVerifica.Connection = ConnessioneDB
            ComandoVerifica.ExecuteNonQuery()
            ComandoVerifica.Dispose()

        End If

        '***************************************************************************************

    End Sub

End Class
