' Scans every article listed in the grid and checks that each discount's numeric column agrees
' with its text column, for the purchase discount and the five sale discounts, rewriting the pairs
' when they disagree. The menu handler looks up each grid code in TabellaArticoli and flags the
' article if any pair is out of step. It then builds one UPDATE that realigns all six pairs from
' whichever side holds a value. Locally each UPDATE runs at once; in cloud mode the statements are
' joined and sent as one batch after the loop, between the Semaforo calls.
Imports System.Data.OleDb
Imports Ionic.Zip
Imports Newtonsoft.Json.Linq

Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

    Private Sub Griglia_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellContentClick

    End Sub

    ''' <summary>
    ''' Runs the whole check synchronously on the UI thread, so the wait cursor, the form lock and
    ''' the progress bar are the only feedback until the final message box.
    ''' </summary>
    Private Sub ControllaCoerenzeScontiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControllaCoerenzeScontiToolStripMenuItem.Click

        Dim Comando_SelezionaArticolo As New OleDbCommand
        Dim Comando_Update As New OleDbCommand
        Dim Comando_UpdateCloud As New OleDbCommand
        Dim MsgErrori As String
        Dim Errori As Boolean
        Dim NumeroErrori As Integer
        Dim NumDaPerc As Double
        Dim Testo As String
        Dim CodiceArticolo As String
        Dim i As Integer

        NumeroErrori = 0
        Errori = False

        Me.Cursor = Cursors.WaitCursor

        ' The bar gets one step per grid row, whether or not the code is found in the table, so it
        ' reaches its maximum exactly when the loop ends.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        ' Paired with the "Sblocca" call after the loop, so the form stays locked while the rows
        ' are read and rewritten.
        BloccaSbloccaFormPerCalcoloListini("Blocca")


        Dim Testo_Update_Cloud As String
        Dim Reader_Griglia As OleDbDataReader

        If g_ArchivioinCloud = True Then
            Semaforo("Rosso")
        End If

        ' Testo_Update_Cloud collects every generated UPDATE, each ending in ";", for the single
        ' cloud batch. MsgErrori collects one line per corrected article for the closing report.
        Testo_Update_Cloud = ""
        MsgErrori = ""
        For i = 0 To Griglia.RowCount - 1

            Errori = False
            ' Column 1 of the grid supplies the article code. Only the database row is checked;
            ' the grid cells are not compared.
            CodiceArticolo = ConvertiInStringa(Griglia.Rows(i).Cells(1).FormattedValue)
            g_Comando = "Select * from TabellaArticoli where Codice = ? "

            Comando_SelezionaArticolo.CommandText = g_Comando
            Comando_SelezionaArticolo.Connection = ConnessioneDB
            Comando_SelezionaArticolo.Parameters.Clear()
            ' OleDb binds "?" placeholders by position, so the parameter name only labels the
            ' value.
            Comando_SelezionaArticolo.Parameters.AddWithValue("@Codice", CodiceArticolo)
            Reader_Griglia = Comando_SelezionaArticolo.ExecuteReader

            ' A code missing from TabellaArticoli is skipped silently: it is not counted and not
            ' reported, but the reader is still closed and the bar still advances.
            If Reader_Griglia.HasRows = True Then
                Reader_Griglia.Read()

                ' A NULL numeric discount is never flagged, whatever the text column holds. A
                ' numeric value with a NULL text counts as a mismatch only when it is nonzero. For
                ' example, Sconto1Acquisto = 0 with ScontoAcquistoTEXT NULL passes.
                If Not IsDBNull(Reader_Griglia("Sconto1Acquisto")) Then
                    If IsDBNull(Reader_Griglia("ScontoAcquistoTEXT")) Then
                        If Reader_Griglia("Sconto1Acquisto") <> 0 Then
                            Errori = True
                        End If
                    Else
                        ' When both columns are present, the text is converted by
                        ' CalcolaValorePercentualeDaTesto and compared with the stored number
                        ' normalised by ConvertiInNumeroPerDB. Any difference marks the article
                        ' for correction.
                        If CalcolaValorePercentualeDaTesto(Reader_Griglia("ScontoAcquistoTEXT")) <> ConvertiInNumeroPerDB(Reader_Griglia("Sconto1Acquisto")) Then
                            Errori = True
                        End If
                    End If
                End If

                ' The same three-way rule is repeated for each of the five sale discount pairs. A
                ' single failing pair is enough to set Errori for the article.
                If Not IsDBNull(Reader_Griglia("Sconto1Vendita1")) Then
                    If IsDBNull(Reader_Griglia("ScontoVendita1TEXT")) Then
                        If Reader_Griglia("Sconto1Vendita1") <> 0 Then
                            Errori = True
                        End If
                    Else
                        If CalcolaValorePercentualeDaTesto(Reader_Griglia("ScontoVendita1TEXT")) <> ConvertiInNumeroPerDB(Reader_Griglia("Sconto1Vendita1")) Then
                            Errori = True
                        End If
                    End If
                End If

                If Not IsDBNull(Reader_Griglia("Sconto1Vendita2")) Then
                    If IsDBNull(Reader_Griglia("ScontoVendita2TEXT")) Then
                        If Reader_Griglia("Sconto1Vendita2") <> 0 Then
                            Errori = True
                        End If
                    Else
                        If CalcolaValorePercentualeDaTesto(Reader_Griglia("ScontoVendita2TEXT")) <> ConvertiInNumeroPerDB(Reader_Griglia("Sconto1Vendita2")) Then
                            Errori = True
                        End If
                    End If
                End If

                If Not IsDBNull(Reader_Griglia("Sconto1Vendita3")) Then
                    If IsDBNull(Reader_Griglia("ScontoVendita3TEXT")) Then
                        If Reader_Griglia("Sconto1Vendita3") <> 0 Then
                            Errori = True
                        End If
                    Else
                        If CalcolaValorePercentualeDaTesto(Reader_Griglia("ScontoVendita3TEXT")) <> ConvertiInNumeroPerDB(Reader_Griglia("Sconto1Vendita3")) Then
                            Errori = True
                        End If
                    End If
                End If

                If Not IsDBNull(Reader_Griglia("Sconto1Vendita4")) Then
                    If IsDBNull(Reader_Griglia("ScontoVendita4TEXT")) Then
                        If Reader_Griglia("Sconto1Vendita4") <> 0 Then
                            Errori = True
                        End If
                    Else
                        If CalcolaValorePercentualeDaTesto(Reader_Griglia("ScontoVendita4TEXT")) <> ConvertiInNumeroPerDB(Reader_Griglia("Sconto1Vendita4")) Then
                            Errori = True
                        End If
                    End If
                End If

                If Not IsDBNull(Reader_Griglia("Sconto1Vendita5")) Then
                    If IsDBNull(Reader_Griglia("ScontoVendita5TEXT")) Then
                        If Reader_Griglia("Sconto1Vendita5") <> 0 Then
                            Errori = True
                        End If
                    Else
                        If CalcolaValorePercentualeDaTesto(Reader_Griglia("ScontoVendita5TEXT")) <> ConvertiInNumeroPerDB(Reader_Griglia("Sconto1Vendita5")) Then
                            Errori = True
                        End If
                    End If
                End If

                ' Once any pair fails, all six pairs of the article are rewritten, including those
                ' that already agreed. Their values are unchanged by this, because each pair is
                ' rebuilt from its own columns.
                If Errori = True Then
                    NumeroErrori = NumeroErrori + 1

                    ' Each report line shows grid columns 1 and 2 of the row, preceded by a CR/LF
                    ' pair and a dash.
                    MsgErrori = MsgErrori & Chr(13) & Chr(10) & "- " & Griglia.Rows(i).Cells(1).FormattedValue & " :: " & Griglia.Rows(i).Cells(2).FormattedValue


                    g_Comando = "UPDATE TabellaArticoli SET "
                    Testo = ""
                    NumDaPerc = 0
                    If Not IsDBNull(Reader_Griglia("ScontoAcquistoTEXT")) Then
                        Testo = Reader_Griglia("ScontoAcquistoTEXT")
                    End If
                    If Not IsDBNull(Reader_Griglia("Sconto1Acquisto")) Then
                        NumDaPerc = Reader_Griglia("Sconto1Acquisto")
                    End If
                    ' A non-empty text always wins, and the number is recomputed from it. Str
                    ' formats the result with a period as decimal separator, whatever the current
                    ' culture, so the SQL literal stays valid.
                    If Testo <> "" Then
                        g_Comando = g_Comando & "Sconto1Acquisto = " & Str(CalcolaValorePercentualeDaTesto(Testo)) & ", "
                    Else
                        If NumDaPerc <> 0 Then
                            g_Comando = g_Comando & "ScontoAcquistoTEXT = '" & NumDaPerc & "', "
                        Else
                            ' When the text is empty and the number is NULL or zero, both columns
                            ' are reset, which turns a NULL number into 0.
                            g_Comando = g_Comando & "ScontoAcquistoTEXT = '', "
                            g_Comando = g_Comando & "Sconto1Acquisto = 0, "
                        End If
                    End If

                    Testo = ""
                    NumDaPerc = 0
                    If Not IsDBNull(Reader_Griglia("ScontoVendita1TEXT")) Then
                        Testo = Reader_Griglia("ScontoVendita1TEXT")
                    End If
                    If Not IsDBNull(Reader_Griglia("Sconto1Vendita1")) Then
                        NumDaPerc = Reader_Griglia("Sconto1Vendita1")
                    End If
                    If Testo <> "" Then
                        g_Comando = g_Comando & "Sconto1Vendita1 = " & Str(CalcolaValorePercentualeDaTesto(Testo)) & ", "
                    Else
                        If NumDaPerc <> 0 Then
                            g_Comando = g_Comando & "ScontoVendita1TEXT = '" & NumDaPerc & "', "
                        Else
                            g_Comando = g_Comando & "ScontoVendita1TEXT = '', "
                            g_Comando = g_Comando & "Sconto1Vendita1 = 0, "
                        End If
                    End If

                    Testo = ""
                    NumDaPerc = 0
                    If Not IsDBNull(Reader_Griglia("ScontoVendita2TEXT")) Then
                        Testo = Reader_Griglia("ScontoVendita2TEXT")
                    End If
                    If Not IsDBNull(Reader_Griglia("Sconto1Vendita2")) Then
                        NumDaPerc = Reader_Griglia("Sconto1Vendita2")
                    End If
                    If Testo <> "" Then
                        g_Comando = g_Comando & "Sconto1Vendita2 = " & Str(CalcolaValorePercentualeDaTesto(Testo)) & ", "
                    Else
                        If NumDaPerc <> 0 Then
                            g_Comando = g_Comando & "ScontoVendita2TEXT = '" & NumDaPerc & "', "
                        Else
                            g_Comando = g_Comando & "ScontoVendita2TEXT = '', "
                            g_Comando = g_Comando & "Sconto1Vendita2 = 0, "
                        End If
                    End If

                    Testo = ""
                    NumDaPerc = 0
                    If Not IsDBNull(Reader_Griglia("ScontoVendita3TEXT")) Then
                        Testo = Reader_Griglia("ScontoVendita3TEXT")
                    End If
                    If Not IsDBNull(Reader_Griglia("Sconto1Vendita3")) Then
                        NumDaPerc = Reader_Griglia("Sconto1Vendita3")
                    End If
                    If Testo <> "" Then
                        g_Comando = g_Comando & "Sconto1Vendita3 = " & Str(CalcolaValorePercentualeDaTesto(Testo)) & ", "
                    Else
                        If NumDaPerc <> 0 Then
                            g_Comando = g_Comando & "ScontoVendita3TEXT = '" & NumDaPerc & "', "
                        Else
                            g_Comando = g_Comando & "ScontoVendita3TEXT = '', "
                            g_Comando = g_Comando & "Sconto1Vendita3 = 0, "
                        End If
                    End If

                    Testo = ""
                    NumDaPerc = 0
                    If Not IsDBNull(Reader_Griglia("ScontoVendita4TEXT")) Then
                        Testo = Reader_Griglia("ScontoVendita4TEXT")
                    End If
                    If Not IsDBNull(Reader_Griglia("Sconto1Vendita4")) Then
                        NumDaPerc = Reader_Griglia("Sconto1Vendita4")
                    End If
                    If Testo <> "" Then
                        g_Comando = g_Comando & "Sconto1Vendita4 = " & Str(CalcolaValorePercentualeDaTesto(Testo)) & ", "
                    Else
                        If NumDaPerc <> 0 Then
                            g_Comando = g_Comando & "ScontoVendita4TEXT = '" & NumDaPerc & "', "
                        Else
                            g_Comando = g_Comando & "ScontoVendita4TEXT = '', "
                            g_Comando = g_Comando & "Sconto1Vendita4 = 0, "
                        End If
                    End If

                    Testo = ""
                    NumDaPerc = 0
                    If Not IsDBNull(Reader_Griglia("ScontoVendita5TEXT")) Then
                        Testo = Reader_Griglia("ScontoVendita5TEXT")
                    End If
                    If Not IsDBNull(Reader_Griglia("Sconto1Vendita5")) Then
                        NumDaPerc = Reader_Griglia("Sconto1Vendita5")
                    End If
                    If Testo <> "" Then
                        ' The last pair adds no trailing comma, because the WHERE clause follows
                        ' it directly. Its reset branch still ends with "Sconto1Vendita5 = 0 " for
                        ' the same reason.
                        g_Comando = g_Comando & "Sconto1Vendita5 = " & Str(CalcolaValorePercentualeDaTesto(Testo)) & " "
                    Else
                        If NumDaPerc <> 0 Then
                            g_Comando = g_Comando & "ScontoVendita5TEXT = '" & NumDaPerc & "' "
                        Else
                            g_Comando = g_Comando & "ScontoVendita5TEXT = '', "
                            g_Comando = g_Comando & "Sconto1Vendita5 = 0 "
                        End If
                    End If

                    ' The code is bound as a parameter rather than concatenated, so codes
                    ' containing quotes do not break the statement.
                    g_Comando = g_Comando & "WHERE Codice = ?"

                    ' Every statement in the batch carries its own "?" placeholder. The parameters
                    ' are added in the same order, suffixed with the running error count to keep
                    ' the names distinct, so the Nth placeholder binds the Nth corrected code.
                    Testo_Update_Cloud = Testo_Update_Cloud & g_Comando & ";"
                    Comando_UpdateCloud.Parameters.AddWithValue("@Codice" & NumeroErrori, CodiceArticolo)
                    ' Locally each UPDATE runs immediately, while the SELECT reader on the same
                    ' connection is still open.
                    If g_ArchivioinCloud = False Then
                        Comando_Update.CommandText = g_Comando
                        Comando_Update.Connection = ConnessioneDB
                        Comando_Update.Parameters.Clear()
                        Comando_Update.Parameters.AddWithValue("@Codice", CodiceArticolo)
                        Comando_Update.ExecuteNonQuery()
                        Comando_Update.Dispose()
                    End If
                End If



            End If
            ' The reader is closed on every iteration, found or not, before the next row's SELECT
            ' reuses the same command and connection.
            Reader_Griglia.Close()

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()
        Next

        ' The cloud batch runs only when at least one article was corrected. With no mismatches,
        ' Comando_UpdateCloud is never executed.
        If g_ArchivioinCloud = True And Testo_Update_Cloud <> "" Then
            Comando_UpdateCloud.CommandText = Testo_Update_Cloud
            Comando_UpdateCloud.Connection = ConnessioneDB
            Comando_UpdateCloud.ExecuteNonQuery()
            Comando_UpdateCloud.Dispose()
        End If

        ' The Semaforo "Verde" call is made only in cloud mode, matching the "Rosso" call made
        ' before the loop.
        If g_ArchivioinCloud = True Then
            Semaforo("Verde")
        End If


        BloccaSbloccaFormPerCalcoloListini("Sblocca")

        Me.Cursor = Cursors.Default

        ' The timer is started only after the form is unlocked and the cursor is restored.
        TimerProgressBarEsportazione.Enabled = True
        TimerProgressBarEsportazione.Start()

        ' NumeroErrori counts corrected articles, not failing pairs. An article with three
        ' mismatched discounts adds 1.
        If NumeroErrori = 0 Then
            MsgBox("Non sono state rilevate incoerenze!", MsgBoxStyle.Information)
        Else
            MsgBox("Sono state corrette: " & NumeroErrori & " incoerenze!" & Chr(13) & Chr(10) & MsgErrori, MsgBoxStyle.Exclamation)
        End If

        ' The grid is reloaded last, so it shows the values just written back.
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub EsportaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaToolStripMenuItem.Click


    End Sub

End Class
