' Loads and checks customer, supplier and other party records from TabellaAnagrafiche for this
' form, all through the shared ConnessioneDB and the shared command-text variable g_Comando.
' EsistenzaCodice looks for another record that already uses a code and can pass control to
' CaricaDatiAnagrafica to open that record instead. CaricaDatiAnagrafica finds one row by index,
' code, VAT number or tax code and copies its columns into the form's controls. It then calls the
' helper loaders and clears the modified state. Each data reader is closed before the next query
' runs on the same connection. The closing handler refreshes the list form when records were
' created, changed or deleted, and saves the selected tab.
Imports System.Net.Mail
Imports System.Math
Imports System.Data.OleDb
Imports Newtonsoft.Json

Imports System.Web

Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when the code belongs to a record whose Indice differs from IndiceTMP, so
    ''' a record that keeps its own code passes. For example, with IndiceTMP = 5, a row whose Indice
    ''' is 5 gives False and a row whose Indice is 8 gives True. Only the first returned row is
    ''' compared.
    ''' </summary>
    Public Function EsistenzaCodice(ByVal IndiceTMP As Long, ByVal CodiceTMP As String) As Boolean

        Dim MieDbCommand As New OleDbCommand
        EsistenzaCodice = False

        ' g_Comando is a shared variable, so the query text is built here and copied into this
        ' command's CommandText before the next call can overwrite it.
        g_Comando = "Select Indice, RagioneSociale from TabellaAnagrafiche where codice = ? "

        MieDbCommand.CommandText = g_Comando
        ' A Nothing code is sent as an empty string, so the parameter always has a value and the
        ' query looks for records with an empty code.
        MieDbCommand.Parameters.AddWithValue("?", If(CodiceTMP, String.Empty))
        MieDbCommand.Connection = ConnessioneDB

        ' No Try block surrounds this call, so a query failure reaches the caller and the function
        ' returns nothing.
        Dim MieDbDataReader As OleDbDataReader = MieDbCommand.ExecuteReader()

        If MieDbDataReader.HasRows Then
            ' Only the first matching row is read. Its Indice tells whether the code belongs to
            ' the record being edited or to a different one.
            MieDbDataReader.Read()
            'Esiste già il codice
            '------------------------------------------------------
            If MieDbDataReader.Item("Indice") <> IndiceTMP Then

                ' The result stays True whether or not the user then opens the other record, so
                ' the caller still treats the code as taken.
                EsistenzaCodice = True
                MsgBox("Attenzione codice anagrafica già esistente per l'anagrafica: " & MieDbDataReader.Item("RagioneSociale") & ", impossibile memorizzare!", MsgBoxStyle.Critical)
                '------------------------------------------------------
                If MsgBox("Caricare la scheda anagrafica di: " & MieDbDataReader.Item("RagioneSociale") & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    '------------------------------------------------------
                    Indice.Text = MieDbDataReader.Item("Indice")
                    ' The reader is closed before the reload because CaricaDatiAnagrafica runs its
                    ' own reader on the same shared connection.
                    MieDbDataReader.Close()
                    ' Indice.Text was just set to the other record's index, so the load by
                    ' "Indice" opens that record and replaces the form's contents.
                    CaricaDatiAnagrafica("Indice")
                    Exit Function
                    '------------------------------------------------------
                End If
                '------------------------------------------------------
            End If
        End If
        ' This runs on every path except the early exit above, which has already closed the
        ' reader.
        MieDbDataReader.Close()

    End Function




    ''' <summary>
    ''' CaricaDa selects the lookup column and must be exactly "Indice", "Codice", "PartitaIva" or
    ''' "CodiceFiscale". Each lookup reads its key from the matching text box, and only the first
    ''' matching row is used. When no row matches, the controls keep their current contents, but the
    ''' helper loaders and the state reset at the end still run.
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)

        Dim MieDbCommand As New OleDbCommand
        Dim MieDbDataReader As OleDbDataReader

        If CaricaDa = "Indice" Then
            ' The index is written into the SQL as a number. Val returns 0 for text that is not
            ' numeric, so empty or non-numeric text searches for index 0.
            g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(Indice.Text) & " "
        End If

        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = ? "
            ' OleDb matches "?" placeholders by position, so parameters must be added in the same
            ' order as the placeholders appear in the query.
            MieDbCommand.Parameters.AddWithValue("?", Codice.Text)
        End If

        If CaricaDa = "PartitaIva" Then
            ' A VAT number matches whether it is stored with or without the "IT" prefix. For
            ' example, typing 01234567890 finds rows holding 01234567890 or IT01234567890. The
            ' value typed with the prefix already included is not stripped first.
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ? "
            MieDbCommand.Parameters.AddWithValue("?", PartitaIva.Text)
            MieDbCommand.Parameters.AddWithValue("?", "IT" & PartitaIva.Text)
        End If

        If CaricaDa = "CodiceFiscale" Then
            g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = ? "
            MieDbCommand.Parameters.AddWithValue("?", Me.CodiceFiscale.Text)
        End If

        ' The command text is assigned only after the branches above, so it takes whichever query
        ' the matching branch wrote into g_Comando.
        MieDbCommand.CommandText = g_Comando
        MieDbCommand.Connection = ConnessioneDB

        MieDbDataReader = MieDbCommand.ExecuteReader()

        ' The Finally block closes the reader even if a column conversion below throws, so the
        ' shared connection is free again.
        Try
        If MieDbDataReader.HasRows Then
            'Spostamento dalla prima riga ( col(0) , col(1) , col(2) ... )
            '------------------------------------------------------
            MieDbDataReader.Read()

            ' For lookups other than by index, Indice.Text is updated from the found row so that
            ' the form's current index matches the record now shown.
            If CaricaDa = "Codice" Then Indice.Text = MieDbDataReader.Item("Indice")
            If CaricaDa = "PartitaIva" Then Indice.Text = MieDbDataReader.Item("Indice")
            If CaricaDa = "CodiceFiscale" Then Indice.Text = MieDbDataReader.Item("Indice")

            '-------------------------------------------------
            'RIEMPIO TUTTI I CAMPI DELLA MASCHERA
            '-------------------------------------------------

            Attiva.Checked = Converti10(CInt(MieDbDataReader.Item("Attiva")))

            ' Rows 0 to 3 of GrigliaTipologiaAnagrafica hold the Cliente, Fornitore, Vettore and
            ' Dipendente flags in cell 1. Only a stored 1 ticks the box; any other value clears
            ' it.
            If MieDbDataReader.Item("Cliente") = 1 Then
                GrigliaTipologiaAnagrafica.Rows(0).Cells(1).Value = True
            Else
                GrigliaTipologiaAnagrafica.Rows(0).Cells(1).Value = False
            End If

            If MieDbDataReader.Item("Fornitore") = 1 Then
                GrigliaTipologiaAnagrafica.Rows(1).Cells(1).Value = True
            Else
                GrigliaTipologiaAnagrafica.Rows(1).Cells(1).Value = False
            End If

            If MieDbDataReader.Item("Vettore") = 1 Then
                GrigliaTipologiaAnagrafica.Rows(2).Cells(1).Value = True
            Else
                GrigliaTipologiaAnagrafica.Rows(2).Cells(1).Value = False
            End If

            ' These text columns are assigned without a null check, unlike the later columns that
            ' use IsDBNull.
            Codice.Text = MieDbDataReader.Item("Codice")
            RagioneSociale.Text = MieDbDataReader.Item("RagioneSociale")
            Cognome.Text = MieDbDataReader.Item("Cognome")
            Nome.Text = MieDbDataReader.Item("Nome")
            Indirizzo.Text = MieDbDataReader.Item("Indirizzo")
            Cap.Text = MieDbDataReader.Item("Cap")
            Comune.Text = MieDbDataReader.Item("Comune")
            Provincia.Text = MieDbDataReader.Item("Provincia")
            PartitaIva.Text = MieDbDataReader.Item("PartitaIva")
            Me.CodiceFiscale.Text = MieDbDataReader.Item("CodiceFiscale")
            NumeroIscrizioneAlbo.Text = MieDbDataReader.Item("NumeroIscrizioneAlbo")
            NumeroRea.Text = MieDbDataReader.Item("NumeroRea")
            Stato.Text = MieDbDataReader.Item("Stato")

            'TAB - DATI ANAGRAFICI
            If Not IsDBNull(MieDbDataReader.Item("DataNascita")) Then
                ' A NULL birth date leaves the box empty. Otherwise the stored date is shown as
                ' text.
                DataNascita.Text = MieDbDataReader.Item("DataNascita")
            Else
                DataNascita.Text = ""
            End If

            LuogoNascita.Text = MieDbDataReader.Item("LuogoNascita")
            StatoNascita.Text = MieDbDataReader.Item("StatoNascita")
            RiferimentoPersona.Text = MieDbDataReader.Item("RiferimentoPersona")
            TelefonoCasa.Text = MieDbDataReader.Item("TelefonoCasa")
            TelefonoUfficio.Text = MieDbDataReader.Item("TelefonoUfficio")
            CellularePrivato.Text = MieDbDataReader.Item("CellularePrivato")
            CellulareUfficio.Text = MieDbDataReader.Item("CellulareUfficio")
            Fax.Text = MieDbDataReader.Item("Fax")

            Email1.Text = MieDbDataReader.Item("Email1")
            ' Stored integer flags are turned into checkbox states through Converti10 after CInt.
            PredefinitoEmail1.Checked = Converti10(CInt(MieDbDataReader.Item("PredefinitoEmail1")))
            Email2.Text = MieDbDataReader.Item("Email2")
            PredefinitoEmail2.Checked = Converti10(CInt(MieDbDataReader.Item("PredefinitoEmail2")))

            SitoWeb1.Text = MieDbDataReader.Item("SitoWeb1")
            PredefinitoSitoWeb1.Checked = Converti10(CInt(MieDbDataReader.Item("PredefinitoSitoWeb1")))
            SitoWeb2.Text = MieDbDataReader.Item("SitoWeb2")
            PredefinitoSitoWeb2.Checked = Converti10(CInt(MieDbDataReader.Item("PredefinitoSitoWeb2")))

            Note.Text = MieDbDataReader.Item("Note")
            Maschio.Checked = Converti10(CInt(MieDbDataReader.Item("Maschio")))
            Femmina.Checked = Converti10(CInt(MieDbDataReader.Item("Femmina")))

            'TAB - ESTREMI BANCARI
            Campo1.Text = MieDbDataReader.Item("Campo1")
            ' These nine fields fill the bank details tab.
            Campo2.Text = MieDbDataReader.Item("Campo2")
            Campo3.Text = MieDbDataReader.Item("Campo3")
            Campo4.Text = MieDbDataReader.Item("Campo4")
            Campo5.Text = MieDbDataReader.Item("Campo5")
            Campo6.Text = MieDbDataReader.Item("Campo6")
            Campo7.Text = MieDbDataReader.Item("Campo7")
            Campo8.Text = MieDbDataReader.Item("Campo8")
            Campo9.Text = MieDbDataReader.Item("Campo9")

            Banca.Text = MieDbDataReader.Item("Banca")
            Agenzia.Text = MieDbDataReader.Item("Agenzia")
            Iban.Text = MieDbDataReader.Item("Iban")
            Bic.Text = MieDbDataReader.Item("Bic")
            NoteBanca.Text = MieDbDataReader.Item("NoteBanca")

            'TAB - ALTRI DATI

            If Not IsDBNull(MieDbDataReader.Item("CodiceBancaAssociata")) Then
                ' From here on, each column is checked with IsDBNull first, so a NULL gives an
                ' empty text box or an unchecked box instead of being assigned directly.
                CodiceBancaAssociata.Text = MieDbDataReader.Item("CodiceBancaAssociata")
            Else
                CodiceBancaAssociata.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("CodicePagamento")) Then
                CodicePagamento.Text = MieDbDataReader.Item("CodicePagamento")
            Else
                CodicePagamento.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("Pagamento")) Then
                Pagamento.Text = MieDbDataReader.Item("Pagamento")
            Else
                Pagamento.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("Listino")) Then
                Listino.Text = MieDbDataReader.Item("Listino")
            Else
                Listino.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("Sconto1")) Then
                ' A stored discount of 0 is shown as an empty box rather than "0", so a zero
                ' discount and a missing one look the same on the form.
                If MieDbDataReader.Item("Sconto1") = 0 Then
                    Sconto1.Text = ""
                Else
                    Sconto1.Text = MieDbDataReader.Item("Sconto1")
                End If
            Else
                Sconto1.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("Sconto2")) Then
                If MieDbDataReader.Item("Sconto2") = 0 Then
                    Sconto2.Text = ""
                Else
                    Sconto2.Text = MieDbDataReader.Item("Sconto2")
                End If
            Else
                Sconto2.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("CodiceIva")) Then
                CodiceIva.Text = MieDbDataReader.Item("CodiceIva")
            Else
                CodiceIva.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("CodiceAgente")) Then
                CodiceAgente.Text = MieDbDataReader.Item("CodiceAgente")
            Else
                CodiceAgente.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("Agente")) Then
                Agente.Text = MieDbDataReader.Item("Agente")
            Else
                Agente.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("ImportoFido")) Then
                ' The credit limit is shown with g_DecimaliValuta decimal places. For example,
                ' with g_DecimaliValuta = 2, a stored 1500 appears with two decimals and with
                ' grouping that follows the regional settings.
                ImportoFido.Text = FormatNumber(MieDbDataReader.Item("ImportoFido"), g_DecimaliValuta)
            Else
                ImportoFido.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("NoteFido")) Then
                NoteFido.Text = MieDbDataReader.Item("NoteFido")
            Else
                NoteFido.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("BloccaSuperamentoFido")) Then
                ' The credit-limit block flags below follow the same pattern as the others: a NULL
                ' clears the checkbox, and an integer value goes through Converti10.
                BloccaSuperamentoFido.Checked = Converti10(CInt(MieDbDataReader.Item("BloccaSuperamentoFido")))
            Else
                BloccaSuperamentoFido.Checked = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("BloccaSuperamentoFidoSoloSeAmministratore")) Then
                SoloSeAmministratore.Checked = Converti10(CInt(MieDbDataReader.Item("BloccaSuperamentoFidoSoloSeAmministratore")))
            Else
                SoloSeAmministratore.Checked = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("Dipendente")) Then
                ' The employee flag fills grid row 3 and, unlike rows 0 to 2, is null-checked
                ' first, with NULL treated as not ticked.
                If MieDbDataReader.Item("Dipendente") = 1 Then
                    GrigliaTipologiaAnagrafica.Rows(3).Cells(1).Value = True
                Else
                    GrigliaTipologiaAnagrafica.Rows(3).Cells(1).Value = False
                End If
            Else
                GrigliaTipologiaAnagrafica.Rows(3).Cells(1).Value = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("PubblicaAmministrazione")) Then
                PubblicaAmministrazione.Checked = Converti10(CInt(MieDbDataReader.Item("PubblicaAmministrazione")))
            Else
                PubblicaAmministrazione.Checked = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("AziendaPrivata")) Then
                AziendaPrivata.Checked = Converti10(CInt(MieDbDataReader.Item("AziendaPrivata")))
            Else
                AziendaPrivata.Checked = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("CodiceUfficio")) Then
                CodiceUfficio.Text = MieDbDataReader.Item("CodiceUfficio")
            Else
                CodiceUfficio.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("PEC")) Then
                PEC.Text = MieDbDataReader.Item("PEC")
            Else
                PEC.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("IndirizzoStabileOrganizzazione")) Then
                IndirizzoStabileOrganizzazione.Text = MieDbDataReader.Item("IndirizzoStabileOrganizzazione")
            Else
                IndirizzoStabileOrganizzazione.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("CapStabileOrganizzazione")) Then
                CapStabileOrganizzazione.Text = MieDbDataReader.Item("CapStabileOrganizzazione")
            Else
                CapStabileOrganizzazione.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("ComuneStabileOrganizzazione")) Then
                ComuneStabileOrganizzazione.Text = MieDbDataReader.Item("ComuneStabileOrganizzazione")
            Else
                ComuneStabileOrganizzazione.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("NazioneStabileOrganizzazione")) Then
                NazioneStabileOrganizzazione.Text = MieDbDataReader.Item("NazioneStabileOrganizzazione")
            Else
                NazioneStabileOrganizzazione.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("DescrizioneSpese")) Then
                DescrizioneSpese.Text = MieDbDataReader.Item("DescrizioneSpese")
            Else
                DescrizioneSpese.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("IvaSpese")) Then
                IvaSpese.Text = MieDbDataReader.Item("IvaSpese")
            Else
                IvaSpese.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("ImportoSpese")) Then
                ' The expense amount uses the same currency formatting as the credit limit above.
                ImportoSpese.Text = FormatNumber(MieDbDataReader.Item("ImportoSpese"), g_DecimaliValuta)
            Else
                ImportoSpese.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("Altro")) Then
                Altro.Text = MieDbDataReader.Item("Altro")
            Else
                Altro.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("DicituraIva")) Then
                DicituraIva.Text = MieDbDataReader.Item("DicituraIva")
            Else
                DicituraIva.Text = ""
            End If

            'Proseguimento da Data di nascita

            If Not IsDBNull(MieDbDataReader.Item("UtentePrivato")) Then
                UtentePrivato.Checked = Converti10(CInt(MieDbDataReader.Item("UtentePrivato")))
            Else
                UtentePrivato.Checked = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("AvvisaSuperamentoFidoInTuttiIDocumenti")) Then
                AvvisaSuperamentoFidoInTuttiIDocumenti.Checked = Converti10(CInt(MieDbDataReader.Item("AvvisaSuperamentoFidoInTuttiIDocumenti")))
            Else
                AvvisaSuperamentoFidoInTuttiIDocumenti.Checked = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("SplitPayment")) Then
                SplitPayment.Checked = Converti10(CInt(MieDbDataReader.Item("SplitPayment")))
            Else
                SplitPayment.Checked = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("ApplicaRitenutaATutteLeRighe")) Then
                ApplicaRitenutaATutteLeRighe.Checked = Converti10(CInt(MieDbDataReader.Item("ApplicaRitenutaATutteLeRighe")))
            Else
                ApplicaRitenutaATutteLeRighe.Checked = False
            End If

            If Not IsDBNull(MieDbDataReader.Item("RitenutaAcconto")) Then
                RitenutaAcconto.Text = MieDbDataReader.Item("RitenutaAcconto")
            Else
                RitenutaAcconto.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("PercentualeCalcoloRitenuta")) Then
                PercentualeCalcoloRitenuta.Text = MieDbDataReader.Item("PercentualeCalcoloRitenuta")
            Else
                PercentualeCalcoloRitenuta.Text = ""
            End If

            If Not IsDBNull(MieDbDataReader.Item("ScontoTEXT")) Then
                ScontoTEXT.Text = MieDbDataReader.Item("ScontoTEXT")
            Else
                ScontoTEXT.Text = ""
            End If

            'CheckBox nuova
            If Not IsDBNull(MieDbDataReader.Item("CreazioneMultiplaDocumenti")) Then
                ' A NULL value leaves multiple document creation off.
                CreazioneMultiplaDocumenti.Checked = Converti10(CInt(MieDbDataReader.Item("CreazioneMultiplaDocumenti")))
            Else
                CreazioneMultiplaDocumenti.Checked = False
            End If

        End If

        Finally
        ' Closing here, before the helper loaders, leaves the connection free for any queries they
        ' run.
        MieDbDataReader.Close()
        End Try

        '-------------------------------------------------
        CaricaDatiBancaDaCodice()
        '-------------------------------------------------

        CaricaImmagine()
        ' The bank, image, destination, attachment and public-administration helpers run after the
        ' reader is closed, whether or not a row was found.
        CaricaDestinazioni()

        AggiornaLabelAllegati()

        AggiornaSituazioneCampiPA()

        '-------------------------------------------------
        Me.CodiceFiscale.BackColor = System.Drawing.Color.White
        ' The tax code and VAT number backgrounds are reset to white, and the existing-record
        ' warning is hidden, so no warning from an earlier edit stays on the newly loaded record.
        PartitaIva.BackColor = System.Drawing.Color.White
        AttenzioneAnagraficaEsistente.Visible = False
        ' Modificato is cleared last, after every control has been filled, so the loaded record
        ' starts out marked as unmodified.
        Modificato = False

    End Sub


    ''' <summary>
    ''' Runs when the form closes. It closes the print preview, resets g_AperturaConInvio and
    ''' refreshes the list form when needed. It then saves the selected tab's name under the key
    ''' "F_SchedaAnagrafica_TabSelezionato" through ScriviVarString.
    ''' </summary>
    Private Sub F_SchedaAnagrafica_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' With On Error Resume Next, a failing step is skipped and the remaining steps still run,
        ' so an error here does not stop the close.
        On Error Resume Next

        F_AnteprimaDiStampa.Close()

        g_AperturaConInvio = False

        'Aggiornamento campi di selezione inseriti e modificati
        '----------------------------------------------------
        If F_ElencoAnagrafiche.Visible = True And (AnagraficaCancellata = True Or AnagraficaCreata = True Or AnagraficaModificata = True) Then
            ' The list grid is refreshed only when the list form is visible and a record was
            ' created, modified or deleted during this session.
            F_ElencoAnagrafiche.AggiornaGriglia()
            ' This flag is set together with the grid refresh above, and only when that refresh
            ' runs.
            g_AggiornaF_ElencoAnagraficheInActivated = True
        End If
        '----------------------------------------------------
        ScriviVarString("F_SchedaAnagrafica_TabSelezionato", TabControl1.SelectedTab.Name)
        '----------------------------------------------------

        On Error GoTo 0

    End Sub


End Class
