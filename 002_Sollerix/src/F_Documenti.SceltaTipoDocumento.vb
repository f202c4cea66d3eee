' Fills the document form's type selectors and their dependent fields from the database, and
' reacts when the user changes the document type. CaricaDocumenti builds two pairs of lists, code
' plus description, one for the current document and one for the transformation target. It then
' selects the default type, or the first active one. Picking a code runs a fixed chain: clear the
' fields, resize the grid, load parameters, series and a proposed number. A shared flag lets the
' Click handlers and SelectedIndexChanged agree on whether unsaved edits may be discarded.
' Indice_TextChanged switches the commands on or off depending on whether the document has a
' stored ID.
Imports System.Threading

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The transport and accompanying lists load only while the accompanying-data panel is visible.
    ''' When DocumentoCreatoTMP is False every charge list loads. Otherwise a list loads only if its
    ''' amount box is not blank after Trim, so an ImportoSpese of "  " skips both the expense VAT
    ''' and the expense description lists.
    ''' </summary>
    Public Sub CaricaCombo()
        If VisualizzaDatiAccompagnatori.Visible = True Then
            CaricaTrasportoAMezzoDi()
            CaricaCausale()
            CaricaPorto()
            CaricaAspetto()
            CaricaAutomezzi()
            CaricaComboRagioneSocialeVettore()
        End If
        If DocumentoCreatoTMP = False Then
            CaricaIvaSpese()
            CaricaIvaSpeseIncasso()
            CaricaIvaBollo()
            CaricaDescrizioneAcconto()
            CaricaDescrizioneBollo()
            CaricaDescrizioneSottraiAggiungi()
            CaricaDescrizioneSpese()
            CaricaPagamentiAcconto()
            CaricaRiferimenti()
        Else
            If Trim(ImportoSpese.Text) <> "" Then
                CaricaIvaSpese()
                CaricaDescrizioneSpese()
            End If
            If Trim(ImportoSpeseIncasso.Text) <> "" Then
                CaricaIvaSpeseIncasso()
            End If
            If Trim(ImportoAcconto.Text) <> "" Then
                CaricaDescrizioneAcconto()
                CaricaPagamentiAcconto()
            End If
            If Trim(ImportoBollo.Text) <> "" Then
                CaricaDescrizioneBollo()
            End If
            If Trim(ImportoSottraiAggiungi.Text) <> "" Then
                CaricaDescrizioneSottraiAggiungi()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ComboRiferimentoDocumento from the TabellaDatiCombo rows keyed to this combo, in
    ''' NumeroRiga order, behind an empty first entry that stands for no reference.
    ''' </summary>
    Public Sub CaricaRiferimenti()

        ' Errors do not stop the method, so every step runs even after a failed query or read.
        On Error Resume Next
        Dim ComandoTMP As New OleDb.OleDbCommand
        Dim LetturaTMP As OleDb.OleDbDataReader
        Dim MantieniModificato As Boolean

        ' MantieniModificato remembers that the document was unmodified on entry, so the
        ' clear-and-refill below can leave Modificato False afterwards.
        If Modificato = False Then
            MantieniModificato = True
        End If

        ' Clearing the items and text wipes what the user typed, so it is saved here and put back
        ' once the list is refilled.
        Dim TestoProvvisorio As String = ComboRiferimentoDocumento.Text
        ComboRiferimentoDocumento.Text = ""
        ComboRiferimentoDocumento.Items.Clear()
        ComboRiferimentoDocumento.Items.Add("")

        DichiarazioniGenerali.g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = 'F_Documenti_ComboRiferimentoDocumento' ORDER BY NumeroRiga"
        ComandoTMP.CommandText = DichiarazioniGenerali.g_Comando
        ComandoTMP.Connection = DichiarazioniGenerali.ConnessioneDB

        LetturaTMP = ComandoTMP.ExecuteReader

        If LetturaTMP.HasRows = True Then
            While LetturaTMP.Read
                ' Under Resume Next a failing Read would leave Err set. Exiting here stops the
                ' loop, and the Err.Clear at the end of each pass makes sure only the current
                ' row's error counts.
                If Err.Number <> 0 Then Exit While
                ' Blank descriptions are skipped, so only the leading entry is empty.
                If LetturaTMP("Descrizione") <> "" Then
                    ComboRiferimentoDocumento.Items.Add(LetturaTMP("Descrizione"))
                End If
                Err.Clear()
            End While
        End If

        LetturaTMP.Close()

        ComboRiferimentoDocumento.Text = TestoProvvisorio

        If MantieniModificato = True Then
            Modificato = False
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Val of the ID text is 0 for an empty or non-numeric ID, which marks a document not yet
    ''' stored. In that case the save button reads "Crea" and commands that need a stored record are
    ''' disabled. Any other value switches to "Salva" and enables them.
    ''' </summary>
    Private Sub Indice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indice.TextChanged

        On Error Resume Next

        If Val(Indice.Text) = 0 Then
            SalvaDocumento.Text = "Crea"
            CancellaDocumento.Enabled = False
            StampaDocumento.Enabled = False
            StampaDirettaDocumento.Enabled = False
            ' Preview is unchecked as well as disabled, so no preview choice carries over to a new
            ' document.
            VisualizzaAnteprima.Checked = False
            VisualizzaAnteprima.Enabled = False
            StampaFoglioAdesivoPerPaccoToolStripMenuItem.Enabled = False
            GroupBoxBloccaDocumento.Enabled = False
            Esporta.Enabled = False
            LabelStatoPagamento.Visible = False
            TrasformaDocumento.Enabled = False
            InviaFatturaElettronica.Enabled = False
            DichiarazioniGenerali.PercorsoAllegatiDocumento = ""
            Allegati.Enabled = False
            Etichette.Enabled = False
            Me.Text = TitoloFormDefault
        Else
            SalvaDocumento.Text = "Salva"
            CancellaDocumento.Enabled = True
            StampaDocumento.Enabled = True
            StampaDirettaDocumento.Enabled = True
            VisualizzaAnteprima.Enabled = True
            StampaFoglioAdesivoPerPaccoToolStripMenuItem.Enabled = True
            GroupBoxBloccaDocumento.Enabled = True
            Esporta.Enabled = True
            ' The payment status label appears only when CreaCreditoDebito has text and the total
            ' converts to a non-zero number. A total of "0,00" keeps it hidden.
            If CreaCreditoDebito.Text <> "" Then
                If ConvertiInNumero(TotaleDocumento.Text) <> 0 Then
                    LabelStatoPagamento.Visible = True
                Else
                    LabelStatoPagamento.Visible = False
                End If
            Else
                LabelStatoPagamento.Visible = False
            End If
            TrasformaDocumento.Enabled = True
            InviaFatturaElettronica.Enabled = True
            ' For ID "125" the attachments folder becomes PercorsoAllegati followed by
            ' \Documenti\125. The numeric value is used, so leading zeros are dropped.
            DichiarazioniGenerali.PercorsoAllegatiDocumento = DichiarazioniGenerali.PercorsoAllegati & "\Documenti\" & Val(Indice.Text)
            Allegati.Enabled = True
            Etichette.Enabled = True
            ' The title gets four spaces and "(ID: 125)" appended to the default title.
            Me.Text = TitoloFormDefault + "    (ID: " + Indice.Text + ")"
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Reloads both code and description list pairs and clears every field that depends on the
    ''' selected type, keeping any text typed in the code combos.
    ''' </summary>
    Public Sub CaricaDocumenti()

        On Error Resume Next
        Dim ComandoTMP1 As New OleDb.OleDbCommand
        Dim LetturaTMP1 As OleDb.OleDbDataReader

        Dim ComandoTMP2 As New OleDb.OleDbCommand

        Dim TestoProvvisorio As String

        TestoProvvisorio = CodiceDocumento.Text
        CodiceDocumento.Text = ""
        CodiceDocumento.Items.Clear()
        ' Doc and CodiceDocumento are filled in the same order, so an index in one refers to the
        ' same type in the other. The handlers sync them by index alone. DocTrasforma and
        ' CodiceDocumentoTrasforma follow the same rule.
        Doc.Items.Clear()
        CodiceDocumento.Text = TestoProvvisorio
        GruppoNumerazione.Text = ""
        ReportDocumento.Text = ""
        ModelloDocumento.Text = ""
        FormatoStampa.Text = ""
        RegistroIva.Text = ""
        TipoDocumentoFatturaElettronica.Text = ""

        TestoProvvisorio = CodiceDocumentoTrasforma.Text
        CodiceDocumentoTrasforma.Text = ""
        CodiceDocumentoTrasforma.Items.Clear()
        CodiceDocumentoTrasforma.Text = TestoProvvisorio
        GruppoNumerazioneTrasforma.Text = ""

        TestoProvvisorio = DocTrasforma.Text
        DocTrasforma.Text = ""
        DocTrasforma.Items.Clear()
        DocTrasforma.Text = TestoProvvisorio
        TipoDocumentoTrasforma.Text = ""
        GruppoNumerazioneTrasforma.Text = ""
        TipoDocumentoFatturaElettronicaTrasforma.Text = ""
        TipoFatturaElettronicaSemplificata.Checked = False
        TipoFatturaElettronicaSemplificataTrasforma.Checked = False

        ' Takes active types joined to their parameter rows. It groups them by DocumentoDaTerzi
        ' and sorts each group by Ordinamento when DocumentoDaTerzi is 0, and by
        ' OrdinamentoIngresso otherwise.
        DichiarazioniGenerali.g_Comando = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice where Attivo = 1 ORDER BY DocumentoDaTerzi, IIF(DocumentoDaTerzi = 0, Ordinamento, OrdinamentoIngresso) "
        ComandoTMP1.CommandText = DichiarazioniGenerali.g_Comando
        ComandoTMP1.Connection = DichiarazioniGenerali.ConnessioneDB

        LetturaTMP1 = ComandoTMP1.ExecuteReader
        ' A failed ExecuteReader under Resume Next leaves the reader as Nothing, and the method
        ' stops here without filling anything.
        If LetturaTMP1 Is Nothing Then Exit Sub

        Dim Predefinito As Boolean

        If LetturaTMP1.HasRows = True Then
            While LetturaTMP1.Read
                CodiceDocumento.Items.Add(LetturaTMP1("Codice"))
                Doc.Items.Add(LetturaTMP1("Documento") & "  (" & LetturaTMP1("Codice") & ")")
                ' Types with Tipologia "Fattura Conto Terzi", "Integrazione" or "Autofattura" are
                ' offered for the current document but left out of the transformation target
                ' lists.
                If LetturaTMP1("Tipologia") <> "Fattura Conto Terzi" And LetturaTMP1("Tipologia") <> "Integrazione" And LetturaTMP1("Tipologia") <> "Autofattura" Then
                    CodiceDocumentoTrasforma.Items.Add(LetturaTMP1("Codice"))
                    DocTrasforma.Items.Add(LetturaTMP1("Documento") & "  (" & LetturaTMP1("Codice") & ")")
                End If
                ' Each row flagged Predefinito overwrites the selection, so with several flagged
                ' rows the last one read wins.
                If LetturaTMP1("Predefinito") = 1 Then
                    CodiceDocumento.Text = LetturaTMP1("Codice")
                    ' Setting Text to an item's code selects that item, and its index then picks
                    ' the matching description in Doc.
                    Doc.SelectedIndex = CodiceDocumento.SelectedIndex
                    GruppoNumerazione.Text = LetturaTMP1("Gruppo")
                    ModelloDocumento.Text = LetturaTMP1("ModelloDocumento")
                    FormatoStampa.Text = LetturaTMP1("FormatoStampa")
                    If IsDBNull(LetturaTMP1("RegistroIva")) = False Then
                        RegistroIva.Text = LetturaTMP1("RegistroIva")
                    Else
                        RegistroIva.Text = ""
                    End If

                    CodiceDocumentoTrasforma.Text = LetturaTMP1("Codice")
                    DocTrasforma.SelectedIndex = CodiceDocumentoTrasforma.SelectedIndex
                    TipoDocumentoTrasforma.Text = LetturaTMP1("Documento")
                    GruppoNumerazioneTrasforma.Text = LetturaTMP1("Gruppo")
                    If IsDBNull(LetturaTMP1("TipoDocumentoFatturaElettronica")) = False Then
                        TipoDocumentoFatturaElettronica.Text = LetturaTMP1("TipoDocumentoFatturaElettronica")
                        ' Mid(...,1,4) tests only the first four characters. A value such as "TD08
                        ' - something" therefore ticks the simplified e-invoice box, while
                        ' anything not starting with TD07, TD08 or TD09 clears it.
                        If Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD07" Or Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD08" Or Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD09" Then
                            TipoFatturaElettronicaSemplificata.Checked = True
                        Else
                            TipoFatturaElettronicaSemplificata.Checked = False
                        End If
                        TipoDocumentoFatturaElettronicaTrasforma.Text = LetturaTMP1("TipoDocumentoFatturaElettronica")
                        If Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD07" Or Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD08" Or Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD09" Then
                            TipoFatturaElettronicaSemplificataTrasforma.Checked = True
                        Else
                            TipoFatturaElettronicaSemplificataTrasforma.Checked = False
                        End If
                    Else
                        TipoDocumentoFatturaElettronica.Text = ""
                        TipoDocumentoFatturaElettronicaTrasforma.Text = ""
                        TipoFatturaElettronicaSemplificata.Checked = False
                        TipoFatturaElettronicaSemplificataTrasforma.Checked = False
                    End If

                    Predefinito = True

                End If
            End While
            ' With no default type, the first active type by Ordinamento is chosen. It is read
            ' from the types table alone, without the parameters join, through a second reader
            ' opened while the first is still unclosed.
            If Predefinito = False Then

                DichiarazioniGenerali.g_Comando = "Select * FROM TabellaTipiDiDocumenti WHERE attivo = 1 order by Ordinamento "
                ComandoTMP2.CommandText = DichiarazioniGenerali.g_Comando
                ComandoTMP2.Connection = DichiarazioniGenerali.ConnessioneDB
                Dim Letturatmp2 As OleDb.OleDbDataReader
                Letturatmp2 = ComandoTMP2.ExecuteReader
                If Letturatmp2.HasRows = True Then
                    Letturatmp2.Read()
                    CodiceDocumento.Text = Letturatmp2("Codice")
                    Doc.SelectedIndex = CodiceDocumento.SelectedIndex
                    GruppoNumerazione.Text = Letturatmp2("Gruppo")
                    ModelloDocumento.Text = Letturatmp2("ModelloDocumento")
                    FormatoStampa.Text = Letturatmp2("FormatoStampa")
                    If IsDBNull(Letturatmp2("RegistroIva")) = False Then
                        RegistroIva.Text = Letturatmp2("RegistroIva")
                    Else
                        RegistroIva.Text = ""
                    End If
                    CodiceDocumentoTrasforma.Text = Letturatmp2("Codice")
                    DocTrasforma.SelectedIndex = CodiceDocumentoTrasforma.SelectedIndex
                    TipoDocumentoTrasforma.Text = Letturatmp2("Documento")
                    GruppoNumerazioneTrasforma.Text = Letturatmp2("Gruppo")
                    If IsDBNull(Letturatmp2("TipoDocumentoFatturaElettronica")) = False Then
                        TipoDocumentoFatturaElettronica.Text = Letturatmp2("TipoDocumentoFatturaElettronica")
                        If Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD07" Or Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD08" Or Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD09" Then
                            TipoFatturaElettronicaSemplificata.Checked = True
                        Else
                            TipoFatturaElettronicaSemplificata.Checked = False
                        End If
                        TipoDocumentoFatturaElettronicaTrasforma.Text = Letturatmp2("TipoDocumentoFatturaElettronica")
                        If Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD07" Or Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD08" Or Mid(TipoDocumentoFatturaElettronicaTrasforma.Text, 1, 4) = "TD09" Then
                            TipoFatturaElettronicaSemplificataTrasforma.Checked = True
                        Else
                            TipoFatturaElettronicaSemplificataTrasforma.Checked = False
                        End If
                    Else
                        TipoDocumentoFatturaElettronica.Text = ""
                        TipoDocumentoFatturaElettronicaTrasforma.Text = ""
                        TipoFatturaElettronicaSemplificata.Checked = False
                        TipoFatturaElettronicaSemplificataTrasforma.Checked = False
                    End If
                End If
                Letturatmp2.Close()

            End If
        End If
        LetturaTMP1.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Looks up the typed code with a positional OleDb parameter and copies the type's description,
    ''' group, layout, print format, VAT register and e-invoice type into the form. A null layout
    ''' becomes "Standard" and a null print format becomes "A4 - Completo". If no row matches, every
    ''' field keeps its previous value. There is no error trap, so database errors reach the caller.
    ''' </summary>
    Sub CaricaTipoDocumento()

        Dim ComandoTMP As New OleDb.OleDbCommand

        DichiarazioniGenerali.g_Comando = "Select * FROM TabellaTipiDiDocumenti where Codice = ? "
        ComandoTMP.CommandText = DichiarazioniGenerali.g_Comando
        ComandoTMP.Parameters.AddWithValue("@Codice", CodiceDocumento.Text)
        ComandoTMP.Connection = DichiarazioniGenerali.ConnessioneDB

        Dim Lettura As OleDb.OleDbDataReader
        Lettura = ComandoTMP.ExecuteReader()

        If Lettura.HasRows = True Then
            Lettura.Read()
            TipoDocumento.Text = Lettura("Documento")
            GruppoNumerazione.Text = Lettura("Gruppo")
            If IsDBNull(Lettura("ModelloDocumento")) = True Then
                ModelloDocumento.Text = "Standard"
            Else
                ModelloDocumento.Text = Lettura("ModelloDocumento")
            End If
            If IsDBNull(Lettura("FormatoStampa")) = True Then
                FormatoStampa.Text = "A4 - Completo"
            Else
                FormatoStampa.Text = Lettura("FormatoStampa")
            End If
            If IsDBNull(Lettura("RegistroIva")) = True Then
                RegistroIva.Text = ""
            Else
                RegistroIva.Text = Lettura("RegistroIva")
            End If
            If IsDBNull(Lettura("TipoDocumentoFatturaElettronica")) = False Then
                TipoDocumentoFatturaElettronica.Text = Lettura("TipoDocumentoFatturaElettronica")
                ' Same four-character test as in CaricaDocumenti, applied only to the current
                ' document's box.
                If Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD07" Or Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD08" Or Mid(TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD09" Then
                    TipoFatturaElettronicaSemplificata.Checked = True
                Else
                    TipoFatturaElettronicaSemplificata.Checked = False
                End If
            Else
                TipoDocumentoFatturaElettronica.Text = ""
                TipoFatturaElettronicaSemplificata.Checked = False
            End If
        End If
        Lettura.Close()

    End Sub

    ''' <summary>
    ''' Runs on every text change, including partly typed codes. An unknown code leaves the fields
    ''' unchanged.
    ''' </summary>
    Private Sub CodiceDocumento_TextChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceDocumento.TextChanged

        CaricaTipoDocumento()

    End Sub

    ''' <summary>
    ''' Asks once before discarding unsaved edits. Answering Yes sets
    ''' FareSelectionChangeTipoDocumento, so later clicks skip the question until
    ''' SelectedIndexChanged resets it. Answering No leaves it False.
    ''' </summary>
    Private Sub CodiceDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceDocumento.Click

        If Modificato = True And FareSelectionChangeTipoDocumento = False Then
            If MsgBox("Attenzione, il documento è stato modificato, continuando le modifiche apportate andranno perse, continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                FareSelectionChangeTipoDocumento = False
                Exit Sub
            End If
            FareSelectionChangeTipoDocumento = True
        End If

    End Sub

    ''' <summary>
    ''' NonFareSelectChangeTipoDocumento lets other code change the selection without rebuilding the
    ''' document. The steps below run in order: the grid is sized and the parameters loaded before
    ''' the type, series and number that build on them.
    ''' </summary>
    Private Sub CodiceDocumento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceDocumento.SelectedIndexChanged

        If NonFareSelectChangeTipoDocumento = True Then
            Exit Sub
        End If

        Doc.SelectedIndex = CodiceDocumento.SelectedIndex

        PulisciCampi()

        DimensionaGrigliaRighe()

        SettaParametriDocumento()

        CaricaTipoDocumento()

        CaricaSerie()

        ProponiNumeroDocumento()

        ' TipologiaParametriDocumento is read only after the parameter load above. For
        ' "Autofattura" the party is proposed automatically, and the controls for opening or
        ' resetting the registry record are disabled.
        If TipologiaParametriDocumento.Text = "Autofattura" Then
            ProponiAnagraficaPerAutoFattura()
            ApriSchedaAnagrafica.Enabled = False
            ResetCampiAnagrafica.Enabled = False
        Else
            ApriSchedaAnagrafica.Enabled = True
            ResetCampiAnagrafica.Enabled = True
        End If

        ' The numbering tooltip timer starts when NumeroDocumenti("Tutti", 0) returns 0 and the
        ' number label is not "Prot.".
        If NumeroDocumenti("Tutti", 0) = 0 And LabelNumeroDocumento.Text <> "Prot." Then
            TimerTooltipNumerazione.Enabled = True
            TimerTooltipNumerazione.Start()
        End If

        ' Resetting the confirmation flag makes the next type change while modified ask again.
        FareSelectionChangeTipoDocumento = False

        CaricaComboRagioneSociale()

        ' An automatic registry code is proposed only when the global option is on, and never for
        ' "Autofattura", whose party was set above.
        If DichiarazioniGenerali.g_ProponiCodiceAnagraficaAutomaticamente = True Then
            If TipologiaParametriDocumento.Text <> "Autofattura" Then
                CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
            End If
        End If

        ' Cleared last, so the field changes made during this setup do not count as user edits.
        Modificato = False

    End Sub

    Private Sub Doc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Doc.TextChanged
        LabelParametriDocumento.Text = "Parametri Documento: " + Doc.Text
    End Sub

    Private Sub Doc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Doc.Click

        If Modificato = True And FareSelectionChangeTipoDocumento = False Then
            If MsgBox("Attenzione, il documento è stato modificato, continuando le modifiche apportate andranno perse, continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                FareSelectionChangeTipoDocumento = False
                Exit Sub
            End If
            FareSelectionChangeTipoDocumento = True
        End If

    End Sub

    ''' <summary>
    ''' Setting CodiceDocumento's index raises its SelectedIndexChanged, which sets Doc back to the
    ''' same index. That raises no further event, because the value does not change.
    ''' </summary>
    Private Sub Doc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Doc.SelectedIndexChanged
        CodiceDocumento.SelectedIndex = Doc.SelectedIndex
        DimensionaGrigliaRighe()
    End Sub

    Private Sub NumeroDocumento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroDocumento.KeyPress
        ' Lets only digits and Backspace (character code 8) through, and swallows every other key.
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 Then e.Handled = True
    End Sub

End Class
