Imports System.Data.OleDb

''' <summary>
''' An amount of the documents to pay apart (F_Enasarco: TotaleEnasarco/EnasarcoPagato, F_Ritenute:
''' TotaleRitenuta/RitenutaPagata; each sets the column names, the word and the report below).
''' Issued documents (DocumentoDaTerzi = 0) and received ones (= 1) are listed apart with their
''' totals paid and still to pay; a click on "Pagata" switches the paid column. The print (Report)
''' reads Dal, Al, Anagrafica and the six totals here and its rows from TabellaStampa of
''' DBLSollerix: a bold title row per side, then one row per document (Descrizione3 paid amount,
''' Descrizione4 amount due, Descrizione5 = 1 when paid).
''' </summary>
Public MustInherit Class F_ImportiDocumentiDaPagare

    ''' <summary>
    ''' Lists, for the amount column chosen by a subclass, the documents where that amount is
    ''' non-zero, filtered by date range and counterparty, and lets the user mark each as paid. Load
    ''' fills the counterparty list and calls AggiornaElenco. AggiornaElenco rebuilds both grids
    ''' from the database, then CalcolaTotali recomputes their totals. A checkbox click writes the
    ''' paid flag straight to the database and recomputes only that grid's totals. Printing copies
    ''' both grids into a print table that the preview's report reads. Caricamento stops
    ''' AggiornaElenco from querying while the counterparty list is being rebuilt.
    ''' </summary>
    Dim Caricamento As Boolean = True

    ''' <summary>Column of TabellaDocumenti holding the amount (TotaleEnasarco, TotaleRitenuta).</summary>
    Protected MustOverride ReadOnly Property ColonnaImporto As String

    ''' <summary>Column of TabellaDocumenti holding 1 when paid (EnasarcoPagato, RitenutaPagata).</summary>
    Protected MustOverride ReadOnly Property ColonnaPagata As String

    ''' <summary>The amount's name in the grid header and in the log (Enasarco, Ritenuta).</summary>
    Protected MustOverride ReadOnly Property NomeImporto As String

    ''' <summary>The report printing the list (StampaEnasarco, StampaRitenuteDAcconto).</summary>
    Protected MustOverride ReadOnly Property Report As String

    Private Sub F_ImportiDocumentiDaPagare_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        ' Raised while the combo is cleared and refilled, so a selection change during the refill
        ' makes AggiornaElenco return without querying half-built filters.
        Caricamento = True
        Anagrafica.Items.Clear()
        ' The empty first entry means no counterparty filter, because CaricaGriglia adds the
        ' RagioneSociale condition only for non-empty text.
        Anagrafica.Items.Add("")
        ' Only counterparties with at least one non-zero amount are offered, matching the rows
        ' CaricaGriglia can return.
        Dim Comando As New OleDbCommand("Select RagioneSociale FROM TabellaDocumenti where " & ColonnaImporto & " <> 0 group by RagioneSociale order by RagioneSociale", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            Anagrafica.Items.Add(Testo(Lettore("RagioneSociale")))
        End While
        Lettore.Close()
        Caricamento = False
        AggiornaElenco()
    End Sub

    Public Overrides Sub AggiornaElenco()
        ' Skipped during Load, which calls this itself once the combo is filled.
        If Caricamento Then Exit Sub
        CaricaGriglia(GrigliaUscita, 0)
        CaricaGriglia(GrigliaIngresso, 1)
        CalcolaTotali(GrigliaUscita, TotaleUscita, TotaleUscitaSaldato, TotaleUscitaDaSaldare)
        CalcolaTotali(GrigliaIngresso, TotaleIngresso, TotaleIngressoSaldato, TotaleIngressoDaSaldare)
    End Sub

    ''' <summary>
    ''' DaTerzi selects issued (0) or received (1) documents through the joined document parameters.
    ''' OleDb parameters are positional, so each Add below must follow the order of its "?" in the
    ''' SQL text.
    ''' </summary>
    Sub CaricaGriglia(ByVal Griglia As DataGridView, ByVal DaTerzi As Integer)
        Dim Comando As New OleDbCommand
        ' Column names come from the subclass properties and cannot be passed as parameters, so
        ' they are concatenated into the text.
        Dim Sql As String = "Select TabellaDocumenti.Indice, TabellaDocumenti.TipoDocumento, TabellaDocumenti.NumeroDocumento, TabellaDocumenti.SerieDocumento, " &
            "TabellaDocumenti.DataDocumento, TabellaDocumenti.RagioneSociale, TabellaDocumenti.TotaleDocumento, TabellaDocumenti." & ColonnaImporto & " as Importo, TabellaDocumenti." & ColonnaPagata & " as Pagata " &
            "FROM TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento " &
            "WHERE TabellaDocumenti." & ColonnaImporto & " <> 0 and TabellaParametriDocumenti.DocumentoDaTerzi = ? "
        Comando.Parameters.AddWithValue("?", DaTerzi)
        ' Both date bounds are inclusive. When IsDateCris rejects the text, that bound is simply
        ' left out, so an empty Dal with a valid Al lists everything up to Al.
        If IsDateCris(Dal.Text) Then
            Sql &= " and TabellaDocumenti.DataDocumento >= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Dal.Text)
        End If
        If IsDateCris(Al.Text) Then
            Sql &= " and TabellaDocumenti.DataDocumento <= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Al.Text)
        End If
        If Anagrafica.Text <> "" Then
            Sql &= " and TabellaDocumenti.RagioneSociale = ? "
            Comando.Parameters.AddWithValue("?", Anagrafica.Text)
        End If
        Sql &= " ORDER BY TabellaDocumenti.DataDocumento, TabellaDocumenti.NumeroDocumento "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Documenti")

        ' Detaching the source and clearing columns makes each reload start without the unbound
        ' Pagato column added by the previous one.
        Griglia.DataSource = Nothing
        Griglia.Columns.Clear()
        Griglia.AutoGenerateColumns = True
        Griglia.DataSource = ds.Tables("Documenti").DefaultView
        Griglia.Columns("Indice").Visible = False
        ' The stored flag stays hidden. The visible, editable checkbox is an unbound column seeded
        ' from it below, because CalcolaTotali and the click handler read the checkbox.
        Griglia.Columns("Pagata").Visible = False
        Dim Spunta As New DataGridViewCheckBoxColumn
        Spunta.Name = "Pagato"
        Spunta.HeaderText = "Pagata"
        Spunta.Width = 55
        Griglia.Columns.Add(Spunta)
        For Each Colonna As DataGridViewColumn In Griglia.Columns
            ' Every column except the checkbox is read-only, so the paid flag is the only thing a
            ' user can change here.
            Colonna.ReadOnly = (Colonna.Name <> "Pagato")
        Next
        Griglia.Columns("TipoDocumento").HeaderText = "Documento"
        Griglia.Columns("NumeroDocumento").HeaderText = "N°"
        Griglia.Columns("SerieDocumento").HeaderText = "S."
        Griglia.Columns("DataDocumento").HeaderText = "Data"
        Griglia.Columns("DataDocumento").DefaultCellStyle.Format = "d"
        Griglia.Columns("RagioneSociale").HeaderText = "Cliente / Fornitore"
        Griglia.Columns("RagioneSociale").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("TotaleDocumento").HeaderText = "Totale documento"
        Griglia.Columns("Importo").HeaderText = NomeImporto
        For Each Nome As String In New String() {"TotaleDocumento", "Importo"}
            Griglia.Columns(Nome).DefaultCellStyle.Format = g_FormatoValuta
            Griglia.Columns(Nome).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        For Each Riga As DataGridViewRow In Griglia.Rows
            ' A stored value of 1 gives a ticked box. A value of 0 or empty gives an unticked one.
            Riga.Cells("Pagato").Value = (Val(Testo(Riga.Cells("Pagata").Value)) = 1)
        Next
        Griglia.ClearSelection()
    End Sub

    ''' <summary>
    ''' Totals come from the checkboxes on screen, so this must run after CaricaGriglia has seeded
    ''' them. For example, amounts 100 (ticked) and 50 (unticked) give Totale 150, Saldato 100 and
    ''' DaSaldare 50. A checkbox with no value counts only toward Totale.
    ''' </summary>
    Sub CalcolaTotali(ByVal Griglia As DataGridView, ByVal Totale As TextBox, ByVal Saldato As TextBox, ByVal DaSaldare As TextBox)
        Dim T, S As Double
        For Each Riga As DataGridViewRow In Griglia.Rows
            Dim Importo As Double = ConvertiInNumero(Testo(Riga.Cells("Importo").Value))
            T += Importo
            If Riga.Cells("Pagato").Value = True Then S += Importo
        Next
        Totale.Text = FormatNumber(T, g_DecimaliValuta)
        Saldato.Text = FormatNumber(S, g_DecimaliValuta)
        DaSaldare.Text = FormatNumber(T - S, g_DecimaliValuta)
    End Sub

    Private Sub Griglia_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GrigliaUscita.CellContentClick, GrigliaIngresso.CellContentClick
        Dim Griglia As DataGridView = CType(sender, DataGridView)
        ' Clicks on header rows (index -1) and on any other column are ignored.
        If e.RowIndex < 0 OrElse Griglia.Columns(e.ColumnIndex).Name <> "Pagato" Then Exit Sub
        ' At CellContentClick the toggled checkbox value is not yet committed. Without this call,
        ' Value would still hold the old state and the opposite flag would be saved.
        Griglia.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Dim Riga As DataGridViewRow = Griglia.Rows(e.RowIndex)
        Dim Comando As New OleDbCommand("UPDATE TabellaDocumenti SET " & ColonnaPagata & " = ? WHERE Indice = ?", ConnessioneDB)
        ' Boolean.GetHashCode yields 1 for True and 0 for False, the same 1/0 convention that
        ' CaricaGriglia reads back.
        Comando.Parameters.AddWithValue("?", (Riga.Cells("Pagato").Value = True).GetHashCode)
        Comando.Parameters.AddWithValue("?", CInt(Riga.Cells("Indice").Value))
        Comando.ExecuteNonQuery()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, NomeImporto & " " & IIf(Riga.Cells("Pagato").Value = True, "pagata", "da pagare") & " (" & Testo(Riga.Cells("TipoDocumento").Value) & " n° " & Testo(Riga.Cells("NumeroDocumento").Value) & ")", False)
        End If
        ' Only the clicked grid's totals are recomputed. The grid is not reloaded, so its rows and
        ' scroll position stay as they are.
        If Griglia Is GrigliaUscita Then
            CalcolaTotali(GrigliaUscita, TotaleUscita, TotaleUscitaSaldato, TotaleUscitaDaSaldare)
        Else
            CalcolaTotali(GrigliaIngresso, TotaleIngresso, TotaleIngressoSaldato, TotaleIngressoDaSaldare)
        End If
    End Sub

    Private Sub Anagrafica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anagrafica.SelectedIndexChanged
        AggiornaElenco()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        ConnessioneDBLSollerix.Open()
        Try
            ' Earlier print rows are removed first, so the report shows only this list. Issued
            ' documents are written before received ones, which sets the order of the two
            ' sections.
            Dim Svuota As New OleDbCommand("DELETE FROM TabellaStampa", ConnessioneDBLSollerix)
            Svuota.ExecuteNonQuery()
            ScriviRigheStampa(GrigliaUscita, "Documenti emessi")
            ScriviRigheStampa(GrigliaIngresso, "Documenti ricevuti")
            ' The report name is set before the preview opens. Finally closes the print connection
            ' and restores the cursor, even if a write fails.
            g_ReportStampa = Report
            Me.Cursor = Cursors.WaitCursor
            F_AnteprimaDiStampa.Show()
        Finally
            Me.Cursor = Cursors.Default
            ConnessioneDBLSollerix.Close()
        End Try
    End Sub

    Sub ScriviRigheStampa(ByVal Griglia As DataGridView, ByVal Titolo As String)
        ' An empty grid writes nothing, not even its title row.
        If Griglia.RowCount = 0 Then Exit Sub
        ' The title row reuses columns 2 to 4 as headings and has Grassetto "1" for bold.
        ScriviRigaStampa(Titolo, "Cliente / Fornitore", "Pagata", "Da pagare", "", "1")
        For Each Riga As DataGridViewRow In Griglia.Rows
            Dim Importo As String = FormatNumber(ConvertiInNumero(Testo(Riga.Cells("Importo").Value)), g_DecimaliValuta)
            Dim Pagata As Boolean = (Riga.Cells("Pagato").Value = True)
            ' The series is appended right after the number, for example "Fattura n° 12A del
            ' 05/03/…". FormattedValue gives the date in the grid's short "d" format. A paid row
            ' fills Descrizione3 and sets Descrizione5 to "1". An unpaid row fills Descrizione4
            ' instead.
            ScriviRigaStampa(Testo(Riga.Cells("TipoDocumento").Value) & " n° " & Testo(Riga.Cells("NumeroDocumento").Value) & Testo(Riga.Cells("SerieDocumento").Value) & " del " & Testo(Riga.Cells("DataDocumento").FormattedValue),
                Testo(Riga.Cells("RagioneSociale").Value), IIf(Pagata, Importo, ""), IIf(Pagata, "", Importo), IIf(Pagata, "1", "0"), "0")
        Next
    End Sub

    Sub ScriviRigaStampa(ByVal D1 As String, ByVal D2 As String, ByVal D3 As String, ByVal D4 As String, ByVal D5 As String, ByVal Grassetto As String)
        Dim Comando As New OleDbCommand("INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5, Grassetto) VALUES (?, ?, ?, ?, ?, ?)", ConnessioneDBLSollerix)
        Comando.Parameters.AddWithValue("?", D1)
        Comando.Parameters.AddWithValue("?", D2)
        Comando.Parameters.AddWithValue("?", D3)
        Comando.Parameters.AddWithValue("?", D4)
        Comando.Parameters.AddWithValue("?", D5)
        ' The bold flag arrives as text and is stored as an integer: "1" becomes 1, and "0"
        ' becomes 0.
        Comando.Parameters.AddWithValue("?", CInt(Val(Grassetto)))
        Comando.ExecuteNonQuery()
    End Sub

End Class
