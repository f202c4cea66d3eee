''' <summary>
''' Prints the due-date rows with a positive Dare amount for the record whose index is in
''' F_SchedaAnagrafica.Indice, newest date first. ReportStart opens an OleDb reader as the data
''' source and ReportEnd closes it. Each detail row adds its amounts to three running totals before
''' its text is reformatted as currency, and GroupFooter1 prints those totals.
''' </summary>
Public Class SRAcquistiCreditiDebitiAnagrafica

  Private sqlString As String
  Private reader As OleDb.OleDbDataReader
  Private i As Integer
  ''' <summary>
  ''' Running sums of the Dare, paid and remaining amounts over the detail rows, read only in
  ''' GroupFooter1_Format.
  ''' </summary>
  Private TotaleDareTMP As Double
  Private TotalePagatoTMP As Double
  Private TotaleDaPagareTMP As Double

  Private Sub StampaGenericaV_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
    'Stampo lo storico delle scadenze con dare maggiori di zero.
    'Scelgo quali stampare nella maschera di dialogo aperta.

    sqlString = "Select * FROM TabellaScadenze where Dare > 0 and TabellaScadenze.IndiceAnagrafica = " & Val(F_SchedaAnagrafica.Indice.Text)

    ' When this global flag is set, rows whose Saldata value is 1 are left out.
    If g_VisualizzaSoloScadenzeNonSaldateInStampaSituazionePagamentiAnagrafica Then
      sqlString = sqlString & " and TabellaScadenze.Saldata <> 1 "
    End If

    sqlString = sqlString & " ORDER BY Data DESC"

    Dim command As New OleDb.OleDbCommand(sqlString, ConnessioneDB)
    reader = command.ExecuteReader()
    Me.DataSource = reader
  End Sub

  Private Sub StampaGenericaV_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd
    ' The reader is closed only if ReportStart got as far as opening it and it is still open.
    If reader IsNot Nothing AndAlso Not reader.IsClosed Then
      reader.Close()
    End If
  End Sub

  Private Sub PageHeader1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

  End Sub

  Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format

    TotaleDareTMP = TotaleDareTMP + ConvertiInNumero(Dare.Text)
    TotalePagatoTMP = TotalePagatoTMP + ConvertiInNumero(TotaleImportoPagato.Text)
    TotaleDaPagareTMP = TotaleDaPagareTMP + ConvertiInNumero(ResiduoDaPagare.Text)

    If IsDateCris(DataScadenza.Text) Then
      DataScadenza.Text = FormatDateTime(CDate(DataScadenza.Text), DateFormat.ShortDate)
    End If
    Dare.Text = FormatNumber(ConvertiInNumero(Dare.Text), g_DecimaliValuta) & " €"
    TotaleImportoPagato.Text = FormatNumber(ConvertiInNumero(TotaleImportoPagato.Text), g_DecimaliValuta) & " €"
    ResiduoDaPagare.Text = FormatNumber(ConvertiInNumero(ResiduoDaPagare.Text), g_DecimaliValuta) & " €"


    ' An amount that converts to 0, such as a payment not yet made, is shown in gray; any other
    ' amount is shown in black.
    If ConvertiInNumero(TotaleImportoPagato.Text) = 0 Then
      TotaleImportoPagato.ForeColor = Color.Gray
    Else
      TotaleImportoPagato.ForeColor = Color.Black
    End If
    If ConvertiInNumero(ResiduoDaPagare.Text) = 0 Then
      ResiduoDaPagare.ForeColor = Color.Gray
    Else
      ResiduoDaPagare.ForeColor = Color.Black
    End If

  End Sub

  Private Sub PageFooter1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

  End Sub

  Private Sub GroupFooter1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
    TotaleDare.Text = FormatNumber(TotaleDareTMP, g_DecimaliValuta) & " €"
    TotalePagato.Text = FormatNumber(TotalePagatoTMP, g_DecimaliValuta) & " €"
    TotaleDaPagare.Text = FormatNumber(TotaleDaPagareTMP, g_DecimaliValuta) & " €"
  End Sub
End Class
