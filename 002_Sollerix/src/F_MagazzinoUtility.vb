''' <summary>
''' "Modifica Listini / Iva (articoli visualizzati)" of F_Magazzino: changes by a percentage the
''' chosen price list, and/or sets a new VAT code, on every item listed in F_Magazzino's grid
''' (column 1 holds the item code). VAT-inclusive prices are recomputed from the net ones.
''' </summary>
Public Class F_MagazzinoUtility

    Private Sub F_MagazzinoUtility_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        CodiceIva.Items.Clear()
        CodiceIva.Items.Add("")
        For c As Integer = 1 To 50
            If VCodiciIva(c, 1) <> "" Then CodiceIva.Items.Add(VCodiciIva(c, 1))
        Next
        LabelArticoli.Text = "Articoli visualizzati: " & CodiciArticoliVisualizzati().Count
    End Sub

    ''' <summary>
    ''' The codes of the items listed in F_Magazzino.
    ''' </summary>
    Public Function CodiciArticoliVisualizzati() As List(Of String)
        Dim Codici As New List(Of String)
        ' Returns an empty list when F_Magazzino is not open, and Applica_Click then stops with an
        ' error message.
        If Not VerificaFormAperto("F_Magazzino") Then Return Codici
        For Riga As Integer = 0 To F_Magazzino.Griglia.RowCount - 1
            ' Reads the text the grid shows in column 1, trimmed, and skips blank codes.
            ' Duplicates are kept, so a code listed twice is processed twice.
            Dim Codice As String = Trim(CStr(F_Magazzino.Griglia.Rows(Riga).Cells(1).FormattedValue))
            If Codice <> "" Then Codici.Add(Codice)
        Next
        Return Codici
    End Function

    Private Sub Applica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Applica.Click
        Dim Codici As List(Of String) = CodiciArticoliVisualizzati()
        Dim Percentuale As Double = ConvertiInNumero(Variazione.Text)

        If Codici.Count = 0 Then
            MsgBox("Nessun articolo visualizzato!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Needs either a price list with a non-zero change or a VAT code. For example, "Vendita1"
        ' with 0 and no VAT code is refused, while a VAT code alone is accepted.
        If (Listino.Text = "" Or Percentuale = 0) And CodiceIva.Text = "" Then
            MsgBox("Indicare il listino e la variazione, oppure il nuovo codice Iva!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Applicare le modifiche ai " & Codici.Count & " articoli visualizzati?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ApplicaModifiche(Codici, Listino.Text, Percentuale, CodiceIva.Text)
        Me.Cursor = Cursors.Default

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Now, "Modifica listini / iva di " & Codici.Count & " articoli", False)
        End If

        g_AggiornaF_MagazzinoInActivated = True
        MsgBox("Operazione completata!", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies the change to the given items: ListinoDaVariare is "Acquisto", "Vendita1".."Vendita5"
    ''' or "Tutti"; a new VAT code (if given) is stored with its rate.
    ''' </summary>
    Public Sub ApplicaModifiche(ByVal Codici As List(Of String), ByVal ListinoDaVariare As String, ByVal Percentuale As Double, ByVal NuovoCodiceIva As String)
        Dim Listini() As String = {"Acquisto", "Vendita1", "Vendita2", "Vendita3", "Vendita4", "Vendita5"}
        ' The percentage becomes a multiplier: +10 gives 1.1 and -5 gives 0.95.
        Dim Fattore As Double = 1 + Percentuale / 100

        For Each Codice As String In Codici
            Dim Comando As New OleDb.OleDbCommand
            ' One command per item, on ConnessioneDB, which must already be open. Its parameters
            ' are cleared and refilled before each statement.
            Comando.Connection = ConnessioneDB

            ' The VAT code and rate are written before the prices, so the VAT-inclusive updates
            ' below read the new ValoreIva.
            If NuovoCodiceIva <> "" Then
                Comando.CommandText = "UPDATE TabellaArticoli SET CodiceIva = ?, ValoreIva = ? WHERE Codice = ?"
                Comando.Parameters.AddWithValue("CodiceIva", NuovoCodiceIva)
                Comando.Parameters.AddWithValue("ValoreIva", TrovaValoreCodiceIva(NuovoCodiceIva))
                Comando.Parameters.AddWithValue("Codice", Codice)
                Comando.ExecuteNonQuery()
            End If

            For Each NomeListino As String In Listini
                Dim Campo As String = "Prezzo" & NomeListino
                ' Any value other than the six list names or "Tutti" changes no price.
                Dim Variare As Boolean = (ListinoDaVariare = NomeListino Or ListinoDaVariare = "Tutti") And Percentuale <> 0
                Comando.Parameters.Clear()
                If Variare Then
                    ' The column name comes only from the fixed Listini array. Rows whose price is
                    ' Null are left as they are.
                    Comando.CommandText = "UPDATE TabellaArticoli SET " & Campo & " = " & Campo & " * ? WHERE Codice = ? and not isnull(" & Campo & ")"
                    Comando.Parameters.AddWithValue("Fattore", Fattore)
                    Comando.Parameters.AddWithValue("Codice", Codice)
                    Comando.ExecuteNonQuery()
                    Comando.Parameters.Clear()
                End If
                ' When only the VAT code changes, the inclusive price of all six lists is
                ' recomputed. For example, a net price of 100 with ValoreIva 22 gives 122, and a
                ' Null ValoreIva counts as 0.
                If Variare Or NuovoCodiceIva <> "" Then
                    ' The target column is the list's price column plus "IvaInclusa", for example
                    ' PrezzoVendita1IvaInclusa.
                    Comando.CommandText = "UPDATE TabellaArticoli SET " & Campo & "IvaInclusa = " & Campo & " * (1 + IIf(IsNull(ValoreIva), 0, ValoreIva) / 100) WHERE Codice = ? and not isnull(" & Campo & ")"
                    Comando.Parameters.AddWithValue("Codice", Codice)
                    Comando.ExecuteNonQuery()
                End If
            Next
            Comando.Dispose()
        Next
    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
