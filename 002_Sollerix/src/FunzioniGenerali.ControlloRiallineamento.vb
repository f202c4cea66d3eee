' Checks whether stored net prices and VAT-inclusive prices have drifted apart, and whether an
' anagrafica record has any due-date rows. The price check works either on the open
' F_SchedaArticolo form or on every row of TabellaArticoli, and records any mismatch with
' ScriviVarString. Both functions run their SQL on the shared ConnessioneDB and build it in the
' shared g_Comando, so each call overwrites whatever g_Comando held before.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Deployment.Application
Imports System.Math
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports Newtonsoft
Imports System.Drawing.Printing
Imports ActiveReports

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Returns True when a net/gross price pair differs by more than two units of the last price
    ''' decimal. Cosa = "Articolo" reads the open form's textboxes; any other value scans the whole
    ''' table.
    ''' </summary>
    Public Function ControllaSeNecessarioEseguireRiallineamentoPrezzi(ByVal Cosa As String) As Boolean

        Dim RiallinearePrezzi As Boolean = False
        Dim CmdRal As New OleDbCommand
        Dim IvaCalcolo As Double

        If Cosa = "Articolo" Then
            ' These early exits return the default False and leave the stored flag untouched.
            If VerificaFormAperto("F_SchedaArticolo") = False Then Exit Function
            If F_SchedaArticolo.CodiceIva.Text = "" Then Exit Function
        End If

        If Cosa = "Articolo" Then

            ' In the form branch the VAT percentage comes from the code in the textbox; the table
            ' branch uses the ValoreIva column instead.
            IvaCalcolo = TrovaValoreCodiceIva(F_SchedaArticolo.CodiceIva.Text)

            ' Both sides are rounded to g_DecimaliPrezzo places before comparing. Example with 2
            ' decimals: net 10.00 and VAT 22 give 12.20. A gross of 12.30 differs by 0.10, which
            ' is more than 2/10^2 = 0.02, so the flag is set. Rounding noise of 0.01 stays within
            ' the tolerance.
            If Trim(F_SchedaArticolo.PrezzoAcquistoIvaInclusa.Text) <> "" And Trim(F_SchedaArticolo.PrezzoAcquisto.Text) <> "" Then
                If Abs(FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoAcquistoIvaInclusa.Text), g_DecimaliPrezzo) - FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoAcquisto.Text) * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True
            End If
            ' The form branch never leaves early, so every filled pair is checked even after a
            ' mismatch is found. Only textboxes that are blank after trimming are skipped; a zero
            ' price is still compared.
            If Trim(F_SchedaArticolo.PrezzoVendita1IvaInclusa.Text) <> "" And Trim(F_SchedaArticolo.PrezzoVendita1.Text) <> "" Then
                If Abs(FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita1IvaInclusa.Text), g_DecimaliPrezzo) - FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita1.Text) * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True
            End If
            If Trim(F_SchedaArticolo.PrezzoVendita2IvaInclusa.Text) <> "" And Trim(F_SchedaArticolo.PrezzoVendita2.Text) <> "" Then
                If Abs(FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita2IvaInclusa.Text), g_DecimaliPrezzo) - FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita2.Text) * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True
            End If
            If Trim(F_SchedaArticolo.PrezzoVendita3IvaInclusa.Text) <> "" And Trim(F_SchedaArticolo.PrezzoVendita3.Text) <> "" Then
                If Abs(FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita3IvaInclusa.Text), g_DecimaliPrezzo) - FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita3.Text) * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True
            End If
            If Trim(F_SchedaArticolo.PrezzoVendita4IvaInclusa.Text) <> "" And Trim(F_SchedaArticolo.PrezzoVendita4.Text) <> "" Then
                If Abs(FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita4IvaInclusa.Text), g_DecimaliPrezzo) - FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita4.Text) * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True
            End If
            If Trim(F_SchedaArticolo.PrezzoVendita5IvaInclusa.Text) <> "" And Trim(F_SchedaArticolo.PrezzoVendita5.Text) <> "" Then
                If Abs(FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita5IvaInclusa.Text), g_DecimaliPrezzo) - FormatNumber(ConvertiInNumero(F_SchedaArticolo.PrezzoVendita5.Text) * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True
            End If

        Else

            ' Every row with Indice > 0 is read. Rows with a null CodiceIva or null ValoreIva are
            ' skipped entirely.
            g_Comando = "Select * from TabellaArticoli where Indice > 0 "
            CmdRal.CommandText = g_Comando
            CmdRal.Connection = ConnessioneDB
            Dim ReadRal As OleDbDataReader = CmdRal.ExecuteReader
            If ReadRal.HasRows = True Then
                Do While ReadRal.Read
                    If Not IsDBNull(ReadRal.Item("CodiceIva")) Then
                        If Not IsDBNull(ReadRal.Item("ValoreIva")) Then
                            ' The VAT stored on the row is used as it stands, so a row whose
                            ' ValoreIva no longer matches its code is checked against the stored
                            ' rate.
                            IvaCalcolo = ReadRal.Item("ValoreIva")
                            If Not IsDBNull(ReadRal.Item("PrezzoAcquistoIvaInclusa")) And Not IsDBNull(ReadRal.Item("PrezzoAcquisto")) Then
                                ' Unlike the form branch, the table branch skips pairs where
                                ' either price is zero, so an item with no purchase price never
                                ' triggers the flag.
                                If ReadRal.Item("PrezzoAcquistoIvaInclusa") <> 0 And ReadRal.Item("PrezzoAcquisto") <> 0 Then
                                    ' In the single-line If, both statements after Then belong to
                                    ' it, so Exit Do runs only on a mismatch. The scan stops at
                                    ' the first drifting row because one is enough to answer True.
                                    If Abs(FormatNumber(ReadRal.Item("PrezzoAcquistoIvaInclusa"), g_DecimaliPrezzo) - FormatNumber(ReadRal.Item("PrezzoAcquisto") * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True : Exit Do
                                End If
                            End If
                            If Not IsDBNull(ReadRal.Item("PrezzoVendita1IvaInclusa")) And Not IsDBNull(ReadRal.Item("PrezzoVendita1")) Then
                                If ReadRal.Item("PrezzoVendita1IvaInclusa") <> 0 And ReadRal.Item("PrezzoVendita1") <> 0 Then
                                    If Abs(FormatNumber(ReadRal.Item("PrezzoVendita1IvaInclusa"), g_DecimaliPrezzo) - FormatNumber(ReadRal.Item("PrezzoVendita1") * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True : Exit Do
                                End If
                            End If
                            If Not IsDBNull(ReadRal.Item("PrezzoVendita2IvaInclusa")) And Not IsDBNull(ReadRal.Item("PrezzoVendita2")) Then
                                If ReadRal.Item("PrezzoVendita2IvaInclusa") <> 0 And ReadRal.Item("PrezzoVendita2") <> 0 Then
                                    If Abs(FormatNumber(ReadRal.Item("PrezzoVendita2IvaInclusa"), g_DecimaliPrezzo) - FormatNumber(ReadRal.Item("PrezzoVendita2") * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True : Exit Do
                                End If
                            End If
                            If Not IsDBNull(ReadRal.Item("PrezzoVendita3IvaInclusa")) And Not IsDBNull(ReadRal.Item("PrezzoVendita3")) Then
                                If ReadRal.Item("PrezzoVendita3IvaInclusa") <> 0 And ReadRal.Item("PrezzoVendita3") <> 0 Then
                                    If Abs(FormatNumber(ReadRal.Item("PrezzoVendita3IvaInclusa"), g_DecimaliPrezzo) - FormatNumber(ReadRal.Item("PrezzoVendita3") * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True : Exit Do
                                End If
                            End If
                            If Not IsDBNull(ReadRal.Item("PrezzoVendita4IvaInclusa")) And Not IsDBNull(ReadRal.Item("PrezzoVendita4")) Then
                                If ReadRal.Item("PrezzoVendita4IvaInclusa") <> 0 And ReadRal.Item("PrezzoVendita4") <> 0 Then
                                    If Abs(FormatNumber(ReadRal.Item("PrezzoVendita4IvaInclusa"), g_DecimaliPrezzo) - FormatNumber(ReadRal.Item("PrezzoVendita4") * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True : Exit Do
                                End If
                            End If
                            If Not IsDBNull(ReadRal.Item("PrezzoVendita5IvaInclusa")) And Not IsDBNull(ReadRal.Item("PrezzoVendita5")) Then
                                If ReadRal.Item("PrezzoVendita5IvaInclusa") <> 0 And ReadRal.Item("PrezzoVendita5") <> 0 Then
                                    If Abs(FormatNumber(ReadRal.Item("PrezzoVendita5IvaInclusa"), g_DecimaliPrezzo) - FormatNumber(ReadRal.Item("PrezzoVendita5") * (1 + IvaCalcolo / 100), g_DecimaliPrezzo)) > 2 / 10 ^ g_DecimaliPrezzo Then RiallinearePrezzi = True : Exit Do
                                End If
                            End If

                        End If
                    End If
                Loop
            End If
            ' The reader is closed on every path through the table branch, including after Exit
            ' Do. An open reader would block further commands on the shared connection.
            ReadRal.Close()

        End If

        ' The flag is written only when a mismatch is found. A False result never clears a "SI"
        ' left by an earlier call.
        If RiallinearePrezzi = True Then ScriviVarString("EseguireRiallineamentoPrezziArticoli", "SI")

        Return RiallinearePrezzi

    End Function

    ''' <summary>
    ''' Returns True when at least one TabellaScadenze row has the given IndiceAnagrafica. "Saldate"
    ''' keeps only rows with Saldata = 1, "NonSaldate" keeps only rows with Saldata &lt;&gt; 1, and
    ''' any other string counts all rows. No return type is declared, so the Boolean comes back as
    ''' Object.
    ''' </summary>
    Function ControllaSeAnagraficaHaScadenze(ByVal IndiceAnagraficaTMP As Long, ByVal ScadenzeSaldateONonSaldate As String)

        Dim CmdSca As New OleDbCommand
        ControllaSeAnagraficaHaScadenze = False

        ' The index is concatenated as a number straight into the SQL text.
        g_Comando = "Select Indice from TabellaScadenze where IndiceAnagrafica = " & Val(IndiceAnagraficaTMP) & " "
        If ScadenzeSaldateONonSaldate = "Saldate" Then g_Comando = g_Comando & " and Saldata = 1 "
        ' Under SQL comparison rules a null Saldata fails "<> 1", so such rows are not counted as
        ' unsettled.
        If ScadenzeSaldateONonSaldate = "NonSaldate" Then g_Comando = g_Comando & " and Saldata <> 1 "
        CmdSca.CommandText = g_Comando
        CmdSca.Connection = ConnessioneDB
        Dim ReadSca As OleDbDataReader = CmdSca.ExecuteReader
        If ReadSca.HasRows = True Then
            ' A single Read is enough, since HasRows has already decided the answer; the row's
            ' content is not used.
            ReadSca.Read()
            ControllaSeAnagraficaHaScadenze = True
        End If
        ReadSca.Close()

    End Function

End Module
