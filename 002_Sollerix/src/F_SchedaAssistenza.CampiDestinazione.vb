' Handles the e-mail, Altro, destination address, note, reference-document and zone text boxes of
' the service sheet form, plus the control that opens the F_DatiCombo dialog for this sheet's
' Stati Assistenza list. Each text box has a label laid over it as a placeholder. The label hides
' when the box gets focus or the label is clicked, and it shows again when the box is left empty,
' either by leaving it or by clearing it from code while it is unfocused. Enter moves focus along
' a fixed chain of fields instead of reaching the box, and every text change sets the form-level
' Modificato flag. The postcode and town handlers can also copy a found postcode, town and
' province from the CapTrovato2, ComuneTrovato2 and ProvinciaTrovata2 fields into the destination
' boxes, then call ChiudiCampiRiceraComuni2.
Option Explicit On

Imports System.Data.SqlClient
Imports System.IO.File

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    'Riferimento al campo per controllare gli aggiornamenti a video
    ' ----------------------------------


    '=== e-mail ===================================================================================================================================
    Private Sub Email_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Email.GotFocus
        ' The placeholder is hidden first so it never covers the box while the user types in it.
        LabelEmail.Visible = False

        ' Parsed as (Email.Text <> "") = True. Selecting the existing text lets the first
        ' keystroke replace it, and an empty box has nothing to select.
        If Email.Text <> "" = True Then

            Email.SelectAll()

        End If

    End Sub

    ''' <summary>
    ''' Enter moves on to Altro. Keys.Enter is 13, the code the other fields compare against.
    ''' </summary>
    Private Sub Email_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Email.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        If ch = Keys.Enter Then

            Altro.Focus()

        End If

        ' Only the carriage return is marked handled, which keeps it out of the box. Every other
        ' key, Escape included, gets normal TextBox processing.
        e.Handled = (e.KeyChar = Chr(Keys.Enter))

    End Sub

    ''' <summary>
    ''' The placeholder comes back only when nothing was typed. Any text, even a single space, keeps
    ''' it hidden because " " &lt;&gt; "".
    ''' </summary>
    Private Sub Email_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Email.LostFocus
        If Email.Text = "" Then
            LabelEmail.Visible = True
        Else
            LabelEmail.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Any change sets Modificato, including changes made by code. The label is shown only for an
    ''' empty, unfocused box. Clearing the box while typing in it leaves the label hidden, while
    ''' clearing it from code with focus elsewhere shows the label at once.
    ''' </summary>
    Private Sub Email_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Email.TextChanged
        Modificato = True
        If Email.Text = "" And Email.Focused = False Then
            LabelEmail.Visible = True
        Else
            LabelEmail.Visible = False
        End If

    End Sub

    '=== Altro ===================================================================================================================================
    Private Sub LabelCampoAltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampoAltro.Click
        ' Clicking the placeholder hides it and puts the caret in Altro. Altro_GotFocus hides it
        ' as well, so either way the box ends up uncovered.
        LabelCampoAltro.Visible = False
        Altro.Focus()

    End Sub

    Private Sub Altro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.GotFocus
        LabelCampoAltro.Visible = False
        If Altro.Text <> "" = True Then
            Altro.SelectAll()
        End If
    End Sub

    Private Sub Altro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Altro.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)
        ' Altro has no next field in the Enter chain. Enter is only swallowed here, so focus stays
        ' in the box and no carriage return is inserted.
        e.Handled = (e.KeyChar = Chr(Keys.Enter))
    End Sub

    Private Sub Altro_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.LostFocus
        ' Same rule as the e-mail box: the placeholder returns only when the box is left empty.
        If Altro.Text = "" Then
            LabelCampoAltro.Visible = True
        Else
            LabelCampoAltro.Visible = False
        End If

    End Sub

    Private Sub Altro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.TextChanged
        ' Any edit marks the sheet as modified. The placeholder returns only if the box is empty
        ' and does not have focus.
        Modificato = True
        If Altro.Text = "" And Altro.Focused = False Then
            LabelCampoAltro.Visible = True
        Else
            LabelCampoAltro.Visible = False
        End If
    End Sub

    '=== Deposito destinazione ================================================================================================================
    Private Sub LabelRagioneSocialeDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRagioneSocialeDestinazione.Click
        ' The label sits over RagioneSocialeDestinazione, so clicking it hides the label and hands
        ' focus to the box underneath.
        LabelRagioneSocialeDestinazione.Visible = False
        RagioneSocialeDestinazione.Focus()
    End Sub

    Private Sub RagioneSocialeDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.GotFocus
        LabelRagioneSocialeDestinazione.Visible = False
        If Me.RagioneSocialeDestinazione.Text <> "" = True Then
            Me.RagioneSocialeDestinazione.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' This starts the destination Enter chain: RagioneSocialeDestinazione, IndirizzoDestinazione,
    ''' CapDestinazione, then ComuneDestinazione and ProvinciaDestinazione (or straight to
    ''' StatoDestinazione after accepting a lookup), then TelefonoDestinazione, ZonaDestinazione and
    ''' NoteDestinazione.
    ''' </summary>
    Private Sub RagioneSocialeDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSocialeDestinazione.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        ' Asc gives 13 for Enter, so this test catches the Enter key.
        If ch = 13 Then
            Me.IndirizzoDestinazione.Focus()
        End If

        ' The test ch = 13 above and KeyChar = Chr(Keys.Enter) here check the same key in two
        ' ways. Only that key is suppressed.
        e.Handled = (e.KeyChar = Chr(Keys.Enter))
    End Sub

    Private Sub RagioneSocialeDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.LostFocus
        ' The placeholder is restored only if the box was left blank.
        If Me.RagioneSocialeDestinazione.Text = "" Then
            LabelRagioneSocialeDestinazione.Visible = True
        Else
            LabelRagioneSocialeDestinazione.Visible = False
        End If
    End Sub

    Private Sub RagioneSocialeDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.TextChanged
        ' Besides setting Modificato, this keeps the placeholder consistent when the box is
        ' cleared from code while another field has focus.
        Modificato = True
        If RagioneSocialeDestinazione.Text = "" And RagioneSocialeDestinazione.Focused = False Then
            LabelRagioneSocialeDestinazione.Visible = True
        Else
            LabelRagioneSocialeDestinazione.Visible = False
        End If

    End Sub

    Private Sub LabelIndirizzoDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelIndirizzoDestinazione.Click
        LabelIndirizzoDestinazione.Visible = False
        IndirizzoDestinazione.Focus()
    End Sub

    Private Sub IndirizzoDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.GotFocus
        LabelIndirizzoDestinazione.Visible = False
        If Me.IndirizzoDestinazione.Text <> "" = True Then
            Me.IndirizzoDestinazione.SelectAll()
        End If
    End Sub

    Private Sub IndirizzoDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IndirizzoDestinazione.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        ' Enter leads to CapDestinazione, where a found postcode can be accepted.
        If ch = 13 Then
            Me.CapDestinazione.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(Keys.Enter))
    End Sub

    Private Sub IndirizzoDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.LostFocus
        If Me.IndirizzoDestinazione.Text = "" Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If

    End Sub

    Private Sub IndirizzoDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.TextChanged
        ' The address text matters again later: the postcode and town handlers check whether it is
        ' all upper case to decide how to case the copied lookup values.
        Modificato = True
        If IndirizzoDestinazione.Text = "" And IndirizzoDestinazione.Focused = False Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If

    End Sub

    Private Sub LabelCapDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCapDestinazione.Click
        ' Hides the postcode placeholder and moves focus to the box underneath it.
        LabelCapDestinazione.Visible = False
        CapDestinazione.Focus()
    End Sub

    Private Sub CapDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.GotFocus
        LabelCapDestinazione.Visible = False
        If Me.CapDestinazione.Text <> "" = True Then
            Me.CapDestinazione.SelectAll()
        End If
    End Sub

    Private Sub CapDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CapDestinazione.KeyPress
        Dim ch As Short
        Dim ScrittaTutta As Boolean

        ch = Asc(e.KeyChar)

        ' Enter has two outcomes. If ComuneTrovato2 is visible, a lookup result is on screen and
        ' is copied into the boxes. Otherwise focus simply moves to the town box.
        If ch = 13 Then
            If ComuneTrovato2.Visible = True Then

                ' ScrittaTutta is True when the address has no lower-case letters. "VIA ROMA 1"
                ' equals its UCase, so the copied values are upper-cased too. "Via Roma 1" does
                ' not, so they are copied as found. An empty address also counts as all upper
                ' case.
                ScrittaTutta = (IndirizzoDestinazione.Text = UCase(IndirizzoDestinazione.Text))
                If ScrittaTutta = True Then
                    CapDestinazione.Text = UCase(CapTrovato2.Text)
                    ComuneDestinazione.Text = UCase(ComuneTrovato2.Text)
                    ProvinciaDestinazione.Text = UCase(ProvinciaTrovata2.Text)

                Else
                    CapDestinazione.Text = CapTrovato2.Text
                    ComuneDestinazione.Text = ComuneTrovato2.Text
                    ProvinciaDestinazione.Text = ProvinciaTrovata2.Text

                End If

                ' After the copy the lookup is closed. Focus then skips ComuneDestinazione and
                ' ProvinciaDestinazione, which now hold values, and goes to StatoDestinazione.
                ChiudiCampiRiceraComuni2()
                StatoDestinazione.Focus()

            Else
                ' With no result shown, Enter just moves to the town box for manual entry.
                ComuneDestinazione.Focus()
            End If

        End If

        ' Keys.Escape is 27, the same value as the Escape character's code. The lookup is closed
        ' without copying anything, and focus goes to the town box.
        If ch = Keys.Escape Then
            ChiudiCampiRiceraComuni2()
            ComuneDestinazione.Focus()

        End If

        ' Escape is not marked handled; only Enter is.
        e.Handled = (e.KeyChar = Chr(Keys.Enter))

    End Sub

    Private Sub CapDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.LostFocus
        If Me.CapDestinazione.Text = "" Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If


        'Se qualcosa viene trovata faccio chiudere l'area prima di inizare a compilare il resto a mano
        If CapTrovato2.Visible = True Then
            ' If a result is still shown when focus leaves the postcode box, the lookup is closed
            ' without copying, so whatever was typed stays. This checks CapTrovato2, while the
            ' Enter path checks ComuneTrovato2.
            ChiudiCampiRiceraComuni2()
        End If

    End Sub

    Private Sub CapDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.TextChanged
        ' Copying a lookup result into this box from code also raises this event. An accepted
        ' result therefore sets Modificato and, because it is not empty, keeps the placeholder
        ' hidden.
        Modificato = True
        If CapDestinazione.Text = "" And CapDestinazione.Focused = False Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If

    End Sub

    Private Sub LabelComuneDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelComuneDestinazione.Click
        LabelComuneDestinazione.Visible = False
        ' Hides the town placeholder and moves focus to ComuneDestinazione.
        ComuneDestinazione.Focus()
    End Sub

    Private Sub ComuneDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.GotFocus
        LabelComuneDestinazione.Visible = False
        If ComuneDestinazione.Text <> "" = True Then
            ComuneDestinazione.SelectAll()
        End If
    End Sub


    Private Sub ComuneDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComuneDestinazione.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        ' Enter moves on to ProvinciaDestinazione. Unlike the postcode box, this handler does not
        ' look at the lookup result.
        If ch = 13 Then
            ProvinciaDestinazione.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(Keys.Enter))

    End Sub

    Private Sub ComuneDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.LostFocus
        Dim ScrittaTutta As Boolean

        ' The placeholder is handled first. The lookup check below may then fill the box, and the
        ' TextChanged handler hides the label again in that case.
        If Me.ComuneDestinazione.Text = "" Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If

        'Se qualcosa viene trovata faccio chiudere l'area prima di inizare a compilare il resto a mano
        If ComuneTrovato2.Visible = True And CapDestinazione.Text = "" And ProvinciaDestinazione.Text = "" Then
            ' A visible result is accepted on leaving only when both CapDestinazione and
            ' ProvinciaDestinazione are empty, so values typed there are never overwritten.
            ' Example: with address "Via Roma 1" and both boxes empty, the three found values are
            ' copied unchanged and replace the town the user typed. If CapDestinazione held
            ' anything, nothing would be copied.
            ScrittaTutta = (Me.IndirizzoDestinazione.Text = UCase(Me.IndirizzoDestinazione.Text))
            If ScrittaTutta = True Then
                CapDestinazione.Text = UCase(CapTrovato2.Text)
                ComuneDestinazione.Text = UCase(ComuneTrovato2.Text)
                ProvinciaDestinazione.Text = UCase(ProvinciaTrovata2.Text)

            Else
                CapDestinazione.Text = CapTrovato2.Text
                ComuneDestinazione.Text = ComuneTrovato2.Text
                ProvinciaDestinazione.Text = ProvinciaTrovata2.Text

            End If

            ' The lookup is closed only after a copy. When the condition above fails, this handler
            ' leaves it open.
            ChiudiCampiRiceraComuni2()


        End If
    End Sub

    Private Sub ComuneDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.TextChanged
        ' Town values filled in by the lookup arrive through this handler too, so they set
        ' Modificato like typed text does.
        Modificato = True
        If ComuneDestinazione.Text = "" And ComuneDestinazione.Focused = False Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If

    End Sub

    Private Sub LabelProvinciaDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelProvinciaDestinazione.Click
        LabelProvinciaDestinazione.Visible = False
        ' Hides the province placeholder and focuses ProvinciaDestinazione.
        ProvinciaDestinazione.Focus()
    End Sub

    Private Sub ProvinciaDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaDestinazione.GotFocus
        LabelProvinciaDestinazione.Visible = False
        If ProvinciaDestinazione.Text <> "" = True Then
            Me.ProvinciaDestinazione.SelectAll()
        End If

    End Sub
    Private Sub ProvinciaDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ProvinciaDestinazione.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        ' Enter goes to StatoDestinazione, the same field the postcode box jumps to after
        ' accepting a lookup.
        If ch = 13 Then
            StatoDestinazione.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(Keys.Enter))
    End Sub

    Private Sub ProvinciaDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaDestinazione.LostFocus
        If ProvinciaDestinazione.Text = "" Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If

    End Sub

    Private Sub ProvinciaDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProvinciaDestinazione.TextChanged
        ' Marks the sheet modified, and shows the placeholder only when the province box is empty
        ' and unfocused.
        Modificato = True
        If ProvinciaDestinazione.Text = "" And ProvinciaDestinazione.Focused = False Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If

    End Sub

    Private Sub LabelStatoDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelStatoDestinazione.Click
        LabelStatoDestinazione.Visible = False
        ' Hides the placeholder and focuses StatoDestinazione.
        StatoDestinazione.Focus()
    End Sub

    Private Sub StatoDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoDestinazione.GotFocus
        LabelStatoDestinazione.Visible = False
        If StatoDestinazione.Text <> "" = True Then
            StatoDestinazione.SelectAll()
        End If

    End Sub

    Private Sub StatoDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles StatoDestinazione.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        ' Enter continues to TelefonoDestinazione.
        If ch = 13 Then
            TelefonoDestinazione.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(Keys.Enter))

    End Sub

    Private Sub StatoDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoDestinazione.LostFocus
        If StatoDestinazione.Text = "" Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If

    End Sub

    Private Sub StatoDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoDestinazione.TextChanged
        ' Same placeholder rule as the other destination boxes.
        Modificato = True
        If StatoDestinazione.Text = "" And StatoDestinazione.Focused = False Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If

    End Sub

    Private Sub LabelTelefonoDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTelefonoDestinazione.Click
        LabelTelefonoDestinazione.Visible = False
        ' Hides the placeholder and focuses TelefonoDestinazione.
        TelefonoDestinazione.Focus()
    End Sub

    Private Sub TelefonoDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TelefonoDestinazione.GotFocus
        LabelTelefonoDestinazione.Visible = False
        If TelefonoDestinazione.Text <> "" = True Then
            TelefonoDestinazione.SelectAll()
        End If
    End Sub

    Private Sub TelefonoDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TelefonoDestinazione.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        If ch = 13 Then
            ' Enter continues to ZonaDestinazione, which in turn leads to NoteDestinazione.
            ZonaDestinazione.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(Keys.Enter))

    End Sub

    Private Sub TelefonoDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TelefonoDestinazione.LostFocus
        If TelefonoDestinazione.Text = "" Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    Private Sub TelefonoDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TelefonoDestinazione.TextChanged
        Modificato = True
        ' Marks the sheet modified, and shows the placeholder only for an empty, unfocused phone
        ' box.
        If TelefonoDestinazione.Text = "" And TelefonoDestinazione.Focused = False Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If

    End Sub

    '=== Note ===================================================================================================================================
    Private Sub LabelNoteDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelNoteDestinazione.Click
        LabelNoteDestinazione.Visible = False
        ' Hides the placeholder and focuses NoteDestinazione.
        NoteDestinazione.Focus()
    End Sub

    Private Sub NoteDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteDestinazione.GotFocus
        LabelNoteDestinazione.Visible = False
        If Me.NoteDestinazione.Text <> "" = True Then
            Me.NoteDestinazione.SelectAll()
        End If
    End Sub

    Private Sub NoteDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NoteDestinazione.KeyPress

        Dim ch As Short
        ch = Asc(e.KeyChar)
        ' NoteDestinazione ends the destination chain. Enter is swallowed here and focus does not
        ' move.
        e.Handled = (e.KeyChar = Chr(Keys.Enter))
    End Sub

    Private Sub NoteDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteDestinazione.LostFocus
        If Me.NoteDestinazione.Text = "" Then
            Me.LabelNoteDestinazione.Visible = True
        Else
            LabelNoteDestinazione.Visible = False
        End If
    End Sub

    Private Sub NoteDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteDestinazione.TextChanged
        ' Any note edit sets Modificato.
        Modificato = True
        If NoteDestinazione.Text = "" And NoteDestinazione.Focused = False Then
            LabelNoteDestinazione.Visible = True
        Else
            LabelNoteDestinazione.Visible = False
        End If

    End Sub

    '=== Documento di riferimento =================================================================================================================================
    Private Sub LabelDocumentoDiRiferimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDocumentoDiRiferimento.Click
        LabelDocumentoDiRiferimento.Visible = False
        ' Hides the placeholder and focuses DocumentoDiRiferimento.
        DocumentoDiRiferimento.Focus()
    End Sub

    Private Sub DocumentoDiRiferimento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DocumentoDiRiferimento.GotFocus
        LabelDocumentoDiRiferimento.Visible = False
        ' This is a single-line If: the text is selected only when the box already holds
        ' something.
        If DocumentoDiRiferimento.Text <> "" = True Then Me.DocumentoDiRiferimento.SelectAll()
    End Sub

    Private Sub DocumentoDiRiferimento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DocumentoDiRiferimento.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        ' Enter leaves DocumentoDiRiferimento for Stato, a different control from
        ' StatoDestinazione.
        If ch = 13 Then
            Stato.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(Keys.Enter))
    End Sub

    Private Sub DocumentoDiRiferimento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DocumentoDiRiferimento.LostFocus
        If DocumentoDiRiferimento.Text = "" Then
            LabelDocumentoDiRiferimento.Visible = True
        Else
            LabelDocumentoDiRiferimento.Visible = False
        End If
    End Sub

    Private Sub DocumentoDiRiferimento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DocumentoDiRiferimento.TextChanged
        Modificato = True
        ' Same placeholder rule and Modificato update as the other boxes.
        If DocumentoDiRiferimento.Text = "" And DocumentoDiRiferimento.Focused = False Then
            LabelDocumentoDiRiferimento.Visible = True
        Else
            LabelDocumentoDiRiferimento.Visible = False
        End If

    End Sub

    '=== Zona =================================================================================================================================================
    Private Sub LabelZonaDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelZonaDestinazione.Click
    End Sub

    Private Sub ZonaDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZonaDestinazione.GotFocus
        LabelZonaDestinazione.Visible = False
        ' Reached by Enter from TelefonoDestinazione. Existing text is selected so it can be
        ' overwritten.
        If ZonaDestinazione.Text <> "" = True Then ZonaDestinazione.SelectAll()

    End Sub

    Private Sub ZonaDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ZonaDestinazione.KeyPress
        Dim ch As Short
        ch = Asc(e.KeyChar)

        If ch = 13 Then
            ' Enter moves on to NoteDestinazione.
            NoteDestinazione.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(Keys.Enter))
    End Sub

    Private Sub ZonaDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZonaDestinazione.LostFocus
        If ZonaDestinazione.Text = "" Then
            LabelZonaDestinazione.Visible = True
        Else
            LabelZonaDestinazione.Visible = False
        End If
    End Sub

    Private Sub ZonaDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZonaDestinazione.TextChanged
        Modificato = True
        ' The zone placeholder follows the same empty-and-unfocused rule.
        If ZonaDestinazione.Text = "" And ZonaDestinazione.Focused = False Then
            LabelZonaDestinazione.Visible = True
        Else
            LabelZonaDestinazione.Visible = False
        End If

    End Sub

    '=== Configura Stati ==============================================================================================
    Private Sub ConfiguraStati_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfiguraStatiInterventi.Click
        ' Any error from Dispose is ignored, and normal error handling resumes straight after it,
        ' so the dialog still opens if disposal fails.
        On Error Resume Next
        F_DatiCombo.Dispose()
        On Error GoTo 0

        ' Example: if CodiceSchedaAssistenza.Text is "123", the title becomes "Stati Assistenza
        ' (123)" and the key below becomes "F_SchedaAssistenza_Stati_123". Each sheet code
        ' therefore gets its own key.
        F_DatiCombo.LabelTitolo.Text = "Stati Assistenza" & " (" & CodiceSchedaAssistenza.Text & ")"

        ' g_RiferimentoCombo is a global that is set before the dialog opens and emptied after it
        ' closes.
        g_RiferimentoCombo = "F_SchedaAssistenza_Stati_" & CodiceSchedaAssistenza.Text
        ' The flag is set on every opening; the Activated routine run below reloads the list.
        AggiornaComboStati = True
        ' ShowDialog is modal, so the lines below run only after the user closes F_DatiCombo.
        F_DatiCombo.ShowDialog()
        F_SchedaAssistenza_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
        ' Cleared after the dialog and the call above, so the global is empty once this handler
        ' finishes.
        g_RiferimentoCombo = ""

    End Sub

End Class
