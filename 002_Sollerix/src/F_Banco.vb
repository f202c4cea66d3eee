Imports System.Data.OleDb

''' <summary>
''' Counter sale: items are rung up by code (or barcode) with their quantity at the price of the
''' list in use (F_Banco_Listino, or the customer's list), then registered as a document of the
''' type chosen in F_BancoSelezioneDocumento (default: the type marked for counter sales) through
''' the document editor F_Documenti, which the main window opens minimised beside this form.
''' </summary>
Public Class F_Banco

    Private Sub F_Banco_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        ' The column positions matter elsewhere: 0 code, 2 quantity, 3 price, 4 and 5 discounts, 6
        ' row total. CalcolaTotale and Registra_Click read them by index.
        Griglia.Columns.Clear()
        For Each Intestazione As String In New String() {"Codice", "Descrizione", "Q.tà", "Prezzo", "Sconto 1", "Sconto 2", "Totale"}
            Griglia.Columns.Add(Intestazione, Intestazione)
        Next
        Griglia.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' An empty setting is filled with "Vendita 1", so ListinoInUso has a list even before one
        ' is chosen.
        If LeggiVarString("F_Banco_Listino") = "" Then ScriviVarString("F_Banco_Listino", "Vendita 1")
        ' The document type is looked up only when none has been chosen yet.
        If g_CodiceDocumentoDaCreareBanco = "" Then g_CodiceDocumentoDaCreareBanco = TrovaCodiceDocumentoVenditaAlBanco()
        ' Until one is chosen the sale goes to the generic customer, as in F_Banco_Configurazioni.
        IndiceCliente.Text = g_IndiceClienteGenerico
        CodiceCliente.Text = g_CodiceClienteGenerico
        Cliente.Text = g_NomeClienteGenerico
        AggiornaEtichette()
    End Sub

    Private Sub F_Banco_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The flag is reset before the labels are refreshed, so one request causes one refresh.
        If g_AggiornaPulsantiBancoInActivate Then
            g_AggiornaPulsantiBancoInActivate = False
            AggiornaEtichette()
        End If
    End Sub

    ''' <summary>The list in use: the customer's own, else the counter's.</summary>
    Function ListinoInUso() As String
        ' A list in the customer's record takes precedence over the counter's list.
        If ListinoAnagrafica.Text <> "" Then Return ListinoAnagrafica.Text
        Return LeggiVarString("F_Banco_Listino")
    End Function

    Sub AggiornaEtichette()
        LabelDocumento.Text = "Documento: " & g_CodiceDocumentoDaCreareBanco & "    Listino: " & ListinoInUso()
    End Sub

    Private Sub Codice_KeyDown(sender As Object, e As KeyEventArgs) Handles Codice.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from reaching the text box after the item is
            ' added.
            e.SuppressKeyPress = True
            Aggiungi_Click(sender, e)
        End If
    End Sub

    Private Sub Aggiungi_Click(sender As Object, e As EventArgs) Handles Aggiungi.Click
        If Trim(Codice.Text) = "" Then Exit Sub
        ' A quantity of 0 becomes 1 inside AggiungiArticolo.
        If AggiungiArticolo(Trim(Codice.Text), ConvertiInNumero(Qta.Text)) Then
            Codice.Text = ""
            ' After an item is added, the fields are reset for the next one. A failed lookup keeps
            ' the code selected so it can be retyped.
            Qta.Text = "1"
        Else
            MsgBox("Attenzione, articolo non trovato!", MsgBoxStyle.Critical)
            Codice.SelectAll()
        End If
        Codice.Focus()
    End Sub

    ''' <summary>
    ''' Adds an item (its code or one of its barcodes) with a quantity (1 when 0) at the price of the
    ''' list in use and the customer's discounts; False when no such item exists.
    ''' </summary>
    Public Function AggiungiArticolo(ByVal CodiceArticolo As String, ByVal Quantita As Double) As Boolean
        Dim Prezzo, Sconto1, Sconto2 As Double

        If CodiceArticolo = "" Then Return False
        If Quantita = 0 Then Quantita = 1
        ' The text is first tried as an item code. Only when that fails is it looked up as a
        ' barcode, and the linked item code then replaces it.
        If TrovaDatiArticolo(CodiceArticolo, "Codice") = "" Then
            Dim Comando As New OleDbCommand("Select CodiceArticoloAssociato FROM TabellaCodiciABarre WHERE CodiceABarre = ?", ConnessioneDB)
            Comando.Parameters.AddWithValue("@CodiceABarre", CodiceArticolo)
            Dim Trovato As Object = Comando.ExecuteScalar()
            If Trovato Is Nothing OrElse IsDBNull(Trovato) Then Return False
            CodiceArticolo = Trovato.ToString
        End If

        Prezzo = TrovaPrezzoArticoloDaCodice(CodiceArticolo, ListinoInUso(), False, "")
        Sconto1 = ConvertiInNumero(Sconto1Anagrafica.Text)
        Sconto2 = ConvertiInNumero(Sconto2Anagrafica.Text)
        ' A zero discount is shown as a blank cell. Column 6 holds the discounted row total,
        ' formatted to g_DecimaliValuta.
        Griglia.Rows.Add(CodiceArticolo, TrovaDatiArticolo(CodiceArticolo, "Descrizione"), FormatNumber(Quantita, g_DecimaliQta), FormatNumber(Prezzo, g_DecimaliPrezzo),
                         IIf(Sconto1 = 0, "", Sconto1), IIf(Sconto2 = 0, "", Sconto2), FormatNumber(CalcolaSconto(Prezzo * Quantita, Sconto1, Sconto2), g_DecimaliValuta))
        CalcolaTotale()
        Return True
    End Function

    Sub CalcolaTotale()
        Dim Somma As Double = 0
        For R As Integer = 0 To Griglia.RowCount - 1
            ' The total adds up the formatted row totals parsed back to numbers, so it is the sum
            ' of the rounded values shown.
            Somma += ConvertiInNumero(Griglia.Rows(R).Cells(6).FormattedValue)
        Next
        Totale.Text = FormatNumber(Somma, g_DecimaliValuta)
    End Sub

    Private Sub CancellaRiga_Click(sender As Object, e As EventArgs) Handles CancellaRiga.Click
        If Griglia.CurrentRow Is Nothing Then Exit Sub
        Griglia.Rows.RemoveAt(Griglia.CurrentRow.Index)
        CalcolaTotale()
    End Sub

    Private Sub SelezionaCliente_Click(sender As Object, e As EventArgs) Handles SelezionaCliente.Click
        ' The shared configuration dialog reads this global to know whether to pick a customer or
        ' a list.
        g_ChiChiamaConfigurazioniBanco = "SelezioneCliente"
        F_Banco_Configurazioni.ShowDialog()
        AggiornaEtichette()
    End Sub

    Private Sub SelezionaListino_Click(sender As Object, e As EventArgs) Handles SelezionaListino.Click
        g_ChiChiamaConfigurazioniBanco = "SelezioneListino"
        F_Banco_Configurazioni.ShowDialog()
        AggiornaEtichette()
    End Sub

    Private Sub SelezionaDocumento_Click(sender As Object, e As EventArgs) Handles SelezionaDocumento.Click
        F_BancoSelezioneDocumento.ShowDialog()
        AggiornaEtichette()
    End Sub

    ''' <summary>
    ''' Registers the sale: a new document of the chosen type in F_Documenti, with the customer
    ''' (if any) and one line per item at the counter's price, saved with the editor's own save.
    ''' </summary>
    Private Sub Registra_Click(sender As Object, e As EventArgs) Handles Registra.Click
        Dim Riga As Integer

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun articolo inserito!", MsgBoxStyle.Critical)
            Codice.Focus()
            Exit Sub
        End If
        If g_CodiceDocumentoDaCreareBanco = "" Then
            MsgBox("Attenzione, selezionare il documento da creare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' F_Documenti is opened minimised only when it is not open yet. Setting WindowState both
        ' before and after Show keeps it minimised.
        If Not VerificaFormAperto("F_Documenti") Then
            F_Documenti.WindowState = FormWindowState.Minimized
            F_Documenti.Show()
            F_Documenti.WindowState = FormWindowState.Minimized
        End If
        F_Documenti.CodiceDocumento.Text = g_CodiceDocumentoDaCreareBanco
        ' Doc follows CodiceDocumento by index, so the editor has the chosen type before
        ' NuovoDocumento_Click runs.
        F_Documenti.Doc.SelectedIndex = F_Documenti.CodiceDocumento.SelectedIndex
        F_Documenti.NuovoDocumento_Click("", EventArgs.Empty)

        ' A customer index of 0 leaves the customer data as NuovoDocumento_Click set them.
        If Val(IndiceCliente.Text) <> 0 Then
            F_Documenti.IndiceAnagrafica.Text = IndiceCliente.Text
            F_Documenti.CaricaDatiAnagrafica("Indice")
        End If

        For R As Integer = 0 To Griglia.RowCount - 1
            F_Documenti.Righe.Rows.Add(1)
            ' After Rows.Add, the added row is second to last, because the editor's grid keeps a
            ' new-row placeholder at the end.
            Riga = F_Documenti.Righe.RowCount - 2
            Dim CodiceArticolo As String = Convert.ToString(Griglia.Rows(R).Cells(0).Value)
            F_Documenti.InserisciArticoloInRiga(CodiceArticolo, Riga, TrovaDatiArticolo(CodiceArticolo, "Tipologia"))
            ' The counter's quantity, price and discounts overwrite what InserisciArticoloInRiga
            ' filled in. The row total is then recomputed with the editor's own TotaleRiga.
            F_Documenti.Righe.Rows(Riga).Cells(F_Documenti.NumColQta).Value = Griglia.Rows(R).Cells(2).Value
            F_Documenti.Righe.Rows(Riga).Cells(F_Documenti.NumColPrezzoUnitario).Value = Griglia.Rows(R).Cells(3).Value
            F_Documenti.Righe.Rows(Riga).Cells(F_Documenti.NumColSconto1).Value = Griglia.Rows(R).Cells(4).Value
            F_Documenti.Righe.Rows(Riga).Cells(F_Documenti.NumColSconto2).Value = Griglia.Rows(R).Cells(5).Value
            F_Documenti.Righe.Rows(Riga).Cells(F_Documenti.NumColPrezzoTotale).Value = FormatNumber(F_Documenti.TotaleRiga(Riga), g_DecimaliValuta)
        Next
        F_Documenti.CalcolaTotali()

        ' These flags tell SalvaDocumento_Click that the save comes from the counter and must not
        ' ask for confirmation. They are reset right after, so saves made directly in the editor
        ' are not affected.
        g_CreazioneDocumentoDaBanco = True
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
        F_Documenti.SalvaDocumento_Click("", EventArgs.Empty)
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False
        g_CreazioneDocumentoDaBanco = False
        Cursor = Cursors.Default

        ' A non-zero editor index is taken as a saved document. Otherwise the grid keeps its items
        ' so the sale can be registered again.
        If Val(F_Documenti.Indice.Text) <> 0 Then
            MsgBox("Registrato: " & F_Documenti.TipoDocumento.Text & " N° " & F_Documenti.NumeroDocumento.Text & " del " & F_Documenti.DataDocumento.Text & " - totale " & F_Documenti.TotaleDocumento.Text, MsgBoxStyle.Information)
            Griglia.Rows.Clear()
            CalcolaTotale()
        End If
        Codice.Focus()
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Close()
    End Sub

End Class
