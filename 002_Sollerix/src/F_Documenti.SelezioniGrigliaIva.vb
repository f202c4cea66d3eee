' Writes the document's IVA summary grid to TabellaIvaDelDocumento and runs the form's selection
' buttons and articles panel. SalvaGrigliaIva reads the header fields and each grid line, then
' builds one INSERT per line. The Seleziona/Deseleziona handlers set or clear the withholding,
' Enasarco and fulfilled columns of the Righe grid, then recompute totals or recolour rows.
' InserisciArticoliCollegatiKIT reads a kit's bill-of-materials components in Ordinamento order
' and writes them into Righe, either starting on the kit row itself or on new rows inserted
' beneath it.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the stored IVA rows of the document identified by Val(Indice.Text) with one row per
    ''' line of GrigliaIvaDocumento. The command text is built by string concatenation.
    ''' </summary>
    Public Sub SalvaGrigliaIva()

        Dim daterzi As Boolean
        Dim CreDeb As String
        Dim cmd As New OleDb.OleDbCommand
        Dim TestoEsigibilita As String


        ' The comparison includes the literal quote characters, so only a label reading
        ' "IMMEDIATA" with its quotes gives Immediata; any other text, empty included, is saved as
        ' Differita.
        If LabelEsigibilitaIva.Text = """IMMEDIATA""" Then TestoEsigibilita = "Immediata" Else TestoEsigibilita = "Differita"

        ' Deleting first means that saving again replaces the earlier rows instead of adding
        ' duplicates; an empty grid leaves the document with no IVA rows at all.
        g_Comando = "DELETE from TabellaIvaDelDocumento where IndiceDocumento = " & Val(Indice.Text) & " "
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        If Me.DaTerzi.Checked = True Then daterzi = True Else daterzi = False
        CreDeb = CreaCreditoDebito.Text

        For t As Integer = 0 To GrigliaIvaDocumento.RowCount - 1
            'Inizio a scrivere per Ogni riga
            g_Comando = "INSERT INTO TabellaIvaDelDocumento (IndiceDocumento, Codice, Valore, Imponibile, Importo, CodiceAnagrafica, TotaleIvato, CodiceDocumento, TipoDocumento, " &
            " NumeroDocumento, SerieDocumento, DataDocumento, DataRiferimento, ImponibilePerRegistroIva, ImpostaPerRegistroIva, EsigibilitaIva) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            ' Grid columns map as follows: 0 is the IVA code, 1 the rate value, 2 the taxable
            ' amount and 3 the tax.
            g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaIvaDocumento.Rows(t).Cells(0).Value) & "', "

            ' Str always writes a period as the decimal separator, whatever the culture, so the
            ' number fits the SQL literal.
            g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(1).Value)) & ","
            g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(2).Value)) & ","
            g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(3).Value)) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
            ' TotaleIvato is taxable plus tax, so a line of 100 and 22 stores 122.
            g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(2).Value) + ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(3).Value)) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceDocumento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoDocumento.Text) & "', "
            g_Comando = g_Comando & "" & Val(NumeroDocumento.Text) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(SerieDocumento.Text) & "', "

            g_Comando = g_Comando & "'" & DateValue(DataDocumento.Text) & "', "
            'DataRiferimento 
            If daterzi = True Then
                ' Third-party documents record DataRiferimento; other documents repeat the
                ' document date here.
                g_Comando = g_Comando & "'" & DateValue(DataRiferimento.Text) & "', "
            Else
                g_Comando = g_Comando & "'" & DateValue(DataDocumento.Text) & "', "
            End If
            'Imponibile e Imposta per registro iva 
            If daterzi = False Then
                ' Documents that are not third-party store the register amounts as they are when
                ' CreaCreditoDebito reads Credito or the type is Autofattura, and negated for
                ' Debito. For example, Debito with 100 and 22 stores -100 and -22.
                If CreDeb = "Credito" Or TipologiaParametriDocumento.Text = "Autofattura" Then
                    'solo se non è un documento di Terzi
                    'posso riportare sul registro Iva se è a Credito
                    g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(2).Value)) & ","
                    g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(3).Value)) & ","
                ElseIf CreDeb = "Debito" Then
                    g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(2).Value) * -1) & ","
                    g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(3).Value) * -1) & ","
                Else
                    ' Any other CreaCreditoDebito text leaves both register amounts null.
                    g_Comando = g_Comando & "null,"
                    g_Comando = g_Comando & "null,"
                End If
            Else 'è di Terzi
                ' For third-party documents the signs are reversed: Debito is positive and Credito
                ' is negated. Autofattura is not checked in this branch.
                If CreDeb = "Debito" Then
                    g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(2).Value)) & ","
                    g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(3).Value)) & ","
                ElseIf CreDeb = "Credito" Then
                    g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(2).Value) * -1) & ","
                    g_Comando = g_Comando & "" & Str(ConvertiInNumeroPerDB(GrigliaIvaDocumento.Rows(t).Cells(3).Value) * -1) & ","
                Else
                    g_Comando = g_Comando & "null,"
                    g_Comando = g_Comando & "null,"
                End If
            End If
            ' The esigibilità text is the last value, so it has no trailing comma before the
            ' closing parenthesis.
            g_Comando = g_Comando & "'" & ConvertiInStringa(TestoEsigibilita) & "' "
            g_Comando = g_Comando & ")"
            cmd.CommandText = g_Comando
            cmd.Connection = ConnessioneDB
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Each of these grid handlers clears the selection, so no highlighted cell stays in the IVA
    ''' grid after a click, double click or mouse press or release.
    ''' </summary>
    Private Sub GrigliaIvaDocumento_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaIvaDocumento.CellContentClick
        GrigliaIvaDocumento.ClearSelection()
    End Sub

    Private Sub GrigliaIvaDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaIvaDocumento.Click
        GrigliaIvaDocumento.ClearSelection()
    End Sub

    Private Sub GrigliaIvaDocumento_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaIvaDocumento.DoubleClick
        GrigliaIvaDocumento.ClearSelection()
    End Sub

    Private Sub GrigliaIvaDocumento_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaIvaDocumento.MouseDown
        GrigliaIvaDocumento.ClearSelection()
    End Sub

    Private Sub GrigliaIvaDocumento_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaIvaDocumento.MouseUp
        GrigliaIvaDocumento.ClearSelection()
    End Sub

    ''' <summary>
    ''' Every row is unchecked, whatever its quantity. CalcolaTotali then brings the totals in line
    ''' with the new flags.
    ''' </summary>
    Private Sub DeselezionaRitenute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselezionaRitenute.Click
        For r As Integer = 0 To Righe.RowCount - 1
            Righe.Rows(r).Cells(NumColRitenuta).Value = False
        Next
        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' Only rows with a nonzero column 3 are checked. Rows already checked with a zero value keep
    ''' their current state.
    ''' </summary>
    Private Sub SelezionaRitenute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaRitenute.Click
        For r As Integer = 0 To Righe.RowCount - 1
            If ConvertiInNumero(Righe.Rows(r).Cells(3).Value) <> 0 Then
                Righe.Rows(r).Cells(NumColRitenuta).Value = True
            End If

        Next
        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' Same pattern as the withholding buttons, applied to the Enasarco column.
    ''' </summary>
    Private Sub DeselezionaEnasarco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselezionaEnasarco.Click
        For r As Integer = 0 To Righe.RowCount - 1
            Righe.Rows(r).Cells(NumColEnasarco).Value = False
        Next
        CalcolaTotali()
    End Sub

    Private Sub SelezionaEnasarco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaEnasarco.Click
        For r As Integer = 0 To Righe.RowCount - 1
            If ConvertiInNumero(Righe.Rows(r).Cells(3).Value) <> 0 Then
                Righe.Rows(r).Cells(NumColEnasarco).Value = True
            End If
        Next
        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' Clears the fulfilled column to an empty string and recolours each row. Totals are not
    ''' recomputed here.
    ''' </summary>
    Private Sub DeselezionaEvaso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselezionaEvaso.Click
        For r As Integer = 0 To Righe.RowCount - 1
            Righe.Rows(r).Cells(NumColEvaso).Value = ""
            ColoraFontCellaEvasi(r)
        Next
    End Sub

    Private Sub SelezionaEvaso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaEvaso.Click
        For r As Integer = 0 To Righe.RowCount - 1
            If ConvertiInNumero(Righe.Rows(r).Cells(3).Value) <> 0 Then
                ' Copies the row's column 3 value into the fulfilled column, then recolours that
                ' row's font.
                Righe.Rows(r).Cells(NumColEvaso).Value = Righe.Rows(r).Cells(3).Value
                ColoraFontCellaEvasi(r)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any value other than "Abilita" hides the panel, resets CliccatoF4 and clears both search
    ''' fields. The price-list panel is hidden in both cases.
    ''' </summary>
    Public Sub AbilitaDisabilitaGroupBoxArticoli(ByVal CosaFare As String)

        If GroupBoxListinoInUso.Visible = True Then GroupBoxListinoInUso.Visible = False
        If CosaFare = "Abilita" Then
            GroupBoxArticoli.Location = GroupBox5.Location
            ' Width is form width minus 229. A 1280-pixel form gives 1051, and the right anchor
            ' then keeps the panel stretching with the form.
            GroupBoxArticoli.Size = New Size(Me.Width - 1280 + 1051, 215)
            GroupBoxArticoli.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            GroupBoxArticoli.Visible = True
            GroupBoxArticoli.Visible = True
            ApriMagazzino.Text = "Chiudi Elenco Articoli"
        Else
            CliccatoF4 = False
            GroupBoxArticoli.Visible = False
            ApriMagazzino.Text = "Apri Elenco Articoli"
            CodiceRic.Text = ""
            DescrizioneRic.Text = ""
        End If
    End Sub

    Public Sub InserisciArticoliCollegatiKIT(ByVal CodiceArticoloKIT As String, ByVal NumeroRigaArticoloKIT As Integer)

        ' Any runtime error in this method is skipped and execution continues at the next
        ' statement, until On Error GoTo 0 at the end.
        On Error Resume Next

        Dim cmd As New OleDb.OleDbCommand
        Dim Contatore As Integer
        Dim Lettore As OleDb.OleDbDataReader
        Dim NumeroRiga As Integer
        Dim ArticoloInRigaUnica As Boolean
        Dim TipologiaPrezziDistinta As String

        g_Comando = "Select * from TabellaDistintaBase where CodiceArticoloComposto = '" & ConvertiInStringa(CodiceArticoloKIT) & "' ORDER BY Ordinamento "
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        Lettore = cmd.ExecuteReader()

        ' When the kit's NascondiCodiceEDescrizioneKIT value is 1, the first component overwrites
        ' the kit row itself. Otherwise the kit row stays and its components go below it.
        If Val(TrovaDatiDistintaBaseArticolo(CodiceArticoloKIT, "NascondiCodiceEDescrizioneKIT")) = 1 Then
            ArticoloInRigaUnica = True
        Else
            ArticoloInRigaUnica = False
        End If

        ' The counter is the offset from the kit row. It starts at 0 to reuse the kit row, or 1 to
        ' start just below it.
        If ArticoloInRigaUnica = True Then
            Contatore = 0
        Else
            Contatore = 1
        End If
        TipologiaPrezziDistinta = TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloKIT), "TipologiaPrezziDistinta")

        If Not Lettore Is Nothing AndAlso Lettore.HasRows = True Then
            Do While Lettore.Read

                ' Components are written at kit row + Contatore, on rows inserted there, so the
                ' rows below the kit move down instead of being overwritten.
                NumeroRiga = NumeroRigaArticoloKIT + Contatore

                If ArticoloInRigaUnica = False Then
                    ' RiallineaNumeriRiga is called with the same index before every grid
                    ' insertion or removal in this method.
                    RiallineaNumeriRiga("Inserimento", NumeroRiga)
                    Righe.Rows.Insert(NumeroRiga, 1)
                End If

                Righe.Rows(NumeroRiga).Cells(0).Value = Lettore("CodiceArticolo") 'CodiceArticolo
                Righe.Rows(NumeroRiga).Cells(1).Value = Lettore("DescrizioneArticolo") 'Descrizione 
                Righe.Rows(NumeroRiga).Cells(2).Value = Lettore("UMArticolo") 'Unita di misura 
                If ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text) <> 0 Then
                    ' A nonzero insertion quantity multiplies the per-kit quantity, so 2 per kit
                    ' with a quantity of 3 gives 6. Otherwise the per-kit quantity is used as it
                    ' is.
                    Righe.Rows(NumeroRiga).Cells(3).Value = FormatNumber(Lettore("QuantitaArticolo") * ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text), DecimaliQtaDocumento)
                Else
                    Righe.Rows(NumeroRiga).Cells(3).Value = FormatNumber(Lettore("QuantitaArticolo"), DecimaliQtaDocumento)
                End If
                Righe.Rows(NumeroRiga).Cells(9).Value = TrovaDatiArticolo(Lettore("CodiceArticolo"), "CodiceIva")

                ' Prices come from the bill of materials for Manuali, or for Da Listino with an
                ' empty Listino. Any other combination looks up the component's price in the named
                ' list.
                If TipologiaPrezziDistinta = "Manuali" Or (TipologiaPrezziDistinta = "Da Listino" And Lettore("Listino") = "") Then
                    Righe.Rows(NumeroRiga).Cells(4).Value = FormatNumber(Lettore("PrezzoArticolo"), DecimaliPrezzoDocumento) 'prezzo
                Else
                    Righe.Rows(NumeroRiga).Cells(4).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(ConvertiInStringa(Lettore("CodiceArticolo")), ConvertiInStringa(Lettore("Listino")), False, ""), DecimaliPrezzoDocumento) 'prezzo
                End If
                If IvaInclusa.Checked = True Then
                    ' With IvaInclusa checked, the net price just written is grossed up by the
                    ' rate of the row's IVA code in column 9.
                    Righe.Rows(NumeroRiga).Cells(4).Value = FormatNumber(AggiungiIva(ConvertiInNumeroPerDB(Righe.Rows(NumeroRiga).Cells(4).FormattedValue), TrovaValoreCodiceIva(Righe.Rows(NumeroRiga).Cells(9).FormattedValue)), DecimaliPrezzoDocumento) 'prezzo
                End If
                Righe.Rows(NumeroRiga).Cells(7).Value = "" 'Provvigione
                Righe.Rows(NumeroRiga).Cells(8).Value = "" 'MargineArticolo
                Righe.Rows(NumeroRiga).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(NumeroRiga), g_DecimaliValuta)
                ' A zero row total is shown as a blank cell.
                If ConvertiInNumero(Righe.Rows(NumeroRiga).Cells(NumColPrezzoTotale).Value) = 0 Then Righe.Rows(NumeroRiga).Cells(NumColPrezzoTotale).Value = ""
                Righe.Rows(NumeroRiga).Cells(NumColArticolo).Value = 1  'Articolo
                Righe.Rows(NumeroRiga).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text) 'CodiceMagazzino
                ' In single-row mode a spare row is inserted below each component, so the next
                ' component has a row to write into.
                If ArticoloInRigaUnica = True Then
                    RiallineaNumeriRiga("Inserimento", NumeroRiga + 1)
                    Righe.Rows.Insert(NumeroRiga + 1, 1)
                End If
                Contatore = Contatore + 1
            Loop
        End If
        Lettore.Close()
        ' Removes the spare row inserted by the last pass of the loop, just below the last
        ' component.
        If ArticoloInRigaUnica = True And Contatore > 0 Then
            ' Example: a kit on row 5 with three components fills rows 5, 6 and 7, ending with
            ' Contatore 3, so row 8 is removed. If there are no components, Contatore stays 0 and
            ' nothing is removed.
            RiallineaNumeriRiga("Cancellazione", NumeroRigaArticoloKIT + Contatore)
            Righe.Rows.RemoveAt(NumeroRigaArticoloKIT + Contatore)
        End If
        ' This runs whether or not any components were found. On Error GoTo 0 then restores normal
        ' error handling.
        ColoraPulsanteAltriDati()
        On Error GoTo 0

    End Sub

End Class
