Imports System.Data.OleDb
Imports System.Math
Imports System.Net.Mail
Imports Sollerix.ClsDocumento
Imports Sollerix.ClsRigaDocumento
Imports Sollerix.ClsScadenza
Imports Ionic.Zip
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Net.Mime.MediaTypeNames
Imports System.Runtime.Serialization.Formatters.Binary
Imports Sollerix.Serialization
Imports Sollerix.Struttura
Imports Sollerix.ClsCodiceABarre
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Windows.Forms.DataVisualization.Charting
Imports ActiveReports
Imports ActiveReports.Export.Pdf
Imports Sollerix.ClsAspettoEsteriore
Imports System.Diagnostics.Eventing

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Reads the parameter row of TabellaParametriDocumenti whose CodiceDocumentoAssociato matches
    ''' CodiceDocumento and returns the one column picked by Cosa. Each key is tested with its own
    ''' If, and the keys are distinct literals, so at most one branch runs. A key matching no
    ''' branch, or a document code with no parameter row, returns "". The "Listini" key is an
    ''' exception: it returns "" and fills a set of g_ globals instead.
    ''' </summary>
    Public Function TrovaParametriDocumento(ByVal CodiceDocumento As String, ByVal Cosa As String) As String

        Dim cmd As New OleDb.OleDbCommand
        Dim Condizione As String
        Dim dtr1 As OleDbDataReader

        ' Starting from "" gives the same result for a missing row and for an unrecognised Cosa,
        ' so callers cannot tell the two cases apart.
        TrovaParametriDocumento = ""
        Condizione = ""


        ' Only the document code filters the rows. Just the first row is read further down, so any
        ' extra rows with the same code are ignored.
        Condizione = "Select * FROM TabellaParametriDocumenti where " & _
                     "CodiceDocumentoAssociato = '" & ConvertiInStringa(CodiceDocumento) & "' "


        cmd.CommandText = Condizione
        cmd.Connection = ConnessioneDB


        ' The reader runs on the shared ConnessioneDB connection and is closed only at the end of
        ' the function, after every branch has been checked.
        dtr1 = cmd.ExecuteReader()
        If dtr1.HasRows Then
            dtr1.Read()
            ' Some keys differ from their column names: "Carica", "Scarica" and "Impegna" read the
            ' ...Magazzino columns, and "OrdinaPerCliente" reads OrdinaDaClienteMagazzino. Callers
            ' must pass the key, not the column name.
            If Cosa = "Carica" Then
                TrovaParametriDocumento = dtr1("CaricaMagazzino")
            End If
            If Cosa = "Scarica" Then
                TrovaParametriDocumento = dtr1("ScaricaMagazzino")
            End If
            If Cosa = "Impegna" Then
                TrovaParametriDocumento = dtr1("ImpegnaMagazzino")
            End If

            If Cosa = "DocumentoACliente" Then
                TrovaParametriDocumento = dtr1("DocumentoACliente")
            End If
            If Cosa = "DocumentoAFornitore" Then
                TrovaParametriDocumento = dtr1("DocumentoAFornitore")
            End If
            If Cosa = "OrdinaPerCliente" Then
                TrovaParametriDocumento = dtr1("OrdinaDaClienteMagazzino")
            End If
            If Cosa = "OrdinaAFornitore" Then
                TrovaParametriDocumento = dtr1("OrdinaAFornitoreMagazzino")
            End If

            If Cosa = "Evaso" Then
                TrovaParametriDocumento = dtr1("Evaso")
            End If

            If Cosa = "Tipologia" Then
                TrovaParametriDocumento = dtr1("Tipologia")
            End If

            If Cosa = "AbilitaMessaggioFineDocumento" Then
                TrovaParametriDocumento = dtr1("AbilitaMessaggioFineDocumento")
            End If

            If Cosa = "MessaggioFineDocumento" Then
                TrovaParametriDocumento = dtr1("MessaggioFineDocumento")
            End If

            If Cosa = "DatiAccompagnatori" Then
                TrovaParametriDocumento = dtr1("DatiAccompagnatori")
            End If

            If Cosa = "Destinazione" Then
                TrovaParametriDocumento = dtr1("Destinazione")
            End If

            If Cosa = "DicituraFirmaFineDocumento" Then
                TrovaParametriDocumento = dtr1("DicituraFirmaFineDocumento")
            End If

            If Cosa = "AbilitaFirmaFineDocumento" Then
                TrovaParametriDocumento = dtr1("AbilitaFirmaFineDocumento")
            End If


            If Cosa = "DocumentoDaTerzi" Then
                TrovaParametriDocumento = dtr1("DocumentoDaTerzi")
            End If

            If Cosa = "Agente" Then
                TrovaParametriDocumento = dtr1("Agente")
            End If

            If Cosa = "Seriali" Then
                TrovaParametriDocumento = dtr1("Seriali")
            End If

            ' "Listini" leaves the return value at "" and writes globals: an update flag from
            ' Converti10 plus a percentage and a price markup for the purchase list and for sale
            ' lists 1 to 5. Callers read g_AggiornaAcquisto, g_PercentualeRicaricoVendita1 and the
            ' other globals after this call, not the returned string.
            If Cosa = "Listini" Then
                g_AggiornaAcquisto = Converti10(dtr1("AggiornaAcquisto"))
                g_AggiornaVendita1 = Converti10(dtr1("AggiornaVendita1"))
                g_AggiornaVendita2 = Converti10(dtr1("AggiornaVendita2"))
                g_AggiornaVendita3 = Converti10(dtr1("AggiornaVendita3"))
                g_AggiornaVendita4 = Converti10(dtr1("AggiornaVendita4"))
                g_AggiornaVendita5 = Converti10(dtr1("AggiornaVendita5"))

                g_PercentualeRicaricoAcquisto = dtr1("PercentualeRicaricoAcquisto")
                g_PercentualeRicaricoVendita1 = dtr1("PercentualeRicaricoVendita1")
                g_PercentualeRicaricoVendita2 = dtr1("PercentualeRicaricoVendita2")
                g_PercentualeRicaricoVendita3 = dtr1("PercentualeRicaricoVendita3")
                g_PercentualeRicaricoVendita4 = dtr1("PercentualeRicaricoVendita4")
                g_PercentualeRicaricoVendita5 = dtr1("PercentualeRicaricoVendita5")

                g_PrezzoRicaricoAcquisto = dtr1("PrezzoRicaricoAcquisto")
                g_PrezzoRicaricoVendita1 = dtr1("PrezzoRicaricoVendita1")
                g_PrezzoRicaricoVendita2 = dtr1("PrezzoRicaricoVendita2")
                g_PrezzoRicaricoVendita3 = dtr1("PrezzoRicaricoVendita3")
                g_PrezzoRicaricoVendita4 = dtr1("PrezzoRicaricoVendita4")
                g_PrezzoRicaricoVendita5 = dtr1("PrezzoRicaricoVendita5")
            End If

            ' This column is checked for DBNull first, and a null becomes "0". Callers can
            ' therefore compare the result with "0" or "1" without handling an empty string.
            If Cosa = "CreaAutomaticamenteAnagraficaArticolo" Then
                If IsDBNull(dtr1("CreaAutomaticamenteAnagraficaArticolo")) = False Then
                    TrovaParametriDocumento = dtr1("CreaAutomaticamenteAnagraficaArticolo")
                Else
                    TrovaParametriDocumento = "0"
                End If
            End If


            ' Both a DBNull and an empty value end up as "Standard". The DBNull case leaves the
            ' result at "", and the test below then replaces it.
            If Cosa = "SezioneTotaliInStampa" Then
                If IsDBNull(dtr1("SezioneTotaliInStampa")) = False Then
                    TrovaParametriDocumento = dtr1("SezioneTotaliInStampa")
                End If
                If TrovaParametriDocumento = "" Then
                    TrovaParametriDocumento = "Standard"
                End If
            End If


        End If

        ' The reader is closed before returning, so later commands on ConnessioneDB do not start
        ' with this reader still open.
        dtr1.Close()

    End Function

    ''' <summary>
    ''' Returns the Seriale of a TabellaRighe row matching the document index, the document code and
    ''' the article code. The result is "" when no row matches or when Seriale is null. If the
    ''' article appears on several rows of the same document, only the first row the query returns
    ''' is used, and the query has no ORDER BY to fix which one that is.
    ''' </summary>
    Public Function TrovaSerialeArticoloInRigaDocumento(ByVal IndiceDocumentoTMP As Long, ByVal CodiceDocumentoTMP As String, ByVal CodiceArticoloTMP As String) As String

        Dim cmd As New OleDb.OleDbCommand
        Dim Condizione As String
        Dim dtr1 As OleDb.OleDbDataReader

        TrovaSerialeArticoloInRigaDocumento = ""
        Condizione = ""

        ' IndiceDocumentoTMP is a Long, so it is concatenated unquoted. The two codes are text
        ' columns and go between single quotes after ConvertiInStringa.
        Condizione = "Select Seriale FROM TabellaRighe where " & _
                     "IndiceDocumento = " & IndiceDocumentoTMP & _
                     " and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoTMP) & "' and Codice = '" & ConvertiInStringa(CodiceArticoloTMP) & "' "


        cmd.CommandText = Condizione
        cmd.Connection = ConnessioneDB

        dtr1 = cmd.ExecuteReader()
        If dtr1.HasRows Then
            dtr1.Read()
            If IsDBNull(dtr1("Seriale")) = False Then
                TrovaSerialeArticoloInRigaDocumento = dtr1("Seriale")
            End If
        End If

        dtr1.Close()

    End Function

    ''' <summary>
    ''' Scans VPagamenti from row 1 to row 100. An empty column 1 marks the end of the list and
    ''' stops the scan. Column 2 holds the payment code, compared case-insensitively, and column 13
    ''' holds the flag. The scan stops at the first code match even when its flag is not 1. Example:
    ''' VPagamenti(3,2)="rb30" with CodicePagamento "RB30" matches, and VPagamenti(3,13)="1" gives
    ''' True. A missing code gives False.
    ''' </summary>
    Public Function PagamentoImpostaDocumentoComePagato(ByVal CodicePagamento As String) As Boolean

        Dim Ln As Integer

        PagamentoImpostaDocumentoComePagato = False
        For Ln = 1 To 100
            If VPagamenti(Ln, 1) <> "" Then
                If UCase(VPagamenti(Ln, 2)) = UCase(ConvertiInStringa(CodicePagamento)) Then
                    ' Val turns a non-numeric or empty cell into 0, so only a cell reading 1 marks
                    ' the payment as paid.
                    If Val(VPagamenti(Ln, 13)) = 1 Then
                        PagamentoImpostaDocumentoComePagato = True
                    End If
                    Exit For
                End If
            Else
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Uses the same VPagamenti scan as PagamentoImpostaDocumentoComePagato but reads columns 14
    ''' and 15 as two flags. (1,0) gives "Riba", (0,1) gives "Bonifico" and (1,1) gives
    ''' "RibaBonifico". (0,0), any other value, or a code not in the list gives "".
    ''' </summary>
    Public Function TrovaTipoPagamento(ByVal CodicePagamento As String) As String

        Dim Ln As Integer

        TrovaTipoPagamento = ""

        For Ln = 1 To 100
            If VPagamenti(Ln, 1) <> "" Then
                If UCase(VPagamenti(Ln, 2)) = UCase(ConvertiInStringa(CodicePagamento)) Then

                    If Val(VPagamenti(Ln, 14)) = 1 And Val(VPagamenti(Ln, 15)) = 0 Then
                        TrovaTipoPagamento = "Riba"
                    End If
                    If Val(VPagamenti(Ln, 14)) = 0 And Val(VPagamenti(Ln, 15)) = 1 Then
                        TrovaTipoPagamento = "Bonifico"
                    End If
                    If Val(VPagamenti(Ln, 14)) = 1 And Val(VPagamenti(Ln, 15)) = 1 Then
                        TrovaTipoPagamento = "RibaBonifico"
                    End If

                    ' Exiting here keeps a later row with the same code from overriding the first
                    ' match.
                    Exit For
                End If
            Else
                Exit For
            End If
        Next


    End Function

    ''' <summary>
    ''' Looks up a TabellaScadenze row by its Indice. Only EsigibilitaIva is selected, so
    ''' "EsigibilitaIva" is the only CosaTMP that returns data. Any other key, or an index with no
    ''' row, returns "".
    ''' </summary>
    Public Function TrovaDatiScadenzaDaIndice(ByVal Indice As Long, ByVal CosaTMP As String) As String

        Dim cmd As New OleDb.OleDbCommand
        Dim Condizione As String
        Dim dtr1 As OleDb.OleDbDataReader

        TrovaDatiScadenzaDaIndice = ""
        Condizione = ""

        Condizione = "Select EsigibilitaIva FROM TabellaScadenze where " & _
                     "Indice = " & Val(Indice) & " "


        cmd.CommandText = Condizione
        cmd.Connection = ConnessioneDB


        dtr1 = cmd.ExecuteReader()
        If dtr1.HasRows Then
            dtr1.Read()


            If CosaTMP = "EsigibilitaIva" Then
                TrovaDatiScadenzaDaIndice = dtr1("EsigibilitaIva")
            End If

        End If

        dtr1.Close()

    End Function

    ''' <summary>
    ''' Inserts one row into TabellaScadenze and reads its new identity. When Stato is "Saldata", it
    ''' also records an automatic payment for that row and a prima nota movement. The VALUES list is
    ''' built piece by piece and must line up with the 33 columns named in the INSERT. Each If block
    ''' below therefore has to append exactly the values for its column.
    ''' </summary>
    Public Sub CreaNuovaScadenza(ByVal IndiceDocumento As Long, _
                                               ByVal CodiceDocumento As String, _
                                               ByVal NumeroDocumento As Long, _
                                               ByVal Data As Date, _
                                               ByVal IndiceAnagrafica As Long, _
                                               ByVal Anagrafica As String, _
                                               ByVal Descrizione As String, _
                                               ByVal Riferimento As String, _
                                               ByVal RiferimentoDocumentoInterno As String, _
                                               ByVal RiferimentoDocumentoFornitore As String, _
                                               ByVal CodicePagamento As String, _
                                               ByVal Pagamento As String, _
                                               ByVal CodiceBanca As String, _
                                               ByVal Banca As String, _
                                               ByVal Dare As Double, _
                                               ByVal Avere As Double, _
                                               ByVal Residuo As Double, _
                                               ByVal Stato As String, _
                                               ByVal CodiceAgenteTMP As String, _
                                               ByVal AgenteTMP As String, _
                                               ByVal EsigibilitaIvaTMP As String, _
                                               ByVal RegistroIvaTMP As String, _
                                               ByVal IndiceCommessaTMP As Long, _
                                               ByVal CodiceCommessaTMP As String, _
                                               ByVal RiBaPagamentoManuale As Integer, _
                                               ByVal BonificoPagamentoManuale As Integer, _
                                               ByVal BancaFornitoreTMP As String, _
                                               ByVal IBANFornitoreTMP As String)

        Dim cmd1 As New OleDbCommand


        Dim ContoTMP As String
        Dim ModalitaTMP As String
        Dim ImportoTMP As Double

        Dim IndiceScadenza As Long

        g_Comando = "INSERT INTO TabellaScadenze (IndiceDocumentoAssociato, CodiceDocumentoAssociato, NumeroDocumentoAssociato, Data, IndiceAnagrafica, " & _
                                                "Anagrafica, Descrizione255, Riferimento, CodicePagamento, Pagamento, CodiceBanca, Banca, Dare, Avere, ResiduoDaPagare, " & _
                                                "TotaleImportoPagato, Aperta, Saldata, Insoluta, Visibile, Nascosta, RiferimentoDocumentoInterno, RiferimentoDocumentoFornitore, " & _
                                                "CodiceAgente, Agente, EsigibilitaIva, RegistroIva, IndiceCommessa, CodiceCommessa, RiBaPagamentoManuale, BonificoPagamentoManuale, BancaFornitore, IBANFornitore)"

        g_Comando = g_Comando & "VALUES ("

        g_Comando = g_Comando & "" & Val(IndiceDocumento) & ", "
        g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceDocumento) & "', "
        g_Comando = g_Comando & "" & Val(NumeroDocumento) & ", "
        ' DateValue keeps only the date part of Data, so both the deadline and the automatic
        ' payment further down store the date without a time.
        g_Comando = g_Comando & "'" & DateValue(Data) & "', "
        g_Comando = g_Comando & "" & Val(IndiceAnagrafica) & ", "
        g_Comando = g_Comando & "'" & ConvertiInStringa(Anagrafica) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(Descrizione) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(Riferimento) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(CodicePagamento) & "', "  'CodicePagamento
        g_Comando = g_Comando & "'" & ConvertiInStringa(Pagamento) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceBanca) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(Banca) & "', "

        ' Zero amounts are stored as null rather than 0. Str always writes a "." decimal separator
        ' whatever the culture, so 12.5 is written as " 12.5", which SQL accepts as a number.
        If ConvertiInNumero(Dare) = 0 Then
            g_Comando = g_Comando & "null" & ", "
        Else
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(Dare)) & ", "
        End If
        If ConvertiInNumero(Avere) = 0 Then
            g_Comando = g_Comando & "null" & ", "
        Else
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(Avere)) & ", "
        End If
        If ConvertiInNumero(Residuo) = 0 Then
            g_Comando = g_Comando & "null" & ", "
        Else
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(Residuo)) & ", "
        End If
        ' This fills TotaleImportoPagato. When nothing is left to pay, the paid total is the
        ' non-zero amount; otherwise it is null. Example: Dare=0, Avere=150, Residuo=0 writes 150;
        ' Residuo=150 writes null.
        If ConvertiInNumero(Residuo) = 0 Then
            If ConvertiInNumero(Avere) <> 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Avere)) & ", "
            End If
            If ConvertiInNumero(Dare) <> 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Dare)) & ", "
            End If
            If ConvertiInNumero(Dare) = 0 And ConvertiInNumero(Avere) = 0 Then
                g_Comando = g_Comando & "null" & ", "
            End If
        Else
            g_Comando = g_Comando & "null" & ", "
        End If
        ' These three blocks supply the Aperta, Saldata and Insoluta flags as 1/0 values. The
        ' statement lines up with the column list only when Stato is exactly "Aperta", "Saldata"
        ' or "Insoluta".
        If Stato = "Aperta" Then
            g_Comando = g_Comando & "1" & ", "
            g_Comando = g_Comando & "0" & ", "
            g_Comando = g_Comando & "0" & ", "
        End If
        If Stato = "Saldata" Then
            g_Comando = g_Comando & "0" & ", "
            g_Comando = g_Comando & "1" & ", "
            g_Comando = g_Comando & "0" & ", "
        End If
        If Stato = "Insoluta" Then
            g_Comando = g_Comando & "0" & ", "
            g_Comando = g_Comando & "0" & ", "
            g_Comando = g_Comando & "1" & ", "
        End If


        ' Each new deadline is written with Visibile=1 and Nascosta=0, whatever the arguments.
        g_Comando = g_Comando & "" & 1 & ", "
        g_Comando = g_Comando & "" & 0 & ", "

        g_Comando = g_Comando & "'" & ConvertiInStringa(RiferimentoDocumentoInterno) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(RiferimentoDocumentoFornitore) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceAgenteTMP) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(AgenteTMP) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(EsigibilitaIvaTMP) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(RegistroIvaTMP) & "', "

        ' A commessa index of 0 or less stores a null IndiceCommessa and an empty CodiceCommessa,
        ' so the code is ignored without a valid index.
        If Val(IndiceCommessaTMP) > 0 Then
            g_Comando = g_Comando & "" & Val(IndiceCommessaTMP) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceCommessaTMP) & "', "
        Else
            g_Comando = g_Comando & "Null, "
            g_Comando = g_Comando & "'', "
        End If

        ' The manual RiBa and bonifico flags are Integers and are written unquoted, as they are
        ' received.
        g_Comando = g_Comando & "" & RiBaPagamentoManuale & ", "
        g_Comando = g_Comando & "" & BonificoPagamentoManuale & ", "
        g_Comando = g_Comando & "'" & ConvertiInStringa(BancaFornitoreTMP) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(IBANFornitoreTMP) & "' "

        g_Comando = g_Comando & ")"


        cmd1.CommandText = g_Comando
        cmd1.Connection = ConnessioneDB
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()

        ' @@IDENTITY returns the last identity generated on this connection. It must run right
        ' after the INSERT above on the same ConnessioneDB, with no other insert in between.
        ' IndiceScadenza stays 0 if nothing is read.
        g_Comando = "Select @@IDENTITY AS Indice"
        cmd1.CommandText = g_Comando
        cmd1.Connection = ConnessioneDB
        Dim dtr1 As OleDbDataReader
        dtr1 = cmd1.ExecuteReader()
        If dtr1.HasRows Then
            dtr1.Read()
            IndiceScadenza = dtr1("Indice")
        End If
        dtr1.Close()

        'Inserimento del Pagamento Automatico immesso
        If Stato = "Saldata" Then
            ' The automatic payment for a settled deadline takes Dare when it is non-zero,
            ' otherwise Avere, and 0 when both are zero. It is marked TipoRecord 'Automatico',
            ' which EsistenzaMovimentiAssociatiScadenze does not count, because that function
            ' looks only for 'Manuale'.
            g_Comando = "INSERT INTO TabellaPagamentiScadenza (IndiceAssociatoScadenza, DataPagamento, DescrizionePagamento, ImportoPagamento, " & _
                                                    "RecordTemporaneo, RecordDaCancellare, TipoRecord, EsigibilitaIva)"

            g_Comando = g_Comando & "VALUES ("

            g_Comando = g_Comando & "" & IndiceScadenza & ", "
            g_Comando = g_Comando & "'" & DateValue(Data) & "', "
            g_Comando = g_Comando & "'Pagamento Automatico', "
            If ConvertiInNumero(Dare) <> 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Dare)) & ","
            End If
            If ConvertiInNumero(Avere) <> 0 Then
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(Avere)) & ","
            End If
            If ConvertiInNumero(Dare) = 0 And ConvertiInNumero(Avere) = 0 Then
                g_Comando = g_Comando & "0" & ","
            End If
            g_Comando = g_Comando & "0" & ","
            g_Comando = g_Comando & "0" & ","
            g_Comando = g_Comando & "'Automatico'" & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(EsigibilitaIvaTMP) & "' "

            g_Comando = g_Comando & ")"


            cmd1.CommandText = g_Comando
            cmd1.Connection = ConnessioneDB

            cmd1.ExecuteNonQuery()
            cmd1.Dispose()
        End If

        If Stato = "Saldata" Then
            ' CancellaMovimentiInPrimaNota is called with the new deadline index before the
            ' movement is inserted below.
            CancellaMovimentiInPrimaNota(IndiceScadenza, 0)

            ' A positive Dare becomes an Uscite movement for the Dare amount. Any other case
            ' becomes Entrate for Avere. Example: Dare=200, Avere=0 gives Uscite 200; Dare=0,
            ' Avere=80 gives Entrate 80.
            If ConvertiInNumero(Dare) > 0 Then
                ModalitaTMP = "Uscite"
                ImportoTMP = Dare
            Else
                ModalitaTMP = "Entrate"
                ImportoTMP = Avere
            End If

            ' The account comes from the company's own bank code first. The account of the payment
            ' code is used only when the bank lookup returns "".
            ContoTMP = TrovaDatiBancaPropriaDaCodice(CodiceBanca, "Conto")
            If ContoTMP = "" Then
                ContoTMP = TrovaDatiPagamentoDaCodice(CodicePagamento, "Conto")
            End If

            ' Descrizione goes through ConvertiInNumero and Int before it is passed as the last
            ' argument, so that argument is always a whole number. NumeroRateDocumento is
            ' evaluated for the owning document at the time of this call.
            InserisciMovimentoInPrimaNota(0, Val(IndiceScadenza), DateValue(Data), ContoTMP, Riferimento, CodicePagamento, Anagrafica, ConvertiInNumero(ImportoTMP), ModalitaTMP, NumeroRateDocumento(IndiceDocumento), Int(ConvertiInNumero(Descrizione)))

        End If

    End Sub

    ''' <summary>
    ''' Returns True when any deadline of the document has at least one payment whose TipoRecord is
    ''' 'Manuale'. Automatic payments created by CreaNuovaScadenza do not count, so a settled
    ''' deadline with only its automatic payment still gives False.
    ''' </summary>
    Public Function EsistenzaMovimentiAssociatiScadenze(ByVal IndiceDocumento As Long) As Boolean

        Dim cmd As New OleDb.OleDbCommand
        Dim cmd1 As New OleDb.OleDbCommand
        Dim dtr As OleDbDataReader
        Dim Query As String
        Dim Condizione As String
        Dim Risultato As Boolean

        Risultato = False


        ' The INNER JOIN drops deadlines with no payments, so a document with no recorded payments
        ' always yields no rows and False.
        g_Comando = "Select TabellaScadenze.Indice from TabellaScadenze INNER JOIN TabellaPagamentiScadenza ON TabellaPagamentiScadenza.IndiceAssociatoScadenza = TabellaScadenze.Indice  " & _
                      " where TabellaScadenze.IndiceDocumentoAssociato = " & Val(IndiceDocumento) & " and TabellaPagamentiScadenza.TipoRecord = 'Manuale' "
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        dtr = cmd.ExecuteReader()
        If dtr.HasRows Then
            Risultato = True
        End If
        dtr.Close()

        Return Risultato

    End Function

    ''' <summary>
    ''' Returns True when any TabellaRighe row of any document has exactly this Seriale. No document
    ''' or article filter is applied, so the check spans the whole table.
    ''' </summary>
    Public Function EsistenzaSerialeInDocumenti(ByVal SerialeTMP As String) As Boolean

        Dim cmd As New OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        Dim Condizione As String

        EsistenzaSerialeInDocumenti = False

        g_Comando = "Select Indice from TabellaRighe where Seriale = '" & ConvertiInStringa(SerialeTMP) & "'"
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        dtr = cmd.ExecuteReader()
        If dtr.HasRows Then
            EsistenzaSerialeInDocumenti = True
        End If
        dtr.Close()

    End Function

End Module
