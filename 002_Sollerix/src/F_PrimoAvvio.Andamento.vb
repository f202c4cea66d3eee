' Fills the year-on-year trend panel of F_PrimoAvvio and its year-selection grids from
' ConnessioneDB. ValorizzaValoriAndamento runs three aggregate queries in turn on one command,
' closing each reader before the next one opens. It turns the year-to-date totals into labels and
' a percentage change with an up or down image. DimensionaGriglia and DimensionaGrigliaAnniMesi
' rebuild two grids with the same six fixed column positions. CaricaGrigliaConfrontoAnniMesi
' expects the layout DimensionaGriglia creates when it writes year rows into GrigliaPerGrafico and
' hides the value columns.
Imports System.Data.OleDb

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the dashboard figures: current-year sales and purchases up to today, the same period
    ''' one year earlier, open credits and debits due by today, and the trend percentages. Each
    ''' total is taken as an absolute value, so a negative signed sum still shows as positive and
    ''' the comparison also uses absolute values.
    ''' </summary>
    Public Sub ValorizzaValoriAndamento()

        Dim rs_FatturatoAlGiorno As OleDbDataReader
        Dim rs_FatturatoAlGiorno1 As OleDbDataReader
        Dim rs_CreditiDebitiAlGiorno As OleDbDataReader
        Dim Comando As New OleDbCommand
        Dim SommaFatturatoAlGiorno As Double
        Dim SommaFatturatoAlGiornoAnnoPrecedente As Double
        Dim SommaAcquistiAlGiorno As Double
        Dim SommaAcquistiAlGiornoAnnoPrecedente As Double
        Dim Percentuale As Double
        Dim ParoleQuery As String
        Dim StringaData As String

        LabelCreditiAl.Text = "Crediti al " & FormatDateTime(Now.Date, DateFormat.ShortDate)
        LabelDebitiAl.Text = "Debiti al " & FormatDateTime(Now.Date, DateFormat.ShortDate)

        LegendaAnnoInCorso.Text = Now.Year
        LegendaAnnoPrecedente.Text = Now.Year - 1

        ' A year that returns no row keeps its total at 0, which later hides that trend.
        SommaFatturatoAlGiorno = 0
        SommaFatturatoAlGiornoAnnoPrecedente = 0
        SommaAcquistiAlGiorno = 0
        SommaAcquistiAlGiornoAnnoPrecedente = 0
        StringaData = ""

        ' Last year's cut-off is today's day and month one year back. On 29 February it becomes 28
        ' February, because the year before a leap year is never a leap year, so 29/2 of that year
        ' would not be a valid date.
        If Val(Now.Day) = 29 And Val(Now.Month) = 2 Then
            StringaData = "28/" & Now.Month & "/" & Now.Year - 1
        Else
            StringaData = "" & Now.Day & "/" & Now.Month & "/" & Now.Year - 1
        End If

        ' Sales query: documents whose parameters create a credit or a debit and that are not from
        ' third parties (DocumentoDaTerzi = 0). It covers 1 January to today in the current year,
        ' or 1 January to StringaData in the previous year. Grouping by year gives at most two
        ' rows, each with its signed total and, through First, one date from that year that tells
        ' the rows apart.
        ParoleQuery = "Select First(DataDocumento) as DataDoc, sum(TabellaDocumenti.TotaleImponibileConSegno) as SommaTotale " & "From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) WHERE (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) and TabellaParametriDocumenti.DocumentoDaTerzi = 0 and ((" & "DataDocumento >= datevalue('01/01/" & Now.Year & "') and DataDocumento <= datevalue('" & Now.Date & "')) or (" & "DataDocumento >= datevalue('01/01/" & Now.Year - 1 & "') and DataDocumento <= datevalue('" & StringaData & "')))"
        ParoleQuery += " GROUP BY Year(DataDocumento) ORDER BY Year(DataDocumento) DESC "
        ' When the archive is in the cloud, the Jet-style text (First, datevalue, IIF) goes
        ' through TraduciQueryPerSQL before it runs; the same step comes before each query below.
        If g_ArchivioinCloud = True Then ParoleQuery = TraduciQueryPerSQL(ParoleQuery)
        Comando.CommandText = ParoleQuery
        Comando.Connection = ConnessioneDB
        ' Comando is reused for all three queries. Each reader is closed before the command runs
        ' again, so the connection has no open reader at the next ExecuteReader.
        rs_FatturatoAlGiorno = Comando.ExecuteReader()
        If rs_FatturatoAlGiorno.HasRows Then
            Do While rs_FatturatoAlGiorno.Read()

                ' The year of the First date shows which group the row belongs to. Only the
                ' current-year row updates the label, and only when its sum is not null. If no
                ' current-year row comes back, LabelFatturato keeps whatever text it already had.
                If Year(DateValue(rs_FatturatoAlGiorno!DataDoc)) = Now.Year Then
                    If IsDBNull(rs_FatturatoAlGiorno!SommaTotale) = False Then LabelFatturato.Text = FormatNumber(Math.Abs(rs_FatturatoAlGiorno!SommaTotale), g_DecimaliValuta) & " €" : SommaFatturatoAlGiorno = Math.Abs(rs_FatturatoAlGiorno!SommaTotale)
                End If
                ' The previous-year total is not displayed; it is kept only as the base of the
                ' percentage.
                If Year(DateValue(rs_FatturatoAlGiorno!DataDoc)) = Now.Year - 1 Then SommaFatturatoAlGiornoAnnoPrecedente = Math.Abs(rs_FatturatoAlGiorno!SommaTotale)
            Loop
        End If
        rs_FatturatoAlGiorno.Close()

        ' Purchases query: the same filters applied to third-party documents (DocumentoDaTerzi =
        ' 1). The period and the grouping follow DataRiferimento instead of DataDocumento.
        ParoleQuery = "Select First(DataRiferimento) as DataRif, sum(TabellaDocumenti.TotaleImponibileConSegno) as SommaTotale " & "From (TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento) WHERE (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) and TabellaParametriDocumenti.DocumentoDaTerzi = 1 and ((" & "DataRiferimento >= datevalue('01/01/" & Now.Year & "') and DataRiferimento <= datevalue('" & Now.Date & "')) or (" & "DataRiferimento >= datevalue('01/01/" & Now.Year - 1 & "') and DataRiferimento <= datevalue('" & StringaData & "')))"
        ParoleQuery += " GROUP BY Year(DataRiferimento) ORDER BY Year(DataRiferimento) DESC "
        If g_ArchivioinCloud = True Then ParoleQuery = TraduciQueryPerSQL(ParoleQuery)
        Comando.CommandText = ParoleQuery
        Comando.Connection = ConnessioneDB
        rs_FatturatoAlGiorno1 = Comando.ExecuteReader()
        If rs_FatturatoAlGiorno1.HasRows Then
            Do While rs_FatturatoAlGiorno1.Read()

                If Year(DateValue(rs_FatturatoAlGiorno1!DataRif)) = Now.Year Then
                    If IsDBNull(rs_FatturatoAlGiorno1!SommaTotale) = False Then LabelAcquisti.Text = FormatNumber(Math.Abs(rs_FatturatoAlGiorno1!SommaTotale), g_DecimaliValuta) & " €" : SommaAcquistiAlGiorno = Math.Abs(rs_FatturatoAlGiorno1!SommaTotale)
                End If
                If Year(DateValue(rs_FatturatoAlGiorno1!DataRif)) = Now.Year - 1 Then SommaAcquistiAlGiornoAnnoPrecedente = Math.Abs(rs_FatturatoAlGiorno1!SommaTotale)
            Loop
        End If
        rs_FatturatoAlGiorno1.Close()

        ' Credits and debits: open, visible maturities dated up to today, summing the outstanding
        ' ResiduoDaPagare split by side. A maturity with a non-zero Avere counts as a credit and
        ' one with a non-zero Dare as a debit. The LEFT JOIN keeps maturities with no matching
        ' document parameters. With no GROUP BY the query returns one row, whose sums are null
        ' when nothing matches, and the labels then stay unchanged.
        ParoleQuery = "select sum(IIF(Dare <> 0, ResiduoDaPagare, 0)) as SommaDiDare, sum(IIF(Avere <> 0, ResiduoDaPagare, 0)) as SommaDiAvere from TabellaScadenze LEFT JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaScadenze.CodiceDocumentoAssociato " & "where TabellaScadenze.aperta = 1 and TabellaScadenze.Visibile = 1 and TabellaScadenze.Data <= datevalue('" & Now.Date & "') "
        If g_ArchivioinCloud = True Then ParoleQuery = TraduciQueryPerSQL(ParoleQuery)
        Comando.CommandText = ParoleQuery
        Comando.Connection = ConnessioneDB
        rs_CreditiDebitiAlGiorno = Comando.ExecuteReader()
        If rs_CreditiDebitiAlGiorno.HasRows Then
            Do While rs_CreditiDebitiAlGiorno.Read()

                If IsDBNull(rs_CreditiDebitiAlGiorno!SommaDiAvere) = False Then LabelCrediti.Text = FormatNumber(Math.Abs(rs_CreditiDebitiAlGiorno!SommaDiAvere), g_DecimaliValuta) & " €"
                If IsDBNull(rs_CreditiDebitiAlGiorno!SommaDiDare) = False Then LabelDebiti.Text = FormatNumber(Math.Abs(rs_CreditiDebitiAlGiorno!SommaDiDare), g_DecimaliValuta) & " €"

            Loop
        End If
        rs_CreditiDebitiAlGiorno.Close()

        ' Label and image are made visible first and hidden again below only when no comparison is
        ' possible.
        Label36.Visible = True
        ImmagineAndamentoVendite.Visible = True

        ' The trend needs both totals to be non-zero: a zero previous total would divide by zero,
        ' and a zero current total means no current-year rows. Example: 12000 against 10000 gives
        ' (12000 - 10000) / 10000 * 100 = 20, shown as "+ 20.00 %" with the up image. 8000 against
        ' 10000 gives -20, shown as "-20.00 %" with the down image.
        If SommaFatturatoAlGiorno <> 0 And SommaFatturatoAlGiornoAnnoPrecedente <> 0 Then
            Percentuale = ((SommaFatturatoAlGiorno - SommaFatturatoAlGiornoAnnoPrecedente) / SommaFatturatoAlGiornoAnnoPrecedente) * 100
            Select Case Percentuale
                Case Is > 0
                    LabelAndamentoFatturato.Text = Format(Percentuale, "+ 0.00") & " %"
                    ImmagineAndamentoVendite.Image = ImmagineAndamentoPiu.Image
                Case Is < 0
                    LabelAndamentoFatturato.Text = Format(Percentuale, "0.00") & " %"
                    ImmagineAndamentoVendite.Image = ImmagineAndamentoMeno.Image
                ' An exact 0 % still shows its text but leaves the image as it was.
                Case Else
                    LabelAndamentoFatturato.Text = Format(Percentuale, "0.00") & " %"
            End Select
        Else
            LabelAndamentoFatturato.Text = ""
            Label36.Visible = False
            ImmagineAndamentoVendite.Visible = False
        End If

        Label37.Visible = True
        ImmagineAndamentoAcquisti.Visible = True

        ' Same comparison for purchases, using the grey up and down images.
        If SommaAcquistiAlGiorno <> 0 And SommaAcquistiAlGiornoAnnoPrecedente <> 0 Then
            Percentuale = ((SommaAcquistiAlGiorno - SommaAcquistiAlGiornoAnnoPrecedente) / SommaAcquistiAlGiornoAnnoPrecedente) * 100
            Select Case Percentuale
                Case Is > 0
                    LabelAndamentoAcquisti.Text = Format(Percentuale, "+ 0.00") & " %"
                    ImmagineAndamentoAcquisti.Image = ImmagineAndamentoPiuGrigio.Image
                Case Is < 0
                    LabelAndamentoAcquisti.Text = Format(Percentuale, "0.00") & " %"
                    ImmagineAndamentoAcquisti.Image = ImmagineAndamentoMenoGrigio.Image
                Case Else
                    LabelAndamentoAcquisti.Text = Format(Percentuale, "0.00") & " %"
            End Select
        Else
            LabelAndamentoAcquisti.Text = ""
            Label37.Visible = False
            ImmagineAndamentoAcquisti.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Resets GrigliaPerGrafico and rebuilds it with six columns at fixed positions: 0 checkbox, 1
    ''' year, 2 month, 3 sales, 4 purchases, 5 balance. CaricaGrigliaConfrontoAnniMesi addresses
    ''' cells and columns by these indices, so changing the insert order changes what it writes and
    ''' hides.
    ''' </summary>
    Public Sub DimensionaGriglia()

        ' Unbinding the data source first lets the row and column counts be set by hand. Dropping
        ' ColumnCount to 0 removes the old columns before the new ones are inserted.
        GrigliaPerGrafico.DataSource = Nothing
        GrigliaPerGrafico.RowCount = 1
        GrigliaPerGrafico.ColumnCount = 0
        GrigliaPerGrafico.Refresh()
        Dim colonna0 As New DataGridViewCheckBoxColumn
        Dim colonna5 As DataGridViewTextBoxColumn
        Dim sommaVendite As DataGridViewTextBoxColumn
        Dim ColonnaAcquisti As DataGridViewTextBoxColumn
        Dim saldoColonna As DataGridViewTextBoxColumn
        Dim ColonnaAnno As DataGridViewTextBoxColumn
        Dim j As Integer

        colonna0.HeaderText = ""
        colonna0.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        colonna0.Width = 30

        ColonnaAnno = New DataGridViewTextBoxColumn
        ColonnaAnno.HeaderText = "Anno"
        ColonnaAnno.DefaultCellStyle.ForeColor = Color.Gray
        ColonnaAnno.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaAnno.Width = 60

        colonna5 = New DataGridViewTextBoxColumn
        colonna5.HeaderText = "Mese"
        colonna5.Width = 70

        sommaVendite = New DataGridViewTextBoxColumn
        sommaVendite.HeaderText = "Vendite"
        sommaVendite.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        sommaVendite.Width = 115

        ColonnaAcquisti = New DataGridViewTextBoxColumn
        ColonnaAcquisti.HeaderText = "Acquisti"
        ColonnaAcquisti.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaAcquisti.Width = 115

        saldoColonna = New DataGridViewTextBoxColumn
        saldoColonna.HeaderText = "Saldo"
        saldoColonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        saldoColonna.Width = 115

        GrigliaPerGrafico.Columns.Insert(0, colonna0)
        GrigliaPerGrafico.Columns.Insert(1, ColonnaAnno)
        GrigliaPerGrafico.Columns.Insert(2, colonna5)
        GrigliaPerGrafico.Columns.Insert(3, sommaVendite)
        GrigliaPerGrafico.Columns.Insert(4, ColonnaAcquisti)
        GrigliaPerGrafico.Columns.Insert(5, saldoColonna)

        ' Every column is made not sortable, so clicking a header cannot reorder the rows.
        For j = 0 To GrigliaPerGrafico.ColumnCount - 1
            GrigliaPerGrafico.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    ''' <summary>
    ''' Same six-column layout for GrigliaAnniMesi, except the year column is wider (80) and the
    ''' sales, purchases and balance columns get no header text.
    ''' </summary>
    Public Sub DimensionaGrigliaAnniMesi()

        GrigliaAnniMesi.DataSource = Nothing
        GrigliaAnniMesi.RowCount = 1
        GrigliaAnniMesi.ColumnCount = 0
        GrigliaAnniMesi.Refresh()
        Dim colonna0 As New DataGridViewCheckBoxColumn
        Dim colonna5 As DataGridViewTextBoxColumn
        Dim sommaVendite As DataGridViewTextBoxColumn
        Dim ColonnaAcquisti As DataGridViewTextBoxColumn
        Dim saldoColonna As DataGridViewTextBoxColumn
        Dim ColonnaAnno As DataGridViewTextBoxColumn
        Dim j As Integer

        colonna0.HeaderText = ""
        colonna0.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        colonna0.Width = 30

        ColonnaAnno = New DataGridViewTextBoxColumn
        ColonnaAnno.HeaderText = "Anno"
        ColonnaAnno.DefaultCellStyle.ForeColor = Color.Gray
        ColonnaAnno.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaAnno.Width = 80

        colonna5 = New DataGridViewTextBoxColumn
        colonna5.HeaderText = "Mese"
        colonna5.Width = 70

        sommaVendite = New DataGridViewTextBoxColumn
        sommaVendite.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        sommaVendite.Width = 115

        ColonnaAcquisti = New DataGridViewTextBoxColumn
        ColonnaAcquisti.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaAcquisti.Width = 115

        saldoColonna = New DataGridViewTextBoxColumn
        saldoColonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        saldoColonna.Width = 115

        GrigliaAnniMesi.Columns.Insert(0, colonna0)
        GrigliaAnniMesi.Columns.Insert(1, ColonnaAnno)
        GrigliaAnniMesi.Columns.Insert(2, colonna5)
        GrigliaAnniMesi.Columns.Insert(3, sommaVendite)
        GrigliaAnniMesi.Columns.Insert(4, ColonnaAcquisti)
        GrigliaAnniMesi.Columns.Insert(5, saldoColonna)

        For j = 0 To GrigliaAnniMesi.ColumnCount - 1
            GrigliaAnniMesi.Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    ''' <summary>
    ''' Adds one row to GrigliaPerGrafico for each of the current and previous years that has
    ''' credit- or debit-creating documents. Each row has its checkbox ticked and the year shown as
    ''' "&lt; year &gt;". It then calls CaricaGrigliaAnniMesiTMP and hides columns 2 to 5, so only
    ''' the checkbox and the year stay visible.
    ''' </summary>
    Public Sub CaricaGrigliaConfrontoAnniMesi()

        ' Any run-time error in the body is skipped and execution continues with the next
        ' statement, until On Error GoTo 0 restores normal error handling at the end.
        On Error Resume Next

        Dim rs_SommaFatturatoAnni As OleDbDataReader
        Dim Comando As New OleDbCommand
        Dim ParoleQuery As String
        Dim Comando2 As New OleDbCommand

        ' Unlike the dashboard queries, this one has no DocumentoDaTerzi filter and covers whole
        ' calendar years. The ascending order puts the previous year's row first.
        ParoleQuery = "Select First(DataDocumento) as Data, sum(TabellaDocumenti.TotaleImponibileConSegno) as SommaTotale " & "From TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento " & "WHERE (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) " & "and (Year(DataDocumento) = " & Now.Year & " or Year(DataDocumento) = " & Now.Year - 1 & " )"
        ParoleQuery += " GROUP BY Year(DataDocumento) ORDER BY Year(DataDocumento)"
        If g_ArchivioinCloud = True Then ParoleQuery = TraduciQueryPerSQL(ParoleQuery)
        Comando.CommandText = ParoleQuery
        Comando.Connection = ConnessioneDB
        rs_SommaFatturatoAnni = Comando.ExecuteReader()
        If rs_SommaFatturatoAnni IsNot Nothing AndAlso rs_SommaFatturatoAnni.HasRows Then
            Do While rs_SommaFatturatoAnni.Read()

                GrigliaPerGrafico.Rows.Add()
                ' Setting 1 on the checkbox column ticks the box, so each year starts out
                ' selected.
                GrigliaPerGrafico.Rows(GrigliaPerGrafico.RowCount - 1).Cells(0).Value = 1
                GrigliaPerGrafico.Rows(GrigliaPerGrafico.RowCount - 1).Cells(1).Value = "< " & Year(DateValue(rs_SommaFatturatoAnni!Data)) & " >"

            Loop
        End If
        rs_SommaFatturatoAnni.Close()

        CaricaGrigliaAnniMesiTMP()

        GrigliaPerGrafico.Columns(2).Visible = False
        GrigliaPerGrafico.Columns(3).Visible = False
        GrigliaPerGrafico.Columns(4).Visible = False
        GrigliaPerGrafico.Columns(5).Visible = False

        On Error GoTo 0

    End Sub

End Class
