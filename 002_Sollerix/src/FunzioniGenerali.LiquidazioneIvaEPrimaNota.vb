' Records VAT-settlement rows and cash-book movements for documents in an OleDb database, reached
' through the shared ConnessioneDB. Each SQL statement is built as concatenated text in g_Comando
' or a local string. InserisciMovimentoInPrimaNota uses TrovaDatiPagamentoDaCodice, which scans
' the in-memory VPagamenti table, to add the payment type to a movement's description.
' CancellaMovimentiInPrimaNota removes those movements by schedule or document index, and
' NumeroRateDocumento counts a document's schedule rows. CreaFileIDU rewrites DatiSoftware.ini in
' the shared folder, while the remaining routines read and write date fields of the
' TabellaConfigurazioni row whose Indice is 1.
Imports System.IO
Imports System.Web
Imports System.Net.Mail
Imports System.Security
Imports System.Security.Cryptography
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.CodeDom.Compiler
Imports Sollerix.My.Resources

Partial Module FunzioniGenerali


    ''' <summary>
    ''' Deletes any VAT row for the document and then inserts one fresh row, so saving the same
    ''' document again replaces its entry instead of adding a second one.
    ''' </summary>
    Public Sub InserisciMovimentoLiquidazioneIva(ByVal IndiceDocumentoTMP As Long, ByVal TipoTMP As String, ByVal RiferimentoInternoTMP As String, ByVal DocumentoTMP As String, ByVal NumeroTMP As String, ByVal SerieTMP As String, ByVal DataTMP As Date, ByVal ClienteTMP As String, ByVal TotaleTMP As Double, ByVal IvaTMP As Double, ByVal IvaACreditoDebitoTMP As Double, ByVal EsigibilitaIvaTMP As String, ByVal TipoMovimentoTMP As String, ByVal DataLiquidazioneIvaTMP As Date, ByVal SplitPaymentTMP As Integer)

        Dim Comando As New OleDb.OleDbCommand
        Dim Comando2 As New OleDb.OleDbCommand


        g_Comando = "DELETE from TabellaLiquidazioneIva where IndiceDocumento = " + CStr(Val(IndiceDocumentoTMP))
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "INSERT INTO TabellaLiquidazioneIva (IndiceDocumento, Tipo, RiferimentoInterno, Documento, Numero, Serie, Data, Cliente, Totale, Iva, IvaADebito, IvaACredito, EsigibilitaIva, TipoMovimento, DataLiquidazioneIva, SplitPayment) "
        g_Comando = g_Comando + "VALUES ("
        g_Comando = g_Comando + "" + CStr(Val(IndiceDocumentoTMP)) + ", "
        g_Comando = g_Comando + "'" + ConvertiInstringa(TipoTMP) + "', "
        g_Comando = g_Comando + "'" + ConvertiInstringa(RiferimentoInternoTMP) + "', "
        g_Comando = g_Comando + "'" + ConvertiInstringa(DocumentoTMP) + "', "
        g_Comando = g_Comando + "'" + ConvertiInstringa(NumeroTMP) + "', "
        g_Comando = g_Comando + "'" + ConvertiInstringa(SerieTMP) + "', "
        ' DateValue keeps only the date part, which is then written in quotes as text in the
        ' current culture's short date form.
        g_Comando = g_Comando + "'" + DateValue(DataTMP) + "', "
        g_Comando = g_Comando + "'" + ConvertiInstringa(ClienteTMP) + "', "
        ' Str always uses a period as the decimal separator and puts a leading space before
        ' non-negative values, so 1234.5 becomes " 1234.5" whatever the regional settings.
        g_Comando = g_Comando + "" + Str(TotaleTMP) + ", "
        g_Comando = g_Comando + "" + Str(IvaTMP) + ", "

        ' For "Vendita" and "Corrispettivo" the amount goes into IvaADebito and IvaACredito stays
        ' null; for any other Tipo value the two columns are swapped.
        If TipoTMP = "Vendita" Or TipoTMP = "Corrispettivo" Then

            g_Comando = g_Comando + "" + Str(IvaACreditoDebitoTMP) + ", "
            g_Comando = g_Comando + "null, "

        Else

            g_Comando = g_Comando + "null, "
            g_Comando = g_Comando + "" + Str(IvaACreditoDebitoTMP) + ", "

        End If

        g_Comando = g_Comando + "'" + ConvertiInstringa(EsigibilitaIvaTMP) + "', "
        g_Comando = g_Comando + "'" + ConvertiInstringa(TipoMovimentoTMP) + "', "
        g_Comando = g_Comando + "'" + DateValue(DataLiquidazioneIvaTMP) + "', "
        ' The integer flag is joined with & and written unquoted as the last value.
        g_Comando = g_Comando & "" & SplitPaymentTMP & " "

        g_Comando = g_Comando + ")"

        Comando2.CommandText = g_Comando
        Comando2.Connection = ConnessioneDB
        Comando2.ExecuteNonQuery()
        Comando2.Dispose()

    End Sub

    ''' <summary>
    ''' On Error Resume Next means a failing step is skipped and the remaining keys are still
    ''' written.
    ''' </summary>
    Public Sub CreaFileIDU()

        Dim DataTMP As String
        Dim StepTMP As String = ""
        Dim Testo As String

        On Error Resume Next

        ' Deleting the file first ensures that no keys from an earlier run survive beside the new
        ' ones.
        If File.Exists(g_CartellaCondivisa + "\DatiSoftware.ini") Then

            File.Delete(g_CartellaCondivisa + "\DatiSoftware.ini")

        End If

        DataTMP = TrovaDataUltimoDocumento()

        ' Groups the document count into bands, so 37 gives "11-50". A count of zero or less
        ' matches no case and leaves StepTMP empty.
        Select Case g_NumeroDocumentiCreatiTMP

            Case 1 To 10

                StepTMP = "1-10"

            Case 11 To 50

                StepTMP = "11-50"

            Case 51 To 100

                StepTMP = "51-100"

            Case 101 To 500

                StepTMP = "101-500"

            Case 501 To 1000

                StepTMP = "501-1000"

            Case 1001 To 5000

                StepTMP = "1001-5000"

            Case Is > 5000

                StepTMP = "> 5000"

        End Select

        ' Adds 123456789012 to the numeric value of the VAT number and pads the result to twelve
        ' digits. For example, "00000000001" gives "UT123456789013". Text that Val cannot read
        ' counts as 0 and gives "UT123456789012".
        Testo = "UT" + Format(Val(g_PartitaIvaInseritaInConfigurazioni) + 123456789012.0, "000000000000")

        ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "DataUltimoIDU", TrovaDatiConfigurazioni("DataIDU"), False)

        ' LinkIDU is "Si" only when the VAT number passes ControllaPIVA, at least one document
        ' exists and the number is non-zero. VB's And evaluates all three conditions.
        If ControllaPIVA(g_PartitaIvaInseritaInConfigurazioni) = True And g_NumeroDocumentiCreatiTMP > 0 _
        And ConvertiInNumero(g_PartitaIvaInseritaInConfigurazioni) <> 0 Then

            ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "LinkIDU", "Si", False)

        Else

            ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "LinkIDU", "No", False)

        End If

        ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "IDU", Testo, False)

        If g_Attivato = True Then

            ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "Licenza", "Sollerix PRO", False)

        Else

            ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "Licenza", "Sollerix", False)

        End If

        ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "Versione", "2015", False)
        ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "Release", g_Versione, False)

        ' When a last-document date is found it is appended after a pipe, as in "11-50|" followed
        ' by the date.
        If DataTMP <> "" Then

            ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "Step", StepTMP + "|" + DataTMP, False)

        Else

            ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "Step", StepTMP, False)

        End If

        ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "Numero", g_NumeroDocumentiCreatiTMP, False)
        ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "Pr", TrovaDatiConfigurazioni("Pr"), False)
        ' The HD key stores the serial number of the C: drive.
        ScriviSuIni(g_CartellaCondivisa + "\DatiSoftware.ini", "Dati", "HD", ShowDriveInfo("c:\"), False)

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Uses the late-bound Scripting.FileSystemObject to find the drive that holds the path and
    ''' returns that drive's serial number. If creating the object or looking up the drive fails,
    ''' the error is ignored and the function returns Nothing.
    ''' </summary>
    Function ShowDriveInfo(ByVal drvpath) As String
        Dim d, dc, s, n

        On Error Resume Next

        dc = CreateObject("Scripting.FileSystemObject")

        ' GetAbsolutePathName and then GetDriveName reduce a path such as "c:\" to "c:", which is
        ' the form GetDrive accepts.
        d = dc.GetDrive(dc.GetDriveName(dc.GetAbsolutePathName(drvpath)))

        s = ""
        Select Case d.DriveType
            Case 0 : s = "Sconosciuta"
            Case 1 : s = "Rimovibile"
            Case 2 : s = "Fissa"
            Case 3 : s = "Rete"
            Case 4 : s = "CD-ROM"
            Case 5 : s = "Disco RAM"
        End Select
        n = "Unità " & d.DriveLetter & ": - " & s
        ShowDriveInfo = d.SerialNumber

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Stores only the date part in the DataIDU column of the single configuration row with Indice
    ''' 1.
    ''' </summary>
    Public Sub SalvaDataIDU(ByVal DataTMP As Date)

        Dim Comando As New OleDb.OleDbCommand

        g_Comando = "UPDATE TabellaConfigurazioni SET "
        g_Comando = g_Comando + "DataIDU = '" + DateValue(DataTMP) + "' WHERE Indice = 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the date that ControllaDataUltimaConnessioneInternet reads back from the same
    ''' configuration row.
    ''' </summary>
    Public Sub SalvaDataUltimaConnessioneInternet(ByVal DataTMP As Date)

        Dim Comando As New OleDb.OleDbCommand

        g_Comando = "UPDATE TabellaConfigurazioni SET "
        g_Comando = g_Comando + "DataUltimaConnessioneInternet = '" + DateValue(DataTMP) + "' WHERE Indice = 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the default Date value (Date.MinValue) when the row is missing or the column is
    ''' null, so callers can treat that value as "never connected".
    ''' </summary>
    Public Function ControllaDataUltimaConnessioneInternet() As Date

        Dim Comando As New OleDb.OleDbCommand
        Dim LeProprietaDB As OleDb.OleDbDataReader
        Dim DataTMP As Date

        g_Comando = "Select DataUltimaConnessioneInternet from TabellaConfigurazioni where Indice = 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        LeProprietaDB = Comando.ExecuteReader()

        If LeProprietaDB.HasRows Then

            LeProprietaDB.Read()

            If Not IsDBNull(LeProprietaDB("DataUltimaConnessioneInternet")) Then

                ' Passing the value through its string form and DateValue drops any time part.
                DataTMP = DateValue(CStr(LeProprietaDB("DataUltimaConnessioneInternet")))

            End If

        End If

        LeProprietaDB.Close()

        Return DataTMP

    End Function

    ''' <summary>
    ''' Scans rows 1 to 100 of VPagamenti and stops at the first row whose column 1 is empty,
    ''' treating it as the end of the table. It matches column 2 against the code without regard to
    ''' case and returns the field chosen by Cosa. If no row matches or Cosa is not recognised, it
    ''' returns an empty string.
    ''' </summary>
    Function TrovaDatiPagamentoDaCodice(ByVal CodicePagamento As String, ByVal Cosa As String) As String

        Dim ValoreDato As String = ""
        Dim Cont As Integer

        For Cont = 1 To 100

            If VPagamenti(Cont, 1) <> "" Then

                If UCase(VPagamenti(Cont, 2)) = UCase(ConvertiInstringa(CodicePagamento)) Then

                    Select Case Cosa

                        Case "Descrizione"

                            ValoreDato = VPagamenti(Cont, 3)

                        Case "Conto"

                            ValoreDato = VPagamenti(Cont, 16)

                        ' Flag columns 14 and 15 decide the label. If both are 1, "Bonifico" wins
                        ' because it is checked second. If both are 0, the description is used.
                        ' Any other value, such as 2 in column 14 with 0 in column 15, leaves the
                        ' result empty.
                        Case "TipoPagamento"

                            If Val(VPagamenti(Cont, 14)) = 1 Then

                                ValoreDato = "Ri.Ba."

                            End If

                            If Val(VPagamenti(Cont, 15)) = 1 Then

                                ValoreDato = "Bonifico"

                            End If

                            If Val(VPagamenti(Cont, 14)) = 0 And Val(VPagamenti(Cont, 15)) = 0 Then

                                ValoreDato = VPagamenti(Cont, 3)

                            End If

                        Case "CodicePerFatturaPA"

                            ValoreDato = VPagamenti(Cont, 17)


                    End Select

                    ' Only the first matching row is used, so later rows with the same code are
                    ' never read.
                    Exit For

                End If

            Else

                Exit For

            End If

        Next Cont

        Return ValoreDato

    End Function

    ''' <summary>
    ''' Writes nothing when automatic movements are disabled or the date is before
    ''' g_DataInizioPrimaNota. Otherwise it builds the description from the payment type and the
    ''' instalment number. For example, "Fattura 5" paid by Bonifico as instalment 2 of 3 becomes
    ''' "Fattura 5 - Bonifico (2/3)".
    ''' </summary>
    Public Sub InserisciMovimentoInPrimaNota(ByVal IndiceDocumentoTMP As Long, ByVal IndiceScadenzaTMP As Long, ByVal DataTMP As Date, ByVal ContoTMP As String, ByVal DescrizioneTMP As String, ByVal CodicePagamentoTMP As String, ByVal SoggettoTMP As String, ByVal ImportoTMP As Double, ByVal EntrateUsciteTMP As String, ByVal NumeroDiRateTMP As Integer, ByVal NumeroRataTMP As Integer)

        Dim Comando As New OleDb.OleDbCommand
        Dim ComandoTMP As String
        Dim TipoPagamento As String

        If g_DisabilitaCreazioneAutomaticaMovimenti = True Then Exit Sub

        If DataTMP < g_DataInizioPrimaNota Then Exit Sub

        TipoPagamento = TrovaDatiPagamentoDaCodice(CodicePagamentoTMP, "TipoPagamento")

        If TipoPagamento <> "" Then

            DescrizioneTMP = DescrizioneTMP + " - " + TipoPagamento

        End If

        ' The instalment suffix is added only when there are two or more instalments, so single
        ' payments keep a plain description.
        If NumeroDiRateTMP > 1 Then

            DescrizioneTMP = DescrizioneTMP & " (" & NumeroRataTMP & "/" & NumeroDiRateTMP & ")"

        End If

        ' The counter goes up before the insert runs, so it also counts an insert whose
        ' ExecuteNonQuery throws.
        g_MovimentiInseritiConProceduraAutomatica = g_MovimentiInseritiConProceduraAutomatica + 1

        ComandoTMP = "INSERT INTO TabellaPrimaNota (IndiceAssociatoDocumento, IndiceAssociatoScadenza, Data, Conto, Descrizione, Soggetto, Entrate, Uscite)"

        ComandoTMP = ComandoTMP + "VALUES ("

        ComandoTMP = ComandoTMP + "" + CStr(Val(IndiceDocumentoTMP)) + ", "
        ComandoTMP = ComandoTMP + "" + CStr(Val(IndiceScadenzaTMP)) + ", "
        ComandoTMP = ComandoTMP + "'" + DateValue(DataTMP) + "', "
        ComandoTMP = ComandoTMP + "'" + ConvertiInstringa(ContoTMP) + "', "

        ' The description is cut to its first 255 characters after conversion.
        ComandoTMP = ComandoTMP + "'" + Mid(ConvertiInstringa(DescrizioneTMP), 1, 255) + "', "

        ComandoTMP = ComandoTMP + "'" + ConvertiInstringa(SoggettoTMP) + "', "

        ' Only the exact text "Entrate" fills the Entrate column; any other value is recorded
        ' under Uscite.
        If EntrateUsciteTMP = "Entrate" Then

            ComandoTMP = ComandoTMP + "" + Str(ConvertiInNumero(ImportoTMP)) + ", "
            ComandoTMP = ComandoTMP + "null "

        Else

            ComandoTMP = ComandoTMP + "null, "
            ComandoTMP = ComandoTMP + "" + Str(ConvertiInNumero(ImportoTMP)) + " "

        End If

        ComandoTMP = ComandoTMP + ")"

        Comando.CommandText = ComandoTMP
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

    End Sub

    ''' <summary>
    ''' Depends on the same disabling flag as insertion, so nothing is removed while automatic
    ''' movements are turned off. An index of zero or less skips its own delete, and when both
    ''' indexes are positive both deletes run.
    ''' </summary>
    Public Sub CancellaMovimentiInPrimaNota(ByVal IndiceScadenzaTMP As Long, ByVal IndiceDocumentoTMP As Long)

        Dim ComandoTMP As String

        If g_DisabilitaCreazioneAutomaticaMovimenti = True Then Exit Sub

        Dim Comando As New OleDb.OleDbCommand

        If IndiceScadenzaTMP > 0 Then

            ComandoTMP = "DELETE from TabellaPrimaNota where IndiceAssociatoScadenza = " + CStr(Val(IndiceScadenzaTMP))
            Comando.CommandText = ComandoTMP
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        If IndiceDocumentoTMP > 0 Then

            ComandoTMP = "DELETE from TabellaPrimaNota where IndiceAssociatoDocumento = " + CStr(Val(IndiceDocumentoTMP))
            Comando.CommandText = ComandoTMP
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Counts the TabellaScadenze rows linked to the document and returns 0 when there are none.
    ''' </summary>
    Public Function NumeroRateDocumento(ByVal IndiceDocumentoTMP As Long) As Integer

        Dim Comando As New OleDb.OleDbCommand
        Dim LeProprietaDB As OleDb.OleDbDataReader
        Dim NumeroCalcolato As Integer = 0
        Dim ComandoTMP As String = ""

        ComandoTMP = "Select count(*) as Somma FROM TabellaScadenze where IndiceDocumentoAssociato = " + CStr(Val(IndiceDocumentoTMP))
        Comando.CommandText = ComandoTMP
        Comando.Connection = ConnessioneDB

        LeProprietaDB = Comando.ExecuteReader()

        If LeProprietaDB.HasRows Then

            LeProprietaDB.Read()

            If Not IsDBNull(LeProprietaDB("Somma")) Then

                NumeroCalcolato = LeProprietaDB("Somma")

            End If

        End If

        LeProprietaDB.Close()

        Return NumeroCalcolato

    End Function

End Module
