' Handles the agent commission form's grid clicks, its filter controls and the commission totals.
' Each filter control (agent, dates, document type, customer, town and province, the hide-paid
' checkbox) changes its own field and then calls AggiornaGriglia to reload the grid. A click on
' column 7 toggles the paid flag of one TabellaMovimentiAgenti row in the database and then calls
' CalcolaTotaleProvvigioni. Paired combo boxes (Agente/CodiceAgente, Doc/CodiceDocumento,
' RagioneSociale/IndiceAnagrafica) are filled row by row so that the same index means the same
' record. Every query is built in the shared g_Comando and run on ConnessioneDB.
Imports System.Data.OleDb

Partial Public Class F_ProvvigioniAgenti
    Inherits System.Windows.Forms.Form

#Region "Griglia e Dettaglio"

    ''' <summary>
    ''' Column 7 works as a paid/unpaid switch, but only on rows where columns 5 and 6 hold the same
    ''' number. For example, 120,00 and 120,00 toggles the flag. With 120,00 and 80,00 the click
    ''' falls to the Else branch, and because the column is 7 the document field is cleared.
    ''' </summary>
    Private Sub Griglia_Click(sender As Object, e As EventArgs) Handles Griglia.Click
        'serve per far visualizzare la descrizione dell'oggetto  
        On Error Resume Next

        ' Or evaluates both sides. The handler stops when no row is selected or when the grid has
        ' at most one column.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub

        If Griglia.CurrentCellAddress.X = 7 And ConvertiInNumero(Griglia.Rows(Griglia.CurrentRow.Index).Cells(6).FormattedValue) = ConvertiInNumero(Griglia.Rows(Griglia.CurrentRow.Index).Cells(5).FormattedValue) Then
            ' Set before ClearSelection so that the SelectionChanged event it raises exits early
            ' instead of refilling IndiceDocumento. The flag stays True until a click on a column
            ' other than 7 resets it.
            NonAggiornareDettaglio = True
            Griglia.ClearSelection()
            If Griglia.Rows(Griglia.CurrentRow.Index).Cells(7).Value = 1 Then
                ' Under On Error Resume Next a failed UPDATE would not stop execution. Clearing
                ' Err first and testing it afterwards means the cell and the log change only when
                ' the database write raised no error.
                Err.Clear()
                ImpostaProvvigioneComeNonPagata(Val(Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue))
                If Err.Number <> 0 Then Exit Sub

                Griglia.Rows(Griglia.CurrentRow.Index).Cells(7).Value = 0
                If Not g_DisabilitaLogOperazioni Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica stato provvigione agente (""NON PAGATA"" - " & Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).FormattedValue & " - " & Griglia.Rows(Griglia.CurrentRow.Index).Cells(3).FormattedValue & " € " & Griglia.Rows(Griglia.CurrentRow.Index).Cells(5).FormattedValue & ")", False)
            Else
                Err.Clear()
                ImpostaProvvigioneComePagata(Val(Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue))
                If Err.Number <> 0 Then Exit Sub

                Griglia.Rows(Griglia.CurrentRow.Index).Cells(7).Value = 1
                If Not g_DisabilitaLogOperazioni Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica stato provvigione agente (""PAGATA"" - " & Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).FormattedValue & " - " & Griglia.Rows(Griglia.CurrentRow.Index).Cells(3).FormattedValue & " € " & Griglia.Rows(Griglia.CurrentRow.Index).Cells(5).FormattedValue & ")", False)
            End If

            ' The paid/unpaid split has changed, so the totals are recomputed. The grid itself is
            ' not reloaded; only cell 7 was updated locally.
            CalcolaTotaleProvvigioni()
        Else
            ' A click on column 7 of a row whose columns 5 and 6 differ only clears the document
            ' field.
            If Griglia.CurrentCellAddress.X <> 7 Then
                NonAggiornareDettaglio = False
                IndiceDocumento.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(2).FormattedValue
            Else
                IndiceDocumento.Text = ""
            End If
        End If

        'se non è selezionata nessuna riga pulisco i campi
        If Griglia.Rows(Griglia.CurrentRow.Index).Selected = False Then
            ' After a toggle, ClearSelection has already deselected the current row, so this
            ' branch always empties IndiceDocumento in that case.
            IndiceDocumento.Text = ""
        End If
        On Error GoTo 0
    End Sub

    Private Sub Griglia_SelectionChanged(sender As Object, e As EventArgs) Handles Griglia.SelectionChanged
        On Error Resume Next

        ' Skips updates while a paid-flag toggle is in progress, or after one until a click
        ' elsewhere resets the flag.
        If NonAggiornareDettaglio = True Then Exit Sub

        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub

        ' The current row can differ from the selection, so the document index is shown only when
        ' the current row is itself selected.
        If Griglia.Rows(Griglia.CurrentRow.Index).Selected = True Then
            IndiceDocumento.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(2).FormattedValue
        Else
            IndiceDocumento.Text = ""
        End If
        On Error GoTo 0
    End Sub

    Private Sub Griglia_KeyDown(sender As Object, e As KeyEventArgs) Handles Griglia.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving the current cell down a row when
            ' Enter is pressed.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub Griglia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Griglia.KeyPress
        Dim key As Short = Asc(e.KeyChar)

        'quando premuto il tasto ESC pulisco la griglia
        If key = 27 Then
            IndiceDocumento.Text = ""
            AggiornaGrigliaDettaglio()
            Griglia.ClearSelection()
        Else
            Exit Sub
        End If
    End Sub

#End Region

#Region "Filtri"

    Private Sub Agente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Agente.SelectedIndexChanged
        ' The two combos hold parallel lists. Mirroring the index makes the other combo's handler
        ' run; its assignment back finds the same index, so the echo stops there.
        CodiceAgente.SelectedIndex = Agente.SelectedIndex
        CaricaDatiAgente()
        AggiornaGriglia()
    End Sub

    Sub CaricaDatiAgente()
        ' An empty code (the blank first entry) means no agent filter, so the percentage label is
        ' hidden.
        If CodiceAgente.Text <> "" Then
            PercentualeProvvigioneAgente.Visible = True
            PercentualeProvvigioneAgente.Text = "Prov. (" & TrovaPercentualeAgente(CodiceAgente.Text) & " %)"
        Else
            PercentualeProvvigioneAgente.Visible = False
            PercentualeProvvigioneAgente.Text = ""
        End If
    End Sub

    Private Sub CodiceAgente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CodiceAgente.SelectedIndexChanged
        Agente.SelectedIndex = CodiceAgente.SelectedIndex
        CaricaDatiAgente()
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Reloads both agent combos with active agents only, ordered by name. One Codice and one
    ''' Agente are added per row, so the lists stay index-aligned.
    ''' </summary>
    Sub CaricaAgenti()
        On Error Resume Next
        'Inizializzo la variabile che prendera i dati dal datareader
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader

        Dim Memoria As String

        ' The typed text is saved around Items.Clear and written back, so reloading the list does
        ' not wipe what the user sees.
        Memoria = Agente.Text
        Agente.Text = ""
        Agente.Items.Clear()
        Agente.Text = Memoria

        Memoria = CodiceAgente.Text
        CodiceAgente.Text = ""
        CodiceAgente.Items.Clear()
        CodiceAgente.Text = Memoria

        ' The blank entry at index 0 in both lists stands for no agent selected.
        CodiceAgente.Items.Add("")
        Agente.Items.Add("")


        g_Comando = "Select Codice, Agente FROM TabellaAgenti WHERE Attivo = 1 ORDER BY Agente "
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        reader = cmd.ExecuteReader()

        If reader IsNot Nothing AndAlso reader.HasRows Then
            Do While reader.Read

                CodiceAgente.Items.Add(reader.Item("Codice"))
                Agente.Items.Add(reader.Item("Agente"))

            Loop
        End If
        ' Any error raised here, including by Close when no reader was created, is skipped under
        ' On Error Resume Next.
        reader.Close()
        On Error GoTo 0
    End Sub

    Private Sub Dal_DoubleClick(sender As Object, e As EventArgs) Handles Dal.DoubleClick
        On Error Resume Next
        ' g_DataSelezionata is the channel to the calendar dialog. It is seeded with the current
        ' text, and an empty value after the dialog leaves the field and the grid untouched.
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
            AggiornaGriglia()
        End If
        On Error GoTo 0
    End Sub

    Private Sub Dal_KeyUp(sender As Object, e As KeyEventArgs) Handles Dal.KeyUp
        ' The grid refreshes only when the typed text is accepted by IsDateCris or is empty, so a
        ' date typed halfway does not trigger a reload.
        If IsDateCris(Dal.Text) = True Or Dal.Text = "" Then
            AggiornaGriglia()
        End If
    End Sub

    Private Sub Al_DoubleClick(sender As Object, e As EventArgs) Handles Al.DoubleClick
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
            AggiornaGriglia()
        End If
        On Error GoTo 0
    End Sub

    Private Sub Al_KeyUp(sender As Object, e As KeyEventArgs) Handles Al.KeyUp
        If IsDateCris(Al.Text) = True Or Al.Text = "" Then
            AggiornaGriglia()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the document-type combos from active types in their configured order. Doc shows
    ''' "Documento  (Codice)" at the same index as the bare code in CodiceDocumento.
    ''' </summary>
    Sub CaricaDocumenti()
        On Error Resume Next
        'Inizializzo la variabile che prendera i dati dal datareader
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader

        Dim Memoria As String

        Memoria = CodiceDocumento.Text
        CodiceDocumento.Text = ""
        CodiceDocumento.Items.Clear()
        CodiceDocumento.Text = Memoria
        Doc.Text = ""
        Doc.Items.Clear()

        CodiceDocumento.Items.Add("")
        Doc.Items.Add("")


        g_Comando = "Select * FROM TabellaTipiDiDocumenti WHERE attivo = 1 order by Ordinamento "
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        reader = cmd.ExecuteReader()
        If reader Is Nothing Then Exit Sub

        If reader.HasRows Then
            Do While reader.Read

                CodiceDocumento.Items.Add(reader.Item("Codice"))
                Doc.Items.Add(reader.Item("Documento") & "  (" & reader.Item("Codice") & ")")
                ' The code saved under the F_ProvvigioniAgenti_CodiceDocumento key is restored.
                ' The matching row becomes the selection, and its description is loaded.
                If reader.Item("Codice") = LeggiVarString("F_ProvvigioniAgenti_CodiceDocumento") Then
                    CodiceDocumento.Text = reader.Item("Codice")
                    Doc.SelectedIndex = CodiceDocumento.SelectedIndex
                    CaricaTipoDocumento()
                End If

            Loop
        End If
        reader.Close()
        On Error GoTo 0
    End Sub

    Private Sub CodiceDocumento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CodiceDocumento.SelectedIndexChanged
        ' The code combo drives the document filter. It mirrors its index to Doc, loads the type
        ' description and reloads the grid.
        Doc.SelectedIndex = CodiceDocumento.SelectedIndex
        CaricaTipoDocumento()
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Looks up the description for the code in CodiceDocumento with a parameterised query. When no
    ''' row matches, TipoDocumento is set to empty.
    ''' </summary>
    Sub CaricaTipoDocumento()
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader

        g_Comando = "Select Documento FROM TabellaTipiDiDocumenti where Codice = ? "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("?", CodiceDocumento.Text)
        cmd.Connection = ConnessioneDB
        reader = cmd.ExecuteReader()

        If reader.HasRows Then
            reader.Read()
            TipoDocumento.Text = reader.Item("Documento")
        Else
            TipoDocumento.Text = ""
        End If
        reader.Close()
    End Sub

    Private Sub Doc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Doc.SelectedIndexChanged
        ' Only the index is mirrored here. The description load and the reload come from
        ' CodiceDocumento's handler, which fires when this assignment changes its index.
        CodiceDocumento.SelectedIndex = Doc.SelectedIndex
    End Sub

    ''' <summary>
    ''' Empty date fields remove the period filter.
    ''' </summary>
    Private Sub ResetDate_Click(sender As Object, e As EventArgs) Handles ResetDate.Click
        Dal.Text = ""
        Al.Text = ""
        AggiornaGriglia()
    End Sub

#Region "Ragione Sociale"

    Sub PulisciCampiRagioneSociale()
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
    End Sub

    ''' <summary>
    ''' On Enter, the customer is looked up by code only when no index is loaded yet (Val of empty
    ''' text is 0), and focus then moves to the name field.
    ''' </summary>
    Private Sub CodiceAnagrafica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress
        Dim key As Short = Asc(e.KeyChar)

        If key = 13 Then
            If Val(IndiceAnagrafica.Text) = 0 Then
                CaricaDatiAnagrafica("Codice")
            End If
            RagioneSociale.Focus()
        End If

        'serve che quando premo invio non mi suoni il beep
        If Convert.ToInt32(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub

    Private Sub RagioneSociale_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim key As Short = Asc(e.KeyChar)

        ' Enter in the name field applies the customer filter by reloading the grid.
        If key = 13 Then
            AggiornaGriglia()
        End If

    End Sub

    Private Sub RagioneSociale_KeyUp(sender As Object, e As KeyEventArgs) Handles RagioneSociale.KeyUp
        ' Up and Down are excluded so that browsing the dropdown does not rebuild the list and
        ' lose the position.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
            CaricaComboRagioneSociale()
        End If
    End Sub

    Private Sub RagioneSociale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RagioneSociale.SelectedIndexChanged
        On Error Resume Next

        ' IndiceAnagrafica holds the record index at the same position as each name. A
        ' SelectedIndex of -1 makes Items.Item fail, and the error is skipped.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items.Item(RagioneSociale.SelectedIndex)
        CaricaDatiAnagrafica("Indice")

        AggiornaGriglia()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Suggests up to 99 names that sort at or after the typed text, not only names that start with
    ''' it. Typing "Ro" lists names from "Ro..." onward, including later letters.
    ''' </summary>
    Sub CaricaComboRagioneSociale()
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader

        Dim Memoria As Long
        Dim Memoria1 As Long

        ' The caret and selection are saved because clearing the items resets them in the text
        ' box.
        Memoria = RagioneSociale.SelectionStart
        Memoria1 = RagioneSociale.SelectionLength

        IndiceAnagrafica.Items.Clear()
        RagioneSociale.Items.Clear()

        RagioneSociale.SelectionStart = Memoria
        RagioneSociale.SelectionLength = Memoria1

        g_Comando = " select Top 99 RagioneSociale, indice from tabellaanagrafiche where RagioneSociale >=  ? ORDER by RagioneSociale "
        cmd.CommandText = g_Comando
        cmd.Parameters.AddWithValue("?", RagioneSociale.Text)
        cmd.Connection = ConnessioneDB
        reader = cmd.ExecuteReader()

        If reader.HasRows Then
            Do While reader.Read
                RagioneSociale.Items.Add(reader.Item("RagioneSociale"))
                IndiceAnagrafica.Items.Add(reader.Item("Indice"))
            Loop
        End If

        reader.Close()
    End Sub

    ''' <summary>
    ''' CaricaDa picks the lookup key. "Indice" uses the numeric index already in IndiceAnagrafica,
    ''' and the other keys use parameters. Only the first matching row is read.
    ''' </summary>
    Sub CaricaDatiAnagrafica(CaricaDa As String)
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader

        If CaricaDa = "Indice" Then g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = ? "
            cmd.Parameters.AddWithValue("?", CodiceAnagrafica.Text)
        End If
        If CaricaDa = "PartitaIva" Then
            ' A VAT number matches whether it is stored bare or with the "IT" prefix.
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ?"
            cmd.Parameters.AddWithValue("?", PartitaIva.Text)
            cmd.Parameters.AddWithValue("?", "IT" & PartitaIva.Text)
        End If
        If CaricaDa = "CodiceFiscale" Then
            g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = ? "
            cmd.Parameters.AddWithValue("?", CodiceFiscale.Text)
        End If
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        reader = cmd.ExecuteReader()

        ' When no row matches, the fields keep what the user typed.
        If reader.HasRows Then
            reader.Read()
            ' For lookups other than "Indice", the index is taken from the found row so that later
            ' filtering uses it.
            If CaricaDa = "Codice" Then IndiceAnagrafica.Text = reader.Item("Indice")
            If CaricaDa = "PartitaIva" Then IndiceAnagrafica.Text = reader.Item("Indice")
            If CaricaDa = "CodiceFiscale" Then IndiceAnagrafica.Text = reader.Item("Indice")

            CodiceAnagrafica.Text = reader.Item("Codice")
            RagioneSociale.Text = reader.Item("RagioneSociale")
            PartitaIva.Text = reader.Item("PartitaIva")
            CodiceFiscale.Text = reader.Item("CodiceFiscale")

        End If

        reader.Close()
    End Sub

    Private Sub ResetRagioneSociale_Click(sender As Object, e As EventArgs) Handles ResetRagioneSociale.Click
        PulisciCampiRagioneSociale()
        AggiornaGriglia()
    End Sub

    Private Sub PartitaIva_KeyUp(sender As Object, e As KeyEventArgs) Handles PartitaIva.KeyUp
        ' Runs on every key release. The fields fill as soon as the typed text exactly matches a
        ' stored VAT number, with or without "IT".
        If PartitaIva.Text <> "" Then
            If CercaAnagraficaDa("PartitaIva") = True Then
                CaricaDatiAnagrafica("PartitaIva")
            End If
        End If
    End Sub

    Private Sub CodiceFiscale_KeyUp(sender As Object, e As KeyEventArgs) Handles CodiceFiscale.KeyUp
        If CodiceFiscale.Text <> "" Then
            If CercaAnagraficaDa("CodiceFiscale") = True Then
                CaricaDatiAnagrafica("CodiceFiscale")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one customer row has the typed VAT number or tax code. It only
    ''' tests for existence and reads no data.
    ''' </summary>
    Function CercaAnagraficaDa(CercaDa As String) As Boolean
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader

        CercaAnagraficaDa = False

        If CercaDa = "PartitaIva" Then
            g_Comando = " select Indice from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ? "
            cmd.Parameters.AddWithValue("?", PartitaIva.Text)
            cmd.Parameters.AddWithValue("?", "IT" & PartitaIva.Text)
        End If
        If CercaDa = "CodiceFiscale" Then
            g_Comando = " select Indice from TabellaAnagrafiche where CodiceFiscale = ? "
            cmd.Parameters.AddWithValue("?", CodiceFiscale.Text)
        End If
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        reader = cmd.ExecuteReader()

        If reader.HasRows Then
            CercaAnagraficaDa = True
        Else
            CercaAnagraficaDa = False
        End If

        reader.Close()
    End Function

#End Region

    Private Sub ResetCampiComuneProvincia_Click(sender As Object, e As EventArgs) Handles ResetCampiComuneProvincia.Click
        Comune.Text = ""
        Provincia.Text = ""
        AggiornaGriglia()
    End Sub

    Private Sub Comune_KeyUp(sender As Object, e As KeyEventArgs) Handles Comune.KeyUp
        ' Every key release in the town or province field reloads the grid.
        AggiornaGriglia()
    End Sub

    Private Sub Provincia_KeyUp(sender As Object, e As KeyEventArgs) Handles Provincia.KeyUp
        AggiornaGriglia()
    End Sub

#End Region

#Region "Totali Provvigioni"

    ''' <summary>
    ''' Fills four labels from sums over TabellaMovimentiAgenti narrowed by the text QueryGenerale
    ''' appends after each fixed condition. The first query also honours the hide-paid checkbox; the
    ''' paid and to-pay queries do not.
    ''' </summary>
    Sub CalcolaTotaleProvvigioni()
        Dim cmd As New OleDbCommand
        Dim reader1 As OleDbDataReader
        Dim reader2 As OleDbDataReader
        Dim reader3 As OleDbDataReader

        g_Comando = "Select sum(Provvigione) as TotaleProvvigione, sum(ProvvigioneMaturata) as TotaleProvvigioneMaturata from TabellaMovimentiAgenti where Indice > 0 " & QueryGenerale()

        If NascondiProvvigioniPagate.Checked = True Then
            g_Comando += " and ProvvigionePagata = 0 "
        End If

        ' For the cloud archive, the query text is passed through TraduciQueryPerSQL before
        ' running.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        reader1 = cmd.ExecuteReader()

        If reader1.HasRows Then
            reader1.Read()
            If Not IsDBNull(reader1.Item("TotaleProvvigione")) Then
                TotaleProvvigioni.Text = FormatNumber(reader1.Item("TotaleProvvigione"), g_DecimaliValuta) & " €"
            Else
                ' A SUM over zero matching rows returns DBNull, which is shown as zero.
                TotaleProvvigioni.Text = "0,00 €"
            End If
            If Not IsDBNull(reader1.Item("TotaleProvvigioneMaturata")) Then
                TotaleProvvigioniMaturate.Text = FormatNumber(reader1.Item("TotaleProvvigioneMaturata"), g_DecimaliValuta) & " €"
            Else
                TotaleProvvigioniMaturate.Text = "0,00 €"
            End If

        Else
            TotaleProvvigioni.Text = "0,00 €"
            TotaleProvvigioniMaturate.Text = "0,00 €"

        End If

        reader1.Close()

#Region "Calcolo Provvigioni Pagate"

        ' The paid total sums the matured column of rows flagged as paid.
        g_Comando = "Select sum(ProvvigioneMaturata) as TotaleProvvigioniPagate from TabellaMovimentiAgenti where ProvvigionePagata = 1 " & QueryGenerale()

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        reader2 = cmd.ExecuteReader()

        If reader2.HasRows Then
            reader2.Read()
            If Not IsDBNull(reader2.Item("TotaleProvvigioniPagate")) Then
                TotaleProvvigioniPagate.Text = FormatNumber(reader2.Item("TotaleProvvigioniPagate"), g_DecimaliValuta) & " €"
            Else
                TotaleProvvigioniPagate.Text = "0,00 €"
            End If
        Else
            TotaleProvvigioniPagate.Text = "0,00 €"
        End If

        reader2.Close()
#End Region

#Region "Calcolo Provvigioni da Pagare"
        ' The amount to pay counts only unpaid rows whose matured amount equals the full
        ' commission.
        g_Comando = "Select sum(ProvvigioneMaturata) as TotaleProvvigioniDaPagare from TabellaMovimentiAgenti where ProvvigionePagata = 0 and ProvvigioneMaturata = Provvigione " & QueryGenerale()

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        reader3 = cmd.ExecuteReader()

        If reader3.HasRows Then
            reader3.Read()
            If Not IsDBNull(reader3.Item("TotaleProvvigioniDaPagare")) Then
                TotaleProvvigioniDaPagare.Text = FormatNumber(reader3.Item("TotaleProvvigioniDaPagare"), g_DecimaliValuta) & " €"
            Else
                TotaleProvvigioniDaPagare.Text = "0,00 €"
            End If
        Else
            TotaleProvvigioniDaPagare.Text = "0,00 €"
        End If

        reader3.Close()
#End Region

        ' Computed from the label texts, not from another query. With a total of 500,00 and
        ' matured 320,00, it shows 180,00.
        TotaleProvvigioniDaMaturare.Text = FormatNumber(ConvertiInNumero(TotaleProvvigioni.Text) - ConvertiInNumero(TotaleProvvigioniMaturate.Text), g_DecimaliValuta) & " €"

    End Sub

    ''' <summary>
    ''' Sets the paid flag on the single row with this Indice. The value is written into the SQL as
    ''' a number.
    ''' </summary>
    Sub ImpostaProvvigioneComePagata(Indice As Long)
        Dim cmd As New OleDbCommand

        g_Comando = "UPDATE TabellaMovimentiAgenti SET "
        g_Comando += "ProvvigionePagata = 1 "
        g_Comando += "WHERE Indice = " & Val(Indice) & ""

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()

        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Clears the paid flag on the single row with this Indice.
    ''' </summary>
    Sub ImpostaProvvigioneComeNonPagata(Indice As Long)
        Dim cmd As New OleDbCommand

        g_Comando = "UPDATE TabellaMovimentiAgenti SET "
        g_Comando += "ProvvigionePagata = 0 "
        g_Comando += "WHERE Indice = " & Val(Indice) & ""

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        cmd.ExecuteNonQuery()

        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Styles column 6 against column 5 on every row. Equal values turn orange and bold. When
    ''' column 6 falls short of column 5 in the direction of its sign, the cell turns light gray and
    ''' bold: 100 and 40 gives gray, and -100 and -40 also gives gray. 0 and 0 gives orange only.
    ''' </summary>
    Sub ColoraProvvigioni()
        Dim x As Integer
        Dim Totale As Double = 0
        Dim TotaleProvvigione As Double = 0

        For x = 0 To Griglia.RowCount - 1

            Totale = ConvertiInNumero(Griglia.Rows(x).Cells(5).FormattedValue)
            TotaleProvvigione = ConvertiInNumero(Griglia.Rows(x).Cells(6).FormattedValue)

            If Totale = TotaleProvvigione Then
                Griglia.Item(6, x).Style.ForeColor = Color.FromArgb(255, 128, 0)
                Griglia.Item(6, x).Style.Font = New Font("Arial", 9, FontStyle.Bold)

            End If


            If Totale > 0 Then
                If Totale > TotaleProvvigione Then
                    Griglia.Item(6, x).Style.ForeColor = Color.LightGray
                    Griglia.Item(6, x).Style.Font = New Font("Arial", 9, FontStyle.Bold)
                End If
            Else
                If Totale < TotaleProvvigione Then
                    Griglia.Item(6, x).Style.ForeColor = Color.LightGray
                    Griglia.Item(6, x).Style.Font = New Font("Arial", 9, FontStyle.Bold)
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Handled on MouseUp, when Checked already holds the new state. A toggle made with the
    ''' keyboard does not trigger this reload.
    ''' </summary>
    Private Sub NascondiProvvigioniPagate_MouseUp(sender As Object, e As MouseEventArgs) Handles NascondiProvvigioniPagate.MouseUp
        AggiornaGriglia()
    End Sub

#End Region

End Class
