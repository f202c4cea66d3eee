' Helpers for article prices, discounts, VAT and existence checks used across the program.
' AggiornaPrezziArticolo is the only writer here. It chooses between the article's own price
' columns and its supplier-link row, then always records on the article whether the entered price
' was net or VAT-inclusive. It uses AggiungiIva and SottraiIva to derive the companion price. The
' lookup functions read either the shared ConnessioneDB, which must already be open since none of
' them opens it, or the in-memory tables VBanche and VPagamenti. The remaining functions are pure
' arithmetic on percentages, where CalcolaSconto, CalcolaSommaSconti and TrovaValoreNonScontato
' agree with one another on cascaded discounts.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Net.Mail
Imports Newtonsoft.Json

Partial Module FunzioniGenerali

    ''' <summary>
    ''' CosaAggiornare picks the price slot: "Acquisto" or "Vendita1" to "Vendita5". Prezzo is read
    ''' as net when IvaInclusa is False and as gross otherwise, and the other figure is derived from
    ''' ValoreIva. For example, with Prezzo 100 and ValoreIva 22, net entry stores 100 and 122,
    ''' while gross entry of 122 stores 100 and 122. Up to two UPDATE commands run: first the price
    ''' row, then the default-flag update on TabellaArticoli.
    ''' </summary>
    Public Sub AggiornaPrezziArticolo(ByVal CodiceArticolo As String, ByVal CosaAggiornare As String, ByVal Prezzo As Double, ByVal ScontoTEXT As String, ByVal Sconto1 As Double, ByVal Sconto2 As Double, ByVal ValoreIva As Double, ByVal IvaInclusa As Boolean, ByVal CodiceFornitore As String)
        Dim Comando As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Frase As String = ""
        Dim VeroAcquistoFornitoreSelezionato As Boolean = False

        If CodiceFornitore <> "" Then
            ' The supplier row is targeted only when all three hold: a purchase update, the
            ' article's AggiornaSoloPrezzoFornitore data equal to "1", and an existing
            ' article-supplier link. VB's And does not short-circuit, so both lookups run even for
            ' sales slots.
            VeroAcquistoFornitoreSelezionato = (CosaAggiornare = "Acquisto") And (TrovaDatiArticolo(CodiceArticolo, "AggiornaSoloPrezzoFornitore") = "1") And TrovaCorrispondenzaArticoloFornitore(CodiceArticolo, CodiceFornitore) = True
            If VeroAcquistoFornitoreSelezionato = True Then
                VeroAcquistoFornitoreSelezionato = True
            Else
                VeroAcquistoFornitoreSelezionato = False
            End If
        Else
            'Prezzi maestro articolo
            VeroAcquistoFornitoreSelezionato = False
        End If


        ' Master-article path, taken with no supplier code or when any of the three conditions
        ' fails.
        If VeroAcquistoFornitoreSelezionato = False Then
            If CosaAggiornare = "Acquisto" Then
                If IvaInclusa = False Then
                    ' Str formats with a period as the decimal separator whatever the regional
                    ' settings, so the numbers concatenated into the SQL stay valid literals.
                    Frase = "UPDATE TabellaArticoli SET PrezzoAcquisto = " & Str(Prezzo) & ", "
                    Frase = Frase & "PrezzoAcquistoIvaInclusa = " & Str(AggiungiIva(Prezzo, ValoreIva)) & ", "
                Else
                    Frase = "UPDATE TabellaArticoli SET PrezzoAcquisto = " & Str(SottraiIva(Prezzo, ValoreIva)) & ", "
                    Frase = Frase & "PrezzoAcquistoIvaInclusa = " & Str(Prezzo) & ", "
                End If
                ' Only the free-text discount goes through a placeholder. OleDb binds by position,
                ' so it must stay the first ? and be added before Codice below.
                Frase = Frase & "ScontoAcquistoTEXT = ?, "
                ' A zero discount is stored as NULL rather than 0, and the same rule applies to
                ' every slot and to the supplier row.
                If Sconto1 = 0 Then
                    Frase = Frase & "Sconto1Acquisto = null, "
                Else
                    Frase = Frase & "Sconto1Acquisto = " & Str(Sconto1) & ", "
                End If
                If Sconto2 = 0 Then
                    Frase = Frase & "Sconto2Acquisto = null "
                Else
                    Frase = Frase & "Sconto2Acquisto = " & Str(Sconto2) & " "
                End If
            End If
            ' Each sales slot repeats the purchase pattern with its own column names. Only one
            ' block matches, and each one restarts Frase from "UPDATE".
            If CosaAggiornare = "Vendita1" Then
                If IvaInclusa = False Then
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita1 = " & Str(Prezzo) & ", "
                    Frase = Frase & "PrezzoVendita1IvaInclusa = " & Str(AggiungiIva(Prezzo, ValoreIva)) & ", "
                Else
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita1 = " & Str(SottraiIva(Prezzo, ValoreIva)) & ", "
                    Frase = Frase & "PrezzoVendita1IvaInclusa = " & Str(Prezzo) & ", "
                End If
                Frase = Frase & "ScontoVendita1TEXT = ?, "
                If Sconto1 = 0 Then
                    Frase = Frase & "Sconto1Vendita1 = null, "
                Else
                    Frase = Frase & "Sconto1Vendita1 = " & Str(Sconto1) & ", "
                End If
                If Sconto2 = 0 Then
                    Frase = Frase & "Sconto2Vendita1 = null "
                Else
                    Frase = Frase & "Sconto2Vendita1 = " & Str(Sconto2) & " "
                End If
            End If
            If CosaAggiornare = "Vendita2" Then
                If IvaInclusa = False Then
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita2 = " & Str(Prezzo) & ", "
                    Frase = Frase & "PrezzoVendita2IvaInclusa = " & Str(AggiungiIva(Prezzo, ValoreIva)) & ", "
                Else
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita2 = " & Str(SottraiIva(Prezzo, ValoreIva)) & ", "
                    Frase = Frase & "PrezzoVendita2IvaInclusa = " & Str(Prezzo) & ", "
                End If
                Frase = Frase & "ScontoVendita2TEXT = ?, "
                If Sconto1 = 0 Then
                    Frase = Frase & "Sconto1Vendita2 = null, "
                Else
                    Frase = Frase & "Sconto1Vendita2 = " & Str(Sconto1) & ", "
                End If
                If Sconto2 = 0 Then
                    Frase = Frase & "Sconto2Vendita2 = null "
                Else
                    Frase = Frase & "Sconto2Vendita2 = " & Str(Sconto2) & " "
                End If
            End If
            If CosaAggiornare = "Vendita3" Then
                If IvaInclusa = False Then
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita3 = " & Str(Prezzo) & ", "
                    Frase = Frase & "PrezzoVendita3IvaInclusa = " & Str(AggiungiIva(Prezzo, ValoreIva)) & ", "
                Else
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita3 = " & Str(SottraiIva(Prezzo, ValoreIva)) & ", "
                    Frase = Frase & "PrezzoVendita3IvaInclusa = " & Str(Prezzo) & ", "
                End If
                Frase = Frase & "ScontoVendita3TEXT = ?, "
                If Sconto1 = 0 Then
                    Frase = Frase & "Sconto1Vendita3 = null, "
                Else
                    Frase = Frase & "Sconto1Vendita3 = " & Str(Sconto1) & ", "
                End If
                If Sconto2 = 0 Then
                    Frase = Frase & "Sconto2Vendita3 = null "
                Else
                    Frase = Frase & "Sconto2Vendita3 = " & Str(Sconto2) & " "
                End If
            End If
            If CosaAggiornare = "Vendita4" Then
                If IvaInclusa = False Then
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita4 = " & Str(Prezzo) & ", "
                    Frase = Frase & "PrezzoVendita4IvaInclusa = " & Str(AggiungiIva(Prezzo, ValoreIva)) & ", "
                Else
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita4 = " & Str(SottraiIva(Prezzo, ValoreIva)) & ", "
                    Frase = Frase & "PrezzoVendita4IvaInclusa = " & Str(Prezzo) & ", "
                End If
                Frase = Frase & "ScontoVendita4TEXT = ?, "
                If Sconto1 = 0 Then
                    Frase = Frase & "Sconto1Vendita4 = null, "
                Else
                    Frase = Frase & "Sconto1Vendita4 = " & Str(Sconto1) & ", "
                End If
                If Sconto2 = 0 Then
                    Frase = Frase & "Sconto2Vendita4 = null "
                Else
                    Frase = Frase & "Sconto2Vendita4 = " & Str(Sconto2) & " "
                End If
            End If
            If CosaAggiornare = "Vendita5" Then
                If IvaInclusa = False Then
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita5 = " & Str(Prezzo) & ", "
                    Frase = Frase & "PrezzoVendita5IvaInclusa = " & Str(AggiungiIva(Prezzo, ValoreIva)) & ", "
                Else
                    Frase = "UPDATE TabellaArticoli SET PrezzoVendita5 = " & Str(SottraiIva(Prezzo, ValoreIva)) & ", "
                    Frase = Frase & "PrezzoVendita5IvaInclusa = " & Str(Prezzo) & ", "
                End If
                Frase = Frase & "ScontoVendita5TEXT = ?, "
                If Sconto1 = 0 Then
                    Frase = Frase & "Sconto1Vendita5 = null, "
                Else
                    Frase = Frase & "Sconto1Vendita5 = " & Str(Sconto1) & ", "
                End If
                If Sconto2 = 0 Then
                    Frase = Frase & "Sconto2Vendita5 = null "
                Else
                    Frase = Frase & "Sconto2Vendita5 = " & Str(Sconto2) & " "
                End If
            End If
            ' Only the six recognised CosaAggiornare values produce a SET clause before this
            ' WHERE.
            Frase = Frase & "WHERE Codice = ? "
            Comando.CommandText = Frase
            Comando.Connection = ConnessioneDB
            ' Parameter names are ignored by OleDb; the add order matches the ? order. Nothing
            ' stands in the SET list for the text, so a Nothing value is sent as an empty string.
            Comando.Parameters.AddWithValue("ScontoTEXT", If(ScontoTEXT, ""))
            Comando.Parameters.AddWithValue("Codice", If(CodiceArticolo, ""))
            Comando.ExecuteNonQuery()

            Comando.Dispose()
        Else
            ' Supplier path: the link row keeps only a net price, so a gross entry is converted
            ' with SottraiIva and no VAT-inclusive column is written.
            Frase = "UPDATE TabellaFornitoriArticoli SET "
            If Not IvaInclusa Then
                Frase = Frase & "PrezzoFornitore = " & Str(Prezzo) & ", "
            Else
                Frase = Frase & "PrezzoFornitore = " & Str(SottraiIva(Prezzo, ValoreIva)) & ", "
            End If
            Frase = Frase & "ScontoFornitoreTEXT = ?, "
            If Sconto1 = 0 Then
                Frase = Frase & "Sconto1Fornitore = null, "
            Else
                Frase = Frase & "Sconto1Fornitore = " & Str(Sconto1) & ", "
            End If
            If Sconto2 = 0 Then
                Frase = Frase & "Sconto2Fornitore = null "
            Else
                Frase = Frase & "Sconto2Fornitore = " & Str(Sconto2) & " "
            End If
            ' The row is identified by the pair of supplier code and article code.
            Frase = Frase & "WHERE CodiceFornitore = ? and CodiceArticoloAssociato = ?"
            Comando.CommandText = Frase
            Comando.Connection = ConnessioneDB
            ' Add order must mirror the three placeholders: discount text, supplier, article.
            Comando.Parameters.AddWithValue("ScontoTEXT", If(ScontoTEXT, ""))
            Comando.Parameters.AddWithValue("CodiceFornitore", If(CodiceFornitore, ""))
            Comando.Parameters.AddWithValue("CodiceArticoloAssociato", If(CodiceArticolo, ""))
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        '************************************************
        Frase = "UPDATE TabellaArticoli SET "
        ' This runs after either path, so even a supplier-only update sets the article's flags.
        ' Each pair is written as opposite 1/0 values, marking whether the last entry for that
        ' slot was net or gross.
        If CosaAggiornare = "Acquisto" Then
            If IvaInclusa = False Then
                Frase = Frase & "PredefinitoAcquisto = 1, PredefinitoAcquistoIvato = 0 "
            Else
                Frase = Frase & "PredefinitoAcquisto = 0, PredefinitoAcquistoIvato = 1 "
            End If
        End If
        If CosaAggiornare = "Vendita1" Then
            If IvaInclusa = False Then
                Frase = Frase & "PredefinitoVendita1 = 1, PredefinitoVendita1Ivato = 0 "
            Else
                Frase = Frase & "PredefinitoVendita1 = 0, PredefinitoVendita1Ivato = 1 "
            End If
        End If
        If CosaAggiornare = "Vendita2" Then
            If IvaInclusa = False Then
                Frase = Frase & "PredefinitoVendita2 = 1, PredefinitoVendita2Ivato = 0 "
            Else
                Frase = Frase & "PredefinitoVendita2 = 0, PredefinitoVendita2Ivato = 1 "
            End If
        End If
        If CosaAggiornare = "Vendita3" Then
            If IvaInclusa = False Then
                Frase = Frase & "PredefinitoVendita3 = 1, PredefinitoVendita3Ivato = 0 "
            Else
                Frase = Frase & "PredefinitoVendita3 = 0, PredefinitoVendita3Ivato = 1 "
            End If
        End If
        If CosaAggiornare = "Vendita4" Then
            If IvaInclusa = False Then
                Frase = Frase & "PredefinitoVendita4 = 1, PredefinitoVendita4Ivato = 0 "
            Else
                Frase = Frase & "PredefinitoVendita4 = 0, PredefinitoVendita4Ivato = 1 "
            End If
        End If
        If CosaAggiornare = "Vendita5" Then
            If IvaInclusa = False Then
                Frase = Frase & "PredefinitoVendita5 = 1, PredefinitoVendita5Ivato = 0 "
            Else
                Frase = Frase & "PredefinitoVendita5 = 0, PredefinitoVendita5Ivato = 1 "
            End If
        End If
        ' The leading space only separates the clause and does not change the statement.
        Frase = Frase & " WHERE Codice = ? "
        Comando2.CommandText = Frase
        Comando2.Connection = ConnessioneDB
        Comando2.Parameters.AddWithValue("Codice", If(CodiceArticolo, ""))
        Comando2.ExecuteNonQuery()

        Comando2.Dispose()
    End Sub

    ''' <summary>
    ''' True when at least one TabellaDocumenti row references the given party index. The index is
    ''' concatenated as a number rather than bound, and only the presence of rows decides the
    ''' result.
    ''' </summary>
    Public Function EsistenzaAnagraficaNeiDocumenti(ByVal IndiceAnagraficaTMP As Long) As Boolean
        Dim Comando As New OleDbCommand
        Dim EsistenzaAnagraficaNeiDocumentiTMP As Boolean = False
        Dim Frase As String
        Dim rs_Ricerca As OleDbDataReader


        Frase = "Select Indice FROM TabellaDocumenti where IndiceAnagrafica = " & Val(IndiceAnagraficaTMP) & " "
        Comando.CommandText = Frase
        Comando.Connection = ConnessioneDB
        rs_Ricerca = Comando.ExecuteReader
        If rs_Ricerca.HasRows Then
            rs_Ricerca.Read()
            EsistenzaAnagraficaNeiDocumentiTMP = True
        End If
        rs_Ricerca.Close()

        EsistenzaAnagraficaNeiDocumenti = EsistenzaAnagraficaNeiDocumentiTMP

    End Function

    ''' <summary>
    ''' True when any document line in TabellaRighe carries this article code. HasRows alone
    ''' decides, without reading a row.
    ''' </summary>
    Public Function EsistenzaArticoloInDocumenti(ByVal CodiceArticolo As String) As Boolean
        Dim Comando As New OleDbCommand
        Dim EsistenzaArticoloInDocumentiTMP As Boolean = False
        Dim Frase As String
        Dim rs_Ricerca As OleDbDataReader


        Frase = "Select Indice FROM TabellaRighe where Codice = ? "
        Comando.CommandText = Frase
        Comando.Connection = ConnessioneDB
        Comando.Parameters.AddWithValue("Codice", If(CodiceArticolo, ""))
        rs_Ricerca = Comando.ExecuteReader
        If rs_Ricerca.HasRows Then
            EsistenzaArticoloInDocumentiTMP = True
        End If
        rs_Ricerca.Close()

        EsistenzaArticoloInDocumenti = EsistenzaArticoloInDocumentiTMP

    End Function

    ''' <summary>
    ''' Applies two discounts in cascade, the second on the already discounted value. For example,
    ''' base 100 with 10 and 5 gives 100 − 10 = 90, then 90 − 4.5 = 85.5.
    ''' </summary>
    Public Function CalcolaSconto(ByVal BaseDiCalcolo As Double, ByVal Sconto1 As Double, ByVal Sconto2 As Double) As Double
        Return BaseDiCalcolo - ((BaseDiCalcolo / 100) * Sconto1) - (((BaseDiCalcolo - ((BaseDiCalcolo / 100) * Sconto1)) / 100) * Sconto2)
    End Function

    ''' <summary>
    ''' Returns the overall percentage off. For example, full 100 and discounted 85.5 gives 14.5. A
    ''' zero full price divides a Double by zero, giving an infinite or NaN result instead of an
    ''' error.
    ''' </summary>
    Public Function CalcolaPercentualeSconto(ByVal PrezzoPieno As Double, ByVal PrezzoScontato As Double) As Double
        Return 100 - ((PrezzoScontato / PrezzoPieno) * 100)
    End Function

    ''' <summary>
    ''' Merges two cascaded percentages into one equivalent rate. For example, 10 and 5: the first
    ''' step gives 10, the second 10 + 5 − 0.5 = 14.5, matching CalcolaPercentualeSconto for the
    ''' CalcolaSconto example.
    ''' </summary>
    Public Function CalcolaSommaSconti(ByVal Sconto1 As Double, ByVal Sconto2 As Double) As Double
        Dim SCT1 As Double

        On Error Resume Next
        SCT1 = 0

        SCT1 = SCT1 + Sconto1 - ((SCT1 * Sconto1) / 100)
        SCT1 = SCT1 + Sconto2 - ((SCT1 * Sconto2) / 100)

        On Error GoTo 0

        Return SCT1
    End Function

    ''' <summary>
    ''' Undoes a single discount rate. Passing the CalcolaSommaSconti result reverses two cascaded
    ''' discounts: 85.5 × 100 / (100 − 14.5) = 100. A rate of 100 divides by zero.
    ''' </summary>
    Public Function TrovaValoreNonScontato(ByVal ValoreScontato As Double, ByVal PercentualeScontoApplicato As Double) As Double

        'Restituisce il Valore NON Scontato
        'Es. Valore ORGINALE = 497,08
        '    Valore scontato = 126,99 (Pari al 74,45 % di Sconto)
        'Il Risultato sarà 497,08

        'Questa Funzione e` fondamentale quando il Documento e` entrato con dei Valori SCONTATI e avendo le % di Sconto
        'E` il caso che succede quando legge i documenti dei fornitori
        Return (ValoreScontato * 100) / (100 - PercentualeScontoApplicato)

    End Function

    ''' <summary>
    ''' The divisor is built as text, a comma followed by the rate padded to two digits (4 becomes
    ''' "1,04"), and then converted by ConvertiInNumero. Format "00" rounds a fractional rate to a
    ''' whole number, unlike SottraiIva, which keeps decimals.
    ''' </summary>
    Public Function TrovaValoreSenzaIva(ByVal Valore As Double, ByVal Iva As Double) As Double
        'Es. Valore = 109,80
        'IVA = 22
        'Valore Senza Iva = 90,00
        Return (Valore / ConvertiInNumero("1," & Format(Iva, "00")))
    End Function

    ''' <summary>
    ''' Same text-built factor as TrovaValoreSenzaIva, used as a multiplier. With a rate of 4, 100
    ''' becomes 104.
    ''' </summary>
    Public Function TrovaValoreConIva(ByVal Valore As Double, ByVal Iva As Double) As Double
        'Es. Valore = 90,00 
        'IVA = 22
        'Valore Con Iva = 109,80
        Return (Valore * ConvertiInNumero("1," & Format(Iva, "00")))
    End Function


    ''' <summary>
    ''' Scans VBanche rows 1 to 20, comparing column 1 with the code without regard to case. The
    ''' scan stops at the first empty code, so rows must be filled from 1 without gaps. Cosa chooses
    ''' the column returned: 2 bank, 3 branch, 4 IBAN, 5 BIC, 7 account. An unmatched code or an
    ''' unknown Cosa returns an empty string.
    ''' </summary>
    Public Function TrovaDatiBancaPropriaDaCodice(ByVal CodiceBanca As String, ByVal Cosa As String) As String
        Dim Comando As New OleDbCommand
        Dim Trovato As String = ""
        For i = 1 To 20
            If VBanche(i, 1) <> "" Then
                If UCase(VBanche(i, 1)) = UCase(ConvertiInStringa(CodiceBanca)) Then

                    Select Case Cosa
                        Case "Banca"
                            Trovato = VBanche(i, 2)
                        Case "Agenzia"
                            Trovato = VBanche(i, 3)
                        Case "Iban"
                            Trovato = VBanche(i, 4)
                        Case "Bic"
                            Trovato = VBanche(i, 5)
                        Case "Conto"
                            Trovato = VBanche(i, 7)
                    End Select
                    Exit For
                End If
            Else
                Exit For
            End If
        Next

        Return Trovato
    End Function

    ''' <summary>
    ''' Walks VPagamenti rows 1 to 100 until column 1 is empty. The match itself is made on column
    ''' 2, without regard to case.
    ''' </summary>
    Public Function EsistenzaCodicePagamento(ByVal CodiceTMP As String) As Boolean
        Dim Trovato As Boolean = False

        For i = 1 To 100
            If VPagamenti(i, 1) <> "" Then
                If UCase(VPagamenti(i, 2)) = UCase(ConvertiInStringa(CodiceTMP)) Then
                    Trovato = True
                    Exit For
                End If
            Else
                Exit For
            End If
        Next

        Return Trovato
    End Function

    ''' <summary>
    ''' True when the article is the composite in at least one TabellaDistintaBase row. The SQL text
    ''' is stored in the shared g_Comando, replacing whatever it held before.
    ''' </summary>
    Public Function EsistenzaDistintaBaseArticolo(ByVal CodiceTMP As String) As Boolean

        Dim Comando As New OleDbCommand
        Dim rs_Distinta As OleDbDataReader
        Dim VeroTrovato As Boolean = False

        g_Comando = "Select Indice from TabellaDistintaBase where CodiceArticoloComposto = ? "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.Parameters.AddWithValue("CodiceArticoloComposto", If(CodiceTMP, ""))
        rs_Distinta = Comando.ExecuteReader
        If rs_Distinta.HasRows Then
            rs_Distinta.Read()
            VeroTrovato = True
        End If
        rs_Distinta.Close()

        Return VeroTrovato

    End Function

    ''' <summary>
    ''' Adds VAT as a percentage of the net amount. For example, 100 at 22 gives 122.
    ''' </summary>
    Public Function AggiungiIva(ByVal ImportoTMP As Double, ByVal IvaTMP As Double) As Double
        Return ImportoTMP + ((ImportoTMP / 100) * (IvaTMP))
    End Function

    ''' <summary>
    ''' Inverse of AggiungiIva: divides by one plus the rate. For example, 122 at 22 gives 122 /
    ''' 1.22 = 100.
    ''' </summary>
    Public Function SottraiIva(ByVal ImportoTMP As Double, ByVal IvaTMP As Double) As Double

        Dim Valore As Double

        Valore = ImportoTMP / (1 + (IvaTMP / 100))

        Return Valore
    End Function

End Module
