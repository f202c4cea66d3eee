' Loads small lookup tables from the shared OleDb connection ConnessioneDB into module-level
' two-dimensional string arrays, clears those arrays, reads and writes INI files through the Win32
' profile functions, and checks that a database exists and belongs to this program. Each Carica
' routine first calls its matching Pulisci routine and then fills rows from index 1 in query
' order, so rows left from an earlier load do not survive a reload. ValorizzaVariabiliEnasarco
' only searches the array, so it depends on CaricaVettoriMassimaliEnasarco having run first. The
' loaders and the three Esistenza checks use ConnessioneDB as they find it, while
' ControllaCorrettezzaArchivio opens its own connection.
Imports System.IO
Imports System.Data.OleDb

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Returns True when TabellaLogoAzienda has at least one row with Indice above zero; the row's
    ''' content is never read, only HasRows is tested. The query text is also left in the global
    ''' g_Comando.
    ''' </summary>
    Public Function EsistenzaLogoAzienda() As Boolean
        Dim Comm As New OleDbCommand
        Dim Passa As Boolean = False
        g_Comando = "Select Indice FROM TabellaLogoAzienda Where Indice > 0 "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        ' ExecuteReader runs on ConnessioneDB as it stands, so the connection must already be open
        ' when this is called.
        Dim RDTMP As OleDb.OleDbDataReader = Comm.ExecuteReader
        If RDTMP.HasRows Then
            Passa = True
        Else
            Passa = False
        End If
        ' Closing the reader frees the shared connection for the next command; an open reader on
        ' the same connection would block later ExecuteReader calls.
        RDTMP.Close()
        Return Passa
    End Function

    ''' <summary>
    ''' Same existence test as EsistenzaLogoAzienda, applied to the end-of-page image table used for
    ''' documents.
    ''' </summary>
    Public Function EsistenzaImmagineFineDocumenti() As Boolean
        Dim Comm As New OleDbCommand
        Dim Passa As Boolean = False
        g_Comando = "Select Indice FROM TabellaImmagineFinePaginaDocumenti Where Indice > 0 "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Dim RDTMP As OleDb.OleDbDataReader = Comm.ExecuteReader
        If RDTMP.HasRows Then
            Passa = True
        Else
            Passa = False
        End If
        RDTMP.Close()
        Return Passa
    End Function

    ''' <summary>
    ''' Same existence test again, for the separate end-of-page image table kept for the A5 layout.
    ''' </summary>
    Public Function EsistenzaImmagineFineDocumentiA5() As Boolean
        Dim Comm As New OleDbCommand
        Dim Passa As Boolean = False
        g_Comando = "Select Indice FROM TabellaImmagineFinePaginaDocumentiA5 Where Indice > 0 "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Dim RDTMP As OleDb.OleDbDataReader = Comm.ExecuteReader
        If RDTMP.HasRows Then
            Passa = True
        Else
            Passa = False
        End If
        RDTMP.Close()

        Return Passa
    End Function

    ''' <summary>
    ''' Clears columns 1 to 4 of rows 1 to 10, the full area CaricaVettoriMassimaliEnasarco writes;
    ''' index 0 in either dimension is not touched.
    ''' </summary>
    Public Sub PulisciVettoreMassimaliEnasarco()
        For i As Integer = 1 To 10
            VMassimaliEnasarco(i, 1) = ""
            VMassimaliEnasarco(i, 2) = ""
            VMassimaliEnasarco(i, 3) = ""
            VMassimaliEnasarco(i, 4) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Blanks rows 1 to 50 across the seven columns of the VAT code array; no loader for it appears
    ''' in this module.
    ''' </summary>
    Public Sub PulisciVettoreCodiciIva()
        For i As Integer = 1 To 50
            VCodiciIva(i, 1) = ""
            VCodiciIva(i, 2) = ""
            VCodiciIva(i, 3) = ""
            VCodiciIva(i, 4) = ""
            VCodiciIva(i, 5) = ""
            VCodiciIva(i, 6) = ""
            VCodiciIva(i, 7) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Blanks the two columns of rows 1 to 50 in the unit-of-measure array.
    ''' </summary>
    Public Sub PulisciVettoreCodiciUM()
        For i As Integer = 1 To 50
            VCodiciUM(i, 1) = ""
            VCodiciUM(i, 2) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Blanks rows 1 to 20 across the eight columns that CaricaVettoreBanche fills.
    ''' </summary>
    Public Sub PulisciVettoreBanche()
        For i As Integer = 1 To 20
            VBanche(i, 1) = ""
            VBanche(i, 2) = ""
            VBanche(i, 3) = ""
            VBanche(i, 4) = ""
            VBanche(i, 5) = ""
            VBanche(i, 6) = ""
            VBanche(i, 7) = ""
            VBanche(i, 8) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Blanks rows 1 to 99 across eleven columns of the warehouse array.
    ''' </summary>
    Public Sub PulisciVettoreMagazzini()
        For i As Integer = 1 To 99
            VMagazzini(i, 1) = ""
            VMagazzini(i, 2) = ""
            VMagazzini(i, 3) = ""
            VMagazzini(i, 4) = ""
            VMagazzini(i, 5) = ""
            VMagazzini(i, 6) = ""
            VMagazzini(i, 7) = ""
            VMagazzini(i, 8) = ""
            VMagazzini(i, 9) = ""
            VMagazzini(i, 10) = ""
            VMagazzini(i, 11) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Blanks all 24 columns of rows 1 to 100, covering every column CaricaVettorePagamenti
    ''' assigns.
    ''' </summary>
    Public Sub PulisciVettorePagamenti()
        For i As Integer = 1 To 100
            VPagamenti(i, 1) = ""
            VPagamenti(i, 2) = ""
            VPagamenti(i, 3) = ""
            VPagamenti(i, 4) = ""
            VPagamenti(i, 5) = ""
            VPagamenti(i, 6) = ""
            VPagamenti(i, 7) = ""
            VPagamenti(i, 8) = ""
            VPagamenti(i, 9) = ""
            VPagamenti(i, 10) = ""
            VPagamenti(i, 11) = ""
            VPagamenti(i, 12) = ""
            VPagamenti(i, 13) = ""
            VPagamenti(i, 14) = ""
            VPagamenti(i, 15) = ""
            VPagamenti(i, 16) = ""
            VPagamenti(i, 17) = ""
            VPagamenti(i, 18) = ""
            VPagamenti(i, 19) = ""
            VPagamenti(i, 20) = ""
            VPagamenti(i, 21) = ""
            VPagamenti(i, 22) = ""
            VPagamenti(i, 23) = ""
            VPagamenti(i, 24) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Blanks both columns of rows 1 to 100 used by CaricaVettoreDiciture.
    ''' </summary>
    Public Sub PulisciVettoreDiciture()
        For i As Integer = 1 To 100
            VDiciture(i, 1) = ""
            VDiciture(i, 2) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Blanks both columns of rows 1 to 50 used by CaricaVettoriTipologieDiarioPresenze.
    ''' </summary>
    Public Sub PulisciVettoreTipologieDiarioPresenze()
        For i As Integer = 1 To 50
            VTipologieDiarioPresenze(i, 1) = ""
            VTipologieDiarioPresenze(i, 2) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Only column 1 is cleared, and the loop stops at the first row whose column 1 is already
    ''' empty, so it relies on filled rows being contiguous from row 1. With entries in rows 1 to 3,
    ''' rows 1 to 3 are blanked and the loop exits on row 4 instead of scanning all 5000.
    ''' </summary>
    Public Sub PulisciVettoreArticoloPerRiallineamentiCloud()
        For i As Integer = 1 To 5000
            If VArticoloPerRiallineamentiCloud(i, 1) <> "" Then
                VArticoloPerRiallineamentiCloud(i, 1) = ""
            Else
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Blanks rows 1 to 100 across seven columns; the array is filled elsewhere.
    ''' </summary>
    Public Sub PulisciVettoreTabellaVariabiliNEW()
        For i As Integer = 1 To 100
            VTabellaVariabiliNEW(i, 1) = ""
            VTabellaVariabiliNEW(i, 2) = ""
            VTabellaVariabiliNEW(i, 3) = ""
            VTabellaVariabiliNEW(i, 4) = ""
            VTabellaVariabiliNEW(i, 5) = ""
            VTabellaVariabiliNEW(i, 6) = ""
            VTabellaVariabiliNEW(i, 7) = ""
        Next i
    End Sub

    ''' <summary>
    ''' Loads active presence-diary types ordered by Ordinamento. Column 1 receives the running
    ''' position (1, 2, 3...) rather than a database key, and column 2 the type text. This loop has
    ''' no row cap, unlike the other loaders.
    ''' </summary>
    Public Sub CaricaVettoriTipologieDiarioPresenze()
        Dim Comm As New OleDbCommand
        Dim Conta As Integer
        Dim Stringa As String
        PulisciVettoreTipologieDiarioPresenze()
        Conta = 1
        Stringa = "Select Tipologia from TabellaTipologieDiarioPresenze where Attiva = 1 ORDER BY Ordinamento "
        Comm.CommandText = Stringa
        Comm.Connection = ConnessioneDB
        Dim RDTMP As OleDb.OleDbDataReader = Comm.ExecuteReader
        If RDTMP.HasRows Then
            While RDTMP.Read
                VTipologieDiarioPresenze(Conta, 1) = Conta
                VTipologieDiarioPresenze(Conta, 2) = RDTMP("Tipologia")
                Conta += 1
            End While
        End If
        RDTMP.Close()
    End Sub

    ''' <summary>
    ''' Loads Enasarco ceilings newest year first so the most recent years occupy the lowest rows.
    ''' </summary>
    Public Sub CaricaVettoriMassimaliEnasarco()
        Dim Comm As New OleDbCommand
        Dim Conta As Integer
        Dim Stringa As String
        PulisciVettoreMassimaliEnasarco()
        Conta = 1
        Stringa = "Select * from TabellaMassimaliEnasarco where Indice > 0 ORDER BY AnnoEnasarco Desc "
        Comm.CommandText = Stringa
        Comm.Connection = ConnessioneDB
        Dim RDTMP As OleDb.OleDbDataReader = Comm.ExecuteReader
        If RDTMP.HasRows Then
            While RDTMP.Read
                VMassimaliEnasarco(Conta, 1) = RDTMP("AnnoEnasarco")
                VMassimaliEnasarco(Conta, 2) = RDTMP("EnasarcoProposto")
                VMassimaliEnasarco(Conta, 3) = RDTMP("PercentualeCalcoloEnasarcoProposto")
                VMassimaliEnasarco(Conta, 4) = RDTMP("MassimaleEnasarco")
                Conta = Conta + 1
                ' Conta becomes 10 after the ninth row is stored, so the loop ends there: at most
                ' nine years are loaded and row 10 keeps the blank set by the clear.
                If Conta >= 10 Then
                    Exit While
                End If
            End While
        End If
        RDTMP.Close()

    End Sub

    ''' <summary>
    ''' Loads active banks ordered by Codice and, along the way, sets g_CodiceBancaPredefinita and
    ''' g_NumeroBanche.
    ''' </summary>
    Public Sub CaricaVettoreBanche()
        Dim Comm As New OleDbCommand
        Dim Conta As Integer
        Dim Stringa As String
        PulisciVettoreBanche()
        ' Reset before the loop so that, when no active bank is flagged as default, the global
        ' ends empty rather than keeping the previous load's code.
        g_CodiceBancaPredefinita = ""
        Conta = 1
        Stringa = "Select * from TabellaBanche where Attiva = 1 ORDER BY Codice "
        Comm.CommandText = Stringa
        Comm.Connection = ConnessioneDB
        Dim RDTMP As OleDb.OleDbDataReader = Comm.ExecuteReader
        If RDTMP.HasRows Then
            While RDTMP.Read
                VBanche(Conta, 1) = RDTMP("Codice")
                VBanche(Conta, 2) = RDTMP("Banca")
                VBanche(Conta, 3) = RDTMP("Agenzia")
                VBanche(Conta, 4) = RDTMP("Iban")
                VBanche(Conta, 5) = RDTMP("Bic")
                ' Nullable columns are stored as an empty string when DBNull, so callers can
                ' compare with "" instead of testing for DBNull.
                If Not IsDBNull(RDTMP("SIA")) Then
                    VBanche(Conta, 6) = RDTMP("SIA")
                Else
                    VBanche(Conta, 6) = ""
                End If
                If Not IsDBNull(RDTMP("Conto")) Then
                    VBanche(Conta, 7) = RDTMP("Conto")
                Else
                    VBanche(Conta, 7) = ""
                End If
                If Not IsDBNull(RDTMP("Predefinita")) Then
                    VBanche(Conta, 8) = RDTMP("Predefinita")
                    ' Every flagged row overwrites the global, so if several active banks have
                    ' Predefinita = 1 the one with the highest Codice in the sort order wins.
                    If RDTMP("Predefinita") = 1 Then
                        g_CodiceBancaPredefinita = RDTMP("Codice")
                    End If
                Else
                    VBanche(Conta, 8) = ""
                End If
                Conta = Conta + 1
                ' Conta reaches 20 after the nineteenth row, so at most 19 banks are loaded.
                If Conta >= 20 Then
                    Exit While
                End If
            End While
        End If
        RDTMP.Close()
        ' Conta starts at 1 and is incremented after each row, so three rows leave Conta at 4 and
        ' g_NumeroBanche at 3; no rows gives 0.
        g_NumeroBanche = Conta - 1
    End Sub

    ''' <summary>
    ''' Loads active payment terms ordered by Codice into 24 columns: the first twelve are copied
    ''' directly, while columns 13 to 24 get a default when the database value is DBNull.
    ''' </summary>
    Public Sub CaricaVettorePagamenti()
        Dim Comm As New OleDbCommand
        Dim Conta As Integer
        Dim Stringa As String
        PulisciVettorePagamenti()
        Conta = 1
        Stringa = "Select * from TabellaPagamenti where Attivo = 1 ORDER BY Codice "
        Comm.CommandText = Stringa
        Comm.Connection = ConnessioneDB
        Dim RDTMP As OleDb.OleDbDataReader = Comm.ExecuteReader
        If RDTMP.HasRows Then
            While RDTMP.Read
                VPagamenti(Conta, 1) = RDTMP("Indice")
                VPagamenti(Conta, 2) = RDTMP("Codice")
                VPagamenti(Conta, 3) = RDTMP("Descrizione")
                VPagamenti(Conta, 4) = RDTMP("Attivo")
                VPagamenti(Conta, 5) = RDTMP("NumeroRate")
                VPagamenti(Conta, 6) = RDTMP("MesiPrimaRata")
                VPagamenti(Conta, 7) = RDTMP("MesiPrimaRataPiuGiorni")
                VPagamenti(Conta, 8) = RDTMP("MesiTraRate")
                VPagamenti(Conta, 9) = RDTMP("MesiTraRatePiuGiorni")
                VPagamenti(Conta, 10) = RDTMP("RipartizioneIva")
                VPagamenti(Conta, 11) = RDTMP("DecorrenzaPrimaRata")
                VPagamenti(Conta, 12) = RDTMP("DecorrenzaPrimaRataPiuGiorni")
                ' The three flag columns 13 to 15 default to "0" when null, so later numeric tests
                ' read them as off; the text and amount columns 16 to 24 default to "" instead.
                If Not IsDBNull(RDTMP("ImpostaDocumentoComePagato")) Then
                    VPagamenti(Conta, 13) = RDTMP("ImpostaDocumentoComePagato")
                Else
                    VPagamenti(Conta, 13) = "0"
                End If
                If Not IsDBNull(RDTMP("TipoRiba")) Then
                    VPagamenti(Conta, 14) = RDTMP("TipoRiba")
                Else
                    VPagamenti(Conta, 14) = "0"
                End If
                If Not IsDBNull(RDTMP("TipoBonificoBancario")) Then
                    VPagamenti(Conta, 15) = RDTMP("TipoBonificoBancario")
                Else
                    VPagamenti(Conta, 15) = "0"
                End If
                If Not IsDBNull(RDTMP("Conto")) Then
                    VPagamenti(Conta, 16) = RDTMP("Conto")
                Else
                    VPagamenti(Conta, 16) = ""
                End If

                If Not IsDBNull(RDTMP("CodicePerFatturaPA")) Then
                    VPagamenti(Conta, 17) = RDTMP("CodicePerFatturaPA")
                Else
                    VPagamenti(Conta, 17) = ""
                End If

                If Not IsDBNull(RDTMP("DescrizioneSpeseIncasso")) Then
                    VPagamenti(Conta, 18) = RDTMP("DescrizioneSpeseIncasso")
                Else
                    VPagamenti(Conta, 18) = ""
                End If

                If Not IsDBNull(RDTMP("ImportoSpeseIncasso")) Then
                    VPagamenti(Conta, 19) = RDTMP("ImportoSpeseIncasso")
                Else
                    VPagamenti(Conta, 19) = ""
                End If

                If Not IsDBNull(RDTMP("CodiceIvaSpeseIncasso")) Then
                    VPagamenti(Conta, 20) = RDTMP("CodiceIvaSpeseIncasso")
                Else
                    VPagamenti(Conta, 20) = ""
                End If

                If Not IsDBNull(RDTMP("RateDiAgosto")) Then
                    VPagamenti(Conta, 21) = RDTMP("RateDiAgosto")
                Else
                    VPagamenti(Conta, 21) = ""
                End If
                If Not IsDBNull(RDTMP("GiorniPosticipaAgosto")) Then
                    VPagamenti(Conta, 22) = RDTMP("GiorniPosticipaAgosto")
                Else
                    VPagamenti(Conta, 22) = ""
                End If
                If Not IsDBNull(RDTMP("RateDiDicembre")) Then
                    VPagamenti(Conta, 23) = RDTMP("RateDiDicembre")
                Else
                    VPagamenti(Conta, 23) = ""
                End If
                If Not IsDBNull(RDTMP("GiorniPosticipaDicembre")) Then
                    VPagamenti(Conta, 24) = RDTMP("GiorniPosticipaDicembre")
                Else
                    VPagamenti(Conta, 24) = ""
                End If
                Conta = Conta + 1
                ' Conta reaches 100 after the ninety-ninth row, so at most 99 payment terms are
                ' kept.
                If Conta >= 100 Then Exit While
            End While
        End If
        RDTMP.Close()
    End Sub

    ''' <summary>
    ''' Loads active document captions ordered by Codice: column 1 holds the code, column 2 the
    ''' text, at most 99 rows.
    ''' </summary>
    Public Sub CaricaVettoreDiciture()
        Dim Conta As Integer
        Dim Comm As New OleDbCommand
        Dim Stringa As String
        PulisciVettoreDiciture()
        Conta = 1
        Stringa = "Select * from TabellaDicitureDocumenti where Attiva = 1 ORDER BY Codice "
        Comm.CommandText = Stringa
        Comm.Connection = ConnessioneDB
        Dim RDTMP As OleDb.OleDbDataReader = Comm.ExecuteReader
        If RDTMP.HasRows Then
            While RDTMP.Read
                VDiciture(Conta, 1) = RDTMP("Codice")
                VDiciture(Conta, 2) = RDTMP("Dicitura")
                Conta = Conta + 1
                If Conta >= 100 Then Exit While
            End While
        End If
        RDTMP.Close()
    End Sub

    ''' <summary>
    ''' Copies the three Enasarco values for the given year from VMassimaliEnasarco into globals
    ''' through ConvertiInNumero. The year is matched as a string against column 1, so it must be
    ''' written the same way as the stored value.
    ''' </summary>
    Public Sub ValorizzaVariabiliEnasarco(ByVal AnnoTMP As String)
        ' Zeroed first so a year not found in the array leaves all three globals at 0 rather than
        ' at a previous year's values.
        g_EnasarcoProposto = 0
        g_PercentualeCalcoloEnasarcoProposto = 0
        g_MassimaleEnasarco = 0
        ' The scan does not stop at a match, so if a year appeared twice the later row would win.
        For i As Integer = 1 To 10
            If VMassimaliEnasarco(i, 1) = AnnoTMP Then
                g_EnasarcoProposto = ConvertiInNumero(VMassimaliEnasarco(i, 2))
                g_PercentualeCalcoloEnasarcoProposto = ConvertiInNumero(VMassimaliEnasarco(i, 3))
                g_MassimaleEnasarco = ConvertiInNumero(VMassimaliEnasarco(i, 4))
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Reads one key from an INI file; when the key is absent the Win32 call copies lpDefault, so
    ''' the default is returned.
    ''' </summary>
    Public Function LeggiSuIni(ByVal Filename As String, ByVal Section As String, ByVal Key As String, Optional ByVal lpDefault As String = "", Optional ByVal bRaiseError As Boolean = False) As String
        Dim ErrMessage As String
        ' A 255-character buffer is preallocated because the API writes into it; a longer value is
        ' truncated to fit, leaving room for the terminating null.
        Dim result As String = New String(" "c, 255)
        ' The return value is the count of characters copied, not counting the terminating null,
        ' and it is used below to trim the padding.
        Dim len As Integer = GetPrivateProfileString(Section, Key, lpDefault, result, result.Length, Filename)
        ' A zero length is ambiguous: it covers a missing file or section and also an existing
        ' empty value, so the error is thrown only when bRaiseError is set.
        If len = 0 AndAlso bRaiseError Then
            If Not File.Exists(Filename) Then
                ErrMessage = "Impossibile trovare il file " & Filename
            Else
                ErrMessage = "Impossibile eseguire l'operazione: la sezione o la chiave sono errate oppure l'accesso al file non è consentito"
            End If
            Throw New Exception(ErrMessage)
        End If
        ' Substring cuts off the trailing spaces and null left in the buffer, so with len 5 only
        ' the first five characters come back.
        Return result.Substring(0, len)
    End Function

    ''' <summary>
    ''' Writes one key through WritePrivateProfileString, which returns nonzero on success; the
    ''' result is turned into True or False.
    ''' </summary>
    Public Function ScriviSuIni(ByVal Filename As String, ByVal Section As String, ByVal Key As String, ByVal Value As String, Optional ByVal bRaiseError As Boolean = False) As Boolean
        Dim ErrMessage As String
        Dim ret As Int32 = WritePrivateProfileString(Section, Key, Value, Filename)
        ' With bRaiseError False a failed write only makes the function return False.
        If ret = 0 And bRaiseError Then
            If Not File.Exists(Filename) Then
                ErrMessage = "Impossibile trovare il file " & Filename
            Else
                ErrMessage = "Impossibile eseguire l'operazione: accesso al file non consentito"
            End If
            Throw New Exception(ErrMessage)
        End If
        Return IIf(ret = 0, False, True)
    End Function

    ''' <summary>
    ''' Checks for the file g_DBNome in g_PercorsoBaseDataBase; when it is absent, the folder is
    ''' created so a new database can be placed there, and False is returned.
    ''' </summary>
    Public Function ControllaEsistenzaDataBase() As Boolean
119:        On Error Resume Next
        ' On Error Resume Next above means an error in Dir or CreateDirectory is passed over and
        ' this initial False is what comes back unless the file was found.
        Dim Esistenza As Boolean = False
120:        If Dir(g_PercorsoBaseDataBase & "\" & g_DBNome, FileAttribute.Normal) = "" Then
121:            Esistenza = False
122:            Directory.CreateDirectory(g_PercorsoBaseDataBase)
123:        Else
124:            Esistenza = True
125:        End If
126:        On Error GoTo 0
        ' True means the file was found; False means it was absent and the folder creation was
        ' attempted.
        Return Esistenza
    End Function

    ''' <summary>
    ''' Opens a separate connection to the named archive and confirms it belongs to this program by
    ''' reading NomeSoftware from TabellaNomeSoftware. Come = "Cloud" selects a SQL Server catalog
    ''' through sqloledb; any other value treats Archivio as a Jet database file path.
    ''' </summary>
    Public Function ControllaCorrettezzaArchivio(ByVal Come As String, Archivio As String) As Boolean
        On Error GoTo errore
        Dim Conn As New OleDbConnection
        Dim Comm As New OleDbCommand
        Dim PassaCorrettezza As Boolean = True
        Dim Stringa As String
        Dim DR As OleDbDataReader
        If Come = "Cloud" Then
            Conn.ConnectionString = "provider=sqloledb;Data Source=" & IPServerSQL & ";Initial Catalog=" & Archivio & ";User Id=" & UserServerSQL & ";Password=" & PasswordServerSQL & ";"
        Else
            Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Archivio & _
                    ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>"
        End If
        Conn.Open()
        Stringa = "Select NomeSoftware from TabellaNomeSoftware where indice > 0 "
        Comm.CommandText = Stringa
        Comm.Connection = Conn
        DR = Comm.ExecuteReader
        ' With no rows in TabellaNomeSoftware, PassaCorrettezza stays True, so only a row holding
        ' a different name makes the check fail.
        If DR.HasRows Then
            DR.Read()
            If DR("NomeSoftware") <> "Sollerix" Then
                PassaCorrettezza = False
            End If
        End If

        ' Closing the connection also releases the reader opened on it.
        Conn.Close()
        On Error GoTo 0
        Return PassaCorrettezza
' Any error, such as a failed Open or a missing table, jumps here, closes the connection and
' falls through to End Function, which returns the default False.
errore:
        Conn.Close()

    End Function

End Module
