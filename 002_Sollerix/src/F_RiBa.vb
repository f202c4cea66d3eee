Imports System.Data.OleDb

''' <summary>
''' Bank receipts (TabellaRiba, one row per RiBa due date written by the documents). The user
''' picks the own bank (TabellaBanche: CodiceBanca, Banca, Iban), filters by due date and ticks the
''' receipts to present: the tick is RibaSelezionata. "Stampa" prints the ticked ones
''' (StampaRiba reads Dal, Al, CodiceBanca, Banca, Iban, NascondiEsportateStampate and Data) and
''' then marks them EsportataStampata = 1, after which a document no longer rebuilds them; "Esporta"
''' writes them as a CBI RiBa file for the own bank and marks them the same way.
''' </summary>
Public Class F_RiBa

    ''' <summary>
    ''' True while Load fills the bank list; AggiornaElenco exits at once while it is set, so the
    ''' grid is built only once, by the explicit call at the end of Load.
    ''' </summary>
    Dim Caricamento As Boolean = True

    Private Sub F_RiBa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Caricamento = True
        CodiceBanca.Items.Clear()
        ' The empty first item means no own bank: AggiornaElenco then applies no bank filter, and
        ' Esporta_Click refuses to export.
        CodiceBanca.Items.Add("")
        ' Only active banks are offered, ordered by code.
        Dim Comando As New OleDbCommand("Select Codice FROM TabellaBanche where Attiva = 1 order by Codice", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            CodiceBanca.Items.Add(Testo(Lettore("Codice")))
        End While
        Lettore.Close()
        ' The print date defaults to today; Stampa_Click normalises it with ConvertiInData before
        ' the report reads it.
        Data.Text = Today.ToShortDateString
        Caricamento = False
        ' Caricamento must be False before this call, or the first list would not be filled.
        AggiornaElenco()
    End Sub

    Private Sub CodiceBanca_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceBanca.SelectedIndexChanged
        ' Banca and Iban are kept on the form because the print reads them from here; the list is
        ' then refiltered by the new bank.
        Banca.Text = TrovaDatiBancaPropriaDaCodice(CodiceBanca.Text, "Banca")
        Iban.Text = TrovaDatiBancaPropriaDaCodice(CodiceBanca.Text, "Iban")
        AggiornaElenco()
    End Sub

    Private Sub NascondiEsportateStampate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NascondiEsportateStampate.CheckedChanged
        AggiornaElenco()
    End Sub

    ''' <summary>
    ''' Lists the receipts with the same filters the print uses, with RibaSelezionata as a tick.
    ''' </summary>
    Public Overrides Sub AggiornaElenco()
        If Caricamento Then Exit Sub
        Dim Comando As New OleDbCommand
        ' "Indice > 0" is a neutral first condition, so each optional filter below can be appended
        ' as " and ...".
        Dim Sql As String = "Select Indice, RibaSelezionata, DataScadenza, RagioneSociale, RiferimentoDocumento, NumeroScadenza, ImportoScadenza, BancaCliente, IbanBancaCliente, CodiceBancaPropria, EsportataStampata FROM TabellaRiba WHERE Indice > 0 "
        ' Each filter appends a positional ? and adds its parameter in the same order. OleDb binds
        ' by position, so these blocks must keep the order of the markers. For example, with Dal
        ' and a bank set and Al empty, there are two markers and two parameters: the date, then
        ' the code.
        If IsDateCris(Dal.Text) Then
            Sql &= " and DataScadenza >= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Dal.Text)
        End If
        If IsDateCris(Al.Text) Then
            Sql &= " and DataScadenza <= ? "
            Comando.Parameters.Add("?", OleDbType.Date).Value = CDate(Al.Text)
        End If
        If CodiceBanca.Text <> "" Then
            Sql &= " and CodiceBancaPropria = ? "
            Comando.Parameters.AddWithValue("?", CodiceBanca.Text)
        End If
        ' isnull also hides nothing of rows never marked: rows whose EsportataStampata was never
        ' written count as not yet printed or exported.
        If NascondiEsportateStampate.Checked Then Sql &= " and (EsportataStampata = 0 or isnull(EsportataStampata)) "
        Sql &= " ORDER BY DataScadenza "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "TabellaRiba")

        ' Unbinding and clearing the columns makes each refresh start from the bound columns
        ' alone, so exactly one Seleziona column is inserted below.
        Griglia.DataSource = Nothing
        Griglia.Columns.Clear()
        Griglia.AutoGenerateColumns = True
        Griglia.DataSource = ds.Tables("TabellaRiba").DefaultView
        Griglia.Columns("Indice").Visible = False
        Griglia.Columns("EsportataStampata").Visible = False
        ' RibaSelezionata stays in the grid, hidden, because the loop at the end reads it to set
        ' the visible tick.
        Griglia.Columns("RibaSelezionata").Visible = False
        ' The tick column mirrors RibaSelezionata and writes it back at once.
        Dim Spunta As New DataGridViewCheckBoxColumn
        Spunta.Name = "Seleziona"
        Spunta.HeaderText = "Sel."
        Spunta.Width = 40
        ' The tick column is unbound, so its values live only in the grid. They are set from
        ' RibaSelezionata after binding and written back through ImpostaSelezione.
        Griglia.Columns.Insert(0, Spunta)
        For Each Colonna As DataGridViewColumn In Griglia.Columns
            ' Only the tick is editable; every bound column is read-only.
            Colonna.ReadOnly = (Colonna.Name <> "Seleziona")
        Next
        Griglia.Columns("DataScadenza").HeaderText = "Scadenza"
        Griglia.Columns("DataScadenza").DefaultCellStyle.Format = "d"
        Griglia.Columns("RagioneSociale").HeaderText = "Cliente"
        Griglia.Columns("RagioneSociale").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("BancaCliente").HeaderText = "Banca cliente"
        Griglia.Columns("IbanBancaCliente").HeaderText = "Iban cliente"
        Griglia.Columns("RiferimentoDocumento").HeaderText = "Documento"
        Griglia.Columns("NumeroScadenza").HeaderText = "Rata"
        Griglia.Columns("ImportoScadenza").HeaderText = "Importo"
        Griglia.Columns("ImportoScadenza").DefaultCellStyle.Format = g_FormatoValuta
        Griglia.Columns("ImportoScadenza").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Griglia.Columns("CodiceBancaPropria").HeaderText = "Banca propria"
        For Each Riga As DataGridViewRow In Griglia.Rows
            ' A stored 1 ticks the row; any other value leaves it unticked.
            Riga.Cells("Seleziona").Value = (Val(Testo(Riga.Cells("RibaSelezionata").Value)) = 1)
        Next
        Griglia.ClearSelection()
        ' The total is recalculated from the restored ticks.
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Sums only the ticked rows in the grid, so it follows the current filters. For example,
    ''' ticked amounts of 100.50 and 49.50 give "RiBa selezionate: 2 - Totale: 150.00 €" when
    ''' g_DecimaliValuta is 2.
    ''' </summary>
    Sub CalcolaTotale()
        Dim Totale As Double = 0
        Dim Numero As Integer = 0
        For Each Riga As DataGridViewRow In Griglia.Rows
            If Riga.Cells("Seleziona").Value = True Then
                Totale += ConvertiInNumero(Testo(Riga.Cells("ImportoScadenza").Value))
                Numero += 1
            End If
        Next
        TotaleSelezionate.Text = "RiBa selezionate: " & Numero & "  -  Totale: " & FormatNumber(Totale, g_DecimaliValuta) & " €"
    End Sub

    ''' <summary>
    ''' Stores one tick at once. Boolean.GetHashCode gives 1 for True and 0 for False, the values
    ''' the other queries compare RibaSelezionata with.
    ''' </summary>
    Sub ImpostaSelezione(ByVal Indice As Integer, ByVal Selezionata As Boolean)
        Dim Comando As New OleDbCommand("UPDATE TabellaRiba SET RibaSelezionata = ? WHERE Indice = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Selezionata.GetHashCode)
        Comando.Parameters.AddWithValue("?", Indice)
        Comando.ExecuteNonQuery()
    End Sub

    Private Sub Griglia_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Griglia.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If Griglia.Columns(e.ColumnIndex).Name <> "Seleziona" Then Exit Sub
        ' CellContentClick arrives before the checkbox edit is committed; CommitEdit puts the new
        ' state into the cell, so the next lines read the tick just clicked rather than the old
        ' one.
        Griglia.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Dim Riga As DataGridViewRow = Griglia.Rows(e.RowIndex)
        ImpostaSelezione(CInt(Riga.Cells("Indice").Value), Riga.Cells("Seleziona").Value = True)
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Ticks every row currently listed and stores each one; rows hidden by the filters are left as
    ''' they are.
    ''' </summary>
    Private Sub SelezionaTutte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelezionaTutte.Click
        For Each Riga As DataGridViewRow In Griglia.Rows
            Riga.Cells("Seleziona").Value = True
            ImpostaSelezione(CInt(Riga.Cells("Indice").Value), True)
        Next
        CalcolaTotale()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        ' Counts ticked receipts across the whole table, not only the rows listed, matching the
        ' WHERE of the marking update below.
        Dim Conta As New OleDbCommand("Select count(*) FROM TabellaRiba WHERE RibaSelezionata = 1", ConnessioneDB)
        If Val(Testo(Conta.ExecuteScalar())) = 0 Then
            MsgBox("Attenzione selezionare le RiBa da stampare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Data.Text = ConvertiInData(Data.Text)
        g_ReportStampa = "StampaRiba"
        ' Show returns without waiting for the preview, so the marking below runs right after the
        ' preview opens.
        F_AnteprimaDiStampa.Show()
        ' The printed receipts are marked, and they leave the selection.
        Dim Segna As New OleDbCommand("UPDATE TabellaRiba SET EsportataStampata = 1, RibaSelezionata = 0 WHERE RibaSelezionata = 1", ConnessioneDB)
        Segna.ExecuteNonQuery()
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Stampa RiBa", False)
        ' With NascondiEsportateStampate ticked, the marked rows drop out of the list; otherwise
        ' they stay, unticked.
        AggiornaElenco()
    End Sub

    Private Sub Esporta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Esporta.Click
        ' Without activation the licence form is shown modally instead of exporting.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        ' EsportaRiba reads the SIA and IBAN of the own bank by this code.
        If CodiceBanca.Text = "" Then
            MsgBox("Attenzione selezionare la banca propria su cui presentare le RiBa!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Salva As New SaveFileDialog
        Salva.Filter = "File RiBa CBI|*.txt"
        Salva.FileName = "RiBa_" & Format(Today, "yyyyMMdd") & ".txt"
        Salva.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' Cancelling the dialog leaves the file and the table untouched.
        If Salva.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' A result of 0 means no listed row was ticked; EsportaRiba then writes no file, and
        ' nothing is marked.
        If EsportaRiba(Salva.FileName) = 0 Then
            MsgBox("Attenzione selezionare le RiBa da esportare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The exported receipts are marked as the printed ones, and they leave the selection.
        Dim Segna As New OleDbCommand("UPDATE TabellaRiba SET EsportataStampata = 1, RibaSelezionata = 0 WHERE RibaSelezionata = 1", ConnessioneDB)
        Segna.ExecuteNonQuery()
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione RiBa (" & Salva.FileName & ")", False)
        AggiornaElenco()
    End Sub

    ''' <summary>
    ''' Writes the ticked receipts of the list to NomeFile as a CBI RiBa file for the own bank
    ''' (records of 120 characters: IB, then 14, 20, 30, 40, 50, 51, 70 per receipt, then EF) and
    ''' returns how many were written.
    ''' </summary>
    Public Function EsportaRiba(ByVal NomeFile As String) As Integer
        ' If the code is not found, Sia and IbanProprio stay empty.
        Dim Comando As New OleDbCommand("Select SIA, Iban FROM TabellaBanche WHERE Codice = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", CodiceBanca.Text)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        Dim Sia As String = "", IbanProprio As String = ""
        ' Spaces are removed so the fixed Italian IBAN positions line up: 1-2 country, 3-4 check
        ' digits, 5 CIN, 6-10 ABI, 11-15 CAB, 16-27 account.
        If Lettore.Read() Then Sia = Testo(Lettore("SIA")) : IbanProprio = Replace(Testo(Lettore("Iban")), " ", "")
        Lettore.Close()
        Comando = New OleDbCommand("Select * FROM TabellaConfigurazioni WHERE Indice > 0", ConnessioneDB)
        Lettore = Comando.ExecuteReader()
        ' Only the first configuration row supplies the creditor's data.
        Lettore.Read()
        Dim Azienda As String = Testo(Lettore("RagioneSociale")), Indirizzo As String = Testo(Lettore("Indirizzo"))
        Dim Localita As String = Testo(Lettore("Cap")) & " " & Testo(Lettore("Comune")) & " " & Testo(Lettore("Provincia"))
        Dim PartitaIva As String = Testo(Lettore("PIva")), CodiceFiscale As String = Testo(Lettore("CodiceFiscale"))
        Lettore.Close()
        ' The creditor's tax code falls back to the VAT number.
        If CodiceFiscale = "" Then CodiceFiscale = PartitaIva

        Dim Abi As String = Mid(IbanProprio, 6, 5), Cab As String = Mid(IbanProprio, 11, 5)
        Dim Creazione As String = Format(Today, "ddMMyy")
        ' Supporto is the 12-character creation timestamp followed by SIA, cut or padded to 20.
        ' With a 5-character SIA, that is 17 characters plus 3 spaces.
        Dim Supporto As String = Campo(Format(Now, "ddMMyyHHmmss") & Sia, 20)
        Dim Righe As New List(Of String)
        ' IB header: 3 + 5 + 5 + 6 + 20 + 74 + 1 + 6 = 120 characters.
        Righe.Add(" IB" & Campo(Sia, 5) & Campo(Abi, 5) & Creazione & Supporto & Space(74) & "E" & Space(6))
        Dim Numero As Integer = 0
        Dim Totale As Long = 0
        ' Walks the grid, so only ticked rows listed under the current filters are exported. Each
        ' one is reread by Indice for fields the grid lacks.
        For Each Riga As DataGridViewRow In Griglia.Rows
            If Riga.Cells("Seleziona").Value <> True Then Continue For
            Comando = New OleDbCommand("Select * FROM TabellaRiba WHERE Indice = ?", ConnessioneDB)
            Comando.Parameters.AddWithValue("?", CInt(Riga.Cells("Indice").Value))
            Lettore = Comando.ExecuteReader()
            Lettore.Read()
            Numero += 1
            ' The seven-digit receipt number is shared by the seven records of one receipt; for
            ' example, the third receipt is "0000003".
            Dim Progressivo As String = Format(Numero, "0000000")
            ' The amount is converted to rounded cents. For example, 250.75 becomes 25075, written
            ' as "0000000025075" in the 13-digit field, and is added to the file total.
            Dim Importo As Long = CLng(Math.Round(ConvertiInNumero(Testo(Lettore("ImportoScadenza"))) * 100))
            Totale += Importo
            Dim IbanCliente As String = Replace(Testo(Lettore("IbanBancaCliente")), " ", "")
            Dim Fiscale As String = Testo(Lettore("CodiceFiscale"))
            If Fiscale = "" Then Fiscale = Testo(Lettore("PartitaIva"))
            ' Record 14 holds the due date, the amount in cents, the own ABI, CAB and account, the
            ' customer's ABI and CAB taken from their IBAN, the SIA and the customer code. Its
            ' fields add up to 120 characters.
            Righe.Add(" 14" & Progressivo & Space(12) & Format(CDate(Lettore("DataScadenza")), "ddMMyy") & "30000" & Format(Importo, "0000000000000") & "-" &
                      Campo(Abi, 5) & Campo(Cab, 5) & Campo(Mid(IbanProprio, 16, 12), 12) & Campo(Mid(IbanCliente, 6, 5), 5) & Campo(Mid(IbanCliente, 11, 5), 5) & Space(12) &
                      Campo(Sia, 5) & "4" & Campo(Testo(Lettore("CodiceAnagrafica")), 16) & Space(6) & "E")
            ' Record 20 holds the creditor's name, address, locality and VAT number, in four
            ' 24-character fields plus 14 spaces, for 120 in total.
            Righe.Add(" 20" & Progressivo & Campo(Azienda, 24) & Campo(Indirizzo, 24) & Campo(Localita, 24) & Campo(PartitaIva, 24) & Space(14))
            ' Record 30 holds the debtor's name and tax code, falling back to the VAT number: 3 +
            ' 7 + 60 + 16 + 34 = 120.
            Righe.Add(" 30" & Progressivo & Campo(Testo(Lettore("RagioneSociale")), 60) & Campo(Fiscale, 16) & Space(34))
            ' Record 40 holds the debtor's address, postcode, town with province, and bank: 3 + 7
            ' + 30 + 5 + 25 + 50 = 120.
            Righe.Add(" 40" & Progressivo & Campo(Testo(Lettore("Indirizzo")), 30) & Campo(Testo(Lettore("Cap")), 5) & Campo(Testo(Lettore("Comune")) & " " & Testo(Lettore("Provincia")), 25) & Campo(Testo(Lettore("BancaCliente")), 50))
            ' Record 50 holds the document reference with the installment number, and the
            ' creditor's tax code: 3 + 7 + 80 + 10 + 16 + 4 = 120.
            Righe.Add(" 50" & Progressivo & Campo(Testo(Lettore("RiferimentoDocumento")) & " - " & Testo(Lettore("NumeroScadenza")), 80) & Space(10) & Campo(CodiceFiscale, 16) & Space(4))
            ' Record 51 repeats the receipt number in 10 digits, then the creditor's name cut to
            ' 20 characters.
            Righe.Add(" 51" & Progressivo & Format(Numero, "0000000000") & Campo(Azienda, 20) & Space(80))
            Righe.Add(" 70" & Progressivo & Space(110))
            Lettore.Close()
        Next
        ' When nothing is ticked, the function returns before any file is created.
        If Numero = 0 Then Return 0
        ' EF trailer: receipt count, total in cents (15 digits) and record count. Righe.Count + 1
        ' includes the EF itself: two receipts give 1 + 14 + 1 = 16. The fields add up to 120.
        Righe.Add(" EF" & Campo(Sia, 5) & Campo(Abi, 5) & Creazione & Supporto & Space(6) & Format(Numero, "0000000") & Format(Totale, "000000000000000") & New String("0"c, 15) & Format(Righe.Count + 1, "0000000") & Space(24) & "E" & Space(6))
        ' Records are joined with CRLF, plus a final CRLF. With ASCII encoding, any non-ASCII
        ' character is written as '?'.
        IO.File.WriteAllText(NomeFile, String.Join(vbCrLf, Righe) & vbCrLf, System.Text.Encoding.ASCII)
        Return Numero
    End Function

    ''' <summary>Text cut or filled with spaces to Lunghezza characters, as a CBI field.</summary>
    Function Campo(ByVal Valore As String, ByVal Lunghezza As Integer) As String
        ' Pads, then cuts from the left: Campo("ABC", 5) gives "ABC  ", and Campo("ABCDEFG", 5)
        ' gives "ABCDE".
        Return Strings.Left(Valore & Space(Lunghezza), Lunghezza)
    End Function

End Class
