' Turns an intervention or repair sheet into a new document on F_Documenti, and keeps the sheet's
' assignee and appointment controls in step. The Trasforma click handler runs its guards in a
' fixed order, each able to stop the process: a sheet is loaded, a target code is chosen, pending
' edits are resolved, a duplicate check runs, and EsistenzaDataDocumentoAntecedente checks the
' date. After the user confirms, it may set Fatturato on the sheet, reopens F_Documenti, copies
' the header and description rows, then copies every grid row column by column while recalculating
' totals. The Modificato flag is set by several handlers and checked before transforming.
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True, after warning the user, when the proposed date and number would break
    ''' chronological order within the same year. For example, proposing number 5 on 10 March
    ''' clashes with a stored number 3 dated 20 March.
    ''' </summary>
    Public Function EsistenzaDataDocumentoAntecedente() As Boolean
        Dim ComandoSql As New OleDb.OleDbCommand
        Dim Ris As OleDb.OleDbDataReader
        Dim RisGruppo As OleDb.OleDbDataReader

        ' Stays False when no stored document matches, so the caller continues.
        EsistenzaDataDocumentoAntecedente = False

        ' With no numbering group, only documents with the same document code are compared.
        If GruppoNumerazioneTrasforma.Text = "" Then

            ' Only documents in the same calendar year as the proposed date are compared; Val
            ' gives 0 for non-numeric number text, and DateValue raises an error when the date
            ' text cannot be parsed.
            g_Comando = " Select Indice FROM TabellaDocumenti" & " WHERE TabellaDocumenti.CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "'" & " and Year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumentoTrasforma.Text)) & "  and ((TabellaDocumenti.datadocumento > datevalue('" & DateValue(DataDocumentoTrasforma.Text) & "')" & " and TabellaDocumenti.numerodocumento < " & Val(NumeroDocumentoTrasforma.Text) & ")" & "  or (TabellaDocumenti.datadocumento < datevalue('" & DateValue(DataDocumentoTrasforma.Text) & "')" & " and TabellaDocumenti.numerodocumento > " & Val(NumeroDocumentoTrasforma.Text) & "))"

            ' In cloud mode the query is passed through TraduciQueryPerSQL before it runs.
            If g_ArchivioinCloud = True Then
                g_Comando = TraduciQueryPerSQL(g_Comando)
            End If
            ComandoSql.CommandText = g_Comando
            ComandoSql.Connection = ConnessioneDB
            Ris = ComandoSql.ExecuteReader
            ' One matching row is enough; no field of it is read.
            If Ris.HasRows Then
                Ris.Read()
                EsistenzaDataDocumentoAntecedente = True
                MsgBox("Attenzione, ci sono incongruenze nella data del documento (non può essere inferiore a quella di un documento precedente o maggiore di quella di un documento successivo), impossibile memorizzare!", MsgBoxStyle.Information)
            End If
            Ris.Close()

        Else

            ' The join attaches each document to its type's group, so all document types sharing
            ' the group are compared together; a document whose code has no type row gets a null
            ' group and never matches.
            g_Comando = " select TabellaDocumenti.Indice from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento " & " where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazioneTrasforma.Text) & "'" & " and Year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumentoTrasforma.Text)) & "  and ((TabellaDocumenti.datadocumento > datevalue('" & DateValue(DataDocumentoTrasforma.Text) & "')" & " and TabellaDocumenti.numerodocumento < " & Val(NumeroDocumentoTrasforma.Text) & ")" & "  or (TabellaDocumenti.datadocumento < datevalue('" & DateValue(DataDocumentoTrasforma.Text) & "')" & " and TabellaDocumenti.numerodocumento > " & Val(NumeroDocumentoTrasforma.Text) & " )) "

            If g_ArchivioinCloud = True Then
                g_Comando = TraduciQueryPerSQL(g_Comando)
            End If
            ComandoSql.CommandText = g_Comando
            ComandoSql.Connection = ConnessioneDB
            RisGruppo = ComandoSql.ExecuteReader
            If RisGruppo.HasRows Then
                RisGruppo.Read()
                EsistenzaDataDocumentoAntecedente = True
                MsgBox("Attenzione, ci sono incongruenze nella data del documento (non può essere inferiore a quella di un documento precedente o maggiore di quella di un documento successivo), impossibile memorizzare!", MsgBoxStyle.Information)
            End If
            RisGruppo.Close()

        End If


    End Function

    Private Sub ImpostaComeFatturato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImpostaComeFatturato.MouseUp
        ' A Boolean's GetHashCode is 1 for True and 0 for False, so the checkbox state is stored
        ' as an integer under this key.
        ScriviVarInteger("F_SchedaAssistenza_ImpostaComeFatturato", Me.ImpostaComeFatturato.Checked.GetHashCode)
    End Sub

    Private Sub Trasforma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trasforma.Click
        Dim ComandoSql As New OleDb.OleDbCommand
        Dim riga As Integer

        ' An empty or zero index means no sheet is loaded.
        If Val(Me.Indice.Text) = 0 Then
            MsgBox("Attenzione, nessuna scheda assistenza selezionata!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Me.CodiceDocumentoTrasforma.Text = "" Then
            MsgBox("Attenzione selezionare il codice documento da creare!", MsgBoxStyle.Critical)
            Me.CodiceDocumentoTrasforma.Focus()
            Exit Sub
        End If

        ' Unsaved edits must be handled first; VerificaModificato returning False cancels the
        ' transformation.
        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        If EsistenzaDocumentoDaCreareInTrasformazione() = True Then
            Exit Sub
        End If

        If EsistenzaDataDocumentoAntecedente() = True Then
            Exit Sub
        End If

        If MsgBox("Procedere con la creazione del documento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        ' The sheet is updated only when the option is visible and ticked and the sheet is not
        ' already marked Fatturato. The reference text fills the ? placeholder, e.g. number 12
        ' with series /B gives "n° 12/B".
        If Me.ImpostaComeFatturato.Visible = True And ImpostaComeFatturato.Checked = True And Trim(Me.DocumentoDiRiferimento.Text = "") And Me.Fatturato.Checked = False Then
            g_Comando = "UPDATE TabellaSchedaAssistenza SET " & "Fatturato = 1" & ", " & "DocumentoDiRiferimento = ?" & " WHERE Indice = " & Val(Me.Indice.Text) & " "

            ComandoSql.CommandText = g_Comando
            ComandoSql.Connection = ConnessioneDB
            ComandoSql.Parameters.AddWithValue("@DocumentoDiRiferimento", Me.TipoDocumentoTrasforma.Text & " n° " & Me.NumeroDocumentoTrasforma.Text & Me.SerieDocumentoTrasforma.Text & " del " & Me.DataDocumentoTrasforma.Text)
            ComandoSql.ExecuteNonQuery()
            ComandoSql.Dispose()
        End If

        ' Closing before showing makes Show open a new default instance, so no rows from an
        ' earlier document remain.
        F_Documenti.Close()
        F_Documenti.Show()

        ' Suppresses F_Documenti's document-type change handling while the header fields are
        ' filled, and is cleared right after.
        NonFareSelectChangeTipoDocumento = True

        F_Documenti.CodiceDocumento.Text = Me.CodiceDocumentoTrasforma.Text
        F_Documenti.TipoDocumento.Text = Me.TipoDocumentoTrasforma.Text
        F_Documenti.SerieDocumento.Text = Me.SerieDocumentoTrasforma.Text
        F_Documenti.NumeroDocumento.Text = Me.NumeroDocumentoTrasforma.Text
        F_Documenti.DataDocumento.Text = Me.DataDocumentoTrasforma.Text

        NonFareSelectChangeTipoDocumento = False

        ' Customer data is loaded only when the sheet has a customer index above zero.
        If Val(Me.IndiceAnagrafica.Text) > 0 Then
            F_Documenti.IndiceAnagrafica.Text = Val(Me.IndiceAnagrafica.Text)
            F_Documenti.CaricaDatiAnagrafica("Indice")
        End If

        F_Documenti.IvaInclusa.Checked = Me.IvaInclusa.Checked


        If Me.NonRiportareRiferimentoInterventoRiparazione.Checked = False Then
            Select Case Me.CodiceSchedaAssistenza.Text
                Case "INT"
                    ' RowCount - 2 targets the row just added, which sits above the grid's
                    ' trailing new-row entry: with only that entry, RowCount goes from 1 to 2 and
                    ' the new row is index 0.
                    F_Documenti.Righe.Rows.Add()
                    F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(1).Value = "- Rif. Intervento N° " & Me.NumeroSchedaAssistenza.Text & " del " & Me.DataSchedaAssistenza.Text
                Case "RIP"
                    F_Documenti.Righe.Rows.Add()
                    F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(1).Value = "- Rif. Riparazione N° " & Me.NumeroSchedaAssistenza.Text & " del " & Me.DataSchedaAssistenza.Text
            End Select
        End If

        ' Adds a heading row chosen by sheet code, then a row with the work text; nothing is added
        ' when that text is blank.
        If Me.NonRiportareInterventoRiparazioneEffettuata.Checked = False Then
            If Trim(Me.InterventoRiparazioneEffettuata.Text) <> "" Then
                F_Documenti.Righe.Rows.Add()
                Select Case Me.CodiceSchedaAssistenza.Text
                    Case "INT"
                        F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(1).Value = "Intervento effettuato:"
                    Case "RIP"
                        F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(1).Value = "Riparazione effettuata:"
                End Select
                F_Documenti.Righe.Rows.Add()
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(1).Value = Trim(Me.InterventoRiparazioneEffettuata.Text)
            End If
        End If

        ' Stopping at RowCount - 2 skips the source grid's trailing new-row entry: 4 rows (3 data
        ' plus the new-row entry) copy rows 0 to 2.
        For riga = 0 To Me.RigheAssistenza.RowCount - 2

            F_Documenti.Righe.Rows.Add()
            ' Columns 0 to 2 map one to one; from source column 5 onward each value goes one
            ' column to the right (5→6 up to 9→10), and destination column 5 is left unset.
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(0).Value = RigheAssistenza.Rows(riga).Cells(0).Value
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(1).Value = RigheAssistenza.Rows(riga).Cells(1).Value
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(2).Value = RigheAssistenza.Rows(riga).Cells(2).Value
            ' A zero quantity becomes empty text instead of 0; other quantities are formatted with
            ' g_DecimaliQta decimals.
            If ConvertiInNumeroPerDB(RigheAssistenza.Rows(riga).Cells(3).Value) <> 0 Then
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(3).Value = FormatNumber(ConvertiInNumeroPerDB(RigheAssistenza.Rows(riga).Cells(3).Value), g_DecimaliQta)
            Else
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(3).Value = ""
            End If

            ' Rows are marked for stock movement unless NonMovimentareMagazzino is ticked.
            If Me.NonMovimentareMagazzino.Checked = False Then
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(NumColScarica).Value = 1
            End If

            If ConvertiInNumeroPerDB(RigheAssistenza.Rows(riga).Cells(4).Value) <> 0 Then
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(4).Value = FormatNumber(ConvertiInNumeroPerDB(RigheAssistenza.Rows(riga).Cells(4).Value), g_DecimaliPrezzo)
            Else
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(4).Value = ""
            End If

            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(6).Value = RigheAssistenza.Rows(riga).Cells(5).Value
            ' Source columns 6 and 7 are copied unformatted when non-zero and blanked when zero.
            If ConvertiInNumeroPerDB(RigheAssistenza.Rows(riga).Cells(6).Value) <> 0 Then
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(7).Value = RigheAssistenza.Rows(riga).Cells(6).Value
            Else
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(7).Value = ""
            End If
            If ConvertiInNumeroPerDB(RigheAssistenza.Rows(riga).Cells(7).Value) <> 0 Then
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(8).Value = RigheAssistenza.Rows(riga).Cells(7).Value
            Else
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(8).Value = ""
            End If

            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(9).Value = RigheAssistenza.Rows(riga).Cells(8).Value

            ' This value in column 10 is overwritten further down by the computed line total.
            If ConvertiInNumeroPerDB(RigheAssistenza.Rows(riga).Cells(9).Value) <> 0 Then
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(10).Value = FormatNumber(ConvertiInNumeroPerDB(RigheAssistenza.Rows(riga).Cells(9).Value), g_DecimaliPrezzo)
            Else
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(10).Value = ""
            End If

            ' The checkbox's formatted value goes through CBool and ConvertiTrueFalse; the serial
            ' number goes to column 20.
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(NumColArticolo).Value = ConvertiTrueFalse(CBool(RigheAssistenza.Rows(riga).Cells(NumColArticolo).FormattedValue))
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(20).Value = RigheAssistenza.Rows(riga).Cells(NumColSeriale).Value

            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(27).Value = ""
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(28).Value = ""
            ' The line total is recomputed from the copied values with TotaleRiga and formatted
            ' with g_DecimaliValuta; document totals are then refreshed after each row.
            F_Documenti.Righe(10, F_Documenti.Righe.RowCount - 2).Value = FormatNumber(F_Documenti.TotaleRiga(F_Documenti.Righe.RowCount - 2), g_DecimaliValuta)

            F_Documenti.CalcolaTotali()
        Next

        ' Lets pending UI messages run before this form closes.
        Application.DoEvents()

        Me.Close()
        ' Final totals are computed once all rows are in, and the grid opens with no row selected.
        F_Documenti.CalcolaTotaliPerCalcoli()
        F_Documenti.Righe.ClearSelection()

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub Fatturato_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Fatturato.MouseUp
        ' Ticking or unticking by mouse counts as an unsaved edit.
        Modificato = True
    End Sub

    Private Sub ConfiguraIncaricati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguraIncaricati.Click
        ' Any earlier instance of the dialog is disposed, ignoring errors, so that a fresh one
        ' opens.
        On Error Resume Next
        F_DatiCombo.Dispose()
        On Error GoTo 0
        F_DatiCombo.LabelTitolo.Text = "Incaricati Scheda Assistenza"
        ' g_RiferimentoCombo tells the shared dialog which list to edit, and is cleared once the
        ' dialog closes; AggiornaComboIncaricati asks for the assignee list to be reloaded.
        g_RiferimentoCombo = Me.Name & "_Incaricati"
        AggiornaComboIncaricati = True
        F_DatiCombo.ShowDialog()
        F_SchedaAssistenza_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
        g_RiferimentoCombo = ""
    End Sub

    Private Sub Incaricato_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Incaricato.SelectedIndexChanged
        ' Set when the selection is changed by code, so that loading does not mark the sheet as
        ' modified or rebuild the grid.
        If NonEseguireSelectIndexChangedIncaricato = True Then
            Exit Sub
        End If

        AggiornaSituazioneGrigliaAppuntamenti()
        Modificato = True
    End Sub

    ''' <summary>
    ''' The order matters: the grid is sized first, then the temporary day grid and the day's
    ''' appointments are loaded, and the time combo is refreshed last.
    ''' </summary>
    Public Sub AggiornaSituazioneGrigliaAppuntamenti()
        DimensionaGrigliaGiorno()
        CaricaGrigliaTempGiornaliero()
        CaricaAppuntamentiGiorno()
        AggiornaComboOrario()
    End Sub

End Class
