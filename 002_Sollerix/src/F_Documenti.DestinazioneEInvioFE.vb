' Runs the header fields of the document form: hint labels on the destination, job and surname
' boxes, switching between the holder, destination and job panels, the reference-document combo
' and the customer search. It also checks the document before handing it to the electronic-invoice
' export and send dialog. Most edit handlers set the shared Modificato flag. The send button reads
' that flag to decide whether pending edits must go through VerificaModificato and a reload before
' the export starts. The export dialog receives only the document index, through a global in
' DichiarazioniGenerali.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each text box has a hint label drawn over it. LostFocus shows the hint again only when the
    ''' box was left empty.
    ''' </summary>
    Private Sub StatoDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles StatoDestinazione.LostFocus
        If StatoDestinazione.Text = "" Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If
    End Sub

    Private Sub StatoDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles StatoDestinazione.TextChanged
        ' Any text change marks the document as edited. The hint returns only if the box is empty
        ' and not focused, so clearing the box in code brings the hint back, while deleting while
        ' typing does not.
        Modificato = True
        If StatoDestinazione.Text = "" And Not StatoDestinazione.Focused Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the hint hides it and sends focus to the box under it, so the overlay never blocks
    ''' input.
    ''' </summary>
    Private Sub LabelTelefonoDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelTelefonoDestinazione.Click
        LabelTelefonoDestinazione.Visible = False
        TelefonoDestinazione.Focus()
    End Sub

    Private Sub TelefonoDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.GotFocus
        ' Selecting all existing text on entry means the first keystroke replaces the old value.
        LabelTelefonoDestinazione.Visible = False
        If TelefonoDestinazione.Text <> "" Then
            TelefonoDestinazione.SelectAll()
        End If
    End Sub

    Private Sub TelefonoDestinazione_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TelefonoDestinazione.KeyPress
        ' The Enter key (13) moves focus to the next field and is swallowed,
        ' so it is never inserted into the text.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then NoteDestinazione.Focus()
        Dim k As Integer = Convert.ToInt32(e.KeyChar)
        e.Handled = k = 13
    End Sub

    Private Sub TelefonoDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.LostFocus
        If TelefonoDestinazione.Text = "" Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    Private Sub TelefonoDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.TextChanged
        Modificato = True
        If TelefonoDestinazione.Text = "" And Not TelefonoDestinazione.Focused Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    'Nota destinazione
    Private Sub LabelNoteDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelNoteDestinazione.Click
        LabelNoteDestinazione.Visible = False
        NoteDestinazione.Focus()
    End Sub

    ''' <summary>
    ''' The note box follows the same hint-label pattern as the other destination fields.
    ''' </summary>
    Private Sub NoteDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles NoteDestinazione.GotFocus
        LabelNoteDestinazione.Visible = False
        If NoteDestinazione.Text <> "" Then
            NoteDestinazione.SelectAll()
        End If
    End Sub

    Private Sub NoteDestinazione_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NoteDestinazione.KeyPress
        ' Enter is swallowed here but focus stays in the note box, unlike the other fields, which
        ' move on.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim k As Integer = Convert.ToInt32(e.KeyChar)
        e.Handled = k = 13
    End Sub

    Private Sub NoteDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles NoteDestinazione.LostFocus
        If NoteDestinazione.Text = "" Then
            LabelNoteDestinazione.Visible = True
        Else
            LabelNoteDestinazione.Visible = False
        End If
    End Sub

    Private Sub NoteDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles NoteDestinazione.TextChanged
        Modificato = True
        If NoteDestinazione.Text = "" And Not NoteDestinazione.Focused Then
            LabelNoteDestinazione.Visible = True
        Else
            LabelNoteDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelCodiceCommessa_Click(sender As Object, e As System.EventArgs) Handles LabelCodiceCommessa.Click
        LabelCodiceCommessa.Visible = False
        CodiceCommessa.Focus()
    End Sub

    ''' <summary>
    ''' Same hint and select-all behaviour as the destination fields.
    ''' </summary>
    Private Sub CodiceCommessa_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceCommessa.GotFocus
        LabelCodiceCommessa.Visible = False
        If CodiceCommessa.Text <> "" Then
            CodiceCommessa.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Enter jumps to DescrizioneCommessa and is swallowed, so it never reaches the text.
    ''' </summary>
    Private Sub CodiceCommessa_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCommessa.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then DescrizioneCommessa.Focus()
        Dim k As Integer = Convert.ToInt32(e.KeyChar)
        e.Handled = k = 13
    End Sub

    ''' <summary>
    ''' Besides restoring the hint, leaving the code box can trigger a lookup of the job by its
    ''' code.
    ''' </summary>
    Private Sub CodiceCommessa_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceCommessa.LostFocus
        If CodiceCommessa.Text = "" Then
            LabelCodiceCommessa.Visible = True
        Else
            LabelCodiceCommessa.Visible = False
        End If
        ' The lookup runs only while IndiceCommessa holds no number other than zero. Val gives 0
        ' for empty or non-numeric text, so a blank index also triggers
        ' CaricaDatiCommessa("Codice").
        If Val(IndiceCommessa.Text) = 0 Then
            CaricaDatiCommessa("Codice")
        End If
    End Sub

    Private Sub CodiceCommessa_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceCommessa.TextChanged
        Modificato = True
        If CodiceCommessa.Text = "" And Not CodiceCommessa.Focused Then
            LabelCodiceCommessa.Visible = True
        Else
            LabelCodiceCommessa.Visible = False
        End If
    End Sub

    Private Sub LabelAnnotazioniCommessa_Click(sender As Object, e As System.EventArgs) Handles LabelAnnotazioniCommessa.Click
        LabelAnnotazioniCommessa.Visible = False
        AnnotazioniCommessa.Focus()
    End Sub

    Private Sub AnnotazioniCommessa_GotFocus(sender As Object, e As System.EventArgs) Handles AnnotazioniCommessa.GotFocus
        LabelAnnotazioniCommessa.Visible = False
        If AnnotazioniCommessa.Text <> "" Then
            AnnotazioniCommessa.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to Cap and is swallowed.
    ''' </summary>
    Private Sub AnnotazioniCommessa_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles AnnotazioniCommessa.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Cap.Focus()
        Dim k As Integer = Convert.ToInt32(e.KeyChar)
        e.Handled = k = 13
    End Sub

    Private Sub AnnotazioniCommessa_LostFocus(sender As Object, e As System.EventArgs) Handles AnnotazioniCommessa.LostFocus
        If AnnotazioniCommessa.Text = "" Then
            LabelAnnotazioniCommessa.Visible = True
        Else
            LabelAnnotazioniCommessa.Visible = False
        End If
    End Sub

    Private Sub AnnotazioniCommessa_TextChanged(sender As Object, e As System.EventArgs) Handles AnnotazioniCommessa.TextChanged
        Modificato = True
        If AnnotazioniCommessa.Text = "" And Not AnnotazioniCommessa.Focused Then
            LabelAnnotazioniCommessa.Visible = True
        Else
            LabelAnnotazioniCommessa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the look of the three header tabs from their check states. The checked one becomes
    ''' bold and dark grey, the others regular and dark grey, and only its group box is shown. The
    ''' blocks run in order, so if more than one is checked the last one (Commessa) wins. If none is
    ''' checked, nothing changes.
    ''' </summary>
    Public Sub AggiornaSituazioneCheckIntestazione()
        If Intestatario.Checked Then
            Intestatario.Font = New Font("Arial", 9, FontStyle.Bold)
            Intestatario.ForeColor = Color.FromArgb(64, 64, 64)
            Destinazione.Font = New Font("Arial", 9, FontStyle.Regular)
            Destinazione.ForeColor = Color.DarkGray
            Commessa.Font = New Font("Arial", 9, FontStyle.Regular)
            Commessa.ForeColor = Color.DarkGray
            GroupBoxIntestatario.Visible = True
            GroupBoxDestinazione.Visible = False
            GroupBoxCommessa.Visible = False
            ' On the holder panel, focus goes to the company name when a customer code is already
            ' filled in; otherwise it goes to the code box, so it can be entered first.
            If CodiceAnagrafica.Text <> "" Then
                RagioneSociale.Focus()
            Else
                CodiceAnagrafica.Focus()
            End If
        End If
        If Destinazione.Checked Then
            Intestatario.Font = New Font("Arial", 9, FontStyle.Regular)
            Intestatario.ForeColor = Color.DarkGray
            Destinazione.Font = New Font("Arial", 9, FontStyle.Bold)
            Destinazione.ForeColor = Color.FromArgb(64, 64, 64)
            Commessa.Font = New Font("Arial", 9, FontStyle.Regular)
            Commessa.ForeColor = Color.DarkGray
            GroupBoxIntestatario.Visible = False
            GroupBoxDestinazione.Visible = True
            GroupBoxCommessa.Visible = False
            RagioneSocialeDestinazione.Focus()
        End If
        If Commessa.Checked Then
            Intestatario.Font = New Font("Arial", 9, FontStyle.Regular)
            Intestatario.ForeColor = Color.DarkGray
            Destinazione.Font = New Font("Arial", 9, FontStyle.Regular)
            Destinazione.ForeColor = Color.DarkGray
            Commessa.Font = New Font("Arial", 9, FontStyle.Bold)
            Commessa.ForeColor = Color.FromArgb(64, 64, 64)
            GroupBoxIntestatario.Visible = False
            GroupBoxDestinazione.Visible = False
            GroupBoxCommessa.Visible = True
            CodiceCommessa.Focus()
        End If
    End Sub

    ''' <summary>
    ''' All three check boxes share one refresh routine, so the panels stay consistent whichever one
    ''' changes.
    ''' </summary>
    Private Sub Intestatario_CheckedChanged(sender As Object, e As System.EventArgs) Handles Intestatario.CheckedChanged
        AggiornaSituazioneCheckIntestazione()
    End Sub

    Private Sub Destinazione_CheckedChanged(sender As Object, e As System.EventArgs) Handles Destinazione.CheckedChanged
        AggiornaSituazioneCheckIntestazione()
    End Sub

    Private Sub Commessa_CheckedChanged(sender As Object, e As System.EventArgs) Handles Commessa.CheckedChanged
        AggiornaSituazioneCheckIntestazione()
    End Sub

    ''' <summary>
    ''' Looks up the IVA class of the given code, then that class's nature. It returns True only
    ''' when the nature is N2, N3 or N6 and the document date is after the cut-off date written in
    ''' the function. Example: a code whose class nature is N3, on a document dated after the
    ''' cut-off, gives True; the same code on an earlier date, or any other nature, gives False.
    ''' </summary>
    Public Function ClasseIvaNonPiuValida(CodiceIva As String) As Boolean
        ClasseIvaNonPiuValida = False
        Dim NaturaClasseIva As String = FunzioniGenerali.TrovaNaturaClasseIva(FunzioniGenerali.TrovaClasseCodiceIva(CodiceIva))
        If NaturaClasseIva = "N2" OrElse NaturaClasseIva = "N3" OrElse NaturaClasseIva = "N6" Then
            If DateValue(DataDocumento.Text) > DateValue("31/12/2020") Then ClasseIvaNonPiuValida = True
        Else
            ClasseIvaNonPiuValida = False
        End If
    End Function

    ''' <summary>
    ''' Checks the document against the electronic-invoice rules and, if every check passes, opens
    ''' the export and send dialog. Each failed check shows a message, restores the cursor and exits
    ''' before the dialog.
    ''' </summary>
    Private Sub InviaFatturaElettronica_Click(sender As Object, e As System.EventArgs) Handles InviaFatturaElettronica.Click
        ' Runtime errors during the checks are skipped, and the next statement runs, until On
        ' Error GoTo 0 further down.
        On Error Resume Next
        Dim RigheDescrittive As Boolean = False
        Dim I As Integer
        Dim RigheNoImmissionePrezzi As Boolean = False
        Dim ImportoNegativo As Boolean = False
        ' Preview is switched off, and DoEvents lets the form repaint before the wait cursor
        ' appears.
        VisualizzaAnteprima.Checked = False
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        'Verifiche esportazione
        'Controllo trattenute / contributi cassa
        If FunzioniGenerali.ConvertiInNumero(ImportoSottraiAggiungi.Text) <> 0 Then
            MsgBox("Attenzione, sono stati valorizzati dei campi non compatibili con la fatturazione elettronica, impossibile proseguire!", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The simplified format allows no withholding, no Enasarco, no expenses or collection
        ' costs, no advances or incentives, and no social-security rows. Its total cannot exceed
        ' 400.
        If TipoFatturaElettronicaSemplificata.Checked Then
            If AbilitaRitenuta.Checked Then
                MsgBox("Attenzione, ritenuta d'acconto non prevista nel formato semplificato della fatturazione elettronica, impossibile inviare il documento!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If AbilitaEnasarco.Checked Then
                MsgBox("Attenzione, contributo Enasarco non previsto nel formato semplificato della fatturazione elettronica, impossibile inviare il documento!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text) <> 0 Then
                MsgBox("Attenzione, l'inserimento di spese non è previsto nel formato semplificato della fatturazione elettronica, impossibile inviare il documento!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If FunzioniGenerali.ConvertiInNumero(ImportoSpeseIncasso.Text) <> 0 Then
                MsgBox("Attenzione, l'inserimento di spese di incasso non è previsto nel formato semplificato della fatturazione elettronica, impossibile inviare il documento!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If FunzioniGenerali.ConvertiInNumero(ImportoSottraiAggiungi.Text) <> 0 Then
                MsgBox("Attenzione, l'inserimento di anticipazioni / incentivi non è previsto nel formato semplificato della fatturazione elettronica, impossibile inviare il documento!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If FunzioniGenerali.ConvertiInNumero(TotaleDocumento.Text) > 400 Then
                MsgBox("Attenzione, il limite massimo di 400,00 € previsto per il formato semplificato della fatturazione elettronica è stato superato, impossibile inviare il documento!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Both row loops stop one short of RowCount, so the grid's last row is never checked.
            ' Column 0 holds the row code, compared here without case or surrounding spaces.
            For I = 0 To Righe.RowCount - 2
                If UCase(Trim(Righe.Rows(I).Cells(0).FormattedValue)) = DichiarazioniGenerali.g_CodiceRigaRivalsaINPS Or UCase(Trim(Righe.Rows(I).Cells(0).FormattedValue)) = DichiarazioniGenerali.g_CodiceRigaContributoCassaPrevidenziale Then
                    MsgBox("Attenzione, l'inserimento dei contributi cassa / previdenziali non è previsto per il formato semplificato della fatturazione elettronica, impossibile inviare il documento!", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Next
        End If
        ' One pass over the rows collects flags used later: a negative column 3 (reported later as
        ' quantity), a row coded "#CC", and rows that are only partly filled.
        For I = 0 To Righe.RowCount - 2
            If FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(3).FormattedValue) < 0 Then ImportoNegativo = True
            If Righe.Rows(I).Cells(0).FormattedValue = "#CC" Then RigheNoImmissionePrezzi = True
            ' A row counts as descriptive when it has at least one of description, positive
            ' quantity, positive column 4 or IVA code (column 9), but lacks at least one of them.
            ' Example: a row with only a description and quantity 0 sets RigheDescrittive.
            If (Trim(Righe.Rows(I).Cells(1).FormattedValue) <> "" Or FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(3).Value) > 0 Or FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(4).Value) > 0) Or Righe.Rows(I).Cells(9).FormattedValue <> "" Then
                If (Trim(Righe.Rows(I).Cells(1).FormattedValue) = "" Or FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(3).Value) <= 0 Or FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(4).Value) = 0) Or Righe.Rows(I).Cells(9).FormattedValue = "" Then
                    RigheDescrittive = True
                End If
            End If
            ' A row with quantity, column 4 and IVA code all set but no description is rejected
            ' outright.
            If (Trim(Righe.Rows(I).Cells(1).FormattedValue) = "" And FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(3).Value) > 0 And FunzioniGenerali.ConvertiInNumero(Righe.Rows(I).Cells(4).Value) > 0) And Righe.Rows(I).Cells(9).FormattedValue <> "" Then
                MsgBox("Attenzione, sono presenti righe in cui manca la descrizione ma sono presenti i campi di calcolo (Q.tà, Prezzo, Iva)." + vbNewLine + "Impossibile procedere!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Each row's IVA code is checked against the obsolete natures for the current document
            ' date.
            If ClasseIvaNonPiuValida(Righe.Rows(I).Cells(9).FormattedValue) Then
                MsgBox("Attenzione, sono presenti righe in cui è stata inserita una natura non più valida. Modificare la natura dell'aliquota """ & Righe.Rows(I).Cells(9).FormattedValue & """ nella ""Tabella Aliquote IVA""!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Next
        'Controllo tipo cliente (uffici Pubblica amministrazione a senso esteso)
        If Trim(CodiceUfficio.Text).Length = 6 And SplitPayment.Checked = False And RigheNoImmissionePrezzi = False Then
            'Split payment (scissione pagamenti)
            If MsgBox("Attenzione, applicare lo Split Payment (scissione pagamenti)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' Accepting recalculates totals and marks the document edited, so the save step
                ' below runs.
                SplitPayment.Checked = True
                CalcolaTotali()
                Modificato = True
            End If
        End If
        ' The dialog works from the document index, so pending edits go through VerificaModificato
        ' first. A False result cancels the send; otherwise the document is reloaded with
        ' CaricaDocumento.
        If Modificato Then
            If Not VerificaModificato() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            CaricaDocumento()
        End If
        If Not DichiarazioniGenerali.g_Attivato Then
            ' Without activation the user can go on in limited mode with OK, or stop with Cancel.
            If MsgBox("Attenzione! Licenza necessaria per utilizzare questa funzionalità." & vbNewLine & "Non essendo presente una licenza d'uso, verrà aperta in modalità limitata.", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        If Not ModelloX.Checked Then
            ' Unless ModelloX is checked, a grid with fewer than two rows has nothing beyond its
            ' last row and is refused.
            If Righe.RowCount < 2 Then
                MsgBox("Nessuna riga nel documento, impossibile esportare!", MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        ' Only a warning: the send continues after OK.
        If IvaInclusa.Checked Then
            MsgBox("Attenzione esportare una fattura con modalità " & Chr(34) & "Prezzi Iva Inclusa" & Chr(34) & " potrebbe comportare lo scarto da parte dello SdI a causa degli arrotondamenti degli importi non sempre compatibili!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End If
        ' The loading flag is raised only for the call that fills the customer variables, then
        ' cleared.
        CaricamentoDocumentoInCorso = True
        ValorizzaVariabiliAnagrafica()
        CaricamentoDocumentoInCorso = False
        ' If no customer type was loaded, it is taken from the three check boxes. They are tested
        ' in order, so a later checked box overrides an earlier one.
        If TipoAnagrafica = "" Then
            If AziendaPrivata.Checked Then
                TipoAnagrafica = "AziendaPrivata"
            End If
            If UtentePrivato.Checked Then
                TipoAnagrafica = "UtentePrivato"
            End If
            If PubblicaAmministrazione.Checked Then
                TipoAnagrafica = "PubblicaAmministrazione"
            End If
        End If
        'Esporto documento XML
        If GrigliaIvaDocumento.RowCount = 0 Then
            MsgBox("Attenzione, non è possibile esportare un documento vuoto!", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If DatiAccompagnatori.Checked Then
            ' A carrier name without its VAT number stops the send; without a carrier name, the
            ' VAT number is not required.
            If Trim(RagioneSocialeVettore.Text) <> "" Then
                If Trim(PartitaIvaVettore.Text) = "" Then
                    MsgBox("Attenzione, la partita iva del vettore è obbligatoria!", MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If
        ' The negative flag was set in the row loop but is reported only here, after the save and
        ' licence steps.
        If ImportoNegativo Then
            MsgBox("Attenzione, il documento non può contenere righe con quantità < di 0 (solo il prezzo può esser negativo)!", MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Reset on every send so a previous document's setting does not carry over. Descriptive
        ' rows are handled only outside the simplified format.
        EsportaInXMLRigheDescrittive = False
        If Not TipoFatturaElettronicaSemplificata.Checked Then
            If RigheDescrittive Then
                ' With a single IVA summary row, its code is used for the descriptive rows.
                If GrigliaIvaDocumento.RowCount = 1 Then
                    CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive = GrigliaIvaDocumento.Rows(0).Cells(0).FormattedValue
                Else
                    'Ricerco il primo codice iva senza valore attribuito
                    For I = 0 To GrigliaIvaDocumento.RowCount - 1
                        If FunzioniGenerali.TrovaValoreCodiceIva(GrigliaIvaDocumento.Rows(I).Cells(0).FormattedValue) = 0 Then
                            CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive = GrigliaIvaDocumento.Rows(I).Cells(0).FormattedValue
                            Exit For
                        Else
                            CodiceIvaDaUtilizzarePerEsportazioniRigheDescrittive = GrigliaIvaDocumento.Rows(I).Cells(0).FormattedValue
                        End If
                    Next
                End If
                EsportaInXMLRigheDescrittive = True
            End If
        End If
        ' Normal error handling resumes here, so failures in the dialog are no longer skipped.
        On Error GoTo 0
        DichiarazioniGenerali.g_IndiceFatturaDaEsportareInviare = Val(Indice.Text)
        Me.Cursor = Cursors.Default
        ' Shown modally, then disposed, so the next send gets a fresh instance of the form.
        F_EsportazioneInvioXML.ShowDialog()
        F_EsportazioneInvioXML.Dispose()
    End Sub

    ''' <summary>
    ''' The status label follows the export progress number whenever that text changes.
    ''' </summary>
    Private Sub LabelProgressivoFE_TextChanged(sender As Object, e As System.EventArgs) Handles LabelProgressivoFE.TextChanged
        AggiornaLabelInvioFE()
    End Sub

    ''' <summary>
    ''' Three states: no export progress number means no status; a number without a send number
    ''' means exported; both present means sent to SdI, shown in green.
    ''' </summary>
    Public Sub AggiornaLabelInvioFE()
        If Trim(LabelProgressivoFE.Text) <> "" Then
            If Trim(LabelProgressivoInvioFEInviato.Text) <> "" Then
                LabelStatoFE.Text = "XML Inviato Sdi"
                LabelStatoFE.ForeColor = Color.Green
            Else
                LabelStatoFE.Text = "XML Esportato"
                LabelStatoFE.ForeColor = Color.Gray
            End If
        Else
            LabelStatoFE.Text = ""
            LabelStatoFE.ForeColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Runs on every check change, both checking and unchecking. Any earlier instance of the
    ''' selection form is disposed first, with errors ignored if there is none, so the dialog always
    ''' opens fresh.
    ''' </summary>
    Private Sub ApriRiferimenti_CheckedChanged(sender As Object, e As System.EventArgs) Handles ApriRiferimenti.CheckedChanged
        On Error Resume Next
        F_DatiCombo.Dispose()
        On Error GoTo 0
        F_DatiCombo.LabelTitolo.Text = "Riferimenti Documenti"
        ' The global tells the shared selection form which combo it is filling. It is cleared
        ' after the dialog closes so later uses do not inherit it.
        DichiarazioniGenerali.g_RiferimentoCombo = "F_Documenti_ComboRiferimentoDocumento"
        AggiornaRiferimenti = True
        F_DatiCombo.ShowDialog()
        DichiarazioniGenerali.g_RiferimentoCombo = ""
    End Sub

    Private Sub ComboRiferimentoDocumento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboRiferimentoDocumento.KeyDown
        ' The Delete key clears the reference.
        If e.KeyCode = Keys.Delete Then
            ComboRiferimentoDocumento.Text = ""
        End If
    End Sub

    Private Sub ComboRiferimentoDocumento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComboRiferimentoDocumento.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Backspace clears the whole reference; every other typed key is swallowed. The text can
        ' therefore change only by selecting from the list or by clearing it.
        If KeyAscii = 8 Then 'consento solo il tasto backspace
            ComboRiferimentoDocumento.Text = ""
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub ComboRiferimentoDocumento_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboRiferimentoDocumento.SelectedIndexChanged
        ' Only a selection marks the document edited; clearing the text alone does not.
        Modificato = True
    End Sub

    Private Sub ComboRiferimentoDocumento_TextChanged(sender As Object, e As System.EventArgs) Handles ComboRiferimentoDocumento.TextChanged
        ' A filled reference gets the info background colour; an empty one turns white again.
        If ComboRiferimentoDocumento.Text = "" Then
            ComboRiferimentoDocumento.BackColor = Color.White
        Else
            ComboRiferimentoDocumento.BackColor = ColoreInfo.BackColor
        End If
    End Sub

    Private Sub CercaAnagrafica_Click(sender As Object, e As System.EventArgs) Handles CercaAnagrafica.Click
        On Error Resume Next
        ' The global is cleared before the search, so an empty result after the dialog means
        ' nothing was chosen.
        DichiarazioniGenerali.CodiceAnagraficaRicerca = ""
        ' The previous search form is disposed so the dialog opens with fresh state; errors are
        ' ignored while this runs.
        F_CercaAnagrafica.Dispose()
        F_CercaAnagrafica.ShowDialog()
        If DichiarazioniGenerali.CodiceAnagraficaRicerca <> "" Then
            ' Old customer fields are cleared before the chosen code is written and its data
            ' loaded by code, so no values from the previous customer remain.
            PulisciCampiAnagrafica()
            CodiceAnagrafica.Text = DichiarazioniGenerali.CodiceAnagraficaRicerca
            CaricaDatiAnagrafica("Codice")
            Intestatario.Focus()
        End If
        On Error GoTo 0
    End Sub

    Private Sub LabelCognome_Click(sender As Object, e As System.EventArgs) Handles LabelCognome.Click
        LabelCognome.Visible = False
        Cognome.Focus()
    End Sub

    ''' <summary>
    ''' The surname box uses the same hint and select-all pattern as the other fields.
    ''' </summary>
    Private Sub Cognome_GotFocus(sender As Object, e As System.EventArgs) Handles Cognome.GotFocus
        LabelCognome.Visible = False
        If Cognome.Text <> "" Then
            Cognome.SelectAll()
        End If
    End Sub

    Private Sub Cognome_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Cognome.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Enter moves to Nome and is swallowed.
        If KeyAscii = 13 Then Nome.Focus()
        Dim k As Integer = Convert.ToInt32(e.KeyChar)
        e.Handled = k = 13
    End Sub

    Private Sub Cognome_LostFocus(sender As Object, e As System.EventArgs) Handles Cognome.LostFocus
        If Cognome.Text = "" Then
            LabelCognome.Visible = True
        Else
            LabelCognome.Visible = False
        End If
    End Sub

End Class
