Imports System.Data.OleDb

Partial Public Class F_Documenti

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every key release, so the warning colour and the document totals follow each edit as
    ''' it is typed. A rate that converts to 0 turns the box red, and any other value turns it
    ''' white.
    ''' </summary>
    Private Sub PercentualeEnasarco_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PercentualeEnasarco.KeyUp
        If ConvertiInNumero(PercentualeEnasarco.Text) = 0 Then
            ' The panel only supplies the red used to flag a zero rate.
            PercentualeEnasarco.BackColor = ColoreRossoRitenuta.BackColor
        Else
            PercentualeEnasarco.BackColor = Color.White
        End If
        CalcolaTotali()
    End Sub
    ''' <summary>
    ''' Only the totals are recomputed here, on every key release. This box gets no colour check,
    ''' unlike the rate box above.
    ''' </summary>
    Private Sub PercentualeCalcoloEnasarco_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PercentualeCalcoloEnasarco.KeyUp
        CalcolaTotali()
    End Sub
    ''' <summary>
    ''' Returns True when no row of Righe has its Enasarco cell checked. The loop never exits early
    ''' and also reads the last grid row, which SalvaRighe does not save.
    ''' </summary>
    Public Function NessunEnasarcoSelezionato() As Boolean
        Dim Riga As Integer
        Dim Risposta As Boolean = True
        For Riga = 0 To Righe.RowCount - 1
            ' Any checked row makes the answer False, and an empty grid returns True.
            If Righe.Rows(Riga).Cells(NumColEnasarco).Value = True Then Risposta = False
        Next
        Return Risposta
    End Function
    Private Sub NoteDocumento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteDocumento.GotFocus
        ' Keys typed in the notes then reach the box without passing through the form first.
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Saved widths are deleted before DimensionaGrigliaRighe runs, so the grid is sized again only
    ''' after none of the stored widths for this form remain.
    ''' </summary>
    Private Sub ReimpostaLarghezzaColonne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReimpostaLarghezzaColonne.Click
        Dim Comando As New OleDbCommand
        ' The prefix 'F_Documenti_DimColonna' is exactly 22 characters, so every saved column
        ' width for this form is deleted.
        g_Comando = "DELETE from TabellaVariabili where left(nomevariabile,22) = 'F_Documenti_DimColonna' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        DimensionaGrigliaRighe()
    End Sub
    ''' <summary>
    ''' Replaces every stored line of the document in Indice. All of them are deleted first, then
    ''' rewritten either from VRigaOFT, when ModelloX is checked, or from the grid Righe. Both write
    ''' paths reset TotaleIvaACreditoDebito and end with AggiornaTabellaMovimentiArticoli.
    ''' </summary>
    Public Sub SalvaRigheDocumento()
        Dim Comando As New OleDbCommand
        'Cancella le righe precedentemnete salvate;
        g_Comando = "DELETE from TabellaRighe where IndiceDocumento = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ' Existing rows are deleted first so the save below writes the complete set rather than
        ' adding to it. Val turns non-numeric text into 0.
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        ' Any event handler that runs during DoEvents sees the document with no stored lines,
        ' because the delete has already been executed.
        Application.DoEvents()
        ' With ModelloX checked, the saved lines come from VRigaOFT, not from Righe. The VAT
        ' summary grid is rebuilt from those same lines before they are inserted.
        If ModelloX.Checked Then
            'CompilaGrigliaIVAOFT ( dovrebbe modificare la griglia iva imponibili con i dati dell'articolo OFT)
            CompilaGrigliaIvaOFT()
            'mi serve di salvare le righe senza l'articolo oft della ritenuta
            SalvaRigheSuDBOFT()
        Else
            'Salva le righe dei documenti;
            SalvaRighe()
        End If
    End Sub
    ''' <summary>
    ''' Writes the lines of the grid Righe to TabellaRighe (the previous lines were deleted by
    ''' SalvaRigheDocumento), then the stock movements and the other data of the lines. The
    ''' last grid row is the empty entry row and is not saved, nor are rows left fully empty.
    ''' </summary>
    Public Sub SalvaRighe()
        Dim Comando As New OleDbCommand
        Dim Z As Integer
        Dim Qta, PrezzoUnitario, Totale, Imponibile, Iva, Ivato, ValoreIva As Double
        Dim CodiceIva, CodiceMagazzinoRiga As String
        Dim Articolo As Integer

        ' Reset so that each save builds the VAT credit/debit total from this save's lines only.
        TotaleIvaACreditoDebito = 0
        For Z = 0 To Righe.RowCount - 2
            ' A row is skipped only when three things hold together: code and description are
            ' blank after trimming, and the total converts to 0. A row with only a description is
            ' saved.
            If Trim(Convert.ToString(Righe.Rows(Z).Cells(NumColCodice).FormattedValue)) = "" And Trim(Convert.ToString(Righe.Rows(Z).Cells(NumColDescrizione).FormattedValue)) = "" And ConvertiInNumero(Righe.Rows(Z).Cells(NumColPrezzoTotale).FormattedValue) = 0 Then Continue For

            Qta = ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColQta).FormattedValue)
            PrezzoUnitario = ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColPrezzoUnitario).FormattedValue)
            Totale = ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColPrezzoTotale).FormattedValue)
            ' The VAT rate is looked up once here. It fills the ValoreIva column and is also used
            ' in the deduction sum at the end of the loop.
            CodiceIva = Convert.ToString(Righe.Rows(Z).Cells(NumColCodiceIva).Value)
            ValoreIva = TrovaValoreCodiceIva(CodiceIva)
            ' Taxable amount, VAT and gross come from the grid columns as displayed and are not
            ' recomputed here.
            Imponibile = ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColImponibile).FormattedValue)
            Iva = ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColIva).FormattedValue)
            Ivato = ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColIvato).FormattedValue)
            ' Val turns a non-numeric cell into 0. Only the value 1 counts as an item line for the
            ' warehouse default and the movement flags.
            Articolo = Val(Convert.ToString(Righe.Rows(Z).Cells(NumColArticolo).Value))
            ' An item line without a warehouse takes the document's one, as the movements do.
            If Articolo = 1 And Trim(Convert.ToString(Righe.Rows(Z).Cells(NumColCodiceMagazzino).FormattedValue)) = "" Then
                ' The cell gets the text "code - description". Only its first two characters are
                ' kept as the line's warehouse code: "MA - Main" stores "MA".
                Righe.Rows(Z).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)
            End If
            CodiceMagazzinoRiga = Mid(Convert.ToString(Righe.Rows(Z).Cells(NumColCodiceMagazzino).FormattedValue), 1, 2)

            ' The same command object is reused for every line. Without the Clear, parameters
            ' would pile up and shift every position after the first line.
            Comando.Parameters.Clear()
            ' This statement has 46 columns and 46 placeholders, and every value is a parameter.
            ' The AddWithValue calls below must keep exactly this column order.
            g_Comando = "INSERT INTO TabellaRighe (IndiceDocumento, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, Codice, Descrizione, UM, Qta, PrezzoUnitario, ScontoTEXT, Sconto1, Sconto2, CodiceIva, ValoreIva, Totale, Ritenuta, Enasarco, Articolo, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, CodiceAnagrafica, TotaleIva, TotaleIvato, CodiceAgente, Agente, PercentualeProvvigioneAgente, Cap, Comune, Provincia, ProvvigioneAgente, Seriale, ModelloX, Imponibile, Iva, Ivato, Descrizione255, CodiceMagazzino, NumeroLotto, ScadenzaLotto, DescrizioneRTF, TotaleEvasi) "
            g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Comando.Parameters.AddWithValue("@IndiceDocumento", CInt(Val(Indice.Text)))
            Comando.Parameters.AddWithValue("@CodiceDocumento", Convert.ToString(CodiceDocumento.Text))
            Comando.Parameters.AddWithValue("@TipoDocumento", Convert.ToString(TipoDocumento.Text))
            Comando.Parameters.AddWithValue("@NumeroDocumento", CInt(Val(NumeroDocumento.Text)))
            Comando.Parameters.AddWithValue("@SerieDocumento", Convert.ToString(SerieDocumento.Text))
            ' A date that DateValue cannot read raises an error on the first saved line, before
            ' any insert is executed.
            Comando.Parameters.AddWithValue("@DataDocumento", DateValue(DataDocumento.Text))
            ' The code is trimmed before it is stored, but the description is written as it is.
            Comando.Parameters.AddWithValue("@Codice", Trim(Convert.ToString(Righe.Rows(Z).Cells(NumColCodice).Value)))
            Comando.Parameters.AddWithValue("@Descrizione", Convert.ToString(Righe.Rows(Z).Cells(NumColDescrizione).Value))
            Comando.Parameters.AddWithValue("@UM", Convert.ToString(Righe.Rows(Z).Cells(NumColUM).Value))
            Comando.Parameters.AddWithValue("@Qta", Qta)
            Comando.Parameters.AddWithValue("@PrezzoUnitario", PrezzoUnitario)
            Comando.Parameters.AddWithValue("@ScontoTEXT", Convert.ToString(Righe.Rows(Z).Cells(NumColScontoTEXT).FormattedValue))
            Comando.Parameters.AddWithValue("@Sconto1", ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColSconto1).FormattedValue))
            Comando.Parameters.AddWithValue("@Sconto2", ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColSconto2).FormattedValue))
            Comando.Parameters.AddWithValue("@CodiceIva", CodiceIva)
            Comando.Parameters.AddWithValue("@ValoreIva", ValoreIva)
            Comando.Parameters.AddWithValue("@Totale", Totale)
            ' An empty check cell compares as False, so the line is stored as unchecked.
            Comando.Parameters.AddWithValue("@Ritenuta", ConvertiTrueFalse(Righe.Rows(Z).Cells(NumColRitenuta).Value = True))
            Comando.Parameters.AddWithValue("@Enasarco", ConvertiTrueFalse(Righe.Rows(Z).Cells(NumColEnasarco).Value = True))
            Comando.Parameters.AddWithValue("@Articolo", Articolo)
            ' The movement flags of an item line hold its quantity when the document moves stock
            ' that way, as in AggiornaTabellaMovimentiArticoli.
            Comando.Parameters.AddWithValue("@Scarica", IIf(Articolo = 1 And Scarica.Checked, Qta, 0))
            Comando.Parameters.AddWithValue("@Carica", IIf(Articolo = 1 And Carica.Checked, Qta, 0))
            Comando.Parameters.AddWithValue("@Impegna", IIf(Articolo = 1 And Impegna.Checked, Qta, 0))
            Comando.Parameters.AddWithValue("@OrdinaPerCliente", IIf(Articolo = 1 And OrdinaPerCliente.Checked, Qta, 0))
            Comando.Parameters.AddWithValue("@OrdinaAFornitore", IIf(Articolo = 1 And OrdinaAFornitore.Checked, Qta, 0))
            Comando.Parameters.AddWithValue("@CodiceAnagrafica", Convert.ToString(CodiceAnagrafica.Text))
            Comando.Parameters.AddWithValue("@TotaleIva", Iva)
            Comando.Parameters.AddWithValue("@TotaleIvato", Ivato)
            ' The form's agent code and name are written on every line, with no check that agents
            ' are enabled, unlike the ModelloX path.
            Comando.Parameters.AddWithValue("@CodiceAgente", Convert.ToString(CodiceAgente.Text))
            Comando.Parameters.AddWithValue("@Agente", Convert.ToString(Agente.Text))
            Comando.Parameters.AddWithValue("@PercentualeProvvigioneAgente", ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColProvvigione).FormattedValue))
            Comando.Parameters.AddWithValue("@Cap", Convert.ToString(Cap.Text))
            Comando.Parameters.AddWithValue("@Comune", Convert.ToString(Comune.Text))
            Comando.Parameters.AddWithValue("@Provincia", Convert.ToString(Provincia.Text))
            ' Commission is the line total times the row's percentage over 100, so 200 at 5% gives
            ' 10. A zero result is stored as 0, not NULL.
            Comando.Parameters.AddWithValue("@ProvvigioneAgente", Totale / 100 * ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColProvvigione).FormattedValue))
            ' The serial number is trimmed and then cut to 50 characters.
            Comando.Parameters.AddWithValue("@Seriale", Mid(Trim(Convert.ToString(Righe.Rows(Z).Cells(NumColSeriale).FormattedValue)), 1, 50))
            ' Lines saved through this path are always marked as not ModelloX.
            Comando.Parameters.AddWithValue("@ModelloX", 0)
            Comando.Parameters.AddWithValue("@Imponibile", Imponibile)
            Comando.Parameters.AddWithValue("@Iva", Iva)
            Comando.Parameters.AddWithValue("@Ivato", Ivato)
            Comando.Parameters.AddWithValue("@Descrizione255", Mid(Convert.ToString(Righe.Rows(Z).Cells(NumColDescrizione).FormattedValue), 1, 255))
            Comando.Parameters.AddWithValue("@CodiceMagazzino", CodiceMagazzinoRiga)
            Comando.Parameters.AddWithValue("@NumeroLotto", Trim(Convert.ToString(Righe.Rows(Z).Cells(NumColNumeroLotto).FormattedValue)))
            ' The date is tested first, so an empty or unreadable expiry date stores NULL instead
            ' of making DateValue fail.
            If IsDateCris(Convert.ToString(Righe.Rows(Z).Cells(NumColScadenzaLotto).FormattedValue)) Then
                Comando.Parameters.AddWithValue("@ScadenzaLotto", DateValue(Righe.Rows(Z).Cells(NumColScadenzaLotto).FormattedValue))
            Else
                Comando.Parameters.AddWithValue("@ScadenzaLotto", DBNull.Value)
            End If
            ' DescrizioneRTF takes the description cell's Value, while Descrizione255 above takes
            ' its FormattedValue.
            Comando.Parameters.AddWithValue("@DescrizioneRTF", Convert.ToString(Righe.Rows(Z).Cells(NumColDescrizione).Value))
            ' A zero fulfilled quantity is stored as NULL rather than 0.
            If ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColEvaso).FormattedValue) <> 0 Then
                Comando.Parameters.AddWithValue("@TotaleEvasi", ConvertiInNumeroPerDB(Righe.Rows(Z).Cells(NumColEvaso).FormattedValue))
            Else
                Comando.Parameters.AddWithValue("@TotaleEvasi", DBNull.Value)
            End If
            ' CommandText and Connection are set again on every line, although the SQL text never
            ' changes inside the loop.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()

            ' Deductible share of the line's VAT, as SalvaRigheSuDBOFT adds it.
            TotaleIvaACreditoDebito = TotaleIvaACreditoDebito + Imponibile / 100 * ValoreIva / 100 * TrovaPercentualeDetrazioneCodiceIva(CodiceIva)
        Next
        ' The command is disposed once, after the last line, because one object serves the whole
        ' loop.
        Comando.Dispose()

        ' Stock movements and the other line data are written only after every line has been
        ' inserted.
        AggiornaTabellaMovimentiArticoli()
        SalvaGrigliaAltriDati()
    End Sub
End Class
