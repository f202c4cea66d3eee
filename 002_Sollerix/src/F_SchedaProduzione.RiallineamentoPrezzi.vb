' Realigns the prices stored for a production sheet's components with current warehouse data. The
' button handler first refreshes the finished article's bill-of-materials grid, because both
' lookup functions search that grid by component code. Then, for each row of the components grid,
' it writes a price and a purchase price back to TabellaAssociataSchedaProduzione and reloads the
' grid.
Imports System.Data.OleDb

Partial Public Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form


    Private Sub RiallineaPrezzi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiallineaPrezzi.Click


        Dim I As Integer


        Dim PrezzoArticolo As Double

        Dim Cmd As New OleDbCommand


        ' A produced sheet is locked only while the reservation status box is visible.
        If StatoSchedaProduzione.Text = "Produzione Effettuata" And GroupBoxStatoSchedaPrenotazione.Visible = True Then
            Exit Sub
        End If

        ' DefaultButton2 makes No the default, so pressing Enter cancels.
        If MsgBox("Attenzione, aggiornare i prezzi degli articoli inseriti in base a quelli attuali in magazzino?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Must run before the loop, because the lookups read GrigliaDistintaBaseArticoloDaProdurre
        ' and stale rows would return old values.
        AggiornaGrigliaDistintaBaseArticoloDaProdurre()

        For I = 0 To GrigliaComponenti.RowCount - 1

            PrezzoArticolo = ConvertiInNumero(TrovaDatiArticolo(GrigliaComponenti.Rows(I).Cells(3).FormattedValue, "PrezzoAcquisto"))


            g_comando = "UPDATE TabellaAssociataSchedaProduzione SET "
            ' The finished article's price type chooses the source. "Manuali" uses the price typed
            ' into the bill of materials, and any other value recomputes the price from the
            ' component's price list.
            If TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloDaProdurre.Text), "TipologiaPrezziDistinta") = "Manuali" Then
                g_Comando = g_Comando & "PrezzoArticolo = " & Str(ConvertiInNumero(TrovaPrezzoArticoloInGrigliaDistintaBase(GrigliaComponenti.Rows(I).Cells(3).FormattedValue))) & ", "
            Else
                g_Comando = g_Comando & "PrezzoArticolo = " & Str(TrovaPrezzoArticoloDaCodice(ConvertiInStringa(CStr(GrigliaComponenti.Rows(I).Cells(3).FormattedValue)), ConvertiInStringa(TrovaListinoArticoloInGrigliaDistintaBase(GrigliaComponenti.Rows(I).Cells(3).FormattedValue)), False, "")) & ", "
            End If
            ' Str always writes a period as the decimal separator, so the SQL literal stays valid
            ' under comma locales.
            g_Comando = g_Comando & "PrezzoAcquistoArticolo = " & Str(PrezzoArticolo) & " "
            g_Comando = g_Comando & "WHERE Indice = " & Val(GrigliaComponenti.Rows(I).Cells(0).FormattedValue) & " "

            Cmd.CommandText = g_Comando
            Cmd.Connection = ConnessioneDB
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()

        Next I

        AggiornaGrigliaComponenti()

    End Sub


    Public Function TrovaPrezzoArticoloInGrigliaDistintaBase(ByVal CodiceTMP As String) As String

        Dim I As Integer

        TrovaPrezzoArticoloInGrigliaDistintaBase = ""

        ' Matches column 1 by code, and the first match wins. An absent code yields an empty
        ' string.
        For I = 0 To GrigliaDistintaBaseArticoloDaProdurre.RowCount - 1

            If GrigliaDistintaBaseArticoloDaProdurre.Rows(I).Cells(1).FormattedValue = CodiceTMP Then
                TrovaPrezzoArticoloInGrigliaDistintaBase = GrigliaDistintaBaseArticoloDaProdurre.Rows(I).Cells(2).FormattedValue
                Exit For
            End If

        Next I

    End Function


    Public Function TrovaListinoArticoloInGrigliaDistintaBase(ByVal CodiceTMP As String) As String

        Dim I As Integer

        TrovaListinoArticoloInGrigliaDistintaBase = ""

        ' Same search as above, but it returns column 3, the price list.
        For I = 0 To GrigliaDistintaBaseArticoloDaProdurre.RowCount - 1

            If GrigliaDistintaBaseArticoloDaProdurre.Rows(I).Cells(1).FormattedValue = CodiceTMP Then
                TrovaListinoArticoloInGrigliaDistintaBase = GrigliaDistintaBaseArticoloDaProdurre.Rows(I).Cells(3).FormattedValue
                Exit For
            End If

        Next I

    End Function


End Class
