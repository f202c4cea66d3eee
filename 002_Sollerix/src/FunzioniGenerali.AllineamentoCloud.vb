' Keeps the net and VAT-inclusive price columns of TabellaArticoli consistent by working out one
' side of each price pair from the other, with ValoreIva used as a percentage.
' AllineaPrezziPerCloud reads each row's own Predefinito flags to choose the direction for every
' pair. AllineaListiniPerCloud takes the direction for each price list from its arguments,
' recomputes the prices, and then rewrites the flags to match. Both build a single UPDATE over
' rows with Indice > 0 and run it on the shared ConnessioneDB, which must already be open.
Imports System
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports Ionic.Zip
Imports Newtonsoft.Json

Partial Module FunzioniGenerali

    ''' <summary>
    ''' Each column is left as it is when its own flag is 1; otherwise it is recomputed from its
    ''' partner, and a Null partner gives Null. For example, with ValoreIva = 22,
    ''' PrezzoVendita1IvaInclusa = 122, PredefinitoVendita1 = 0 and PredefinitoVendita1Ivato = 1,
    ''' PrezzoVendita1 becomes 122 / 1.22 = 100 and the gross 122 is kept.
    ''' </summary>
    Public Sub AllineaPrezziPerCloud()
        Dim Comando1 As New OleDbCommand
        Dim CmdTransfer As String

        CmdTransfer = " UPDATE TabellaArticoli SET " &
                      " PrezzoAcquisto = IIF(PredefinitoAcquisto = 1, PrezzoAcquisto, IIF(ISNULL(PrezzoAcquistoIvaInclusa), Null," &
                      "PrezzoAcquistoIvaInclusa / (1 + ValoreIva / 100))), " &
                      " PrezzoAcquistoIvaInclusa = IIF(PredefinitoAcquistoIvato = 1, PrezzoAcquistoIvaInclusa," &
                      "IIF(ISNULL(PrezzoAcquisto), Null, PrezzoAcquisto * (1 + ValoreIva / 100))), " &
                      " PrezzoVendita1 = IIF(PredefinitoVendita1 = 1, PrezzoVendita1, IIF(ISNULL(PrezzoVendita1IvaInclusa), Null," &
                      "PrezzoVendita1IvaInclusa / (1 + ValoreIva / 100))), " &
                      " PrezzoVendita1IvaInclusa = IIF(PredefinitoVendita1Ivato = 1, PrezzoVendita1IvaInclusa," &
                      "IIF(ISNULL(PrezzoVendita1), Null, PrezzoVendita1 * (1 + ValoreIva / 100))), " &
                      " PrezzoVendita2 = IIF(PredefinitoVendita2 = 1, PrezzoVendita2, IIF(ISNULL(PrezzoVendita2IvaInclusa), Null," &
                      "PrezzoVendita2IvaInclusa / (1 + ValoreIva / 100))), " &
                      " PrezzoVendita2IvaInclusa = IIF(PredefinitoVendita2Ivato = 1, PrezzoVendita2IvaInclusa," &
                      "IIF(ISNULL(PrezzoVendita2), Null, PrezzoVendita2 * (1 + ValoreIva / 100))), " &
                      " PrezzoVendita3 = IIF(PredefinitoVendita3 = 1, PrezzoVendita3, IIF(ISNULL(PrezzoVendita3IvaInclusa), Null," &
                      "PrezzoVendita3IvaInclusa / (1 + ValoreIva / 100))), " &
                      " PrezzoVendita3IvaInclusa = IIF(PredefinitoVendita3Ivato = 1, PrezzoVendita3IvaInclusa," &
                      "IIF(ISNULL(PrezzoVendita3), Null, PrezzoVendita3 * (1 + ValoreIva / 100))), " &
                      " PrezzoVendita4 = IIF(PredefinitoVendita4 = 1, PrezzoVendita4, IIF(ISNULL(PrezzoVendita4IvaInclusa), Null," &
                      "PrezzoVendita4IvaInclusa / (1 + ValoreIva / 100))), " &
                      " PrezzoVendita4IvaInclusa = IIF(PredefinitoVendita4Ivato = 1, PrezzoVendita4IvaInclusa," &
                      "IIF(ISNULL(PrezzoVendita4), Null, PrezzoVendita4 * (1 + ValoreIva / 100))), " &
                      " PrezzoVendita5 = IIF(PredefinitoVendita5 = 1, PrezzoVendita5, IIF(ISNULL(PrezzoVendita5IvaInclusa), Null," &
                      "PrezzoVendita5IvaInclusa / (1 + ValoreIva / 100))), " &
                      " PrezzoVendita5IvaInclusa = IIF(PredefinitoVendita5Ivato = 1, PrezzoVendita5IvaInclusa," &
                      "IIF(ISNULL(PrezzoVendita5), Null, PrezzoVendita5 * (1 + ValoreIva / 100))) " &
                      " WHERE Indice > 0"
        ' The text is rewritten by TraduciQueryPerSQL only in cloud mode, so it must be valid
        ' Access SQL as written here, with IIF and ISNULL.
        If g_ArchivioinCloud Then CmdTransfer = TraduciQueryPerSQL(CmdTransfer)
        Comando1.CommandText = CmdTransfer
        Comando1.Connection = ConnessioneDB
        ' Any error from the database propagates to the caller before Dispose is reached.
        Comando1.ExecuteNonQuery()
        Comando1.Dispose()

    End Sub

    ''' <summary>
    ''' Each Boolean sets the direction for one price list. True keeps the net price and derives the
    ''' VAT-inclusive one. False keeps the VAT-inclusive price and derives the net one.
    ''' </summary>
    Public Sub AllineaListiniPerCloud(ImponibileAcquisto As Boolean, ImponibileVendita1 As Boolean, ImponibileVendita2 As Boolean,
                                      ImponibileVendita3 As Boolean, ImponibileVendita4 As Boolean, ImponibileVendita5 As Boolean)
        Dim Comando2 As New OleDbCommand
        Dim Comando3 As New OleDbCommand
        Dim CmdTransfer As String

        ' Every fragment ends with a comma except the one for list 5, so the SET list closes
        ' cleanly before WHERE; reordering the lists means moving that missing comma too.
        CmdTransfer = " UPDATE TabellaArticoli SET "
        If ImponibileAcquisto Then
            ' Only the source column is tested for Null, so a value is written wherever the kept
            ' side is stored. An empty source gives an empty target.
            CmdTransfer &= " PrezzoAcquistoIvaInclusa = IIF(ISNULL(PrezzoAcquisto), Null, PrezzoAcquisto * (1 + ValoreIva / 100)), "
        Else
            ' Worked case: ValoreIva = 10 and PrezzoAcquistoIvaInclusa = 55 give PrezzoAcquisto =
            ' 55 / 1.1 = 50.
            CmdTransfer &= " PrezzoAcquisto = IIF(ISNULL(PrezzoAcquistoIvaInclusa), Null, PrezzoAcquistoIvaInclusa / (1 + ValoreIva / 100)), "
        End If
        If ImponibileVendita1 Then
            CmdTransfer &= " PrezzoVendita1IvaInclusa = IIF(ISNULL(PrezzoVendita1), Null, PrezzoVendita1 * (1 + ValoreIva / 100)), "
        Else
            CmdTransfer &= " PrezzoVendita1 = IIF(ISNULL(PrezzoVendita1IvaInclusa), Null, PrezzoVendita1IvaInclusa / (1 + ValoreIva / 100)), "
        End If
        If ImponibileVendita2 Then
            CmdTransfer &= " PrezzoVendita2IvaInclusa = IIF(ISNULL(PrezzoVendita2), Null, PrezzoVendita2 * (1 + ValoreIva / 100)), "
        Else
            CmdTransfer &= " PrezzoVendita2 = IIF(ISNULL(PrezzoVendita2IvaInclusa), Null, PrezzoVendita2IvaInclusa / (1 + ValoreIva / 100)), "
        End If
        If ImponibileVendita3 Then
            CmdTransfer &= " PrezzoVendita3IvaInclusa = IIF(ISNULL(PrezzoVendita3), Null, PrezzoVendita3 * (1 + ValoreIva / 100)), "
        Else
            CmdTransfer &= " PrezzoVendita3 = IIF(ISNULL(PrezzoVendita3IvaInclusa), Null, PrezzoVendita3IvaInclusa / (1 + ValoreIva / 100)), "
        End If
        If ImponibileVendita4 Then
            CmdTransfer &= " PrezzoVendita4IvaInclusa = IIF(ISNULL(PrezzoVendita4), Null, PrezzoVendita4 * (1 + ValoreIva / 100)), "
        Else
            CmdTransfer &= " PrezzoVendita4 = IIF(ISNULL(PrezzoVendita4IvaInclusa), Null, PrezzoVendita4IvaInclusa / (1 + ValoreIva / 100)), "
        End If
        If ImponibileVendita5 Then
            CmdTransfer &= " PrezzoVendita5IvaInclusa = IIF(ISNULL(PrezzoVendita5), Null, PrezzoVendita5 * (1 + ValoreIva / 100)) "
        Else
            CmdTransfer &= " PrezzoVendita5 = IIF(ISNULL(PrezzoVendita5IvaInclusa), Null, PrezzoVendita5IvaInclusa / (1 + ValoreIva / 100)) "
        End If
        CmdTransfer &= " WHERE Indice > 0"
        If g_ArchivioinCloud Then CmdTransfer = TraduciQueryPerSQL(CmdTransfer)
        Comando2.CommandText = CmdTransfer
        Comando2.Connection = ConnessioneDB
        ' The prices are rewritten before the flags change, so the derivation above follows the
        ' arguments rather than the flags currently stored in each row.
        Comando2.ExecuteNonQuery()
        Comando2.Dispose()

        ' Each pair is written as complementary values, 1/0 or 0/1, so that a later
        ' AllineaPrezziPerCloud keeps the same side that was kept here and recomputes the other.
        CmdTransfer = "UPDATE TabellaArticoli SET "
        If ImponibileAcquisto Then CmdTransfer &= "PredefinitoAcquisto = 1, PredefinitoAcquistoIvato = 0, " Else CmdTransfer &= "PredefinitoAcquisto = 0, PredefinitoAcquistoIvato = 1, "
        If ImponibileVendita1 Then CmdTransfer &= "PredefinitoVendita1 = 1, PredefinitoVendita1Ivato = 0, " Else CmdTransfer &= "PredefinitoVendita1 = 0, PredefinitoVendita1Ivato = 1, "
        If ImponibileVendita2 Then CmdTransfer &= "PredefinitoVendita2 = 1, PredefinitoVendita2Ivato = 0, " Else CmdTransfer &= "PredefinitoVendita2 = 0, PredefinitoVendita2Ivato = 1, "
        If ImponibileVendita3 Then CmdTransfer &= "PredefinitoVendita3 = 1, PredefinitoVendita3Ivato = 0, " Else CmdTransfer &= "PredefinitoVendita3 = 0, PredefinitoVendita3Ivato = 1, "
        If ImponibileVendita4 Then CmdTransfer &= "PredefinitoVendita4 = 1, PredefinitoVendita4Ivato = 0, " Else CmdTransfer &= "PredefinitoVendita4 = 0, PredefinitoVendita4Ivato = 1, "
        ' This is the last assignment, so it has no trailing comma before the WHERE clause
        ' appended next.
        If ImponibileVendita5 Then CmdTransfer &= "PredefinitoVendita5 = 1, PredefinitoVendita5Ivato = 0 " Else CmdTransfer &= "PredefinitoVendita5 = 0, PredefinitoVendita5Ivato = 1 "
        ' The filter matches the one used by the price update, so exactly the rows whose prices
        ' were recomputed get their flags changed.
        CmdTransfer &= "Where Indice > 0 "
        Comando3.CommandText = CmdTransfer
        Comando3.Connection = ConnessioneDB
        Comando3.ExecuteNonQuery()
        Comando3.Dispose()

    End Sub

End Module
