' Prints the due-date records of one registry entry, showing credits as positive green amounts and
' debits as negated red amounts, with totals in a group footer. ReportStart builds the query and
' binds an open data reader as the report's data source. Detail1_Format then reformats each row
' and adds it to three running totals kept in class fields. GroupFooter1_Format prints those
' totals, and ReportEnd closes the reader. The totals start at zero for each new instance of the
' report.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports System.Data.OleDb


Public Class SRVenditeCreditiDebitiAnagrafica

    Dim sqlString As String
    Dim reader As OleDbDataReader
    Dim i As Integer

    ''' <summary>
    ''' Running sums filled row by row in Detail1_Format and read only in GroupFooter1_Format.
    ''' </summary>
    Dim TotaleImportoTMP As Double
    Dim TotalePagatoTMP As Double
    Dim TotaleDaPagareTMP As Double

    Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        'Visualizza SOLO le scadenze NON SALDATE dell'anagrafica per il quale si sta
        'effettuando la stampa della situazione.

        sqlString = "Select * FROM TabellaScadenze where TabellaScadenze.IndiceAnagrafica = " _
            & Val(F_SchedaAnagrafica.Indice.Text)

        ' A global setting limits the list to records whose Saldata field is not 1, that is,
        ' unpaid ones.
        If g_VisualizzaSoloScadenzeNonSaldateInStampaSituazionePagamentiAnagrafica Then
            sqlString = sqlString & " and TabellaScadenze.Saldata <> 1 "
        End If

        ' Sorting by date, then by Indice, keeps the rows in chronological order even when several
        ' share a date.
        sqlString = sqlString & " ORDER BY Data, Indice"

        Dim command As OleDbCommand = New OleDbCommand(sqlString, ConnessioneDB)

        ' The reader must stay open while the report pulls its rows, so it is closed in ReportEnd,
        ' not here.
        reader = command.ExecuteReader

        Me.DataSource = reader


    End Sub


    Private Sub StampaGenericaV_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd
        ' The IsClosed check keeps the close from running twice on a reader that is already
        ' closed.
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        If IsDateCris(DataScadenza.Text) Then DataScadenza.Text = FormatDateTime(DataScadenza.Text, DateFormat.ShortDate)

        ' A credit row: for example, Avere 100 adds 100 to TotaleImportoTMP. The paid and residual
        ' amounts are added as read back from their reformatted text.
        If ConvertiInNumeroPerDB(Avere.Text) > 0 Then
            Importo.Text = FormatNumber(ConvertiInNumeroPerDB(Avere.Text), g_DecimaliValuta) & " €"
            TotaleImportoPagato.Text = FormatNumber(ConvertiInNumeroPerDB(TotaleImportoPagato.Text), g_DecimaliValuta) & " €"
            ResiduoDaPagare.Text = FormatNumber(ConvertiInNumeroPerDB(ResiduoDaPagare.Text), g_DecimaliValuta) & " €"

            TotaleImportoTMP = TotaleImportoTMP + ConvertiInNumeroPerDB(Avere.Text)
            TotalePagatoTMP = TotalePagatoTMP + ConvertiInNumeroPerDB(TotaleImportoPagato.Text)
            TotaleDaPagareTMP = TotaleDaPagareTMP + ConvertiInNumeroPerDB(ResiduoDaPagare.Text)

            Importo.ForeColor = Color.Green
            ResiduoDaPagare.ForeColor = Color.Green
        End If

        ' A debit row is shown negated: Dare 50 appears as -50 and lowers TotaleImportoTMP by 50.
        ' Paid and residual amounts are read back after negation, so adding them lowers those
        ' totals too. A row with both Avere and Dare above zero passes through both blocks.
        If ConvertiInNumeroPerDB(Dare.Text) > 0 Then
            Importo.Text = FormatNumber(ConvertiInNumeroPerDB(Dare.Text) * -1, g_DecimaliValuta) & " €"
            TotaleImportoPagato.Text = FormatNumber(ConvertiInNumeroPerDB(TotaleImportoPagato.Text) * -1, g_DecimaliValuta) & " €"
            ResiduoDaPagare.Text = FormatNumber(ConvertiInNumeroPerDB(ResiduoDaPagare.Text) * -1, g_DecimaliValuta) & " €"

            TotaleImportoTMP = TotaleImportoTMP - ConvertiInNumeroPerDB(Dare.Text)
            TotalePagatoTMP = TotalePagatoTMP + ConvertiInNumeroPerDB(TotaleImportoPagato.Text)
            TotaleDaPagareTMP = TotaleDaPagareTMP + ConvertiInNumeroPerDB(ResiduoDaPagare.Text)


            Importo.ForeColor = Color.Red
            ResiduoDaPagare.ForeColor = Color.Red

        End If

        'Se l'importo della scadenza è zero lo metto in grigio
        If ConvertiInNumeroPerDB(Importo.Text) = 0 Then Importo.ForeColor = Color.DarkGray
        If ConvertiInNumeroPerDB(ResiduoDaPagare.Text) = 0 Then ResiduoDaPagare.ForeColor = Color.DarkGray

    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

    End Sub


    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

        ' Saldo is negative when debits outweigh credits; the colour test below reads the sign
        ' back from this formatted text.
        Saldo.Text = FormatNumber(TotaleImportoTMP, g_DecimaliValuta) & " €"
        SaldoPagato.Text = FormatNumber(TotalePagatoTMP, g_DecimaliValuta) & " €"
        SaldoDaPagare.Text = FormatNumber(TotaleDaPagareTMP, g_DecimaliValuta) & " €"

        'Importo
        If ConvertiInNumeroPerDB(Saldo.Text) < 0 Then
            Saldo.ForeColor = Color.Red
        Else
            Saldo.ForeColor = Color.Green
        End If

        'ResiduoDaPagare
        If ConvertiInNumeroPerDB(SaldoDaPagare.Text) < 0 Then
            SaldoDaPagare.ForeColor = Color.Red
        Else
            SaldoDaPagare.ForeColor = Color.Green
        End If

    End Sub
End Class
