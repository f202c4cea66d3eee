' Drives a document list form: filter fields, grid selection, persisting the grid's sort order,
' and exporting the grid to a delimited text file. Most filter controls react to a key, click or
' dialog result by calling AggiornaGriglia, so every filter change re-queries the grid. The grid
' and the Indice text box mirror each other: selecting a row copies its first cell into Indice,
' and changing Indice selects the matching row. All queries run on the shared ConnessioneDB
' connection and overwrite the global g_Comando string. Dialogs such as F_Calendario and
' F_Informazioni exchange values with this form through globals set before and read after
' ShowDialog.
Imports System.Data.OleDb
Partial Public Class F_ElencoDocumenti
    Inherits System.Windows.Forms.Form

#Region "Pulisce input"

    ''' <summary>
    ''' Blanking Indice also raises Indice_TextChanged, where Val("") is 0 and the selection is
    ''' cleared there too; every error in the two steps is ignored, so callers inside selection
    ''' events never get an exception.
    ''' </summary>
    Public Sub PulisciCampiGriglia()
        On Error Resume Next
        Indice.Text = ""
        Griglia.ClearSelection()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Only clears the party filter fields; callers that want the list refreshed, such as
    ''' ResetRagioneSociale_Click, call AggiornaGriglia themselves.
    ''' </summary>
    Public Sub PulisciCampiRagioneSociale()
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
        Altro.Text = ""
    End Sub

    Public Sub PulisciCampiDate()
        Dal.Text = ""
        Al.Text = ""
        NumeroDocumento.Text = ""
    End Sub

#End Region

#Region "Clic Griglia"


    ''' <summary>
    ''' Copies the identifier in the first cell of the current row into Indice. Writing Indice
    ''' raises Indice_TextChanged, which looks the same value up and reselects that row. Any error,
    ''' such as CurrentRow being Nothing, is swallowed, and Indice keeps its old text.
    ''' </summary>
    Private Sub Griglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Griglia.Click

        On Error Resume Next

        ' With no selected row or a grid of at most one column there is nothing meaningful to
        ' copy; both conditions are evaluated because Or does not short-circuit.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub

        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue

        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Opens the document detail for the row held in Indice. In cloud archive mode a detail form
    ''' that is already visible blocks opening another one.
    ''' </summary>
    Private Sub Griglia_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Griglia.DoubleClick

        If g_ArchivioinCloud Then
            If F_Documenti.Visible Then Exit Sub
        End If

        ' Val turns "" or non-numeric text into 0, so an empty or cleared Indice never opens a
        ' document.
        If Val(Indice.Text) <> 0 Then
            Cursor = Cursors.WaitCursor
            ' Scroll position, selected row and document index go into shared globals that other
            ' code can read after the detail form is reopened.
            g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
            g_RigaSelezionataElencoDocumenti = Griglia.CurrentRow.Index
            g_IndiceDocumento = Val(Indice.Text)
            ' With the default form instance, Close disposes the form and the next access builds a
            ' new one, so Show starts from the freshly set g_IndiceDocumento instead of bringing
            ' an old instance forward.
            F_Documenti.Close()
            F_Documenti.Show()
            Cursor = Cursors.Default
        End If

    End Sub


    Private Sub Griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress

        Dim s As Short = Asc(e.KeyChar)

        ' Character 27 is Escape; it clears both the selection and Indice.
        If s = 27 Then
            'Esc
            PulisciCampiGriglia()
        End If

    End Sub

    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Griglia.KeyDown

        ' Suppressing Enter stops the grid's default move to the next row, so the current row
        ' stays selected.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True

    End Sub

    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Griglia.SelectionChanged
        'Questo evento comprende la pulizia dei campi
        If Griglia.SelectedRows.Count > 0 Then
            ' The arguments are placeholders, because Griglia_Click ignores sender and e; this
            ' makes keyboard and code-driven selection changes update Indice just like a mouse
            ' click.
            Griglia_Click("", AcceptButton)
        Else
            PulisciCampiGriglia()
        End If
    End Sub

    Private Sub Griglia_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        ' The selection is cleared before the sort is saved so Indice does not keep pointing at a
        ' row whose position the re-sort changes.
        PulisciCampiGriglia()
        SalvaOrdinamentoGriglia(Name, Griglia.Name, e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Keeps the grid selection in step with Indice. 0 or empty text clears the selection; any
    ''' other value selects the row TrovaRowSelezionata returns, and errors such as an empty grid
    ''' are ignored.
    ''' </summary>
    Private Sub Indice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indice.TextChanged

        On Error Resume Next

        If Val(Indice.Text) = 0 Then
            Griglia.ClearSelection()
        Else
            Griglia.Rows(TrovaRowSelezionata(Val(Indice.Text))).Selected = True
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Scans rows from the top and returns the first row whose first cell equals IndiceTMP,
    ''' comparing through implicit conversion. With no match the result stays 0, so Indice "57" with
    ''' no row holding 57 selects row 0, the same as a real match in the first row.
    ''' </summary>
    Function TrovaRowSelezionata(ByVal IndiceTMP As Integer) As Integer

        On Error Resume Next

        TrovaRowSelezionata = 0

        For n = 0 To Griglia.RowCount - 1
            If Griglia.Rows(n).Cells(0).FormattedValue = IndiceTMP Then
                TrovaRowSelezionata = n
                Exit For
            End If
        Next

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Keeps one row per form and grid pair in TabellaOrdinamentoGriglia: it reads whether the pair
    ''' exists, then builds an INSERT or an UPDATE. Colonna is the index of the grid's currently
    ''' sorted column, while NomeColonnaDB is the DataPropertyName of the clicked column. OleDb
    ''' binds ? markers by position, so the AddWithValue calls must stay in the same order as the
    ''' markers; the parameter names do not matter.
    ''' </summary>
    Sub SalvaOrdinamentoGriglia(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)

        Dim Comando1 As New OleDbCommand
        Dim RsTemp As OleDbDataReader

        ' Without a sorted column there is no order to store.
        If Griglia.SortedColumn Is Nothing Then Exit Sub

        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = ? and Griglia = ?"
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Comando1.Parameters.AddWithValue("@Form", NomeForm)
        Comando1.Parameters.AddWithValue("@Griglia", NomeGriglia)
        RsTemp = Comando1.ExecuteReader()
        RsTemp.Read()

        If Not RsTemp.HasRows Then
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "?,"
            g_Comando = g_Comando & "?,"
            g_Comando = g_Comando & "" & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ","
            g_Comando = g_Comando & "?,"
            'Ordinamento =0 Crescente, ordinamento =1 Decrescente, ordinamento=2 Non definito
            g_Comando = g_Comando & "" & (Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1) & ""
            g_Comando = g_Comando & ")"
            ' The SELECT's parameters are dropped so the new statement's three markers bind to
            ' Form, Griglia and NomeColonnaDB in that order.
            Comando1.Parameters.Clear()
            Comando1.Parameters.AddWithValue("@Form", NomeForm)
            Comando1.Parameters.AddWithValue("@Griglia", NomeGriglia)
            Comando1.Parameters.AddWithValue("@NomeColonnaDB", Griglia.Columns(NumeroColonnaCliccata).DataPropertyName)
        Else
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando = g_Comando & "Form = ?, "
            g_Comando = g_Comando & "Griglia = ?, "
            g_Comando = g_Comando & "Colonna = " & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ", "
            g_Comando = g_Comando & "NomeColonnaDB = ?, "
            'Ordinamento =0 Crescente, ordinamento =1 Decrescente, ordinamento=2 Non definito
            g_Comando = g_Comando & "Ordinamento = " & (Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1) & " "
            g_Comando = g_Comando & "WHERE Form = ? and Griglia = ?"
            ' Five markers here: the three SET values, then Form and Griglia again for the WHERE
            ' clause.
            Comando1.Parameters.Clear()
            Comando1.Parameters.AddWithValue("@Form", NomeForm)
            Comando1.Parameters.AddWithValue("@Griglia", NomeGriglia)
            Comando1.Parameters.AddWithValue("@NomeColonnaDB", Griglia.Columns(NumeroColonnaCliccata).DataPropertyName)
            Comando1.Parameters.AddWithValue("@FormWhere", NomeForm)
            Comando1.Parameters.AddWithValue("@GrigliaWhere", NomeGriglia)
        End If

        ' The reader must be closed first, because an open data reader keeps the connection busy
        ' and ExecuteNonQuery on it would fail.
        RsTemp.Close()
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Comando1.ExecuteNonQuery()
        Comando1.Dispose()

    End Sub

#End Region

#Region "Tasti funzionali dei campi"


    ''' <summary>
    ''' On Enter the party is looked up by code only when none is loaded yet (IndiceAnagrafica is
    ''' 0), then focus moves on to the name field.
    ''' </summary>
    Private Sub CodiceAnagrafica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress

        Dim Tasto As Short = Asc(e.KeyChar)

        If Tasto = 13 Then
            e.Handled = True 'Impedisco il beep di notifica errore
            If Val(IndiceAnagrafica.Text) = 0 Then CaricaDatiAnagrafica("Codice")
            RagioneSociale.Focus()
        End If

        ' This final assignment decides the result: Handled is true only for a carriage return
        ' (Keys.Enter is 13), so every other character is typed normally.
        e.Handled = (Convert.ToInt32(e.KeyChar) = Keys.Enter)

    End Sub

    Private Sub RagioneSociale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim Tasto As Short = Asc(e.KeyChar)
        ' Enter in the name field refreshes the list with the current filters.
        If Tasto = 13 Then AggiornaGriglia()
    End Sub

    Private Sub RagioneSociale_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RagioneSociale.KeyUp

        ' Up and Down browse the open drop-down, so they must not rebuild the list; any other key
        ' reloads it from the typed text.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
            CaricaComboRagioneSociale()
        End If

    End Sub

    ''' <summary>
    ''' IndiceAnagrafica holds the party indexes in the same order as the names in RagioneSociale,
    ''' so the selected position maps directly to an index. An out-of-range position, such as -1,
    ''' raises an error that is ignored.
    ''' </summary>
    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RagioneSociale.SelectedIndexChanged

        On Error Resume Next

        IndiceAnagrafica.Text = IndiceAnagrafica.Items(RagioneSociale.SelectedIndex)
        CaricaDatiAnagrafica("Indice")

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills the name drop-down and the parallel index list with up to 99 parties whose name sorts
    ''' at or after the typed text. For example, typing "Ro" lists names beginning with "Ro"
    ''' followed by later names in alphabetical order, not only matches.
    ''' </summary>
    Sub CaricaComboRagioneSociale()

        Dim Comando1 As New OleDbCommand
        Dim RsAnagrafiche As OleDbDataReader
        Dim Inizio As Long
        Dim Lunghezza As Long

        ' Clearing Items moves the caret in the combo, so the caret and the selected text are
        ' saved here and restored just after.
        Inizio = RagioneSociale.SelectionStart
        Lunghezza = RagioneSociale.SelectionLength

        IndiceAnagrafica.Items.Clear()
        RagioneSociale.Items.Clear()
        RagioneSociale.SelectionStart = Inizio
        RagioneSociale.SelectionLength = Lunghezza

        g_Comando = " select Top 99 RagioneSociale, indice from tabellaanagrafiche where RagioneSociale >=  ? ORDER by RagioneSociale "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Comando1.Parameters.AddWithValue("@RagioneSociale", RagioneSociale.Text)
        RsAnagrafiche = Comando1.ExecuteReader()

        If RsAnagrafiche.HasRows Then
            Do While RsAnagrafiche.Read
                RagioneSociale.Items.Add(RsAnagrafiche("RagioneSociale"))
                IndiceAnagrafica.Items.Add(RsAnagrafiche("Indice"))
            Loop
        End If

        RsAnagrafiche.Close()

    End Sub

    ''' <summary>
    ''' Loads one party by index, code, VAT number or tax code, fills the party fields from the
    ''' first matching row and then always refreshes the grid, found or not. The index mode puts Val
    ''' of IndiceAnagrafica straight into the SQL; the other modes use a positional parameter.
    ''' </summary>
    Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)

        Dim Comando1 As New OleDbCommand
        Dim RsAnagrafiche As OleDbDataReader

        If CaricaDa = "Indice" Then g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = ? "
            Comando1.Parameters.AddWithValue("@Codice", CodiceAnagrafica.Text)
        End If
        If CaricaDa = "PartitaIva" Then
            ' A VAT number matches with or without the "IT" prefix; typing 12345 finds a party
            ' stored as 12345 or as IT12345.
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ?"
            Comando1.Parameters.AddWithValue("@PartitaIva", PartitaIva.Text)
            Comando1.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If
        If CaricaDa = "CodiceFiscale" Then
            g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = ? "
            Comando1.Parameters.AddWithValue("@CodiceFiscale", CodiceFiscale.Text)
        End If
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        RsAnagrafiche = Comando1.ExecuteReader()
        Try

        If RsAnagrafiche.HasRows Then
            RsAnagrafiche.Read()

            ' In index mode IndiceAnagrafica already holds the value searched, so only the other
            ' modes write it back.
            If CaricaDa = "Codice" Then IndiceAnagrafica.Text = RsAnagrafiche("Indice")
            If CaricaDa = "PartitaIva" Then IndiceAnagrafica.Text = RsAnagrafiche("Indice")
            If CaricaDa = "CodiceFiscale" Then IndiceAnagrafica.Text = RsAnagrafiche("Indice")

            CodiceAnagrafica.Text = RsAnagrafiche("Codice")
            RagioneSociale.Text = RsAnagrafiche("RagioneSociale")
            ' ToString turns a database null into an empty string for these two fields; Codice and
            ' RagioneSociale are assigned without that conversion.
            PartitaIva.Text = RsAnagrafiche("PartitaIva").ToString()
            CodiceFiscale.Text = RsAnagrafiche("CodiceFiscale").ToString()

        End If

        AggiornaGriglia()
        Finally
        ' Finally closes the reader even when filling the fields or AggiornaGriglia throws,
        ' freeing the connection for later commands.
        RsAnagrafiche.Close()
        End Try

    End Sub

    Private Sub ResetRagioneSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetRagioneSociale.Click
        PulisciCampiRagioneSociale()
        AggiornaGriglia()
    End Sub

    Private Sub PartitaIva_KeyUp(sender As Object, e As KeyEventArgs) Handles PartitaIva.KeyUp 'Aggiunto il 05-08-2014 per cercare i documenti contenenti la Partita iva digitata
        If PartitaIva.Text <> "" Then
            ' The existence check runs on every key, so the full load and grid refresh happen only
            ' once the typed text matches a stored party, not on each partial input.
            If CercaAnagraficaDa("PartitaIva") Then CaricaDatiAnagrafica("PartitaIva")
        End If
    End Sub

    Private Sub CodiceFiscale_KeyUp(sender As Object, e As KeyEventArgs) Handles CodiceFiscale.KeyUp 'Aggiunto il 05-08-2014 per cercare i documenti contenenti il Codice Fiscale digitata
        If CodiceFiscale.Text <> "" Then
            If CercaAnagraficaDa("CodiceFiscale") Then CaricaDatiAnagrafica("CodiceFiscale")
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one party matches the VAT number (with or without "IT") or the
    ''' tax code, reading only Indice.
    ''' </summary>
    Function CercaAnagraficaDa(ByVal CercaDa As String) As Boolean

        Dim Comando1 As New OleDbCommand
        Dim RsAnagrafiche As OleDbDataReader

        CercaAnagraficaDa = False

        If CercaDa = "PartitaIva" Then
            g_Comando = " select Indice from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ?"
            Comando1.Parameters.AddWithValue("@PartitaIva", PartitaIva.Text)
            Comando1.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If
        If CercaDa = "CodiceFiscale" Then
            g_Comando = " select Indice from TabellaAnagrafiche where CodiceFiscale = ? "
            Comando1.Parameters.AddWithValue("@CodiceFiscale", CodiceFiscale.Text)
        End If

        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        RsAnagrafiche = Comando1.ExecuteReader()

        If RsAnagrafiche.HasRows Then
            CercaAnagraficaDa = True
        Else
            CercaAnagraficaDa = False
        End If

        RsAnagrafiche.Close()

    End Function

#End Region

#Region "Tasti funzionali del calendario e dei documenti"

    Private Sub ResetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetDate.Click
        PulisciCampiDate()
        NumeroDocumento.Text = ""
        AggiornaGriglia()
    End Sub

    Private Sub ResetDocumenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetDocumenti.Click
        CodiceDocumento.Text = ""
        TipoDocumento.Text = ""
        AggiornaGriglia()
    End Sub


    ''' <summary>
    ''' The current date travels to F_Calendario through g_DataSelezionata and the chosen date comes
    ''' back the same way; an empty result keeps the old text. The grid is refreshed in both cases.
    ''' </summary>
    Private Sub Dal_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.DoubleClick

        On Error Resume Next

        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata
        AggiornaGriglia()

        On Error GoTo 0

    End Sub

    Private Sub Dal_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Dal.KeyUp
        ' Refreshing only for a valid date or an empty box stops partial input such as "12/0" from
        ' querying with a half-typed date.
        If IsDateCris(Dal.Text) Or Dal.Text = "" Then AggiornaGriglia()
    End Sub

    Private Sub Al_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.DoubleClick

        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata
        AggiornaGriglia()

        On Error GoTo 0

    End Sub

    Private Sub Al_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Al.KeyUp
        ' Same rule as the start date: a query runs only for a complete valid date or a cleared
        ' box.
        If IsDateCris(Al.Text) Or Al.Text = "" Then AggiornaGriglia()
    End Sub


#End Region

#Region "Tasti funzionali del numero documento"

    Private Sub NumeroDocumento_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles NumeroDocumento.KeyUp
        ' Every key release, including navigation keys, re-queries the grid.
        AggiornaGriglia()
    End Sub

#End Region

#Region "Tasti funzionali del codice e del tipo di documento"

    ''' <summary>
    ''' Rebuilds two parallel combos, bare codes in CodiceDocumento and "Type  (Code)" labels in
    ''' Doc, with one entry for each code that occurs in TabellaDocumenti, ordered by the type's
    ''' Ordinamento. Both start with a blank entry so their indexes line up and the blank item means
    ''' no filter. Every error is ignored.
    ''' </summary>
    Sub CaricaDocumenti()

        On Error Resume Next

        Dim Comando1 As New OleDbCommand
        Dim RsTipoDocumenti As OleDbDataReader
        ' The typed code is kept aside and put back after the items are cleared, so the user's
        ' text survives the reload.
        Dim CodiceDocumentoMomentaneo As String = CodiceDocumento.Text

        CodiceDocumento.Text = ""
        CodiceDocumento.Items.Clear()
        CodiceDocumento.Text = CodiceDocumentoMomentaneo
        Doc.Text = ""
        Doc.Items.Clear()
        CodiceDocumento.Items.Add("")
        Doc.Items.Add("")

        g_Comando = "Select First(CodiceDocumento) as CodiceDocumento, First(TipoDocumento) as TipoDocumento, First(Ordinamento) as Ordinamento FROM TabellaDocumenti " & _
                    "INNER JOIN TabellaTipiDiDocumenti " & _
                    "ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento " & _
                    "GROUP BY CodiceDocumento ORDER BY First(Ordinamento)"

        ' First() is Access SQL; on the cloud archive the statement goes through
        ' TraduciQueryPerSQL before running.
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        RsTipoDocumenti = Comando1.ExecuteReader()

        If RsTipoDocumenti.HasRows Then
            Do While RsTipoDocumenti.Read
                CodiceDocumento.Items.Add(RsTipoDocumenti("CodiceDocumento"))
                Doc.Items.Add(RsTipoDocumenti("TipoDocumento") & "  (" & RsTipoDocumenti("CodiceDocumento") & ")")
                ' The code stored under F_ElencoDocumenti_CodiceDocumento is preselected; setting
                ' Text picks the matching item, whose index then selects the same entry in Doc.
                If RsTipoDocumenti("CodiceDocumento") = LeggiVarString("F_ElencoDocumenti_CodiceDocumento") Then
                    CodiceDocumento.Text = RsTipoDocumenti("CodiceDocumento")
                    Doc.SelectedIndex = CodiceDocumento.SelectedIndex
                    CaricaTipoDocumento()
                End If
            Loop
        End If

        RsTipoDocumenti.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Unless the guard flag is set, a code change selects the matching label, loads its type
    ''' description and refreshes the grid.
    ''' </summary>
    Private Sub CodiceDocumento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceDocumento.SelectedIndexChanged

        If NonFareSelectChangeCodiceDocumento Then Exit Sub

        Doc.SelectedIndex = CodiceDocumento.SelectedIndex
        CaricaTipoDocumento()
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Shows the Documento description for the current code, or blanks TipoDocumento when no type
    ''' matches.
    ''' </summary>
    Sub CaricaTipoDocumento()

        Dim Comando1 As New OleDbCommand
        Dim RsTipoDocumenti As OleDbDataReader

        g_Comando = "Select Documento FROM TabellaTipiDiDocumenti where Codice = ? "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Comando1.Parameters.AddWithValue("@Codice", CodiceDocumento.Text)
        RsTipoDocumenti = Comando1.ExecuteReader()

        If RsTipoDocumenti.HasRows Then
            RsTipoDocumenti.Read()
            TipoDocumento.Text = RsTipoDocumenti("Documento")
        Else
            TipoDocumento.Text = ""
        End If

        RsTipoDocumenti.Close()

    End Sub


    Private Sub Doc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Doc.SelectedIndexChanged

        ' Both combos share positions, so the label's index selects the code; setting an index to
        ' its current value raises no further change event, which stops the two handlers from
        ' looping.
        CodiceDocumento.SelectedIndex = Doc.SelectedIndex

        If CodiceDocumento.Text <> "" Then

            ' The invoiced/not-invoiced filter applies only to types whose Tipologia is set and is
            ' not "Fattura"; otherwise the filter is forced to Tutti and locked.
            If TrovaParametriDocumento(CodiceDocumento.Text, "Tipologia") <> "Fattura" And TrovaParametriDocumento(CodiceDocumento.Text, "Tipologia") <> "" Then
                GroupBoxFatturato.Enabled = True
            Else
                Tutti.Checked = True
                GroupBoxFatturato.Enabled = False
            End If

            ' The agent filter is enabled only when the type's Agente parameter is "1"; otherwise
            ' any agent already chosen is cleared so it cannot filter hidden.
            If TrovaParametriDocumento(CodiceDocumento.Text, "Agente") = "1" Then
                Agente.Enabled = True
            Else
                CodiceAgente.Text = ""
                Agente.Text = ""
                Agente.Enabled = False
            End If

        Else

            Tutti.Checked = True
            GroupBoxFatturato.Enabled = False
            CodiceAgente.Text = ""
            Agente.Text = ""
            Agente.Enabled = False

        End If

    End Sub

#End Region

#Region "Tasti funzionali del Riferimento"

    ''' <summary>
    ''' Clears every reference filter at once and re-queries once rather than per field.
    ''' </summary>
    Private Sub ResetRiferimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetRiferimento.Click
        Riferimento.Text = ""
        NumeroRiferimento.Text = ""
        DalRiferimento.Text = ""
        AlRiferimento.Text = ""
        AggiornaGriglia()
    End Sub

    Private Sub Riferimento_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Riferimento.KeyUp
        AggiornaGriglia()
    End Sub

    Private Sub NumeroRiferimento_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles NumeroRiferimento.KeyUp
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Same calendar exchange as the document dates, applied to the reference date range.
    ''' </summary>
    Private Sub DalRiferimento_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DalRiferimento.DoubleClick

        On Error Resume Next

        g_DataSelezionata = DalRiferimento.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DalRiferimento.Text = g_DataSelezionata
        AggiornaGriglia()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Queries only for a complete valid date or an empty box, as for the document dates.
    ''' </summary>
    Private Sub DalRiferimento_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DalRiferimento.KeyUp
        If IsDateCris(DalRiferimento.Text) Or DalRiferimento.Text = "" Then AggiornaGriglia()
    End Sub

    Private Sub AlRiferimento_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlRiferimento.DoubleClick

        On Error Resume Next

        g_DataSelezionata = AlRiferimento.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then AlRiferimento.Text = g_DataSelezionata
        AggiornaGriglia()

        On Error GoTo 0

    End Sub

    Private Sub AlRiferimento_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles AlRiferimento.KeyUp
        If IsDateCris(AlRiferimento.Text) Or AlRiferimento.Text = "" Then AggiornaGriglia()
    End Sub

#End Region

#Region "Tasti funzionali aggiorna griglia"

    ''' <summary>
    ''' MouseUp rather than CheckedChanged triggers the refresh, so setting Tutti.Checked from code
    ''' in Doc_SelectedIndexChanged does not re-query the grid by itself.
    ''' </summary>
    Private Sub Tutti_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Tutti.MouseUp
        AggiornaGriglia()
    End Sub

    Private Sub SoloFatturati_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles SoloFatturati.MouseUp
        AggiornaGriglia()
    End Sub

    Private Sub SoloNonFatturati_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles SoloNonFatturati.MouseUp
        AggiornaGriglia()
    End Sub

#End Region

#Region "Esportazione elenco ==========================================================================================================="

    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        'I risultati di questa sub vengono salvati nel tasto esporta direttamente.
    End Sub

    ''' <summary>
    ''' Writes one line per grid row holding its visible, non-image cells joined by the chosen
    ''' delimiter; no header line is written. Boolean cells become 1 or 0, and other values are
    ''' trimmed and cleaned with PulisciStringaPerEsportazioniInTXT. For three visible cells with a
    ''' Boolean True in the middle and semicolon chosen, a line reads x;1;y, where x and y are the
    ''' cleaned texts.
    ''' </summary>
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click

        Dim ErrTrovato As Boolean

        On Error GoTo Gestione_Err

        Dim stringaInput As String
        Dim StringaOutput As String = ""
        Dim Riga As Integer
        Dim Colonna As Integer
        Dim StringaDelimitatore As String = ""
        Dim PathDestinazione As String

        StringaOutput = ""
        StringaDelimitatore = ""

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' With neither option checked the delimiter stays empty and the values of a row are
        ' written back to back.
        If DelimitatorePuntoeVirgola.Checked = True Then StringaDelimitatore = ";"
        If DelimitatoreTab.Checked = True Then StringaDelimitatore = vbTab

        ' The bar advances by one per row, so its maximum is the row count;
        ' TimerProgressBarEsportazione resets it after the export.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PathDestinazione = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Me.Refresh()

        'Creo il file e apro il raccoglitore
        Dim sw As System.IO.StreamWriter = System.IO.File.CreateText(PathDestinazione)

        For Riga = 0 To Griglia.RowCount - 1
            StringaOutput = ""
            stringaInput = ""
            For Colonna = 0 To Griglia.ColumnCount - 1
                ' FormattedValueType.Name is used to skip image columns and to spot check-box
                ' columns.
                If Griglia.Columns(Colonna).Visible = True And Griglia.Rows(Riga).Cells(Colonna).FormattedValueType.Name <> "Image" Then
                    If Griglia.Rows(Riga).Cells(Colonna).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(Riga).Cells(Colonna).FormattedValue = "True" Then
                            stringaInput = "1"
                        Else
                            stringaInput = "0"
                        End If
                    Else
                        stringaInput = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(Riga).Cells(Colonna).FormattedValue))
                    End If
                    ' Joining only after the first written value keeps a delimiter from leading
                    ' the line.
                    If StringaOutput = "" Then
                        StringaOutput = stringaInput
                    Else
                        StringaOutput = StringaOutput & StringaDelimitatore & stringaInput
                    End If
                End If
            Next
            sw.WriteLine(StringaOutput)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the form repaint the progress bar while the loop runs on the UI
            ' thread.
            Application.DoEvents()
        Next

        'Release object references
        sw.Close()

        Cursor = Cursors.Default
        ' ErrTrovato is set by the error handler, so the success message appears only when no
        ' error occurred.
        If Not ErrTrovato Then MsgBox("Esportazione completata!", MsgBoxStyle.Information)

        ' The timer clears the bar on its first tick and stops itself.
        TimerProgressBarEsportazione.Start()

        On Error GoTo 0
        Exit Sub

Gestione_Err:

        ' Error number 57 ends the export: the writer is closed if it exists and the file-in-use
        ' message is shown.
        If Err.Number = 57 Then
            Cursor = Cursors.Default
            If sw IsNot Nothing Then sw.Close()
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Any other error shows the warning only once, marks ErrTrovato and resumes at the
        ' following statement, so the rest of the rows are still written.
        If Not ErrTrovato Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        ErrTrovato = True
        Resume Next

    End Sub

    Private Sub InformazioneEsportazione_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next
        ' The text reaches F_Informazioni through the global g_TestoInformazioni, which must be
        ' set before ShowDialog.
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' One-shot tick: clears the progress bar and stops the timer so it does not fire again until
    ''' the next export.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(sender As Object, e As EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

#End Region

End Class
