' Lets the user add articles into the document's row grid Righe from an article list, and prepares
' turning the current document into another document type. The article panel is toggled open and
' closed; one button appends the selected article at the end of Righe, the other writes it at the
' row held in RigaAttuale. For the transformation, picking a target code runs
' CaricaTipoDocumentoTrasforma, then CaricaSerieTrasforma, then ProponiNumeroDocumentoTrasforma.
' That order matters because the number query reads the numbering group that the first call fills
' in. EsistenzaDocumentoDaCreareInTrasformazione then rejects a target number that already exists.
' All queries build their text in the shared g_Comando and run on ConnessioneDB.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Private Sub ApriMagazzino_Click(sender As System.Object, e As System.EventArgs) Handles ApriMagazzino.Click
        ' Whichever way the toggle goes, the document-parameter and price-list panels are hidden
        ' first, so only the article panel can be showing afterwards.
        VisualizzaOpzioniDocumento.Image = ImmagineApriParametriDocumento.Image
        GroupBoxParametriDocumento.Visible = False
        If GroupBoxListinoInUso.Visible = True Then GroupBoxListinoInUso.Visible = False
        If GroupBoxArticoli.Visible = True Then
            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
            ApriMagazzino.Text = "Apri Elenco Articoli"
            Righe.Focus()
        Else
            ' The article grid is refreshed before the panel is enabled, so the list reflects
            ' current data each time it opens.
            AggiornaGrigliaArticoli()
            AbilitaDisabilitaGroupBoxArticoli("Abilita")
            ApriMagazzino.Text = "Chiudi Elenco Articoli"
            GrigliaArticoli.Focus()
        End If
        CliccatoF4 = False 'non è più stato premuto il F4 quindi se ripremo F4 devo aprire di nuovo gli articoli
    End Sub
    Private Sub AggiungiArticolo_Click(sender As System.Object, e As System.EventArgs) Handles AggiungiArticolo.Click
        ' With this setting a failing step is skipped and execution carries on with the next line,
        ' up to the reset at the end.
        On Error Resume Next
        Dim InserisciArticolo As Boolean = False
        If GrigliaArticoli.RowCount = 0 Then Exit Sub
        ' The duplicate check reads column 1 of the current article-grid row and looks through
        ' Righe up to index RowCount - 1. The insertion below reads the code from the
        ' CodiceArticolo box instead.
        If TrovatoArticoloGiaInDocumento(GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).Value, Righe.RowCount - 1) = False Then
            InserisciArticolo = True
        Else
            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", vbQuestion + vbYesNo) = vbNo Then
                InserisciArticolo = False
            Else
                InserisciArticolo = True
            End If
        End If
        If InserisciArticolo = True Then
            Righe.Rows.Add(1)
            ' After Rows.Add the data goes to index RowCount - 2, the row just above the grid's
            ' last row; e.g. 5 rows become 6 and the article is written into index 4.
            InserisciArticoloInRiga(CodiceArticolo.Text, Righe.RowCount - 2, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
            Righe.ClearSelection()
        End If
        On Error GoTo 0
    End Sub
    Private Sub InserisciArticolo_Click(sender As System.Object, e As System.EventArgs) Handles InserisciArticolo.Click
        Dim InserisciArticolo As Boolean
        Dim AggiuntaRiga As Boolean
        If GrigliaArticoli.RowCount = 0 Then
            Exit Sub
        End If
        ' Same duplicate check as the append button; answering No to the prompt leaves the grid
        ' untouched.
        If TrovatoArticoloGiaInDocumento(GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).Value, Righe.RowCount - 1) = False Then
            InserisciArticolo = True
        Else
            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", vbQuestion + vbYesNo) = vbNo Then
                InserisciArticolo = False
            Else
                InserisciArticolo = True
            End If
        End If
        If InserisciArticolo = True Then
            ' A negative position, meaning no row was chosen, is treated as the first row.
            If RigaAttuale < 0 Then RigaAttuale = 0
            ' When the target is the grid's last row, a row is added and RigaAttuale is
            ' recomputed; e.g. RowCount 3 with RigaAttuale 2 becomes RowCount 4, and RigaAttuale
            ' stays 2, now pointing at the new row.
            If Righe.RowCount - 1 = RigaAttuale Then
                Righe.Rows.Add(1)
                RigaAttuale = Righe.RowCount - 2
                Righe.ClearSelection() 'CancellaSelezione dellariga sottosELEZIONANATA
                AggiuntaRiga = True 'abbiamo aggiunto la riga per cui se rispondo che non voglio sostituire l'articolo devo togliere la riga
            End If
            ' The target row is highlighted before asking, so the user can see which row will be
            ' overwritten.
            Righe.Rows(RigaAttuale).Selected = True
            If MsgBox("Inserire l'articolo selezionato nella posizione evidenziata?", vbQuestion + vbYesNo) = vbNo Then
                ' Removing the row added above keeps the grid as it was when the user declines.
                If AggiuntaRiga = True Then Righe.Rows.RemoveAt(RigaAttuale)
                Righe.ClearSelection() 'CancellaSelezione dellariga sottosELEZIONANATA
                Exit Sub
            End If
            InserisciArticoloInRiga(CodiceArticolo.Text, RigaAttuale, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
            Righe.ClearSelection() 'CancellaSelezione dellariga sottosELEZIONANATA
        End If
    End Sub
    Private Sub QtaInserimentoArticoloInGriglia_GotFocus(sender As Object, e As System.EventArgs) Handles QtaInserimentoArticoloInGriglia.GotFocus
        ' Selecting all the text means typing replaces the previous quantity rather than appending
        ' to it.
        QtaInserimentoArticoloInGriglia.SelectAll()
    End Sub
    Private Sub QtaInserimentoArticoloInGriglia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles QtaInserimentoArticoloInGriglia.KeyPress
        ' A typed point becomes a comma, so the quantity is entered with a decimal comma. Enter is
        ' marked handled so the box does not process it.
        Select Case Asc(e.KeyChar)
            Case Asc(".")
                e.KeyChar = ","
            Case Asc(vbCr)
                e.Handled = True
        End Select
    End Sub
    Private Sub QtaInserimentoArticoloInGriglia_LostFocus(sender As Object, e As System.EventArgs) Handles QtaInserimentoArticoloInGriglia.LostFocus
        ' The text is reformatted to DecimaliQtaDocumento decimals. A zero, negative or unreadable
        ' quantity is then forced to 1; e.g. "-2" with two decimals becomes "1,00".
        QtaInserimentoArticoloInGriglia.Text = FormatNumber(ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text), DecimaliQtaDocumento)
        If ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text) <= 0 Then
            QtaInserimentoArticoloInGriglia.Text = FormatNumber(1, DecimaliQtaDocumento)
        End If
        ' The normalised quantity is stored under this key, so it is written only after
        ' validation.
        ScriviVarDouble("F_Documenti_QtaInserimentoArticoloInGriglia", ConvertiInNumero(QtaInserimentoArticoloInGriglia.Text))
    End Sub
    ''' <summary>
    ''' Only rows whose NumColArticolo cell equals 1 are changed. For each one, the quantity in
    ''' column 3 is copied into every movement column whose checkbox is ticked, and 0 goes into the
    ''' others. E.g. quantity 5 with Scarica and Impegna ticked gives Scarica 5, Impegna column (16)
    ''' 5, and 0 in Carica and both ordering columns.
    ''' </summary>
    Public Sub ControllaCampiMovimentazioneMagazzino()
        'Se movimentiamo il magazzino allora è possibile variare il valore delle colonne delle righe
        For i As Integer = 0 To Righe.RowCount - 1
            If Righe.Rows(i).Cells(NumColArticolo).Value = 1 Then
                Dim QtaArticolo As Double = ConvertiInNumero(Righe.Rows(i).Cells(3).Value)
                If Scarica.Checked = True Then
                    Righe.Rows(i).Cells(NumColScarica).Value = QtaArticolo
                Else
                    Righe.Rows(i).Cells(NumColScarica).Value = 0
                End If
                If Carica.Checked = True Then
                    Righe.Rows(i).Cells(NumColCarica).Value = QtaArticolo
                Else
                    Righe.Rows(i).Cells(NumColCarica).Value = 0
                End If
                If Impegna.Checked = True Then
                    Righe.Rows(i).Cells(16).Value = QtaArticolo
                Else
                    Righe.Rows(i).Cells(16).Value = 0
                End If
                If OrdinaPerCliente.Checked = True Then
                    Righe.Rows(i).Cells(NumColOrdinaPerCliente).Value = QtaArticolo
                Else
                    Righe.Rows(i).Cells(NumColOrdinaPerCliente).Value = 0
                End If
                If OrdinaAFornitore.Checked = True Then
                    Righe.Rows(i).Cells(NumColOrdinaAFornitore).Value = QtaArticolo
                Else
                    Righe.Rows(i).Cells(NumColOrdinaAFornitore).Value = 0
                End If
            End If
        Next
    End Sub

    Private Sub TrasformaDocumento_Click(sender As System.Object, e As System.EventArgs) Handles TrasformaDocumento.Click
        ' Preview is switched off and pending window messages are processed before the panel
        ' layout changes.
        VisualizzaAnteprima.Checked = False
        System.Windows.Forms.Application.DoEvents()
        If GroupBoxTrasformaIn.Visible = True Then
            GroupBoxTrasformaIn.Visible = False
            VisualizzaOpzioniDocumento.Visible = True
        Else
            ChiudiGeneraDocumento.Text = "Annulla"
            ' The new document's date starts as today, as the date box does when left invalid.
            If IsDateCris(DataDocumentoTrasforma.Text) = False Then DataDocumentoTrasforma.Text = Now.Date
            ' A number is proposed each time the panel opens, after the date has been made valid,
            ' because the proposal exits when the date is not valid.
            ProponiNumeroDocumentoTrasforma()
            GroupBoxTrasformaIn.Location = New System.Drawing.Point(497, 54)
            ' Width follows the form: 558 at a form width of 1280, so 1400 gives 678. The left and
            ' right anchors then keep it stretching as the form is resized.
            GroupBoxTrasformaIn.Size = New System.Drawing.Size(Me.Width - 1280 + 558, 214)
            GroupBoxTrasformaIn.Anchor = AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Left
            GroupBoxTrasformaIn.Visible = True
            VisualizzaOpzioniDocumento.Visible = False
        End If
        ' The "mark as invoiced" option is shown only when the target type is an invoice, the
        ' current document is not, and OrdinaAFornitore is unticked. The same test is repeated
        ' when the target code changes.
        If TrovaParametriDocumento(CodiceDocumentoTrasforma.Text, "Tipologia") = "Fattura" And TipologiaParametriDocumento.Text <> "Fattura" And OrdinaAFornitore.Checked = False Then
            ImpostaComeFatturato.Visible = True
        Else
            ImpostaComeFatturato.Visible = False
        End If
    End Sub
    Public Sub CaricaSerieTrasforma()
        Dim DRS As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand
        ' The series is cleared first, so a code with no matching row leaves it empty rather than
        ' keeping the previous type's series.
        SerieDocumentoTrasforma.Text = ""
        g_Comando = "Select Serie FROM TabellaTipiDiDocumenti WHERE codice = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DRS = Comando.ExecuteReader
        If DRS.HasRows = True Then
            DRS.Read()
            SerieDocumentoTrasforma.Text = DRS.Item("Serie")
        End If
        DRS.Close()
    End Sub
    Public Sub CaricaTipoDocumentoTrasforma()
        Dim DRS As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand
        g_Comando = "Select Documento, Gruppo, TipoDocumentoFatturaElettronica FROM TabellaTipiDiDocumenti where Codice = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DRS = Comando.ExecuteReader
        ' Only the first matching row is read; with no row, type, group and e-invoice fields keep
        ' their earlier values.
        If DRS.HasRows = True Then
            DRS.Read()
            TipoDocumentoTrasforma.Text = DRS.Item("Documento")
            GruppoNumerazioneTrasforma.Text = DRS.Item("Gruppo")
            If IsDBNull(DRS.Item("TipoDocumentoFatturaElettronica")) = False Then
                TipoDocumentoFatturaElettronicaTrasforma.Text = DRS.Item("TipoDocumentoFatturaElettronica")
                ' Only the first four characters are compared, so a stored value carrying text
                ' after a TD07, TD08 or TD09 code still ticks the simplified flag.
                If Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD07" Or Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD08" Or Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD09" Then
                    TipoFatturaElettronicaSemplificataTrasforma.Checked = True
                Else
                    TipoFatturaElettronicaSemplificataTrasforma.Checked = False
                End If
            Else
                ' A null e-invoice type clears both the text and the simplified flag.
                TipoDocumentoFatturaElettronicaTrasforma.Text = ""
                TipoFatturaElettronicaSemplificataTrasforma.Checked = False
            End If
        End If
        DRS.Close()
    End Sub
    Private Sub SerieDocumentoTrasforma_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SerieDocumentoTrasforma.KeyDown
        ' Both key events are swallowed, so the series cannot be typed and comes only from
        ' CaricaSerieTrasforma.
        e.Handled = True
    End Sub
    Private Sub SerieDocumentoTrasforma_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SerieDocumentoTrasforma.KeyPress
        e.Handled = True
    End Sub
    Private Sub DataDocumentoTrasforma_DoubleClick(sender As Object, e As System.EventArgs) Handles DataDocumentoTrasforma.DoubleClick
        On Error Resume Next
        ' The calendar form exchanges the date through g_DataSelezionata; an empty value after the
        ' dialog leaves the box unchanged.
        g_DataSelezionata = DataDocumentoTrasforma.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataDocumentoTrasforma.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub
    Private Sub DataDocumentoTrasforma_LostFocus(sender As Object, e As System.EventArgs) Handles DataDocumentoTrasforma.LostFocus
        ' The text is first normalised by ConvertiInData; anything still not a date falls back to
        ' today.
        DataDocumentoTrasforma.Text = ConvertiInData(DataDocumentoTrasforma.Text)
        If IsDateCris(DataDocumentoTrasforma.Text) = False Then DataDocumentoTrasforma.Text = Now.Date
    End Sub
    Private Sub CodiceDocumentoTrasforma_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CodiceDocumentoTrasforma.SelectedIndexChanged
        ' The description combo is kept on the same index as the code combo. Type and group load
        ' before the number because ProponiNumeroDocumentoTrasforma reads
        ' GruppoNumerazioneTrasforma.
        DocTrasforma.SelectedIndex = CodiceDocumentoTrasforma.SelectedIndex
        CaricaTipoDocumentoTrasforma()
        CaricaSerieTrasforma()
        ProponiNumeroDocumentoTrasforma()
        If TrovaParametriDocumento(CodiceDocumentoTrasforma.Text, "Tipologia") = "Fattura" And TipologiaParametriDocumento.Text <> "Fattura" And OrdinaAFornitore.Checked = False Then
            ImpostaComeFatturato.Visible = True
        Else
            ImpostaComeFatturato.Visible = False
        End If
    End Sub
    Private Sub DocTrasforma_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles DocTrasforma.SelectedIndexChanged
        ' Mirrors the code combo to the description combo; assigning an index equal to the current
        ' one raises no further change event, so the two handlers settle.
        CodiceDocumentoTrasforma.SelectedIndex = DocTrasforma.SelectedIndex
    End Sub
    ''' <summary>
    ''' Proposes the next number as the highest NumeroDocumento in the target date's year plus one.
    ''' Without a group it searches only the target code; with a group, every type in that group
    ''' shares one sequence. E.g. a highest of 41 gives 42, and no documents gives 1. The series is
    ''' not part of either query.
    ''' </summary>
    Public Sub ProponiNumeroDocumentoTrasforma()
        Dim DRS As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand
        If IsDate(DataDocumentoTrasforma.Text) = False Then Exit Sub
        If GruppoNumerazioneTrasforma.Text = "" Then
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataDocumentoTrasforma.Text)) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "' order by NumeroDocumento desc"
        Else
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  WHERE TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazioneTrasforma.Text) & "' and year(datevalue(TabellaDocumenti.DataDocumento)) = " & Year(DateValue(DataDocumentoTrasforma.Text)) & "  order by TabellaDocumenti.NumeroDocumento desc"
        End If
        If g_ArchivioinCloud = True Then
            ' For the cloud archive the query text is passed through TraduciQueryPerSQL before
            ' running.
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DRS = Comando.ExecuteReader
        If DRS.HasRows = True Then
            DRS.Read()
            NumeroDocumentoTrasforma.Text = DRS.Item("NumeroDocumento") + 1
        Else
            NumeroDocumentoTrasforma.Text = "1"
        End If
        DRS.Close()
    End Sub
    ''' <summary>
    ''' Returns True and shows an error when a document with the same year, code, number and series
    ''' already exists. Unlike the proposal, this checks the code only, not the group. A non-numeric
    ''' number is read by Val as 0.
    ''' </summary>
    Public Function EsistenzaDocumentoDaCreareInTrasformazione() As Boolean
        Dim DRS As OleDb.OleDbDataReader
        Dim Comando As New OleDb.OleDbCommand
        EsistenzaDocumentoDaCreareInTrasformazione = False
        g_Comando = " Select Indice FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataDocumentoTrasforma.Text)) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "' and NumeroDocumento = " & Val(NumeroDocumentoTrasforma.Text) & " " & " and SerieDocumento = '" & ConvertiInStringa(SerieDocumentoTrasforma.Text) & "' "
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DRS = Comando.ExecuteReader
        If DRS.HasRows = True Then
            EsistenzaDocumentoDaCreareInTrasformazione = True
            MsgBox("Attenzione il documento " & TipoDocumentoTrasforma.Text & " N° " & NumeroDocumentoTrasforma.Text & " esiste già impossibile crearlo!", MsgBoxStyle.Critical)
        End If
        DRS.Close()
    End Function

    Private Sub ImpostaComeFatturato_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ImpostaComeFatturato.MouseUp
        ' The checkbox state is saved as an integer: Boolean.GetHashCode gives 1 for True and 0
        ' for False. It is written on mouse release.
        ScriviVarInteger("F_Documenti_ImpostaComeFatturato", ImpostaComeFatturato.Checked.GetHashCode)
    End Sub

End Class
