' Lets the user pick up to three suggested functions and add free text, then saves them to a SQL
' Server suggestions database under the configured VAT number. On load, both grids get their
' columns first, then the catalogue of functions is read from an INI file in the shared folder,
' then any earlier submission is read back from the database. Rows are moved from the catalogue
' grid into the selected grid by clicking a button cell, and taken out by clicking an image cell.
' Every change to the selected rows or the free text re-evaluates whether the send button is
' enabled. Sending deletes the earlier rows and inserts the new set inside one transaction held in
' a form field.
Imports System.Data.OleDb

Public Class F_Suggerimenti

    ''' <summary>
    ''' Shared by InviaSuggerimenti_Click and InserisciSuggerimento so that every insert joins the
    ''' same transaction as the delete that precedes it.
    ''' </summary>
    Private TransazioneInvio As OleDbTransaction

    Private Sub F_ConsigliClienti_Load(sender As Object, e As EventArgs) Handles Me.Load

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        Me.Text = "Sollerix"
        Griglia.DefaultCellStyle.Font() = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        GrigliaSuggerimenti.DefaultCellStyle.Font() = New Font("Arial", 9, FontStyle.Regular)
        GrigliaSuggerimenti.ColumnHeadersDefaultCellStyle.Font() = New Font("Arial", 9, FontStyle.Bold)
        GrigliaSuggerimenti.DefaultCellStyle.ForeColor = Color.Black

        ' Columns must exist before the two loaders below run, because both write to Cells(0) of
        ' new rows.
        DimensionaGrigliaSuggerimenti()
        DimensionaGriglia()
        CaricaFunzioni()
        CaricaSuggerimentiDaDB()

        Griglia.ClearSelection()
        GrigliaSuggerimenti.ClearSelection()

    End Sub

    Public Sub DimensionaGrigliaSuggerimenti()

        ' Returns early if columns already exist, so a second call does not add a duplicate pair.
        If GrigliaSuggerimenti.ColumnCount > 0 Then Exit Sub

        GrigliaSuggerimenti.Visible = False
        Dim ColonnaImmagine As System.Windows.Forms.DataGridViewImageColumn
        Dim ColonnaTesto As New DataGridViewTextBoxColumn() : ColonnaTesto.HeaderText = "Funzioni selezionate" : ColonnaTesto.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ColonnaImmagine = New System.Windows.Forms.DataGridViewImageColumn()
        ColonnaImmagine.Image = PulsantePerImmagine.Image
        ColonnaImmagine.DataPropertyName = ""
        ColonnaImmagine.HeaderText = ""
        ColonnaImmagine.Name = ""
        ColonnaImmagine.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaImmagine.Width = 30

        ' Column 0 holds the function text and column 1 the removal icon; the click and cursor
        ' handlers depend on index 1.
        GrigliaSuggerimenti.Columns.Insert(0, ColonnaTesto)
        GrigliaSuggerimenti.Columns.Insert(1, ColonnaImmagine)
        For i = 0 To GrigliaSuggerimenti.ColumnCount - 1
            GrigliaSuggerimenti.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i
        GrigliaSuggerimenti.Visible = True

    End Sub

    Public Sub DimensionaGriglia()

        ' Same early return as DimensionaGrigliaSuggerimenti; column 1 here is the button column
        ' the click handler checks for.
        If Griglia.ColumnCount > 0 Then Exit Sub

        Griglia.Visible = False
        Dim ColonnaTesto As New DataGridViewTextBoxColumn() : ColonnaTesto.HeaderText = "Funzione" : ColonnaTesto.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Dim ColonnaPulsante As New DataGridViewButtonColumn()
        ColonnaPulsante.Text = "Inserisci ▲"
        ColonnaPulsante.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ColonnaPulsante.UseColumnTextForButtonValue = True
        ColonnaPulsante.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaPulsante.Width = 90

        Griglia.Columns.Insert(0, ColonnaTesto)
        Griglia.Columns.Insert(1, ColonnaPulsante)
        For i = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i
        Griglia.Visible = True

    End Sub

    Public Sub CaricaFunzioni()

        Dim Funzione, TipoDatabase As String

        ' Reads keys Funzione1 to Funzione50 and stops at the first empty name. For example, if
        ' Funzione1 is set to "Tutti", Funzione2 names another database type and Funzione3 is
        ' empty, only Funzione1 is listed and the loop ends at 3.
        For i = 1 To 50
            Funzione = LeggiSuIni(g_CartellaCondivisa + "\" + "infopro.ini", "SezioneSuggerimenti", "Funzione" + CStr(i), "", False)
            TipoDatabase = LeggiSuIni(g_CartellaCondivisa + "\" + "infopro.ini", "SezioneSuggerimenti", "Funzione" + CStr(i) + "TipoDatabase", "", False)
            If Funzione <> "" Then
                ' An entry is shown only when its type is "Tutti" or matches the current TipoDB; a
                ' non-matching entry is skipped without ending the loop.
                If TipoDatabase = "Tutti" Or TipoDatabase = TipoDB Then
                    Griglia.Rows.Add()
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = Funzione
                End If
            Else
                Exit For
            End If
        Next i
        Griglia.ClearSelection()

    End Sub

    Private Sub GrigliaSuggerimenti_Click(sender As Object, e As EventArgs) Handles GrigliaSuggerimenti.Click

        On Error Resume Next
        With GrigliaSuggerimenti
            ' The hit test uses the current mouse position, because the plain Click event carries
            ' no cell coordinates.
            Dim PuntoClic As Point = .PointToClient(Control.MousePosition)
            Dim Colpito As DataGridView.HitTestInfo = .HitTest(PuntoClic.X, PuntoClic.Y)
            ' Only a click on the icon column removes the row; RowsRemoved then updates the send
            ' button.
            If Colpito.Type = DataGridViewHitTestType.Cell AndAlso Colpito.ColumnIndex = 1 Then
                .Rows.RemoveAt(Colpito.RowIndex)
                .ClearSelection()
            End If
        End With
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Together with CellMouseMove, shows a hand cursor only over the clickable icon column.
    ''' </summary>
    Private Sub GrigliaSuggerimenti_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaSuggerimenti.CellMouseLeave

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub GrigliaSuggerimenti_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaSuggerimenti.CellMouseMove

        If e.ColumnIndex = 1 Then Me.Cursor = Cursors.Hand

    End Sub

    Private Sub Griglia_Click(sender As Object, e As EventArgs) Handles Griglia.Click

        On Error Resume Next
        With Griglia
            ' The limit is checked before the column, so when three functions are already
            ' selected, a click on any catalogue cell shows the message.
            If GrigliaSuggerimenti.RowCount >= 3 Then
                MsgBox("Limite massimo di funzioni inseribili raggiunto!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' X is the column index of the current cell; 1 is the "Inserisci" button column.
            If .CurrentCellAddress.X = 1 Then
                ' Compares on displayed text, so the same function cannot be selected twice.
                If SuggerimentoGiaPresenteTraQuelliDaInviare(.Rows(.CurrentRow.Index).Cells(0).FormattedValue) = False Then
                    GrigliaSuggerimenti.Rows.Add()
                    GrigliaSuggerimenti.Rows(GrigliaSuggerimenti.RowCount - 1).Cells(0).Value = .Rows(.CurrentRow.Index).Cells(0).FormattedValue
                Else
                    MsgBox("Funzione già inserita ...", MsgBoxStyle.Exclamation)
                End If
            End If
            GrigliaSuggerimenti.ClearSelection()
        End With
        On Error GoTo 0

    End Sub

    Private Sub Griglia_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Griglia_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove

        If e.ColumnIndex = 1 Then Me.Cursor = Cursors.Hand

    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The label works as a placeholder over the text box; clicking it hides it and moves focus to
    ''' the box.
    ''' </summary>
    Private Sub LabelTestoLibero_Click(sender As Object, e As EventArgs) Handles LabelTestoLibero.Click

        LabelTestoLibero.Visible = False
        TestoLibero.Focus()

    End Sub

    Private Sub TestoLibero_GotFocus(sender As Object, e As System.EventArgs) Handles TestoLibero.GotFocus

        LabelTestoLibero.Visible = False
        If TestoLibero.Text <> "" Then TestoLibero.SelectAll()
        Griglia.ClearSelection()
        GrigliaSuggerimenti.ClearSelection()

    End Sub

    Private Sub TestoLibero_LostFocus(sender As Object, e As System.EventArgs) Handles TestoLibero.LostFocus

        ' The placeholder comes back only when the box loses focus while empty.
        If TestoLibero.Text = "" Then LabelTestoLibero.Visible = True Else LabelTestoLibero.Visible = False

    End Sub

    Private Sub TestoLibero_TextChanged(sender As Object, e As EventArgs) Handles TestoLibero.TextChanged

        ' Free text can enable the send button just as selected functions can.
        If TestoLibero.Text = "" And TestoLibero.Focused = False Then LabelTestoLibero.Visible = True Else LabelTestoLibero.Visible = False
        ControllaAttivazionePulsanteInvia()

    End Sub

    Public Function SuggerimentoGiaPresenteTraQuelliDaInviare(TestoSuggerimentoTMP As String) As Boolean

        ' Linear scan over column 0; if nothing matches, the function ends without a Return and
        ' gives the default False.
        For i = 0 To GrigliaSuggerimenti.RowCount - 1
            If GrigliaSuggerimenti.Rows(i).Cells(0).FormattedValue = TestoSuggerimentoTMP Then
                Return True
            End If
        Next i

    End Function
    Public Sub ControllaAttivazionePulsanteInvia()

        ' Whitespace-only text does not count, so at least one selected function or some real text
        ' is needed.
        If Trim(TestoLibero.Text) <> "" Or GrigliaSuggerimenti.RowCount > 0 Then
            InviaSuggerimenti.Enabled = True
            InviaSuggerimenti.Font = New Font("Arial", 9, FontStyle.Bold)
        Else
            InviaSuggerimenti.Enabled = False
            InviaSuggerimenti.Font = New Font("Arial", 9, FontStyle.Regular)
        End If

    End Sub

    Private Sub GrigliaSuggerimenti_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GrigliaSuggerimenti.RowsRemoved

        ControllaAttivazionePulsanteInvia()

    End Sub

    Private Sub GrigliaSuggerimenti_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaSuggerimenti.RowsAdded

        ControllaAttivazionePulsanteInvia()

    End Sub

    Private Sub GrigliaSuggerimenti_GotFocus(sender As Object, e As EventArgs) Handles GrigliaSuggerimenti.GotFocus

        Griglia.ClearSelection()

    End Sub

    Private Sub Griglia_GotFocus(sender As Object, e As EventArgs) Handles Griglia.GotFocus

        GrigliaSuggerimenti.ClearSelection()

    End Sub

    Private Sub InviaSuggerimenti_Click(sender As Object, e As EventArgs) Handles InviaSuggerimenti.Click

        Dim Cn As New OleDbConnection, Cmd As New OleDbCommand, StrSQL As String, i As Integer : StrSQL = ""

        Griglia.ClearSelection()
        GrigliaSuggerimenti.ClearSelection()

        Cn.ConnectionString = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=DBSuggerimenti;User Id=YOUR_USER_ID;Password=YOUR_PASSWORD;"
        Try
        Cn.Open()
        ' The delete and all inserts share this transaction, so a new submission replaces the
        ' earlier one for this VAT number as a whole.
        TransazioneInvio = Cn.BeginTransaction()

        ' Removes every row stored earlier for this VAT number before the current contents of the
        ' form are inserted.
        StrSQL = "DELETE from Suggerimenti where PartitaIva = ?"
        Cmd.CommandText = StrSQL
        Cmd.Connection = Cn
        Cmd.Transaction = TransazioneInvio
        Cmd.Parameters.AddWithValue("@PartitaIva", g_PartitaIvaInseritaInConfigurazioni & "")
        Cmd.ExecuteNonQuery()
        Cmd.Parameters.Clear()
        Cmd.Dispose()

        StrSQL = ""
        ' Free text is stored with Tipo "TestoLibero", the value CaricaSuggerimentiDaDB uses to
        ' put it back into the text box.
        If Trim(TestoLibero.Text) <> "" Then
            InserisciSuggerimento(Cn, "TestoLibero", TestoLibero.Text & "")
        End If

        If GrigliaSuggerimenti.RowCount > 0 Then
            For i = 0 To GrigliaSuggerimenti.RowCount - 1
                InserisciSuggerimento(Cn, "FunzioneProposta", GrigliaSuggerimenti.Rows(i).Cells(0).FormattedValue & "")
            Next i
        End If

        ' Reached only when the delete and every insert succeeded; any exception jumps to the
        ' Catch and the commit is skipped.
        TransazioneInvio.Commit()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Leaves before the log and success message; Finally still closes the connection.
            Exit Sub
        Finally
            Cn.Close()
        End Try

        ' Logging and closing the form happen only after a successful commit.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, CStr(Now), "Invio suggerimenti", False)
        MsgBox("Suggerimenti inviati con successo." & Chr(13) & Chr(10) & "La ringraziamo per la collaborazione!", MsgBoxStyle.Information)

        Me.Close()

    End Sub

    Private Sub InserisciSuggerimento(Cn As OleDbConnection, Tipo As String, Suggerimento As String)

        ' OLE DB binds "?" placeholders by position, so parameters must be added in the same order
        ' as the column list.
        Using CmdInserimento As New OleDbCommand("INSERT INTO Suggerimenti (Data, RagioneSociale, Provincia, PartitaIva, Tipo, Suggerimento) VALUES (?, ?, ?, ?, ?, ?)", Cn)
            ' Commands on a connection with an open transaction must have that transaction set, or
            ' executing them fails.
            CmdInserimento.Transaction = TransazioneInvio
            ' Stores only the date as text, in the current culture's format.
            CmdInserimento.Parameters.AddWithValue("@Data", CStr(Now.Date))
            CmdInserimento.Parameters.AddWithValue("@RagioneSociale", g_RagioneSocialeInseritaInConfigurazioni & "")
            CmdInserimento.Parameters.AddWithValue("@Provincia", g_ProvinciaInseritaInConfigurazioni & "")
            CmdInserimento.Parameters.AddWithValue("@PartitaIva", g_PartitaIvaInseritaInConfigurazioni & "")
            CmdInserimento.Parameters.AddWithValue("@Tipo", Tipo)
            CmdInserimento.Parameters.AddWithValue("@Suggerimento", Suggerimento)
            CmdInserimento.ExecuteNonQuery()
        End Using

    End Sub

    Public Sub CaricaSuggerimentiDaDB()

        ' Rec is checked for Nothing in Finally because an exception can occur before the reader
        ' is assigned.
        Dim Cn As New OleDbConnection, Cmd As New OleDbCommand, Rec As OleDbDataReader, StrSQL As String : StrSQL = ""

        Cn.ConnectionString = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=DBSuggerimenti;User Id=YOUR_USER_ID;Password=YOUR_PASSWORD;"
        Cn.Open()
        Try

        ' Loads the rows saved by the last submission for this VAT number, so the form opens
        ' showing them.
        StrSQL = "Select * FROM Suggerimenti where PartitaIva = ?"
        Cmd.CommandText = StrSQL : Cmd.Connection = Cn
        Cmd.Parameters.AddWithValue("@PartitaIva", g_PartitaIvaInseritaInConfigurazioni & "")
        Rec = Cmd.ExecuteReader
        If Rec.HasRows Then
            Do While Rec.Read
                ' If several "TestoLibero" rows exist, the last one read is the one left in the
                ' box; any other Tipo goes to the selected grid. Both paths fire TextChanged or
                ' RowsAdded, which update the send button.
                If Rec("Tipo") = "TestoLibero" Then
                    TestoLibero.Text = Rec("Suggerimento")
                Else
                    GrigliaSuggerimenti.Rows.Add()
                    GrigliaSuggerimenti.Rows(GrigliaSuggerimenti.RowCount - 1).Cells(0).Value = Rec("Suggerimento")
                End If
            Loop
        End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closes the reader before the connection it is reading from.
            If Rec IsNot Nothing Then Rec.Close()
            Cn.Close()
        End Try

    End Sub

End Class
