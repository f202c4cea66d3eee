' Opens online purchase pages and decides whether the product licence is active. The purchase subs
' build a URL from the activation code returned by TrovaCodiceAttivazioneArchivio, then open it
' with the executable path from ChromeInstallato or, failing that, with the system's default
' handler. VerificaLicenza sets the shared flags g_Attivato and g_LicenzaEsistenteScaduta from
' dates given by the caller or stored in row Indice = 1 of TabellaConfigurazioni, which it reads
' through TrovaDataScadenzaLicenzaSuDB. For local databases it then checks the stored check code.
' ConnessioneDB must already be open, because ExecuteReader needs an open connection.
Imports System.Data.OleDb
Imports Sollerix.FatturaOrdinaria
Imports Sollerix.CreaXmlFattura
Imports Sollerix.RaccoltaDati
Imports Sollerix.StampaFattura
Imports Sollerix.FirmaElettronica
Imports Sollerix.InvioSDI
Imports Sollerix.CreazioneZip
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports Sollerix.Riconciliazione
Imports Sollerix.PosizioneFiscale
Imports Sollerix.DichiarazioniDatabase

Partial Module FunzioniGenerali
    ''' <summary>
    ''' Late-bound COM shell object, created when the module is first used.
    ''' </summary>
    Private shObj As Object = CreateObject("Shell.Application")

    Public Sub AcquistaLicenzaNEW()
        Dim Chiave As String = TrovaCodiceAttivazioneArchivio()

        ' An empty result from ChromeInstallato means no executable path is known. The URL then
        ' goes straight to Process.Start, which opens it with the default handler.
        If ChromeInstallato() <> "" Then
            If Chiave <> "" Then
                Process.Start(ChromeInstallato(), "https://www.negozio.example/acquisto/index/attivazione/" & Chiave & "/cod/Sollerix")
            Else
                Process.Start(ChromeInstallato(), "https://www.negozio.example/acquisto")
            End If
        Else
            If Chiave <> "" Then
                Process.Start("https://www.negozio.example/acquisto/index/attivazione/" & Chiave & "/cod/Sollerix")
            Else
                Process.Start("https://www.negozio.example/acquisto")
            End If
        End If

    End Sub

    Public Sub AcquistaPacchettiFE()
        Dim Chiave As String = TrovaCodiceAttivazioneArchivio()

        ' The key is appended even when it is empty, so the URL always has the attivazione
        ' segment.
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), "https://www.negozio.example/acquisto/index/attivazione/" & Chiave & "/cod/FE500")
        Else
            Process.Start("https://www.negozio.example/acquisto/index/attivazione/" & Chiave & "/cod/FE500")
        End If
    End Sub

    Public Function TrovaDataScadenzaLicenzaSuDB() As String
        ' Errors in the query or the read are skipped, so a missing row, a null value or a failed
        ' query leaves the empty string as the result. Callers therefore test the result with
        ' IsDate.
        On Error Resume Next

        Dim CommTemp As New OleDb.OleDbCommand
        Dim StrSqlDelete As String
        Dim DataOggi As String = ""
        Dim ReadTemp As OleDbDataReader

        StrSqlDelete = "Select DataScadenzaCodiceDiRimozionePubblicita FROM TabellaConfigurazioni where Indice = 1 "

        CommTemp.CommandText = StrSqlDelete
        CommTemp.Connection = ConnessioneDB

        ReadTemp = CommTemp.ExecuteReader
        If ReadTemp.HasRows = True Then
            ReadTemp.Read()
            If Not IsDBNull(ReadTemp("DataScadenzaCodiceDiRimozionePubblicita")) Then DataOggi = ReadTemp("DataScadenzaCodiceDiRimozionePubblicita")
        End If
        ReadTemp.Close()

        On Error GoTo 0

        Return DataOggi

    End Function

    Public Sub VerificaLicenza(Tipo As String, DataUltimoAcquistoTMP As String, DataPenultimoAcquistoTMP As String)
        Dim DataOggi As String = Nothing
        Dim DataScadenzaSuDB As String = Nothing
        Dim Comm As OleDbCommand

        ' Both flags are cleared first, so any early Exit Sub leaves the licence inactive and not
        ' marked as expired.
        g_Attivato = False
        g_LicenzaEsistenteScaduta = False

        DataOggi = TrovaDataOdiernaSuDB()
        DataScadenzaSuDB = TrovaDataScadenzaLicenzaSuDB()

        ' The document count is refreshed on every call, whatever Tipo is.
        g_NumeroDocumentiCreatiTMP = NumeroDocumenti("Tutti", 0)

        Select Case Tipo
            Case "InserimentoCodice"
                Dim DataUltimoAcquisto As Date
                Dim DataPenultimoAcquisto As Date

                ' A last-purchase value that is not a date ends the call here, so the check-code
                ' block below is never reached.
                If IsDateCris(DataUltimoAcquistoTMP) = False Then
                    Exit Sub
                Else
                    If IsDateCris(DataUltimoAcquistoTMP) Then DataUltimoAcquisto = DateValue(DataUltimoAcquistoTMP)
                    If IsDateCris(DataPenultimoAcquistoTMP) Then DataPenultimoAcquisto = DateValue(DataPenultimoAcquistoTMP)

                    If IsDate(DataUltimoAcquisto) And IsDate(DataPenultimoAcquistoTMP) = False Then
                        ' The flag is set when the last-purchase date plus one year is on or after
                        ' the date reported by the database.
                        If (DateAdd(DateInterval.Year, 1, DataUltimoAcquisto) >= DataOggi) Then
                            g_Attivato = True
                        End If
                    End If

                    If IsDate(DataUltimoAcquisto) And IsDate(DataPenultimoAcquistoTMP) Then
                        If (DateAdd(DateInterval.Year, 1, DataUltimoAcquisto) >= DataOggi) Then
                            g_Attivato = True
                        End If
                    End If

                    ' This check uses the local clock and the raw last-purchase string. Example: a
                    ' purchase dated ten days ago passes the one-year test above, but today is
                    ' later than it, so the flag is cleared here. Only a last-purchase date of
                    ' today or later stays active.
                    If DateValue(Now.Date) > DateValue(DataUltimoAcquistoTMP) Then
                        g_Attivato = False
                    End If

                End If

            Case "DaDatabase"
                'Controllo che la data di scadenza non sia minore della data odierna
                If IsDate(DataScadenzaSuDB) Then
                    If CDate(DateValue(DataScadenzaSuDB)) >= DataOggi Then
                        g_Attivato = True
                    End If
                End If

                If IsDate(DataScadenzaSuDB) Then
                    If DateValue(Now.Date) > DateValue(DataScadenzaSuDB) Then
                        g_Attivato = False
                        ' Only this path marks an existing licence as expired.
                        g_LicenzaEsistenteScaduta = True
                    End If
                End If
        End Select


        ' The check-code test runs only for these two database types, and only when one of the
        ' branches above left the licence active.
        If g_TipoDatabaseUtilizzato = "SQLServerLocale" Or g_TipoDatabaseUtilizzato = "Access" Then
            If g_Attivato = True Then
                Comm = New OleDbCommand
                Dim CodiceControlloRecuperato As String = ""
                Dim PIvaDaDB As String = ""
                Dim CodiceRimozionePubblicita As String = ""
                Dim StrSql As String
                Dim ReadTemp As OleDbDataReader

                StrSql = "Select CodiceControllo, PIva, CodiceRimozionePubblicita FROM TabellaConfigurazioni where Indice = 1 "

                Comm.CommandText = StrSql
                Comm.Connection = ConnessioneDB
                ReadTemp = Comm.ExecuteReader
                If ReadTemp.HasRows = True Then
                    ReadTemp.Read()
                    If Not IsDBNull(ReadTemp("CodiceControllo")) Then CodiceControlloRecuperato = ReadTemp("CodiceControllo") Else CodiceControlloRecuperato = ""
                    If Not IsDBNull(ReadTemp("PIva")) Then PIvaDaDB = ReadTemp("PIva") Else PIvaDaDB = ""
                    If Not IsDBNull(ReadTemp("CodiceRimozionePubblicita")) Then CodiceRimozionePubblicita = ReadTemp("CodiceRimozionePubblicita") Else CodiceRimozionePubblicita = ""
                End If
                ReadTemp.Close()

                ' The expected code is rebuilt from the stored removal code, the stored expiry
                ' string and the VAT number. This happens even in the InserimentoCodice case,
                ' where the dates came from the caller.
                If CodiceControlloRecuperato <> FunzioniGenerali.CalcolaCodiceControllo(CodiceRimozionePubblicita, DataScadenzaSuDB, PIvaDaDB) Then
                    g_Attivato = False

                    ' On a mismatch the three licence columns of row 1 are blanked, so the next
                    ' DaDatabase check finds no expiry date and stays inactive.
                    g_Comando = "UPDATE TabellaConfigurazioni SET "
                    g_Comando = g_Comando & "CodiceControllo = '', CodiceRimozionePubblicita = '', DataScadenzaCodiceDiRimozionePubblicita = null Where Indice = 1"
                    Comm.CommandText = g_Comando
                    Comm.Connection = ConnessioneDB
                    Comm.ExecuteNonQuery()
                    Comm.Dispose()
                End If
            End If
        End If

    End Sub

End Module
