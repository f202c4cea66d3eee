' Looks up an article by code, joined with its stock record for the current warehouse, and fills
' one row of the RigheAssistenza grid with it. Kit articles get only code, description and the
' article flag, and their linked articles are added by InserisciArticoliCollegatiKIT. Other
' articles get unit, quantity, VAT code, price and discounts, and a timed notice appears when
' their stock is zero, negative or missing. The price list comes from a value saved per assistance
' sheet, which the customer's own list replaces when set, and the customer's discount is appended
' to the article's. After the row is filled, CalcolaTotali refreshes the totals and the caller
' learns whether the code was found.
Imports System.Threading
Imports System.Web.Services.Protocols

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

#Region "Funzioni Generali"

    ''' <summary>
    ''' Riga must be the index of an existing grid row. Returns True when the query finds at least
    ''' one row; only the first row is read.
    ''' </summary>
    Public Function InserisciArticoloInRiga(ByVal Codice As String, ByVal Riga As Integer, ByVal Tipologia As String) As Boolean

        ' With Resume Next, any runtime error skips only the failing statement, so a missing
        ' column or a bad conversion leaves that cell as it was while the rest of the row is still
        ' filled.
        On Error Resume Next
        Dim ArticoliCom As New OleDb.OleDbCommand
        Dim Arr As New OleDb.OleDbCommand
        Dim ArticoloDaInserire As Boolean
        Dim ListinoInUso As String
        Dim ControlloListino As Boolean
        ' A quantity typed beforehand in the entry box is used for the row; zero means none was
        ' typed, and the row then gets 1.
        Dim QtaIns As Double = ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text)

        ' Clears any stock warning left from a previous article before this one is checked.
        InfoArticoloNonDisponibile.Visible = False
        TimerArticoloNonDisponibile.Stop()
        TimerArticoloNonDisponibile.Enabled = False

        Dim CodiceArticoloConMaiuscole As String = Codice
        ' OleDb fills the "?" placeholders by position, so the two parameters below must stay in
        ' this order: article code first, then warehouse code.
        g_Comando = "Select * from TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON " & _
                                                " TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice where Codice = ? " & _
                                                " and ArticoloAttivo = 1 and CodiceMagazzino = ?"
        ArticoliCom.CommandText = g_Comando
        ' A Nothing code or warehouse becomes an empty string, so each placeholder always gets a
        ' value.
        ArticoliCom.Parameters.AddWithValue("@Codice", If(Codice, ""))
        ArticoliCom.Parameters.AddWithValue("@CodiceMagazzino", If(g_CodiceMagazzino, ""))
        ArticoliCom.Connection = ConnessioneDB

        Dim ArticoliLet As OleDb.OleDbDataReader
        ' Runs on the form's shared connection ConnessioneDB, which must already be open.
        ArticoliLet = ArticoliCom.ExecuteReader

        If ArticoliLet IsNot Nothing AndAlso ArticoliLet.HasRows Then

            ArticoloDaInserire = True

            ' Only the first matching row is used; any further rows for the same code and
            ' warehouse are ignored.
            ArticoliLet.Read()

            ' A kit row gets no price, quantity or VAT here; its content comes from the linked
            ' articles.
            If Tipologia = "ArticoloCompostoKit" Then
                RigheAssistenza.Rows(Riga).Cells(0).Value = ArticoliLet.Item("Codice")
                RigheAssistenza.Rows(Riga).Cells(1).Value = ArticoliLet.Item("Descrizione")
                RigheAssistenza.Rows(Riga).Cells(NumColArticolo).Value = 1
                ' *** 201210 - inserimento articoli collegati al KIT ***
                InserisciArticoliCollegatiKIT(ArticoliLet.Item("Codice"), Riga)

            Else

                ' The two branches read the stock column under different names, unqualified "Qta"
                ' for the cloud archive and the table-qualified name otherwise.
                If g_ArchivioinCloud = True Then
                    ' A null stock is treated like zero stock: both show the notice and start the
                    ' timer.
                    If Not IsDBNull(ArticoliLet.Item("Qta")) Then
                        If ArticoliLet.Item("Qta") <= 0 Then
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
                    ' Same test as the cloud branch, using the qualified column name.
                    If Not IsDBNull(ArticoliLet.Item("TabellaMagazziniAssociataArticoli.Qta")) Then
                        If ArticoliLet.Item("TabellaMagazziniAssociataArticoli.Qta") <= 0 Then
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

                ' Code, description and unit are copied for every non-kit article.
                RigheAssistenza.Rows(Riga).Cells(0).Value = ArticoliLet.Item("Codice")
                RigheAssistenza.Rows(Riga).Cells(1).Value = ArticoliLet.Item("Descrizione")
                RigheAssistenza.Rows(Riga).Cells(2).Value = ArticoliLet.Item("UM")

                ' A non-zero calculated value makes the user enter a multiplier, which becomes the
                ' row quantity. For example, value 2.5 and input 4 append "Totale
                ' <UMCampoCalcolato> = 10" to the description and put 4 in the quantity cell.
                If Not IsDBNull(ArticoliLet.Item("ValoreCampoCalcolato")) Then
                    If ArticoliLet.Item("ValoreCampoCalcolato") <> 0 Then
                        'Inserisco la quantità da cui moltiplicare il campo calcolato
                        Dim QtaCampoCalcolato As Double = ConvertiInNumero(InputBox("Inserire la quantità da utilizzare per il campo calcolato:", "Quantità", "1").Replace(".", ","))
                        ' Dots in the input become commas before conversion. A result of zero or
                        ' below, as from cancelling the prompt, falls back to 1.
                        If QtaCampoCalcolato <= 0 Then QtaCampoCalcolato = 1

                        If Not IsDBNull(ArticoliLet.Item("DicituraAggiuntivaCampoCalcolato")) AndAlso ArticoliLet.Item("DicituraAggiuntivaCampoCalcolato") <> "" Then
                            ' The format shows group separators and at most two decimals. The
                            ' extra wording is appended only when it is neither null nor empty.
                            RigheAssistenza.Rows(Riga).Cells(1).Value = RigheAssistenza.Rows(Riga).Cells(1).FormattedValue & vbCrLf & "Totale " & ArticoliLet.Item("UMCampoCalcolato") & " = " & Format(ArticoliLet.Item("ValoreCampoCalcolato") * QtaCampoCalcolato, "###,###,##0.##") & " " & ArticoliLet.Item("DicituraAggiuntivaCampoCalcolato")
                        Else
                            RigheAssistenza.Rows(Riga).Cells(1).Value = RigheAssistenza.Rows(Riga).Cells(1).FormattedValue & vbCrLf & "Totale " & ArticoliLet.Item("UMCampoCalcolato") & " = " & Format(ArticoliLet.Item("ValoreCampoCalcolato") * QtaCampoCalcolato, "###,###,##0.##")
                        End If
                        ' The quantity cell takes the multiplier, not the quantity from the entry
                        ' box.
                        RigheAssistenza.Rows(Riga).Cells(3).Value = FormatNumber(QtaCampoCalcolato, g_DecimaliQta, , , )
                    Else
                        ' A calculated value of exactly zero behaves as if there were none.
                        If Not QtaIns = 0 Then
                            RigheAssistenza.Rows(Riga).Cells(3).Value = FormatNumber(QtaIns, g_DecimaliQta, , , )
                        Else
                            RigheAssistenza.Rows(Riga).Cells(3).Value = FormatNumber("1", g_DecimaliQta, , , )
                        End If
                    End If
                Else
                    If Not QtaIns = 0 Then
                        RigheAssistenza.Rows(Riga).Cells(3).Value = FormatNumber(QtaIns, g_DecimaliQta, , , )
                    Else
                        RigheAssistenza.Rows(Riga).Cells(3).Value = FormatNumber("1", g_DecimaliQta, , , )
                    End If
                End If

                ' A VAT code set on the customer record takes precedence over the article's own
                ' code.
                If CodiceIvaAnagrafica = "" Then
                    RigheAssistenza.Rows(Riga).Cells(8).Value = ArticoliLet.Item("CodiceIva")
                Else
                    RigheAssistenza.Rows(Riga).Cells(8).Value = CodiceIvaAnagrafica
                End If

                ' The list name is stored per sheet, keyed by the sheet code.
                ListinoInUso = LeggiVarString("F_SchedaAssistenza_ListinoInUso" & CodiceSchedaAssistenza.Text)
                ' ControlloListino is set to False just before the test, so this block always
                ' runs.
                ControlloListino = False
                If ControlloListino = False Then

                    'Controllo il listino dell'anagrafica
                    If Not ListinoAnagrafica = "" Then
                        ' A customer price list replaces the one saved for the sheet.
                        ListinoInUso = ListinoAnagrafica
                    End If

                    ' Each list name picks a pair of price columns, and IvaInclusa chooses the
                    ' VAT-included one. A name matching no branch leaves cells 4 to 6 unset. A
                    ' zero price is shown as an empty cell.
                    If ListinoInUso = "Acquisto" Then
                        If IvaInclusa.Checked = False Then
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoAcquisto"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoAcquisto") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        Else
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoAcquistoIvaInclusa"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoAcquistoIvaInclusa") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        End If
                        ' The purchase list copies the article's discount only; the customer's
                        ' discount is appended just for the sales lists.
                        RigheAssistenza.Rows(Riga).Cells(5).Value = ArticoliLet.Item("ScontoAcquistoTEXT")
                        RigheAssistenza.Rows(Riga).Cells(6).Value = ArticoliLet.Item("Sconto1Acquisto")
                    End If
                    If ListinoInUso = "Vendita 1" Then
                        If IvaInclusa.Checked = False Then
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita1"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita1") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        Else
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita1IvaInclusa"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita1IvaInclusa") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        End If
                        RigheAssistenza.Rows(Riga).Cells(5).Value = ArticoliLet.Item("ScontoVendita1TEXT")
                        RigheAssistenza.Rows(Riga).Cells(6).Value = ArticoliLet.Item("Sconto1Vendita1")
                        'Aggiungo lo sconto dell'anagrafica
                        If Not ScontoTEXTAnagrafica = "" Then
                            ' The customer discount is joined to the article discount with "+",
                            ' e.g. "10" and "5" give "10+5". The text goes to cell 5 after
                            ' cleaning, and its computed value goes to cell 6.
                            RigheAssistenza.Rows(Riga).Cells(5).Value = PulisciStringaCampoScontoTEXT(ArticoliLet.Item("ScontoVendita1TEXT") & "+" & ScontoTEXTAnagrafica)
                            RigheAssistenza.Rows(Riga).Cells(6).Value = CalcolaValorePercentualeDaTesto(ArticoliLet.Item("ScontoVendita1TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                    ' Same steps as "Vendita 1", using the list 2 columns.
                    If ListinoInUso = "Vendita 2" Then
                        If IvaInclusa.Checked = False Then
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita2"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita2") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        Else
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita2IvaInclusa"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita2IvaInclusa") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        End If
                        RigheAssistenza.Rows(Riga).Cells(5).Value = ArticoliLet.Item("ScontoVendita2TEXT")
                        RigheAssistenza.Rows(Riga).Cells(6).Value = ArticoliLet.Item("Sconto1Vendita2")
                        'Aggiungo lo sconto dell'anagrafica
                        If Not ScontoTEXTAnagrafica = "" Then
                            RigheAssistenza.Rows(Riga).Cells(5).Value = PulisciStringaCampoScontoTEXT(ArticoliLet.Item("ScontoVendita2TEXT") & "+" & ScontoTEXTAnagrafica)
                            RigheAssistenza.Rows(Riga).Cells(6).Value = CalcolaValorePercentualeDaTesto(ArticoliLet.Item("ScontoVendita2TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                    ' Same steps as "Vendita 1", using the list 3 columns.
                    If ListinoInUso = "Vendita 3" Then
                        If IvaInclusa.Checked = False Then
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita3"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita3") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        Else
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita3IvaInclusa"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita3IvaInclusa") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        End If
                        RigheAssistenza.Rows(Riga).Cells(5).Value = ArticoliLet.Item("ScontoVendita3TEXT")
                        RigheAssistenza.Rows(Riga).Cells(6).Value = ArticoliLet.Item("Sconto1Vendita3")
                        'Aggiungo lo sconto dell'anagrafica
                        If Not ScontoTEXTAnagrafica = "" Then
                            RigheAssistenza.Rows(Riga).Cells(5).Value = PulisciStringaCampoScontoTEXT(ArticoliLet.Item("ScontoVendita3TEXT") & "+" & ScontoTEXTAnagrafica)
                            RigheAssistenza.Rows(Riga).Cells(6).Value = CalcolaValorePercentualeDaTesto(ArticoliLet.Item("ScontoVendita3TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                    ' Same steps as "Vendita 1", using the list 4 columns.
                    If ListinoInUso = "Vendita 4" Then
                        If IvaInclusa.Checked = False Then
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita4"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita4") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        Else
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita4IvaInclusa"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita4IvaInclusa") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        End If
                        RigheAssistenza.Rows(Riga).Cells(5).Value = ArticoliLet.Item("ScontoVendita4TEXT")
                        RigheAssistenza.Rows(Riga).Cells(6).Value = ArticoliLet.Item("Sconto1Vendita4")
                        'Aggiungo lo sconto dell'anagrafica
                        If Not ScontoTEXTAnagrafica = "" Then
                            RigheAssistenza.Rows(Riga).Cells(5).Value = PulisciStringaCampoScontoTEXT(ArticoliLet.Item("ScontoVendita4TEXT") & "+" & ScontoTEXTAnagrafica)
                            RigheAssistenza.Rows(Riga).Cells(6).Value = CalcolaValorePercentualeDaTesto(ArticoliLet.Item("ScontoVendita4TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                    ' Same steps as "Vendita 1", using the list 5 columns.
                    If ListinoInUso = "Vendita 5" Then
                        If IvaInclusa.Checked = False Then
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita5"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita5") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        Else
                            RigheAssistenza.Rows(Riga).Cells(4).Value = FormatNumber(ArticoliLet.Item("PrezzoVendita5IvaInclusa"), g_DecimaliPrezzo, , , )
                            If ArticoliLet.Item("PrezzoVendita5IvaInclusa") = 0 Then RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                        End If
                        RigheAssistenza.Rows(Riga).Cells(5).Value = ArticoliLet.Item("ScontoVendita5TEXT")
                        RigheAssistenza.Rows(Riga).Cells(6).Value = ArticoliLet.Item("Sconto1Vendita5")
                        'Aggiungo lo sconto dell'anagrafica
                        If Not ScontoTEXTAnagrafica = "" Then
                            RigheAssistenza.Rows(Riga).Cells(5).Value = PulisciStringaCampoScontoTEXT(ArticoliLet.Item("ScontoVendita5TEXT") & "+" & ScontoTEXTAnagrafica)
                            RigheAssistenza.Rows(Riga).Cells(6).Value = CalcolaValorePercentualeDaTesto(ArticoliLet.Item("ScontoVendita5TEXT") & "+" & ScontoTEXTAnagrafica)
                        End If
                    End If
                End If
                ' Blanks any price that converts to zero, whichever list set it.
                If ConvertiInNumero(RigheAssistenza.Rows(Riga).Cells(4).Value) = 0 Then
                    RigheAssistenza.Rows(Riga).Cells(4).Value = ""
                End If

                ' A zero discount value blanks both discount cells and cell 7 as well.
                If ConvertiInNumero(RigheAssistenza.Rows(Riga).Cells(6).Value) = 0 Then
                    RigheAssistenza.Rows(Riga).Cells(5).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(6).Value = ""
                    RigheAssistenza.Rows(Riga).Cells(7).Value = ""
                End If

                ' TotaleRiga reads the cells filled above, so it must run after quantity, price
                ' and discount are set. A zero total is shown blank.
                RigheAssistenza.Rows(Riga).Cells(9).Value = FormatNumber(TotaleRiga(Riga), g_DecimaliValuta, , , )
                If ConvertiInNumero(RigheAssistenza.Rows(Riga).Cells(9).FormattedValue) = 0 Then
                    RigheAssistenza.Rows(Riga).Cells(9).Value = ""
                End If
                ' Kit and non-kit rows both get 1 in this column.
                RigheAssistenza.Rows(Riga).Cells(NumColArticolo).Value = 1
                ' The warehouse cell shows "code - description" taken from the CodiceMagazzino
                ' text box, while the query filtered on g_CodiceMagazzino.
                RigheAssistenza.Rows(Riga).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)
            End If
        Else
            ' An unknown, inactive or wrong-warehouse code leaves the row untouched and returns
            ' False.
            ArticoloDaInserire = False
        End If
        ' If ExecuteReader failed, ArticoliLet is Nothing. Close then raises an error, which
        ' Resume Next skips, so the totals are still recalculated.
        ArticoliLet.Close()

        'Aggiorno i totali
        CalcolaTotali()

        'L'utente rimane nell'inserimento del codice fino a quando l'ultimo riga viene cancella manualmente
        If Tipologia = "ArticoloCompostoKit" Then
            ' After a kit, focus moves to the first column of the last row, and RimaniInCodice
            ' keeps the user in code entry.
            RigheAssistenza.CurrentCell = RigheAssistenza.Item(0, RigheAssistenza.RowCount - 1)
            RimaniInCodice = True
        End If

        ' Turns off the Resume Next handling before returning, so later errors in this method are
        ' no longer skipped.
        On Error GoTo 0

        ' The flag only reports whether the code was found; the caller cannot tell from it whether
        ' every cell was filled.
        Return ArticoloDaInserire

    End Function

#End Region

End Class
