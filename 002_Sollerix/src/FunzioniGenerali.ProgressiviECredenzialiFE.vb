' Handles the electronic-invoice bookkeeping for documents, articles and credentials. It turns the
' current time into a compact base-62 sending progressive and decodes such strings back into
' numbers. It records progressives on a document row and checks whether an article code is still
' referenced by any stock or production table. It keeps the e-invoice credentials in step between
' stored program variables, the configuration table and globals, and hands those credentials and
' the database connection settings to an external updater through an INI file. It also fills a set
' of globals with company registry data fetched from a web service by VAT number. The procedures
' share the open connection ConnessioneDB, the scratch SQL string g_Comando and the F_Documenti
' form.
Imports System.IO
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Xml.XPath
Partial Module FunzioniGenerali

    '******************************************************************************************************************************************************************
    '*****************************************************  FATTURA ELETTRONICA  **************************************************************************************
    '******************************************************************************************************************************************************************

#Region "FATTURA ELETTRONICA"

    '******************************************************************************************************************************************************************
    Function DecodificaProgressivoDiInvioBase62(ByRef StringDaDecodificare As String) As Long
        '******************************************************************************************************************************************************************

        Dim StringaDiCodifica As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ" &
"abcdefghijklmnopqrstuvwxyz"

        ' Nothing or an empty string gives 0, the same value as the single character "0".
        If StringDaDecodificare = Nothing Or StringDaDecodificare = "" Then Return 0

        ' The string is read as a big-endian base-62 number over the alphabet above: digits, then
        ' uppercase, then lowercase, each character worth its position minus one. The Case value
        ' is the length minus one, so one to five characters are handled; for example "zz" gives
        ' 61*62+61 = 3843.
        Select Case Len(StringDaDecodificare) - 1

            Case 0
                ' InStr is 1-based, so "0" yields 1-1 = 0 and "z", the 62nd symbol, yields 61.
                Return InStr(1, StringaDiCodifica, StringDaDecodificare) - 1
            Case 1
                ' Example: "10" gives (2-1)*62 + (1-1) = 62.
                Return (InStr(1, StringaDiCodifica, StringDaDecodificare.Substring(0, 1)) - 1) * 62 + InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 2, 1)) - 1
            Case 2
                ' 3844 is 62 squared, the weight of the first of three characters.
                Return (InStr(1, StringaDiCodifica, StringDaDecodificare.Substring(0, 1)) - 1) * 3844 + (InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 2, 1)) - 1) * 62 + InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 3, 1)) - 1
            Case 3
                ' The weights 238328, 3844, 62 and 1 are 62 to the powers 3, 2, 1 and 0.
                Return (InStr(1, StringaDiCodifica, StringDaDecodificare.Substring(0, 1)) - 1) * 238328 + (InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 2, 1)) - 1) * 3844 + (InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 3, 1)) - 1) * 62 + InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 4, 1)) - 1
            Case 4
                ' 14776336 is 62 to the fourth, so the largest five-character value, "zzzzz", is
                ' 62^5 - 1 = 916132831.
                Return (InStr(1, StringaDiCodifica, StringDaDecodificare.Substring(0, 1)) - 1) * 14776336 + (InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 2, 1)) - 1) * 238328 + (InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 3, 1)) - 1) * 3844 + (InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 4, 1)) - 1) * 62 + InStr(1, StringaDiCodifica, Mid(StringDaDecodificare, 5, 1)) - 1
            Case Else
                ' Six or more characters land here and give 0, the same as empty input.
                Return 0

        End Select

    End Function

    '******************************************************************************************************************************************************************
    Function TrovaNuovoProgressivoFE() As String
        '******************************************************************************************************************************************************************

        Dim NumeroTMP As Long
        Dim ProgressivoCodificato As String = ""

        ' Seconds elapsed from the fixed reference day in the literal up to now; a call exactly
        ' one day after that day gives 86400. Calls in later seconds get larger counts, while two
        ' calls within the same second get the same count.
        NumeroTMP = DateAndTime.DateDiff(DateInterval.Second, DateAndTime.DateValue("01/01/2019"), DateAndTime.Now)

        ' The count is handed to CodificaProgressivoDiInvioBase62; the decoder above reads back at
        ' most five characters, which covers counts up to 916132831.
        ProgressivoCodificato = CodificaProgressivoDiInvioBase62(NumeroTMP)

        Return ProgressivoCodificato

    End Function

    '******************************************************************************************************************************************************************
    Public Sub InserisciModificaCancellaProgressivo(ByVal TipoOperazione As String, ByVal ProgressivoTMP As String, ByVal IndiceDocumentoTMP As Long, ByVal ProgressivoNEWTMP As String, ByVal RiferimentoDocumentoTMP As String)
        '******************************************************************************************************************************************************************

        Dim Comando As OleDb.OleDbCommand

        ' One command is created per call and used by whichever branch matches.
        Comando = New OleDb.OleDbCommand

        ' Chooses which progressive columns of the document row whose Indice equals
        ' IndiceDocumentoTMP are written. A value matching no Case writes nothing, but the label
        ' refresh after the Select still runs.
        Select Case TipoOperazione

            Case "Inserisci"

                ' Only the pending progressive column is set here; the sent-progressive column
                ' keeps its value.
                g_Comando = "UPDATE TabellaDocumenti SET "
                g_Comando = g_Comando & "ProgressivoInvioFatturaPA = ? "
                ' The Long index is concatenated into the SQL text, while the progressive goes
                ' through the ? placeholder.
                g_Comando = g_Comando & "WHERE Indice = " & IndiceDocumentoTMP & " "

                Comando.CommandText = g_Comando
                ' OleDb binds ? placeholders by position, not by the name given here, so
                ' parameters must be added in the order of the ? marks. The If turns Nothing into
                ' "", so the column receives an empty string rather than a null.
                Comando.Parameters.AddWithValue("@ProgressivoInvioFatturaPA", If(ProgressivoTMP, ""))
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()

                Comando.Dispose()

                ' The label mirrors the stored value and is set only after ExecuteNonQuery
                ' returns; if the update throws, the label keeps its old text.
                F_Documenti.LabelProgressivoFE.Text = ProgressivoTMP

            Case "Modifica"

                g_Comando = "UPDATE TabellaDocumenti SET "
                g_Comando = g_Comando & "ProgressivoInvioFatturaPA = ? "
                g_Comando = g_Comando & "WHERE Indice = " & IndiceDocumentoTMP & " "

                Comando.CommandText = g_Comando
                ' Modifica writes ProgressivoNEWTMP, not ProgressivoTMP, into the same column.
                Comando.Parameters.AddWithValue("@ProgressivoInvioFatturaPA", If(ProgressivoNEWTMP, ""))
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()

                Comando.Dispose()

                F_Documenti.LabelProgressivoFE.Text = ProgressivoNEWTMP

            Case "InserisciProgressivoInviato"

                ' Both columns get the same value in one statement, so afterwards the pending and
                ' the sent progressive of the document are equal.
                g_Comando = "UPDATE TabellaDocumenti SET "
                g_Comando = g_Comando & "ProgressivoInvioFatturaPA = ?, "
                g_Comando = g_Comando & "ProgressivoInvioFEInviato = ? "
                g_Comando = g_Comando & "WHERE Indice = " & IndiceDocumentoTMP & " "

                Comando.CommandText = g_Comando
                Comando.Parameters.AddWithValue("@ProgressivoInvioFatturaPA", If(ProgressivoTMP, ""))
                ' The second parameter binds to the second ?, the ProgressivoInvioFEInviato
                ' column.
                Comando.Parameters.AddWithValue("@ProgressivoInvioFEInviato", If(ProgressivoTMP, ""))
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()

                Comando.Dispose()

                F_Documenti.LabelProgressivoInvioFEInviato.Text = ProgressivoTMP

        End Select

        'Aggiorna labels su RiepilogoFE.mkt
        F_Documenti.AggiornaLabelInvioFE()


    End Sub

    '******************************************************************************************************************************************************************
    Public Function ArticoloUtilizzato(ByVal CodiceArticoloTMP As String) As Boolean
        '******************************************************************************************************************************************************************

        Dim Comando As OleDb.OleDbCommand

        ' A single command is reused for every lookup below; only its CommandText changes between
        ' queries.
        Comando = New OleDb.OleDbCommand

        'Righe DDT
        ArticoloUtilizzato = False

        ' Seven tables are checked in a fixed order; the first one with any matching row makes the
        ' function return True, and the later tables are not queried.
        g_Comando = "Select Indice from TabellaRighe where Codice = '" & ConvertiInStringa(CodiceArticoloTMP) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Dim InserimentoOK As OleDb.OleDbDataReader

        ' Only existence matters: HasRows answers it, and no column value is used.
        InserimentoOK = Comando.ExecuteReader()

        If (InserimentoOK.HasRows) Then

            InserimentoOK.Read()
            ArticoloUtilizzato = True

        End If

        ' Each reader is closed before the same command runs its next query, so at most one reader
        ' is open at a time on the shared connection.
        InserimentoOK.Close()

        ' Early exit skips the remaining, more distant tables once a reference is found.
        If ArticoloUtilizzato = True Then

            Exit Function

        End If

        'Righe Movimenti di magazzino
        g_Comando = "Select Indice from TabellaMovimentiArticoli where Codice = '" & ConvertiInStringa(CodiceArticoloTMP) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Dim InserimentoOKMovimenti As OleDb.OleDbDataReader

        InserimentoOKMovimenti = Comando.ExecuteReader()

        If (InserimentoOKMovimenti.HasRows) Then

            InserimentoOKMovimenti.Read()
            ArticoloUtilizzato = True

        End If

        InserimentoOKMovimenti.Close()

        If ArticoloUtilizzato = True Then

            Exit Function

        End If

        'Righe inventario di magazzino
        g_Comando = "Select Indice from TabellaRigheInventario where Codice = '" & ConvertiInStringa(CodiceArticoloTMP) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Dim InserimentoOKInventario As OleDb.OleDbDataReader

        InserimentoOKInventario = Comando.ExecuteReader()

        If (InserimentoOKInventario.HasRows) Then

            InserimentoOKInventario.Read()
            ArticoloUtilizzato = True

        End If

        InserimentoOKInventario.Close()

        If ArticoloUtilizzato = True Then

            Exit Function

        End If

        'Distinta Base
        g_Comando = "Select Indice from TabellaDistintaBase where CodiceArticolo = '" & ConvertiInStringa(CodiceArticoloTMP) & "'"
        ' The bill-of-materials table is matched on its CodiceArticolo column rather than Codice.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Dim InserimentoOKDistintaBase As OleDb.OleDbDataReader

        InserimentoOKDistintaBase = Comando.ExecuteReader()

        If (InserimentoOKDistintaBase.HasRows) Then

            InserimentoOKDistintaBase.Read()
            ArticoloUtilizzato = True

        End If

        InserimentoOKDistintaBase.Close()

        If ArticoloUtilizzato = True Then

            Exit Function

        End If

        'Schede di produzione
        g_Comando = "Select Indice from TabellaSchedaProduzione where CodiceArticoloDaProdurre = '" & ConvertiInStringa(CodiceArticoloTMP) & "'"
        ' Production sheets are matched on the article they produce, not on the articles they
        ' consume.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Dim InserimentoOKSchedaProduzione As OleDb.OleDbDataReader

        InserimentoOKSchedaProduzione = Comando.ExecuteReader()

        If (InserimentoOKSchedaProduzione.HasRows) Then

            InserimentoOKSchedaProduzione.Read()
            ArticoloUtilizzato = True

        End If

        InserimentoOKSchedaProduzione.Close()

        If ArticoloUtilizzato = True Then

            Exit Function

        End If

        'Schede di produzione associate
        g_Comando = "Select Indice from TabellaAssociataSchedaProduzione where CodiceArticolo = '" & ConvertiInStringa(CodiceArticoloTMP) & "'"
        ' Associated production-sheet rows are matched on CodiceArticolo.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Dim InserimentoOKSchedaProduzioneAssociata As OleDb.OleDbDataReader

        InserimentoOKSchedaProduzioneAssociata = Comando.ExecuteReader()

        If (InserimentoOKSchedaProduzioneAssociata.HasRows) Then

            InserimentoOKSchedaProduzioneAssociata.Read()
            ArticoloUtilizzato = True

        End If

        InserimentoOKSchedaProduzioneAssociata.Close()

        If ArticoloUtilizzato = True Then

            Exit Function

        End If

        'Documenti di trasporto inter-magazzino
        g_Comando = "Select Indice from TabellaRigheSpostamentoArticoli where Codice = '" & ConvertiInStringa(CodiceArticoloTMP) & "'"
        ' The inter-warehouse transfer rows are the last check, so the result returned is whatever
        ' ArticoloUtilizzato holds after this reader.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Dim InserimentoOKSpostamentoMagazzeni As OleDb.OleDbDataReader

        InserimentoOKSpostamentoMagazzeni = Comando.ExecuteReader()

        If (InserimentoOKSpostamentoMagazzeni.HasRows) Then

            InserimentoOKSpostamentoMagazzeni.Read()
            ArticoloUtilizzato = True

        End If

        ' After this close the function returns, True only if this last table had a row, since
        ' every earlier match has already exited.
        InserimentoOKSpostamentoMagazzeni.Close()


    End Function

    '******************************************************************************************************************************************************************
    Public Sub CopiaCredenzialiFEInConfigurazioni()
        '******************************************************************************************************************************************************************

        Dim Comando As OleDb.OleDbCommand
        Dim CodiceCliente2CSolutionTMP As String
        Dim PasswordCifrata2CSolutionTMP As String

        Comando = New OleDb.OleDbCommand

        ' Both values come from stored program variables and are trimmed, so a value made only of
        ' spaces counts as empty.
        CodiceCliente2CSolutionTMP = Trim(LeggiVarString("F_InviaFatturaXML2CSolution_CodiceCliente"))
        PasswordCifrata2CSolutionTMP = Trim(LeggiVarString("F_InviaFatturaXML2CSolution_PasswordCifrata"))

        ' Both values must be present. If either is missing, both are wiped from the configuration
        ' table and from memory rather than keeping half a pair.
        If Not CodiceCliente2CSolutionTMP = "" And Not PasswordCifrata2CSolutionTMP = "" Then

            SalvaCredenzialiFEInConfigurazioni(CodiceCliente2CSolutionTMP, PasswordCifrata2CSolutionTMP)

        Else

            RimuoviCredenzialiFEInConfigurazioni()

        End If

    End Sub

    '******************************************************************************************************************************************************************
    Public Sub SalvaCredenzialiFEInConfigurazioni(ByVal UtenteTMP As String, ByVal PasswordTMP As String)
        '******************************************************************************************************************************************************************

        Dim Comando As OleDb.OleDbCommand

        Comando = New OleDb.OleDbCommand

        ' WHERE Indice > 0 updates every configuration row with a positive index, not a single
        ' row.
        g_Comando = "UPDATE TabellaConfigurazioni SET UtenteFE = '" & ConvertiInStringa(UtenteTMP) & "', PasswordFE = '" & ConvertiInStringa(PasswordTMP) & "' WHERE Indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' The globals change only after the update succeeds. The user code is held in uppercase in
        ' memory, while the table stores it exactly as passed.
        g_CodiceCliente2CSolution = UCase(UtenteTMP)
        g_PasswordCifrata2CSolution = PasswordTMP

    End Sub

    '******************************************************************************************************************************************************************
    Public Sub RimuoviCredenzialiFEInConfigurazioni()
        '******************************************************************************************************************************************************************

        Dim Comando As OleDb.OleDbCommand

        Comando = New OleDb.OleDbCommand

        ' Clears the same set of rows the save writes, so after this no positive-index
        ' configuration row keeps credentials.
        g_Comando = "UPDATE TabellaConfigurazioni SET UtenteFE = '', PasswordFE = '' WHERE Indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' These emptied globals are what EseguiAggiornamentoFESuDBLocale later writes to the INI
        ' file when it uses the in-memory credentials.
        g_CodiceCliente2CSolution = ""
        g_PasswordCifrata2CSolution = ""

    End Sub

    '******************************************************************************************************************************************************************
    Public Function EseguibileInEsecuzione(ByVal NomeEXE As String) As Boolean
        '******************************************************************************************************************************************************************

        Dim Processo As Process
        Dim Processi() As Process
        Dim IndiceProcessi As Integer

        ' This is a snapshot; processes started after this call are not seen by the loop.
        Processi = Process.GetProcesses

        For IndiceProcessi = 0 To Processi.Length - 1

            Processo = Processi(IndiceProcessi)

            ' This is a case-insensitive substring match on process names, which carry no ".exe"
            ' extension, so pass the bare name. Any process whose name contains it counts, and an
            ' empty name matches every process.
            ' Mono reads the name only now, and a process that ended since the list was taken has
            ' none: it is not running.
            Try
                If LCase(Processo.ProcessName).Contains(LCase(NomeEXE)) Then

                    ' The first match ends the search. If the loop finishes without one, the
                    ' function returns the Boolean default, False.
                    Return True

                End If
            Catch Terminato As InvalidOperationException
            End Try

        Next

    End Function

    '******************************************************************************************************************************************************************
    Public Sub EseguiAggiornamentoFESuDBLocale()
        '******************************************************************************************************************************************************************

        'Scrive il file di configurazione per l'utilizzo esterno durante l'aggiornamento
        If Not g_UtilizzaWebService2CSolProduzione Then

            ' The INI file in the shared folder carries the settings the external updater needs.
            ' When the production web-service flag is off, fixed literal values are written
            ' instead of the stored credentials.
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "CodiceCliente2CSolution", "<CODICE_CLIENTE_TEST>", False)
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "PasswordCifrata2CSolution", "<PASSWORD_CIFRATA_TEST>", False)

        Else

            ' In production mode the in-memory credentials are written, so
            ' SalvaCredenzialiFEInConfigurazioni or RimuoviCredenzialiFEInConfigurazioni must
            ' already have set them.
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "CodiceCliente2CSolution", g_CodiceCliente2CSolution, False)
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "PasswordCifrata2CSolution", g_PasswordCifrata2CSolution, False)

        End If

        'Invia tipo database utilizzato e relativi parametri di connessione
        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "TipoDB", g_TipoDatabaseUtilizzato, False)
        ' StatoAggiornamento is reset to empty on every call, before the updater is started.
        ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "StatoAggiornamento", "", False)

        ' Each known database type writes all six connection keys and blanks the ones it does not
        ' use, so values left by a previously configured type do not linger. Any other type leaves
        ' these keys as they were.
        Select Case g_TipoDatabaseUtilizzato

            Case "Access"

                ' An Access database needs only its file path; the server keys are emptied.
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "PercorsoDBAccess", DBPath, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "IP", "", False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Porta", "", False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "NomeDatabase", "", False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Utente", "", False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Password", "", False)

            Case "SQLServerLocale"

                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "PercorsoDBAccess", "", False)
                ' The local SQL Server case fills every server key from the local connection
                ' globals.
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "IP", g_IndirizzoSQLLocale, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Porta", g_PortaSQLLocale, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "NomeDatabase", g_NomeDatabaseSQLLocale, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Utente", g_UtenteSQLLocale, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Password", g_PasswordSQLLocale, False)

            Case "inCloud"

                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "PercorsoDBAccess", "", False)
                ' The cloud case uses the shared SQL server address, user and password, and leaves
                ' the port empty.
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "IP", IPServerSQL, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Porta", "", False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "NomeDatabase", g_NomeDataBaseinCloud, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Utente", UserServerSQL, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "Parametri", "Password", PasswordServerSQL, False)

        End Select

        'Lancio dell'EXE se non già in esecuzione
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "AggiornaSituazioneLocaleFE.exe") Then

            ' The name is passed without ".exe" because the check compares against process names.
            ' A running instance, or any process whose name contains this text, prevents a second
            ' launch.
            If Not EseguibileInEsecuzione("AggiornaSituazioneLocaleFE") Then

                ' The updater is started from the application folder with the single argument "1".
                ' Process.Start does not wait, so this Sub returns while the updater keeps
                ' running.
                System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\" & "AggiornaSituazioneLocaleFE.exe", CStr(1))

            End If

        End If

    End Sub

    '******************************************************************************************************************************************************************
    Public Sub ScaricaDatiAnagraficiDaWebService(ByVal PartitaIvaTMP As String)
        '******************************************************************************************************************************************************************

        Dim IndiceCarattere As Integer
        ' Starts as Nothing, so the request variable is defined even if an error occurs before the
        ' request is created.
        Dim WebRequestTMP As System.Net.HttpWebRequest = Nothing
        Dim PIVADaSpedire As String
        Dim PIVADaRitornare As String
        Dim PIVATMP As String
        Dim PIVASocietaTMP As String
        Dim StringaTMP As String
        Dim ChiaveTMP As String
        Dim WebAddress As String

        ' From here on, any runtime error, including a failed request or response, jumps to the
        ' handler at the end, which sets the result to Negativo.
        On Error GoTo ErroreRichiestaDatiAnagraficiWebServie

        ' All output globals are cleared first, so a failed lookup never leaves data from a
        ' previous call. Callers read the outcome and the fields from these globals after the Sub
        ' returns.
        g_EsitoRichiestaDatiAnagraficiWebService = ""
        g_RagioneSocialeWebService = ""
        g_IndirizzoWebService = ""
        g_CapWebService = ""
        g_ComuneWebService = ""
        g_ProvinciaWebService = ""
        g_PartitaIvaWebService = ""
        g_CodiceFiscaleWebService = ""

        PIVADaSpedire = ""
        PIVATMP = ""

        ' A blank VAT number ends the call as Negativo without any network traffic.
        If Trim(PartitaIvaTMP) = "" Then

            g_EsitoRichiestaDatiAnagraficiWebService = "Negativo"

            Exit Sub

        End If

        PartitaIvaTMP = Trim(PartitaIvaTMP)

        'Toglie eventuale IT davanti alla PIVA
        If UCase(Mid(PartitaIvaTMP, 1, 2)) = "IT" Then

            ' For example, "IT12345678901" becomes "12345678901"; Mid keeps at most 11 characters
            ' after the prefix.
            PartitaIvaTMP = Mid(PartitaIvaTMP, 3, 11)

        End If

        ' Numbers rejected by ControllaPIVA end the call as Negativo before any request is sent.
        If Not ControllaPIVA(PartitaIvaTMP) Then

            g_EsitoRichiestaDatiAnagraficiWebService = "Negativo"

            Exit Sub

        End If

        PIVADaSpedire = PartitaIvaTMP
        ' The company's own VAT number from the configuration also goes into the request, and both
        ' numbers pass through CriptaPartitaIvaFE.
        PIVATMP = g_PartitaIvaInseritaInConfigurazioni

        PIVADaRitornare = CriptaPartitaIvaFE(PIVADaSpedire)
        PIVASocietaTMP = CriptaPartitaIvaFE(PIVATMP)

        ' The path carries the company's encoded VAT number first and the looked-up one second,
        ' sent as a plain HTTP GET.
        WebAddress = "http://data.fatturab2b.it/getsearch/" & PIVASocietaTMP & "/" & PIVADaRitornare

        WebRequestTMP = System.Net.WebRequest.Create(WebAddress)

        ' HttpWebRequest.GetResponse raises WebException for error status codes, which the On
        ' Error jump handles. The Else branch below therefore covers only non-OK codes that do not
        ' throw.
        Dim WebResponseTMP As System.Net.HttpWebResponse = WebRequestTMP.GetResponse()

        If WebResponseTMP.StatusCode = Net.HttpStatusCode.OK Then

            Dim StreamTMP As System.IO.Stream = WebResponseTMP.GetResponseStream()
            Dim StreamReaderTMP As New StreamReader(StreamTMP)
            Dim RispostaDaStampare As String

            RispostaDaStampare = StreamReaderTMP.ReadToEnd()

            ' An empty body gives Negativo. The response is closed here because the normal close
            ' further down is skipped.
            If Trim(RispostaDaStampare.ToString) = "" Then

                g_EsitoRichiestaDatiAnagraficiWebService = "Negativo"

                WebResponseTMP.Close()

                Exit Sub

            End If

            ' All fields are extracted from this cleaned copy, not from the raw body.
            StringaTMP = PulisciStringaDaCaratteriSpeciali(RispostaDaStampare.ToString)

            'Ragione sociale
            ChiaveTMP = "RagioneSociale" & Chr(34) & ": " & Chr(34)
            ' Finds the first occurrence of the key followed by `": "` and copies characters up to
            ' the next double quote; for example `"Cap": "20100",` yields 20100. If the key is
            ' absent, the start index equals the length, so the loop runs zero times and the field
            ' stays empty.
            For IndiceCarattere = If(StringaTMP.IndexOf(ChiaveTMP) < 0, StringaTMP.Length, StringaTMP.IndexOf(ChiaveTMP) + ChiaveTMP.Length) To StringaTMP.Length - 1

                If StringaTMP(IndiceCarattere) <> Chr(34) Then

                    g_RagioneSocialeWebService = g_RagioneSocialeWebService & StringaTMP(IndiceCarattere)

                Else

                    Exit For

                End If

            Next

            ' The extracted value is cleaned once more on its own.
            g_RagioneSocialeWebService = PulisciStringaDaCaratteriSpeciali(g_RagioneSocialeWebService)

            'Indirizzo
            ChiaveTMP = "Indirizzo" & Chr(34) & ": " & Chr(34)
            ' Same key scan as for the company name, applied to the address.
            For IndiceCarattere = If(StringaTMP.IndexOf(ChiaveTMP) < 0, StringaTMP.Length, StringaTMP.IndexOf(ChiaveTMP) + ChiaveTMP.Length) To StringaTMP.Length - 1

                If StringaTMP(IndiceCarattere) <> Chr(34) Then

                    g_IndirizzoWebService = g_IndirizzoWebService & StringaTMP(IndiceCarattere)

                Else

                    Exit For

                End If

            Next

            'Gestione delle barre nell'indirizzo: le barre con escape restituite dal servizio vengono sostituite con barre semplici
            If g_IndirizzoWebService.Contains("\/") Then

                ' For example "Via A\/B" becomes "Via A/B". This is done before the cleaning call
                ' that follows.
                g_IndirizzoWebService = g_IndirizzoWebService.Replace("\/", "/")

            End If

            g_IndirizzoWebService = PulisciStringaDaCaratteriSpeciali(g_IndirizzoWebService)

            'CAP
            ChiaveTMP = "Cap" & Chr(34) & ": " & Chr(34)
            ' Same key scan, applied to the postal code.
            For IndiceCarattere = If(StringaTMP.IndexOf(ChiaveTMP) < 0, StringaTMP.Length, StringaTMP.IndexOf(ChiaveTMP) + ChiaveTMP.Length) To StringaTMP.Length - 1

                If StringaTMP(IndiceCarattere) <> Chr(34) Then

                    g_CapWebService = g_CapWebService & StringaTMP(IndiceCarattere)

                Else

                    Exit For

                End If

            Next

            g_CapWebService = PulisciStringaDaCaratteriSpeciali(g_CapWebService)

            'Comune
            ChiaveTMP = "Comune" & Chr(34) & ": " & Chr(34)
            ' Same key scan, applied to the municipality.
            For IndiceCarattere = If(StringaTMP.IndexOf(ChiaveTMP) < 0, StringaTMP.Length, StringaTMP.IndexOf(ChiaveTMP) + ChiaveTMP.Length) To StringaTMP.Length - 1

                If StringaTMP(IndiceCarattere) <> Chr(34) Then

                    g_ComuneWebService = g_ComuneWebService & StringaTMP(IndiceCarattere)

                Else

                    Exit For

                End If

            Next

            g_ComuneWebService = PulisciStringaDaCaratteriSpeciali(g_ComuneWebService)

            'Provincia
            ChiaveTMP = "Provincia" & Chr(34) & ": " & Chr(34)
            ' Same key scan, applied to the province.
            For IndiceCarattere = If(StringaTMP.IndexOf(ChiaveTMP) < 0, StringaTMP.Length, StringaTMP.IndexOf(ChiaveTMP) + ChiaveTMP.Length) To StringaTMP.Length - 1

                If StringaTMP(IndiceCarattere) <> Chr(34) Then

                    g_ProvinciaWebService = g_ProvinciaWebService & StringaTMP(IndiceCarattere)

                Else

                    Exit For

                End If

            Next

            g_ProvinciaWebService = PulisciStringaDaCaratteriSpeciali(g_ProvinciaWebService)

            'Partita IVA
            ChiaveTMP = "PartitaIva" & Chr(34) & ": " & Chr(34)
            ' The VAT number and the tax code below are stored exactly as extracted, without the
            ' extra cleaning the other fields get.
            For IndiceCarattere = If(StringaTMP.IndexOf(ChiaveTMP) < 0, StringaTMP.Length, StringaTMP.IndexOf(ChiaveTMP) + ChiaveTMP.Length) To StringaTMP.Length - 1

                If StringaTMP(IndiceCarattere) <> Chr(34) Then

                    g_PartitaIvaWebService = g_PartitaIvaWebService & StringaTMP(IndiceCarattere)

                Else

                    Exit For

                End If

            Next

            'Codice fiscale
            ChiaveTMP = "CodiceFiscale" & Chr(34) & ": " & Chr(34)
            ' Same key scan, applied to the tax code.
            For IndiceCarattere = If(StringaTMP.IndexOf(ChiaveTMP) < 0, StringaTMP.Length, StringaTMP.IndexOf(ChiaveTMP) + ChiaveTMP.Length) To StringaTMP.Length - 1

                If StringaTMP(IndiceCarattere) <> Chr(34) Then

                    g_CodiceFiscaleWebService = g_CodiceFiscaleWebService & StringaTMP(IndiceCarattere)

                Else

                    Exit For

                End If

            Next

            ' A reply without the company name key holds no record for the VAT number.
            If StringaTMP.IndexOf("RagioneSociale" & Chr(34) & ": " & Chr(34)) < 0 Then
                ' The outcome depends only on the company name key, so a Positivo result can still
                ' have other fields empty.
                g_EsitoRichiestaDatiAnagraficiWebService = "Negativo"
            Else
                g_EsitoRichiestaDatiAnagraficiWebService = "Positivo"
            End If

        Else

            ' Reached for success-range codes other than 200 OK, which GetResponse does not turn
            ' into an exception.
            g_EsitoRichiestaDatiAnagraficiWebService = "Negativo"

        End If

        ' Closed on the normal path; On Error GoTo 0 then turns the handler off before the Sub
        ' leaves.
        WebResponseTMP.Close()

        On Error GoTo 0

        ' Keeps the normal path from falling into the handler below.
        Exit Sub

ErroreRichiestaDatiAnagraficiWebServie:

        ' The response is Nothing when the failure happened before or during GetResponse, so it is
        ' closed only if it exists.
        If WebResponseTMP IsNot Nothing Then WebResponseTMP.Close()

        ' Any error ends as Negativo, but fields already extracted before the failure keep their
        ' values.
        g_EsitoRichiestaDatiAnagraficiWebService = "Negativo"

    End Sub

#End Region

End Module
