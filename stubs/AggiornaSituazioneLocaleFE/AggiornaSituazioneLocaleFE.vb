' Stand-in for AggiornaSituazioneLocaleFE.exe, the vendor's helper that the program starts from its own
' folder with the argument 1 (EseguiAggiornamentoFESuDBLocale, FunzioniGenerali.ProgressiviECredenzialiFE.vb: at the start
' and after each send) to bring the local e-invoice situation up to date. It reads the account from
' FE-Sollerix.ini [Parametri] (CodiceCliente2CSolution, PasswordCifrata2CSolution), asks the hub
' stand-in (stubs/Hub, FE_HUB_URL) for the sent invoices (GetElectronicInvoices) and the received
' ones (GetFattureParam), writes them into DBFE.mdb (TabellaFEInviate, TabellaFERicevute; the file
' and its tables are made by the program, CreaDBFESollerix), lists the newly received ones among the
' notices (TabellaRisultati) and sets [Parametri] StatoAggiornamento to Eseguito, which the main
' window's TimerNotificheFE waits for ("Errore" when the update failed). The database files are
' opened through the database stand-in (stubs/OleDb) as the program opens them.

Module Programma

    Function Main() As Integer
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf LibreriaAccanto
        Return Aggiorna()
    End Function

    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Function Aggiorna() As Integer
        Dim Codice As String = LeggiIni("Parametri", "CodiceCliente2CSolution")
        Dim Pwd As String = LeggiIni("Parametri", "PasswordCifrata2CSolution")
        Try
            If Not File.Exists(Path.Combine(CartellaCondivisa(), "DBFE.mdb")) Then Throw New Exception("DBFE.mdb non trovato in " & CartellaCondivisa())
            Dim Inviate As XElement = ChiamaHub("/solutiondoc_hub.asmx", "GetElectronicInvoices",
                New XElement(Ns + "auth", Credenziali("CustomerCode", Codice, "Password", Pwd)),
                New XElement(Ns + "filter", New XElement(Ns + "DateStart", ""), New XElement(Ns + "DateEnd", ""), New XElement(Ns + "DataFullInvoices", "true")))
            If Valore(Inviate, "ResultMessage") <> "" Then Throw New Exception(Valore(Inviate, "ResultMessage"))
            Dim Ricevute As XElement = ChiamaHub("/FatturaPassivaPA.svc", "GetFattureParam", Credenziali("codiceCliente", Codice, "password", Pwd),
                New XElement(Ns + "codiceIpa", ""), New XElement(Ns + "request", New XElement(Ns + "DataInizio", ""), New XElement(Ns + "DataFine", "")))

            Using Db As New OleDbConnection(StringaConnessione("DBFE.mdb"))
                Db.Open()
                For Each Fattura In Inviate.Descendants(Ns + "ElectronicInvoice")
                    Dim Xml As XElement = Documento(Fattura)
                    Dim Cessionario As XElement = Parte(Xml, "CessionarioCommittente")
                    Dim Generali As XElement = Parte(Xml, "DatiGeneraliDocumento")
                    Salva(Db, "TabellaFEInviate", "Id2CSol", New Dictionary(Of String, Object) From {
                        {"CodiceUtente2C", Codice}, {"Id2CSol", Valore(Fattura, "Id")}, {"IdSdi", Valore(Fattura, "IdSdi")}, {"DataSdi", Data(Valore(Fattura, "DateSend"))},
                        {"Esito", Valore(Fattura, "State")}, {"MessaggioEsito", Valore(Fattura, "StateMessage")}, {"NomeFileOriginaleFatturaPA", Valore(Fattura, "FileName")},
                        {"ProgressivoInvio", Valore(Xml, "ProgressivoInvio")}, {"FormatoTrasmissione", Valore(Xml, "FormatoTrasmissione")},
                        {"PartitaIva", Valore(Parte(Xml, "CedentePrestatore"), "IdCodice")}, {"TipoDocumento", Valore(Generali, "TipoDocumento")},
                        {"NumeroDocumento", Valore(Generali, "Numero")}, {"DataDocumento", Data(Valore(Generali, "Data"))},
                        {"CodiceFiscaleDestinatario", If(Valore(Cessionario, "CodiceFiscale") <> "", Valore(Cessionario, "CodiceFiscale"), Valore(Cessionario, "IdCodice"))},
                        {"AnagraficaDestinatario", Nominativo(Cessionario)}, {"DataAggiornamentoRecord", Date.Now}})
                Next

                Dim Nuove As New List(Of String)
                For Each Fattura In Ricevute.Elements()
                    Dim Xml As XElement = Documento(Fattura)
                    Dim Cedente As XElement = Parte(Xml, "CedentePrestatore")
                    Dim Generali As XElement = Parte(Xml, "DatiGeneraliDocumento")
                    If Salva(Db, "TabellaFERicevute", "IdSdi", New Dictionary(Of String, Object) From {
                        {"CodiceUtente2C", Codice}, {"IdSdi", Valore(Fattura, "IdentificativoSdi")}, {"DataSdi", Data(Valore(Fattura, "DataRicezione"))},
                        {"NomeFile", Valore(Fattura, "NomeFile")}, {"Stato", "Ricevuta"}, {"Formato", If(Xml Is Nothing, "", CStr(Xml.Attribute("versione")))},
                        {"CodiceUfficio", Valore(Xml, "CodiceDestinatario")}, {"PartitaIva", Valore(Cedente, "IdCodice")}, {"RagioneSociale", Nominativo(Cedente)},
                        {"CodiceFiscaleMittente", Valore(Cedente, "CodiceFiscale")}, {"TipoDocumento", Valore(Generali, "TipoDocumento")},
                        {"NumeroDocumento", Valore(Generali, "Numero")}, {"DataDocumento", Data(Valore(Generali, "Data"))}}) Then
                        Nuove.Add(Trim(Nominativo(Cedente) & " " & Valore(Fattura, "NomeFile")))
                    End If
                Next

                ' The notices of this update replace those of the previous one.
                Dim Cancella As New OleDbCommand("DELETE FROM TabellaRisultati WHERE CodiceUtente2C = ?", Db)
                Cancella.Parameters.AddWithValue("?", Codice)
                Cancella.ExecuteNonQuery()
                If Nuove.Count > 0 Then Nuove.Insert(0, "Nuove fatture elettroniche ...")
                For Each Notifica In Nuove
                    Dim Inserisci As New OleDbCommand("INSERT INTO TabellaRisultati (CodiceUtente2C, Descrizione) VALUES (?, ?)", Db)
                    Inserisci.Parameters.AddWithValue("?", Codice)
                    Inserisci.Parameters.AddWithValue("?", Notifica)
                    Inserisci.ExecuteNonQuery()
                Next
            End Using
            ScriviIni("Parametri", "StatoAggiornamento", "Eseguito")
            Return 0
        Catch ex As Exception
            Console.WriteLine("Aggiornamento non riuscito: " & ex.Message)
            ScriviIni("Parametri", "StatoAggiornamento", "Errore")
            Return 1
        End Try
    End Function

End Module
