' Loads the customer record chosen on the document form into form-level variables and a few
' fields, and manages the delivery destination fields: the customer's saved destinations, copying
' the holder's address, resetting, printing a parcel label, and looking up towns and postal codes.
' Customer and destination queries run on ConnessioneDB, which must already be open, while the
' town lookups open and close ConnessioneDBCOMUNI on each call. g_Comando is reused as scratch
' text by every query. The two destination combos are filled in parallel, so an item's position in
' RagioneSocialeDestinazione picks the stored Indice at the same position in IndiceDestinazione.
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.Runtime.InteropServices

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one TabellaAnagrafiche row keyed by CodiceAnagrafica.Text into the ...Anagrafica
    ''' variables, with NULL columns falling back to "", 0 or False. When no row matches, only
    ''' TipoAnagrafica is reset and every other variable keeps the value from the previous customer.
    ''' </summary>
    Public Sub ValorizzaVariabiliAnagrafica()
        Dim Comando As New OleDbCommand
        Dim MyDataReader2 As OleDbDataReader


        ' OleDb binds "?" placeholders by position, so the name given to AddWithValue below does
        ' not matter.
        g_Comando = " select CodicePagamento, Pagamento, ScontoTEXT, Sconto1, Sconto2, Listino, CodiceIva, DicituraIva, ImportoFido, BloccaSuperamentoFido, BloccaSuperamentoFidoSoloSeAmministratore, PubblicaAmministrazione, AziendaPrivata, CodiceUfficio, PEC, DescrizioneSpese, IvaSpese, ImportoSpese, UtentePrivato, Cognome, Nome, AvvisaSuperamentoFidoInTuttiIDocumenti, SplitPayment, ApplicaRitenutaATutteLeRighe, RitenutaAcconto, PercentualeCalcoloRitenuta" _
                  & " from TabellaAnagrafiche where codice = ? "

        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("?", CodiceAnagrafica.Text)

        Comando.Connection = ConnessioneDB

        MyDataReader2 = Comando.ExecuteReader()

        ' Cleared before reading, so a customer with none of the three type flags set to 1 ends
        ' with an empty type.
        TipoAnagrafica = ""

        If MyDataReader2.HasRows = True Then
            MyDataReader2.Read()

            ' Payment is taken from the customer only when no saved document is being loaded, so a
            ' loaded document keeps its own payment.
            If CaricamentoDocumentoInCorso = False Then

                ' For "Fattura Conto Terzi" and "Integrazione" documents the payment fields are
                ' emptied instead of taken from the customer.
                If TipologiaParametriDocumento.Text <> "Fattura Conto Terzi" And TipologiaParametriDocumento.Text <> "Integrazione" Then

                    If IsDBNull(MyDataReader2.Item("CodicePagamento")) = False Then
                        ' The flag is True only while the two payment fields are written and is
                        ' lowered right after, so code that checks it can tell these writes from
                        ' user edits.
                        NonAggiornarePagamento = True

                        CodicePagamento.Text = MyDataReader2.Item("CodicePagamento")
                        Pagamento.Text = MyDataReader2.Item("Pagamento")


                        NonAggiornarePagamento = False

                    Else
                        CodicePagamento.Text = ""
                        Pagamento.Text = ""
                    End If

                Else
                    CodicePagamento.Text = ""
                    Pagamento.Text = ""
                End If


            End If

            If IsDBNull(MyDataReader2.Item("ScontoTEXT")) = False Then
                ScontoTEXTAnagrafica = MyDataReader2.Item("ScontoTEXT")
            Else
                ScontoTEXTAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("Sconto1")) = False Then
                Sconto1Anagrafica = MyDataReader2.Item("Sconto1")
            Else
                Sconto1Anagrafica = 0
            End If

            If IsDBNull(MyDataReader2.Item("Sconto2")) = False Then
                Sconto2Anagrafica = MyDataReader2.Item("Sconto2")
            Else
                Sconto2Anagrafica = 0
            End If

            If IsDBNull(MyDataReader2.Item("Listino")) = False Then
                ListinoAnagrafica = MyDataReader2.Item("Listino")
            Else
                ListinoAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("CodiceIva")) = False Then
                CodiceIvaAnagrafica = MyDataReader2.Item("CodiceIva")
            Else
                CodiceIvaAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("DicituraIva")) = False Then
                DicituraIvaAnagrafica = MyDataReader2.Item("DicituraIva")
            Else
                DicituraIvaAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("ImportoFido")) = False Then
                FidoAnagrafica = MyDataReader2.Item("ImportoFido")
            Else
                FidoAnagrafica = 0
            End If

            If IsDBNull(MyDataReader2.Item("BloccaSuperamentoFido")) = False Then
                ' Each Converti10 result is stored as a flag, and a NULL column counts as False.
                BloccaSuperamentoFidoAnagrafica = Converti10(MyDataReader2.Item("BloccaSuperamentoFido"))
            Else
                BloccaSuperamentoFidoAnagrafica = False
            End If

            If IsDBNull(MyDataReader2.Item("BloccaSuperamentoFidoSoloSeAmministratore")) = False Then
                BloccaSuperamentoFidoAnagraficaSoloSeNonAmministratore = Converti10(MyDataReader2.Item("BloccaSuperamentoFidoSoloSeAmministratore"))
            Else
                BloccaSuperamentoFidoAnagraficaSoloSeNonAmministratore = False
            End If

            ' The three type columns are tested in this order and each match overwrites the
            ' previous one, so the last one wins. For example PubblicaAmministrazione = 1 and
            ' UtentePrivato = 1 gives "UtentePrivato". A value other than 1 leaves the type
            ' unchanged.
            If IsDBNull(MyDataReader2.Item("PubblicaAmministrazione")) = False Then
                If MyDataReader2.Item("PubblicaAmministrazione") = 1 Then
                    TipoAnagrafica = "PubblicaAmministrazione"
                End If
            End If

            If IsDBNull(MyDataReader2.Item("AziendaPrivata")) = False Then
                If MyDataReader2.Item("AziendaPrivata") = 1 Then
                    TipoAnagrafica = "AziendaPrivata"
                End If
            End If

            If IsDBNull(MyDataReader2.Item("UtentePrivato")) = False Then
                If MyDataReader2.Item("UtentePrivato") = 1 Then
                    TipoAnagrafica = "UtentePrivato"
                End If
            End If

            If IsDBNull(MyDataReader2.Item("CodiceUfficio")) = False Then
                CodiceUfficioAnagrafica = MyDataReader2.Item("CodiceUfficio")
            Else
                CodiceUfficioAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("PEC")) = False Then
                PECAnagrafica = MyDataReader2.Item("PEC")
            Else
                PECAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("DescrizioneSpese")) = False Then
                DescrizioneSpeseAnagrafica = MyDataReader2.Item("DescrizioneSpese")
            Else
                DescrizioneSpeseAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("IvaSpese")) = False Then
                IvaSpeseAnagrafica = MyDataReader2.Item("IvaSpese")
            Else
                IvaSpeseAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("ImportoSpese")) = False Then
                ImportoSpeseAnagrafica = MyDataReader2.Item("ImportoSpese")
            Else
                ImportoSpeseAnagrafica = 0
            End If

            If IsDBNull(MyDataReader2.Item("Cognome")) = False Then
                ' Only Cognome and Nome are trimmed. The other text columns are kept as stored.
                CognomeAnagrafica = Trim(MyDataReader2.Item("Cognome"))
            Else
                CognomeAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("Nome")) = False Then
                NomeAnagrafica = Trim(MyDataReader2.Item("Nome"))
            Else
                NomeAnagrafica = ""
            End If

            If IsDBNull(MyDataReader2.Item("AvvisaSuperamentoFidoInTuttiIDocumenti")) = False Then
                AvvisaSuperamentoFidoInTuttiIDocumenti = Converti10(MyDataReader2.Item("AvvisaSuperamentoFidoInTuttiIDocumenti"))
            Else
                AvvisaSuperamentoFidoInTuttiIDocumenti = False
            End If

            If IsDBNull(MyDataReader2.Item("SplitPayment")) = False Then
                SplitPaymentAnagrafica = Converti10(MyDataReader2.Item("SplitPayment"))
            Else
                SplitPaymentAnagrafica = False
            End If

            If IsDBNull(MyDataReader2.Item("ApplicaRitenutaATutteLeRighe")) = False Then
                ApplicaRitenutaATutteLeRigheAnagrafica = Converti10(MyDataReader2.Item("ApplicaRitenutaATutteLeRighe"))
            Else
                ApplicaRitenutaATutteLeRigheAnagrafica = False
            End If


            If IsDBNull(MyDataReader2.Item("RitenutaAcconto")) = False Then
                RitenutaDAccontoAnagrafica = MyDataReader2.Item("RitenutaAcconto")
            Else
                RitenutaDAccontoAnagrafica = 0
            End If

            If IsDBNull(MyDataReader2.Item("PercentualeCalcoloRitenuta")) = False Then
                PercentualeCalcoloRitenutaDAccontoAnagrafica = MyDataReader2.Item("PercentualeCalcoloRitenuta")
            Else
                PercentualeCalcoloRitenutaDAccontoAnagrafica = 0
            End If

        End If

        ' The reader is closed before the calls below, because a connection with an open data
        ' reader cannot run another command.
        MyDataReader2.Close()

        ' The label shows the VAT code only when one is set. If no row was found, it reflects the
        ' code kept from the previous customer.
        If CodiceIvaAnagrafica <> "" Then
            LabelCodiceIvaAssociatoAnagrafica.Text = "Codice IVA: " & CodiceIvaAnagrafica
            LabelCodiceIvaAssociatoAnagrafica.Visible = True
        Else
            LabelCodiceIvaAssociatoAnagrafica.Visible = False
        End If

        ' These run only after every variable above has been set or kept.
        CalcolaEnasarcoAnagrafica()
        CalcolaRitenutaAnagrafica()

    End Sub

    ''' <summary>
    ''' Copies the customer's CodiceAgente into the agent field, with NULL giving "". If no row
    ''' matches the code, the field is left as it was.
    ''' </summary>
    Public Sub CaricaAgenteAssociatoAnagrafica()
        Dim Comando As New OleDbCommand
        Dim MyDataReader2 As OleDbDataReader

        g_Comando = " select CodiceAgente from TabellaAnagrafiche where codice = ? "

        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("?", CodiceAnagrafica.Text)

        Comando.Connection = ConnessioneDB

        MyDataReader2 = Comando.ExecuteReader()

        If MyDataReader2.HasRows = True Then
            MyDataReader2.Read()

            If IsDBNull(MyDataReader2.Item("CodiceAgente")) = False Then
                CodiceAgente.Text = MyDataReader2.Item("CodiceAgente")
            Else
                CodiceAgente.Text = ""
            End If

        End If

        MyDataReader2.Close()

    End Sub

    ''' <summary>
    ''' The steps run in order: the customer fields are cleared, a new code is proposed unless the
    ''' document is an Autofattura, the destination is cleared, the destination list is reloaded,
    ''' and the customer variables are read again for whatever code is now shown.
    ''' </summary>
    Public Sub ResetCampiAnagrafica_Click(sender As Object, e As System.EventArgs) Handles ResetCampiAnagrafica.Click
        PulisciCampiAnagrafica()

        If g_ProponiCodiceAnagraficaAutomaticamente = True Then

            If TipologiaParametriDocumento.Text <> "Autofattura" Then
                CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
            End If


        End If

        ' The destination reset handler ignores its arguments, so any values can be passed.
        ResetCampiDestinazione_Click("", AcceptButton)
        CaricaComboRagioneSocialeDestinazione()
        ' If the newly proposed code has no row yet, only TipoAnagrafica is reset here and the
        ' other variables keep their previous values.
        ValorizzaVariabiliAnagrafica()

        ' Focus goes to the first field the user is expected to fill: tax or fiscal code on the
        ' simplified-invoice panel, depending on the predefined choice, otherwise surname for
        ' private users or company name.
        If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
            If PredefinitoPartitaIva.Checked = True Then
                PartitaIvaFatturaSemplificata.Focus()
                PartitaIvaFatturaSemplificata.SelectionStart = PartitaIvaFatturaSemplificata.Text.Length
            Else
                CodiceFiscaleFatturaSemplificata.Focus()
                CodiceFiscaleFatturaSemplificata.SelectionStart = CodiceFiscaleFatturaSemplificata.Text.Length
            End If
        Else
            If UtentePrivato.Checked = True Then
                Cognome.Focus()
            Else
                RagioneSociale.Focus()
            End If
        End If




    End Sub

    ''' <summary>
    ''' The reset runs first and blanks IndiceDestinazione and CodiceDestinazione, so the copied
    ''' address is not linked to any stored destination record. Phone and notes are blanked, not
    ''' copied.
    ''' </summary>
    Private Sub CopiaInDestinazione_Click(sender As Object, e As System.EventArgs) Handles CopiaInDestinazione.Click
        ResetCampiDestinazione_Click("", AcceptButton)

        RagioneSocialeDestinazione.Text = RagioneSociale.Text
        IndirizzoDestinazione.Text = Indirizzo.Text
        CapDestinazione.Text = Cap.Text
        ComuneDestinazione.Text = Comune.Text
        ProvinciaDestinazione.Text = Provincia.Text
        StatoDestinazione.Text = Stato.Text
        TelefonoDestinazione.Text = ""
        NoteDestinazione.Text = ""
        MsgBox("Dati 'Intestatario' copiati in dati 'Destinazione'!", MsgBoxStyle.Information)
    End Sub

    Private Sub IncollaAnagrafica_Click(sender As System.Object, e As System.EventArgs) Handles IncollaAnagrafica.Click
        ' g_IndiceAnagraficaCopiata holds the index of a copied customer, and
        ' CaricaDatiAnagrafica("Indice") loads it by that index.
        IndiceAnagrafica.Text = g_IndiceAnagraficaCopiata
        CaricaDatiAnagrafica("Indice")
        ' Resetting the index and hiding both buttons makes the paste a one-time action.
        g_IndiceAnagraficaCopiata = 0
        IncollaAnagrafica.Visible = False
        AnnullaIncolla.Visible = False
        RagioneSociale.Focus()

    End Sub

    ''' <summary>
    ''' Drops the pending copy without loading anything and hides both paste buttons.
    ''' </summary>
    Private Sub AnnullaIncolla_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaIncolla.Click
        g_IndiceAnagraficaCopiata = 0
        AnnullaIncolla.Visible = False
        IncollaAnagrafica.Visible = False

    End Sub

    ''' <summary>
    ''' Rebuilds both destination combos for the current customer and selects the default
    ''' destination when no destination name is present yet.
    ''' </summary>
    Public Sub CaricaComboRagioneSocialeDestinazione()
        Dim Indice As Long
        Dim Comando As New OleDbCommand
        Dim MyDataReader As OleDbDataReader

        ' The typed text of each combo is saved and restored around Items.Clear, so clearing the
        ' list does not lose it.
        Dim T1 As String
        T1 = RagioneSocialeDestinazione.Text
        RagioneSocialeDestinazione.Text = ""
        RagioneSocialeDestinazione.Items.Clear()
        RagioneSocialeDestinazione.Text = T1

        Dim T2 As String
        T2 = IndiceDestinazione.Text
        IndiceDestinazione.Text = ""
        IndiceDestinazione.Items.Clear()
        IndiceDestinazione.Text = T2

        ' Val gives 0 for empty or non-numeric text, so the query then asks for IndiceAnagrafica =
        ' 0.
        g_Comando = " select Indice, RagioneSocialeDestinazione, Predefinita from TabellaDestinazioniAnagrafica where IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " ORDER by Indice "

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDB

        MyDataReader = Comando.ExecuteReader()

        If MyDataReader.HasRows = True Then

            While MyDataReader.Read()

                ' Rows with a NULL name are skipped in both combos, which keeps the two lists
                ' aligned by position.
                If IsDBNull(MyDataReader.Item("RagioneSocialeDestinazione")) = False Then

                    RagioneSocialeDestinazione.Items.Add(MyDataReader.Item("RagioneSocialeDestinazione"))

                    IndiceDestinazione.Items.Add(MyDataReader.Item("Indice"))

                    ' The default is taken only when no destination name is present. Because rows
                    ' come ordered by Indice and each match overwrites, the last default row wins.
                    ' For example, rows (3,"A",0), (7,"B",1) and (9,"C",1) with an empty name give
                    ' Indice 9.
                    If MyDataReader.Item("Predefinita") = 1 And RagioneSocialeDestinazione.Text = "" Then
                        Indice = MyDataReader.Item("Indice")
                    End If

                End If

            End While

        End If

        MyDataReader.Close()

        ' Indice starts at 0, so when no default row was picked nothing is loaded and the fields
        ' keep their contents.
        If Indice > 0 Then
            IndiceDestinazione.Text = Indice
            CaricaDatiDestinazione()
        End If


    End Sub

    Private Sub RagioneSocialeDestinazione_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.SelectedIndexChanged
        ' When SelectedIndex is -1 or past the end of the index list, the assignment error is
        ' skipped and CaricaDatiDestinazione still runs with the index text already present.
        On Error Resume Next
        IndiceDestinazione.Text = IndiceDestinazione.Items.Item(RagioneSocialeDestinazione.SelectedIndex)
        CaricaDatiDestinazione()
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Fills the destination fields from the TabellaDestinazioniAnagrafica row whose Indice is
    ''' Val(IndiceDestinazione.Text). When no row matches, every destination field is emptied,
    ''' including the name.
    ''' </summary>
    Public Sub CaricaDatiDestinazione()
        Dim Comando As New OleDbCommand
        Dim MyDataReader As OleDbDataReader

        g_Comando = " select * from TabellaDestinazioniAnagrafica where Indice = " & Val(IndiceDestinazione.Text) & " "

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDB

        MyDataReader = Comando.ExecuteReader()

        If MyDataReader.HasRows = True Then
            MyDataReader.Read()

            ' CodiceDestinazione is the only column here with a NULL fallback. The columns below
            ' are assigned as read.
            If IsDBNull(MyDataReader.Item("CodiceDestinazione")) = False Then
                CodiceDestinazione.Text = MyDataReader.Item("CodiceDestinazione")
            Else
                CodiceDestinazione.Text = ""
            End If

            RagioneSocialeDestinazione.Text = MyDataReader.Item("RagioneSocialeDestinazione")
            IndirizzoDestinazione.Text = MyDataReader.Item("IndirizzoDestinazione")
            CapDestinazione.Text = MyDataReader.Item("CapDestinazione")
            ComuneDestinazione.Text = MyDataReader.Item("ComuneDestinazione")
            ProvinciaDestinazione.Text = MyDataReader.Item("ProvinciaDestinazione")
            StatoDestinazione.Text = MyDataReader.Item("StatoDestinazione")
            TelefonoDestinazione.Text = MyDataReader.Item("TelefonoDestinazione")
            NoteDestinazione.Text = MyDataReader.Item("NoteDestinazione")

        Else
            CodiceDestinazione.Text = ""

            RagioneSocialeDestinazione.Text = ""
            IndirizzoDestinazione.Text = ""
            CapDestinazione.Text = ""
            ComuneDestinazione.Text = ""
            ProvinciaDestinazione.Text = ""
            StatoDestinazione.Text = ""
            TelefonoDestinazione.Text = ""
            NoteDestinazione.Text = ""
        End If
        MyDataReader.Close()

    End Sub


    ''' <summary>
    ''' Blanking IndiceDestinazione leaves no stored destination selected. The arguments are not
    ''' used, which is why other methods call this handler directly.
    ''' </summary>
    Private Sub ResetCampiDestinazione_Click(sender As Object, e As System.EventArgs) Handles ResetCampiDestinazione.Click
        IndiceDestinazione.Text = ""
        CodiceDestinazione.Text = ""

        RagioneSocialeDestinazione.Text = ""
        IndirizzoDestinazione.Text = ""
        CapDestinazione.Text = ""
        ComuneDestinazione.Text = ""
        ProvinciaDestinazione.Text = ""
        StatoDestinazione.Text = ""
        TelefonoDestinazione.Text = ""
        NoteDestinazione.Text = ""

        RagioneSocialeDestinazione.Focus()

    End Sub

    Private Sub StampaFoglioAdesivoPerPacchi_Click(sender As Object, e As System.EventArgs) Handles StampaFoglioAdesivoPerPacchi.Click
        ' The label needs at least a recipient name. Without one, nothing is printed.
        If RagioneSocialeDestinazione.Text = "" Then
            MsgBox("Attenzione la ragione sociale del destinatario dev'essere valorizzata!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        g_RagioneSocialeEtichettePacchi = RagioneSocialeDestinazione.Text
        g_Riga1EtichettePacchi = IndirizzoDestinazione.Text
        ' The second label line adds the province in brackets only when it is not blank. For
        ' example, Cap "20100", Comune "Milano" and Provincia "MI" give "20100 Milano (MI)", and
        ' with no province "20100 Milano".
        If Trim(ProvinciaDestinazione.Text) <> "" Then
            g_Riga2EtichettePacchi = CapDestinazione.Text & " " & ComuneDestinazione.Text & " (" & ProvinciaDestinazione.Text & ")"
        Else
            g_Riga2EtichettePacchi = CapDestinazione.Text & " " & ComuneDestinazione.Text
        End If

        g_Riga3EtichettePacchi = NoteDestinazione.Text


        ' The label lines are passed to F_Etichette through the g_...EtichettePacchi globals, and
        ' the dialog is modal.
        F_Etichette.ShowDialog()

    End Sub

    ''' <summary>
    ''' Looks up the destination CAP in the Comuni table. Several towns go into the ComuniTrovati2
    ''' list, one town goes into the single result labels, and none hides the result controls.
    ''' </summary>
    Public Sub TrovaComuniDaCap2()
        Dim Comando As New OleDbCommand
        Dim MyDataReader As OleDbDataReader

        ComuniTrovati2.Items.Clear()

        ' The connection string is reassigned and the connection opened on every call, so it must
        ' be closed on entry. Each normal path closes it at the end.
        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select count(*) FROM Comuni where Cap = ? "

        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("?", CapDestinazione.Text)

        Comando.Connection = ConnessioneDBCOMUNI

        ' The count is read first because a data reader cannot tell in advance how many rows it
        ' will return, and that number picks which controls to show.
        Dim Occorrenze As Integer = Comando.ExecuteScalar()

        ' Only the text changes, so the CAP parameter added above binds to the "?" of this query
        ' too.
        g_Comando = "Select * FROM Comuni where Cap = ? order by comune "

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDBCOMUNI

        MyDataReader = Comando.ExecuteReader()

        If Occorrenze <> 0 Then

            If Occorrenze > 1 Then

                ' The visibility and focus statements repeat on every row, and CapTrovato2 and
                ' ProvinciaTrovata2 end with the last row's values.
                While MyDataReader.Read()

                    ComuniTrovati2.Items.Add(MyDataReader.Item("Comune"))

                    CapTrovato2.Text = MyDataReader.Item("Cap")
                    ProvinciaTrovata2.Text = MyDataReader.Item("Provincia").ToString

                    ComuneTrovato2.Visible = False
                    ProvinciaTrovata2.Visible = True
                    CapTrovato2.Visible = True

                    ComuniTrovati2.Visible = True

                    ComuniTrovati2.Focus()

                End While

            Else

                ' With exactly one match, a single Read reaches that row.
                MyDataReader.Read()

                CapTrovato2.Text = MyDataReader.Item("Cap")
                ComuneTrovato2.Text = MyDataReader.Item("Comune")
                ProvinciaTrovata2.Text = MyDataReader.Item("Provincia").ToString

                ComuneTrovato2.Visible = True
                ProvinciaTrovata2.Visible = True
                CapTrovato2.Visible = True

                ComuniTrovati2.Visible = False

            End If

        Else
            ' With no match the reader is still opened and is closed below, while all result
            ' controls are hidden and emptied.
            ChiudiCampiRiceraComuni2()
        End If

        MyDataReader.Close()

        ConnessioneDBCOMUNI.Close()
    End Sub

    ''' <summary>
    ''' Same flow as the CAP lookup but keyed by ProvinciaDestinazione. The count query runs first
    ''' and its parameter is reused by the second query.
    ''' </summary>
    Public Sub TrovaComuniDaProvincia2()
        Dim Comando As New OleDbCommand
        Dim MyDataReader As OleDbDataReader

        ComuniTrovati2.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select count(*) FROM Comuni where Provincia = ? "

        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("?", ProvinciaDestinazione.Text)

        Comando.Connection = ConnessioneDBCOMUNI

        Dim Occorrenze As Integer = Comando.ExecuteScalar()

        g_Comando = "Select * FROM Comuni where Provincia = ? order by Comune "

        Comando.CommandText = g_Comando

        Comando.Connection = ConnessioneDBCOMUNI

        MyDataReader = Comando.ExecuteReader()

        If Occorrenze <> 0 Then

            If Occorrenze > 1 Then

                ' A province spans several CAPs, so the CAP label is emptied when more than one
                ' town matches.
                CapTrovato2.Text = ""
                While MyDataReader.Read()

                    ComuniTrovati2.Items.Add(MyDataReader.Item("Comune"))

                    ProvinciaTrovata2.Text = MyDataReader.Item("Provincia")

                    ComuneTrovato2.Visible = False
                    ProvinciaTrovata2.Visible = True

                    ComuniTrovati2.Visible = True

                    ComuniTrovati2.Focus()

                End While

            Else

                MyDataReader.Read()


                ComuneTrovato2.Text = MyDataReader.Item("Comune")
                ProvinciaTrovata2.Text = MyDataReader.Item("Provincia")

                ComuneTrovato2.Visible = True
                ProvinciaTrovata2.Visible = True
                CapTrovato2.Visible = True

                ComuniTrovati2.Visible = False

            End If

        Else
            ChiudiCampiRiceraComuni2()
        End If

        MyDataReader.Close()

        ConnessioneDBCOMUNI.Close()

    End Sub

    ''' <summary>
    ''' Copies into CapDestinazione the CAP of the first Comuni row whose name matches
    ''' ComuneDestinazione. With no match, CapDestinazione is left unchanged.
    ''' </summary>
    Public Sub TrovaCapDaComune2()
        Dim Comando As New OleDbCommand
        Dim MyDataReader As OleDbDataReader


        ComuniTrovati2.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        ' There is no ORDER BY, so when several rows share the name, which CAP is read first is
        ' not fixed by the query.
        g_Comando = "Select Cap FROM Comuni where Comune = ? "

        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("?", ComuneDestinazione.Text)

        Comando.Connection = ConnessioneDBCOMUNI

        MyDataReader = Comando.ExecuteReader()


        If MyDataReader.HasRows = True Then

            MyDataReader.Read()

            CapDestinazione.Text = MyDataReader.Item("Cap").ToString

        End If

        MyDataReader.Close()

        ConnessioneDBCOMUNI.Close()
    End Sub


    ''' <summary>
    ''' Runs the CAP lookup on every key release, but only while ComuneDestinazione is empty. Once a
    ''' town is filled in, editing the CAP no longer searches. Each keystroke opens and closes the
    ''' Comuni connection.
    ''' </summary>
    Private Sub CapDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CapDestinazione.KeyUp
        If ComuneDestinazione.Text = "" Then
            TrovaComuniDaCap2()
        End If
    End Sub


    ''' <summary>
    ''' Hides all four result controls and empties their text, so a later lookup starts from a blank
    ''' state.
    ''' </summary>
    Public Sub ChiudiCampiRiceraComuni2()
        ComuneTrovato2.Visible = False
        ProvinciaTrovata2.Visible = False
        CapTrovato2.Visible = False
        ComuniTrovati2.Visible = False

        ComuneTrovato2.Text = ""
        ProvinciaTrovata2.Text = ""
        CapTrovato2.Text = ""
        ComuniTrovati2.Text = ""
    End Sub


End Class
