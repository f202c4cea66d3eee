''' <summary>
''' A dialog for choosing an active document type, shown in two parallel combo boxes: one holds the
''' codes, the other holds each description followed by its code. Both lists are filled from the
''' same query in the same order, so the same index in each refers to the same record. Selecting in
''' either list moves the other list to that index. Confirm and Cancel both write a code to the
''' shared g_CodiceDocumentoDaCreareBanco before closing.
''' </summary>
Public Class F_BancoSelezioneDocumento
    Private Sub F_BancoSelezioneDocumento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DichiarazioniGenerali.g_IconaFormImposta Then Me.Icon = DichiarazioniGenerali.g_IconaForm
        Me.TipoDocumento.Text = ""
        Call CaricaDocumenti()
    End Sub

    Public Sub CaricaDocumenti()
        ' Any error in the query or while reading is skipped silently, so the lists may be left
        ' empty or only partly filled.
        On Error Resume Next
        Dim Pcmd As New OleDb.OleDbCommand
        Dim Preader As OleDb.OleDbDataReader
        ' The typed text is saved and put back around Items.Clear so that refilling the lists does
        ' not erase what the user entered.
        Dim elemento As String = Me.CodiceDocumento.Text
        Me.CodiceDocumento.Text = ""
        Me.CodiceDocumento.Items.Clear()
        Me.CodiceDocumento.Text = elemento
        elemento = Me.Doc.Text
        Me.Doc.Text = ""
        Me.Doc.Items.Clear()
        Me.Doc.Text = elemento
        DichiarazioniGenerali.g_Comando = "Select Codice, Documento " & _
                  "FROM TabellaTipiDiDocumenti WHERE attivo = 1 order by Ordinamento "

        Pcmd.CommandText = DichiarazioniGenerali.g_Comando
        Pcmd.Connection = DichiarazioniGenerali.ConnessioneDB
        Preader = Pcmd.ExecuteReader
        If Preader Is Nothing Then Exit Sub
        If Preader.HasRows Then
            While Preader.Read
                Me.CodiceDocumento.Items.Add(Preader("Codice"))
                Me.Doc.Items.Add(Preader("Documento") & "  (" & Preader("Codice") & ")")
            End While
        End If
        Preader.Close()
        On Error GoTo 0
    End Sub

    Public Sub CaricaTipoDocumento()
        Dim Pcmd As New OleDb.OleDbCommand
        DichiarazioniGenerali.g_Comando = "Select Documento " & _
                  "FROM TabellaTipiDiDocumenti where Codice = ? "
        Pcmd.CommandText = DichiarazioniGenerali.g_Comando
        Pcmd.Connection = DichiarazioniGenerali.ConnessioneDB
        ' OleDb binds the ? placeholder by position, so the parameter name has no effect.
        Pcmd.Parameters.AddWithValue("@Codice", Me.CodiceDocumento.Text)
        Dim reader As OleDb.OleDbDataReader = Pcmd.ExecuteReader
        ' If no row matches the code, TipoDocumento keeps its previous text.
        If reader.HasRows Then
            reader.Read()
            Me.TipoDocumento.Text = CStr(reader("Documento"))
        End If
        reader.Close()
    End Sub

    Private Sub CodiceDocumentoPartenza_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceDocumento.SelectedIndexChanged
        ' Setting Doc's index fires Doc_SelectedIndexChanged, which writes back the same index, so
        ' the two handlers do not keep calling each other.
        Me.Doc.SelectedIndex = Me.CodiceDocumento.SelectedIndex
        Call CaricaTipoDocumento()
    End Sub

    Private Sub Doc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Doc.SelectedIndexChanged
        Me.CodiceDocumento.SelectedIndex = Me.Doc.SelectedIndex
    End Sub

    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        ' The typed text is used as it stands, so a code that is not in the list is still
        ' accepted.
        If Me.CodiceDocumento.Text <> "" Then
            DichiarazioniGenerali.g_CodiceDocumentoDaCreareBanco = Me.CodiceDocumento.Text
        Else
            DichiarazioniGenerali.g_CodiceDocumentoDaCreareBanco = FunzioniGenerali.TrovaCodiceDocumentoVenditaAlBanco()
        End If
        Me.Close()
    End Sub

    Private Sub Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annulla.Click
        ' Cancel replaces any earlier choice with the default code rather than leaving the global
        ' unchanged.
        DichiarazioniGenerali.g_CodiceDocumentoDaCreareBanco = FunzioniGenerali.TrovaCodiceDocumentoVenditaAlBanco()
        Me.Close()
    End Sub


End Class
