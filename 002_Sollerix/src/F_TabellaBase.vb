''' <summary>
''' What the small reference-table forms (F_TabellaIva, F_TabellaUM, F_TabellaBanche, ...) share:
''' a grid of the table's rows and a field for each column, to add, edit and delete rows with
''' parameterised SQL through ConnessioneDB. Each form names its table and registers its fields
''' with Campo; closing reloads the in-memory copies through CaricaParametri.
''' </summary>
Public Class F_TabellaBase

    ''' <summary>A column of the table and the control that edits it.</summary>
    Protected Class CampoTabella
        Public Colonna As String
        Public Controllo As Control
        Public Etichetta As String
    End Class

    Protected NomeTabella As String = ""
    Protected TitoloTabella As String = ""
    Protected OrdinaPer As String = "Codice"
    Protected Campi As New List(Of CampoTabella)
    Protected Dati As DataTable
    Dim ProssimaRiga As Integer = 8
    Dim Caricamento As Boolean

    ''' <summary>
    ''' Adds a field: its label and control go one under the other in the panel at the right.
    ''' </summary>
    Protected Sub Campo(ByVal Colonna As String, ByVal Controllo As Control, ByVal Etichetta As String, Optional ByVal Altezza As Integer = 0)
        Dim NuovoCampo As New CampoTabella
        NuovoCampo.Colonna = Colonna
        NuovoCampo.Controllo = Controllo
        NuovoCampo.Etichetta = Etichetta
        Campi.Add(NuovoCampo)
        Controllo.Name = Colonna
        Posiziona(Controllo, Etichetta, Altezza)
    End Sub

    ''' <summary>
    ''' Places a control with its label under the previous one in the panel at the right.
    ''' </summary>
    Protected Sub Posiziona(ByVal Controllo As Control, ByVal Etichetta As String, Optional ByVal Altezza As Integer = 0)
        If TypeOf Controllo Is CheckBox Then
            Controllo.Text = Etichetta
            Controllo.Location = New Point(160, ProssimaRiga)
            Controllo.Size = New Size(220, 22)
        Else
            Dim Descrizione As New Label
            Descrizione.Text = Etichetta
            Descrizione.Location = New Point(8, ProssimaRiga + 3)
            Descrizione.Size = New Size(150, 18)
            PannelloCampi.Controls.Add(Descrizione)
            Controllo.Location = New Point(160, ProssimaRiga)
            Controllo.Width = 220
            If Altezza > 0 Then
                If TypeOf Controllo Is TextBox Then
                    CType(Controllo, TextBox).Multiline = True
                    CType(Controllo, TextBox).ScrollBars = ScrollBars.Vertical
                End If
                Controllo.Height = Altezza
            End If
        End If
        PannelloCampi.Controls.Add(Controllo)
        Controllo.TabIndex = PannelloCampi.Controls.Count
        ProssimaRiga = ProssimaRiga + Math.Max(Controllo.Height, 22) + 6
    End Sub

    Protected Function CampoDi(ByVal Colonna As String) As CampoTabella
        For Each Elemento As CampoTabella In Campi
            If Elemento.Colonna = Colonna Then Return Elemento
        Next
        Return Nothing
    End Function

    Private Sub F_TabellaBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Me.Text = "Sollerix    -    " & TitoloTabella
        Select Case g_TipoDatabaseUtilizzato
            Case Is = "Access"
                Me.Text = Me.Text & "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case Is = "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
        End Select
        If NomeTabella = "" Then Exit Sub
        AggiornaGriglia()
        PulisciCampi()
        DopoCaricamento()
    End Sub

    Private Sub F_TabellaBase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The other forms read these tables through the copies that CaricaParametri reloads.
        If NomeTabella <> "" Then CaricaParametri()
    End Sub

    ''' <summary>Runs at the end of Load; a form can select a row here.</summary>
    Protected Overridable Sub DopoCaricamento()
    End Sub

    Sub AggiornaGriglia()
        Dim Riempi As New DataSet
        Dim Recupero As New OleDb.OleDbDataAdapter("Select * From " & NomeTabella & " ORDER BY " & OrdinaPer, ConnessioneDB)
        Recupero.Fill(Riempi, NomeTabella)
        Dati = Riempi.Tables(NomeTabella)

        Caricamento = True
        Griglia.DataSource = Dati.DefaultView
        For Each Colonna As DataGridViewColumn In Griglia.Columns
            Dim Elemento As CampoTabella = CampoDi(Colonna.DataPropertyName)
            If Elemento Is Nothing OrElse TypeOf Elemento.Controllo Is TextBox AndAlso CType(Elemento.Controllo, TextBox).Multiline Then
                Colonna.Visible = False
            Else
                Colonna.HeaderText = Elemento.Etichetta
                Colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            End If
        Next
        Griglia.ClearSelection()
        Caricamento = False
    End Sub

    Sub PulisciCampi()
        IndiceSelezione.Text = ""
        For Each Elemento As CampoTabella In Campi
            If TypeOf Elemento.Controllo Is CheckBox Then
                ' A new row starts active and not default.
                CType(Elemento.Controllo, CheckBox).Checked = Elemento.Colonna.StartsWith("Attiv")
            Else
                Elemento.Controllo.Text = ""
            End If
        Next
        PulisciAltriCampi()
        Caricamento = True
        Griglia.ClearSelection()
        Caricamento = False
        Campi(0).Controllo.Focus()
    End Sub

    ''' <summary>Clears the fields that a form keeps outside its table.</summary>
    Protected Overridable Sub PulisciAltriCampi()
    End Sub

    ''' <summary>Fills the fields that a form keeps outside its table, for the selected code.</summary>
    Protected Overridable Sub CaricaAltriCampi(ByVal Codice As String)
    End Sub

    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged
        If Caricamento = True Then Exit Sub
        If Griglia.SelectedRows.Count = 0 Then Exit Sub
        Dim Riga As DataRowView = TryCast(Griglia.SelectedRows(0).DataBoundItem, DataRowView)
        If Riga Is Nothing Then Exit Sub

        IndiceSelezione.Text = CStr(Riga("Indice"))
        For Each Elemento As CampoTabella In Campi
            Dim Valore As Object = Riga(Elemento.Colonna)
            If TypeOf Elemento.Controllo Is CheckBox Then
                CType(Elemento.Controllo, CheckBox).Checked = (Not IsDBNull(Valore)) AndAlso CBool(Valore)
            ElseIf IsDBNull(Valore) Then
                Elemento.Controllo.Text = ""
            Else
                Elemento.Controllo.Text = CStr(Valore)
            End If
        Next
        CaricaAltriCampi(Campi(0).Controllo.Text)
    End Sub

    ''' <summary>Selects the row with this code, as if it had been clicked.</summary>
    Sub SelezionaCodice(ByVal Codice As String)
        For Each Riga As DataGridViewRow In Griglia.Rows
            If CStr(Riga.Cells(Campi(0).Colonna).FormattedValue) = Codice Then
                Riga.Selected = True
                If Griglia.Visible Then Griglia.FirstDisplayedScrollingRowIndex = Riga.Index
                Exit For
            End If
        Next
    End Sub

    ''' <summary>The value to write for a field, by the type of its column.</summary>
    Protected Function ValoreCampo(ByVal Elemento As CampoTabella) As Object
        Dim Tipo As Type = Dati.Columns(Elemento.Colonna).DataType
        If TypeOf Elemento.Controllo Is CheckBox Then
            If Tipo Is GetType(Boolean) Then Return CType(Elemento.Controllo, CheckBox).Checked
            Return If(CType(Elemento.Controllo, CheckBox).Checked, 1, 0)
        End If
        Dim Testo As String = Trim(Elemento.Controllo.Text)
        If Tipo Is GetType(Double) Or Tipo Is GetType(Single) Or Tipo Is GetType(Decimal) Then
            If Testo = "" Then Return 0.0
            Return CDbl(Testo)
        End If
        If Tipo Is GetType(Integer) Or Tipo Is GetType(Long) Or Tipo Is GetType(Short) Or Tipo Is GetType(Byte) Then
            If Testo = "" Then Return 0
            Return CInt(Testo)
        End If
        Return Testo
    End Function

    Function EsisteCodice(ByVal Codice As String, ByVal Indice As Long) As Boolean
        Dim Comando As New OleDb.OleDbCommand
        Comando.CommandText = "Select Count(*) From " & NomeTabella & " Where " & Campi(0).Colonna & " = ? And Indice <> ?"
        Comando.Parameters.AddWithValue("@Codice", Codice)
        Comando.Parameters.AddWithValue("@Indice", Indice)
        Comando.Connection = ConnessioneDB
        EsisteCodice = CLng(Comando.ExecuteScalar()) > 0
        Comando.Dispose()
    End Function

    ''' <summary>Extra checks of a form before saving; False stops the save.</summary>
    Protected Overridable Function Verifica() As Boolean
        Return True
    End Function

    ''' <summary>Runs after a row is saved, with the code it had before (empty for a new row).</summary>
    Protected Overridable Sub DopoSalvataggio(ByVal Nuovo As Boolean, ByVal CodicePrecedente As String)
    End Sub

    ''' <summary>Why a row may not be deleted; empty when it may.</summary>
    Protected Overridable Function MotivoNonCancellabile(ByVal Codice As String) As String
        Return ""
    End Function

    ''' <summary>Runs after a row is deleted.</summary>
    Protected Overridable Sub DopoCancellazione(ByVal Codice As String)
    End Sub

    Private Sub Inserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inserisci.Click
        SalvaRiga()
    End Sub

    ''' <summary>
    ''' Writes the fields: a new row when none is selected, otherwise the selected row.
    ''' </summary>
    Friend Sub SalvaRiga()
        Dim Comando As New OleDb.OleDbCommand
        Dim Indice As Long = CLng(Val(IndiceSelezione.Text))
        Dim Codice As String = Trim(Campi(0).Controllo.Text)
        Dim CodicePrecedente As String = ""
        Dim Colonne As String = ""
        Dim Valori As New List(Of Object)

        If Codice = "" Then
            MsgBox("Attenzione, inserire il codice!", MsgBoxStyle.Critical)
            Campi(0).Controllo.Focus()
            Exit Sub
        End If
        If EsisteCodice(Codice, Indice) = True Then
            MsgBox("Attenzione, il codice """ & Codice & """ è già presente!", MsgBoxStyle.Critical)
            Campi(0).Controllo.Focus()
            Exit Sub
        End If
        For Each Elemento As CampoTabella In Campi
            If TypeOf Elemento.Controllo Is TextBox Then
                Dim Tipo As Type = Dati.Columns(Elemento.Colonna).DataType
                If Tipo IsNot GetType(String) AndAlso Trim(Elemento.Controllo.Text) <> "" AndAlso Not IsNumeric(Elemento.Controllo.Text) Then
                    MsgBox("Attenzione, valore non valido in """ & Elemento.Etichetta & """!", MsgBoxStyle.Critical)
                    Elemento.Controllo.Focus()
                    Exit Sub
                End If
            End If
        Next
        If Verifica() = False Then Exit Sub

        For Each Elemento As CampoTabella In Campi
            Valori.Add(ValoreCampo(Elemento))
        Next

        If Indice > 0 Then
            For Each Riga As DataRow In Dati.Rows
                If CLng(Riga("Indice")) = Indice Then CodicePrecedente = CStr(Riga(Campi(0).Colonna))
            Next
            For Each Elemento As CampoTabella In Campi
                If Colonne <> "" Then Colonne = Colonne & ", "
                Colonne = Colonne & "[" & Elemento.Colonna & "] = ?"
            Next
            Comando.CommandText = "UPDATE " & NomeTabella & " SET " & Colonne & " WHERE Indice = ?"
        Else
            Dim Segnaposti As String = ""
            For Each Elemento As CampoTabella In Campi
                If Colonne <> "" Then Colonne = Colonne & ", " : Segnaposti = Segnaposti & ", "
                Colonne = Colonne & "[" & Elemento.Colonna & "]"
                Segnaposti = Segnaposti & "?"
            Next
            Comando.CommandText = "INSERT INTO " & NomeTabella & " (" & Colonne & ") VALUES (" & Segnaposti & ")"
        End If
        For Conta As Integer = 0 To Campi.Count - 1
            Comando.Parameters.AddWithValue("@" & Campi(Conta).Colonna, Valori(Conta))
        Next
        If Indice > 0 Then Comando.Parameters.AddWithValue("@Indice", Indice)
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Only one row may be the default one.
        For Each Elemento As CampoTabella In Campi
            If Elemento.Colonna.StartsWith("Predefinit") AndAlso CType(Elemento.Controllo, CheckBox).Checked Then
                Dim Azzera As New OleDb.OleDbCommand
                Azzera.CommandText = "UPDATE " & NomeTabella & " SET [" & Elemento.Colonna & "] = 0 WHERE " & Campi(0).Colonna & " <> ?"
                Azzera.Parameters.AddWithValue("@Codice", Codice)
                Azzera.Connection = ConnessioneDB
                Azzera.ExecuteNonQuery()
                Azzera.Dispose()
            End If
        Next

        DopoSalvataggio(Indice <= 0, CodicePrecedente)

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, If(Indice > 0, "Modifica ", "Creazione ") & TitoloTabella & " (" & Codice & ")", False)
        End If

        AggiornaGriglia()
        PulisciCampi()
    End Sub

    Private Sub Cancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancella.Click
        Dim Comando As New OleDb.OleDbCommand
        Dim Indice As Long = CLng(Val(IndiceSelezione.Text))
        Dim Codice As String = Trim(Campi(0).Controllo.Text)

        If Indice <= 0 Then
            MsgBox("Selezionare la riga da cancellare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Motivo As String = MotivoNonCancellabile(Codice)
        If Motivo <> "" Then
            MsgBox(Motivo, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Cancellare """ & Codice & """?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        EliminaRiga(Indice, Codice)
    End Sub

    ''' <summary>
    ''' Deletes the row (after Cancella's checks and confirmation).
    ''' </summary>
    Friend Sub EliminaRiga(ByVal Indice As Long, ByVal Codice As String)
        Dim Comando As New OleDb.OleDbCommand

        Comando.CommandText = "DELETE FROM " & NomeTabella & " WHERE Indice = ?"
        Comando.Parameters.AddWithValue("@Indice", Indice)
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        DopoCancellazione(Codice)

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione " & TitoloTabella & " (" & Codice & ")", False)
        End If

        AggiornaGriglia()
        PulisciCampi()
    End Sub

    ''' <summary>How many rows of another table use this code.</summary>
    Protected Function ContaUtilizzi(ByVal Tabella As String, ByVal Colonna As String, ByVal Codice As String) As Long
        Dim Comando As New OleDb.OleDbCommand
        Comando.CommandText = "Select Count(*) From " & Tabella & " Where " & Colonna & " = ?"
        Comando.Parameters.AddWithValue("@Codice", Codice)
        Comando.Connection = ConnessioneDB
        Try
            ContaUtilizzi = CLng(Comando.ExecuteScalar())
        Catch ex As Exception
            ' An archive without that column has no row that uses the code.
            ContaUtilizzi = 0
        End Try
        Comando.Dispose()
    End Function

    Private Sub Nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nuovo.Click
        PulisciCampi()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
