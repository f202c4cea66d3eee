' Fills one row of the RigheCreazioneMultiplaDocumenti grid with an article read from the
' database, and checks whether an article code is already on another row. InserisciArticoloInRiga
' looks up an active article for the current warehouse and writes code, description, unit,
' quantity, VAT code, price, discount and row total into fixed cell indexes. It then refreshes the
' document totals through CalcolaTotali. It tags each filled row with 1 in column NumColArticolo,
' and TrovatoArticoloGiaInDocumento only compares rows carrying that tag.
' TrovatoArticoloGiaInDocumento matches the typed code directly and also as a barcode resolved by
' EsistenzaCodiceCodiceABarre.
Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the lookup finds a row. With On Error Resume Next, a statement that
    ''' fails is skipped and execution goes on, so a row can end up partly filled while the function
    ''' still returns True.
    ''' </summary>
    Public Function InserisciArticoloInRiga(ByVal Codice As String, ByVal Riga As Integer, ByVal Tipologia As String) As Boolean
        On Error Resume Next

        Dim Comm, CommCampi As New OleDb.OleDbCommand
        Dim Read As OleDb.OleDbDataReader
        Dim ArticoloTrovato, IvaInclusaLocale As Boolean

        Dim Calcolo, ListinoUtilizzato As String
        ' Quantity typed by the user. Zero means no quantity was given, and later steps replace it
        ' with 1.
        Dim QtaArticolo As Double = ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text)

        Dim QtaCampoCalcolato As Double

        ' Clears any availability warning left from a previous insertion before this article is
        ' checked.
        InfoArticoloNonDisponibile.Visible = False
        TimerArticoloNonDisponibile.Stop()
        TimerArticoloNonDisponibile.Enabled = False

        Calcolo = Codice

        ' OleDb binds the ? placeholders by position, so the two AddWithValue calls below must
        ' stay in this order. The WHERE test on CodiceMagazzino applies to the joined table, so an
        ' article with no association row for g_CodiceMagazzino is not found, despite the LEFT
        ' JOIN.
        g_Comando = "Select * from TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON  TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice where Codice = ?  and ArticoloAttivo = 1 and CodiceMagazzino = ?"
        Comm.CommandText = g_Comando
        Comm.Parameters.AddWithValue("@Codice", ConvertiInStringa(Codice))
        Comm.Parameters.AddWithValue("@CodiceMagazzino", ConvertiInStringa(g_CodiceMagazzino))
        Comm.Connection = ConnessioneDB
        Read = Comm.ExecuteReader
        If Read IsNot Nothing AndAlso Read.HasRows Then
            ArticoloTrovato = True
            Read.Read()
            ' A kit row gets only code, description and the article tag here. Its component rows
            ' are added by InserisciArticoliCollegatiKIT from this row onward.
            If Tipologia = "ArticoloCompostoKit" Then
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(0).Value = Read("Codice")
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(1).Value = Read("Descrizione")
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(NumColArticolo).Value = 1

                InserisciArticoliCollegatiKIT(Read("Codice"), Riga)
            Else
                ' The stock column is read as plain "Qta" in cloud mode and by its table-qualified
                ' name otherwise. In both cases a missing (DBNull) or non-positive quantity shows
                ' the warning and starts its timer.
                If g_ArchivioinCloud Then
                    If Not IsDBNull(Read("Qta")) Then
                        If Read("Qta") <= 0 Then
                            InfoArticoloNonDisponibile.Visible = True
                            TimerArticoloNonDisponibile.Enabled = True
                            TimerArticoloNonDisponibile.Start()
                        End If
                    Else
                        InfoArticoloNonDisponibile.Visible = True
                        TimerArticoloNonDisponibile.Enabled = True
                        TimerArticoloNonDisponibile.Start()
                    End If
                Else
                    If Not IsDBNull(Read("TabellaMagazziniAssociataArticoli.Qta")) Then
                        If Read("TabellaMagazziniAssociataArticoli.Qta") <= 0 Then
                            InfoArticoloNonDisponibile.Visible = True
                            TimerArticoloNonDisponibile.Enabled = True
                            TimerArticoloNonDisponibile.Start()
                        End If
                    Else
                        InfoArticoloNonDisponibile.Visible = True
                        TimerArticoloNonDisponibile.Enabled = True
                        TimerArticoloNonDisponibile.Start()
                    End If
                End If

                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(0).Value = Read("Codice")
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(1).Value = Read("Descrizione")
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(2).Value = Read("UM")
                ' A nonzero ValoreCampoCalcolato turns the quantity into a prompt. For example, a
                ' value of 2.5 with 3 entered appends "Totale <UMCampoCalcolato> = 7,5" to the
                ' description. The format "###,###,##0.##" gives thousands grouping and at most
                ' two decimals. The entered number becomes the row quantity.
                If Not IsDBNull(Read("ValoreCampoCalcolato")) Then
                    If Read("ValoreCampoCalcolato") <> 0 Then
                        ' A typed dot is replaced with a comma before ConvertiInNumero parses the
                        ' input.
                        QtaCampoCalcolato = ConvertiInNumero(InputBox("Inserire la quantità da utilizzare per il campo calcolato:", "Quantità", "1").Replace(".", ","))
                        ' A result of zero or less falls back to 1, so the computed total and
                        ' quantity are never zero or negative.
                        If QtaCampoCalcolato <= 0 Then
                            QtaCampoCalcolato = 1
                        End If
                        If Not IsDBNull(Read("DicituraAggiuntivaCampoCalcolato")) AndAlso Read("DicituraAggiuntivaCampoCalcolato") <> "" Then
                            ' The extra line is built from the cell's FormattedValue, which was
                            ' just set to the description above.
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(1).Value = RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(1).FormattedValue & vbCr & vbLf & "Totale " & Read("UMCampoCalcolato") & " = " & Format((Read("ValoreCampoCalcolato") * QtaCampoCalcolato), "###,###,##0.##") & " " & Read("DicituraAggiuntivaCampoCalcolato")
                        Else
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(1).Value = RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(1).FormattedValue & vbCr & vbLf & "Totale " & Read("UMCampoCalcolato") & " = " & Format((Read("ValoreCampoCalcolato") * QtaCampoCalcolato), "###,###,##0.##")
                        End If

                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(3).Value = FormatNumber(QtaCampoCalcolato, g_DecimaliQta)
                    Else
                        ' With QtaArticolo 0 the quantity becomes 1, shown with g_DecimaliQta
                        ' decimals.
                        If QtaArticolo <> 0 Then
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(3).Value = FormatNumber(QtaArticolo, g_DecimaliQta)
                        Else
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(3).Value = FormatNumber("1", g_DecimaliQta)
                        End If
                    End If
                Else
                    If QtaArticolo <> 0 Then
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(3).Value = FormatNumber(QtaArticolo, g_DecimaliQta)
                    Else
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(3).Value = FormatNumber("1", g_DecimaliQta)
                    End If
                End If
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(8).Value = Read("CodiceIva")

                ListinoUtilizzato = LeggiVarString("F_CreazioneMultiplaDocumenti_ListinoInUso")
                ListinoUtilizzato = Listino.Text
                ' An empty price-list name falls back to "Vendita 1". A name matching none of the
                ' six branches below leaves price and discount cells untouched.
                If ListinoUtilizzato = "" Then
                    ListinoUtilizzato = "Vendita 1"
                End If

                IvaInclusaLocale = False
                If Not IvaInclusaLocale Then
                    ' Each price-list branch picks the VAT-included price column when IvaInclusa
                    ' is checked and the net column otherwise. A zero price shows as an empty
                    ' cell. The same branch also copies that list's discount text (cell 5) and
                    ' first discount value (cell 6).
                    If ListinoUtilizzato = "Acquisto" Then
                        If Not IvaInclusa.Checked Then
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoAcquisto"), g_DecimaliPrezzo)
                            If Read("PrezzoAcquisto") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoAcquistoIvaInclusa"), g_DecimaliPrezzo)
                            If Read("PrezzoAcquistoIvaInclusa") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(5).Value = Read("ScontoAcquistoTEXT")
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value = Read("Sconto1Acquisto")
                    End If
                    If ListinoUtilizzato = "Vendita 1" Then
                        If Not IvaInclusa.Checked Then
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita1"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita1") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita1IvaInclusa"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita1IvaInclusa") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(5).Value = Read("ScontoVendita1TEXT")
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value = Read("Sconto1Vendita1")
                    End If
                    If ListinoUtilizzato = "Vendita 2" Then
                        If Not IvaInclusa.Checked Then
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita2"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita2") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita2IvaInclusa"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita2IvaInclusa") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(5).Value = Read("ScontoVendita2TEXT")
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value = Read("Sconto1Vendita2")
                    End If
                    If ListinoUtilizzato = "Vendita 3" Then
                        If Not IvaInclusa.Checked Then
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita3"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita3") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita3IvaInclusa"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita3IvaInclusa") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(5).Value = Read("ScontoVendita3TEXT")
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value = Read("Sconto1Vendita3")
                    End If
                    If ListinoUtilizzato = "Vendita 4" Then
                        If Not IvaInclusa.Checked Then
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita4"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita4") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita4IvaInclusa"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita4IvaInclusa") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(5).Value = Read("ScontoVendita4TEXT")
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value = Read("Sconto1Vendita4")
                    End If
                    If ListinoUtilizzato = "Vendita 5" Then
                        If Not IvaInclusa.Checked Then
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita5"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita5") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = FormatNumber(Read("PrezzoVendita5IvaInclusa"), g_DecimaliPrezzo)
                            If Read("PrezzoVendita5IvaInclusa") = 0 Then
                                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(5).Value = Read("ScontoVendita5TEXT")
                        RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value = Read("Sconto1Vendita5")
                    End If
                End If

                ' Blanks the price cell whenever its numeric value is zero, whichever branch set
                ' it.
                If ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value) = 0 Then
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(4).Value = ""
                End If
                ' A zero discount value clears all three discount cells (5, 6 and 7) together, so
                ' no discount text is left without a value.
                If ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value) = 0 Then
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(5).Value = ""
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(6).Value = ""
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(7).Value = ""
                End If
                ' The row total comes from TotaleRiga, formatted with g_DecimaliValuta decimals.
                ' It is blanked when it is zero, for example when the price cell was left empty.
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(9).Value = FormatNumber(TotaleRiga(Riga), g_DecimaliValuta)
                If ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(9).FormattedValue) = 0 Then
                    RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(9).Value = ""
                End If
                ' The tag value 1 makes this row count as an article row in
                ' TrovatoArticoloGiaInDocumento.
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(NumColArticolo).Value = 1
                ' The warehouse cell uses the CodiceMagazzino text box, while the query above
                ' filtered on g_CodiceMagazzino.
                RigheCreazioneMultiplaDocumenti.Rows(Riga).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)
            End If
        Else
            ArticoloTrovato = False
        End If
        Read.Close()

        ' Totals are recalculated whether or not the article was found.
        CalcolaTotali()

        ' After a kit and its components are inserted, the current cell moves to the first column
        ' of the last grid row and RimaniInCodice is set.
        If Tipologia = "ArticoloCompostoKit" Then
            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
            RimaniInCodice = True
        End If

        On Error GoTo 0

        InserisciArticoloInRiga = ArticoloTrovato
    End Function

    ''' <summary>
    ''' Returns True when another row, not NumeroRiga, already holds the same article. NumeroRiga is
    ''' skipped so a row is not matched against itself when it is re-entered. Setting
    ''' NonFareControlloEsistenzaArticoloRipetuto turns the check off and always yields False.
    ''' </summary>
    Public Function TrovatoArticoloGiaInDocumento(ByVal CodiceArticolo As String, ByVal NumeroRiga As Integer) As Boolean
        Dim i, n As Integer
        Dim Trovato As Boolean
        Dim CodiceABarre As String

        Trovato = False

        If NonFareControlloEsistenzaArticoloRipetuto Then
            Return False
        End If

        For i = 0 To RigheCreazioneMultiplaDocumenti.RowCount - 1 Step 1
            If i <> NumeroRiga Then
                ' Only rows with a non-empty code and the article tag 1 are compared, so kit
                ' components or free-text rows without the tag are ignored.
                If RigheCreazioneMultiplaDocumenti.Rows(i).Cells(0).Value <> "" And RigheCreazioneMultiplaDocumenti.Rows(i).Cells(NumColArticolo).Value = 1 Then
                    ' The comparison ignores case, so "abc" matches a row holding "ABC".
                    If UCase(CodiceArticolo) = UCase(ConvertiInStringa(RigheCreazioneMultiplaDocumenti.Rows(i).Cells(0).Value)) Then
                        Trovato = True
                        Exit For
                    End If
                End If
            End If
        Next

        ' Second pass, used only when no direct match was found. CodiceArticolo is treated as a
        ' barcode and resolved to its associated article code, which is then compared with each
        ' row. For example, scanning a barcode linked to "ABC" returns True if "ABC" is on another
        ' tagged row.
        If Not Trovato Then
            For n = 0 To RigheCreazioneMultiplaDocumenti.RowCount - 1 Step 1
                If n <> NumeroRiga Then
                    If RigheCreazioneMultiplaDocumenti.Rows(n).Cells(0).Value <> "" And RigheCreazioneMultiplaDocumenti.Rows(n).Cells(NumColArticolo).Value = 1 Then
                        ' An unknown barcode resolves to "", which can never equal a row code
                        ' because rows with an empty code are filtered out above.
                        CodiceABarre = UCase(EsistenzaCodiceCodiceABarre(CodiceArticolo))
                        If CodiceABarre = UCase(ConvertiInStringa(RigheCreazioneMultiplaDocumenti.Rows(n).Cells(0).Value)) Then
                            Trovato = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        TrovatoArticoloGiaInDocumento = Trovato
    End Function

    ''' <summary>
    ''' Maps a barcode to its associated article code through TabellaCodiciABarre. It returns ""
    ''' when no row matches. When several rows match, only the first one the reader returns is used.
    ''' </summary>
    Public Function EsistenzaCodiceCodiceABarre(ByVal CodiceArticolo As String) As String
        Dim Read As OleDb.OleDbDataReader
        Dim EsistenteCodiceABarre As String = ""
        Dim Comm As New OleDb.OleDbCommand

        g_Comando = "Select CodiceArticoloAssociato FROM TabellaCodiciABarre where CodiceABarre = ? "
        Comm.CommandText = g_Comando
        Comm.Parameters.AddWithValue("@CodiceABarre", ConvertiInStringa(CodiceArticolo))
        Comm.Connection = ConnessioneDB
        Read = Comm.ExecuteReader
        If Read.HasRows Then
            Read.Read()
            EsistenteCodiceABarre = Read("CodiceArticoloAssociato")
        Else
            EsistenteCodiceABarre = ""
        End If
        Read.Close()

        EsistenzaCodiceCodiceABarre = EsistenteCodiceABarre
    End Function

End Class
