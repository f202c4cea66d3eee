' Turns document rows whose item code is not yet on file into new records in TabellaArticoli, so
' that items typed freely into a document become catalogue articles. A first pass over the Righe
' grid only decides whether any qualifying row has an unknown code. Only then does a second pass
' read the price list in use for this document type and, for each row still missing from the
' archive, build and run one INSERT. That insert puts the row's price, discount, default flags and
' discount text into the columns of that list. After each insert the row's NumColArticolo cell is
' set to 1, which the first pass uses to skip handled rows, and the new article is linked to the
' warehouses listed in VMagazzini up to the first empty entry. All SQL is assembled as text in the
' shared g_Comando and run on the shared ConnessioneDB connection, so the column list and the
' value list must be edited together.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both passes walk grid rows 0 to RowCount - 2, leaving out the grid's last row; with a grid
    ''' holding only that row, or none, the loops run zero times and nothing is written.
    ''' </summary>
    Public Sub CreaAnagraficheArticoli()
        ' One command object serves the article insert and every warehouse insert, and gets its
        ' text and connection again before each execution.
        Dim cmd As New OleDb.OleDbCommand

        Dim Codice As String
        Dim ArrCodice(100) As String
        Dim CodiceIva As String
        Dim ArrCodiceIva(100) As String
        ' Becomes True only when some qualifying row has a code that EsistenzaCodice does not find
        ' as an Articolo, and it alone decides whether the second pass runs.
        Dim EsistenzaArticoliDaAggiungere As Boolean = False

        Dim linea As Integer
        Dim riga As Integer


        'Dichiarazioni varibili modifica
        Dim PrezzoUnitarioIvaInclusa As Double
        Dim PrezzoTotaleIvaInclusa As Double
        Dim Quantita As Double
        Dim ScontoNoiPrimaRiga As Double
        Dim ScontoTEXT As String = ""
        Dim PrezzoTotaleIvaEsclusa As Double
        Dim valoreIva As Double
        ' Expected to hold "Acquisto" or "Vendita 1" to "Vendita 5"; every slot choice below
        ' compares against these exact strings.
        Dim TipoListino As String


        'Verifica la presenza di tutti gli Articoli da aggiungere prima dell'aggiunta
        For riga = 0 To Righe.RowCount - 2
            ' A row qualifies when it has a code, a description and a nonzero value in column 3,
            ' and its NumColArticolo cell is not 1, the mark written after a successful insert
            ' further down.
            If Righe.Rows(riga).Cells(0).FormattedValue <> "" And Righe.Rows(riga).Cells(1).FormattedValue <> "" And ConvertiInNumero(Righe.Rows(riga).Cells(3).FormattedValue) <> 0 And Righe.Rows(riga).Cells(NumColArticolo).Value <> 1 Then
                ' The flag is overwritten on every qualifying row, so the Exit For on the first
                ' missing code is what keeps it True; without it a later row whose code exists
                ' would set it back to False.
                EsistenzaArticoliDaAggiungere = Not (EsistenzaCodice(ConvertiInStringa(Righe.Rows(riga).Cells(0).FormattedValue), "Articolo"))
                If EsistenzaArticoliDaAggiungere = True Then Exit For
            End If
        Next

        If EsistenzaArticoliDaAggiungere = True Then
            ' The list in use is stored per document type, under a key made of a fixed prefix
            ' followed by the text of CodiceDocumento.
            TipoListino = LeggiVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text)

            For riga = 0 To Righe.RowCount - 2
                ' Every cell is read before the row is tested, so empty rows are converted too;
                ' the values only matter inside the insert branch. Codice comes from the cell's
                ' Value, while the article itself is written from FormattedValue of the same cell,
                ' and it is Codice that the warehouse links use.
                Codice = ConvertiInStringa(Righe.Rows(riga).Cells(0).Value)
                PrezzoTotaleIvaInclusa = ConvertiInNumero(Righe.Rows(riga).Cells(3).Value)
                ' Column 4 is the unit price written into the price columns; whether it is treated
                ' as net or gross depends on the IvaInclusa checkbox, not on the variable name.
                PrezzoUnitarioIvaInclusa = ConvertiInNumero(Righe.Rows(riga).Cells(4).Value)
                ' The discount text from column 6 is cleaned by PulisciStringaCampoScontoTEXT and
                ' is only stored when the list in use is a sales list.
                ScontoTEXT = PulisciStringaCampoScontoTEXT(Righe.Rows(riga).Cells(6).FormattedValue)
                ' Column 7 holds the numeric discount that goes into the Sconto1 column of the
                ' list in use.
                ScontoNoiPrimaRiga = ConvertiInNumero(Righe.Rows(riga).Cells(7).Value)
                Quantita = ConvertiInNumero(Righe.Rows(riga).Cells(8).Value)
                PrezzoTotaleIvaEsclusa = ConvertiInNumero(Righe.Rows(riga).Cells(NumColPrezzoTotale).Value)
                CodiceIva = ConvertiInStringa(Righe.Rows(riga).Cells(9).Value)
                ' The rate found for the row's VAT code is stored in ValoreIva and is also the
                ' rate that SottraiIva and AggiungiIva use below to move between net and gross
                ' prices.
                valoreIva = TrovaValoreCodiceIva(CodiceIva)

                ' Same filter as the first pass without the NumColArticolo check; the existence
                ' test on the next line is what stops rows already in the archive from being
                ' inserted again.
                If Righe.Rows(riga).Cells(0).FormattedValue <> "" And Righe.Rows(riga).Cells(1).FormattedValue <> "" And PrezzoTotaleIvaInclusa <> 0 Then
                    If EsistenzaCodice(ConvertiInStringa(Righe.Rows(riga).Cells(0).FormattedValue), "Articolo") = False Then
                        ' The statement names 62 columns and the VALUES part is positional, so
                        ' every block below must append exactly the number of values its columns
                        ' need, in the same order. The six-value price groups are only appended
                        ' when TipoListino matches one of the six handled strings.
                        g_Comando = "INSERT INTO TabellaArticoli (Codice, Descrizione, UM, CodiceIva"
                        g_Comando = g_Comando & ", ValoreIva, " & "[Note], PrezzoAcquisto, "
                        g_Comando = g_Comando & "PrezzoVendita1, "
                        g_Comando = g_Comando & "PrezzoVendita2, "
                        g_Comando = g_Comando & "PrezzoVendita3, "
                        g_Comando = g_Comando & "PrezzoVendita4, "
                        g_Comando = g_Comando & "PrezzoVendita5, "
                        g_Comando = g_Comando & "Campo1, Campo2, Campo3, Campo4, "
                        g_Comando = g_Comando & "RicaricoVendita1, "
                        g_Comando = g_Comando & "RicaricoVendita2, "
                        g_Comando = g_Comando & "RicaricoVendita3, "
                        g_Comando = g_Comando & "RicaricoVendita4, "
                        g_Comando = g_Comando & "RicaricoVendita5, "
                        g_Comando = g_Comando & "Sconto1Acquisto, Sconto2Acquisto, "
                        g_Comando = g_Comando & "Sconto1Vendita1, Sconto1Vendita2, Sconto1Vendita3, Sconto1Vendita4, Sconto1Vendita5, "
                        g_Comando = g_Comando & "Sconto2Vendita1, Sconto2Vendita2, Sconto2Vendita3, Sconto2Vendita4, Sconto2Vendita5, "
                        g_Comando = g_Comando & "ArticoloAttivo, NonMovimentaMagazzino, "
                        g_Comando = g_Comando & "PrezzoAcquistoIvaInclusa, PrezzoVendita1IvaInclusa, PrezzoVendita2IvaInclusa, PrezzoVendita3IvaInclusa, PrezzoVendita4IvaInclusa, PrezzoVendita5IvaInclusa, "
                        g_Comando = g_Comando & "Tipologia, PredefinitoAcquisto, PredefinitoAcquistoIvato, PredefinitoVendita1, PredefinitoVendita1Ivato, PredefinitoVendita2, PredefinitoVendita2Ivato, PredefinitoVendita3, PredefinitoVendita3Ivato, PredefinitoVendita4, PredefinitoVendita4Ivato, PredefinitoVendita5, PredefinitoVendita5Ivato, "
                        g_Comando = g_Comando & "Descrizione255, "
                        g_Comando = g_Comando & "AggiornaSoloPrezzoFornitore, InTuttiIMagazzini, ScontoVendita1TEXT, ScontoVendita2TEXT, ScontoVendita3TEXT, ScontoVendita4TEXT, ScontoVendita5TEXT)"
                        g_Comando = g_Comando & "VALUES ("

                        ' Single quotes are doubled so each text stays a single SQL string
                        ' literal; every text value below is escaped the same way.
                        g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Righe.Rows(riga).Cells(0).FormattedValue), "'", "''") & "',"
                        g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Righe.Rows(riga).Cells(1).FormattedValue), "'", "''") & "',"
                        g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Righe.Rows(riga).Cells(2).FormattedValue), "'", "''") & "',"
                        g_Comando = g_Comando & "'" & Replace(CodiceIva, "'", "''") & "',"
                        ' Str uses a period as decimal separator whatever the regional settings
                        ' and reserves a leading space for the sign, so Str(12.5) gives " 12.5",
                        ' which SQL reads as a plain number.
                        g_Comando = g_Comando & "" & Str(valoreIva) & ","
                        ' Note is always stored empty.
                        g_Comando = g_Comando & "'',"
                        ' Exactly one of these six blocks runs and appends six values for
                        ' PrezzoAcquisto and PrezzoVendita1 to 5, with the net unit price at the
                        ' list's own position and null elsewhere; for "Vendita 3" the slots read
                        ' null, null, null, price, null, null. With IvaInclusa checked the grid
                        ' price is taken as gross and SottraiIva removes valoreIva from it.
                        If TipoListino = "Acquisto" Then
                            If IvaInclusa.Checked = False Then
                                g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                            Else
                                g_Comando = g_Comando & "" & Str(SottraiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                            End If

                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If
                        If TipoListino = "Vendita 1" Then
                            g_Comando = g_Comando & "null, "
                            If IvaInclusa.Checked = False Then
                                g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                            Else
                                g_Comando = g_Comando & "" & Str(SottraiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                            End If
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If

                        If TipoListino = "Vendita 2" Then
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            If IvaInclusa.Checked = False Then
                                g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                            Else
                                g_Comando = g_Comando & "" & Str(SottraiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                            End If
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If

                        If TipoListino = "Vendita 3" Then
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            If IvaInclusa.Checked = False Then
                                g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                            Else
                                g_Comando = g_Comando & "" & Str(SottraiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                            End If
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If

                        If TipoListino = "Vendita 4" Then
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            If IvaInclusa.Checked = False Then
                                g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                            Else
                                g_Comando = g_Comando & "" & Str(SottraiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                            End If
                            g_Comando = g_Comando & "null, "

                        End If

                        ' Vendita 5 takes the last of the six slots, so no null follows, and its
                        ' value still ends with the comma that separates it from Campo1.
                        If TipoListino = "Vendita 5" Then
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            If IvaInclusa.Checked = False Then
                                g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                            Else
                                g_Comando = g_Comando & "" & Str(SottraiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                            End If
                        End If

                        ' Campo1 to Campo4 are always empty strings for a new article.
                        g_Comando = g_Comando & "'',"
                        g_Comando = g_Comando & "'',"
                        g_Comando = g_Comando & "'',"
                        g_Comando = g_Comando & "'',"
                        ' RicaricoVendita1 to 5 are always zero.
                        g_Comando = g_Comando & "0,"
                        g_Comando = g_Comando & "0,"
                        g_Comando = g_Comando & "0,"
                        g_Comando = g_Comando & "0,"
                        g_Comando = g_Comando & "0,"

                        ' Sconto1Acquisto takes the column 7 discount only for the Acquisto list;
                        ' Sconto2Acquisto is null in every case.
                        If TipoListino = "Acquisto" Then
                            g_Comando = g_Comando & "" & Str(ScontoNoiPrimaRiga) & ", "
                            g_Comando = g_Comando & "null, "
                        Else
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If
                        ' Each of the five Sconto1VenditaN columns gets the discount only when it
                        ' matches the list in use, so at most one of them is non-null, and with
                        ' Acquisto all five are null.
                        If TipoListino = "Vendita 1" Then
                            g_Comando = g_Comando & "" & Str(ScontoNoiPrimaRiga) & ", "
                        Else
                            g_Comando = g_Comando & "null, "
                        End If

                        If TipoListino = "Vendita 2" Then
                            g_Comando = g_Comando & "" & Str(ScontoNoiPrimaRiga) & ", "
                        Else
                            g_Comando = g_Comando & "null, "
                        End If

                        If TipoListino = "Vendita 3" Then
                            g_Comando = g_Comando & "" & Str(ScontoNoiPrimaRiga) & ", "
                        Else
                            g_Comando = g_Comando & "null, "
                        End If
                        If TipoListino = "Vendita 4" Then
                            g_Comando = g_Comando & "" & Str(ScontoNoiPrimaRiga) & ", "
                        Else
                            g_Comando = g_Comando & "null, "
                        End If
                        If TipoListino = "Vendita 5" Then
                            g_Comando = g_Comando & "" & Str(ScontoNoiPrimaRiga) & ", "
                        Else
                            g_Comando = g_Comando & "null, "
                        End If
                        ' Sconto2Vendita1 to 5 are always null.
                        g_Comando = g_Comando & "null, "
                        g_Comando = g_Comando & "null, "
                        g_Comando = g_Comando & "null, "
                        g_Comando = g_Comando & "null, "
                        g_Comando = g_Comando & "null, "
                        ' ArticoloAttivo is 1 and NonMovimentaMagazzino is 0.
                        g_Comando = g_Comando & "1, "
                        g_Comando = g_Comando & "0, "

                        ' These six blocks fill the IvaInclusa price columns the same way as the
                        ' net ones above: AggiungiIva applied to the grid price when IvaInclusa is
                        ' unchecked, or the grid price itself when it is checked. A zero unit
                        ' price gives null here, while the matching net column receives Str(0).
                        If TipoListino = "Acquisto" Then
                            If PrezzoUnitarioIvaInclusa <> 0 Then
                                If IvaInclusa.Checked = False Then
                                    g_Comando = g_Comando & "" & Str(AggiungiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                                Else
                                    g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                                End If
                            Else
                                g_Comando = g_Comando & "null, "
                            End If
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If
                        If TipoListino = "Vendita 1" Then
                            g_Comando = g_Comando & "null, "
                            If PrezzoUnitarioIvaInclusa <> 0 Then
                                If IvaInclusa.Checked = False Then
                                    g_Comando = g_Comando & "" & Str(AggiungiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                                Else
                                    g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                                End If
                            Else
                                g_Comando = g_Comando & "null, "
                            End If
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If

                        If TipoListino = "Vendita 2" Then
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            If PrezzoUnitarioIvaInclusa <> 0 Then
                                If IvaInclusa.Checked = False Then
                                    g_Comando = g_Comando & "" & Str(AggiungiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                                Else
                                    g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                                End If
                            Else
                                g_Comando = g_Comando & "null, "
                            End If
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If

                        If TipoListino = "Vendita 3" Then
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            If PrezzoUnitarioIvaInclusa <> 0 Then
                                If IvaInclusa.Checked = False Then
                                    g_Comando = g_Comando & "" & Str(AggiungiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                                Else
                                    g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                                End If
                            Else
                                g_Comando = g_Comando & "null, "
                            End If
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                        End If

                        If TipoListino = "Vendita 4" Then
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            If PrezzoUnitarioIvaInclusa <> 0 Then
                                If IvaInclusa.Checked = False Then
                                    g_Comando = g_Comando & "" & Str(AggiungiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                                Else
                                    g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                                End If
                            Else
                                g_Comando = g_Comando & "null, "
                            End If
                            g_Comando = g_Comando & "null, "

                        End If

                        If TipoListino = "Vendita 5" Then
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            g_Comando = g_Comando & "null, "
                            If PrezzoUnitarioIvaInclusa <> 0 Then
                                If IvaInclusa.Checked = False Then
                                    g_Comando = g_Comando & "" & Str(AggiungiIva(PrezzoUnitarioIvaInclusa, valoreIva)) & ", "
                                Else
                                    g_Comando = g_Comando & "" & Str(PrezzoUnitarioIvaInclusa) & ", "
                                End If
                            Else
                                g_Comando = g_Comando & "null, "
                            End If
                        End If

                        ' Tipologia is always 'Articolo'.
                        g_Comando = g_Comando & "'Articolo',"

                        ' Twelve Predefinito flags follow, two per list in the column order. The
                        ' pair of the list in use is 1, 0 when IvaInclusa is unchecked, so the net
                        ' price is the default, and 0, 1 when it is checked. Every other list
                        ' copies the global g_Predefinito flags through ConvertiTrueFalse. With
                        ' IvaInclusa checked and "Vendita 2", PredefinitoVendita2 gets 0,
                        ' PredefinitoVendita2Ivato gets 1 and the other ten come from the globals.
                        If IvaInclusa.Checked = False Then
                            If TipoListino = "Acquisto" Then
                                g_Comando = g_Comando & "1, "
                                g_Comando = g_Comando & "0, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoAcquisto) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoAcquistoIvato) & ", "
                            End If
                            If TipoListino = "Vendita 1" Then
                                g_Comando = g_Comando & "1, "
                                g_Comando = g_Comando & "0, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita1) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita1Ivato) & ", "
                            End If
                            If TipoListino = "Vendita 2" Then
                                g_Comando = g_Comando & "1, "
                                g_Comando = g_Comando & "0, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita2) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita2Ivato) & ", "
                            End If
                            If TipoListino = "Vendita 3" Then
                                g_Comando = g_Comando & "1, "
                                g_Comando = g_Comando & "0, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita3) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita3Ivato) & ", "
                            End If
                            If TipoListino = "Vendita 4" Then
                                g_Comando = g_Comando & "1, "
                                g_Comando = g_Comando & "0, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita4) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita4Ivato) & ", "
                            End If
                            If TipoListino = "Vendita 5" Then
                                g_Comando = g_Comando & "1, "
                                g_Comando = g_Comando & "0, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita5) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita5Ivato) & ", "
                            End If
                        Else
                            ' Same order as the branch above, with the pair of the list in use set
                            ' to 0, 1 so the gross price is the default.
                            If TipoListino = "Acquisto" Then
                                g_Comando = g_Comando & "0, "
                                g_Comando = g_Comando & "1, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoAcquisto) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoAcquistoIvato) & ", "
                            End If
                            If TipoListino = "Vendita 1" Then
                                g_Comando = g_Comando & "0, "
                                g_Comando = g_Comando & "1, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita1) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita1Ivato) & ", "
                            End If
                            If TipoListino = "Vendita 2" Then
                                g_Comando = g_Comando & "0, "
                                g_Comando = g_Comando & "1, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita2) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita2Ivato) & ", "
                            End If
                            If TipoListino = "Vendita 3" Then
                                g_Comando = g_Comando & "0, "
                                g_Comando = g_Comando & "1, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita3) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita3Ivato) & ", "
                            End If
                            If TipoListino = "Vendita 4" Then
                                g_Comando = g_Comando & "0, "
                                g_Comando = g_Comando & "1, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita4) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita4Ivato) & ", "
                            End If
                            If TipoListino = "Vendita 5" Then
                                g_Comando = g_Comando & "0, "
                                g_Comando = g_Comando & "1, "
                            Else
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita5) & ", "
                                g_Comando = g_Comando & "" & ConvertiTrueFalse(g_PredefinitoVendita5Ivato) & ", "
                            End If
                        End If
                        ' Descrizione255 receives the description cut to its first 255 characters
                        ' by Mid; the cut happens before quotes are doubled, so the literal may be
                        ' longer but the stored text is not.
                        g_Comando = g_Comando & "'" & Replace(Mid(ConvertiInStringa(Righe.Rows(riga).Cells(1).FormattedValue), 1, 255), "'", "''") & "',"
                        ' AggiornaSoloPrezzoFornitore and InTuttiIMagazzini are both set to 1.
                        g_Comando = g_Comando & "1, "
                        g_Comando = g_Comando & "1, "

                        ' The cleaned discount text goes only into the ScontoVenditaNTEXT column
                        ' of the sales list in use; there is no such column for Acquisto, so with
                        ' that list all five are empty strings.
                        If TipoListino = "Vendita 1" Then
                            g_Comando = g_Comando & "'" & Replace(ScontoTEXT, "'", "''") & "', "
                        Else
                            g_Comando = g_Comando & "'', "
                        End If
                        If TipoListino = "Vendita 2" Then
                            g_Comando = g_Comando & "'" & Replace(ScontoTEXT, "'", "''") & "', "
                        Else
                            g_Comando = g_Comando & "'', "
                        End If
                        If TipoListino = "Vendita 3" Then
                            g_Comando = g_Comando & "'" & Replace(ScontoTEXT, "'", "''") & "', "
                        Else
                            g_Comando = g_Comando & "'', "
                        End If
                        If TipoListino = "Vendita 4" Then
                            g_Comando = g_Comando & "'" & Replace(ScontoTEXT, "'", "''") & "', "
                        Else
                            g_Comando = g_Comando & "'', "
                        End If
                        If TipoListino = "Vendita 5" Then
                            ' Last value of the list, so no comma follows it.
                            g_Comando = g_Comando & "'" & Replace(ScontoTEXT, "'", "''") & "' "
                        Else
                            g_Comando = g_Comando & "'' "
                        End If

                        ' The closing parenthesis completes the VALUES list opened after the
                        ' column list.
                        g_Comando = g_Comando & ")"

                        cmd.CommandText = g_Comando
                        cmd.Connection = ConnessioneDB
                        ' If ExecuteNonQuery throws, the method exits before the row is marked and
                        ' before any warehouse link is written for it.
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()

                        ' Marks the row as handled; the first pass leaves out rows carrying this
                        ' 1, so they do not trigger the second pass again.
                        Righe.Rows(riga).Cells(NumColArticolo).Value = 1

                        'AGGIUNGO ANCHE IL DISPONIBILE NUMERICO
                        For linea = 1 To 99
                            ' VMagazzini is read from row 1 upward, with column 1 as the warehouse
                            ' code; the first empty code ends the scan, so warehouses listed after
                            ' a gap get no link, and row 0 is never read.
                            If VMagazzini(linea, 1) <> "" Then
                                g_Comando = "INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Attivo) "
                                g_Comando = g_Comando & "VALUES ("
                                ' The link uses Codice, taken from the cell's Value, as the
                                ' article code.
                                g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(Codice), "'", "''") & "', "
                                g_Comando = g_Comando & "'" & Replace(ConvertiInStringa(VMagazzini(linea, 1)), "'", "''") & "', "
                                ' Every link is created active.
                                g_Comando = g_Comando & "1 "
                                g_Comando = g_Comando & ")"

                                cmd.CommandText = g_Comando
                                cmd.Connection = ConnessioneDB
                                cmd.ExecuteNonQuery()
                                ' Each warehouse link is executed on its own as soon as its text
                                ' is built, reusing the same command object.
                                cmd.Dispose()
                            Else
                                Exit For
                            End If
                        Next linea
                    End If

                End If
            Next
        End If

    End Sub

End Class
