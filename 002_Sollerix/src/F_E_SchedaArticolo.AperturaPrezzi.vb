' Runs the ad-editing form: it fills the fields from configuration and remembered choices, keeps
' three price boxes in step with the chosen VAT rate, validates the input and mirrors it into a
' live preview of the ad. Load checks the server address and opens the shared connection first. It
' then fills the form either from an existing ad index or from an item handed over through global
' variables, and it resets those globals after use. The KeyUp, TextChanged and
' SelectedIndexChanged handlers set Modificato, which Chiudi_Click checks before closing.
' ObbligoInserimentoCodice switches between a code-only state and a full editing state.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Imaging
Partial Public Class F_E_SchedaArticolo
    Inherits System.Windows.Forms.Form

#Region "Funzioni Private"

    ''' <summary>
    ''' Copies form fields into the preview controls, skipping any failing line because of On Error
    ''' Resume Next. Riga3 joins conditions and category and drops the first seven characters of the
    ''' category. For "1200 - Servizi", Mid from position 8 gives "Servizi", so with conditions
    ''' "Servizio" the line reads "Servizio / Servizi".
    ''' </summary>
    Public Sub AggiornaAnteprimaAnnuncio()
        On Error Resume Next
        ImmagineAnteprima.Image = ImmagineArticolo.Image
        AnteprimaCodice.Text = CodiceArticolo.Text
        AnteprimaDescrizione.Text = DescrizioneArticolo255.Text
        Riga3.Text = ""
        If Condizioni.Text <> "" And Categoria.Text = "" Then Riga3.Text = Condizioni.Text
        If Condizioni.Text = "" And Categoria.Text <> "" Then Riga3.Text = Mid(Categoria.Text, 8, Len(Categoria.Text))
        If Condizioni.Text <> "" And Categoria.Text <> "" Then Riga3.Text = Condizioni.Text & " / " & Mid(Categoria.Text, 8, Len(Categoria.Text))
        ' Price and VAT label show only when a VAT code is chosen, and the zero-price check below
        ' can hide them again even then.
        If CodiceIva.Text <> "" Then
            PrezzoAnteprima.Text = FormatNumber(ConvertiInNumero(Prezzo.Text), g_DecimaliValuta) & " €"
            PrezzoAnteprima.Visible = True
            AnteprimaIva.Visible = True
            ' With Imponibile checked, Prezzo holds the net amount, so the label says VAT is
            ' excluded.
            If Imponibile.Checked = True Then
                AnteprimaIva.Text = "iva esclusa " & ValoreIva.Text & "%"
            Else
                AnteprimaIva.Text = "iva inclusa " & ValoreIva.Text & "%"
            End If
        Else
            PrezzoAnteprima.Visible = False
            AnteprimaIva.Visible = False
        End If
        If ConvertiInNumero(Prezzo.Text) = 0 Then
            PrezzoAnteprima.Visible = False
            AnteprimaIva.Visible = False
        End If
        ' An offer shows its marker and turns the price red; the colour is reset to black
        ' otherwise, so toggling back restores it.
        If Offerta.Checked = True Then
            AnteprimaOfferta.Visible = True
            PrezzoAnteprima.ForeColor = Color.Red
        Else
            AnteprimaOfferta.Visible = False
            PrezzoAnteprima.ForeColor = Color.Black
        End If
        ' Val("") is 0, so a new ad with no index gets today's long date as its fourth line;
        ' otherwise Riga4 is left as it is.
        If Val(Indice.Text) = 0 Then Riga4.Text = FormatDateTime(Now, DateFormat.LongDate)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Tests fields in a fixed order, stops at the first failure, shows one message and focuses
    ''' that control where there is one. It returns True when nothing fails. The last branch is not
    ''' a failure: when exactly one of net and gross is zero, it rebuilds both from Prezzo and still
    ''' returns True.
    ''' </summary>
    Public Function ControllaCampi() As Boolean
        ControllaCampi = True
        If Condizioni.Text = "" Then
            MsgBox("Valorizzare le condizioni dell'oggetto.", MsgBoxStyle.Critical)
            ControllaCampi = False
            Condizioni.Focus()
        ElseIf Categoria.Text = "" Then
            MsgBox("Valorizzare la categoria dell'oggetto.", MsgBoxStyle.Critical)
            ControllaCampi = False
            Categoria.Focus()
        ElseIf Len(Trim(CodiceArticolo.Text)) < 4 Then
            MsgBox("Il codice dell'oggetto dev'essere composto da minimo 4 caratteri.", MsgBoxStyle.Critical)
            ControllaCampi = False
            CodiceArticolo.Focus()
        ElseIf Trim(DescrizioneArticolo255.Text) = "" Then
            MsgBox("Valorizzare la descrizione dell'oggetto.", MsgBoxStyle.Critical)
            ControllaCampi = False
            DescrizioneArticolo255.Focus()
        ElseIf TramiteTelefono.Checked = False And TramiteEmail.Checked = False Then
            MsgBox("Selezionare almeno una delle due modalità di contatto!", MsgBoxStyle.Critical)
            ControllaCampi = False
        ElseIf TramiteTelefono.Checked = True And Telefono.Text = "" Then
            MsgBox("Inserire il numero di telefono.", MsgBoxStyle.Critical)
            Telefono.Focus()
            ControllaCampi = False
        ElseIf TramiteEmail.Checked = True And (FormatoEmailCorretto(Trim(Email.Text)) = False Or Trim(Email.Text) = "") Then
            MsgBox("Inserire l'email.", MsgBoxStyle.Critical)
            Email.Focus()
            ControllaCampi = False
        ElseIf (ConvertiInNumero(PrezzoImponibile.Text) = 0 And ConvertiInNumero(PrezzoIvato.Text) <> 0) Or (ConvertiInNumero(PrezzoImponibile.Text) <> 0 And ConvertiInNumero(PrezzoIvato.Text) = 0) Then
            CalcolaPrezzi()
        End If
    End Function

    ''' <summary>
    ''' Resets the form for a new ad. Company data comes from configuration and contact and price
    ''' choices come from stored values. Item-specific fields and images are cleared to
    ''' placeholders, and the preview is refreshed. Load calls it before filling from an index or
    ''' from a handed-over item.
    ''' </summary>
    Public Sub PulisciCampi()
        RagioneSociale.Text = g_RagioneSocialeInseritaInConfigurazioni
        Indirizzo.Text = g_IndirizzoInseritoInConfigurazioni
        Cap.Text = g_CapInseritoInConfigurazioni
        Comune.Text = g_ComuneInseritoInConfigurazioni
        Provincia.Text = g_ProvinciaInseritaInConfigurazioni
        PartitaIva.Text = g_PartitaIvaInseritaInConfigurazioni
        TipoAttivita.Text = g_TipoAttivita
        TipoVendita.Text = g_TipoVendita
        Condizioni.Text = LeggiVarString("F_E_SchedaArticolo_Condizioni")
        Categoria.Text = LeggiVarString("F_E_SchedaArticolo_Categoria")
        Telefono.Text = LeggiVarString("F_E_SchedaArticolo_Telefono")
        Email.Text = LeggiVarString("F_E_SchedaArticolo_Email")
        Web.Text = LeggiVarString("F_E_SchedaArticolo_Web")
        Facebook.Text = LeggiVarString("F_E_SchedaArticolo_Facebook")
        TramiteTelefono.Checked = Converti10(LeggiVarInteger("F_E_SchedaArticolo_TramiteTelefono"))
        TramiteEmail.Checked = Converti10(LeggiVarInteger("F_E_SchedaArticolo_TramiteEmail"))
        ' At least one contact method must stay checked, with telephone as the fallback.
        If TramiteEmail.Checked = False And TramiteTelefono.Checked = False Then TramiteTelefono.Checked = True
        Imponibile.Checked = Converti10(LeggiVarInteger("F_E_SchedaArticolo_Imponibile"))
        Ivato.Checked = Converti10(LeggiVarInteger("F_E_SchedaArticolo_Ivato"))
        ' Likewise one price basis must be checked, with net (Imponibile) as the fallback.
        If Imponibile.Checked = False And Ivato.Checked = False Then Imponibile.Checked = True
        Offerta.Checked = False
        Indice.Text = ""
        CodiceArticolo.Text = ""
        DescrizioneArticolo255.Text = ""
        SpecificheArticolo.Text = ""
        Stato.Text = ""
        PrezzoImponibile.Text = ""
        PrezzoIvato.Text = ""
        Prezzo.Text = ""
        CodiceIva.Text = ""
        ValoreIva.Text = ""
        ' The click counter belongs to a published ad, so for a blank form it is zeroed and
        ' hidden.
        ClickRicevuti.Text = "Click ricevuti: 0"
        ClickRicevuti.Visible = False
        ImmagineArticolo.Image = ImmagineNoImage.Image
        ImmagineArticolo2.Image = ImmagineNoImagePiccolo.Image
        ImmagineArticolo3.Image = ImmagineNoImagePiccolo.Image
        ImmagineArticolo4.Image = ImmagineNoImagePiccolo.Image
        ImmagineArticolo5.Image = ImmagineNoImagePiccolo.Image
        AggiornaAnteprimaAnnuncio()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        ' With unsaved changes VerificaModificato decides, and a False result keeps the form open.
        If Modificato = True Then If VerificaModificato() = False Then Exit Sub
        Me.Close()
    End Sub

    ''' <summary>
    ''' True enables only the code box and the continue button, locking every other edit group
    ''' together with Nuovo and Salva. False does the reverse. Load starts with True and switches to
    ''' False only after an ad or a handed-over item has been loaded.
    ''' </summary>
    Public Sub ObbligoInserimentoCodice(ByVal Obbligo As Boolean)
        Select Case Obbligo
            Case False : CodiceArticolo.Enabled = False : Condizioni.Enabled = True : Categoria.Enabled = True : DescrizioneArticolo255.Enabled = True
                SpecificheArticolo.Enabled = True : Condizioni.Enabled = True : GroupBox7.Enabled = True : GroupBox1.Enabled = True : GroupBox9.Enabled = True : GroupBox11.Enabled = True
                Nuovo.Enabled = True : Salva.Enabled = True : ContinuaConLaCreazioneAnnuncio.Enabled = False
            Case True : CodiceArticolo.Enabled = True : Condizioni.Enabled = False : Categoria.Enabled = False : DescrizioneArticolo255.Enabled = False
                SpecificheArticolo.Enabled = False : Condizioni.Enabled = False : GroupBox7.Enabled = False : GroupBox1.Enabled = False : GroupBox9.Enabled = False : GroupBox11.Enabled = False
                Nuovo.Enabled = False : Salva.Enabled = False : ContinuaConLaCreazioneAnnuncio.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Errors are skipped so that closing always goes on through the remaining steps.
    ''' </summary>
    Private Sub F_E_SchedaArticolo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ConnessioneDBeSollerix.Close()
        ' While an UploadImmagini process is running, the image folder is left untouched;
        ' otherwise it is passed to CancellaContenutoCartella.
        If ControllaSeProcessoAttivo("UploadImmagini") = False Then CancellaContenutoCartella(Path.GetDirectoryName(PercorsoImmagine.Text))
        ' Refreshes the ads list when it is open, so edits appear there.
        If F_E_ElencoArticoli.Visible = True Then F_E_ElencoArticoli.AggiornaGriglia()
        Me.Dispose()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The order matters: the server check, then the shared connection, then the service check,
    ''' then filling the fields, and Modificato is cleared last.
    ''' </summary>
    Private Sub F_E_SchedaArticolo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Icon = g_IconaForm
        Me.Text = "Sollerix    -    Scheda annuncio"
        Select Case g_TipoDatabaseUtilizzato
            ' The title names the company by database file name for Access or by database name for
            ' local SQL Server.
            Case "Access" : Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale" : Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select
        If IPServerPrincipaleSQL = "" Or Len(IPServerPrincipaleSQL) > 20 Or Len(IPServerPrincipaleSQL) < 10 Or IPServerPrincipaleSQL = "0.0.0.0" Then
            If IPServerPrincipaleSQL = "0.0.0.0" Then MsgBox("Server in manutenzione, funzione non disponibile!", MsgBoxStyle.Exclamation) Else MsgBox("Impossibile comunicare con il server, riprovare più tardi!", MsgBoxStyle.Exclamation)
            Me.Close()
            Exit Sub
        End If
        RagioneSociale.Text = g_RagioneSocialeInseritaInConfigurazioni
        Indirizzo.Text = g_IndirizzoInseritoInConfigurazioni
        Cap.Text = g_CapInseritoInConfigurazioni
        Comune.Text = g_ComuneInseritoInConfigurazioni
        Provincia.Text = g_ProvinciaInseritaInConfigurazioni
        PartitaIva.Text = g_PartitaIvaInseritaInConfigurazioni
        TipoAttivita.Text = g_TipoAttivita
        TipoVendita.Text = g_TipoVendita
        Stato.Text = ""
        AggiornaPercorsoImmagine()
        Condizioni.Text = LeggiVarString("F_E_SchedaArticolo_Condizioni")
        Categoria.Text = LeggiVarString("F_E_SchedaArticolo_Categoria")
        Telefono.Text = LeggiVarString("F_E_SchedaArticolo_Telefono")
        Email.Text = LeggiVarString("F_E_SchedaArticolo_Email")
        Web.Text = LeggiVarString("F_E_SchedaArticolo_Web")
        Facebook.Text = LeggiVarString("F_E_SchedaArticolo_Facebook")
        TramiteTelefono.Checked = Converti10(LeggiVarInteger("F_E_SchedaArticolo_TramiteTelefono"))
        TramiteEmail.Checked = Converti10(LeggiVarInteger("F_E_SchedaArticolo_TramiteEmail"))
        If TramiteEmail.Checked = False And TramiteTelefono.Checked = False Then TramiteTelefono.Checked = True
        Imponibile.Checked = Converti10(LeggiVarInteger("F_E_SchedaArticolo_Imponibile"))
        Ivato.Checked = Converti10(LeggiVarInteger("F_E_SchedaArticolo_Ivato"))
        If Imponibile.Checked = False And Ivato.Checked = False Then Imponibile.Checked = True
        On Error Resume Next
        On Error GoTo 0
        AggiornaTramite()
        Imponibile.TabStop = False
        Ivato.TabStop = False
        ' This must run before CodiceIva is set from a handed-over item, because it blanks
        ' CodiceIva and ValoreIva.
        CaricaComboCodiceIva()
        AggiornaAnteprimaAnnuncio()
        ' Opened from the ads list, the shared connection is already open, and the string of an
        ' open connection cannot change.
        If ConnessioneDBeSollerix.State = ConnectionState.Closed Then ConnessioneDBeSollerix.ConnectionString = "provider=sqloledb;" & "Data Source=" & IPServerPrincipaleSQL & ";" & "Initial Catalog=eSollerix;User Id=<DB_USER>;Password=<DB_PASSWORD>;"
        If ConnessioneDBeSollerix.State = ConnectionState.Closed Then ConnessioneDBeSollerix.Open()

        ' The service check comes after the connection is open, and on failure the connection is
        ' closed before the form.
        If ServizioeSollerixAbilitato() = False Then MsgBox("Attenzione il servizio di pubblicazione e modifica annunci è in manutenzione, riprovare più tardi!", MsgBoxStyle.Critical) : ConnessioneDBeSollerix.Close() : Me.Close() : Exit Sub
        ObbligoInserimentoCodice(True)
        ' Editing an existing ad: the global index is used and then reset to 0, so the next
        ' opening starts blank.
        If g_IndiceArticoloeSollerix <> 0 Then
            PulisciCampi()
            Indice.Text = g_IndiceArticoloeSollerix
            CaricaArticolo()
            g_IndiceArticoloeSollerix = 0
            ObbligoInserimentoCodice(False)
        End If
        ' Publishing an item handed over through globals, which are all cleared after copying so
        ' they are not reused on the next opening.
        If g_CodiceArticoloDaPubblicare <> "" Then
            PulisciCampi()
            CodiceArticolo.Text = g_CodiceArticoloDaPubblicare
            DescrizioneArticolo255.Text = g_DescrizioneArticoloDaPubblicare
            PrezzoImponibile.Text = FormatNumber(g_PrezzoArticoloDaPubblicare, g_DecimaliValuta)
            PrezzoIvato.Text = FormatNumber(g_PrezzoArticoloDaPubblicareIvaInclusa, g_DecimaliValuta)
            ' The price basis follows the default sale setting of F_SchedaArticolo, and Prezzo
            ' takes the matching net or gross amount.
            If F_SchedaArticolo.PredefinitoVendita1.Checked = True Then Imponibile.Checked = True Else Ivato.Checked = True
            If Imponibile.Checked = True Then Prezzo.Text = FormatNumber(g_PrezzoArticoloDaPubblicare, g_DecimaliValuta) Else Prezzo.Text = FormatNumber(g_PrezzoArticoloDaPubblicareIvaInclusa, g_DecimaliValuta)
            CodiceIva.Text = g_CodiceIvaArticoloDaPubblicare
            g_CodiceArticoloDaPubblicare = ""
            g_DescrizioneArticoloDaPubblicare = ""
            g_PrezzoArticoloDaPubblicareIvaInclusa = 0
            g_PrezzoArticoloDaPubblicare = 0
            g_CodiceIvaArticoloDaPubblicare = ""
            AggiornaPercorsoImmagine()
            ' The image is loaded only when a file exists at the path recomputed for the new code.
            If File.Exists(Trim(PercorsoImmagine.Text)) = True Then ImmagineArticolo.ImageLocation = PercorsoImmagine.Text
            ObbligoInserimentoCodice(False)
        End If
        ' Cleared last because filling the fields fires change handlers that set Modificato.
        Modificato = False
    End Sub

    ''' <summary>
    ''' The leading empty item lets the user choose no VAT code. VCodiciIva is read from rows 1 to
    ''' 50, stopping at the first empty code.
    ''' </summary>
    Sub CaricaComboCodiceIva()
        On Error Resume Next
        Dim RsLettura As New OleDbCommand
        CodiceIva.Text = ""
        CodiceIva.Items.Clear()
        CodiceIva.Items.Add("")
        ValoreIva.Text = ""
        For N = 1 To 50
            If VCodiciIva(N, 1) <> "" Then
                CodiceIva.Items.Add(VCodiciIva(N, 1))
            Else : Exit For
            End If
        Next
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Looks up the rate by a case-insensitive code match. When nothing matches, for example the
    ''' blank item, ValoreIva keeps its previous value before the prices are recalculated.
    ''' </summary>
    Private Sub CodiceIva_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CodiceIva.SelectedIndexChanged
        On Error Resume Next
        For N = 1 To 50
            If VCodiciIva(N, 1) <> "" Then
                If UCase(VCodiciIva(N, 1)) = UCase(ConvertiInStringa(CodiceIva.Text)) Then
                    ValoreIva.Text = VCodiciIva(N, 2)
                    Exit For
                End If
            Else : Exit For
            End If
        Next
        CalcolaPrezzi()
        Modificato = True
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Prezzo is the master value. Example: Imponibile checked, Prezzo 100, rate 22 gives net
    ''' 100,00 and gross AggiungiIva(100, 22). With Ivato checked, Prezzo becomes the gross and
    ''' SottraiIva derives the net. A zero price empties both boxes and skips the preview refresh
    ''' here.
    ''' </summary>
    Sub CalcolaPrezzi()
        If ConvertiInNumero(Prezzo.Text) = 0 Then
            PrezzoImponibile.Text = ""
            PrezzoIvato.Text = ""
        Else
            If Imponibile.Checked = True Then
                PrezzoImponibile.Text = FormatNumber(ConvertiInNumero(Prezzo.Text), g_DecimaliValuta)
                PrezzoIvato.Text = FormatNumber(AggiungiIva(ConvertiInNumero(Prezzo.Text), ConvertiInNumero(ValoreIva.Text)), g_DecimaliValuta)
            Else
                PrezzoImponibile.Text = FormatNumber(SottraiIva(ConvertiInNumero(Prezzo.Text), ConvertiInNumero(ValoreIva.Text)), g_DecimaliValuta)
                PrezzoIvato.Text = FormatNumber(ConvertiInNumero(Prezzo.Text), g_DecimaliValuta)
            End If
            AggiornaAnteprimaAnnuncio()
        End If
    End Sub

    Private Sub Prezzo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Prezzo.KeyPress
        ' Character code 46 is a period, which is replaced by a comma as the decimal separator.
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","
    End Sub

    Private Sub Prezzo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Prezzo.KeyUp
        ' Recalculates on every key release, so the preview follows typing.
        CalcolaPrezzi()
        AggiornaAnteprimaAnnuncio()
        Modificato = True
    End Sub

    Private Sub Prezzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Prezzo.LostFocus
        ' On leaving the box, the text is normalised to g_DecimaliValuta decimals.
        Prezzo.Text = FormatNumber(ConvertiInNumero(Prezzo.Text), g_DecimaliValuta)
    End Sub

    Private Sub PrezzoImponibile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoImponibile.KeyPress
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","
    End Sub

    Private Sub PrezzoImponibile_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoImponibile.KeyUp
        ' Editing the net price derives the gross, and Prezzo takes whichever of the two matches
        ' the checked basis.
        PrezzoIvato.Text = FormatNumber(AggiungiIva(ConvertiInNumero(PrezzoImponibile.Text), ConvertiInNumero(ValoreIva.Text)), g_DecimaliValuta)
        If Imponibile.Checked = True Then Prezzo.Text = FormatNumber(ConvertiInNumero(PrezzoImponibile.Text), g_DecimaliValuta) Else Prezzo.Text = PrezzoIvato.Text
        AggiornaAnteprimaAnnuncio()
        Modificato = True
    End Sub

    Private Sub PrezzoImponibile_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrezzoImponibile.LostFocus
        PrezzoImponibile.Text = FormatNumber(ConvertiInNumero(PrezzoImponibile.Text), g_DecimaliValuta)
    End Sub

    Private Sub PrezzoIvato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoIvato.KeyPress
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","
    End Sub

    Private Sub PrezzoIvato_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoIvato.KeyUp
        ' The reverse of the net handler: the gross is the source, the net is derived, and Prezzo
        ' follows the checked basis.
        PrezzoImponibile.Text = FormatNumber(SottraiIva(ConvertiInNumero(PrezzoIvato.Text), ConvertiInNumero(ValoreIva.Text)), g_DecimaliValuta)
        If Imponibile.Checked = True Then Prezzo.Text = PrezzoImponibile.Text Else Prezzo.Text = FormatNumber(ConvertiInNumero(PrezzoIvato.Text), g_DecimaliValuta)
        AggiornaAnteprimaAnnuncio()
        Modificato = True
    End Sub

    Private Sub PrezzoIvato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrezzoIvato.LostFocus
        PrezzoIvato.Text = FormatNumber(ConvertiInNumero(PrezzoIvato.Text), g_DecimaliValuta)
    End Sub

    ''' <summary>
    ''' Conditions "Servizio" and category "1200 - Servizi" are kept as a pair. Choosing one sets
    ''' the other, and leaving it clears the other.
    ''' </summary>
    Private Sub Condizioni_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Condizioni.SelectedIndexChanged
        AggiornaAnteprimaAnnuncio()
        Modificato = True
        If Condizioni.Text = "Servizio" Then
            Categoria.Text = "1200 - Servizi"
        ElseIf Categoria.Text = "1200 - Servizi" Then
            Categoria.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the conditions handler, so that neither combo can keep the service value alone.
    ''' </summary>
    Private Sub Categoria_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Categoria.SelectedIndexChanged
        AggiornaAnteprimaAnnuncio()
        Modificato = True
        If Categoria.Text = "1200 - Servizi" Then
            Condizioni.Text = "Servizio"
        ElseIf Condizioni.Text = "Servizio" Then
            Condizioni.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The image path is recomputed on every change to the code.
    ''' </summary>
    Private Sub Codice_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceArticolo.TextChanged
        AggiornaPercorsoImmagine()
        AggiornaAnteprimaAnnuncio()
        Modificato = True
    End Sub

    ''' <summary>
    ''' Each description edit refreshes the preview and marks the ad as changed.
    ''' </summary>
    Private Sub Descrizione_TextChanged(sender As Object, e As System.EventArgs) Handles DescrizioneArticolo255.TextChanged
        AggiornaAnteprimaAnnuncio()
        Modificato = True
    End Sub

    ''' <summary>
    ''' Spec edits are marked as changed too, so closing asks before discarding them.
    ''' </summary>
    Private Sub Specifiche_TextChanged(sender As Object, e As System.EventArgs) Handles SpecificheArticolo.TextChanged
        AggiornaAnteprimaAnnuncio()
        Modificato = True
    End Sub

#End Region

End Class
