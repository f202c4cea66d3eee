' Sets up and looks up the records that counter sales rely on, picks which copy of the Comuni
' archive to use, and reads a file's size. Each database routine runs on the shared open
' connection ConnessioneDB and builds its SQL in the shared string g_Comando, so no other code may
' rewrite g_Comando while one of these routines is building a command. The two seeding routines
' look for their fixed code first and insert only when it is missing, so calling them at every
' start leaves a single record. The other routines read or reset the VenditaAlBanco flag in
' TabellaParametriDocumenti, or work on files without touching the database.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Math
Imports System.Text.Encoding
Imports System.Security.Cryptography
Imports System.IO

Partial Module FunzioniGenerali


    ''' <summary>
    ''' Ensures a catch-all customer with code CLIGEN exists, using the same check-then-insert
    ''' pattern as the generic article below.
    ''' </summary>
    Public Sub AggiungiClienteGenerico()

        Dim Esiste As Boolean
        Dim Comando As OleDbCommand = New OleDbCommand
        Dim ComandoSQL As OleDbCommand = New OleDbCommand
        Dim MyReaderANAGRAFICA As OleDbDataReader

        Esiste = False

        Dim ComandoRicerca As String = "Select Indice FROM TabellaAnagrafiche where Codice = 'CLIGEN' "

        Comando.CommandText = ComandoRicerca
        Comando.Connection = ConnessioneDB
        ' Only the presence of a row matters, so HasRows is read and the reader is closed before
        ' the insert runs on the same connection.
        MyReaderANAGRAFICA = Comando.ExecuteReader
        If MyReaderANAGRAFICA.HasRows Then

            Esiste = True
        End If
        MyReaderANAGRAFICA.Close()

        If Esiste = False Then

            ' Values are matched to the column list by position, so adding or moving a column
            ' means adding or moving the value at the same position below. The record is flagged
            ' Attiva and Cliente but not Fornitore or Vettore, with only code, company name and
            ' note filled in. The first email and website are marked as default, Maschio is 1, and
            ' DataNascita and ImportoFido are left null.
            g_Comando = "INSERT INTO TabellaAnagrafiche (Attiva, Cliente, Fornitore, Vettore, Codice, RagioneSociale, Cognome, Nome, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, NumeroIscrizioneAlbo, NumeroRea, Stato, DataNascita, LuogoNascita, StatoNascita, RiferimentoPersona, TelefonoCasa, TelefonoUfficio, CellularePrivato, CellulareUfficio, Fax, Email1, PredefinitoEmail1, Email2, PredefinitoEmail2, SitoWeb1, PredefinitoSitoWeb1, SitoWeb2, PredefinitoSitoWeb2, [Note], Maschio, Femmina, ImmagineAnagrafica, Campo1, Campo2, Campo3, Campo4, Campo5, Campo6, Campo7, Campo8, Campo9, Banca, Agenzia, Iban, Bic, NoteBanca, CodiceBancaAssociata, CodicePagamento, Pagamento, Listino, Sconto1, Sconto2, CodiceIva, CodiceAgente, Agente, OrdinamentoNumerico, ImportoFido, NoteFido, BloccaSuperamentoFido, BloccaSuperamentoFidoSoloSeAmministratore ) "
            g_Comando += "VALUES ("
            g_Comando += "1, "
            g_Comando += "1, "
            g_Comando += "0, "
            g_Comando += "0, "
            g_Comando += "'CLIGEN', "
            g_Comando += "'CLIENTE GENERICO', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "NULL, "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "1, "
            g_Comando += "'', "
            g_Comando += "0, "
            g_Comando += "'', "
            g_Comando += "1, "
            g_Comando += "'', "
            g_Comando += "0, "
            g_Comando += "'Anagrafica generata automaticamente', "
            g_Comando += "1, "
            g_Comando += "0, "
            g_Comando += "0, "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "0, "
            g_Comando += "0, "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "'', "
            g_Comando += "0, "
            g_Comando += "null, "
            g_Comando += "'', "
            g_Comando += "0, "
            g_Comando += "0 "
            g_Comando += ") "

            ComandoSQL.CommandText = g_Comando
            ComandoSQL.Connection = ConnessioneDB
            ComandoSQL.ExecuteNonQuery()
            ComandoSQL.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Ensures the generic article ARTGEN exists. When it is missing, the article, its counter
    ''' button and its warehouse link are inserted together. When it already exists, none of the
    ''' three inserts runs, so a missing button or link is not recreated by this routine.
    ''' </summary>
    Public Sub AggiungiArticoloGenericoPerBanco()

        Dim Esiste As Boolean
        Dim Comando As OleDbCommand = New OleDbCommand
        Dim ComandoSQL As OleDbCommand = New OleDbCommand
        Dim ComandoSQLTabellaPulsanti As OleDbCommand = New OleDbCommand
        Dim MyReaderARTICOLI As OleDbDataReader

        Esiste = False

        Dim ComandoRicerca As String = "Select Indice FROM TabellaArticoli where Codice = 'ARTGEN' "

        Comando.CommandText = ComandoRicerca
        Comando.Connection = ConnessioneDB
        MyReaderARTICOLI = Comando.ExecuteReader
        If MyReaderARTICOLI.HasRows Then

            Esiste = True
        End If
        MyReaderARTICOLI.Close()

        If Esiste = False Then

            ' Values follow the column list by position. CodiceIva is stored as the text '22' and
            ' ValoreIva as the number 22. Every PredefinitoX flag is 1 and every PredefinitoXIvato
            ' flag is 0.
            g_Comando = "INSERT INTO TabellaArticoli (Codice, Descrizione, UM, CodiceIva, ValoreIva, [Note], PrezzoAcquisto, PrezzoVendita1, PrezzoVendita2, PrezzoVendita3, PrezzoVendita4, PrezzoVendita5, Campo1, Campo2, Campo3, Campo4, RicaricoVendita1, RicaricoVendita2, RicaricoVendita3, RicaricoVendita4, RicaricoVendita5, Sconto1Acquisto, Sconto2Acquisto, Sconto1Vendita1, Sconto1Vendita2, Sconto1Vendita3, Sconto1Vendita4, Sconto1Vendita5, Sconto2Vendita1, Sconto2Vendita2, Sconto2Vendita3, Sconto2Vendita4, Sconto2Vendita5, ArticoloAttivo, NonMovimentaMagazzino, PrezzoAcquistoIvaInclusa, PrezzoVendita1IvaInclusa, PrezzoVendita2IvaInclusa, PrezzoVendita3IvaInclusa, PrezzoVendita4IvaInclusa, PrezzoVendita5IvaInclusa, Tipologia, PredefinitoAcquisto, PredefinitoAcquistoIvato, PredefinitoVendita1, PredefinitoVendita1Ivato, PredefinitoVendita2, PredefinitoVendita2Ivato, PredefinitoVendita3, PredefinitoVendita3Ivato, PredefinitoVendita4, PredefinitoVendita4Ivato, PredefinitoVendita5, PredefinitoVendita5Ivato, Descrizione255, AggiornaSoloPrezzoFornitore, InTuttiIMagazzini)"
            g_Comando += "VALUES ("
            g_Comando += "'ARTGEN',"
            g_Comando += "'Articolo Generico',"
            g_Comando += "'nr',"
            g_Comando += "'22',"
            g_Comando += "22,"
            g_Comando += "'',"
            g_Comando += "null, "
            ' PrezzoVendita1 is 8.20 before VAT. The matching VAT-inclusive price,
            ' PrezzoVendita1IvaInclusa, is set to 10 further down: 8.20 × 1.22 = 10.004, which
            ' rounds to 10.00.
            g_Comando += "8.20, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "'',"
            g_Comando += "'',"
            g_Comando += "'',"
            g_Comando += "'',"
            g_Comando += "0,"
            g_Comando += "0,"
            g_Comando += "0,"
            g_Comando += "0,"
            g_Comando += "0,"
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            g_Comando += "null, "
            ' ArticoloAttivo and NonMovimentaMagazzino are both 1, so the article is active and
            ' flagged not to move stock.
            g_Comando += "1, "
            g_Comando += "1, "
            g_Comando += "Null, "
            g_Comando += "10, "
            g_Comando += "Null, "
            g_Comando += "Null, "
            g_Comando += "Null, "
            g_Comando += "Null, "
            g_Comando += "'Articolo',"
            g_Comando += "1, "
            g_Comando += "0, "
            g_Comando += "1, "
            g_Comando += "0, "
            g_Comando += "1, "
            g_Comando += "0, "
            g_Comando += "1, "
            g_Comando += "0, "
            g_Comando += "1, "
            g_Comando += "0, "
            g_Comando += "1, "
            g_Comando += "0, "
            g_Comando += "'Articolo Generico',"
            g_Comando += "1, "
            g_Comando += "1 "
            g_Comando += ")"
            ComandoSQL.CommandText = g_Comando
            ComandoSQL.Connection = ConnessioneDB
            ComandoSQL.ExecuteNonQuery()
            ComandoSQL.Dispose()


            ' Binds counter button number 1 to ARTGEN so the generic article is available on the
            ' counter screen.
            g_Comando = "INSERT INTO TabellaPulsantiBanco (NumeroPulsante, Codice) "
            g_Comando += "VALUES ("
            g_Comando += "1, "
            g_Comando += "'ARTGEN' "
            g_Comando += ")"
            ComandoSQLTabellaPulsanti.CommandText = g_Comando
            ComandoSQLTabellaPulsanti.Connection = ConnessioneDB
            ComandoSQLTabellaPulsanti.ExecuteNonQuery()
            ComandoSQLTabellaPulsanti.Dispose()

            ' Links ARTGEN to warehouse code '01' as active. InTuttiIMagazzini is also set to 1 on
            ' the article itself.
            g_Comando = "INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Attivo) "
            g_Comando += "VALUES ("
            g_Comando += "'ARTGEN', "
            g_Comando += "'01', "
            g_Comando += "1 "
            g_Comando += ")"
            ComandoSQLTabellaPulsanti.CommandText = g_Comando
            ComandoSQLTabellaPulsanti.Connection = ConnessioneDB
            ComandoSQLTabellaPulsanti.ExecuteNonQuery()
            ComandoSQLTabellaPulsanti.Dispose()

        End If

    End Sub

    Public Sub ValorizzaCampoOrdinamentoDocumenti()

        Dim ComandoCodiciDocumentoGlobali As OleDbCommand = New OleDbCommand
        Dim ComandoSQL As OleDbCommand = New OleDbCommand

    End Sub

    ''' <summary>
    ''' Returns the CodiceDocumentoAssociato of the first row with VenditaAlBanco = 1, or an empty
    ''' string when no row is flagged. There is no ORDER BY, so when several rows are flagged, the
    ''' row returned depends on the provider's order. The routine below is the one that leaves at
    ''' most one code flagged.
    ''' </summary>
    Public Function TrovaCodiceDocumentoVenditaAlBanco() As String
        'LEGGE IL CODICE DEL DOCUMENTO ASSOCIATO ALLA VENDITA AL BANCO

        Dim Comando As OleDbCommand = New OleDbCommand
        Dim MyReaderACBCodiceDocumento As OleDbDataReader
        Dim CodiceDocumentoVenditaAlBanco As String = ""

        g_Comando = "Select CodiceDocumentoAssociato FROM TabellaParametriDocumenti where VenditaAlBanco = 1 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        MyReaderACBCodiceDocumento = Comando.ExecuteReader
        If MyReaderACBCodiceDocumento.HasRows = True Then
            MyReaderACBCodiceDocumento.Read()
            ' CStr on a DBNull field raises an error, so a flagged row is expected to have a
            ' non-null code.
            CodiceDocumentoVenditaAlBanco = CStr(MyReaderACBCodiceDocumento("CodiceDocumentoAssociato"))
        End If
        MyReaderACBCodiceDocumento.Close()
        Return CodiceDocumentoVenditaAlBanco
    End Function

    ''' <summary>
    ''' This routine only clears flags; it never sets VenditaAlBanco on the kept code, so the caller
    ''' must set it separately. Rows whose CodiceDocumentoAssociato is null are not matched by
    ''' &lt;&gt; under SQL null rules, so their flag stays as it is.
    ''' </summary>
    Public Sub CancellaAssociazioneDocumentiVenditaAlBanco(ByVal CodiceDocumentoAlQualeNonCancellareAssociazione As String)
        'CANCELLA L'ASSOCIAZIONE TRA I DOCUMENTI E VENDITA AL BANCO PER TUTTI I DOCUMENTI TRANNE CodiceDocumentoAssociato = CodiceDocumentoAlQualeNonCancellareAssociazione

        Dim ComandoSQL As OleDbCommand = New OleDbCommand
        g_Comando = "UPDATE TabellaParametriDocumenti SET "
        g_Comando += "VenditaAlBanco = 0 "
        g_Comando = g_Comando & "WHERE CodiceDocumentoAssociato <> '" & ConvertiInStringa(CodiceDocumentoAlQualeNonCancellareAssociazione) & "' "

        ComandoSQL.CommandText = g_Comando
        ComandoSQL.Connection = ConnessioneDB
        ComandoSQL.ExecuteNonQuery()
        ComandoSQL.Dispose()
    End Sub


    ''' <summary>
    ''' With On Error Resume Next, a failed Dir or CopyFile is skipped and the routine goes on to
    ''' the path selection at the end.
    ''' </summary>
    Public Sub SelezionaPercorsoArchivioComuni(ByVal ChiChiama As String)
        On Error Resume Next


        'DOPO AVER IMPOSTATO NELL'ANAGRAFICA NUOVA STRUTTURA MULTIAZIENDA IL DATABASE COMUNI VIENE SEMPRE TRATTATO COME SHARED


        If ChiChiama = "CreazioneDatabase" Then
            ' On database creation the old archive always overwrites the shared copy, because the
            ' overwrite argument is True.
            My.Computer.FileSystem.CopyFile(g_PercorsoArchivioComuniOLD, g_PercorsoArchivioComuniASShared, True)
        Else
            ' In every other case, the old archive is copied only when it exists and the shared
            ' copy does not, so an existing shared copy is never replaced. VB's And evaluates both
            ' Dir calls.
            If Dir(g_PercorsoArchivioComuniOLD, FileAttribute.Normal) <> "" And Dir(g_PercorsoArchivioComuniASShared, FileAttribute.Normal) = "" Then
                My.Computer.FileSystem.CopyFile(g_PercorsoArchivioComuniOLD, g_PercorsoArchivioComuniASShared, True)
            End If
        End If

        ' Dir returns an empty string when the file is not found. If the shared copy is still
        ' missing, for example because the copy above failed, the global path falls back to the
        ' old archive even if that file is also absent.
        If Dir(g_PercorsoArchivioComuniASShared, FileAttribute.Normal) = "" Then
            g_PercorsoArchivioComuni = g_PercorsoArchivioComuniOLD
        Else
            g_PercorsoArchivioComuni = g_PercorsoArchivioComuniASShared
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Returns the length in bytes of the file named File inside Cartella, or 0 when no name
    ''' matches. Errors, such as a missing folder, are swallowed by On Error Resume Next, and the
    ''' function returns whatever value was set before the error, 0 if none.
    ''' </summary>
    Public Function DimensioneFile(ByVal Cartella As String, ByVal File As String) As Double
        On Error Resume Next

        Dim Info As New IO.DirectoryInfo(Cartella)
        Dim FileTemporaneo As IO.FileInfo
        'ciclo tutti i file presenti nella cartella
        For Each FileTemporaneo In Info.GetFiles
            ' Names are compared with =, so case sensitivity follows the module's Option Compare
            ' setting. The loop does not stop at a match, so if several names match, the last one
            ' found sets the result.
            If FileTemporaneo.Name = File Then
                DimensioneFile = FileTemporaneo.Length
            End If
        Next
        Exit Function

        On Error GoTo 0
    End Function


End Module
