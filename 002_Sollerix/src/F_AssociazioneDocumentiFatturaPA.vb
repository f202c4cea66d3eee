Imports System.Data.OleDb

''' <summary>
''' Links the lines of an invoice to the reference documents entered for its e-invoice (DDT,
''' orders, contracts, ...), so that the export writes RiferimentoNumeroLinea. The links are the
''' rows of TabellaAssociataDatiAggiuntiviPA (IndiceDocumento, Tipo, NumeroDocumentoPA,
''' NumeroLinea). Opened from F_EsportazioneInvioXML (references in TabellaDatiAggiuntiviPA, Tipo
''' "DDT", "Ordine", ...) or from F_EsportazioneXML (references in its grids, Tipo = grid name).
''' </summary>
Public Class F_AssociazioneDocumentiFatturaPA

    ''' <summary>Index of the invoice in TabellaDocumenti.</summary>
    Private IndiceDocumento As Long
    ''' <summary>The reference documents: Tipo and number, in the order shown.</summary>
    Private Documenti As New List(Of String())
    ''' <summary>
    ''' Set by CaricaDocumentiInseriti, this flag decides where the reference documents are read
    ''' from. It also decides which export form Salva_Click refreshes afterwards.
    ''' </summary>
    Private DaEsportazioneInvio As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_AssociazioneDocumentiFatturaPA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
    End Sub

    ''' <summary>Reads the reference documents of the invoice being exported.</summary>
    Public Sub CaricaDocumentiInseriti()
        ' The list is cleared first, so calling this again does not duplicate the references.
        Documenti.Clear()
        ' The source is chosen by whether F_EsportazioneInvioXML is open, not by which form opened
        ' this one. When both export forms are open, this branch wins.
        DaEsportazioneInvio = Application.OpenForms("F_EsportazioneInvioXML") IsNot Nothing
        If DaEsportazioneInvio Then
            IndiceDocumento = g_IndiceFatturaDaEsportareInviare
            Dim Comando As New OleDbCommand("Select Tipo, Numero FROM TabellaDatiAggiuntiviPA where IndiceDocumento = ? ORDER BY Tipo, Numero", ConnessioneDB)
            Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumento)
            Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
            While Lettore.Read()
                ' Appending "" turns a DBNull Tipo or Numero into an empty string, so every row
                ' read still gives a two-item pair.
                Documenti.Add({Lettore("Tipo") & "", Lettore("Numero") & ""})
            End While
            Lettore.Close()
            Comando.Dispose()
        Else
            ' Val returns 0 for an empty or non-numeric index, and then InserisciDati finds no
            ' lines.
            IndiceDocumento = CLng(Val(F_Documenti.Indice.Text))
            ' Here the Tipo stored with each link is the grid's Name, such as "GrigliaDDT", not a
            ' word like "DDT". Only rows with a non-blank number in column 1 become references.
            For Each GrigliaRiferimenti As DataGridView In {F_EsportazioneXML.GrigliaDDT, F_EsportazioneXML.GrigliaOrdini, F_EsportazioneXML.GrigliaContratto, F_EsportazioneXML.GrigliaConvenzione, F_EsportazioneXML.GrigliaRicezione, F_EsportazioneXML.GrigliaFatture}
                For Riga As Integer = 0 To GrigliaRiferimenti.RowCount - 1
                    If Trim(GrigliaRiferimenti.Rows(Riga).Cells(1).FormattedValue & "") <> "" Then Documenti.Add({GrigliaRiferimenti.Name, GrigliaRiferimenti.Rows(Riga).Cells(1).FormattedValue & ""})
                Next
            Next
        End If
    End Sub

    ''' <summary>Columns of the lines grid: link tick, line number (as exported), code, description, quantity.</summary>
    Public Sub DimensionaGriglia()
        Griglia.Columns.Clear()
        Dim Collegata As New DataGridViewCheckBoxColumn()
        Collegata.HeaderText = "Collegata"
        Collegata.Width = 70
        Griglia.Columns.Add(Collegata)
        ' The columns are used by position elsewhere: 0 is the tick, 1 the line number, 2 the code
        ' and 4 the quantity. Only column 0 stays editable.
        Griglia.Columns.Add("NumeroLinea", "Linea")
        Griglia.Columns.Add("Codice", "Codice")
        Griglia.Columns.Add("Descrizione", "Descrizione")
        Griglia.Columns.Add("Qta", "Q.tà")
        Griglia.Columns(1).Width = 50
        Griglia.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        For c As Integer = 1 To 4
            Griglia.Columns(c).ReadOnly = True
        Next
    End Sub

    ''' <summary>
    ''' Fills the lines grid with the invoice lines that the export numbers (quantity above zero
    ''' and a description), with the same numbers 1, 2, ...
    ''' </summary>
    Public Sub InserisciDati()
        Griglia.Rows.Clear()
        Dim Comando As New OleDbCommand("Select Codice, Descrizione, Qta FROM TabellaRighe where IndiceDocumento = ? order by Indice", ConnessioneDB)
        Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumento)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        ' NumeroLinea counts only the rows kept, so skipped rows leave no gaps. For example, three
        ' described rows with Qta 2, 0 and 1 get line numbers 1 and 2.
        Dim NumeroLinea As Integer = 0
        While Lettore.Read()
            ' A null Qta counts as 0, so that row is left out.
            Dim Qta As Double = If(IsDBNull(Lettore("Qta")), 0, CDbl(Lettore("Qta")))
            If Qta > 0 And Trim(Lettore("Descrizione") & "") <> "" Then
                NumeroLinea += 1
                Griglia.Rows.Add(False, NumeroLinea, Lettore("Codice") & "", Lettore("Descrizione") & "", Qta)
            End If
        End While
        Lettore.Close()
        Comando.Dispose()
    End Sub

    ''' <summary>Fills the reference documents grid (type and number).</summary>
    Public Sub DimensionaGrigliaDocumentiCollegati()
        GrigliaDocumentiCollegati.Columns.Clear()
        GrigliaDocumentiCollegati.Columns.Add("Tipo", "Tipo")
        GrigliaDocumentiCollegati.Columns.Add("Numero", "Numero")
        GrigliaDocumentiCollegati.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        For Each Documento In Documenti
            GrigliaDocumentiCollegati.Rows.Add(Documento(0), Documento(1))
        Next
        ' Selecting the first row raises SelectionChanged, which ticks that document's links once
        ' the lines grid has its columns.
        If GrigliaDocumentiCollegati.RowCount > 0 Then GrigliaDocumentiCollegati.Rows(0).Selected = True
    End Sub

    Private Function DocumentoSelezionato() As String()
        If GrigliaDocumentiCollegati.SelectedRows.Count = 0 Then Return Nothing
        Dim Riga As Integer = GrigliaDocumentiCollegati.SelectedRows(0).Index
        ' Grid rows map to Documenti by position, because DimensionaGrigliaDocumentiCollegati adds
        ' them in list order. An index outside the list gives Nothing.
        If Riga < 0 Or Riga >= Documenti.Count Then Return Nothing
        Return Documenti(Riga)
    End Function

    ''' <summary>Ticks the lines already linked to the selected reference document.</summary>
    Public Sub CaricaAssociazioniRiga()
        Dim Documento() As String = DocumentoSelezionato()
        Dim Collegate As New List(Of Integer)
        If Documento IsNot Nothing Then
            Dim Comando As New OleDbCommand("Select NumeroLinea FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = ? and Tipo = ? and NumeroDocumentoPA = ?", ConnessioneDB)
            Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumento)
            Comando.Parameters.AddWithValue("@Tipo", Documento(0))
            Comando.Parameters.AddWithValue("@NumeroDocumentoPA", Documento(1))
            Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
            While Lettore.Read()
                ' Rows with a null NumeroLinea are ignored.
                If Not IsDBNull(Lettore("NumeroLinea")) Then Collegate.Add(CInt(Lettore("NumeroLinea")))
            End While
            Lettore.Close()
            Comando.Dispose()
        End If
        For Each Riga As DataGridViewRow In Griglia.Rows
            ' Every row is set to True or False, so ticks left from the previously selected
            ' document are cleared. With no selection, Collegate is empty and every row ends up
            ' unticked.
            Riga.Cells(0).Value = Collegate.Contains(CInt(Riga.Cells(1).Value))
        Next
    End Sub

    Private Sub GrigliaDocumentiCollegati_SelectionChanged(sender As Object, e As EventArgs) Handles GrigliaDocumentiCollegati.SelectionChanged
        ' Without this check, a selection change before DimensionaGriglia has run would reach
        ' Cells(0) on a grid with no columns.
        If Griglia.ColumnCount > 0 Then CaricaAssociazioniRiga()
    End Sub

    ''' <summary>Replaces the links of the selected reference document with the ticked lines.</summary>
    Private Sub Salva_Click(sender As Object, e As EventArgs) Handles Salva.Click
        Dim Documento() As String = DocumentoSelezionato()
        If Documento Is Nothing Then
            MsgBox("Selezionare un documento di riferimento!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' EndEdit commits a checkbox cell still being edited, so its latest tick is the one read
        ' below.
        Griglia.EndEdit()
        ' The links of this document are replaced as a whole: all of them are deleted, then one
        ' row is inserted for each ticked line.
        Dim Comando As New OleDbCommand("DELETE FROM TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = ? and Tipo = ? and NumeroDocumentoPA = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumento)
        Comando.Parameters.AddWithValue("@Tipo", Documento(0))
        Comando.Parameters.AddWithValue("@NumeroDocumentoPA", Documento(1))
        Comando.ExecuteNonQuery()
        For Each Riga As DataGridViewRow In Griglia.Rows
            If CBool(Riga.Cells(0).Value) Then
                ' One command is reused for every insert. OleDb binds "?" by the order the
                ' parameters are added, so the old ones are cleared before the seven new ones are
                ' added in column order.
                Comando.Parameters.Clear()
                Comando.CommandText = "INSERT INTO TabellaAssociataDatiAggiuntiviPA (IndiceDocumento, NumeroLinea, Articolo, Qta, Tipo, NumeroDocumentoPA, DescrizioneDocumentoCollegamento) VALUES (?, ?, ?, ?, ?, ?, ?)"
                Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumento)
                Comando.Parameters.AddWithValue("@NumeroLinea", CInt(Riga.Cells(1).Value))
                Comando.Parameters.AddWithValue("@Articolo", Riga.Cells(2).Value & "")
                ' The quantity is stored as the text of the grid cell.
                Comando.Parameters.AddWithValue("@Qta", Riga.Cells(4).Value & "")
                Comando.Parameters.AddWithValue("@Tipo", Documento(0))
                Comando.Parameters.AddWithValue("@NumeroDocumentoPA", Documento(1))
                ' The description joins type and number, for example "DDT n° 12".
                Comando.Parameters.AddWithValue("@DescrizioneDocumentoCollegamento", Documento(0) & " n° " & Documento(1))
                Comando.ExecuteNonQuery()
            End If
        Next
        Comando.Dispose()
        ' The export form that supplied the references has its links grid and error check
        ' refreshed.
        If DaEsportazioneInvio Then
            F_EsportazioneInvioXML.AggiornaGrigliaCollegamentiRigheRiferimentiDocumenti(IndiceDocumento)
            F_EsportazioneInvioXML.ControllaErrori()
        Else
            F_EsportazioneXML.ControllaErrori()
        End If
        MsgBox("Collegamenti salvati.", MsgBoxStyle.Information)
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
