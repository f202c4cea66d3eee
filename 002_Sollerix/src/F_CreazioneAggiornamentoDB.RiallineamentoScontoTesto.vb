' Converts the old pair of numeric discount columns into one discount text plus one combined
' numeric discount. It covers customers, articles, document rows, inventory rows, supplier
' articles and service-sheet rows, and a stored variable that it sets at the end makes it run only
' once. For each table a reader selects the rows whose text column is still null and that carry a
' nonzero discount. Each such row gets a text such as "10+5" built from both values; the first
' numeric column receives the CalcolaSommaSconti result, or Null when that is not positive, and
' the second column is set to Null. With a local archive every UPDATE runs immediately; with the
' cloud archive a phase's UPDATEs are joined with semicolons, passed through TraduciQueryPerSQL
' and sent as one batch after the reader loop.
Imports System.Data.OleDb
Imports System.Math

Partial Public Class F_CreazioneAggiornamentoDB
    Inherits System.Windows.Forms.Form

#Region "Riallineamento ScontoTEXT"

    ''' <summary>
    ''' The order of phases matters. Zero discounts in two row tables become Null first, so the
    ''' later "&lt;&gt; 0" filters skip those columns, because a comparison with Null is never true
    ''' in SQL. In the row tables, two set-based UPDATEs then fill the text for the simple cases
    ''' before the per-row loop handles the rest. Every phase reuses the shared g_Comando string,
    ''' ConnessioneDB and the two command objects, and each phase closes its reader before the next
    ''' SELECT.
    ''' </summary>
    Sub RiallineaScontoTEXT()

        ' GG_Comando0 only runs the SELECT that feeds each reader loop, while GG_Comando1 runs
        ' every UPDATE, single or batched. This keeps the reader's command unchanged while its
        ' rows are still being read.
        Dim GG_Comando0, GG_Comando1 As New OleDbCommand
        ' Collects the cloud-mode UPDATEs of one phase, each ending in a semicolon. It is emptied
        ' at the start of each phase and after its batch runs, so statements never spill into
        ' another table's batch.
        Dim TEXT_Comando As String
        Dim Sconto_DataReader As OleDbDataReader

        ' Per-row working values: the discount text, and the two discounts as Double with a DBNull
        ' column counted as 0, so CalcolaSommaSconti always receives numbers.
        Dim ScontoTEXT As String
        Dim Sconto1, Sconto2 As Double

        'Se la variabile segnala che l'aggiornamento è già stato effettuato esce
        If LeggiVarString("Funzione_RiallineaScontoTEXT") = "Eseguita" Then Exit Sub

        TEXT_Comando = ""
        ScontoTEXT = ""
        Sconto1 = 0 : Sconto2 = 0

        ' In the cloud branch the four statements are joined into one text, translated once as a
        ' whole and executed in a single call; the local branch below runs the same four UPDATEs
        ' one by one. Only TabellaRigheSchedaAssistenza and TabellaRighe are cleaned this way.
        ' TabellaAnagrafiche, TabellaArticoli, TabellaRigheInventario and TabellaFornitoriArticoli
        ' keep any stored zeros, which later shows up in their texts.
        If g_ArchivioinCloud = True Then
            g_Comando = "UPDATE TabellaRigheSchedaAssistenza SET Sconto1 = Null WHERE Sconto1 = 0; "
            g_Comando += "UPDATE TabellaRigheSchedaAssistenza SET Sconto2 = Null WHERE Sconto2 = 0; "
            g_Comando += "UPDATE TabellaRighe SET Sconto1 = Null WHERE Sconto1 = 0; "
            g_Comando += "UPDATE TabellaRighe SET Sconto2 = Null WHERE Sconto2 = 0; "

            g_Comando = TraduciQueryPerSQL(g_Comando)


            GG_Comando1.CommandText = g_Comando
            GG_Comando1.Connection = ConnessioneDB
            GG_Comando1.ExecuteNonQuery()
            GG_Comando1.Dispose()


        Else

            'Azzera i campi Sconto1 e/o Sconto2 che hanno valore 0
            g_Comando = "UPDATE TabellaRigheSchedaAssistenza SET Sconto1 = Null WHERE Sconto1 = 0 "
            ' Each UPDATE touches only its own column, so running Sconto1 before Sconto2 or the
            ' other way round gives the same result.
            GG_Comando1.CommandText = g_Comando
            GG_Comando1.Connection = ConnessioneDB
            GG_Comando1.ExecuteNonQuery()
            GG_Comando1.Dispose()

            g_Comando = "UPDATE TabellaRigheSchedaAssistenza SET Sconto2 = Null WHERE Sconto2 = 0 "
            GG_Comando1.CommandText = g_Comando
            GG_Comando1.Connection = ConnessioneDB
            GG_Comando1.ExecuteNonQuery()
            GG_Comando1.Dispose()


            'Su TabellaRighe
            g_Comando = "UPDATE TabellaRighe SET Sconto1 = Null WHERE Sconto1 = 0 "
            GG_Comando1.CommandText = g_Comando
            GG_Comando1.Connection = ConnessioneDB
            GG_Comando1.ExecuteNonQuery()
            GG_Comando1.Dispose()


            g_Comando = "UPDATE TabellaRighe SET Sconto2 = Null WHERE Sconto2 = 0 "
            GG_Comando1.CommandText = g_Comando
            GG_Comando1.Connection = ConnessioneDB
            GG_Comando1.ExecuteNonQuery()
            GG_Comando1.Dispose()


        End If

        'Da TabellaAnagrafiche
        g_Comando = "Select Indice, Sconto1, Sconto2 " + _
                    "from TabellaAnagrafiche where isnull(ScontoTEXT) and (Sconto1 <> 0 or Sconto2 <> 0) "

        ' Keeps only customer rows whose text is still null and that have at least one nonzero
        ' discount. Zeros were not turned into Null for this table, so a row with Sconto1 = 10 and
        ' Sconto2 = 0 is selected with both columns present. The condition uses the one-argument
        ' isnull() form and goes through TraduciQueryPerSQL only for the cloud archive.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        GG_Comando0.CommandText = g_Comando : GG_Comando0.Connection = ConnessioneDB
        Sconto_DataReader = GG_Comando0.ExecuteReader()

        ' HasRows guards both the loop and the batch step, so an empty result writes nothing and
        ' leaves TEXT_Comando empty.
        If Sconto_DataReader.HasRows = True Then

            While Sconto_DataReader.Read()

                ' When both values are present the text is "Sconto1+Sconto2", so 10 and 5 give
                ' "10+5" and 10 and 0 give "10+0". With only one present, that value alone is
                ' used. The filter guarantees at least one non-null discount. VB turns the values
                ' into text with the current culture, so under an Italian setting a fractional
                ' value may appear as "12,5".
                ScontoTEXT = ""
                'Legge gli sconti % in formato numerico
                If IsDBNull(Sconto_DataReader("Sconto1")) = False And IsDBNull(Sconto_DataReader("Sconto2")) = False Then
                    ScontoTEXT = Sconto_DataReader("Sconto1") & "+" & Sconto_DataReader("Sconto2")
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1")) = False Then
                        ScontoTEXT = Sconto_DataReader("Sconto1")
                    Else
                        ScontoTEXT = Sconto_DataReader("Sconto2")
                    End If
                End If
                ' These numeric copies are separate from the text: for Sconto1 = Null and Sconto2
                ' = 5 the text is "5", while CalcolaSommaSconti receives 0 and 5.
                Sconto1 = 0 : Sconto2 = 0
                If IsDBNull(Sconto_DataReader("Sconto1")) = False Then Sconto1 = Sconto_DataReader("Sconto1") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2")) = False Then Sconto2 = Sconto_DataReader("Sconto2") Else Sconto2 = 0

                'Somma gli sconti
                g_Comando = "UPDATE TabellaAnagrafiche SET "
                ' Only a positive CalcolaSommaSconti result is written into Sconto1; a zero or
                ' negative result stores Null. Str() always uses a period as decimal separator and
                ' adds a leading space for positive values, so 14.5 becomes " 14.5" and the SQL
                ' literal does not depend on the culture.
                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1 = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1 = Null, "
                End If
                ' Sconto2 is cleared in every rewritten row, so afterwards the combined discount
                ' lives only in Sconto1 and the original pair survives only in ScontoTEXT.
                g_Comando = g_Comando + "Sconto2 = Null, "
                ' The text goes inside single quotes, and the row is addressed by the Indice read
                ' from the same reader row.
                g_Comando = g_Comando + "ScontoTEXT = '" + ScontoTEXT + "' "
                g_Comando = g_Comando + "WHERE Indice = " & Sconto_DataReader("Indice") & " "

                ' With a local archive the UPDATE runs at once for this row. With the cloud
                ' archive it is appended to TEXT_Comando, and nothing is written until the loop
                ' ends.
                If g_ArchivioinCloud = False Then

                    GG_Comando1.CommandText = g_Comando
                    GG_Comando1.Connection = ConnessioneDB
                    GG_Comando1.ExecuteNonQuery()
                    GG_Comando1.Dispose()

                Else

                    TEXT_Comando = TEXT_Comando + g_Comando + ";"

                End If

            End While

            'Esegue la transazione
            If g_ArchivioinCloud = True And TEXT_Comando <> "" Then

                ' The whole batch is translated once and sent in a single ExecuteNonQuery.
                ' TEXT_Comando is then reset, so the next phase starts empty.
                TEXT_Comando = TraduciQueryPerSQL(TEXT_Comando)

                GG_Comando1.CommandText = TEXT_Comando
                GG_Comando1.Connection = ConnessioneDB
                GG_Comando1.ExecuteNonQuery()
                GG_Comando1.Dispose()

                TEXT_Comando = ""

            End If

        End If

        ' Closing here frees GG_Comando0 and the connection for the next phase's SELECT.
        Sconto_DataReader.Close()


        'Da TabellaArticoli
        TEXT_Comando = ""
        ScontoTEXT = ""
        Sconto1 = 0 : Sconto2 = 0

        ' Articles phase. A row is selected only when all six text columns are still null and at
        ' least one of the twelve discounts is nonzero, so an article that already has any of
        ' these texts is skipped as a whole.
        g_Comando = "Select Indice, Sconto1Acquisto, Sconto2Acquisto, Sconto1Vendita1, Sconto2Vendita1, Sconto1Vendita2, Sconto2Vendita2, Sconto1Vendita3, Sconto2Vendita3, Sconto1Vendita4, Sconto2Vendita4, Sconto1Vendita5, Sconto2Vendita5 " + _
                    "from TabellaArticoli WHERE isnull(ScontoAcquistoTEXT) and isnull(ScontoVendita1TEXT) and isnull(ScontoVendita2TEXT) and isnull(ScontoVendita3TEXT) and isnull(ScontoVendita4TEXT) and isnull(ScontoVendita5TEXT) and (Sconto1Acquisto <> 0 or Sconto2Acquisto <> 0 or Sconto1Vendita1 <> 0 or Sconto2Vendita1 <> 0 or Sconto1Vendita2 <> 0 or Sconto2Vendita2 <> 0 " + _
                    " or Sconto1Vendita3 <> 0 or Sconto2Vendita3 <> 0 or Sconto1Vendita4 <> 0 or Sconto2Vendita4 <> 0 or Sconto1Vendita5 <> 0 or Sconto2Vendita5 <> 0)"

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        GG_Comando0.CommandText = g_Comando : GG_Comando0.Connection = ConnessioneDB
        Sconto_DataReader = GG_Comando0.ExecuteReader()

        If Sconto_DataReader.HasRows = True Then

            While Sconto_DataReader.Read()


                ' One UPDATE per article carries six groups, purchase and five sales lists, and
                ' each group follows the same pattern. Sconto1x receives the positive
                ' CalcolaSommaSconti result or Null, Sconto2x becomes Null, and the matching TEXT
                ' column gets the text of the pair.
                g_Comando = "UPDATE TabellaArticoli SET "
                '     1.SCONTOACQUISTO
                Sconto1 = 0 : Sconto2 = 0

                ' Example for the purchase pair: Sconto1Acquisto = 10 and Sconto2Acquisto = 5 call
                ' CalcolaSommaSconti(10, 5); a positive result is written with Str, and
                ' ScontoAcquistoTEXT becomes '10+5'. A null column counts as 0 in this call.
                If IsDBNull(Sconto_DataReader("Sconto1Acquisto")) = False Then Sconto1 = Sconto_DataReader("Sconto1Acquisto") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2Acquisto")) = False Then Sconto2 = Sconto_DataReader("Sconto2Acquisto") Else Sconto2 = 0

                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1Acquisto = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1Acquisto = Null, "
                End If

                g_Comando = g_Comando + "Sconto2Acquisto = Null, "

                ' The text is built inline from the reader values rather than through ScontoTEXT.
                ' Every group but the last ends with a comma because more assignments follow in
                ' the same SET list.
                If IsDBNull(Sconto_DataReader("Sconto1Acquisto")) = False And IsDBNull(Sconto_DataReader("Sconto2Acquisto")) = False Then
                    g_Comando = g_Comando + "ScontoAcquistoTEXT = '" & Sconto_DataReader("Sconto1Acquisto") & "+" & Sconto_DataReader("Sconto2Acquisto") & "', "
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1Acquisto")) = False Then
                        g_Comando = g_Comando + "ScontoAcquistoTEXT = '" & Sconto_DataReader("Sconto1Acquisto") & "', "
                    Else
                        g_Comando = g_Comando + "ScontoAcquistoTEXT = '" & Sconto_DataReader("Sconto2Acquisto") & "', "
                    End If
                End If

                '     2.SCONTOVENDITA1
                Sconto1 = 0 : Sconto2 = 0

                ' The Vendita1 group uses the same rule. An article is selected when any pair is
                ' nonzero, so pairs holding stored zeros are rewritten too: 0 and 0 give the text
                ' '0+0', and Sconto2Vendita1 is still cleared.
                If IsDBNull(Sconto_DataReader("Sconto1Vendita1")) = False Then Sconto1 = Sconto_DataReader("Sconto1Vendita1") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2Vendita1")) = False Then Sconto2 = Sconto_DataReader("Sconto2Vendita1") Else Sconto2 = 0

                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1Vendita1 = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1Vendita1 = Null, "
                End If

                g_Comando = g_Comando + "Sconto2Vendita1 = Null, "

                If IsDBNull(Sconto_DataReader("Sconto1Vendita1")) = False And IsDBNull(Sconto_DataReader("Sconto2Vendita1")) = False Then
                    g_Comando = g_Comando + "ScontoVendita1TEXT = '" & Sconto_DataReader("Sconto1Vendita1") & "+" & Sconto_DataReader("Sconto2Vendita1") & "', "
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1Vendita1")) = False Then
                        g_Comando = g_Comando + "ScontoVendita1TEXT = '" & Sconto_DataReader("Sconto1Vendita1") & "', "
                    Else
                        g_Comando = g_Comando + "ScontoVendita1TEXT = '" & Sconto_DataReader("Sconto2Vendita1") & "', "
                    End If
                End If

                '     3.SCONTOVENDITA2
                Sconto1 = 0 : Sconto2 = 0

                ' The Vendita2 group is handled exactly like Vendita1, with its own columns.
                If IsDBNull(Sconto_DataReader("Sconto1Vendita2")) = False Then Sconto1 = Sconto_DataReader("Sconto1Vendita2") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2Vendita2")) = False Then Sconto2 = Sconto_DataReader("Sconto2Vendita2") Else Sconto2 = 0

                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1Vendita2 = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1Vendita2 = Null, "
                End If

                g_Comando = g_Comando + "Sconto2Vendita2 = Null, "

                If IsDBNull(Sconto_DataReader("Sconto1Vendita2")) = False And IsDBNull(Sconto_DataReader("Sconto2Vendita2")) = False Then
                    g_Comando = g_Comando + "ScontoVendita2TEXT = '" & Sconto_DataReader("Sconto1Vendita2") & "+" & Sconto_DataReader("Sconto2Vendita2") & "', "
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1Vendita2")) = False Then
                        g_Comando = g_Comando + "ScontoVendita2TEXT = '" & Sconto_DataReader("Sconto1Vendita2") & "', "
                    Else
                        g_Comando = g_Comando + "ScontoVendita2TEXT = '" & Sconto_DataReader("Sconto2Vendita2") & "', "
                    End If
                End If

                '     4.SCONTOVENDITA3
                Sconto1 = 0 : Sconto2 = 0

                ' The Vendita3 group is handled the same way.
                If IsDBNull(Sconto_DataReader("Sconto1Vendita3")) = False Then Sconto1 = Sconto_DataReader("Sconto1Vendita3") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2Vendita3")) = False Then Sconto2 = Sconto_DataReader("Sconto2Vendita3") Else Sconto2 = 0

                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1Vendita3 = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1Vendita3 = Null, "
                End If

                g_Comando = g_Comando + "Sconto2Vendita3 = Null, "

                If IsDBNull(Sconto_DataReader("Sconto1Vendita3")) = False And IsDBNull(Sconto_DataReader("Sconto2Vendita3")) = False Then
                    g_Comando = g_Comando + "ScontoVendita3TEXT = '" & Sconto_DataReader("Sconto1Vendita3") & "+" & Sconto_DataReader("Sconto2Vendita3") & "', "
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1Vendita3")) = False Then
                        g_Comando = g_Comando + "ScontoVendita3TEXT = '" & Sconto_DataReader("Sconto1Vendita3") & "', "
                    Else
                        g_Comando = g_Comando + "ScontoVendita3TEXT = '" & Sconto_DataReader("Sconto2Vendita3") & "', "
                    End If
                End If

                '     5.SCONTOVENDITA4
                Sconto1 = 0 : Sconto2 = 0

                ' The Vendita4 group is handled the same way.
                If IsDBNull(Sconto_DataReader("Sconto1Vendita4")) = False Then Sconto1 = Sconto_DataReader("Sconto1Vendita4") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2Vendita4")) = False Then Sconto2 = Sconto_DataReader("Sconto2Vendita4") Else Sconto2 = 0

                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1Vendita4 = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1Vendita4 = Null, "
                End If

                g_Comando = g_Comando + "Sconto2Vendita4 = Null, "

                If IsDBNull(Sconto_DataReader("Sconto1Vendita4")) = False And IsDBNull(Sconto_DataReader("Sconto2Vendita4")) = False Then
                    g_Comando = g_Comando + "ScontoVendita4TEXT = '" & Sconto_DataReader("Sconto1Vendita4") & "+" & Sconto_DataReader("Sconto2Vendita4") & "', "
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1Vendita4")) = False Then
                        g_Comando = g_Comando + "ScontoVendita4TEXT = '" & Sconto_DataReader("Sconto1Vendita4") & "', "
                    Else
                        g_Comando = g_Comando + "ScontoVendita4TEXT = '" & Sconto_DataReader("Sconto2Vendita4") & "', "
                    End If
                End If


                '     6.SCONTOVENDITA5
                Sconto1 = 0 : Sconto2 = 0

                ' Vendita5 is the last group, so its TEXT assignment ends with a space instead of
                ' a comma. A group added after it needs the comma restored here, or the statement
                ' will not parse.
                If IsDBNull(Sconto_DataReader("Sconto1Vendita5")) = False Then Sconto1 = Sconto_DataReader("Sconto1Vendita5") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2Vendita5")) = False Then Sconto2 = Sconto_DataReader("Sconto2Vendita5") Else Sconto2 = 0

                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1Vendita5 = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1Vendita5 = Null, "
                End If

                g_Comando = g_Comando + "Sconto2Vendita5 = Null, "

                If IsDBNull(Sconto_DataReader("Sconto1Vendita5")) = False And IsDBNull(Sconto_DataReader("Sconto2Vendita5")) = False Then
                    g_Comando = g_Comando + "ScontoVendita5TEXT = '" & Sconto_DataReader("Sconto1Vendita5") & "+" & Sconto_DataReader("Sconto2Vendita5") & "' "
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1Vendita5")) = False Then
                        g_Comando = g_Comando + "ScontoVendita5TEXT = '" & Sconto_DataReader("Sconto1Vendita5") & "' "
                    Else
                        g_Comando = g_Comando + "ScontoVendita5TEXT = '" & Sconto_DataReader("Sconto2Vendita5") & "' "
                    End If
                End If

                'Fine,scrive il comando
                g_Comando = g_Comando + " WHERE Indice = " & Sconto_DataReader("Indice") & " "


                ' There is one statement per article, so in local mode all six groups of a row are
                ' written together or not at all.
                If g_ArchivioinCloud = False Then

                    GG_Comando1.CommandText = g_Comando
                    GG_Comando1.Connection = ConnessioneDB
                    GG_Comando1.ExecuteNonQuery()
                    GG_Comando1.Dispose()

                Else

                    TEXT_Comando = TEXT_Comando + g_Comando + ";"

                End If


            End While

            'Esegue la transazione
            If g_ArchivioinCloud = True And TEXT_Comando <> "" Then

                ' The article batch runs only if at least one statement was collected.
                TEXT_Comando = TraduciQueryPerSQL(TEXT_Comando)

                GG_Comando1.CommandText = TEXT_Comando
                GG_Comando1.Connection = ConnessioneDB
                GG_Comando1.ExecuteNonQuery()
                GG_Comando1.Dispose()

                TEXT_Comando = ""

            End If

        End If

        ' Closing frees the reader before the row-table steps below.
        Sconto_DataReader.Close()


        'Su TabellaRighe
        'Gli sconti 1 e 2 e totali dei documenti devono essere aggiornati solo memorizzando il motivo
        '1.Set tutto a vuoto dove sconto1 e sconto2 sono vuoti
        g_Comando = "UPDATE TabellaRighe SET ScontoTEXT = '' WHERE isnull(ScontoTEXT) and (Sconto1 = 0 or isnull(Sconto1)) and (Sconto2 = 0 or isnull(Sconto2)) "
        ' First set-based step for document rows: rows whose two discounts are both zero or Null
        ' get an empty text. That empty text is not null, so it keeps these rows out of the later
        ' isnull(ScontoTEXT) selection.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        GG_Comando1.CommandText = g_Comando : GG_Comando1.Connection = ConnessioneDB
        GG_Comando1.ExecuteNonQuery()
        GG_Comando1.Dispose()

        '2.sconto1 NON nullo , sconto2 = Null -> Sconto Testo=Sconto1
        g_Comando = "UPDATE TabellaRighe SET ScontoTEXT = Sconto1 WHERE isnull(ScontoTEXT) and Sconto1 <> 0 and (Sconto2 = 0 or isnull(Sconto2)) "
        ' Second step: when only Sconto1 carries a discount, the database copies its value into
        ' ScontoTEXT and leaves Sconto1 as it is, so 10 and Null give a text from 10 while Sconto1
        ' stays 10. Here the number is turned into text by the database, not by VB.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        GG_Comando1.CommandText = g_Comando : GG_Comando1.Connection = ConnessioneDB
        GG_Comando1.ExecuteNonQuery()
        GG_Comando1.Dispose()

        'Da TabellaRighe
        TEXT_Comando = ""
        ScontoTEXT = ""
        Sconto1 = 0 : Sconto2 = 0

        ' After the two steps, the rows still selected always have a nonzero Sconto2. Examples are
        ' Sconto1 = 10 with Sconto2 = 5, which gives "10+5", or Sconto1 = Null with Sconto2 = 5,
        ' which gives "5".
        g_Comando = "Select Indice, Sconto1, Sconto2 " + _
                    "from TabellaRighe where isnull(ScontoTEXT) and (Sconto1 <> 0 or Sconto2 <> 0) "

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        GG_Comando0.CommandText = g_Comando : GG_Comando0.Connection = ConnessioneDB
        Sconto_DataReader = GG_Comando0.ExecuteReader()

        If Sconto_DataReader.HasRows = True Then

            While Sconto_DataReader.Read()

                ' The text and numeric copies follow the same rules as in the customer phase.
                ScontoTEXT = ""
                'Legge gli sconti % in formato numerico
                If IsDBNull(Sconto_DataReader("Sconto1")) = False And IsDBNull(Sconto_DataReader("Sconto2")) = False Then
                    ScontoTEXT = Sconto_DataReader("Sconto1") & "+" & Sconto_DataReader("Sconto2")
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1")) = False Then
                        ScontoTEXT = Sconto_DataReader("Sconto1")
                    Else
                        ScontoTEXT = Sconto_DataReader("Sconto2")
                    End If
                End If
                Sconto1 = 0 : Sconto2 = 0
                If IsDBNull(Sconto_DataReader("Sconto1")) = False Then Sconto1 = Sconto_DataReader("Sconto1") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2")) = False Then Sconto2 = Sconto_DataReader("Sconto2") Else Sconto2 = 0


                'Somma gli sconti
                g_Comando = "UPDATE TabellaRighe SET "
                ' Unlike the set-based steps, which leave the numeric columns untouched, rows
                ' reaching here have their pair merged into Sconto1 and Sconto2 set to Null.
                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1 = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1 = Null, "
                End If
                g_Comando = g_Comando + "Sconto2 = Null, "
                g_Comando = g_Comando + "ScontoTEXT = '" + ScontoTEXT + "' "
                g_Comando = g_Comando + "WHERE Indice = " & Sconto_DataReader("Indice") & " "

                ' The local or cloud split works as in the customer phase.
                If g_ArchivioinCloud = False Then

                    GG_Comando1.CommandText = g_Comando
                    GG_Comando1.Connection = ConnessioneDB
                    GG_Comando1.ExecuteNonQuery()
                    GG_Comando1.Dispose()

                Else

                    TEXT_Comando = TEXT_Comando + g_Comando + ";"

                End If

            End While

            'Esegue la transazione
            If g_ArchivioinCloud = True And TEXT_Comando <> "" Then

                ' The document-row batch runs in one call, then TEXT_Comando is reset.
                TEXT_Comando = TraduciQueryPerSQL(TEXT_Comando)

                GG_Comando1.CommandText = TEXT_Comando
                GG_Comando1.Connection = ConnessioneDB
                GG_Comando1.ExecuteNonQuery()
                GG_Comando1.Dispose()

                TEXT_Comando = ""

            End If

        End If

        ' Closing frees the reader before the inventory steps.
        Sconto_DataReader.Close()


        'Righe Inventario
        'Gli sconti 1 e 2 e totali dei documenti devono essere aggiornati solo memorizzando il motivo
        '1.Set tutto a vuoto dove sconto1 e sconto2 sono vuoti
        g_Comando = "UPDATE TabellaRigheInventario SET ScontoAcquistoTEXT = '' WHERE isnull(ScontoAcquistoTEXT) and (Sconto1Acquisto = 0 or isnull(Sconto1Acquisto)) and (Sconto2Acquisto = 0 or isnull(Sconto2Acquisto)) "
        ' Inventory rows get the same two set-based steps, on the purchase columns. Zeros were not
        ' turned into Null for this table, so the conditions test both "= 0" and isnull().
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        GG_Comando1.CommandText = g_Comando : GG_Comando1.Connection = ConnessioneDB
        GG_Comando1.ExecuteNonQuery()
        GG_Comando1.Dispose()

        '2.sconto1 NON nullo , sconto2 = Null -> Sconto Testo=Sconto1
        g_Comando = "UPDATE TabellaRigheInventario SET ScontoAcquistoTEXT = Sconto1Acquisto WHERE isnull(ScontoAcquistoTEXT) and Sconto1Acquisto <> 0 and (Sconto2Acquisto = 0 or isnull(Sconto2Acquisto)) "
        ' Example: Sconto1Acquisto = 10 with Sconto2Acquisto = 0 matches here and takes its text
        ' directly from Sconto1Acquisto.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        GG_Comando1.CommandText = g_Comando : GG_Comando1.Connection = ConnessioneDB
        GG_Comando1.ExecuteNonQuery()
        GG_Comando1.Dispose()

        'Da TabellaRigheInventario
        TEXT_Comando = ""
        ScontoTEXT = ""
        Sconto1 = 0 : Sconto2 = 0

        ' The loop is left with rows that have a nonzero Sconto2Acquisto. A stored zero in
        ' Sconto1Acquisto is still present, so 0 and 5 produce the text '0+5' and the call
        ' CalcolaSommaSconti(0, 5).
        g_Comando = "Select Indice, Sconto1Acquisto, Sconto2Acquisto " + _
                    "from TabellaRigheInventario where isnull(ScontoAcquistoTEXT) and (Sconto1Acquisto <> 0 or Sconto2Acquisto <> 0) "

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        GG_Comando0.CommandText = g_Comando : GG_Comando0.Connection = ConnessioneDB
        Sconto_DataReader = GG_Comando0.ExecuteReader()

        If Sconto_DataReader.HasRows = True Then

            While Sconto_DataReader.Read()

                ScontoTEXT = ""
                'Legge gli sconti % in formato numerico
                If IsDBNull(Sconto_DataReader("Sconto1Acquisto")) = False And IsDBNull(Sconto_DataReader("Sconto2Acquisto")) = False Then
                    ScontoTEXT = Sconto_DataReader("Sconto1Acquisto") & "+" & Sconto_DataReader("Sconto2Acquisto")
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1Acquisto")) = False Then
                        ScontoTEXT = Sconto_DataReader("Sconto1Acquisto")
                    Else
                        ScontoTEXT = Sconto_DataReader("Sconto2Acquisto")
                    End If
                End If
                Sconto1 = 0 : Sconto2 = 0
                If IsDBNull(Sconto_DataReader("Sconto1Acquisto")) = False Then Sconto1 = Sconto_DataReader("Sconto1Acquisto") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2Acquisto")) = False Then Sconto2 = Sconto_DataReader("Sconto2Acquisto") Else Sconto2 = 0


                'Somma gli sconti
                g_Comando = "UPDATE TabellaRigheInventario SET "
                ' The sum rule is as above: a positive result goes into Sconto1Acquisto, otherwise
                ' Null, and Sconto2Acquisto is cleared.
                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1Acquisto = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1Acquisto = Null, "
                End If
                g_Comando = g_Comando + "Sconto2Acquisto = Null, "
                g_Comando = g_Comando + "ScontoAcquistoTEXT = '" + ScontoTEXT + "' "
                g_Comando = g_Comando + "WHERE Indice = " & Sconto_DataReader("Indice") & " "

                ' Same immediate-or-batched execution as the other phases.
                If g_ArchivioinCloud = False Then

                    GG_Comando1.CommandText = g_Comando
                    GG_Comando1.Connection = ConnessioneDB
                    GG_Comando1.ExecuteNonQuery()
                    GG_Comando1.Dispose()

                Else

                    TEXT_Comando = TEXT_Comando + g_Comando + ";"

                End If

            End While

            'Esegue la transazione
            If g_ArchivioinCloud = True And TEXT_Comando <> "" Then

                ' The inventory batch is translated and executed once, then cleared.
                TEXT_Comando = TraduciQueryPerSQL(TEXT_Comando)

                GG_Comando1.CommandText = TEXT_Comando
                GG_Comando1.Connection = ConnessioneDB
                GG_Comando1.ExecuteNonQuery()
                GG_Comando1.Dispose()

                TEXT_Comando = ""

            End If

        End If

        ' Closing frees the reader before the supplier phase.
        Sconto_DataReader.Close()




        'Da TabellaFornitoriArticoli

        TEXT_Comando = ""
        ScontoTEXT = ""
        Sconto1 = 0 : Sconto2 = 0

        ' The supplier-article phase has no set-based steps, so every row with a null
        ' ScontoFornitoreTEXT and a nonzero discount goes through the loop. That includes rows
        ' with a single discount: 8 and 0 give the text '8+0', while 8 and Null give '8'.
        g_Comando = "Select Indice, Sconto1Fornitore, Sconto2Fornitore " + _
                    "from TabellaFornitoriArticoli where isnull(ScontoFornitoreTEXT) and (Sconto1Fornitore <> 0 or Sconto2Fornitore <> 0) "

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        GG_Comando0.CommandText = g_Comando : GG_Comando0.Connection = ConnessioneDB
        Sconto_DataReader = GG_Comando0.ExecuteReader()

        If Sconto_DataReader.HasRows = True Then

            While Sconto_DataReader.Read()

                ScontoTEXT = ""
                'Legge gli sconti % in formato numerico
                If IsDBNull(Sconto_DataReader("Sconto1Fornitore")) = False And IsDBNull(Sconto_DataReader("Sconto2Fornitore")) = False Then
                    ScontoTEXT = Sconto_DataReader("Sconto1Fornitore") & "+" & Sconto_DataReader("Sconto2Fornitore")
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1Fornitore")) = False Then
                        ScontoTEXT = Sconto_DataReader("Sconto1Fornitore")
                    Else
                        ScontoTEXT = Sconto_DataReader("Sconto2Fornitore")
                    End If
                End If
                Sconto1 = 0 : Sconto2 = 0
                If IsDBNull(Sconto_DataReader("Sconto1Fornitore")) = False Then Sconto1 = Sconto_DataReader("Sconto1Fornitore") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2Fornitore")) = False Then Sconto2 = Sconto_DataReader("Sconto2Fornitore") Else Sconto2 = 0

                'Somma gli sconti
                g_Comando = "UPDATE TabellaFornitoriArticoli SET "
                ' Same sum rule, writing into Sconto1Fornitore and clearing Sconto2Fornitore.
                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1Fornitore = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1Fornitore = Null, "
                End If
                g_Comando = g_Comando + "Sconto2Fornitore = Null, "
                g_Comando = g_Comando + "ScontoFornitoreTEXT = '" + ScontoTEXT + "' "
                g_Comando = g_Comando + "WHERE Indice = " & Sconto_DataReader("Indice") & " "

                ' Same immediate-or-batched execution.
                If g_ArchivioinCloud = False Then

                    GG_Comando1.CommandText = g_Comando
                    GG_Comando1.Connection = ConnessioneDB
                    GG_Comando1.ExecuteNonQuery()
                    GG_Comando1.Dispose()

                Else

                    TEXT_Comando = TEXT_Comando + g_Comando + ";"

                End If


            End While

            'Esegue la transazione
            If g_ArchivioinCloud = True And TEXT_Comando <> "" Then

                ' The supplier batch runs in one call and TEXT_Comando is reset.
                TEXT_Comando = TraduciQueryPerSQL(TEXT_Comando)

                GG_Comando1.CommandText = TEXT_Comando
                GG_Comando1.Connection = ConnessioneDB
                GG_Comando1.ExecuteNonQuery()
                GG_Comando1.Dispose()

                TEXT_Comando = ""

            End If

        End If

        ' Closing frees the reader before the service-sheet steps.
        Sconto_DataReader.Close()

        'RIGHESCHEDEASSISTENZA
        'Gli sconti 1 e 2 e totali dei documenti devono essere aggiornati solo memorizzando il motivo
        '1.Set tutto a vuoto dove sconto1 e sconto2 sono vuoti
        g_Comando = "UPDATE TabellaRigheSchedaAssistenza SET ScontoTEXT = '' WHERE isnull(ScontoTEXT) and (Sconto1 = 0 or isnull(Sconto1)) and (Sconto2 = 0 or isnull(Sconto2)) "
        ' Service-sheet rows repeat the document-row sequence. Their zeros were turned into Null
        ' at the start, so this step catches rows with both discounts Null.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        GG_Comando1.CommandText = g_Comando : GG_Comando1.Connection = ConnessioneDB
        GG_Comando1.ExecuteNonQuery()
        GG_Comando1.Dispose()

        '2.sconto1 NON nullo , sconto2 = Null -> Sconto Testo=Sconto1
        g_Comando = "UPDATE TabellaRigheSchedaAssistenza SET ScontoTEXT = Sconto1 WHERE isnull(ScontoTEXT) and Sconto1 <> 0 and (Sconto2 = 0 or isnull(Sconto2)) "
        ' Rows with only Sconto1 set get its value as text from the database, and their numeric
        ' columns stay unchanged.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        GG_Comando1.CommandText = g_Comando : GG_Comando1.Connection = ConnessioneDB
        GG_Comando1.ExecuteNonQuery()
        GG_Comando1.Dispose()


        'Da TabellaRigheSchedaAssistenza
        TEXT_Comando = ""
        ScontoTEXT = ""
        Sconto1 = 0 : Sconto2 = 0

        ' As with document rows, the rows still selected here always have a nonzero Sconto2.
        g_Comando = "Select Indice, Sconto1, Sconto2 " + _
                    "from TabellaRigheSchedaAssistenza where isnull(ScontoTEXT) and (Sconto1 <> 0 or Sconto2 <> 0) "

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        GG_Comando0.CommandText = g_Comando : GG_Comando0.Connection = ConnessioneDB
        Sconto_DataReader = GG_Comando0.ExecuteReader()

        If Sconto_DataReader.HasRows = True Then

            While Sconto_DataReader.Read()

                ' Same text construction as the other two-column phases.
                ScontoTEXT = ""
                'Legge gli sconti % in formato numerico
                If IsDBNull(Sconto_DataReader("Sconto1")) = False And IsDBNull(Sconto_DataReader("Sconto2")) = False Then
                    ScontoTEXT = Sconto_DataReader("Sconto1") & "+" & Sconto_DataReader("Sconto2")
                Else
                    If IsDBNull(Sconto_DataReader("Sconto1")) = False Then
                        ScontoTEXT = Sconto_DataReader("Sconto1")
                    Else
                        ScontoTEXT = Sconto_DataReader("Sconto2")
                    End If
                End If
                Sconto1 = 0 : Sconto2 = 0
                If IsDBNull(Sconto_DataReader("Sconto1")) = False Then Sconto1 = Sconto_DataReader("Sconto1") Else Sconto1 = 0
                If IsDBNull(Sconto_DataReader("Sconto2")) = False Then Sconto2 = Sconto_DataReader("Sconto2") Else Sconto2 = 0

                'Somma gli sconti
                g_Comando = "UPDATE TabellaRigheSchedaAssistenza SET "
                ' Sconto1 receives the positive sum or Null, and Sconto2 is cleared.
                If CalcolaSommaSconti(Sconto1, Sconto2) > 0 Then
                    g_Comando = g_Comando + "Sconto1 = " + Str(CalcolaSommaSconti(Sconto1, Sconto2)) + ", "
                Else
                    g_Comando = g_Comando + "Sconto1 = Null, "
                End If
                g_Comando = g_Comando + "Sconto2 = Null, "
                g_Comando = g_Comando + "ScontoTEXT = '" + ScontoTEXT + "' "
                g_Comando = g_Comando + "WHERE Indice = " & Sconto_DataReader("Indice") & " "

                ' Same immediate-or-batched execution.
                If g_ArchivioinCloud = False Then

                    GG_Comando1.CommandText = g_Comando
                    GG_Comando1.Connection = ConnessioneDB
                    GG_Comando1.ExecuteNonQuery()
                    GG_Comando1.Dispose()

                Else

                    TEXT_Comando = TEXT_Comando + g_Comando + ";"

                End If

            End While

            'Esegue la transazione
            If g_ArchivioinCloud = True And TEXT_Comando <> "" Then

                ' The last batch runs in one call and TEXT_Comando is reset.
                TEXT_Comando = TraduciQueryPerSQL(TEXT_Comando)

                GG_Comando1.CommandText = TEXT_Comando
                GG_Comando1.Connection = ConnessioneDB
                GG_Comando1.ExecuteNonQuery()
                GG_Comando1.Dispose()

                TEXT_Comando = ""

            End If

        End If

        ' The last reader of the procedure is closed before the completion markers are written.
        Sconto_DataReader.Close()

        ' Sets the integer variable F_EsportazioneXML_InviaEmailPerVisione to 1 in addition to
        ' marking this procedure as done.
        FunzioniGenerali.ScriviVarInteger("F_EsportazioneXML_InviaEmailPerVisione", 1)
        ' Written last, so if any earlier statement throws, the marker stays unset and the
        ' procedure runs again next time. Rows already converted are then skipped by the isnull
        ' filters on their text columns.
        FunzioniGenerali.ScriviVarString("Funzione_RiallineaScontoTEXT", "Eseguita")

    End Sub

#End Region

End Class
