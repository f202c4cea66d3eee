Imports System.Data.OleDb

Partial Module FunzioniGenerali

    ''' <summary>
    ''' VAT rate of the code shown in a VAT combo box. The combos of the documents list the codes
    ''' themselves; a text of the form "code - description" is read up to the dash.
    ''' </summary>
    Public Function TrovaValorePercentualeIVA_PerComboBox(ByVal TestoCombo As String) As Double
        Dim Codice As String = Trim(TestoCombo)
        If InStr(Codice, " - ") > 0 Then Codice = Trim(Mid(Codice, 1, InStr(Codice, " - ") - 1))
        Return TrovaValoreCodiceIva(Codice)
    End Function

    ''' <summary>
    ''' Fills an item picker grid of the documents (F_Documenti, F_CreazioneMultiplaDocumenti) with
    ''' the active items matching the search: code and description from the start or anywhere,
    ''' the four free fields, the price of the list in use and the stock of the warehouse. Column 1
    ''' is the item code, which the pickers read.
    ''' </summary>
    Public Sub RiempiGrigliaArticoliDocumento(ByVal Griglia As DataGridView, ByVal CodiceRicerca As String, ByVal DescrizioneRicerca As String, ByVal SoloIniziali As Boolean,
                                              ByVal Campo1 As String, ByVal Campo2 As String, ByVal Campo3 As String, ByVal Campo4 As String,
                                              ByVal CodiceMagazzinoRicerca As String, ByVal Listino As String, ByVal MostraPrezzoAcquisto As Boolean)
        Dim Comando As New OleDbCommand
        Dim ColonnaPrezzo As String

        Select Case Trim(Listino)
            Case "Acquisto" : ColonnaPrezzo = "PrezzoAcquisto"
            Case "Vendita 2" : ColonnaPrezzo = "PrezzoVendita2"
            Case "Vendita 3" : ColonnaPrezzo = "PrezzoVendita3"
            Case "Vendita 4" : ColonnaPrezzo = "PrezzoVendita4"
            Case "Vendita 5" : ColonnaPrezzo = "PrezzoVendita5"
            Case Else : ColonnaPrezzo = "PrezzoVendita1"
        End Select

        g_Comando = "Select TabellaArticoli.Indice, TabellaArticoli.Codice, TabellaArticoli.Descrizione255, TabellaArticoli.UM, TabellaArticoli." & ColonnaPrezzo & " as Prezzo, TabellaArticoli.PrezzoAcquisto, TabellaMagazziniAssociataArticoli.Qta " &
                    "FROM TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON (TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice and TabellaMagazziniAssociataArticoli.CodiceMagazzino = ?) " &
                    "WHERE TabellaArticoli.ArticoloAttivo = 1 "
        Comando.Parameters.AddWithValue("@CodiceMagazzino", CodiceMagazzinoRicerca)
        If CodiceRicerca <> "" Then
            g_Comando &= " and TabellaArticoli.Codice like ? "
            Comando.Parameters.AddWithValue("@Codice", IIf(SoloIniziali, "", "%") & CodiceRicerca & "%")
        End If
        If DescrizioneRicerca <> "" Then
            g_Comando &= " and TabellaArticoli.Descrizione255 like ? "
            Comando.Parameters.AddWithValue("@Descrizione", IIf(SoloIniziali, "", "%") & DescrizioneRicerca & "%")
        End If
        Dim Campi() As String = {Campo1, Campo2, Campo3, Campo4}
        For c As Integer = 0 To 3
            If Campi(c) <> "" Then
                g_Comando &= " and TabellaArticoli.Campo" & (c + 1) & " = ? "
                Comando.Parameters.AddWithValue("@Campo" & (c + 1), Campi(c))
            End If
        Next
        g_Comando &= " ORDER BY TabellaArticoli.Codice "

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Dim Tabella As New DataTable
        Dim Adattatore As New OleDbDataAdapter(Comando)
        Adattatore.Fill(Tabella)

        Griglia.DataSource = Nothing
        Griglia.Columns.Clear()
        Griglia.AutoGenerateColumns = False
        Dim Colonne(,) As String = {{"Indice", "Indice"}, {"Codice", "Codice"}, {"Descrizione255", "Descrizione"}, {"UM", "UM"}, {"Prezzo", Trim(Listino)}, {"PrezzoAcquisto", "Acquisto"}, {"Qta", "Giacenza"}}
        For c As Integer = 0 To Colonne.GetUpperBound(0)
            Dim Colonna As New DataGridViewTextBoxColumn
            Colonna.DataPropertyName = Colonne(c, 0)
            Colonna.Name = Colonne(c, 0)
            Colonna.HeaderText = Colonne(c, 1)
            If c >= 4 Then
                Colonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Colonna.DefaultCellStyle.Format = IIf(c = 6, g_FormatoQta, g_FormatoNumeri)
            End If
            Griglia.Columns.Add(Colonna)
        Next
        Griglia.Columns("Indice").Visible = False
        Griglia.Columns("PrezzoAcquisto").Visible = MostraPrezzoAcquisto
        Griglia.Columns("Descrizione255").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.DataSource = Tabella
        Griglia.ClearSelection()
    End Sub

End Module
