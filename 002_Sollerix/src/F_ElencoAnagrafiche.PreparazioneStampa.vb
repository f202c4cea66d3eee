' Fills the print table TabellaStampa from the rows currently shown in the Griglia grid, and
' handles events of the same form. PreparaStampa empties the table, then builds one record per
' grid row by folding each visible, non-empty cell into one of sixteen text fields, chosen by the
' column header. The three MouseUp handlers store the state of the SoloAttivi, SoloNonAttivi and
' Tutti filters and then rebuild the grid through AggiornaGriglia. The GotFocus handlers of Campo1
' and Campo2 fill their drop-down lists with values already stored in TabellaAnagrafiche.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Imports System.Data.OleDb
Imports System.Resources

Partial Public Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds TabellaStampa from scratch, one record per grid row except rows whose second cell
    ''' shows CLIGEN. Each record's fields are assembled from cells of the visible columns, so what
    ''' is printed follows the grid's current column layout and filter.
    ''' </summary>
    Public Sub PreparaStampa()
        ' Any runtime error shows its message and then execution resumes at the next statement. A
        ' failed insert therefore skips only that row, and the rest of the grid is still
        ' processed.
        On Error GoTo Errore
        Dim CmdInserisciDati As New OleDbCommand


        Dim RigaStampaCognome As String
        Dim RigaStampaIndirizzo As String
        Dim RigaStampaPIVA As String
        Dim RigaStampaTelefono As String
        Dim RigaStampaWebEmail As String
        Dim i As Integer

        Dim RigaStampaAgente As String

        Dim RigaStampaCodice As String
        Dim RigaStampaRagioneSociale As String
        Dim RigaStampaNome As String

        Dim RigaStampaTabella1 As String
        Dim RigaStampaTabella2 As String
        Dim RigaStampaTabella3 As String
        Dim RigaStampaTabella4 As String
        Dim RigaStampaTabella5 As String
        Dim RigaStampaTabella6 As String
        Dim RigaStampaTabella7 As String
        Dim RigaStampaTabella8 As String
        Dim RigaStampaTabella9 As String

        ' The bar advances once per grid row, including skipped CLIGEN rows, so it reaches Maximum
        ' exactly at the end. This method never hides it again.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        ProgressBarMenu.Visible = True

        ' Clears all earlier print data first, so the table holds only the rows produced by this
        ' run.
        g_Comando = "DELETE from TabellaStampa "

        CmdInserisciDati.CommandText = g_Comando
        ' The print table sits on ConnessioneDBLSollerix, while the suggestion queries below read
        ' from ConnessioneDB.
        CmdInserisciDati.Connection = ConnessioneDBLSollerix
        CmdInserisciDati.ExecuteNonQuery()

        CmdInserisciDati.Dispose()

        RigaStampaCodice = ""
        RigaStampaRagioneSociale = ""
        RigaStampaNome = ""
        RigaStampaCognome = ""
        RigaStampaIndirizzo = ""
        RigaStampaPIVA = ""
        RigaStampaTelefono = ""
        RigaStampaWebEmail = ""
        RigaStampaTabella1 = ""
        RigaStampaTabella2 = ""
        RigaStampaTabella3 = ""
        RigaStampaTabella4 = ""
        RigaStampaTabella5 = ""
        RigaStampaTabella6 = ""
        RigaStampaTabella7 = ""
        RigaStampaTabella8 = ""
        RigaStampaTabella9 = ""

        RigaStampaAgente = ""

        ' Every field is reset at the top of each row, so no value from one row carries into the
        ' next row's record.
        If Griglia.Rows.Count > 0 Then
            For j As Integer = 0 To Griglia.RowCount - 1


                RigaStampaCodice = ""
                RigaStampaRagioneSociale = ""
                RigaStampaNome = ""
                RigaStampaCognome = ""
                RigaStampaIndirizzo = ""
                RigaStampaPIVA = ""
                RigaStampaTelefono = ""
                RigaStampaWebEmail = ""
                RigaStampaTabella1 = ""
                RigaStampaTabella2 = ""
                RigaStampaTabella3 = ""
                RigaStampaTabella4 = ""
                RigaStampaTabella5 = ""
                RigaStampaTabella6 = ""
                RigaStampaTabella7 = ""
                RigaStampaTabella8 = ""
                RigaStampaTabella9 = ""

                RigaStampaAgente = ""

                ' Rows whose second cell shows CLIGEN produce no record, but they still advance
                ' the progress bar below.
                If Griglia.Rows(j).Cells(1).FormattedValue <> "CLIGEN" Then

                    ' The upper limit ColumnCount - 3 leaves the grid's last two columns out of
                    ' the record.
                    For i = 0 To Griglia.ColumnCount - 3
                        If Griglia.Columns(i).Visible Then
                            If Griglia.Rows(j).Cells(i).FormattedValue <> "" Then

                                ' The header text chooses the target field. A header that matches
                                ' no case is ignored. Cases are tested in order, so the first
                                ' match wins.
                                Select Case Griglia.Columns(i).HeaderText
                                    Case "Codice"
                                        ' Codice overwrites the field, while Ragione Sociale
                                        ' appends to it, so this relies on the Codice column
                                        ' coming before Ragione Sociale. For example, "C01" and
                                        ' "Alfa" give "C01 - Alfa".
                                        RigaStampaCodice = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case "Ragione Sociale"
                                        RigaStampaCodice = RigaStampaCodice & " - " & Griglia.Rows(j).Cells(i).FormattedValue
                                    Case "Nome"
                                        RigaStampaNome = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case "Cognome"
                                        RigaStampaCognome = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case "Indirizzo"
                                        If Griglia.Rows(j).Cells(i).FormattedValue <> "" Then
                                            RigaStampaIndirizzo = Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    ' Cap, Comune and Stato are joined with " - ", and Pr is
                                    ' wrapped in parentheses. For example, address "A", Cap "1",
                                    ' Comune "B", Pr "C" and Stato "D" give "A - 1 - B (C) - D". A
                                    ' missing earlier part adds no leading separator.
                                    Case "Cap"
                                        If RigaStampaIndirizzo <> "" Then
                                            RigaStampaIndirizzo = RigaStampaIndirizzo & " - " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaIndirizzo = Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Comune"
                                        If RigaStampaIndirizzo <> "" Then
                                            RigaStampaIndirizzo = RigaStampaIndirizzo & " - " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaIndirizzo = Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Pr"
                                        If RigaStampaIndirizzo <> "" Then
                                            RigaStampaIndirizzo = RigaStampaIndirizzo & " (" & Griglia.Rows(j).Cells(i).FormattedValue & ")"
                                        Else
                                            RigaStampaIndirizzo = "(" & Griglia.Rows(j).Cells(i).FormattedValue & ")"
                                        End If
                                    Case "Stato"
                                        If RigaStampaIndirizzo <> "" Then
                                            RigaStampaIndirizzo = RigaStampaIndirizzo & " - " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaIndirizzo = Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "P.Iva"
                                        ' P.Iva overwrites the field, while C.F., Ident. FE and
                                        ' PEC append to it, so anything those columns added before
                                        ' P.Iva is lost. The same holds for Email 1 within the
                                        ' web/email field.
                                        RigaStampaPIVA = "P.Iva " & Griglia.Rows(j).Cells(i).FormattedValue
                                    Case "C.F."
                                        If RigaStampaPIVA <> "" Then
                                            RigaStampaPIVA = RigaStampaPIVA & " - C.F. " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaPIVA = "C.F. " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Ident. FE"
                                        If RigaStampaPIVA <> "" Then
                                            RigaStampaPIVA = RigaStampaPIVA & " - Identificativo FE: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaPIVA = "Identificativo FE: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "PEC"
                                        If RigaStampaPIVA <> "" Then
                                            RigaStampaPIVA = RigaStampaPIVA & " - PEC: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaPIVA = "PEC: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Tel. Casa"
                                        If RigaStampaTelefono <> "" Then
                                            RigaStampaTelefono = RigaStampaTelefono & " - Tel. Casa " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaTelefono = "Tel. Casa " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Tel. Uff."
                                        If RigaStampaTelefono <> "" Then
                                            RigaStampaTelefono = RigaStampaTelefono & " - Tel. Uff. " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaTelefono = "Tel. Uff. " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Cell. Casa"
                                        If RigaStampaTelefono <> "" Then
                                            RigaStampaTelefono = RigaStampaTelefono & " - Cell. Casa " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaTelefono = "Cell. Casa " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Cell. Uff."
                                        If RigaStampaTelefono <> "" Then
                                            RigaStampaTelefono = RigaStampaTelefono & " - Cell. Uff. " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaTelefono = "Cell. Uff. " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Fax"
                                        If RigaStampaTelefono <> "" Then
                                            RigaStampaTelefono = RigaStampaTelefono & " - Fax " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaTelefono = "Fax " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Email 1"
                                        RigaStampaWebEmail = "Email 1: " & Griglia.Rows(j).Cells(i).FormattedValue
                                    Case "Email 2"
                                        If RigaStampaWebEmail <> "" Then
                                            RigaStampaWebEmail = RigaStampaWebEmail & " - Email 2: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaWebEmail = "Email 2: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Sito Web 1"
                                        If RigaStampaWebEmail <> "" Then
                                            RigaStampaWebEmail = RigaStampaWebEmail & " - Web 1: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaWebEmail = "Web 1: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    Case "Sito Web 2"
                                        If RigaStampaWebEmail <> "" Then
                                            RigaStampaWebEmail = RigaStampaWebEmail & " - Web 2: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        Else
                                            RigaStampaWebEmail = "Web 2: " & Griglia.Rows(j).Cells(i).FormattedValue
                                        End If
                                    ' A header matches a label when it equals the label's text
                                    ' minus its last three characters. For example, a 7-character
                                    ' label matches a header equal to its first 4 characters. A
                                    ' label shorter than three characters gives a negative length
                                    ' here, which raises an error that the handler reports.
                                    Case Mid(LabelCampo1.Text, 1, Len(LabelCampo1.Text) - 3)
                                        RigaStampaTabella1 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case Mid(LabelCampo2.Text, 1, Len(LabelCampo2.Text) - 3)
                                        RigaStampaTabella2 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case Mid(LabelCampo3.Text, 1, Len(LabelCampo3.Text) - 3)
                                        RigaStampaTabella3 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case Mid(LabelCampo4.Text, 1, Len(LabelCampo4.Text) - 3)
                                        RigaStampaTabella4 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case Mid(LabelCampo5.Text, 1, Len(LabelCampo5.Text) - 3)
                                        RigaStampaTabella5 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case Mid(LabelCampo6.Text, 1, Len(LabelCampo6.Text) - 3)
                                        RigaStampaTabella6 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case Mid(LabelCampo7.Text, 1, Len(LabelCampo7.Text) - 3)
                                        RigaStampaTabella7 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case Mid(LabelCampo8.Text, 1, Len(LabelCampo8.Text) - 3)
                                        RigaStampaTabella8 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case Mid(LabelCampo9.Text, 1, Len(LabelCampo9.Text) - 3)
                                        RigaStampaTabella9 = Griglia.Rows(j).Cells(i).FormattedValue
                                    Case "Agente"
                                        RigaStampaAgente = "Agente " & Griglia.Rows(j).Cells(i).FormattedValue
                                End Select

                            End If
                        End If
                    Next
                    ' The sixteen columns receive code with company name, full name, address, tax
                    ' data, phones, web/email, the nine label-matched values and the agent, in
                    ' that order.
                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5, Descrizione6, Descrizione7, Descrizione8, Descrizione9, Descrizione10, Descrizione11, Descrizione12, Descrizione13, Descrizione14, Descrizione15, Descrizione16) "
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

                    CmdInserisciDati.CommandText = g_Comando
                    CmdInserisciDati.Connection = ConnessioneDBLSollerix
                    CmdInserisciDati.Parameters.Clear()
                    ' OleDb binds "?" placeholders by position, not by name, so the order of these
                    ' AddWithValue calls must match the column list above.
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaCodice)
                    ' When both name and surname are empty, this field stores a single space
                    ' rather than an empty string.
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaNome & " " & RigaStampaCognome)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaIndirizzo)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaPIVA)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTelefono)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaWebEmail)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella1)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella2)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella3)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella4)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella5)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella6)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella7)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella8)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaTabella9)
                    CmdInserisciDati.Parameters.AddWithValue("?", RigaStampaAgente)
                    CmdInserisciDati.ExecuteNonQuery()

                    CmdInserisciDati.Dispose()

                End If

                ' This runs for both kinds of row, inserted and skipped, so the progress value
                ' counts grid rows, not records written.
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1

                ' This repaints the progress bar while a long grid is processed. Other queued
                ' form events, such as the filter handlers that call AggiornaGriglia, do not run
                ' here while Griglia is being read.
                ProgressBarMenu.Refresh()

            Next
        End If

        ' Turns off the handler before the normal exit so that code after the loop does not fall
        ' into the Errore label.
        On Error GoTo 0
        Exit Sub
Errore:
        ' Resume Next continues with the statement after the one that failed, which may be inside
        ' the row loop.
        MsgBox(Err.Description)
        Resume Next

    End Sub

    ''' <summary>
    ''' Stores all three filter options, not just the clicked one, so the saved values match what is
    ''' shown. It then reloads the grid with the new filter.
    ''' </summary>
    Private Sub SoloAttivi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloAttivi.MouseUp

        ScriviVarInteger("F_ElencoAnagrafiche_SoloAttivi", ConvertiTrueFalse(SoloAttivi.Checked))
        ScriviVarInteger("F_ElencoAnagrafiche_Tutti", ConvertiTrueFalse(Tutti.Checked))
        ScriviVarInteger("F_ElencoAnagrafiche_SoloNonAttivi", ConvertiTrueFalse(SoloNonAttivi.Checked))

        AggiornaGriglia()

    End Sub
    ''' <summary>
    ''' Same as the SoloAttivi handler: all three options are saved before the grid is rebuilt.
    ''' </summary>
    Private Sub SoloNonAttivi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloNonAttivi.MouseUp

        ScriviVarInteger("F_ElencoAnagrafiche_SoloNonAttivi", ConvertiTrueFalse(SoloNonAttivi.Checked))
        ScriviVarInteger("F_ElencoAnagrafiche_Tutti", ConvertiTrueFalse(Tutti.Checked))
        ScriviVarInteger("F_ElencoAnagrafiche_SoloAttivi", ConvertiTrueFalse(SoloAttivi.Checked))

        AggiornaGriglia()

    End Sub
    ''' <summary>
    ''' Same as the other filter handlers: all three states are written, then AggiornaGriglia
    ''' reloads the grid.
    ''' </summary>
    Private Sub Tutti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tutti.MouseUp

        ScriviVarInteger("F_ElencoAnagrafiche_Tutti", ConvertiTrueFalse(Tutti.Checked))
        ScriviVarInteger("F_ElencoAnagrafiche_SoloAttivi", ConvertiTrueFalse(SoloAttivi.Checked))
        ScriviVarInteger("F_ElencoAnagrafiche_SoloNonAttivi", ConvertiTrueFalse(SoloNonAttivi.Checked))
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Refills the Campo1 drop-down with stored Campo1 values that sort at or after what is typed.
    ''' This happens each time the control gets focus, so the list reflects the current text.
    ''' </summary>
    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus
        Dim Cmd As New OleDbCommand
        Dim Reader As OleDbDataReader

        ' The label is hidden while the field has focus. Its text is also used by PreparaStampa to
        ' match a grid column header.
        LabelCampo1.Visible = False

        ' The caret and selection are saved before Items.Clear() and restored after it, so
        ' clearing the list does not move the user's cursor or selection.
        Dim Start As Long = Campo1.SelectionStart
        Dim length As Long = Campo1.SelectionLength


        Campo1.Items.Clear()

        Campo1.SelectionStart = Start
        Campo1.SelectionLength = length

        ' GROUP BY returns each distinct value once, sorted. TOP 99 caps the list at 99 entries.
        g_Comando = " select Top 99 Campo1 from TabellaAnagrafiche where Campo1 >= ? " & " group by Campo1 ORDER by Campo1 "

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        ' The typed text plus a trailing space is the lower bound. For example, typing "AB"
        ' queries values greater than or equal to "AB ".
        Cmd.Parameters.AddWithValue("?", Campo1.Text & " ")

        Reader = Cmd.ExecuteReader

        If Reader.HasRows Then
            While Reader.Read


                ' Empty stored values are left out, so the list holds only non-empty entries.
                If Reader("Campo1") <> "" Then
                    Campo1.Items.Add(Reader("Campo1"))
                End If

            End While
        End If

        Reader.Close()

    End Sub

    ''' <summary>
    ''' Same as Campo1_GotFocus, but for the Campo2 column and LabelCampo2: it hides the label,
    ''' keeps the selection, and lists up to 99 distinct non-empty values at or after the typed
    ''' text.
    ''' </summary>
    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus
        Dim Cmd As New OleDbCommand
        Dim Reader As OleDbDataReader

        LabelCampo2.Visible = False

        Dim Start As Long = Campo2.SelectionStart
        Dim length As Long = Campo2.SelectionLength


        Campo2.Items.Clear()

        Campo2.SelectionStart = Start
        Campo2.SelectionLength = length

        g_Comando = " select Top 99 Campo2 from TabellaAnagrafiche where Campo2 >= ? " & " group by Campo2 ORDER by Campo2 "

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.Parameters.AddWithValue("?", Campo2.Text & " ")

        Reader = Cmd.ExecuteReader

        If Reader.HasRows Then
            While Reader.Read


                If Reader("Campo2") <> "" Then
                    Campo2.Items.Add(Reader("Campo2"))
                End If

            End While
        End If

        Reader.Close()

    End Sub

End Class
