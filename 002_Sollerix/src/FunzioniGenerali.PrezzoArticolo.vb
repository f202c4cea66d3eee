' Looks up an article or a registry record by its code on the shared ConnessioneDB connection and
' returns one value from it; a last routine closes open forms and that connection.
' TrovaPrezzoArticoloDaCodice reads one row of TabellaArticoli and picks a price column and its
' two discount columns from the list name and the VAT flag. It then either returns the plain price
' and publishes it with its discounts through the g_ globals, or returns the price passed through
' CalcolaSconto. ArticoloCheNonMovimentaMagazzino and TrovaEmailAnagrafica read a single flag or
' email by the same kind of coded lookup. Each lookup expects ConnessioneDB to be open and closes
' its reader on its normal path; after ChiudiTuttiFormAperti has closed the connection, they would
' find it closed.
Imports System.Data.OleDb
Partial Module FunzioniGenerali


    ''' <summary>
    ''' Returns the price of article CodiceTMP for list Listino ("Acquisto" or "Vendita 1" to
    ''' "Vendita 5"); any other list name, or a code with no row, returns 0. Ivato picks the
    ''' ...IvaInclusa price column instead of the plain one, while the discount columns are the same
    ''' either way. TipoDiPrezzo "Prezzo" returns the undiscounted price and also fills the g_
    ''' globals; any other value returns CalcolaSconto of price and the two discounts and leaves the
    ''' globals at their reset values.
    ''' </summary>
    Public Function TrovaPrezzoArticoloDaCodice(ByVal CodiceTMP As String, ByVal Listino As String, ByVal Ivato As Boolean, ByVal TipoDiPrezzo As String) As Double

        ' Every runtime error is skipped statement by statement, so nothing is raised to the
        ' caller and the result stays at the last value assigned before the failure, starting from
        ' the 0 set below.
        On Error Resume Next


        ' Default result for a missing article, an unknown list name, or an error before any price
        ' is assigned.
        TrovaPrezzoArticoloDaCodice = 0

        Dim MyCommand As New OleDbCommand
        Dim stringaSQL As String
        Dim DataReader As OleDbDataReader

        ' Only the group of variables for the chosen list is filled in a call; the others keep
        ' their default 0 or Nothing and are never read.
        Dim PrezzoAcquisto As Double
        Dim PrezzoVendita1 As Double
        Dim PrezzoVendita2 As Double
        Dim PrezzoVendita3 As Double
        Dim PrezzoVendita4 As Double
        Dim PrezzoVendita5 As Double


        ' First and second discount of each list, as handed unchanged to CalcolaSconto or to the
        ' g_ globals.
        Dim Sconto1Acquisto As Double
        Dim Sconto1Vendita1 As Double
        Dim Sconto1Vendita2 As Double
        Dim Sconto1Vendita3 As Double
        Dim Sconto1Vendita4 As Double
        Dim Sconto1Vendita5 As Double

        Dim Sconto2Acquisto As Double
        Dim Sconto2Vendita1 As Double
        Dim Sconto2Vendita2 As Double
        Dim Sconto2Vendita3 As Double
        Dim Sconto2Vendita4 As Double
        Dim Sconto2Vendita5 As Double

        ' Free-text discount description of each list; it reaches the caller only through
        ' g_ScontoTEXTArticoloCercato in the "Prezzo" case.
        Dim ScontoAcquistoTEXT As String
        Dim ScontoVendita1TEXT As String
        Dim ScontoVendita2TEXT As String
        Dim ScontoVendita3TEXT As String
        Dim ScontoVendita4TEXT As String
        Dim ScontoVendita5TEXT As String

        ' Reset first, so a caller that reads these globals after a miss, an unknown list or a
        ' non-"Prezzo" call sees zeros and an empty text instead of the previous article's values.
        g_PrezzoArticoloCercato = 0
        g_Sconto1ArticoloCercato = 0
        g_Sconto2ArticoloCercato = 0
        g_ScontoTEXTArticoloCercato = ""

        ' Selects every column because the branches below read different price columns by name,
        ' depending on Listino and Ivato.
        stringaSQL = "Select * FROM TabellaArticoli where Codice = ?"

        MyCommand.CommandText = stringaSQL
        ' The ? placeholder is positional in OleDb, so the parameter name is only a label; a
        ' Nothing code is sent as an empty string instead of an unset value.
        MyCommand.Parameters.AddWithValue("@Codice", If(CodiceTMP, ""))
        MyCommand.Connection = ConnessioneDB
        ' Runs on the shared connection, which the caller must already have opened.
        DataReader = MyCommand.ExecuteReader

        ' Only the first row the reader returns is read; if several rows share the code, the rest
        ' are ignored.
        If DataReader.HasRows = True Then
            'SE HO TROVATO L'ARTICOLO RICERCATO, ALLORA LEGGO I DATI ALL'INTERNO
            DataReader.Read()
            'SCELGO SE IVATO O NON IVATO -----------------------------------------------------------
            If Ivato = False Then
                'ARTICOLO NON IVATO ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                If Listino = "Acquisto" Then
                    ' Each column follows the same pattern: a database NULL becomes 0 (or "" for
                    ' the text), so a price with no value yields 0 instead of an error, e.g. a
                    ' NULL PrezzoAcquisto with "Prezzo" returns 0 and sets g_PrezzoArticoloCercato
                    ' to 0.
                    If IsDBNull(DataReader.Item("PrezzoAcquisto")) = False Then
                        PrezzoAcquisto = DataReader.Item("PrezzoAcquisto")
                    Else
                        PrezzoAcquisto = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto1Acquisto")) = False Then
                        Sconto1Acquisto = DataReader.Item("Sconto1Acquisto")
                    Else
                        Sconto1Acquisto = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Acquisto")) = False Then
                        Sconto2Acquisto = DataReader.Item("Sconto2Acquisto")
                    Else
                        Sconto2Acquisto = 0
                    End If


                    ' The text is assigned without a NULL error only because of the IsDBNull
                    ' check; a NULL here leaves the description empty.
                    If IsDBNull(DataReader.Item("ScontoAcquistoTEXT")) = False Then
                        ScontoAcquistoTEXT = DataReader.Item("ScontoAcquistoTEXT")
                    Else
                        ScontoAcquistoTEXT = ""
                    End If


                    ' Example: Listino "Acquisto", Ivato False, PrezzoAcquisto 100,
                    ' Sconto1Acquisto 10. With "Prezzo" this returns 100 and publishes 100 and 10
                    ' in the globals; with any other TipoDiPrezzo it returns whatever
                    ' CalcolaSconto(100, 10, second discount) gives.
                    Select Case TipoDiPrezzo
                        Case "Prezzo"

                            TrovaPrezzoArticoloDaCodice = PrezzoAcquisto


                            ' The globals let a caller get the discounts and their description
                            ' together with the list price from a single lookup, since the
                            ' function returns only one Double.
                            g_PrezzoArticoloCercato = PrezzoAcquisto
                            g_Sconto1ArticoloCercato = Sconto1Acquisto
                            g_Sconto2ArticoloCercato = Sconto2Acquisto
                            g_ScontoTEXTArticoloCercato = ScontoAcquistoTEXT

                        Case Else

                            ' The discounted value is computed by CalcolaSconto; the globals stay
                            ' at their reset values in this branch.
                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoAcquisto, Sconto1Acquisto, Sconto2Acquisto)

                    End Select
                End If


                ' The list blocks are independent Ifs rather than ElseIfs, but at most one can
                ' match a given Listino, so only one block assigns the result.
                If Listino = "Vendita 1" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita1")) = False Then
                        PrezzoVendita1 = DataReader.Item("PrezzoVendita1")
                    Else
                        PrezzoVendita1 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita1")) = False Then
                        Sconto1Vendita1 = DataReader.Item("Sconto1Vendita1")
                    Else
                        Sconto1Vendita1 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita1")) = False Then
                        Sconto2Vendita1 = DataReader.Item("Sconto2Vendita1")
                    Else
                        Sconto2Vendita1 = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoVendita1TEXT")) = False Then
                        ScontoVendita1TEXT = DataReader.Item("ScontoVendita1TEXT")
                    Else
                        ScontoVendita1TEXT = ""
                    End If


                    Select Case TipoDiPrezzo
                        Case "Prezzo"

                            TrovaPrezzoArticoloDaCodice = PrezzoVendita1

                            g_PrezzoArticoloCercato = PrezzoVendita1
                            g_Sconto1ArticoloCercato = Sconto1Vendita1
                            g_Sconto2ArticoloCercato = Sconto2Vendita1
                            g_ScontoTEXTArticoloCercato = ScontoVendita1TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita1, Sconto1Vendita1, Sconto2Vendita1)

                    End Select
                End If

                ' Same steps as the other lists, on the ...Vendita2 columns.
                If Listino = "Vendita 2" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita2")) = False Then
                        PrezzoVendita2 = DataReader.Item("PrezzoVendita2")
                    Else
                        PrezzoVendita2 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita2")) = False Then
                        Sconto1Vendita2 = DataReader.Item("Sconto1Vendita2")
                    Else
                        Sconto1Vendita2 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita2")) = False Then
                        Sconto2Vendita2 = DataReader.Item("Sconto2Vendita2")
                    Else
                        Sconto2Vendita2 = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoVendita2TEXT")) = False Then
                        ScontoVendita2TEXT = DataReader.Item("ScontoVendita2TEXT")
                    Else
                        ScontoVendita2TEXT = ""
                    End If

                    Select Case TipoDiPrezzo
                        Case "Prezzo"

                            TrovaPrezzoArticoloDaCodice = PrezzoVendita2

                            g_PrezzoArticoloCercato = PrezzoVendita2
                            g_Sconto1ArticoloCercato = Sconto1Vendita2
                            g_Sconto2ArticoloCercato = Sconto2Vendita2
                            g_ScontoTEXTArticoloCercato = ScontoVendita2TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita2, Sconto1Vendita2, Sconto2Vendita2)

                    End Select
                End If

                ' Same steps as the other lists, on the ...Vendita3 columns.
                If Listino = "Vendita 3" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita3")) = False Then
                        PrezzoVendita3 = DataReader.Item("PrezzoVendita3")
                    Else
                        PrezzoVendita3 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita3")) = False Then
                        Sconto1Vendita3 = DataReader.Item("Sconto1Vendita3")
                    Else
                        Sconto1Vendita3 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita3")) = False Then
                        Sconto2Vendita3 = DataReader.Item("Sconto2Vendita3")
                    Else
                        Sconto2Vendita3 = 0
                    End If


                    If IsDBNull(DataReader.Item("ScontoVendita3TEXT")) = False Then
                        ScontoVendita3TEXT = DataReader.Item("ScontoVendita3TEXT")
                    Else
                        ScontoVendita3TEXT = ""
                    End If

                    Select Case TipoDiPrezzo
                        Case "Prezzo"
                            TrovaPrezzoArticoloDaCodice = PrezzoVendita3

                            g_PrezzoArticoloCercato = PrezzoVendita3
                            g_Sconto1ArticoloCercato = Sconto1Vendita3
                            g_Sconto2ArticoloCercato = Sconto2Vendita3
                            g_ScontoTEXTArticoloCercato = ScontoVendita3TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita3, Sconto1Vendita3, Sconto2Vendita3)
                    End Select
                End If

                ' Same steps as the other lists, on the ...Vendita4 columns.
                If Listino = "Vendita 4" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita4")) = False Then
                        PrezzoVendita4 = DataReader.Item("PrezzoVendita4")
                    Else
                        PrezzoVendita4 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita4")) = False Then
                        Sconto1Vendita4 = DataReader.Item("Sconto1Vendita4")
                    Else
                        Sconto1Vendita4 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita4")) = False Then
                        Sconto2Vendita4 = DataReader.Item("Sconto2Vendita4")
                    Else
                        Sconto2Vendita4 = 0
                    End If


                    If IsDBNull(DataReader.Item("ScontoVendita4TEXT")) = False Then
                        ScontoVendita4TEXT = DataReader.Item("ScontoVendita4TEXT")
                    Else
                        ScontoVendita4TEXT = ""
                    End If

                    Select Case TipoDiPrezzo

                        Case "Prezzo"
                            TrovaPrezzoArticoloDaCodice = PrezzoVendita4

                            g_PrezzoArticoloCercato = PrezzoVendita4
                            g_Sconto1ArticoloCercato = Sconto1Vendita4
                            g_Sconto2ArticoloCercato = Sconto2Vendita4
                            g_ScontoTEXTArticoloCercato = ScontoVendita4TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita4, Sconto1Vendita4, Sconto2Vendita4)


                    End Select
                End If


                ' Same steps as the other lists, on the ...Vendita5 columns.
                If Listino = "Vendita 5" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita5")) = False Then
                        PrezzoVendita5 = DataReader.Item("PrezzoVendita5")
                    Else
                        PrezzoVendita5 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita5")) = False Then
                        Sconto1Vendita5 = DataReader.Item("Sconto1Vendita5")
                    Else
                        Sconto1Vendita5 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita5")) = False Then
                        Sconto2Vendita5 = DataReader.Item("Sconto2Vendita5")
                    Else
                        Sconto2Vendita5 = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoVendita5TEXT")) = False Then
                        ScontoVendita5TEXT = DataReader.Item("ScontoVendita5TEXT")
                    Else
                        ScontoVendita5TEXT = ""
                    End If


                    Select Case TipoDiPrezzo
                        Case "Prezzo"
                            TrovaPrezzoArticoloDaCodice = PrezzoVendita5

                            g_PrezzoArticoloCercato = PrezzoVendita5
                            g_Sconto1ArticoloCercato = Sconto1Vendita5
                            g_Sconto2ArticoloCercato = Sconto2Vendita5
                            g_ScontoTEXTArticoloCercato = ScontoVendita5TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita5, Sconto1Vendita5, Sconto2Vendita5)
                    End Select
                End If

            Else
                'ARTICOLO IVATO ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

                If Listino = "Acquisto" Then
                    ' VAT-inclusive branch: only the price column changes to its ...IvaInclusa
                    ' form, and it goes into the same local variable, so the rest of the block
                    ' matches the net branch.
                    If IsDBNull(DataReader.Item("PrezzoAcquistoIvaInclusa")) = False Then
                        PrezzoAcquisto = DataReader.Item("PrezzoAcquistoIvaInclusa")
                    Else
                        PrezzoAcquisto = 0
                    End If
                    ' The discount columns are the ones the net branch reads, so the same
                    ' discounts apply to the gross price.
                    If IsDBNull(DataReader.Item("Sconto1Acquisto")) = False Then
                        Sconto1Acquisto = DataReader.Item("Sconto1Acquisto")
                    Else
                        Sconto1Acquisto = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Acquisto")) = False Then
                        Sconto2Acquisto = DataReader.Item("Sconto2Acquisto")
                    Else
                        Sconto2Acquisto = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoAcquistoTEXT")) = False Then
                        ScontoAcquistoTEXT = DataReader.Item("ScontoAcquistoTEXT")
                    Else
                        ScontoAcquistoTEXT = ""
                    End If


                    ' Example: Listino "Acquisto", Ivato True, PrezzoAcquistoIvaInclusa 122 and
                    ' "Prezzo" returns 122 and sets g_PrezzoArticoloCercato to 122, with both
                    ' discounts read from the Acquisto discount columns.
                    Select Case TipoDiPrezzo
                        Case "Prezzo"
                            TrovaPrezzoArticoloDaCodice = PrezzoAcquisto


                            g_PrezzoArticoloCercato = PrezzoAcquisto
                            g_Sconto1ArticoloCercato = Sconto1Acquisto
                            g_Sconto2ArticoloCercato = Sconto2Acquisto
                            g_ScontoTEXTArticoloCercato = ScontoAcquistoTEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoAcquisto, Sconto1Acquisto, Sconto2Acquisto)
                    End Select
                End If

                ' Example: "Vendita 1" with Ivato True reads PrezzoVendita1IvaInclusa, with
                ' Sconto1Vendita1 and Sconto2Vendita1 as in the net branch.
                If Listino = "Vendita 1" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita1IvaInclusa")) = False Then
                        PrezzoVendita1 = DataReader.Item("PrezzoVendita1IvaInclusa")
                    Else
                        PrezzoVendita1 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita1")) = False Then
                        Sconto1Vendita1 = DataReader.Item("Sconto1Vendita1")
                    Else
                        Sconto1Vendita1 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita1")) = False Then
                        Sconto2Vendita1 = DataReader.Item("Sconto2Vendita1")
                    Else
                        Sconto2Vendita1 = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoVendita1TEXT")) = False Then
                        ScontoVendita1TEXT = DataReader.Item("ScontoVendita1TEXT")
                    Else
                        ScontoVendita1TEXT = ""
                    End If


                    Select Case TipoDiPrezzo
                        Case "Prezzo"

                            TrovaPrezzoArticoloDaCodice = PrezzoVendita1

                            g_PrezzoArticoloCercato = PrezzoVendita1
                            g_Sconto1ArticoloCercato = Sconto1Vendita1
                            g_Sconto2ArticoloCercato = Sconto2Vendita1
                            g_ScontoTEXTArticoloCercato = ScontoVendita1TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita1, Sconto1Vendita1, Sconto2Vendita1)

                    End Select
                End If

                ' Same steps on PrezzoVendita2IvaInclusa and the Vendita2 discount columns.
                If Listino = "Vendita 2" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita2IvaInclusa")) = False Then
                        PrezzoVendita2 = DataReader.Item("PrezzoVendita2IvaInclusa")
                    Else
                        PrezzoVendita2 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita2")) = False Then
                        Sconto1Vendita2 = DataReader.Item("Sconto1Vendita2")
                    Else
                        Sconto1Vendita2 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita2")) = False Then
                        Sconto2Vendita2 = DataReader.Item("Sconto2Vendita2")
                    Else
                        Sconto2Vendita2 = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoVendita2TEXT")) = False Then
                        ScontoVendita2TEXT = DataReader.Item("ScontoVendita2TEXT")
                    Else
                        ScontoVendita2TEXT = ""
                    End If


                    Select Case TipoDiPrezzo
                        Case "Prezzo"

                            TrovaPrezzoArticoloDaCodice = PrezzoVendita2

                            g_PrezzoArticoloCercato = PrezzoVendita2
                            g_Sconto1ArticoloCercato = Sconto1Vendita2
                            g_Sconto2ArticoloCercato = Sconto2Vendita2
                            g_ScontoTEXTArticoloCercato = ScontoVendita2TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita2, Sconto1Vendita2, Sconto2Vendita2)

                    End Select
                End If

                ' Same steps on PrezzoVendita3IvaInclusa and the Vendita3 discount columns.
                If Listino = "Vendita 3" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita3IvaInclusa")) = False Then
                        PrezzoVendita3 = DataReader.Item("PrezzoVendita3IvaInclusa")
                    Else
                        PrezzoVendita3 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita3")) = False Then
                        Sconto1Vendita3 = DataReader.Item("Sconto1Vendita3")
                    Else
                        Sconto1Vendita3 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita3")) = False Then
                        Sconto2Vendita3 = DataReader.Item("Sconto2Vendita3")
                    Else
                        Sconto2Vendita3 = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoVendita3TEXT")) = False Then
                        ScontoVendita3TEXT = DataReader.Item("ScontoVendita3TEXT")
                    Else
                        ScontoVendita3TEXT = ""
                    End If

                    Select Case TipoDiPrezzo
                        Case "Prezzo"
                            TrovaPrezzoArticoloDaCodice = PrezzoVendita3

                            g_PrezzoArticoloCercato = PrezzoVendita3
                            g_Sconto1ArticoloCercato = Sconto1Vendita3
                            g_Sconto2ArticoloCercato = Sconto2Vendita3
                            g_ScontoTEXTArticoloCercato = ScontoVendita3TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita3, Sconto1Vendita3, Sconto2Vendita3)
                    End Select
                End If

                ' Same steps on PrezzoVendita4IvaInclusa and the Vendita4 discount columns.
                If Listino = "Vendita 4" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita4IvaInclusa")) = False Then
                        PrezzoVendita4 = DataReader.Item("PrezzoVendita4IvaInclusa")
                    Else
                        PrezzoVendita4 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita4")) = False Then
                        Sconto1Vendita4 = DataReader.Item("Sconto1Vendita4")
                    Else
                        Sconto1Vendita4 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita4")) = False Then
                        Sconto2Vendita4 = DataReader.Item("Sconto2Vendita4")
                    Else
                        Sconto2Vendita4 = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoVendita4TEXT")) = False Then
                        ScontoVendita4TEXT = DataReader.Item("ScontoVendita4TEXT")
                    Else
                        ScontoVendita4TEXT = ""
                    End If


                    Select Case TipoDiPrezzo
                        Case "Prezzo"
                            TrovaPrezzoArticoloDaCodice = PrezzoVendita4

                            g_PrezzoArticoloCercato = PrezzoVendita4
                            g_Sconto1ArticoloCercato = Sconto1Vendita4
                            g_Sconto2ArticoloCercato = Sconto2Vendita4
                            g_ScontoTEXTArticoloCercato = ScontoVendita4TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita4, Sconto1Vendita4, Sconto2Vendita4)
                    End Select
                End If


                ' Same steps on PrezzoVendita5IvaInclusa and the Vendita5 discount columns.
                If Listino = "Vendita 5" Then
                    If IsDBNull(DataReader.Item("PrezzoVendita5IvaInclusa")) = False Then
                        PrezzoVendita5 = DataReader.Item("PrezzoVendita5IvaInclusa")
                    Else
                        PrezzoVendita5 = 0
                    End If
                    If IsDBNull(DataReader.Item("Sconto1Vendita5")) = False Then
                        Sconto1Vendita5 = DataReader.Item("Sconto1Vendita5")
                    Else
                        Sconto1Vendita5 = 0
                    End If

                    If IsDBNull(DataReader.Item("Sconto2Vendita5")) = False Then
                        Sconto2Vendita5 = DataReader.Item("Sconto2Vendita5")
                    Else
                        Sconto2Vendita5 = 0
                    End If

                    If IsDBNull(DataReader.Item("ScontoVendita5TEXT")) = False Then
                        ScontoVendita5TEXT = DataReader.Item("ScontoVendita5TEXT")
                    Else
                        ScontoVendita5TEXT = ""
                    End If


                    Select Case TipoDiPrezzo
                        Case "Prezzo"
                            TrovaPrezzoArticoloDaCodice = PrezzoVendita5

                            g_PrezzoArticoloCercato = PrezzoVendita5
                            g_Sconto1ArticoloCercato = Sconto1Vendita5
                            g_Sconto2ArticoloCercato = Sconto2Vendita5
                            g_ScontoTEXTArticoloCercato = ScontoVendita5TEXT

                        Case Else

                            TrovaPrezzoArticoloDaCodice = CalcolaSconto(PrezzoVendita5, Sconto1Vendita5, Sconto2Vendita5)
                    End Select
                End If

            End If
            'SCELGO SE IVATO O NON IVATO -----------------------------------------------------------

        End If

        ' Reached even after an error because of Resume Next; closing the reader frees the shared
        ' connection for the next command.
        DataReader.Close()

        ' Restores normal error handling for the remaining statements of the function.
        On Error GoTo 0

        Exit Function

    End Function

    ''' <summary>
    ''' Returns True only when the article exists, its NonMovimentaMagazzino field is not NULL and
    ''' it equals 1; a missing article, a NULL or any other value gives False. Unlike the price
    ''' lookup, errors here reach the caller.
    ''' </summary>
    Public Function ArticoloCheNonMovimentaMagazzino(ByVal CodiceTMP As String) As Boolean

        ArticoloCheNonMovimentaMagazzino = False

        Dim MyCommand As New OleDbCommand
        Dim stringaSQL As String
        Dim DataReader As OleDbDataReader

        ' Reads just the one flag column for the given code.
        stringaSQL = "Select NonMovimentaMagazzino FROM TabellaArticoli where Codice = ?"

        MyCommand.CommandText = stringaSQL
        ' Positional parameter as in the price lookup; a Nothing code is sent as an empty string.
        MyCommand.Parameters.AddWithValue("@Codice", If(CodiceTMP, ""))
        MyCommand.Connection = ConnessioneDB
        DataReader = MyCommand.ExecuteReader

        ' As in the price lookup, only the first matching row is considered.
        If DataReader.HasRows = True Then
            'SE HO TROVATO L'ARTICOLO RICERCATO, ALLORA LEGGO I DATI ALL'INTERNO
            DataReader.Read()

            ' The NULL check comes first because comparing a DBNull with 1 would raise an error
            ' instead of returning False.
            If IsDBNull(DataReader.Item("NonMovimentaMagazzino")) = False Then
                If DataReader.Item("NonMovimentaMagazzino") = 1 Then
                    ArticoloCheNonMovimentaMagazzino = True
                End If
            End If

        End If

        ' On this path the reader is closed before returning; an exception thrown earlier would
        ' skip this line.
        DataReader.Close()

        Exit Function


    End Function


    ''' <summary>
    ''' Returns the email of record CodiceTMP in TabellaAnagrafiche that is flagged as default, or
    ''' "" when the record is missing or neither flag equals 1.
    ''' </summary>
    Public Function TrovaEmailAnagrafica(ByVal CodiceTMP As String) As String

        TrovaEmailAnagrafica = ""

        Dim MyCommand As New OleDbCommand
        Dim stringaSQL As String
        Dim DataReader As OleDbDataReader


        ' Both email slots are read together with their default flags so that the choice between
        ' them is made in one pass.
        stringaSQL = "Select PredefinitoEmail1, Email1, PredefinitoEmail2, Email2 FROM TabellaAnagrafiche where Codice = ?"

        MyCommand.CommandText = stringaSQL
        MyCommand.Parameters.AddWithValue("@Codice", If(CodiceTMP, ""))
        MyCommand.Connection = ConnessioneDB
        DataReader = MyCommand.ExecuteReader
        ' The reader is opened before the Try, so the Finally only guards the reading steps;
        ' errors still propagate to the caller after the reader is closed.
        Try

        If DataReader.HasRows = True Then
            DataReader.Read()

            ' AndAlso stops before the comparison when the flag is NULL, which would otherwise
            ' raise an error; a NULL Email1 gives "" through ToString.
            If IsDBNull(DataReader.Item("PredefinitoEmail1")) = False AndAlso DataReader.Item("PredefinitoEmail1") = 1 Then
                TrovaEmailAnagrafica = DataReader.Item("Email1").ToString()
            End If
            ' Checked after Email1, so when both flags equal 1 the second address replaces the
            ' first and is the one returned.
            If IsDBNull(DataReader.Item("PredefinitoEmail2")) = False AndAlso DataReader.Item("PredefinitoEmail2") = 1 Then
                TrovaEmailAnagrafica = DataReader.Item("Email2").ToString()
            End If

        End If

        Finally
        ' Runs whether the reading steps succeed or throw, so the shared connection does not keep
        ' an open reader.
        DataReader.Close()
        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' Closes every open form except the one named FormDaNonChiudere and F_PrimoAvvio, by comparing
    ''' each form's Name. Unless the kept form is F_PrimoAvvio itself, it then closes F_PrimoAvvio
    ''' and the shared database connection.
    ''' </summary>
    Public Sub ChiudiTuttiFormAperti(ByVal FormDaNonChiudere As String)

        ' Any error while closing forms or the connection is skipped and not raised to the caller.
        On Error Resume Next

        ' Starts as True so the loop below runs at least once.
        Dim Trovato As Boolean = True

        ' Each pass rescans the open forms; a further pass happens only when the last assignment
        ' to Trovato in the pass left it True.
        Do Until Trovato = False

            Trovato = False

            ' Forms are held as Object, so Name, Close and IsDisposed are resolved at run time.
            For Each Form As Object In Application.OpenForms
                ' F_PrimoAvvio is always spared here; it is handled separately below.
                If Form.Name <> FormDaNonChiudere And Form.Name <> "F_PrimoAvvio" Then
                    Form.Close()
                    ' A form that is disposed right after Close marks the pass as having removed
                    ' something, which asks for another pass.
                    If Form.IsDisposed Then Trovato = True
                Else
                    ' Meeting a spared form sets the flag back to False, so which forms come after
                    ' it in the collection decides whether another pass runs.
                    Trovato = False
                End If
            Next
        Loop


        ' When F_PrimoAvvio is the form to keep, both it and the connection stay open.
        If FormDaNonChiudere <> "F_PrimoAvvio" Then
            F_PrimoAvvio.Close()

            ' The state check avoids closing a connection that is not open; after this the lookups
            ' above need the connection opened again before use.
            If ConnessioneDB.State() = ConnectionState.Open Then
                ConnessioneDB.Close()
            End If
        End If
        ' Restores normal error handling before the routine returns.
        On Error GoTo 0

    End Sub



End Module
