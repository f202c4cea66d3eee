' Looks up a customer or supplier record in TabellaAnagrafiche and copies its fields into the
' document form, then refreshes the sections that depend on it. CaricaComboRagioneSociale fills
' two parallel combo boxes according to the customer/supplier checkboxes. CaricaDatiAnagrafica
' reads one record chosen by a key field, then calls a fixed chain of helpers for payment, bank,
' agent, expenses, split payment and withholding before possibly recalculating totals. All queries
' are built in the shared g_Comando string and run on ConnessioneDB; the other routines validate
' the VAT number and tax code, detect duplicate names and search by VAT or tax code.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Path
Imports System.Diagnostics.Process
Imports System.Drawing.Printing


Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only turns the VAT field red when ControllaPIVA rejects its text; nothing here resets the
    ''' color, so a valid value keeps whatever color the field already had, and errors raised by the
    ''' check do not stop the sub.
    ''' </summary>
    Public Sub ControlloPIva()

        On Error Resume Next

        If Not ControllaPIVA(PartitaIva.Text) Then
            PartitaIva.BackColor = Color.Red
        End If

        On Error GoTo 0

    End Sub

    Public Sub ControlloCF()

        On Error Resume Next

        ' Only 16-character text is checked, so any other length never turns the field red.
        If Len(CodiceFiscale.Text) = 16 Then
            If Not ControllaCF(CodiceFiscale.Text) Then
                CodiceFiscale.BackColor = Color.Red
            End If
        End If

        On Error GoTo 0

    End Sub

    '--------------------  Focus First Radio     -----------------



    Private Sub AggiornaAnagraficaNo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AggiornaAnagraficaNo.MouseUp

        ' Both radio states are written after the click so the stored pair always matches the new
        ' selection, whichever button was pressed.
        ScriviVarInteger("F_Documenti_AggiornaAnagraficaNo", ConvertiTrueFalse(AggiornaAnagraficaNo.Checked))
        ScriviVarInteger("F_Documenti_AggiornaAnagraficaSi", ConvertiTrueFalse(AggiornaAnagraficaSi.Checked))

        AggiornaAnagraficaNo.TabStop = False

    End Sub

    Private Sub AggiornaAnagraficaSi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AggiornaAnagraficaSi.MouseUp

        ScriviVarInteger("F_Documenti_AggiornaAnagraficaSi", ConvertiTrueFalse(AggiornaAnagraficaSi.Checked))
        ScriviVarInteger("F_Documenti_AggiornaAnagraficaNo", ConvertiTrueFalse(AggiornaAnagraficaNo.Checked))

        AggiornaAnagraficaSi.TabStop = False

    End Sub

    '--------------------------------------------------------------------------------------------
    Public Sub CaricaComboRagioneSociale()

        ' Rebuilds the index and name combos only when the filter changed, so repeated calls with
        ' the same checkboxes cost no query.
        Dim Comando As New OleDbCommand
        Dim Leggi As OleDbDataReader
        Dim RagSociale As String

        ' With neither box checked there is no filter to build, so the combos and the cached query
        ' text stay as they are.
        If IIf(DocumentoACliente.Checked = False And DocumentoAFornitore.Checked = False, True, False) Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        g_Comando = " select Indice, RagioneSociale from tabellaanagrafiche where Indice > 0 "

        ' Exactly one of the three branches applies: both checked gives Cliente = 1 or Fornitore =
        ' 1, only customer gives Cliente = 1, only supplier gives Fornitore = 1.
        If DocumentoACliente.Checked = True And DocumentoAFornitore.Checked = True Then
            g_Comando = g_Comando & " and (Cliente = 1 or Fornitore = 1) "
        End If

        If DocumentoACliente.Checked = True And DocumentoAFornitore.Checked = False Then
            g_Comando = g_Comando & " and Cliente = 1 "
        End If

        If DocumentoACliente.Checked = False And DocumentoAFornitore.Checked = True Then
            g_Comando = g_Comando & " and Fornitore = 1 "
        End If

        g_Comando = g_Comando & " and Attiva = 1 ORDER by RagioneSociale "

        ' The comparison uses the text before any cloud translation, so TipoAnagraficheCaricate
        ' always holds the untranslated query.
        If TipoAnagraficheCaricate = g_Comando Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        TipoAnagraficheCaricate = g_Comando

        ' The typed text is saved and put back around Items.Clear so the user's current entry
        ' survives the reload; RagSociale is reused as the temporary for the index box.
        RagSociale = RagioneSociale.Text
        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()
        RagioneSociale.Text = RagSociale

        RagSociale = IndiceAnagrafica.Text
        IndiceAnagrafica.Text = ""
        IndiceAnagrafica.Items.Clear()
        IndiceAnagrafica.Text = RagSociale

        ' When g_ArchivioinCloud is set the query is passed through TraduciQueryPerSQL before
        ' execution, still on the OleDb command.
        If g_ArchivioinCloud Then

            g_Comando = TraduciQueryPerSQL(g_Comando)

        End If


        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Leggi = Comando.ExecuteReader

        ' Rows are added in pairs, so item N of IndiceAnagrafica belongs to item N of
        ' RagioneSociale, both ordered by name.
        If Leggi.HasRows = True Then
            Do While Leggi.Read
                IndiceAnagrafica.Items.Add(Leggi.Item("Indice"))
                RagioneSociale.Items.Add(Leggi.Item("RagioneSociale"))
            Loop
        End If

        Leggi.Close()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' CaricaDa selects the key: "Indice", "Codice", "PartitaIva", "CodiceFiscale" or
    ''' "RagioneSociale"; any other value leaves g_Comando holding whatever query was built last.
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)

        Dim Comando As New OleDbCommand
        Dim Leggi As OleDbDataReader
        Dim NonEseguireRitenuta As Boolean = False
        Dim NonEseguireControlloSplitPayment As Boolean = False


        If CaricaDa = "Indice" Then
            g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        End If

        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        End If

        If CaricaDa = "PartitaIva" Then
            ' Typing 12345678901 also finds a record stored as IT12345678901.
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "' or PartitaIva = 'IT" & ConvertiInStringa(PartitaIva.Text) & "' "
        End If

        If CaricaDa = "CodiceFiscale" Then
            g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "
        End If

        ' For private users the name is matched as trimmed Cognome, one space, trimmed Nome, so
        ' "ABC " and " DEF" search for "ABC DEF".
        If UtentePrivato.Checked = True Then

            If CaricaDa = "RagioneSociale" Then
                g_Comando = " select * from TabellaAnagrafiche where RagioneSociale = '" & ConvertiInStringa(Trim(Cognome.Text)) & " " & ConvertiInStringa(Trim(Nome.Text)) & "' "
            End If

        Else

            If CaricaDa = "RagioneSociale" Then
                g_Comando = " select * from TabellaAnagrafiche where RagioneSociale = '" & ConvertiInStringa(RagioneSociale.Text) & "' "
            End If

        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Leggi = Comando.ExecuteReader

        If Leggi.HasRows = True Then

            ' Only the first matching row is read; when nothing matches, the fields keep their
            ' previous values while the rest of the routine still runs.
            Leggi.Read()

            ' The index is copied back only for the other keys; when searching by Indice the box
            ' already holds it.
            If CaricaDa = "Codice" Then
                IndiceAnagrafica.Text = Leggi.Item("Indice")
            End If

            If CaricaDa = "PartitaIva" Then
                IndiceAnagrafica.Text = Leggi.Item("Indice")
            End If

            If CaricaDa = "CodiceFiscale" Then
                IndiceAnagrafica.Text = Leggi.Item("Indice")
            End If

            If CaricaDa = "RagioneSociale" Then
                IndiceAnagrafica.Text = Leggi.Item("Indice")
            End If

            CodiceAnagrafica.Text = Leggi.Item("Codice")
            RagioneSociale.Text = Leggi.Item("RagioneSociale")
            Cognome.Text = Leggi.Item("Cognome")
            Nome.Text = Leggi.Item("Nome")

            Indirizzo.Text = Leggi.Item("Indirizzo")
            Cap.Text = Leggi.Item("Cap")
            Comune.Text = Leggi.Item("Comune")
            Provincia.Text = Leggi.Item("Provincia")
            PartitaIva.Text = Leggi.Item("PartitaIva")
            CodiceFiscale.Text = Leggi.Item("CodiceFiscale")

            ' Stato, Altro, CodiceUfficio and PEC may be DBNull and are emptied in that case.
            If Not IsDBNull(Leggi.Item("Stato")) Then
                Stato.Text = Leggi.Item("Stato")
            Else
                Stato.Text = ""
            End If

            If Not IsDBNull(Leggi.Item("Altro")) Then
                Altro.Text = Leggi.Item("Altro")
            Else
                Altro.Text = ""
            End If

            If Not IsDBNull(Leggi.Item("CodiceUfficio")) Then
                CodiceUfficio.Text = Leggi.Item("CodiceUfficio")
            Else
                CodiceUfficio.Text = ""
            End If

            If Not IsDBNull(Leggi.Item("PEC")) Then
                PEC.Text = Leggi.Item("PEC")
            Else
                PEC.Text = ""
            End If

        End If

        Leggi.Close()

        ' Bank fields are cleared for every call, found record or not.
        PulisciCampiBanca()
        PulisciCampiBancaCliente()

        '--------------------------------------
        '    RICHIAMO FUNZIONI PER INSERIMENTO DEL PAGAMENTO AUTOMATICO
        '------------------------------------------------------------------

        ValorizzaVariabiliAnagrafica()

        ' SE NON E STATO IMPOSTO NULLA SULLA TIPOLOGIA DI RAGIONE SOCIALE SELEZIONATA IMPOSTO AUTOMATICAMENTE LA A.P.

        If IIf(TipoAnagrafica <> "", True, False) Then

            ' An explicit TipoAnagrafica picks the matching radio; when it is empty, any nonzero
            ' index falls back to AziendaPrivata, while index 0 leaves the radios untouched.
            If TipoAnagrafica = "AziendaPrivata" Then AziendaPrivata.Checked = True
            If TipoAnagrafica = "UtentePrivato" Then UtentePrivato.Checked = True
            If TipoAnagrafica = "PubblicaAmministrazione" Then PubblicaAmministrazione.Checked = True

        Else
            If Val(IndiceAnagrafica.Text) <> 0 Then AziendaPrivata.Checked = True
        End If


        ' Destination fields are emptied before CaricaComboRagioneSocialeDestinazione reloads the
        ' destinations for the new record.
        IndiceDestinazione.Text = ""
        RagioneSocialeDestinazione.Text = ""
        IndirizzoDestinazione.Text = ""
        CapDestinazione.Text = ""
        ComuneDestinazione.Text = ""
        ProvinciaDestinazione.Text = ""
        StatoDestinazione.Text = ""
        TelefonoDestinazione.Text = ""
        NoteDestinazione.Text = ""

        If AbilitaEnasarco.Checked = True Then
            AggiornaEnasarcoAnagrafica()
        End If


        If AbilitaRitenuta.Checked = True Then
            AggiornaRitenutaAnagrafica()
        End If

        CaricaParametriPagamento()


        ' Collection fees are loaded only for documents not from third parties that create a
        ' credit; otherwise they are cleared and totals are marked for recalculation.
        If DaTerzi.Checked = False And CreaCredito.Checked = True Then
            CaricaSpeseIncassoLegateAlPagamento()
        Else
            DescrizioneSpeseIncasso.Text = ""
            ImportoSpeseIncasso.Text = ""
            CodiceIvaSpeseIncasso.Text = ""
            NonEseguireControlloSplitPayment = True
        End If


        '-----------------------------------------
        ' PARAMETRI RICHIESTI PAGAMENTO
        '-----------------------------------------

        InserisciRimuoviTabBanche()

        ' Bank data is loaded only if InserisciRimuoviTabBanche left at least one of the two bank
        ' tabs on the control.
        If (TabControlVarie.TabPages.Contains(TabPageBanca) Or TabControlVarie.TabPages.Contains(TabPageBancaCliente)) = True Then
            CaricaDatiBancari()
        End If

        If GroupBoxAgente.Visible = True Then

            ' The row grid is resized before the associated agent is loaded, and only when the
            ' agent group is visible.
            DimensionaGrigliaRighe()

            CaricaAgenteAssociatoAnagrafica()

        End If

        CaricaComboRagioneSocialeDestinazione()

        ' A record with its own expense description overrides the form's expenses; an amount of 5
        ' with g_DecimaliValuta = 2 shows as 5.00.
        If DescrizioneSpeseAnagrafica <> "" Then
            DescrizioneSpese.Text = DescrizioneSpeseAnagrafica
            IvaSpese.Text = IvaSpeseAnagrafica
            ImportoSpese.Text = FormatNumber(ImportoSpeseAnagrafica, g_DecimaliValuta)
            NonEseguireControlloSplitPayment = True
        Else
            ' Totals are recalculated later only when an expense amount was present and is now
            ' cleared; an already empty amount sets no flag.
            If ImportoSpese.Text <> "" Then
                NonEseguireRitenuta = True
            End If
            DescrizioneSpese.Text = ""
            IvaSpese.Text = ""
            ImportoSpese.Text = ""
            If NonEseguireRitenuta = True Then
                NonEseguireControlloSplitPayment = True
            End If
        End If

        '---------------------------------------------
        '  VARIABILE SPLIT PAYMENT IN ANAGRAFICA
        '---------------------------------------------

        If SplitPayment.Visible = True Then

            ' The checkbox mirrors SplitPaymentAnagrafica only while visible; a hidden checkbox
            ' keeps its state.
            If SplitPaymentAnagrafica = True Then
                SplitPayment.Checked = True
            Else
                SplitPayment.Checked = False
            End If

            NonEseguireControlloSplitPayment = True

        End If


        ' Withholding is switched on only when both percentages are nonzero and the document is
        ' not from third parties; AggiornaRitenutaAnagrafica runs again after the new percentages
        ' are placed in the fields.
        If RitenutaDAccontoAnagrafica <> 0 And PercentualeCalcoloRitenutaDAccontoAnagrafica <> 0 And DaTerzi.Checked = False Then

            AbilitaRitenuta.Checked = True
            PercentualeRitenuta.Text = RitenutaDAccontoAnagrafica
            PercentualeCalcoloRitenuta.Text = PercentualeCalcoloRitenutaDAccontoAnagrafica

            AggiornaRitenutaAnagrafica()

            NonEseguireControlloSplitPayment = True

        Else
            AbilitaRitenuta.Checked = False
            PercentualeRitenuta.Text = ""
            PercentualeCalcoloRitenuta.Text = ""
        End If

        ' Totals are recalculated only when some earlier step changed fees, expenses, split
        ' payment or withholding; otherwise CalcolaTotali is not called here.
        If NonEseguireControlloSplitPayment = True Then

            If AbilitaScontoNettoDaPagare.Checked = True Then ValorizzaLabelBaseDiScontoNettoDaPagare()


            CalcolaTotali()

        End If


    End Sub



    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub ControllaEsistenzaAnagrafica(ByVal RagioneSocialeTMP As String, ByVal CodiceTMP As String)

        Dim Comando As New OleDbCommand
        Dim Leggi As OleDbDataReader

        ' The duplicate check runs only while Val(Indice.Text) is 0; it looks for another record
        ' with the same name and a different code, and any nonzero value hides the warning.
        If Val(Indice.Text) = 0 Then
            g_Comando = " select Indice from TabellaAnagrafiche where RagioneSociale = '" & ConvertiInStringa(RagioneSocialeTMP) & "'  " & _
                        " and Codice <> '" & ConvertiInStringa(CodiceTMP) & "' "

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Leggi = Comando.ExecuteReader

            If Leggi.HasRows = True Then
                InfoAnagrafica.Text = "Anagrafica già presente"
                GroupBoxInfoAnagrafica.Visible = True
            Else
                GroupBoxInfoAnagrafica.Visible = False
            End If

            Leggi.Close()
        Else
            GroupBoxInfoAnagrafica.Visible = False
        End If

    End Sub
    '------------------------------------------------------------------------------------------------------------------
    Public Function CercaAnagraficaDa(ByVal CercaDa As String) As Boolean

        'Rende True se trova un anagrafica con PartitaIva o codicefiscale

        Dim Comando As New OleDbCommand
        Dim Leggi As OleDbDataReader

        ' Returns True when at least one record matches; a CercaDa other than the two handled
        ' values reuses the last g_Comando.
        CercaAnagraficaDa = False

        If CercaDa = "PartitaIva" Then
            ' A value stored with the "IT" prefix is found too, as in CaricaDatiAnagrafica.
            g_Comando = " select Indice from TabellaAnagrafiche where PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "' or PartitaIva = ? "
            ' OleDb binds parameters by position to the ? marker, so the name given here does not
            ' affect matching.
            Comando.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If

        If CercaDa = "CodiceFiscale" Then
            g_Comando = " select Indice from TabellaAnagrafiche where CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Leggi = Comando.ExecuteReader

        If Leggi.HasRows = True Then
            CercaAnagraficaDa = True
        Else
            CercaAnagraficaDa = False
        End If

        Leggi.Close()

    End Function


    ''' <summary>
    ''' Empties the customer (holder) fields filled by CaricaDatiAnagrafica.
    ''' </summary>
    Public Sub PulisciCampiAnagrafica()
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        Cognome.Text = ""
        Nome.Text = ""
        Indirizzo.Text = ""
        Cap.Text = ""
        Comune.Text = ""
        Provincia.Text = ""
        Stato.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
        CodiceUfficio.Text = ""
        PEC.Text = ""
        Altro.Text = ""
        ' The split payment checkbox is reset too, so a previous record's setting does not carry
        ' over to the next one.
        SplitPayment.Checked = False
    End Sub

End Class
