' Fills one row of the document grid Righe from the article archive and returns whether an active
' article with that code was found in the current warehouse. The row receives the code,
' description, unit of measure, quantity, VAT code, price, discounts, agent commission, line
' total, warehouse and, when enabled, a batch chosen in a dialog. A supplier price replaces the
' price-list price when one applies. If the code is a supplier's own article code, the method
' looks up the associated internal code once and jumps back to run the whole fill again with it.
' It reads and writes several form-level and global values, and ends by recalculating the document
' totals through CalcolaTotali.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb
Imports Newtonsoft
Imports ActiveReports
Imports Sollerix.ZXing
Imports System.Drawing.Imaging
Partial Public Class F_Documenti
    Inherits Form

    ''' <summary>
    ''' Riga must be an existing row index of Righe. Tipologia "ArticoloCompostoKit" fills only
    ''' code, description and the article flag and hands the components to
    ''' InserisciArticoliCollegatiKIT; any other value runs the full single-article fill. The
    ''' Boolean result reflects only the last lookup pass, so after a redirect to an associated code
    ''' it says whether that internal code was found.
    ''' </summary>
    Public Function InserisciArticoloInRiga(ByVal Codice As String, ByVal Riga As Integer, ByVal Tipologia As String) As Boolean
        ' Under On Error Resume Next a failing statement, such as reading a column the query did
        ' not return, is skipped and execution continues with the next one, so a row can be left
        ' partly filled without any error reaching the caller.
        On Error Resume Next
        Dim MiaConnessione As New OleDbCommand
        Dim MiaConnessione3 As New OleDbCommand
        Dim CodiceArticoloOriginario As String
        Dim ArticoloTrovato As Boolean
        Dim ArticoloTrovato2 As Boolean
        Dim ListinoInUso As String
        Dim QtaDaInserire As Double
        Dim PrezzoTemp As Double
        Dim CodiceAssociatoTrovato As Boolean
        Dim CodiceAssociatoCercato As Boolean
        ' A quantity of 0 in the entry box means no quantity was typed; the fill below then writes
        ' 1 instead.
        QtaDaInserire = ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text)
        ' Any warning still showing from a previous insertion is hidden and its timer stopped, so
        ' the warning only appears if this article triggers it.
        InfoArticoloNonDisponibile.Visible = False
        TimerArticoloNonDisponibile.Stop()
        TimerArticoloNonDisponibile.Enabled = False
        ' Keeps the code as typed, because Codice may be replaced below by an associated internal
        ' code and the typed one is then put in front of the description.
        CodiceArticoloOriginario = Codice
checkcod:
        g_Comando = "Select * from TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON " & _
        " TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice" & _
        " where Codice = '" & ConvertiInStringa(Codice) & "' " & _
        " and ArticoloAttivo = 1 and CodiceMagazzino = '" & ConvertiInStringa(g_CodiceMagazzino) & "'"

        ' OleDb binds ? placeholders by position, not by name, so the two parameters must be added
        ' in the same order as the placeholders; the @ names only label them.
        MiaConnessione.CommandText = "Select * from TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON " & _
        " TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice" & _
        " where Codice = ? " & _
        " and ArticoloAttivo = 1 and CodiceMagazzino = ?"
        MiaConnessione.Parameters.Clear()
        ' If() turns a Nothing argument into an empty string, so a parameter value is always
        ' supplied.
        MiaConnessione.Parameters.AddWithValue("@Codice", If(Codice, ""))
        MiaConnessione.Parameters.AddWithValue("@CodiceMagazzino", If(g_CodiceMagazzino, ""))

        MiaConnessione.Connection = ConnessioneDB
        Dim MyReader As OleDbDataReader
        MyReader = MiaConnessione.ExecuteReader()
        ' If ExecuteReader failed, the error was skipped and MyReader is Nothing; the IsNot
        ' Nothing test then sends execution to the not-found branch.
        If MyReader IsNot Nothing AndAlso MyReader.HasRows Then
            ArticoloTrovato = True
            MyReader.Read()
            If Tipologia = "ArticoloCompostoKit" Then
                Righe.Rows(Riga).Cells(0).Value = MyReader.Item("Codice")
                Righe.Rows(Riga).Cells(1).Value = MyReader.Item("Descrizione")
                Righe.Rows(Riga).Cells(NumColArticolo).Value = 1
                InserisciArticoliCollegatiKIT(MyReader.Item("Codice"), Riga)
            Else

                'Articolo Singolo o Composto valorizzato

                If g_ArchivioinCloud Then
                    ' The stock warning is only checked when DaTerzi is not ticked. The cloud
                    ' archive exposes the joined quantity as plain "Qta", while the local database
                    ' needs the table-qualified name, hence the two otherwise identical branches.
                    ' A missing quantity is treated like zero or negative stock: the warning is
                    ' shown and its timer started.
                    If DaTerzi.Checked = False Then
                        If IsDBNull(MyReader.Item("Qta")) = False Then
                            If MyReader.Item("Qta") <= 0 Then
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
                Else
                    If DaTerzi.Checked = False Then
                        If IsDBNull(MyReader.Item("TabellaMagazziniAssociataArticoli.Qta")) = False Then
                            If MyReader.Item("TabellaMagazziniAssociataArticoli.Qta") <= 0 Then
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



                End If

                Righe.Rows(Riga).Cells(0).Value = MyReader.Item("Codice")
                Righe.Rows(Riga).Cells(1).Value = MyReader.Item("Descrizione")
                Righe.Rows(Riga).Cells(2).Value = MyReader.Item("UM")

                ' A nonzero calculated-field value asks the user for a multiplier, and that
                ' multiplier becomes the row quantity instead of QtaDaInserire. Dots are turned
                ' into commas before conversion. A zero, negative or unparsable answer becomes 1.
                ' Example: value 2.5 and answer 4 add a new line "Totale <UMCampoCalcolato> = 10"
                ' to the description and put 4 in the quantity cell.
                If IsDBNull(MyReader.Item("ValoreCampoCalcolato")) = False Then
                    If MyReader.Item("ValoreCampoCalcolato") <> 0 Then
                        Dim MoltiplicatorePerCampoCalcolato As Double
                        MoltiplicatorePerCampoCalcolato = ConvertiInNumero(InputBox("Inserire la quantità da utilizzare per il campo calcolato:", "Quantità", "1").Replace(".", ","))
                        If MoltiplicatorePerCampoCalcolato <= 0 Then
                            MoltiplicatorePerCampoCalcolato = 1
                        End If
                        ' The extra wording is only added when the column is neither null nor
                        ' empty; otherwise the total line ends with the number.
                        If IsDBNull(MyReader.Item("DicituraAggiuntivaCampoCalcolato")) = False AndAlso MyReader.Item("DicituraAggiuntivaCampoCalcolato") <> "" Then
                            Righe.Rows(Riga).Cells(1).Value = Righe.Rows(Riga).Cells(1).FormattedValue & vbCr & vbLf & _
                        "Totale " & MyReader.Item("UMCampoCalcolato") & " = " & Format(MyReader.Item("ValoreCampoCalcolato") * MoltiplicatorePerCampoCalcolato, "###,###,##0.##") & " " & MyReader.Item("DicituraAggiuntivaCampoCalcolato")
                        Else
                            Righe.Rows(Riga).Cells(1).Value = Righe.Rows(Riga).Cells(1).FormattedValue & vbCr & vbLf & _
                        "Totale " & MyReader.Item("UMCampoCalcolato") & " = " & Format(MyReader.Item("ValoreCampoCalcolato") * MoltiplicatorePerCampoCalcolato, "###,###,##0.##")

                        End If

                        Righe.Rows(Riga).Cells(3).Value = FormatNumber(MoltiplicatorePerCampoCalcolato, DecimaliQtaDocumento)
                    Else
                        If QtaDaInserire <> 0 Then
                            Righe.Rows(Riga).Cells(3).Value = FormatNumber(QtaDaInserire, DecimaliQtaDocumento)
                        Else
                            Righe.Rows(Riga).Cells(3).Value = FormatNumber("1", DecimaliQtaDocumento)
                        End If
                    End If
                Else

                    If QtaDaInserire <> 0 Then
                        Righe.Rows(Riga).Cells(3).Value = FormatNumber(QtaDaInserire, DecimaliQtaDocumento)
                    Else
                        Righe.Rows(Riga).Cells(3).Value = FormatNumber("1", DecimaliQtaDocumento)
                    End If
                End If

                ' A VAT code set on the customer or supplier record overrides the article's own
                ' VAT code.
                If CodiceIvaAnagrafica = "" Then
                    Righe.Rows(Riga).Cells(9).Value = MyReader.Item("CodiceIva")
                Else
                    Righe.Rows(Riga).Cells(9).Value = CodiceIvaAnagrafica
                End If

                ' IN CASO IL DESTINATARIO DOC SIA UN FORNITORE CON PREZZO ASSOCIATO, QUESTO VIENE RICERCATO DENTRO ART FORN

                ListinoInUso = LeggiVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text)
                ArticoloTrovato2 = False

                ' Supplier pricing is tried only when DaTerzi is ticked and a counterparty is
                ' selected (IndiceAnagrafica above 0). ArticoloTrovato2 stays False unless a
                ' supplier price is actually used, and in that case the price-list block below is
                ' skipped.
                If DaTerzi.Checked And Val(IndiceAnagrafica.Text) > 0 Then

                    If TrovaCorrispondenzaArticoloFornitore(Codice, CodiceAnagrafica.Text) = True Then
                        ' The shared supplier-price globals are reset before
                        ' ValorizzaVariabiliPrezzoArticoloFornitore fills them, so values left
                        ' from an earlier article cannot carry over when that call sets nothing.
                        g_PrezzoArticoloFornitore = 0
                        g_ScontoTEXTArticoloFornitore = ""
                        g_Sconto1ArticoloFornitore = 0
                        g_Sconto2ArticoloFornitore = 0
                        ValorizzaVariabiliPrezzoArticoloFornitore(Codice, CodiceAnagrafica.Text)
                        ' Only a positive supplier price counts. A zero price makes the row fall
                        ' back to the price list.
                        If g_PrezzoArticoloFornitore > 0 Then
                            If IvaInclusa.Checked = False Then

                                If g_PrezzoArticoloFornitore = 0 Then
                                    Righe.Rows(Riga).Cells(4).Value = ""
                                Else
                                    Righe.Rows(Riga).Cells(4).Value = FormatNumber(g_PrezzoArticoloFornitore, DecimaliPrezzoDocumento)
                                End If
                            Else
                                ' With VAT-inclusive pricing, the supplier net price gets VAT
                                ' added at the rate of the article's own VAT code, read from the
                                ' record, not the counterparty override placed in column 9.
                                PrezzoTemp = AggiungiIva(g_PrezzoArticoloFornitore, TrovaValoreCodiceIva(MyReader.Item("CodiceIva")))
                                If PrezzoTemp = 0 Then
                                    Righe.Rows(Riga).Cells(4).Value = ""
                                Else
                                    Righe.Rows(Riga).Cells(4).Value = FormatNumber(PrezzoTemp, DecimaliPrezzoDocumento)
                                End If

                            End If
                            ' The supplier discount text goes in column 6, and the percentage
                            ' computed from it goes in column 7; column 8 is cleared either way.
                            If g_ScontoTEXTArticoloFornitore = "" Then
                                Righe.Rows(Riga).Cells(6).Value = ""
                                Righe.Rows(Riga).Cells(7).Value = ""
                                Righe.Rows(Riga).Cells(8).Value = ""
                            Else
                                Righe.Rows(Riga).Cells(6).Value = g_ScontoTEXTArticoloFornitore
                                Righe.Rows(Riga).Cells(7).Value = CalcolaValorePercentualeDaTesto(g_ScontoTEXTArticoloFornitore)
                                Righe.Rows(Riga).Cells(8).Value = ""
                            End If
                            ArticoloTrovato2 = True

                        Else
                            ArticoloTrovato2 = False
                        End If
                    End If
                End If
                ' When the row was reached through a supplier code, the typed supplier code is
                ' placed before the description, for example "X1 - " followed by the internal
                ' article's description.
                If InserisciCodiceArticoloFornitore.Checked Then
                    If CodiceArticoloOriginario <> Codice Then
                        Righe.Rows(Riga).Cells(1).Value = CodiceArticoloOriginario & " - " & Righe.Rows(Riga).Cells(1).Value
                    End If
                End If
                ' The price list chooses which price and discount columns are read: the net
                ' column, or its IvaInclusa twin when IvaInclusa is ticked. A zero price leaves
                ' the cell blank. If the list name matches none of the six names, this block sets
                ' no price or discount.
                If ArticoloTrovato2 = False Then
                    If ListinoAnagrafica <> "" Then
                        ListinoInUso = ListinoAnagrafica
                    End If
                    If ListinoInUso = "Acquisto" Then
                        If IvaInclusa.Checked = False Then

                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoAcquisto"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoAcquisto") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoAcquistoIvaInclusa"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoAcquistoIvaInclusa") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If

                        End If
                        ' For the purchase list the article's purchase discount is used as is; the
                        ' counterparty discount is combined only for the sales lists.
                        Righe.Rows(Riga).Cells(6).Value = MyReader.Item("ScontoAcquistoTEXT")
                        Righe.Rows(Riga).Cells(7).Value = MyReader.Item("Sconto1Acquisto")
                    End If

                    If ListinoInUso = "Vendita 1" Then

                        If IvaInclusa.Checked = False Then

                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita1"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita1") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita1IvaInclusa"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita1IvaInclusa") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        Righe.Rows(Riga).Cells(6).Value = MyReader.Item("ScontoVendita1TEXT")
                        Righe.Rows(Riga).Cells(7).Value = MyReader.Item("Sconto1Vendita1")
                        ' A counterparty discount is appended to the article discount with "+".
                        ' For example, "10" and "5" become "10+5", which is cleaned for column 6
                        ' and converted to a single percentage for column 7.
                        If ScontoTEXTAnagrafica <> "" Then
                            Righe.Rows(Riga).Cells(6).Value = PulisciStringaCampoScontoTEXT(MyReader.Item("ScontoVendita1TEXT") & "+" & ScontoTEXTAnagrafica)
                            Righe.Rows(Riga).Cells(7).Value = CalcolaValorePercentualeDaTesto(MyReader.Item("ScontoVendita1TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                    If ListinoInUso = "Vendita 2" Then
                        If IvaInclusa.Checked = False Then

                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita2"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita2") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita2IvaInclusa"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita2IvaInclusa") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        Righe.Rows(Riga).Cells(6).Value = MyReader.Item("ScontoVendita2TEXT")
                        Righe.Rows(Riga).Cells(7).Value = MyReader.Item("Sconto1Vendita2")
                        If ScontoTEXTAnagrafica <> "" Then
                            Righe.Rows(Riga).Cells(6).Value = PulisciStringaCampoScontoTEXT(MyReader.Item("ScontoVendita2TEXT") & "+" & ScontoTEXTAnagrafica)
                            Righe.Rows(Riga).Cells(7).Value = CalcolaValorePercentualeDaTesto(MyReader.Item("ScontoVendita2TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                    If ListinoInUso = "Vendita 3" Then
                        If IvaInclusa.Checked = False Then

                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita3"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita3") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita3IvaInclusa"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita3IvaInclusa") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        Righe.Rows(Riga).Cells(6).Value = MyReader.Item("ScontoVendita3TEXT")
                        Righe.Rows(Riga).Cells(7).Value = MyReader.Item("Sconto1Vendita3")
                        If ScontoTEXTAnagrafica <> "" Then
                            Righe.Rows(Riga).Cells(6).Value = PulisciStringaCampoScontoTEXT(MyReader.Item("ScontoVendita3TEXT") & "+" & ScontoTEXTAnagrafica)
                            Righe.Rows(Riga).Cells(7).Value = CalcolaValorePercentualeDaTesto(MyReader.Item("ScontoVendita3TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                    If ListinoInUso = "Vendita 4" Then
                        If IvaInclusa.Checked = False Then

                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita4"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita4") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita4IvaInclusa"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita4IvaInclusa") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        Righe.Rows(Riga).Cells(6).Value = MyReader.Item("ScontoVendita4TEXT")
                        Righe.Rows(Riga).Cells(7).Value = MyReader.Item("Sconto1Vendita4")
                        If ScontoTEXTAnagrafica <> "" Then
                            Righe.Rows(Riga).Cells(6).Value = PulisciStringaCampoScontoTEXT(MyReader.Item("ScontoVendita4TEXT") & "+" & ScontoTEXTAnagrafica)
                            Righe.Rows(Riga).Cells(7).Value = CalcolaValorePercentualeDaTesto(MyReader.Item("ScontoVendita4TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                    If ListinoInUso = "Vendita 5" Then
                        If IvaInclusa.Checked = False Then

                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita5"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita5") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        Else
                            Righe.Rows(Riga).Cells(4).Value = FormatNumber(MyReader.Item("PrezzoVendita5IvaInclusa"), DecimaliPrezzoDocumento)
                            If MyReader.Item("PrezzoVendita5IvaInclusa") = 0 Then
                                Righe.Rows(Riga).Cells(4).Value = ""
                            End If
                        End If
                        Righe.Rows(Riga).Cells(6).Value = MyReader.Item("ScontoVendita5TEXT")
                        Righe.Rows(Riga).Cells(7).Value = MyReader.Item("Sconto1Vendita5")
                        If ScontoTEXTAnagrafica <> "" Then
                            Righe.Rows(Riga).Cells(6).Value = PulisciStringaCampoScontoTEXT(MyReader.Item("ScontoVendita5TEXT") & "+" & ScontoTEXTAnagrafica)
                            Righe.Rows(Riga).Cells(7).Value = CalcolaValorePercentualeDaTesto(MyReader.Item("ScontoVendita5TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                End If
                ' Whichever path set the price, a value that converts to zero is shown as an empty
                ' cell rather than 0.
                If ConvertiInNumero(Righe.Rows(Riga).Cells(4).Value) = 0 Then
                    Righe.Rows(Riga).Cells(4).Value = ""
                End If
                ' Without per-group commissions, the agent's default percentage is used. With
                ' them, a positive percentage for the agent and this article's group takes
                ' precedence, and otherwise the default is used. In both cases a zero default
                ' leaves the commission cell empty.
                If EsistenzaProvvigioniPerGruppo.Checked = False Then
                    If ConvertiInNumero(PercentualeProvvigioneAgente.Text) <> 0 Then
                        Righe.Rows(Riga).Cells(5).Value = ConvertiInNumero(PercentualeProvvigioneAgente.Text)
                    Else
                        Righe.Rows(Riga).Cells(5).Value = ""
                    End If
                Else
                    If ConvertiInNumero(PercentualeProvvigioneAgente.Text) <> 0 Then
                        Dim RitornoPercentualeGruppo As Double
                        RitornoPercentualeGruppo = TrovaPercentualeAgenteGruppo(CodiceAgente.Text, Trim(Righe.Rows(Riga).Cells(0).FormattedValue))
                        If RitornoPercentualeGruppo > 0 Then
                            Righe.Rows(Riga).Cells(5).Value = RitornoPercentualeGruppo
                        Else
                            Righe.Rows(Riga).Cells(5).Value = ConvertiInNumero(PercentualeProvvigioneAgente.Text)
                        End If
                    Else
                        Righe.Rows(Riga).Cells(5).Value = ""
                    End If
                End If


                ' A discount percentage of zero clears all three discount cells, so a discount
                ' text that works out to nothing does not remain on the row.
                If ConvertiInNumero(Righe.Rows(Riga).Cells(7).Value) = 0 Then
                    Righe.Rows(Riga).Cells(6).Value = ""
                    Righe.Rows(Riga).Cells(7).Value = ""
                    Righe.Rows(Riga).Cells(8).Value = ""
                End If
                ' The line total is computed by TotaleRiga from the cells just filled, so it must
                ' come after price, quantity and discount. It is rounded to the currency decimals,
                ' and a zero result is blanked.
                Righe.Rows(Riga).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Riga), g_DecimaliValuta)
                If ConvertiInNumero(Righe.Rows(Riga).Cells(NumColPrezzoTotale).FormattedValue) = 0 Then
                    Righe.Rows(Riga).Cells(NumColPrezzoTotale).Value = ""
                End If
                Righe.Rows(Riga).Cells(NumColArticolo).Value = 1
                ' The warehouse cell stores the code and its description joined by " - ".
                Righe.Rows(Riga).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)

                ' Batch entry applies only when the document uses batches and the article is
                ' managed by batch. Disposing the default F_InserimentoNumeroLotto instance first
                ' makes the next reference create a fresh form, which is then set to this article
                ' and the document date before being shown modally.
                If Lotti.Checked Then
                    If ArticoloConLotti(Righe.Rows(Riga).Cells(0).Value) Then
                        ' NonEseguireControlliLotto is raised while the batch dialog is open and
                        ' lowered once it closes.
                        NonEseguireControlliLotto = True
                        g_DataRiferimentoScadenza = DataDocumento.Text
                        F_InserimentoNumeroLotto.Dispose()
                        F_InserimentoNumeroLotto.CodiceArticolo.Text = Trim(Righe.Rows(Riga).Cells(0).Value)
                        F_InserimentoNumeroLotto.AggiornaGrigliaLotti()
                        F_InserimentoNumeroLotto.ShowDialog()
                        ' A batch number and expiry are copied into the row only if the dialog set
                        ' them; an empty selection or an invalid date leaves the cells as they
                        ' were.
                        If g_NumeroLottoSelezionato <> "" Then
                            Righe.Rows(Riga).Cells(NumColNumeroLotto).Value = g_NumeroLottoSelezionato
                        End If
                        If IsDateCris(g_ScadenzaLottoSelezionato) Then
                            Righe.Rows(Riga).Cells(NumColScadenzaLotto).Value = g_ScadenzaLottoSelezionato
                        End If

                        NonEseguireControlliLotto = False

                    End If
                End If

            End If
        Else
            ArticoloTrovato = False
        End If
        MyReader.Close()
        ' The supplier-code mapping is searched at most once per call, whether or not the first
        ' pass found an article. It runs when supplier codes are to be shown or when a supplier
        ' document has a counterparty selected.
        If CodiceAssociatoCercato = False Then
            CodiceAssociatoCercato = True
            If InserisciCodiceArticoloFornitore.Checked Or (DaTerzi.Checked And Val(IndiceAnagrafica.Text) > 0) Then
                Dim MyReader2 As OleDbDataReader
                g_Comando = "Select CodiceArticoloAssociato from TabellaFornitoriArticoli" & _
               " where CodiceArticoloFornitore = '" & ConvertiInStringa(Codice) & "' and CodiceFornitore = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
                ' The mapping query uses the same positional-parameter rule: the supplier article
                ' code first, then the supplier code.
                MiaConnessione3.CommandText = "Select CodiceArticoloAssociato from TabellaFornitoriArticoli" & _
                " where CodiceArticoloFornitore = ? and CodiceFornitore = ? "
                MiaConnessione3.Parameters.Clear()
                MiaConnessione3.Parameters.AddWithValue("@CodiceArticoloFornitore", If(Codice, ""))
                MiaConnessione3.Parameters.AddWithValue("@CodiceFornitore", If(CodiceAnagrafica.Text, ""))
                MiaConnessione3.Connection = ConnessioneDB
                MyReader2 = MiaConnessione3.ExecuteReader()
                If MyReader2.HasRows Then
                    MyReader2.Read()
                    ' Codice becomes the internal article code, while CodiceArticoloOriginario
                    ' still holds the typed supplier code. Example: typed "X1" mapped to "A100"
                    ' loads "A100" on the second pass and prefixes "X1 - " to its description. If
                    ' "X1" was itself an active article, the first fill is overwritten by the
                    ' second.
                    Codice = MyReader2.Item("CodiceArticoloAssociato")
                    CodiceAssociatoTrovato = True
                End If
                MyReader2.Close()
            End If
        End If
        If CodiceAssociatoTrovato Then
            ' Cleared before jumping back. The mapping is looked up only once, so the next pass
            ' does not repeat.
            CodiceAssociatoTrovato = False
            GoTo checkcod
        End If
        ' Document totals are recalculated once, after the final pass, so they include the
        ' finished row.
        CalcolaTotali()
        ' After a kit insertion, focus moves to the first column of the grid's last row and
        ' RimaniInCodice is set to True.
        If Tipologia = "ArticoloCompostoKit" Then
            Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
            RimaniInCodice = True
        End If


        ' Switches off the skip-on-error mode before returning, so callers do not inherit it.
        On Error GoTo 0
        Return ArticoloTrovato
    End Function
End Class
