Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Esc hides the article panel and returns focus to the document grid, and sets
    ''' EscCliccatoInMagazzinoNonEseguireCellEndEdit first. Enter acts only when GrigliaArticoli
    ''' lists at least one article, and it uses the code held in CodiceArticolo, not the text typed
    ''' in CodiceRic.
    ''' </summary>
    Private Sub CodiceRic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceRic.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 27
                EscCliccatoInMagazzinoNonEseguireCellEndEdit = True
                Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                RigheCreazioneMultiplaDocumenti.Focus()
            ' The duplicate check skips RigaInserimentoArticolo itself, so re-entering an article
            ' on the row it already fills is not reported as a duplicate.
            Case 13
                If GrigliaArticoli.RowCount > 0 Then
                    If Not TrovatoArticoloGiaInDocumento(CodiceArticolo.Text, RigaInserimentoArticolo) Then
                        ' When the target row is the grid's last row, one row is added first, so
                        ' an empty row always stays below the one being filled.
                        If (RigheCreazioneMultiplaDocumenti.RowCount - 1) = RigaInserimentoArticolo Then
                            RigheCreazioneMultiplaDocumenti.Rows.Add(1)
                        End If
                        Call InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                        Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                        RigheCreazioneMultiplaDocumenti.Focus()
                        ' Focus moves to column 3, the quantity cell of the filled row. For a kit,
                        ' this overrides the cell InserisciArticoloInRiga chose, so the next lines
                        ' move it back to column 0 of the last row.
                        RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(3, RigaInserimentoArticolo)
                        If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
                            RimaniInCodice = True
                        End If
                    Else
                        ' Answering No hides the panel and clears the target row with PulisciRiga.
                        ' Answering Yes runs the same steps as a non-duplicate article.
                        If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheCreazioneMultiplaDocumenti.Focus()
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigaInserimentoArticolo)
                            Call PulisciRiga(RigaInserimentoArticolo)

                        Else

                            If (RigheCreazioneMultiplaDocumenti.RowCount - 1) = RigaInserimentoArticolo Then
                                RigheCreazioneMultiplaDocumenti.Rows.Add(1)
                            End If
                            Call InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                            Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheCreazioneMultiplaDocumenti.Focus()
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(3, RigaInserimentoArticolo)
                            If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
                                RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
                                RimaniInCodice = True
                            End If
                        End If
                    End If
                End If
        End Select
        ' Only Enter is marked handled, so the text box does not process it further. Esc and all
        ' other keys pass through unchanged.
        Dim tasto As Integer
        tasto = Convert.ToInt32(e.KeyChar)
        e.Handled = tasto = 13
    End Sub

    ''' <summary>
    ''' While the description box has focus, KeyPreview is off, so form-level key handlers do not
    ''' see the keys typed here. LostFocus turns it back on.
    ''' </summary>
    Private Sub DescrizioneRic_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneRic.GotFocus
        ChiApreArticoli = "Descrizione"
        Me.KeyPreview = False
    End Sub

    Private Sub DescrizioneRic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneRic.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' The refresh timer is stopped on every key down and started again on key up, so it counts
    ''' from the last released key. Up or Down moves focus into the article list.
    ''' </summary>
    Private Sub DescrizioneRic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneRic.KeyDown
        TimerGrigliaArticoli.Stop()
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            GrigliaArticoli.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This mirrors CodiceRic_KeyPress. Two differences: Esc here does not set
    ''' EscCliccatoInMagazzinoNonEseguireCellEndEdit, and after a refused duplicate the current cell
    ''' goes to column 1 instead of column 0.
    ''' </summary>
    Private Sub DescrizioneRic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneRic.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            Case 27
                Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                RigheCreazioneMultiplaDocumenti.Focus()
            Case 13
                If GrigliaArticoli.RowCount > 0 Then
                    If Not TrovatoArticoloGiaInDocumento(CodiceArticolo.Text, RigaInserimentoArticolo) Then
                        If (RigheCreazioneMultiplaDocumenti.RowCount - 1) = RigaInserimentoArticolo Then
                            RigheCreazioneMultiplaDocumenti.Rows.Add(1)
                        End If
                        Call InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                        Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                        RigheCreazioneMultiplaDocumenti.Focus()
                        RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(3, RigaInserimentoArticolo)
                        If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
                            RimaniInCodice = True
                        End If
                    Else
                        If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheCreazioneMultiplaDocumenti.Focus()
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(1, RigaInserimentoArticolo)
                            Call PulisciRiga(RigaInserimentoArticolo)

                        Else

                            If (RigheCreazioneMultiplaDocumenti.RowCount - 1) = RigaInserimentoArticolo Then
                                RigheCreazioneMultiplaDocumenti.Rows.Add(1)
                            End If
                            Call InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                            Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheCreazioneMultiplaDocumenti.Focus()
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(3, RigaInserimentoArticolo)
                            If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
                                RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
                                RimaniInCodice = True
                            End If
                        End If

                    End If
                End If
        End Select
        Dim tasto As Integer
        tasto = Convert.ToInt32(e.KeyChar)
        e.Handled = tasto = 13
    End Sub

    Private Sub CodiceRic_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceRic.KeyUp
        TimerGrigliaArticoli.Start()
    End Sub

    Private Sub DescrizioneRic_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneRic.KeyUp
        TimerGrigliaArticoli.Start()
    End Sub

    ''' <summary>
    ''' Toggles the article panel. The list is refreshed with AggiornaGrigliaArticoli before the
    ''' panel is shown, and the button caption always names the next action. CliccatoF4 is reset on
    ''' both paths.
    ''' </summary>
    Private Sub ApriMagazzino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriMagazzino.Click
        If GroupBoxArticoli.Visible = True Then
            Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
            ApriMagazzino.Text = "Apri Elenco Articoli"
            RigheCreazioneMultiplaDocumenti.Focus()
        Else
            Call AggiornaGrigliaArticoli()
            Call AbilitaDisabilitaGroupBoxArticoli("Abilita")
            ApriMagazzino.Text = "Chiudi Elenco Articoli"
            GrigliaArticoli.Focus()
        End If
        CliccatoF4 = False
    End Sub

    ''' <summary>
    ''' Any runtime error in this handler is skipped statement by statement. The duplicate check
    ''' reads the code from column 1 of the current GrigliaArticoli row, while the insert uses
    ''' CodiceArticolo.Text. The last document row is the one excluded from the check.
    ''' </summary>
    Private Sub AggiungiArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiungiArticolo.Click
        On Error Resume Next
        Dim Inserici As Boolean

        Inserici = False
        If GrigliaArticoli.RowCount = 0 Then Exit Sub
        If Not TrovatoArticoloGiaInDocumento(GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).Value, RigheCreazioneMultiplaDocumenti.RowCount - 1) Then
            Inserici = True
        Else
            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Inserici = False
            Else
                Inserici = True
            End If
        End If
        If Inserici Then
            ' A row is appended and the article goes into RowCount - 2. For example, with 5 rows
            ' before the add, the grid has 6 and row 4 is filled, leaving the new row 5 empty and
            ' last.
            RigheCreazioneMultiplaDocumenti.Rows.Add(1)
            Call InserisciArticoloInRiga(CodiceArticolo.Text, RigheCreazioneMultiplaDocumenti.RowCount - 2, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
            RigheCreazioneMultiplaDocumenti.ClearSelection()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Inserts the selected article at RigaAttuale after a confirmation. The duplicate check runs
    ''' with RigaAttuale before it is clamped to zero.
    ''' </summary>
    Private Sub InserisciArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciArticolo.Click
        Dim Inserici As Boolean
        If GrigliaArticoli.RowCount = 0 Then
            Exit Sub
        End If
        If Not TrovatoArticoloGiaInDocumento(GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).Value, RigaAttuale) Then
            Inserici = True
        Else
            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Inserici = False
            Else
                Inserici = True
            End If
        End If
        If Inserici Then
            Dim RigaAggiunta As Boolean
            ' If RigaAttuale is the last row, a row is added. Because the count grew by one,
            ' RowCount - 2 equals the old RigaAttuale. RigaAggiunta records the add so that a No
            ' answer can remove that row again.
            If RigaAttuale < 0 Then RigaAttuale = 0
            If (RigheCreazioneMultiplaDocumenti.RowCount - 1) = RigaAttuale Then
                RigheCreazioneMultiplaDocumenti.Rows.Add(1)
                RigaAttuale = RigheCreazioneMultiplaDocumenti.RowCount - 2
                RigheCreazioneMultiplaDocumenti.ClearSelection()
                RigaAggiunta = True
            End If
            ' The target row is highlighted so the user can see which position the second question
            ' refers to.
            RigheCreazioneMultiplaDocumenti.Rows(RigaAttuale).Selected = True
            If MsgBox("Inserire l'articolo selezionato nella posizione evidenziata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                If RigaAggiunta Then RigheCreazioneMultiplaDocumenti.Rows.RemoveAt(RigaAttuale)
                RigheCreazioneMultiplaDocumenti.ClearSelection()
                Exit Sub
            End If
            Call InserisciArticoloInRiga(CodiceArticolo.Text, RigaAttuale, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
            RigheCreazioneMultiplaDocumenti.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' The whole text is selected, so typing replaces the previous quantity instead of appending to
    ''' it.
    ''' </summary>
    Private Sub QtaInserimentoArticoloInGriglia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtaInserimentoArticoloInGriglia.GotFocus
        QtaInserimentoArticoloInGriglia.SelectAll()
    End Sub

    Private Sub QtaInserimentoArticoloInGriglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtaInserimentoArticoloInGriglia.KeyPress
        Select Case CShort(Asc(e.KeyChar))
            ' A typed dot (46) becomes a comma, so 2.5 is entered as 2,5 and read correctly by the
            ' comma-decimal conversion. Enter is swallowed.
            Case 46
                e.KeyChar = ","
            Case 13
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The quantity is reformatted to g_DecimaliQta decimals. Zero, negative or unreadable input
    ''' becomes 1. The result is then stored under the key
    ''' F_Documenti_QtaInserimentoArticoloInGriglia.
    ''' </summary>
    Private Sub QtaInserimentoArticoloInGriglia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtaInserimentoArticoloInGriglia.LostFocus
        QtaInserimentoArticoloInGriglia.Text = FormatNumber(ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text), g_DecimaliQta)
        If ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text) <= 0 Then
            QtaInserimentoArticoloInGriglia.Text = FormatNumber(1, g_DecimaliQta)
        End If
        ScriviVarDouble("F_Documenti_QtaInserimentoArticoloInGriglia", ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text))
    End Sub

    ''' <summary>
    ''' Copies the quantity in column 3 into column NumColScarica, only for rows whose
    ''' NumColArticolo marker is 1. Rows without the marker keep whatever NumColScarica already
    ''' holds.
    ''' </summary>
    Sub ControllaCampiMovimentazioneMagazzino()
        Dim riga1 As Integer
        For riga1 = 0 To RigheCreazioneMultiplaDocumenti.RowCount - 1
            If RigheCreazioneMultiplaDocumenti.Rows(riga1).Cells(NumColArticolo).Value = 1 Then
                Dim TrovaQuantita As Double = ConvertiInNumero(RigheCreazioneMultiplaDocumenti.Rows(riga1).Cells(3).Value)
                RigheCreazioneMultiplaDocumenti.Rows(riga1).Cells(NumColScarica).Value = TrovaQuantita
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the three document totals from scratch on each call by summing the taxable
    ''' (NumColImponibile), VAT (column 16) and total (NumColIvato) cells of every row. The sums use
    ''' each cell's formatted text.
    ''' </summary>
    Sub CalcolaTotali()
        Dim riga1 As Integer

        Dim TotaleIvaDoc As Double = 0
        Dim TotaleImponibileDoc As Double = 0
        Dim TotaleDoc As Double = 0

        For riga1 = 0 To RigheCreazioneMultiplaDocumenti.RowCount - 1
            TotaleImponibileDoc = TotaleImponibileDoc + ConvertiInNumeroPerDB(RigheCreazioneMultiplaDocumenti.Rows(riga1).Cells(NumColImponibile).FormattedValue)
            TotaleIvaDoc = TotaleIvaDoc + ConvertiInNumeroPerDB(RigheCreazioneMultiplaDocumenti.Rows(riga1).Cells(16).FormattedValue)
            TotaleDoc = TotaleDoc + ConvertiInNumeroPerDB(RigheCreazioneMultiplaDocumenti.Rows(riga1).Cells(NumColIvato).FormattedValue)

        Next
        ' For example, taxable cells of 10 and 5,5 with g_DecimaliValuta at 2 display as 15,50 €.
        ' The labels always show the euro sign.
        TotaleImponibile.Text = FormatNumber(TotaleImponibileDoc, g_DecimaliValuta) & " €"
        TotaleIva.Text = FormatNumber(TotaleIvaDoc, g_DecimaliValuta) & " €"
        TotaleDocumento.Text = FormatNumber(TotaleDoc, g_DecimaliValuta) & " €"
    End Sub

    ''' <summary>
    ''' The name list and the code list are matched only by index, so both combo boxes must be
    ''' filled in the same order.
    ''' </summary>
    Private Sub Pagamento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pagamento.SelectedIndexChanged
        CodicePagamento.SelectedIndex = Pagamento.SelectedIndex
    End Sub

    ''' <summary>
    ''' Same index pairing as the payment lists. Documento and CodicePrimoDocumento must list the
    ''' same document types in the same order.
    ''' </summary>
    Private Sub Documento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Documento.SelectedIndexChanged
        CodicePrimoDocumento.SelectedIndex = Documento.SelectedIndex
    End Sub

    ''' <summary>
    ''' The count label and the CreaDocumenti button follow the client grid's row count. The button
    ''' is enabled only while at least one client is listed, and RowsRemoved keeps both in step.
    ''' </summary>
    Private Sub GrigliaClienti_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaClienti.RowsAdded
        LabelFattureDaCreare.Text = "Documenti da creare: " & GrigliaClienti.RowCount
        If GrigliaClienti.RowCount > 0 Then
            CreaDocumenti.Enabled = True
        Else
            CreaDocumenti.Enabled = False
        End If
    End Sub

    Private Sub GrigliaClienti_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GrigliaClienti.RowsRemoved
        LabelFattureDaCreare.Text = "Documenti da creare: " & GrigliaClienti.RowCount
        If GrigliaClienti.RowCount > 0 Then
            CreaDocumenti.Enabled = True
        Else
            CreaDocumenti.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True, after showing a message, when the first document's date would break number
    ''' order within its year. That happens when an existing document is dated later but numbered
    ''' lower, or dated earlier but numbered higher. For example, an existing number 10 dated after
    ''' the chosen date conflicts with a new number 12.
    ''' </summary>
    Function EsistenzaDataDocumentoAntecedente() As Boolean
        Dim ComandoAccessDb As New OleDb.OleDbCommand
        Dim EsitoControllo As Boolean = False
        ' With no numbering group, only documents of the same CodiceDocumento are compared.
        If GruppoNumerazionePrimoDocumento.Text = "" Then

            ' The values are concatenated into the text, not bound as parameters. The number text
            ' goes through Val, so non-numeric text counts as 0, and DataPrimoDocumento must hold
            ' a text that DateValue can parse.
            g_Comando = " Select Indice FROM TabellaDocumenti WHERE TabellaDocumenti.CodiceDocumento = '" & ConvertiInStringa(CodicePrimoDocumento.Text) & "' and Year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataPrimoDocumento.Text)) & "  and ((TabellaDocumenti.datadocumento > datevalue('" & DateValue(DataPrimoDocumento.Text) & "') and TabellaDocumenti.numerodocumento < " & Val(NumeroPrimoDocumento.Text) & ")  or (TabellaDocumenti.datadocumento < datevalue('" & DateValue(DataPrimoDocumento.Text) & "') and TabellaDocumenti.numerodocumento > " & Val(NumeroPrimoDocumento.Text) & "))"
            ' On the cloud archive, the same text is rewritten by TraduciQueryPerSQL before it
            ' runs.
            If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
            ComandoAccessDb.CommandText = g_Comando
            ComandoAccessDb.Connection = ConnessioneDB
            Dim TabDatiTestataDoc As OleDb.OleDbDataReader = ComandoAccessDb.ExecuteReader

            If TabDatiTestataDoc.HasRows Then
                TabDatiTestataDoc.Read()
                EsitoControllo = True
                MsgBox("Attenzione, ci sono incongruenze nella data del documento (non può essere inferiore a quella di un documento precedente o maggiore di quella di un documento successivo), impossibile memorizzare!", MsgBoxStyle.Information)
            End If
            TabDatiTestataDoc.Close()
        Else

            ' With a numbering group, the join widens the comparison to every document type whose
            ' Gruppo matches, so types sharing one number sequence are checked together.
            g_Comando = " select TabellaDocumenti.Indice from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazionePrimoDocumento.Text) & "' and Year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataPrimoDocumento.Text)) & "  and ((TabellaDocumenti.datadocumento > datevalue('" & DateValue(DataPrimoDocumento.Text) & "') and TabellaDocumenti.numerodocumento < " & Val(NumeroPrimoDocumento.Text) & ")  or (TabellaDocumenti.datadocumento < datevalue('" & DateValue(DataPrimoDocumento.Text) & "') and TabellaDocumenti.numerodocumento > " & Val(NumeroPrimoDocumento.Text) & " )) "
            If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
            ComandoAccessDb.CommandText = g_Comando
            ComandoAccessDb.Connection = ConnessioneDB
            Dim TabDatiTestataDoc As OleDb.OleDbDataReader = ComandoAccessDb.ExecuteReader

            If TabDatiTestataDoc.HasRows Then
                TabDatiTestataDoc.Read()
                EsitoControllo = True
                MsgBox("Attenzione, ci sono incongruenze nella data del documento (non può essere inferiore a quella di un documento precedente o maggiore di quella di un documento successivo), impossibile memorizzare!", MsgBoxStyle.Information)
            End If
            TabDatiTestataDoc.Close()
        End If
        Return EsitoControllo
    End Function

    ''' <summary>
    ''' Returns True, after showing a message, when a document with the same year, code, number and
    ''' series already exists.
    ''' </summary>
    Function EsistenzaDocumentoDiPartenza() As Boolean
        Dim ComandoAccessDb As New OleDb.OleDbCommand
        Dim EsitoControllo As Boolean = False
        ' Series is part of the match, so the same number under a different series does not count
        ' as existing. The year filter compares DataDocumento's year with the year of
        ' DataPrimoDocumento.
        g_Comando = " Select Indice FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataPrimoDocumento.Text)) & "  and CodiceDocumento = '" & ConvertiInStringa(CodicePrimoDocumento.Text) & "' and NumeroDocumento = " & Val(NumeroPrimoDocumento.Text) & "  and SerieDocumento = '" & ConvertiInStringa(SeriePrimoDocumento.Text) & "' "
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
        ComandoAccessDb.CommandText = g_Comando
        ComandoAccessDb.Connection = ConnessioneDB
        Dim TabDatiTestataDoc As OleDb.OleDbDataReader = ComandoAccessDb.ExecuteReader

        If TabDatiTestataDoc.HasRows Then
            ' HasRows alone decides the result, so no row is read.
            EsitoControllo = True
            MsgBox("Attenzione il documento " & TipoPrimoDocumento.Text & " N° " & NumeroPrimoDocumento.Text & " esiste già impossibile crearlo!", MsgBoxStyle.Critical)

        End If
        TabDatiTestataDoc.Close()
        Return EsitoControllo
    End Function

End Class
