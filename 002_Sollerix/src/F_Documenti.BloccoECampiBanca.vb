' Partial code of the document form that handles its toolbar, the document lock, the bank fields
' and the price-list panel, and sends the document rows to the label printing form. Most handlers
' set the shared Modificato flag, so user edits here mark the document as changed. Locking works
' as a chain: the lock button's MouseUp asks for confirmation and stores the flag. Its
' CheckedChanged then calls BloccaSbloccaComponentiDocumento, whose Enabled changes fire the icon
' handlers unless NonAggiornareMenu is set. Each bank text box has a hint label over it, and the
' label is shown only while the box is empty and unfocused.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

#Region " Variabili e costanti"


#End Region

    ''' <summary>
    ''' Copies every document row with a positive quantity into the label grid of F_StampaEtichette,
    ''' one grid row per document row. It also adds each row's truncated quantity to that form's
    ''' counter of labels to print.
    ''' </summary>
    Private Sub StampaEtichetteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StampaEtichetteToolStripMenuItem.Click
        ' Without activation the user is only warned: OK carries on through exactly the same code
        ' below, and only Cancel leaves before anything is opened.
        If g_Attivato = False Then
            Dim lRisposta As Boolean = MsgBox("Attenzione! Licenza necessaria per utilizzare questa funzionalità." & vbCrLf & "Non essendo presente una licenza d'uso, verrà aperta in modalità limitata.", vbCritical + vbOKCancel + MsgBoxStyle.Question) = vbCancel
            If lRisposta = True Then Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The label form is closed before it is shown. A closed default form instance is disposed
        ' and recreated on next access, so the grid and counter start from the new form's initial
        ' state rather than from an earlier run.
        F_StampaEtichette.Close()
        F_StampaEtichette.Show()
        F_StampaEtichette.Campo1.Focus()

        ' The upper bound RowCount - 2 leaves out the grid's last row, which is treated as the
        ' blank new-entry row rather than a document line.
        For i As Integer = 0 To Righe.RowCount - 2
            ' Rows whose quantity converts to zero or less are skipped entirely, so they add
            ' neither a label row nor anything to the counter.
            If ConvertiInNumeroPerDB(Righe.Rows(i).Cells(3).FormattedValue) > 0 Then
                F_StampaEtichette.GrigliaStampaEtichette.Rows.Add()
                ' Rows.Add inserts above the label grid's own new-entry row, so the row just added
                ' is always at RowCount - 2. For example, with one existing row plus the blank
                ' row, the count becomes 3 and index 1 is filled.
                F_StampaEtichette.GrigliaStampaEtichette.Rows(F_StampaEtichette.GrigliaStampaEtichette.RowCount - 2).Cells(0).Value = TrovaIndiceArticoloDaCodice(Righe.Rows(i).Cells(0).FormattedValue)
                ' The article code from column 0 is written into both label columns 1 and 2, and
                ' column 3 takes the document row's column 1.
                F_StampaEtichette.GrigliaStampaEtichette.Rows(F_StampaEtichette.GrigliaStampaEtichette.RowCount - 2).Cells(1).Value = Righe.Rows(i).Cells(0).FormattedValue
                F_StampaEtichette.GrigliaStampaEtichette.Rows(F_StampaEtichette.GrigliaStampaEtichette.RowCount - 2).Cells(2).Value = Righe.Rows(i).Cells(0).FormattedValue
                F_StampaEtichette.GrigliaStampaEtichette.Rows(F_StampaEtichette.GrigliaStampaEtichette.RowCount - 2).Cells(3).Value = Righe.Rows(i).Cells(1).FormattedValue

                ' The label price is the row price from column 4 passed through CalcolaSconto with
                ' the values of columns 7 and 8, then formatted with the document's price
                ' decimals.
                F_StampaEtichette.GrigliaStampaEtichette.Rows(F_StampaEtichette.GrigliaStampaEtichette.RowCount - 2).Cells(5).Value = FormatNumber(CalcolaSconto(ConvertiInNumeroPerDB(Righe.Rows(i).Cells(4).FormattedValue), ConvertiInNumeroPerDB(Righe.Rows(i).Cells(7).FormattedValue), ConvertiInNumeroPerDB(Righe.Rows(i).Cells(8).FormattedValue)), DecimaliPrezzoDocumento)
                ' The quantity is converted as in the check above, then Int
                ' truncates: a quantity of 3.9 gives 3 labels.
                F_StampaEtichette.GrigliaStampaEtichette.Rows(F_StampaEtichette.GrigliaStampaEtichette.RowCount - 2).Cells(6).Value = Int(Val(ConvertiInNumeroPerDB(Righe.Rows(i).Cells(3).FormattedValue)))
                ' The barcode is looked up from the trimmed article code, and column 4 is
                ' deliberately left as an empty string.
                F_StampaEtichette.GrigliaStampaEtichette.Rows(F_StampaEtichette.GrigliaStampaEtichette.RowCount - 2).Cells(7).Value = TrovaCodiceABarreArticolo(Trim(Righe.Rows(i).Cells(0).FormattedValue))
                F_StampaEtichette.GrigliaStampaEtichette.Rows(F_StampaEtichette.GrigliaStampaEtichette.RowCount - 2).Cells(4).Value = ""

                ' The counter grows by the same truncated amount written in column 6. Quantities 2
                ' and 3.9 add 2 and then 3, so the label reads "5 Etichette da stampare".
                F_StampaEtichette.NumeroEtichetteDaStampareTMP = F_StampaEtichette.NumeroEtichetteDaStampareTMP + Int(Val(ConvertiInNumeroPerDB(Righe.Rows(i).Cells(3).FormattedValue)))
                F_StampaEtichette.LabelEtichetteDaStampare.Text = F_StampaEtichette.NumeroEtichetteDaStampareTMP & " Etichette da stampare"
            End If
        Next
        F_StampaEtichette.GrigliaStampaEtichette.Focus()
        ' Places the cursor in column 2 of the last row, the blank new-entry row, so the user can
        ' type another code straight away.
        F_StampaEtichette.GrigliaStampaEtichette.CurrentCell = F_StampaEtichette.GrigliaStampaEtichette(2, F_StampaEtichette.GrigliaStampaEtichette.RowCount() - 1)
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Handled on MouseUp, so only a mouse action marks the document as modified; setting the value
    ''' from code does not. This option also changes the totals, so they are recalculated at once.
    ''' </summary>
    Private Sub RitenutaSuSpese_MouseUp(sender As Object, e As MouseEventArgs) Handles RitenutaSuSpese.MouseUp
        Modificato = True
        CalcolaTotali()
    End Sub


    ''' <summary>
    ''' Paid flags do not enter the totals here, so only the modified flag is set.
    ''' </summary>
    Private Sub RitenutaPagata_MouseUp(sender As Object, e As MouseEventArgs) Handles RitenutaPagata.MouseUp
        Modificato = True
    End Sub

    Private Sub EnasarcoPagato_MouseUp(sender As Object, e As MouseEventArgs) Handles EnasarcoPagato.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' Swaps the button between its enabled image (the 1 variant) and its disabled image (the 0
    ''' variant), and between black and white text. NonAggiornareMenu suppresses the swap, so the
    ''' look can disagree with Enabled while it is set. The next six handlers follow the same
    ''' pattern.
    ''' </summary>
    Private Sub Allegati_EnabledChanged(sender As Object, e As EventArgs) Handles Allegati.EnabledChanged
        If NonAggiornareMenu = True Then Exit Sub

        Dim CoppiaColore As System.Drawing.Color
        If Allegati.Enabled = True Then
            Allegati.Image = ImmagineAllegati1.Image
            Allegati.ForeColor = Color.Black
        Else
            Allegati.Image = ImmagineAllegati0.Image
            Allegati.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Disabled and re-enabled by BloccaSbloccaComponentiDocumento, so locking a document greys
    ''' this button.
    ''' </summary>
    Private Sub CancellaDocumento_EnabledChanged(sender As Object, e As EventArgs) Handles CancellaDocumento.EnabledChanged
        If NonAggiornareMenu = True Then Exit Sub

        Dim CoppiaColore As System.Drawing.Color
        If CancellaDocumento.Enabled = True Then
            CancellaDocumento.Image = ImmagineCancella1.Image
            CancellaDocumento.ForeColor = Color.Black
        Else
            CancellaDocumento.Image = ImmagineCancella0.Image
            CancellaDocumento.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Also switched by the lock routine; while locked, the document cannot be saved from this
    ''' button.
    ''' </summary>
    Private Sub SalvaDocumento_EnabledChanged(sender As Object, e As EventArgs) Handles SalvaDocumento.EnabledChanged
        If NonAggiornareMenu = True Then Exit Sub

        Dim CoppiaColore As System.Drawing.Color
        If SalvaDocumento.Enabled = True Then
            SalvaDocumento.Image = ImmagineSalva1.Image
            SalvaDocumento.ForeColor = Color.Black
        Else
            SalvaDocumento.Image = ImmagineSalva0.Image
            SalvaDocumento.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Print is not in the lock routine's list, so its image changes only when other code changes
    ''' its Enabled state.
    ''' </summary>
    Private Sub Stampa_EnabledChanged(sender As Object, e As EventArgs) Handles Stampa.EnabledChanged
        If NonAggiornareMenu = True Then Exit Sub

        Dim CoppiaColore As System.Drawing.Color
        If Stampa.Enabled = True Then
            Stampa.Image = ImmagineStampa1.Image
            Stampa.ForeColor = Color.Black
        Else
            Stampa.Image = ImmagineStampa0.Image
            Stampa.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Like print, export stays usable on a locked document unless other code disables it.
    ''' </summary>
    Private Sub Esporta_EnabledChanged(sender As Object, e As EventArgs) Handles Esporta.EnabledChanged
        If NonAggiornareMenu = True Then Exit Sub

        Dim CoppiaColore As System.Drawing.Color
        If Esporta.Enabled = True Then
            Esporta.Image = ImmagineEsporta1.Image
            Esporta.ForeColor = Color.Black
        Else
            Esporta.Image = ImmagineEsporta0.Image
            Esporta.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Part of the lock routine's list, so its look follows the document lock.
    ''' </summary>
    Private Sub TrasformaDocumento_EnabledChanged(sender As Object, e As EventArgs) Handles TrasformaDocumento.EnabledChanged
        If NonAggiornareMenu = True Then Exit Sub

        Dim CoppiaColore As System.Drawing.Color
        If TrasformaDocumento.Enabled = True Then
            TrasformaDocumento.Image = ImmagineGeneraDocumento1.Image
            TrasformaDocumento.ForeColor = Color.Black
        Else
            TrasformaDocumento.Image = ImmagineGeneraDocumento0.Image
            TrasformaDocumento.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Not touched by the lock routine; the icon pair changes only through other Enabled changes.
    ''' </summary>
    Private Sub InviaFatturaElettronica_EnabledChanged(sender As Object, e As EventArgs) Handles InviaFatturaElettronica.EnabledChanged
        If NonAggiornareMenu = True Then Exit Sub

        Dim CoppiaColore As System.Drawing.Color
        If InviaFatturaElettronica.Enabled = True Then
            InviaFatturaElettronica.Image = ImmagineInviaFatturaElettronica1.Image
            InviaFatturaElettronica.ForeColor = Color.Black
        Else
            InviaFatturaElettronica.Image = ImmagineInviaFatturaElettronica0.Image
            InviaFatturaElettronica.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The comparison includes the double quotes, so the label text must be exactly "IVA INCLUSA"
    ''' with the quotes to get the olive colour; any other text is grey.
    ''' </summary>
    Private Sub LabelModalitaPrezzi_TextChanged(sender As Object, e As EventArgs) Handles LabelModalitaPrezzi.TextChanged
        If LabelModalitaPrezzi.Text = """IVA INCLUSA""" Then
            LabelModalitaPrezzi.ForeColor = System.Drawing.Color.Olive
        Else
            LabelModalitaPrezzi.ForeColor = System.Drawing.Color.DarkGray
        End If

        Dim CoppiaColore As System.Drawing.Color
    End Sub

    Private Sub LabelEsigibilitaIva_TextChanged(sender As Object, e As EventArgs) Handles LabelEsigibilitaIva.TextChanged
    End Sub

    ''' <summary>
    ''' Fires on every change of Checked, including those set from code, such as the revert in the
    ''' MouseUp handler. The image and the enabled state of the document controls therefore always
    ''' follow the check state.
    ''' </summary>
    Private Sub DocumentoBloccato_CheckedChanged(sender As Object, e As EventArgs) Handles DocumentoBloccato.CheckedChanged
        If DocumentoBloccato.Checked = True Then
            DocumentoBloccato.Image = ImmagineLucchettoChiuso.Image
            BloccaSbloccaComponentiDocumento("Blocca")
        Else
            DocumentoBloccato.Image = ImmagineLucchettoAperto.Image
            BloccaSbloccaComponentiDocumento("Sblocca")
        End If
    End Sub

    ''' <summary>
    ''' Reads Checked as the state just chosen by the click and asks to confirm it. Yes stores the
    ''' choice under a key built from the document index, so index 42 writes "DocumentoBloccato_42"
    ''' with 1 or 0.
    ''' </summary>
    Private Sub DocumentoBloccato_MouseUp(sender As Object, e As MouseEventArgs) Handles DocumentoBloccato.MouseUp
        If DocumentoBloccato.Checked = True Then
            Dim Risposta As Boolean = MsgBox("Attenzione, bloccare il documento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes
            If Risposta = True Then
                ScriviVarInteger("DocumentoBloccato_" & Indice.Text, 1)
            Else
                ' On No nothing is stored; putting Checked back raises CheckedChanged again, which
                ' restores the previous lock state of the controls.
                DocumentoBloccato.Checked = False
            End If
        Else
            Dim Risposta As Boolean = MsgBox("Attenzione, sbloccare il documento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes
            If Risposta = True Then
                ScriviVarInteger("DocumentoBloccato_" & Indice.Text, 0)
            Else
                DocumentoBloccato.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any value other than "Blocca" or "Sblocca" (exact case) falls into Case Else and changes
    ''' nothing. A control added to one branch must also be added to the other, or unlocking would
    ''' leave it in the locked state. The lock button itself is not in the list, so it stays usable
    ''' for unlocking.
    ''' </summary>
    Public Sub BloccaSbloccaComponentiDocumento(ByVal CosaFare As String)
        Select Case CosaFare
            Case "Blocca"
                GroupBox2.Enabled = False
                GroupBox5.Enabled = False
                GroupBox8.Enabled = False
                GroupBox31.Enabled = False
                GroupBox35.Enabled = False
                GroupBox36.Enabled = False
                GroupBox37.Enabled = False
                GroupBoxRitenuta.Enabled = False
                GroupBoxEnasarco.Enabled = False
                GroupBox11.Enabled = False

                ' Disabling a container also disables every control inside it, so whole tabs and
                ' group boxes become read-only together.
                TabControl1.Enabled = False
                GroupBoxIntestatario.Enabled = False
                GroupBoxDestinazione.Enabled = False
                GroupBoxCommessa.Enabled = False
                GroupBox39.Enabled = False
                TabBancaPagamento.Enabled = False
                TabControlTotali.Enabled = False
                TabControlVarie.Enabled = False
                VisualizzaOpzioniDocumento.Enabled = False
                Righe.Enabled = False
                ' These four buttons raise their EnabledChanged handlers above, which swap their
                ' images.
                Allegati.Enabled = False
                SalvaDocumento.Enabled = False
                CancellaDocumento.Enabled = False
                TrasformaDocumento.Enabled = False
                PanelOFT.Enabled = False
                GroupBoxIntestatarioFatturaSemplificata.Enabled = False
            Case "Sblocca"
                GroupBox2.Enabled = True
                GroupBox5.Enabled = True
                GroupBox8.Enabled = True
                GroupBox31.Enabled = True
                GroupBox35.Enabled = True
                GroupBox36.Enabled = True
                GroupBox37.Enabled = True
                GroupBoxRitenuta.Enabled = True
                GroupBoxEnasarco.Enabled = True
                GroupBox11.Enabled = True

                TabControl1.Enabled = True
                GroupBoxIntestatario.Enabled = True
                GroupBoxDestinazione.Enabled = True
                GroupBoxCommessa.Enabled = True
                GroupBox39.Enabled = True
                TabBancaPagamento.Enabled = True
                TabControlTotali.Enabled = True
                TabControlVarie.Enabled = True
                VisualizzaOpzioniDocumento.Enabled = True
                Righe.Enabled = True
                Allegati.Enabled = True
                SalvaDocumento.Enabled = True
                CancellaDocumento.Enabled = True
                TrasformaDocumento.Enabled = True
                PanelOFT.Enabled = True
                GroupBoxIntestatarioFatturaSemplificata.Enabled = True
            Case Else
        End Select
    End Sub


#Region " Gestisce la banca "

    ''' <summary>
    ''' Every bank field uses the same hint pattern: clicking the hint hides it and moves focus to
    ''' the box, and entering the box hides the hint and selects any text. Leaving an empty box
    ''' shows the hint again. TextChanged repeats the visibility rule and marks the document as
    ''' modified, even when the text is set from code.
    ''' </summary>
    Private Sub LabelCodiceBanca_Click(sender As Object, e As EventArgs) Handles LabelCodiceBanca.Click
        LabelCodiceBanca.Visible = False
        CodiceBanca.Focus()
    End Sub


    ''' <summary>
    ''' SelectAll is called only when the box has text, so entering an empty box leaves nothing to
    ''' select.
    ''' </summary>
    Private Sub CodiceBanca_GotFocus(sender As Object, e As EventArgs) Handles CodiceBanca.GotFocus
        LabelCodiceBanca.Visible = False
        If CodiceBanca.Text <> "" Then CodiceBanca.SelectAll()
    End Sub


    Private Sub CodiceBanca_LostFocus(sender As Object, e As EventArgs) Handles CodiceBanca.LostFocus
        If CodiceBanca.Text = "" Then
            LabelCodiceBanca.Visible = True
        Else
            LabelCodiceBanca.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' The Focused test keeps the hint hidden while the user clears the box by typing; it reappears
    ''' only when the box is empty and focus is elsewhere.
    ''' </summary>
    Private Sub CodiceBanca_TextChanged(sender As Object, e As EventArgs) Handles CodiceBanca.TextChanged
        If CodiceBanca.Text = "" And CodiceBanca.Focused = False Then
            LabelCodiceBanca.Visible = True
        Else
            LabelCodiceBanca.Visible = False
        End If
        Modificato = True
    End Sub


    ''' <summary>
    ''' Same hint pattern for the bank name box.
    ''' </summary>
    Private Sub LabelBancaBanca_Click(sender As Object, e As EventArgs) Handles LabelBancaBanca.Click
        LabelBancaBanca.Visible = False
        Banca.Focus()
    End Sub


    Private Sub Banca_GotFocus(sender As Object, e As EventArgs) Handles Banca.GotFocus
        LabelBancaBanca.Visible = False
        If Banca.Text <> "" Then Banca.SelectAll()
    End Sub


    Private Sub Banca_LostFocus(sender As Object, e As EventArgs) Handles Banca.LostFocus
        If Banca.Text = "" Then
            LabelBancaBanca.Visible = True
        Else
            LabelBancaBanca.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Each keystroke in the bank name marks the document as modified.
    ''' </summary>
    Private Sub Banca_TextChanged(sender As Object, e As EventArgs) Handles Banca.TextChanged
        If Banca.Text = "" And Banca.Focused = False Then
            LabelBancaBanca.Visible = True
        Else
            LabelBancaBanca.Visible = False
        End If
        Modificato = True
    End Sub


    ''' <summary>
    ''' Same hint pattern for the branch box.
    ''' </summary>
    Private Sub LabelAgenziaBanca_Click(sender As Object, e As EventArgs) Handles LabelAgenziaBanca.Click
        LabelAgenziaBanca.Visible = False
        Agenzia.Focus()
    End Sub


    Private Sub Agenzia_GotFocus(sender As Object, e As EventArgs) Handles Agenzia.GotFocus
        LabelAgenziaBanca.Visible = False
        If Agenzia.Text <> "" Then Agenzia.SelectAll()
    End Sub


    Private Sub Agenzia_LostFocus(sender As Object, e As EventArgs) Handles Agenzia.LostFocus
        If Agenzia.Text = "" Then
            LabelAgenziaBanca.Visible = True
        Else
            LabelAgenziaBanca.Visible = False
        End If
    End Sub


    Private Sub Agenzia_TextChanged(sender As Object, e As EventArgs) Handles Agenzia.TextChanged
        If Agenzia.Text = "" And Agenzia.Focused = False Then
            LabelAgenziaBanca.Visible = True
        Else
            LabelAgenziaBanca.Visible = False
        End If
        Modificato = True
    End Sub


    ''' <summary>
    ''' Same hint pattern for the IBAN box.
    ''' </summary>
    Private Sub LabelIbanBanca_Click(sender As Object, e As EventArgs) Handles LabelIbanBanca.Click
        LabelIbanBanca.Visible = False
        Iban.Focus()
    End Sub


    Private Sub Iban_GotFocus(sender As Object, e As EventArgs) Handles Iban.GotFocus
        LabelIbanBanca.Visible = False
        Dim CoppiaColore As System.Drawing.Color
        If Iban.Text <> "" Then Iban.SelectAll()

        ' The IBAN is checked only when its trimmed length is 27; any other
        ' length, including empty, leaves the field white.
        If Len(Trim(Iban.Text)) = 27 Then
            ' The check runs only when the field gains focus. The colour therefore reflects the
            ' text present on entry, and typing does not recolour it.
            If CheckIban.ValidateIBAN(Trim(Iban.Text)) = False Then
                Iban.BackColor = System.Drawing.Color.Red
            Else
                Iban.BackColor = System.Drawing.Color.White
            End If
        Else
            Iban.BackColor = System.Drawing.Color.White
        End If
    End Sub


    ''' <summary>
    ''' Leaving the box always resets it to white, so the red warning is visible only while the box
    ''' has focus.
    ''' </summary>
    Private Sub Iban_LostFocus(sender As Object, e As EventArgs) Handles Iban.LostFocus
        If Iban.Text = "" Then
            LabelIbanBanca.Visible = True
        Else
            LabelIbanBanca.Visible = False
        End If
        Iban.BackColor = System.Drawing.Color.White

        Dim CoppiaColore As System.Drawing.Color
    End Sub


    Private Sub Iban_TextChanged(sender As Object, e As EventArgs) Handles Iban.TextChanged
        If Iban.Text = "" And Iban.Focused = False Then
            LabelIbanBanca.Visible = True
        Else
            LabelIbanBanca.Visible = False
        End If
        Modificato = True
    End Sub


    ''' <summary>
    ''' Same hint pattern for the BIC box, with no format check.
    ''' </summary>
    Private Sub LabelBicBanca_Click(sender As Object, e As EventArgs) Handles LabelBicBanca.Click
        LabelBicBanca.Visible = False
        Bic.Focus()
    End Sub


    Private Sub Bic_GotFocus(sender As Object, e As EventArgs) Handles Bic.GotFocus
        LabelBicBanca.Visible = False
        If Bic.Text <> "" Then Bic.SelectAll()
    End Sub


    Private Sub Bic_LostFocus(sender As Object, e As EventArgs) Handles Bic.LostFocus
        If Bic.Text = "" Then
            LabelBicBanca.Visible = True
        Else
            LabelBicBanca.Visible = False
        End If
    End Sub


    Private Sub Bic_TextChanged(sender As Object, e As EventArgs) Handles Bic.TextChanged
        If Bic.Text = "" And Bic.Focused = False Then
            LabelBicBanca.Visible = True
        Else
            LabelBicBanca.Visible = False
        End If
        Modificato = True
    End Sub


    ''' <summary>
    ''' The client bank fields below repeat the same hint and modified-flag behaviour for the
    ''' customer's own bank data.
    ''' </summary>
    Private Sub LabelDescrizioneBancaCliente_Click(sender As Object, e As EventArgs) Handles LabelDescrizioneBancaCliente.Click
        LabelDescrizioneBancaCliente.Visible = False
        DescrizioneBancaCliente.Focus()
    End Sub


    Private Sub DescrizioneBancaCliente_GotFocus(sender As Object, e As EventArgs) Handles DescrizioneBancaCliente.GotFocus
        LabelDescrizioneBancaCliente.Visible = False
        If DescrizioneBancaCliente.Text <> "" Then DescrizioneBancaCliente.SelectAll()
    End Sub


    Private Sub DescrizioneBancaCliente_LostFocus(sender As Object, e As EventArgs) Handles DescrizioneBancaCliente.LostFocus
        If DescrizioneBancaCliente.Text = "" Then
            LabelDescrizioneBancaCliente.Visible = True
        Else
            LabelDescrizioneBancaCliente.Visible = False
        End If
    End Sub


    Private Sub DescrizioneBancaCliente_TextChanged(sender As Object, e As EventArgs) Handles DescrizioneBancaCliente.TextChanged
        If DescrizioneBancaCliente.Text = "" And DescrizioneBancaCliente.Focused = False Then
            LabelDescrizioneBancaCliente.Visible = True
        Else
            LabelDescrizioneBancaCliente.Visible = False
        End If
        Modificato = True
    End Sub


    Private Sub LabelAgenziaBancaCliente_Click(sender As Object, e As EventArgs) Handles LabelAgenziaBancaCliente.Click
        LabelAgenziaBancaCliente.Visible = False
        AgenziaBancaCliente.Focus()
    End Sub


    Private Sub AgenziaBancaCliente_GotFocus(sender As Object, e As EventArgs) Handles AgenziaBancaCliente.GotFocus
        LabelAgenziaBancaCliente.Visible = False
        If AgenziaBancaCliente.Text <> "" Then AgenziaBancaCliente.SelectAll()
    End Sub


    Private Sub AgenziaBancaCliente_LostFocus(sender As Object, e As EventArgs) Handles AgenziaBancaCliente.LostFocus
        If AgenziaBancaCliente.Text = "" Then
            LabelAgenziaBancaCliente.Visible = True
        Else
            LabelAgenziaBancaCliente.Visible = False
        End If
    End Sub


    Private Sub AgenziaBancaCliente_TextChanged(sender As Object, e As EventArgs) Handles AgenziaBancaCliente.TextChanged
        If AgenziaBancaCliente.Text = "" And AgenziaBancaCliente.Focused = False Then
            LabelAgenziaBancaCliente.Visible = True
        Else
            LabelAgenziaBancaCliente.Visible = False
        End If
        Modificato = True
    End Sub


    Private Sub LabelIbanBancaCliente_Click(sender As Object, e As EventArgs) Handles LabelIbanBancaCliente.Click
        LabelIbanBancaCliente.Visible = False
        IbanBancaCliente.Focus()
    End Sub


    ''' <summary>
    ''' Same 27-character IBAN check as the company IBAN: a client IBAN of any other length, empty
    ''' included, is never marked red.
    ''' </summary>
    Private Sub IbanBancaCliente_GotFocus(sender As Object, e As EventArgs) Handles IbanBancaCliente.GotFocus
        LabelIbanBancaCliente.Visible = False
        Dim CoppiaColore As System.Drawing.Color
        If IbanBancaCliente.Text <> "" Then IbanBancaCliente.SelectAll()

        If Len(Trim(IbanBancaCliente.Text)) = 27 Then
            If CheckIban.ValidateIBAN(Trim(IbanBancaCliente.Text)) = False Then
                IbanBancaCliente.BackColor = System.Drawing.Color.Red
            Else
                IbanBancaCliente.BackColor = System.Drawing.Color.White
            End If
        Else
            IbanBancaCliente.BackColor = System.Drawing.Color.White
        End If
    End Sub


    ''' <summary>
    ''' Resets the red warning when the user leaves, as for the company IBAN.
    ''' </summary>
    Private Sub IbanBancaCliente_LostFocus(sender As Object, e As EventArgs) Handles IbanBancaCliente.LostFocus
        If IbanBancaCliente.Text = "" Then
            LabelIbanBancaCliente.Visible = True
        Else
            LabelIbanBancaCliente.Visible = False
        End If
        IbanBancaCliente.BackColor = System.Drawing.Color.White

        Dim CoppiaColore As System.Drawing.Color
    End Sub


    Private Sub IbanBancaCliente_TextChanged(sender As Object, e As EventArgs) Handles IbanBancaCliente.TextChanged
        If IbanBancaCliente.Text = "" And IbanBancaCliente.Focused = False Then
            LabelIbanBancaCliente.Visible = True
        Else
            LabelIbanBancaCliente.Visible = False
        End If
        Modificato = True
    End Sub


    ''' <summary>
    ''' Hint pattern for the client BIC, again without validation.
    ''' </summary>
    Private Sub LabelBicBancaCliente_Click(sender As Object, e As EventArgs) Handles LabelBicBancaCliente.Click
        LabelBicBancaCliente.Visible = False
        BicBancaCliente.Focus()
    End Sub


    Private Sub BicBancaCliente_GotFocus(sender As Object, e As EventArgs) Handles BicBancaCliente.GotFocus
        LabelBicBancaCliente.Visible = False
        If BicBancaCliente.Text <> "" Then BicBancaCliente.SelectAll()
    End Sub


    Private Sub BicBancaCliente_LostFocus(sender As Object, e As EventArgs) Handles BicBancaCliente.LostFocus
        If BicBancaCliente.Text = "" Then
            LabelBicBancaCliente.Visible = True
        Else
            LabelBicBancaCliente.Visible = False
        End If
    End Sub


    Private Sub BicBancaCliente_TextChanged(sender As Object, e As EventArgs) Handles BicBancaCliente.TextChanged
        If BicBancaCliente.Text = "" And BicBancaCliente.Focused = False Then
            LabelBicBancaCliente.Visible = True
        Else
            LabelBicBancaCliente.Visible = False
        End If
        Modificato = True
    End Sub


    ''' <summary>
    ''' Hint pattern for the client bank notes.
    ''' </summary>
    Private Sub LabelNoteBancaCliente_Click(sender As Object, e As EventArgs) Handles LabelNoteBancaCliente.Click
        LabelNoteBancaCliente.Visible = False
        NoteBancaCliente.Focus()
    End Sub


    Private Sub NoteBancaCliente_GotFocus(sender As Object, e As EventArgs) Handles NoteBancaCliente.GotFocus
        LabelNoteBancaCliente.Visible = False
        If NoteBancaCliente.Text <> "" Then NoteBancaCliente.SelectAll()
    End Sub


    Private Sub NoteBancaCliente_LostFocus(sender As Object, e As EventArgs) Handles NoteBancaCliente.LostFocus
        If NoteBancaCliente.Text = "" Then
            LabelNoteBancaCliente.Visible = True
        Else
            LabelNoteBancaCliente.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Notes changes also set Modificato, so editing only the notes still counts as a change to the
    ''' document.
    ''' </summary>
    Private Sub NoteBancaCliente_TextChanged(sender As Object, e As EventArgs) Handles NoteBancaCliente.TextChanged
        If NoteBancaCliente.Text = "" And NoteBancaCliente.Focused = False Then
            LabelNoteBancaCliente.Visible = True
        Else
            LabelNoteBancaCliente.Visible = False
        End If
        Modificato = True
    End Sub

#End Region


    ''' <summary>
    ''' Flips Checked on each mouse release, so one click turns the state on and the next turns it
    ''' off.
    ''' </summary>
    Private Sub TrasformaDocumento_MouseUp(sender As Object, e As MouseEventArgs) Handles TrasformaDocumento.MouseUp
        If TrasformaDocumento.Checked = True Then
            TrasformaDocumento.Checked = False
        Else
            TrasformaDocumento.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Toggles the price-list panel. Showing it first disables the article group boxes through
    ''' AbilitaDisabilitaGroupBoxArticoli; hiding it here makes no such call.
    ''' </summary>
    Private Sub LabelListinoInUso_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabelListinoInUso.LinkClicked
        Dim Posizione As System.Drawing.Point
        If GroupBoxListinoInUso.Visible = True Then
            GroupBoxListinoInUso.Visible = False
        Else
            AbilitaDisabilitaGroupBoxArticoli("Disabilita")

            ' The panel takes the X of TabControlVarie and sits 7 pixels higher, so a tab control
            ' at (600, 120) puts it at (600, 113). The top-right anchor keeps it there when the
            ' form resizes.
            GroupBoxListinoInUso.Location = New Point(TabControlVarie.Location.X, TabControlVarie.Location.Y - 7)
            GroupBoxListinoInUso.Anchor = System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Top

            GroupBoxListinoInUso.Visible = True
        End If
        ' In both branches the document-parameters panel is closed and its button shows its "open"
        ' image again, so the two panels are never left open together by this link.
        VisualizzaOpzioniDocumento.Image = ImmagineApriParametriDocumento.Image
        GroupBoxParametriDocumento.Visible = False
    End Sub

End Class
