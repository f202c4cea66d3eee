' Sets up the Prima Nota form, restores saved preferences and lookup lists, and fills the main
' grid with ledger rows that match CompilaQuerySelezioneGenerale, ordered by date and index. Each
' grid reload ends with CalcolaTotali, which writes two sets of totals. One is the sums over the
' rows that match the current filter. The other is historical sums limited by account and by the
' Al date, plus opening balances taken either from TrovaSaldoInizialeConto for the chosen account
' or from the third column of GrigliaConti. The historical step reads GrigliaConti, so that grid
' must be filled before AggiornaGriglia runs. The KeyPress handlers move focus field by field on
' Enter and finish by calling Inserisci_Click.
Imports Microsoft.VisualBasic.Interaction
Imports System.IO
Imports System.Data.OleDb

Partial Public Class F_PrimaNota
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the title, styles both grids and restores saved settings, then loads data. The steps
    ''' run in the order that AggiornaGriglia's totals depend on.
    ''' </summary>
    Private Sub F_PrimaNota_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        Me.Text = "Sollerix    -    Prima Nota"

        ' For Access the company name is the database file name without its extension, and for a
        ' local SQL Server it is the database name. Any other database type keeps the base title.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text + "    -    Azienda: """ + IO.Path.GetFileNameWithoutExtension(g_DBNome) + """"
            Case "SQLServerLocale"
                Me.Text = Me.Text + "    -    Azienda: """ + g_NomeDatabaseSQLLocale + """"
            Case Else

        End Select

        Dim ToolTip1 As New ToolTip()

        ToolTip1.SetToolTip(Me.ApriTabellaConti, "Apri tabella conti ...")
        ToolTip1.SetToolTip(Me.InfoSaldoIniziale, "Saldo inziale conto selezionato ...")

        'Struttura griglia contenuto pagina (prima nota)
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black
        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

        'Struttura griglia contenuto pagina (conti moviemnti)
        GrigliaConti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaConti.DefaultCellStyle.ForeColor = Color.Black
        GrigliaConti.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Italic)
        GrigliaConti.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

        ' Converti10 turns the stored integer into the checkbox state. The modified flag is then
        ' reset, so the value just restored is not treated as a user change.
        DisabilitaCreazioneAutomaticaMovimenti.Checked = Converti10(LeggiVarInteger("F_PrimaNota_DisabilitaCreazioneAutomaticaMovimenti"))
        ModificatoStatoCheckDisabilitaCreazioneAutomaticaMovimenti = False

        ' The group is hidden only for a cloud archive that is not a local SQL archive.
        If (g_ArchivioinCloud = True And g_ArchivioSQLLocale = False) Then GroupBox5.Visible = False

        'Carico ultimo ordinamento
        Ordinamento.Text = LeggiVarString("F_PrimaNota_Ordinamento")
        ' An empty saved value falls back to ascending. AggiornaGriglia sorts descending only for
        ' "Decrescente", but it scrolls to the end only for exactly "Crescente".
        If Ordinamento.Text = "" Then Ordinamento.Text = "Crescente"

        'carico ultimo tipo inserimento 
        Tipo.Text = LeggiVarString("F_PrimaNota_Tipo")

        'Carico la data di inizio utilizzo prima nota
        DataInizioPrimaNota.Text = g_DataInizioPrimaNota
        DataCreazioneAutomaticaMovimenti.Text = g_DataInizioPrimaNota

        'Carico lista anni
        Anno.Items.Add("")
        ' For a current year Y the list is a blank entry, then Y+1, Y, Y-1 down to Y-10, which is
        ' twelve years. I = -1 gives the following year and I = 10 gives the oldest.
        For I As Integer = -1 To 10
            Anno.Items.Add(Year(Now) - I)
        Next


        ' Al defaults to today. CalcolaTotaliStorico uses it as the cutoff date and
        ' TrovaSaldoInizialeConto uses it to decide whether an opening balance applies.
        Al.Text = Now.Date

        ' GrigliaConti is filled before the main grid because CalcolaTotaliStorico adds its
        ' balances when no account is selected.
        CaricaAnagrafiche()
        AggiornaGrigliaConti()
        AggiornaGriglia()

    End Sub

    'Carica Anagrafiche
    Sub CaricaAnagrafiche()

        ' Any runtime error only skips to the next statement. A failed query leaves the Soggetto
        ' list empty instead of raising.
        On Error Resume Next

        Dim Cmd As New OleDbCommand
        Dim cn As OleDbDataReader

        Soggetto.Text = ""
        Soggetto.Items.Clear()

        ' Only records with Indice greater than zero are listed, sorted alphabetically by company
        ' name.
        g_Comando = "Select RagioneSociale FROM TabellaAnagrafiche WHERE Indice > 0 ORDER BY RagioneSociale "

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        cn = Cmd.ExecuteReader

        'Carichiamo anagrefica
        If cn.HasRows Then
            While cn.Read
                Soggetto.Items.Add(cn("RagioneSociale"))
            End While
        End If

        cn.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Refills both account lists, Conto for entry and ContoRic for filtering, from the same query.
    ''' Each list starts with a blank item.
    ''' </summary>
    Sub CaricaConti()

        On Error Resume Next

        Dim Cmd As New OleDbCommand
        Dim cn As OleDbDataReader

        Conto.Text = ""
        Conto.Items.Clear()

        ' The typed filter account in ContoRic is saved and put back after clearing, so the active
        ' filter survives a refill. The entry field Conto is simply emptied.
        Dim TMP As String = ContoRic.Text
        ContoRic.Text = ""
        ContoRic.Items.Clear()
        ContoRic.Text = TMP

        ' The blank first item lets the user pick no account. For ContoRic, empty text means no
        ' account filter in CalcolaTotaliStorico.
        Conto.Items.Add("")
        ContoRic.Items.Add("")

        g_Comando = "Select Conto FROM TabellaContiPrimaNota WHERE Indice > 0 ORDER BY Conto "

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        cn = Cmd.ExecuteReader

        'Carichiamo conto
        If cn.HasRows Then
            While cn.Read
                Conto.Items.Add(cn("Conto"))
                ContoRic.Items.Add(cn("Conto"))
            End While
        End If

        cn.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Rebuilds the main grid from scratch on each call: unbinds it, removes the columns, queries,
    ''' adds eleven columns in a fixed order and rebinds. It then hides helper columns, computes
    ''' totals and sets images.
    ''' </summary>
    Sub AggiornaGriglia()

        ' The grid stays hidden while its columns are torn down and rebuilt, and is shown again at
        ' the end or in the error path.
        Griglia.Visible = False

        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        ' With automatic columns off, only the inserted columns appear, each bound to its field
        ' through DataPropertyName.
        Griglia.AutoGenerateColumns = False
        Dim QUERYSELEZIONEGENERALE As String
        QUERYSELEZIONEGENERALE = "Select * From TabellaPrimaNota Where Indice > 0 " + CompilaQuerySelezioneGenerale()

        ' Indice breaks ties between entries on the same date, so order within a day stays stable
        ' in both directions.
        If Ordinamento.Text = "Decrescente" Then
            QUERYSELEZIONEGENERALE = QUERYSELEZIONEGENERALE + " ORDER BY Data DESC, Indice DESC"
        Else
            QUERYSELEZIONEGENERALE = QUERYSELEZIONEGENERALE + " ORDER BY Data, Indice"
        End If

        If g_ArchivioinCloud = True Then
            QUERYSELEZIONEGENERALE = TraduciQueryPerSQL(QUERYSELEZIONEGENERALE)
        End If

        Dim dt As DataSet
        Dim da As OleDbDataAdapter
        Dim Data1_COL As DataGridViewTextBoxColumn
        Dim Data2_COL As DataGridViewTextBoxColumn
        Dim Data3_COL As DataGridViewTextBoxColumn
        Dim Contenuto1_COL As DataGridViewImageColumn
        Dim Contenuto2_COL As DataGridViewTextBoxColumn
        Dim Contenuto3_COL As DataGridViewTextBoxColumn
        Dim Contenuto4_COL As DataGridViewTextBoxColumn
        Dim Contenuto5_COL As DataGridViewTextBoxColumn
        Dim Contenuto6_COL As DataGridViewTextBoxColumn
        Dim Contenuto7_COL As DataGridViewImageColumn

        Try
            dt = New DataSet
            da = New OleDbDataAdapter(QUERYSELEZIONEGENERALE, ConnessioneDB)
            ' The table name given here is the one the grid is bound to below.
            da.Fill(dt, "TabellaPrimaNota")

            'Creo i campi che non voglio visualizzare 
            Data1_COL = New DataGridViewTextBoxColumn
            ' The first three columns carry record keys. They are bound like the others but hidden
            ' by position after binding.
            Data1_COL.DataPropertyName = "Indice"
            Data1_COL.HeaderText = "Indice"
            Data1_COL.Name = "Indice"

            Data2_COL = New DataGridViewTextBoxColumn
            Data2_COL.DataPropertyName = "IndiceAssociatoDocumento"
            Data2_COL.HeaderText = "IndiceAssociatoDocumento"
            Data2_COL.Name = "IndiceAssociatoDocumento"

            Data3_COL = New DataGridViewTextBoxColumn
            Data3_COL.DataPropertyName = "IndiceAssociatoScadenza"
            Data3_COL.HeaderText = "IndiceAssociatoScadenza"
            Data3_COL.Name = "IndiceAssociatoScadenza"

            ' This image column has no data property, so its cells get content only from code, not
            ' from the query.
            Contenuto1_COL = New DataGridViewImageColumn
            Contenuto1_COL.DataPropertyName = ""
            Contenuto1_COL.HeaderText = ""
            Contenuto1_COL.Name = ""
            Contenuto1_COL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Contenuto1_COL.Width = 22

            ' Each data column takes the width of the matching input control plus Offset pixels.
            Dim Offset As Integer = 1

            Contenuto2_COL = New DataGridViewTextBoxColumn
            Contenuto2_COL.DataPropertyName = "Data"
            Contenuto2_COL.HeaderText = "Data"
            Contenuto2_COL.Name = "Data"
            Contenuto2_COL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Contenuto2_COL.Width = Data.Width + Offset

            Contenuto3_COL = New DataGridViewTextBoxColumn
            Contenuto3_COL.DataPropertyName = "Conto"
            Contenuto3_COL.HeaderText = "Conto"
            Contenuto3_COL.Name = "Conto"
            Contenuto3_COL.Width = Conto.Width + Offset


            ' ColumnDescrizione is an existing column on the form, reused on each rebuild instead
            ' of created here.
            ColumnDescrizione.DataPropertyName = "Descrizione"
            ColumnDescrizione.HeaderText = "Descrizione"
            ColumnDescrizione.Name = "Descrizione"

            ' The width follows the form width. At a width of 1400 it is 438 when Conto is shown
            ' and 589 when hidden. The extra 151 covers the space of the hidden Conto column.
            If Conto.Visible = True Then
                ColumnDescrizione.Width = Me.Width - 1280 + 318
            Else
                ColumnDescrizione.Width = Me.Width - 1280 + 469
            End If


            Contenuto4_COL = New DataGridViewTextBoxColumn
            Contenuto4_COL.DataPropertyName = "Soggetto"
            Contenuto4_COL.HeaderText = "Soggetto"
            Contenuto4_COL.Name = "Soggetto"
            Contenuto4_COL.Width = Soggetto.Width + Offset

            Contenuto5_COL = New DataGridViewTextBoxColumn
            Contenuto5_COL.DataPropertyName = "Entrate"
            Contenuto5_COL.HeaderText = "Entrate"
            Contenuto5_COL.Name = "Entrate"
            Contenuto5_COL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Amounts use the shared currency format, with income in green and expenses in red.
            Contenuto5_COL.DefaultCellStyle.Format = g_FormatoValuta
            Contenuto5_COL.DefaultCellStyle.BackColor = Color.WhiteSmoke
            Contenuto5_COL.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            Contenuto5_COL.DefaultCellStyle.ForeColor = Color.Green
            Contenuto5_COL.Width = Entrate.Width + Offset

            Contenuto6_COL = New DataGridViewTextBoxColumn
            Contenuto6_COL.DataPropertyName = "Uscite"
            Contenuto6_COL.HeaderText = "Uscite"
            Contenuto6_COL.Name = "Uscite"
            Contenuto6_COL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Contenuto6_COL.DefaultCellStyle.Format = g_FormatoValuta
            Contenuto6_COL.DefaultCellStyle.BackColor = Color.WhiteSmoke
            Contenuto6_COL.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            Contenuto6_COL.DefaultCellStyle.ForeColor = Color.Red
            Contenuto6_COL.Width = Uscite.Width + Offset

            Contenuto7_COL = New DataGridViewImageColumn
            ' Every row shows the image of PulsantePerImmagine in this column by default.
            Contenuto7_COL.Image = PulsantePerImmagine.Image
            Contenuto7_COL.DataPropertyName = ""
            Contenuto7_COL.HeaderText = ""
            Contenuto7_COL.Name = ""
            Contenuto7_COL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Contenuto7_COL.Width = 32

            ' The insertion order sets the column indexes used below: 0–2 are the hidden keys and
            ' 5 is Conto.
            Griglia.Columns.Insert(0, Data1_COL)
            Griglia.Columns.Insert(1, Data2_COL)
            Griglia.Columns.Insert(2, Data3_COL)
            Griglia.Columns.Insert(3, Contenuto1_COL)
            Griglia.Columns.Insert(4, Contenuto2_COL)
            Griglia.Columns.Insert(5, Contenuto3_COL)
            Griglia.Columns.Insert(6, ColumnDescrizione)
            Griglia.Columns.Insert(7, Contenuto4_COL)
            Griglia.Columns.Insert(8, Contenuto5_COL)
            Griglia.Columns.Insert(9, Contenuto6_COL)
            Griglia.Columns.Insert(10, Contenuto7_COL)

            ' Binding to the table's DefaultView fills the rows into the columns defined above.
            Griglia.DataSource = dt.Tables("TabellaPrimaNota").DefaultView

        Catch ex As Exception
            ' On failure the message is shown and the grid made visible again. The method returns
            ' before hiding columns or computing totals and images.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub
        Finally

        End Try

        'Rendiamo invisibile una colonna
        Griglia.Columns(0).Visible = False
        ' Hiding works by index, so it relies on the insertion order above.
        Griglia.Columns(1).Visible = False
        Griglia.Columns(2).Visible = False

        ' The Conto column is shown only when the Conto entry field is visible.
        Griglia.Columns(5).Visible = Conto.Visible


        ' Header clicks cannot re-sort the rows, so the grid keeps the query's date and index
        ' order.
        For I As Integer = 0 To (Griglia.ColumnCount - 1)
            Griglia.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        CalcolaTotali()

        If Ordinamento.Text = "Crescente" Then
            ' In ascending order the view scrolls to the newest rows. With RowCount 10, the first
            ' displayed row becomes index 8. Grids with two rows or fewer are left as they are.
            If Griglia.RowCount > 2 Then Griglia.FirstDisplayedScrollingRowIndex = Griglia.RowCount - 2
        End If

        ImpostaImmagini()


        Griglia.Visible = True

        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' Refreshes the filtered totals first, then the historical totals and balance.
    ''' </summary>
    Sub CalcolaTotali()

        CalcolaTotaliVisualizzati()
        CalcolaTotaliStorico()

    End Sub

    ''' <summary>
    ''' Sums the same rows the grid shows, using the same CompilaQuerySelezioneGenerale filter but
    ''' no ordering.
    ''' </summary>
    Sub CalcolaTotaliVisualizzati()

        Dim Cmd As New OleDbCommand
        Dim cn As OleDbDataReader

        g_Comando = "Select sum(Entrate) as SommaDiEntrate, sum(Uscite) as SommaDiUscite from TabellaPrimaNota where indice > 0 " + CompilaQuerySelezioneGenerale()

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        cn = Cmd.ExecuteReader


        If cn.HasRows Then

            cn.Read()

            ' SUM returns NULL when no rows match, so a NULL becomes "0" rather than being written
            ' to the label.
            If IsDBNull(cn("SommaDiEntrate")) = False Then
                TotaleEntrateVisualizzate.Text = cn("SommaDiEntrate")
            Else
                TotaleEntrateVisualizzate.Text = "0"
            End If

            If IsDBNull(cn("SommaDiUscite")) = False Then
                TotaleUsciteVisualizzate.Text = cn("SommaDiUscite")
            Else
                TotaleUsciteVisualizzate.Text = "0"
            End If

        Else 'niente da contabilizzare 
            TotaleEntrateVisualizzate.Text = "0"
            TotaleUsciteVisualizzate.Text = "0"
        End If

        cn.Close()

        ' Each total is parsed back with ConvertiInNumero, rounded by FormatNumber to
        ' g_DecimaliValuta decimals and given the " €" suffix. With 2 decimals, 100.456 shows as
        ' 100,46.
        TotaleEntrateVisualizzate.Text = FormatNumber(ConvertiInNumero(TotaleEntrateVisualizzate.Text), g_DecimaliValuta) + " €"
        TotaleUsciteVisualizzate.Text = FormatNumber(ConvertiInNumero(TotaleUsciteVisualizzate.Text), g_DecimaliValuta) + " €"

        ' The balance is taken from the texts already formatted, so it is the difference of the
        ' rounded totals.
        TotaleSaldoVisualizzati.Text = FormatNumber(ConvertiInNumero(TotaleEntrateVisualizzate.Text) - ConvertiInNumero(TotaleUsciteVisualizzate.Text), g_DecimaliValuta) + " €"

    End Sub

    ''' <summary>
    ''' Historical totals ignore the general filter. They limit only by the ContoRic account and,
    ''' when Al holds a valid date, by date up to Al. Opening balances are then added.
    ''' </summary>
    Sub CalcolaTotaliStorico()

        Dim Cmd As New OleDbCommand
        Dim cn As OleDbDataReader

        g_Comando = "Select sum(Entrate) as SommaDiEntrate, sum(Uscite) as SommaDiUscite from TabellaPrimaNota where indice > 0 "

        If ContoRic.Text <> "" Then
            g_Comando = g_Comando + " and Conto = '" + ConvertiInStringa(ContoRic.Text) + "'"
        End If

        If IsDateCris(Al.Text) Then
            ' The date condition is written with datevalue. For a cloud archive the whole command
            ' then goes through TraduciQueryPerSQL.
            g_Comando = g_Comando + " and data <= datevalue( '" + Al.Text + "') "
        End If


        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        cn = Cmd.ExecuteReader


        If cn.HasRows Then

            cn.Read()

            If IsDBNull(cn("SommaDiEntrate")) = False Then
                TotaleEntrate.Text = cn("SommaDiEntrate")
            Else
                TotaleEntrate.Text = "0"
            End If

            If IsDBNull(cn("SommaDiUscite")) = False Then
                TotaleUscite.Text = cn("SommaDiUscite")
            Else
                TotaleUscite.Text = "0"
            End If

        Else 'niente da contabilizzare 
            TotaleEntrate.Text = "0"
            TotaleUscite.Text = "0"
        End If

        cn.Close()

        ' With an account selected, its opening balance is added only when TrovaSaldoInizialeConto
        ' returns non-zero. A positive balance goes to income. A negative one is subtracted from
        ' expenses, so its size is added: -200 on top of 500 expenses gives 700.
        If ContoRic.Text <> "" Then

            If TrovaSaldoInizialeConto(ContoRic.Text, Al.Text) > 0 Then
                TotaleEntrate.Text = ConvertiInNumero(TotaleEntrate.Text) + (TrovaSaldoInizialeConto(ContoRic.Text, Al.Text))
            End If

            If TrovaSaldoInizialeConto(ContoRic.Text, Al.Text) < 0 Then
                TotaleUscite.Text = ConvertiInNumero(TotaleUscite.Text) - (TrovaSaldoInizialeConto(ContoRic.Text, Al.Text))
            End If

        Else

            ' With no account selected, the balance in the third cell of each GrigliaConti row is
            ' split the same way. Rows of 300 and -50 add 300 to income and 50 to expenses.
            For Riga As Integer = 0 To GrigliaConti.RowCount - 1
                If ConvertiInNumero(GrigliaConti.Rows(Riga).Cells(2).FormattedValue) > 0 Then
                    TotaleEntrate.Text = ConvertiInNumero(TotaleEntrate.Text) + ConvertiInNumero(GrigliaConti.Rows(Riga).Cells(2).FormattedValue)
                End If

                If ConvertiInNumero(GrigliaConti.Rows(Riga).Cells(2).FormattedValue) < 0 Then
                    TotaleUscite.Text = ConvertiInNumero(TotaleUscite.Text) - ConvertiInNumero(GrigliaConti.Rows(Riga).Cells(2).FormattedValue)
                End If
            Next

        End If

        TotaleEntrate.Text = FormatNumber(ConvertiInNumero(TotaleEntrate.Text), g_DecimaliValuta) + " €"
        TotaleUscite.Text = FormatNumber(ConvertiInNumero(TotaleUscite.Text), g_DecimaliValuta) + " €"

        ' The final balance is formatted income minus formatted expenses.
        Saldo.Text = FormatNumber(ConvertiInNumero(TotaleEntrate.Text) - ConvertiInNumero(TotaleUscite.Text), g_DecimaliValuta) + " €"

    End Sub

    ''' <summary>
    ''' Returns the account's SaldoIniziale, or 0 when the account is missing or the balance is
    ''' NULL. When ADataTMP is a valid date and DataSaldo is set, the balance counts only if
    ''' DataSaldo is on or before ADataTMP. With no valid date or no DataSaldo it counts regardless.
    ''' Only the first matching row is read.
    ''' </summary>
    Function TrovaSaldoInizialeConto(ContoTMP As String, ADataTMP As String) As Double

        Dim Cmd As New OleDbCommand
        Dim stringa As String
        Dim Leggo As OleDbDataReader

        TrovaSaldoInizialeConto = 0

        stringa = "Select * FROM TabellaContiPrimaNota where Conto = '" + ConvertiInStringa(ContoTMP) + "'"
        Cmd.CommandText = stringa
        Cmd.Connection = ConnessioneDB
        Leggo = Cmd.ExecuteReader

        If Leggo.HasRows Then

            Leggo.Read()

            If IsDBNull(Leggo("SaldoIniziale")) = False Then

                If IsDateCris(ADataTMP) = True Then

                    If IsDBNull(Leggo("DataSaldo")) = False Then

                        If DateValue(Leggo("DataSaldo")) <= DateValue(ADataTMP) Then
                            TrovaSaldoInizialeConto = Leggo("SaldoIniziale")
                        End If

                    Else
                        TrovaSaldoInizialeConto = Leggo("SaldoIniziale")
                    End If

                Else
                    TrovaSaldoInizialeConto = Leggo("SaldoIniziale")
                End If

            End If

        End If

        Leggo.Close()

    End Function

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rebuilds the grid along with its totals.
        AggiornaGriglia()
    End Sub

    Private Sub Data_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Data.KeyPress
        ' Enter fills an empty Data field with today, then moves to Conto, or to Descrizione when
        ' Conto is hidden.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            If Data.Text = "" Then
                If IsDateCris(Data.Text) = False Then
                    Data.Text = Now.Date
                End If
            End If
            If Conto.Visible = True Then
                Conto.Focus()
            Else
                Descrizione.Focus()
            End If
        End If
        ' This overrides the earlier setting: only Enter is marked handled, so it is not passed on
        ' while other keys type normally.
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub Conto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Conto.KeyPress
        ' Enter moves from the account field to the description.
        If Asc(e.KeyChar) = 13 Then
            Descrizione.Focus()
        End If
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub Descrizione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Descrizione.KeyPress
        ' Enter moves from the description to the counterpart.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            Soggetto.Focus()
        End If
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub Soggetto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Soggetto.KeyPress
        ' Enter moves from the counterpart to the income amount.
        If Asc(e.KeyChar) = 13 Then
            Entrate.Focus()
        End If
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub


    Private Sub Entrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Entrate.KeyPress
        ' A typed period becomes a comma, so either key enters the decimal separator in the
        ' amount.
        If Asc(e.KeyChar) = Asc(".") Then
            e.KeyChar = ","
        End If
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            Uscite.Focus()
        End If
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub Uscite_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Uscite.KeyPress
        ' Period is turned into a comma here too, as in Entrate.
        If Asc(e.KeyChar) = Asc(".") Then
            e.KeyChar = ","
        End If
        ' Enter on the last field submits the entry by calling Inserisci_Click directly. Unlike
        ' the other fields, e.Handled is not reset afterwards.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            Inserisci_Click("", AcceptButton)
        End If
    End Sub


End Class
