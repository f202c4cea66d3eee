' Loads the additional data rows stored for the document whose index is in F_Documenti.Indice into
' six grids on this form, and deletes saved associations whose document numbers no longer appear
' in those grids. The same index, passed through Val, selects rows in both TabellaDatiAggiuntiviPA
' and TabellaAssociataDatiAggiuntiviPA. The Tipo column holds a grid's name as literal text, so
' table rows and grids are matched by that exact string. Every query uses the shared
' DichiarazioniGenerali.ConnessioneDB, which must already be open. The other handlers collect
' error text, import DDT references, toggle the fiscal representative fields and rerun
' ControllaErrori after edits.
Imports System.Data.OleDb
Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are only appended and never cleared here, so calling this twice on the same grids shows
    ''' each stored row twice. Val turns the index text into a number, which is 0 when the text does
    ''' not start with digits, so only a number reaches the SQL string. ORDER BY Tipo, Indice reads
    ''' each Tipo's rows one after another, so each grid is filled in stored Indice order.
    ''' </summary>
    Public Sub CaricaDatiAggiuntivi()
        Dim CmdRecupero As New OleDbCommand
        Dim Comando As String = "Select * FROM TabellaDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " ORDER BY Tipo, Indice "
        CmdRecupero.CommandText = Comando
        CmdRecupero.Connection = DichiarazioniGenerali.ConnessioneDB
        Dim RecuperaDati As OleDbDataReader
        ' The reader is opened before Try, so if ExecuteReader fails there is nothing to close.
        ' From here on the Finally block owns it.
        RecuperaDati = CmdRecupero.ExecuteReader
        Try
        If RecuperaDati.HasRows = True Then
            Do While RecuperaDati.Read()
                ' Each row is tested against all six Tipo names below, and a Tipo matching none of
                ' them is read and ignored. GrigliaDDT keeps only two columns, date and number,
                ' and its Numero is copied as it comes.
                If RecuperaDati.Item("Tipo") = "GrigliaDDT" Then
                    GrigliaDDT.Rows.Add()
                    If IsDBNull(RecuperaDati.Item("Data")) Then
                        GrigliaDDT.Rows.Item(GrigliaDDT.RowCount - 1).Cells(0).Value = ""
                    Else
                        ' FormatDateTime with ShortDate gives the date in the current culture's
                        ' short form with no time part, so the cell holds text rather than a Date.
                        GrigliaDDT.Rows.Item(GrigliaDDT.RowCount - 1).Cells(0).Value = FormatDateTime(RecuperaDati.Item("Data"), DateFormat.ShortDate)
                    End If
                    GrigliaDDT.Rows.Item(GrigliaDDT.RowCount - 1).Cells(1).Value = RecuperaDati.Item("Numero")
                End If
                ' GrigliaOrdini and the four grids after it share one five-column layout: Data,
                ' Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG. A null Data or Numero
                ' becomes an empty string, so the cell shows blank.
                If RecuperaDati.Item("Tipo") = "GrigliaOrdini" Then
                    GrigliaOrdini.Rows.Add()
                    If IsDBNull(RecuperaDati.Item("Data")) Then
                        GrigliaOrdini.Rows.Item(GrigliaOrdini.RowCount - 1).Cells(0).Value = ""
                    Else
                        GrigliaOrdini.Rows.Item(GrigliaOrdini.RowCount - 1).Cells(0).Value = FormatDateTime(RecuperaDati.Item("Data"), DateFormat.ShortDate)
                    End If
                    If IsDBNull(RecuperaDati.Item("Numero")) Then
                        GrigliaOrdini.Rows.Item(GrigliaOrdini.RowCount - 1).Cells(1).Value = ""
                    Else
                        GrigliaOrdini.Rows.Item(GrigliaOrdini.RowCount - 1).Cells(1).Value = RecuperaDati.Item("Numero")
                    End If
                    ' The three code columns are copied as read, so a DBNull value lands in the
                    ' cell unchanged.
                    GrigliaOrdini.Rows.Item(GrigliaOrdini.RowCount - 1).Cells(2).Value = RecuperaDati.Item("CodiceCommessaConvenzione")
                    GrigliaOrdini.Rows.Item(GrigliaOrdini.RowCount - 1).Cells(3).Value = RecuperaDati.Item("CodiceCUP")
                    GrigliaOrdini.Rows.Item(GrigliaOrdini.RowCount - 1).Cells(4).Value = RecuperaDati.Item("CodiceCIG")
                End If
                ' Same mapping as GrigliaOrdini. Only the target grid differs, and it is chosen by
                ' the exact Tipo text.
                If RecuperaDati.Item("Tipo") = "GrigliaContratto" Then
                    GrigliaContratto.Rows.Add()
                    If IsDBNull(RecuperaDati.Item("Data")) Then
                        GrigliaContratto.Rows.Item(GrigliaContratto.RowCount - 1).Cells(0).Value = ""
                    Else
                        GrigliaContratto.Rows.Item(GrigliaContratto.RowCount - 1).Cells(0).Value = FormatDateTime(RecuperaDati.Item("Data"), DateFormat.ShortDate)
                    End If
                    If IsDBNull(RecuperaDati.Item("Numero")) Then
                        GrigliaContratto.Rows.Item(GrigliaContratto.RowCount - 1).Cells(1).Value = ""
                    Else
                        GrigliaContratto.Rows.Item(GrigliaContratto.RowCount - 1).Cells(1).Value = RecuperaDati.Item("Numero")
                    End If
                    GrigliaContratto.Rows.Item(GrigliaContratto.RowCount - 1).Cells(2).Value = RecuperaDati.Item("CodiceCommessaConvenzione")
                    GrigliaContratto.Rows.Item(GrigliaContratto.RowCount - 1).Cells(3).Value = RecuperaDati.Item("CodiceCUP")
                    GrigliaContratto.Rows.Item(GrigliaContratto.RowCount - 1).Cells(4).Value = RecuperaDati.Item("CodiceCIG")
                End If
                If RecuperaDati.Item("Tipo") = "GrigliaConvenzione" Then
                    GrigliaConvenzione.Rows.Add()
                    If IsDBNull(RecuperaDati.Item("Data")) Then
                        GrigliaConvenzione.Rows.Item(GrigliaConvenzione.RowCount - 1).Cells(0).Value = ""
                    Else
                        GrigliaConvenzione.Rows.Item(GrigliaConvenzione.RowCount - 1).Cells(0).Value = FormatDateTime(RecuperaDati.Item("Data"), DateFormat.ShortDate)
                    End If
                    If IsDBNull(RecuperaDati.Item("Numero")) Then
                        GrigliaConvenzione.Rows.Item(GrigliaConvenzione.RowCount - 1).Cells(1).Value = ""
                    Else
                        GrigliaConvenzione.Rows.Item(GrigliaConvenzione.RowCount - 1).Cells(1).Value = RecuperaDati.Item("Numero")
                    End If
                    GrigliaConvenzione.Rows.Item(GrigliaConvenzione.RowCount - 1).Cells(2).Value = RecuperaDati.Item("CodiceCommessaConvenzione")
                    GrigliaConvenzione.Rows.Item(GrigliaConvenzione.RowCount - 1).Cells(3).Value = RecuperaDati.Item("CodiceCUP")
                    GrigliaConvenzione.Rows.Item(GrigliaConvenzione.RowCount - 1).Cells(4).Value = RecuperaDati.Item("CodiceCIG")
                End If
                If RecuperaDati.Item("Tipo") = "GrigliaRicezione" Then
                    GrigliaRicezione.Rows.Add()
                    If IsDBNull(RecuperaDati.Item("Data")) Then
                        GrigliaRicezione.Rows.Item(GrigliaRicezione.RowCount - 1).Cells(0).Value = ""
                    Else
                        GrigliaRicezione.Rows.Item(GrigliaRicezione.RowCount - 1).Cells(0).Value = FormatDateTime(RecuperaDati.Item("Data"), DateFormat.ShortDate)
                    End If
                    If IsDBNull(RecuperaDati.Item("Numero")) Then
                        GrigliaRicezione.Rows.Item(GrigliaRicezione.RowCount - 1).Cells(1).Value = ""
                    Else
                        GrigliaRicezione.Rows.Item(GrigliaRicezione.RowCount - 1).Cells(1).Value = RecuperaDati.Item("Numero")
                    End If
                    GrigliaRicezione.Rows.Item(GrigliaRicezione.RowCount - 1).Cells(2).Value = RecuperaDati.Item("CodiceCommessaConvenzione")
                    GrigliaRicezione.Rows.Item(GrigliaRicezione.RowCount - 1).Cells(3).Value = RecuperaDati.Item("CodiceCUP")
                    GrigliaRicezione.Rows.Item(GrigliaRicezione.RowCount - 1).Cells(4).Value = RecuperaDati.Item("CodiceCIG")
                End If
                ' Each If is independent and the Tipo values are distinct, so the order of these
                ' six blocks does not change which grid a row reaches.
                If RecuperaDati.Item("Tipo") = "GrigliaFatture" Then
                    GrigliaFatture.Rows.Add()
                    If IsDBNull(RecuperaDati.Item("Data")) Then
                        GrigliaFatture.Rows.Item(GrigliaFatture.RowCount - 1).Cells(0).Value = ""
                    Else
                        GrigliaFatture.Rows.Item(GrigliaFatture.RowCount - 1).Cells(0).Value = FormatDateTime(RecuperaDati.Item("Data"), DateFormat.ShortDate)
                    End If
                    If IsDBNull(RecuperaDati.Item("Numero")) Then
                        GrigliaFatture.Rows.Item(GrigliaFatture.RowCount - 1).Cells(1).Value = ""
                    Else
                        GrigliaFatture.Rows.Item(GrigliaFatture.RowCount - 1).Cells(1).Value = RecuperaDati.Item("Numero")
                    End If
                    GrigliaFatture.Rows.Item(GrigliaFatture.RowCount - 1).Cells(2).Value = RecuperaDati.Item("CodiceCommessaConvenzione")
                    GrigliaFatture.Rows.Item(GrigliaFatture.RowCount - 1).Cells(3).Value = RecuperaDati.Item("CodiceCUP")
                    GrigliaFatture.Rows.Item(GrigliaFatture.RowCount - 1).Cells(4).Value = RecuperaDati.Item("CodiceCIG")
                End If
            Loop
        End If
        Finally
        ' Runs even when a cell assignment throws, so the reader does not stay open on the shared
        ' connection and block the next command that uses it.
        RecuperaDati.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selected cells of five grids each time the user switches tab in TabControl3.
    ''' </summary>
    Private Sub TabControl3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl3.SelectedIndexChanged
        GrigliaOrdini.ClearSelection()
        GrigliaContratto.ClearSelection()
        GrigliaConvenzione.ClearSelection()
        GrigliaRicezione.ClearSelection()
        GrigliaFatture.ClearSelection()
    End Sub

    ''' <summary>
    ''' Builds Messaggi as one message per line. The first message replaces blank or whitespace-only
    ''' text, and later ones follow a CRLF. The grid copy drops the first two characters, so a
    ''' message such as '- Data mancante' appears there as 'Data mancante'. Column 0 of the new row
    ''' is left unset. A message shorter than two characters gives Mid a negative length, which
    ''' raises an ArgumentException.
    ''' </summary>
    Public Sub InserisciMessaggio(ByVal Messaggio As String)
        If Trim(Messaggi.Text) = "" Then
            Messaggi.Text = Messaggio
        Else
            Messaggi.Text &= vbCrLf & Messaggio
        End If
        GrigliaErrori.Rows.Add()
        GrigliaErrori.Rows.Item(GrigliaErrori.RowCount - 1).Cells(1).Value = Mid(Messaggio, 3, Len(Messaggio) - 2)
    End Sub

    ''' <summary>
    ''' For each of the six Tipo values in turn, deletes this document's rows in
    ''' TabellaAssociataDatiAggiuntiviPA whose NumeroDocumentoPA differs from every value in column
    ''' 1 of the matching grid, so associations survive only for numbers still listed. A grid with
    ''' zero or one row takes the Else branch, which deletes every association of that Tipo for the
    ''' document whatever that single row holds. One OleDbCommand is reused for all six statements.
    ''' </summary>
    Public Sub CancellaAssociazioniNonCollegate()
        Dim ContaDDT As Integer
        Dim ContaOrdini As Integer
        Dim ContaContratto As Integer
        Dim ContaConvenzione As Integer
        Dim ContaRicezione As Integer
        Dim ContaFatture As Integer
        Dim CmdCancella As New OleDbCommand
        Dim Filtro As String
        ' OleDb binds ? placeholders by position, not by name, so the parameter list must match
        ' this statement's placeholders one for one.
        CmdCancella.Parameters.Clear()
        If GrigliaDDT.RowCount > 1 Then
            Filtro = ""
            ' Each grid row adds one '<> ?' clause and its parameter in the same iteration, which
            ' keeps them aligned. Example: rows numbered 12 and 15 give two clauses bound to '12'
            ' and '15', so an association numbered 20 is deleted while 12 and 15 stay.
            For ContaDDT = 0 To GrigliaDDT.RowCount - 1
                Filtro &= " and NumeroDocumentoPA <> ? "
                ' The numeric suffix only keeps the parameter names distinct, because OleDb
                ' ignores names. FormattedValue is the text the cell displays, and CStr turns it
                ' into a String.
                CmdCancella.Parameters.AddWithValue("NumeroDocumentoPA" & ContaDDT, CStr(GrigliaDDT.Rows(ContaDDT).Cells(1).FormattedValue))
            Next
            ' The document index is concatenated in as a Val number, while the grid numbers go in
            ' as parameters. The final text is also left in the shared g_Comando.
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaDDT' " & Filtro
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        Else
            ' No number filter here, so every association of Tipo 'GrigliaDDT' for this document
            ' is removed.
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaDDT' "
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        End If
        ' Without this Clear, the GrigliaDDT values would still fill the first positions and bind
        ' to GrigliaOrdini's placeholders.
        CmdCancella.Parameters.Clear()
        If GrigliaOrdini.RowCount > 1 Then
            Filtro = ""
            For ContaOrdini = 0 To GrigliaOrdini.RowCount - 1
                Filtro &= " and NumeroDocumentoPA <> ? "
                CmdCancella.Parameters.AddWithValue("NumeroDocumentoPA" & ContaOrdini, CStr(GrigliaOrdini.Rows(ContaOrdini).Cells(1).FormattedValue))
            Next
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaOrdini' " & Filtro
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        Else
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaOrdini' "
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        End If
        CmdCancella.Parameters.Clear()
        ' Same keep-listed-numbers rule as the blocks above, applied to rows of Tipo
        ' 'GrigliaContratto'.
        If GrigliaContratto.RowCount > 1 Then
            Filtro = ""
            For ContaContratto = 0 To GrigliaContratto.RowCount - 1
                Filtro &= " and NumeroDocumentoPA <> ? "
                CmdCancella.Parameters.AddWithValue("NumeroDocumentoPA" & ContaContratto, CStr(GrigliaContratto.Rows(ContaContratto).Cells(1).FormattedValue))
            Next
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaContratto' " & Filtro
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        Else
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaContratto' "
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        End If
        CmdCancella.Parameters.Clear()
        If GrigliaConvenzione.RowCount > 1 Then
            Filtro = ""
            For ContaConvenzione = 0 To GrigliaConvenzione.RowCount - 1
                Filtro &= " and NumeroDocumentoPA <> ? "
                CmdCancella.Parameters.AddWithValue("NumeroDocumentoPA" & ContaConvenzione, CStr(GrigliaConvenzione.Rows(ContaConvenzione).Cells(1).FormattedValue))
            Next
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaConvenzione' " & Filtro
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        Else
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaConvenzione' "
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        End If
        CmdCancella.Parameters.Clear()
        ' Same pattern for 'GrigliaRicezione'. The parameters were cleared just above, so
        ' positions start again at the first placeholder.
        If GrigliaRicezione.RowCount > 1 Then
            Filtro = ""
            For ContaRicezione = 0 To GrigliaRicezione.RowCount - 1
                Filtro &= " and NumeroDocumentoPA <> ? "
                CmdCancella.Parameters.AddWithValue("NumeroDocumentoPA" & ContaRicezione, CStr(GrigliaRicezione.Rows(ContaRicezione).Cells(1).FormattedValue))
            Next
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaRicezione' " & Filtro
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        Else
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaRicezione' "
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        End If
        CmdCancella.Parameters.Clear()
        If GrigliaFatture.RowCount > 1 Then
            Filtro = ""
            For ContaFatture = 0 To GrigliaFatture.RowCount - 1
                Filtro &= " and NumeroDocumentoPA <> ? "
                CmdCancella.Parameters.AddWithValue("NumeroDocumentoPA" & ContaFatture, CStr(GrigliaFatture.Rows(ContaFatture).Cells(1).FormattedValue))
            Next
            ' After this last statement runs, g_Comando holds the GrigliaFatture DELETE text.
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaFatture' " & Filtro
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        Else
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " and Tipo = 'GrigliaFatture' "
            CmdCancella.CommandText = DichiarazioniGenerali.g_Comando
            CmdCancella.Connection = DichiarazioniGenerali.ConnessioneDB
            CmdCancella.ExecuteNonQuery()
            CmdCancella.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Uses the default instance of F_AssociazioneDocumentiFatturaPA, so later clicks reach the
    ''' same form while it stays open. Its loading calls run after Show in the order written, and
    ''' then focus moves to its Griglia.
    ''' </summary>
    Private Sub ApriAssociazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        F_AssociazioneDocumentiFatturaPA.Show()
        F_AssociazioneDocumentiFatturaPA.CaricaDocumentiInseriti()
        F_AssociazioneDocumentiFatturaPA.DimensionaGriglia()
        F_AssociazioneDocumentiFatturaPA.InserisciDati()
        F_AssociazioneDocumentiFatturaPA.DimensionaGrigliaDocumentiCollegati()
        F_AssociazioneDocumentiFatturaPA.CaricaAssociazioniRiga()
        F_AssociazioneDocumentiFatturaPA.Griglia.Focus()
    End Sub

    ''' <summary>
    ''' Reruns ControllaErrori each time FormatoTrasmissione loses focus, whether or not its value
    ''' changed.
    ''' </summary>
    Private Sub FormatoTrasmissione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormatoTrasmissione.LostFocus
        ControllaErrori()
    End Sub

    ''' <summary>
    ''' Trim makes whitespace-only text count as no errors, which turns the label grey. Any other
    ''' text switches it to the white-on-maroon warning.
    ''' </summary>
    Private Sub Messaggi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Trim(Messaggi.Text) = "" Then
            Label6.Text = "Non sono stati riscontrati errori ..."
            Label6.ForeColor = Color.Gray
            Label6.BackColor = Color.FromArgb(230, 230, 230)
        Else
            Label6.Text = "Attenzione! Sono stati riscontrati errori ..."
            Label6.ForeColor = Color.White
            Label6.BackColor = Color.Maroon
        End If
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The message box shows Messaggi as it stands after a fresh ControllaErrori call.
    ''' </summary>
    Private Sub VisualizzaErrori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ControllaErrori()
        MsgBox(Messaggi.Text, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub InviaEmailPerVisione_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    ''' <summary>
    ''' Copies rows of F_Documenti.GrigliaRiferimenti whose column 3 reads DDT or D.D.T., in any
    ''' letter case, into GrigliaDDT. Column 5 goes through DateValue into the date cell, and column
    ''' 4 is trimmed into the number cell.
    ''' </summary>
    Private Sub ImportaDDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With Resume Next a failing statement is skipped rather than reported. For example, a row
        ' whose column 5 DateValue cannot parse is still added by Rows.Add, with its date cell
        ' left unset and its number filled.
        On Error Resume Next
        DimensionaGrigliaDDT()
        Dim ContaRiga As Integer
        For ContaRiga = 0 To F_Documenti.GrigliaRiferimenti.RowCount - 1
            If UCase(F_Documenti.GrigliaRiferimenti.Rows(ContaRiga).Cells(3).FormattedValue) = "DDT" Or UCase(F_Documenti.GrigliaRiferimenti.Rows(ContaRiga).Cells(3).FormattedValue) = "D.D.T." Then
                GrigliaDDT.Rows.Add()
                GrigliaDDT.Rows.Item(GrigliaDDT.RowCount - 1).Cells(0).Value = FormatDateTime(DateValue(F_Documenti.GrigliaRiferimenti.Rows.Item(ContaRiga).Cells(5).FormattedValue), DateFormat.ShortDate)
                GrigliaDDT.Rows.Item(GrigliaDDT.RowCount - 1).Cells(1).Value = Trim(F_Documenti.GrigliaRiferimenti.Rows.Item(ContaRiga).Cells(4).FormattedValue)
            End If
        Next
        ' ControllaErrori also runs under Resume Next, so any error it raises is skipped silently.
        ControllaErrori()
        ' Restores normal error raising just before the handler ends.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows fixed Italian text only; nothing on the form changes.
    ''' </summary>
    Private Sub InfoStabile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("I campi indicati devono essere obbligatoriamente valorizzati nei soli casi in cui il cedente / prestatore è un soggetto non residente ed effettua la transazione oggetto del documento tramite l'organizzazione residente sul territorio nazionale. Si riferiscono alla stabile organizzazione in Italia.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Denominazione is enabled only while PersonaGiuridicaRappresentanteFiscale is checked, and
    ''' Nome and Cognome only while it is not.
    ''' </summary>
    Private Sub PersonaGiuridicaRappresentanteFiscale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonaGiuridicaRappresentanteFiscale.CheckedChanged
        If PersonaGiuridicaRappresentanteFiscale.Checked Then
            NomeRappresentanteFiscale.Enabled = False
            CognomeRappresentanteFiscale.Enabled = False
            DenominazioneRappresentanteFiscale.Enabled = True
        Else
            NomeRappresentanteFiscale.Enabled = True
            CognomeRappresentanteFiscale.Enabled = True
            DenominazioneRappresentanteFiscale.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads PersonaGiuridicaRappresentanteFiscale.Checked rather than its own control, so both
    ''' handlers set the same field state whichever one fires.
    ''' </summary>
    Private Sub PersonaFisicaRappresentanteFiscale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonaFisicaRappresentanteFiscale.CheckedChanged
        If PersonaGiuridicaRappresentanteFiscale.Checked Then
            NomeRappresentanteFiscale.Enabled = False
            CognomeRappresentanteFiscale.Enabled = False
            DenominazioneRappresentanteFiscale.Enabled = True
        Else
            NomeRappresentanteFiscale.Enabled = True
            CognomeRappresentanteFiscale.Enabled = True
            DenominazioneRappresentanteFiscale.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Windows Forms raises Click before MouseUp, so by now the click has updated PersonaGiuridica
    ''' and ControllaErrori sees the new state.
    ''' </summary>
    Private Sub PersonaGiuridica_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PersonaGiuridica.MouseUp
        ControllaErrori()
    End Sub

End Class
