' Creates, updates and reads the customer registry record in TabellaAnagrafiche that is linked to
' a service sheet, and handles a few related buttons on the form. CreaAggiornaAnagrafica first
' checks whether a row with the given Indice exists. It then builds an UPDATE or an INSERT in the
' shared g_Comando string, using positional "?" placeholders, and collects their values in a list
' in the same order. OleDb binds parameters by position, not by name, so text order and list order
' must match. After an insert, the new Indice is written into IndiceAnagrafica, and its
' TextChanged handler then switches the form into edit mode. ValorizzaVariabiliAnagrafica and
' EsistenzaCodiceAnagrafica look records up by Codice rather than Indice, and every method shares
' ConnessioneDB and g_Comando.
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CosaFare chooses the work: "Aggiorna" builds an UPDATE only when the Indice row exists, and
    ''' "Crea" builds an INSERT only when it does not. In any other combination no statement is
    ''' built, so the probe SELECT still in g_Comando is what gets executed and no row changes.
    ''' CreataNuovaAnagrafica then stays False, and the log entry is written as a modification.
    ''' </summary>
    Public Sub CreaAggiornaAnagrafica(ByVal IndiceAnagraficaDaAggiornare As Long, ByVal CosaFare As String)

        Dim MyComandoLocale As New OleDb.OleDbCommand()
        Dim MyRSLocale As OleDb.OleDbDataReader
        Dim CreataNuovaAnagrafica As Boolean
        ' Holds the values for the "?" placeholders, in the order the placeholders appear in the
        ' statement text. They are bound one by one just before execution, so any new placeholder
        ' needs its value added at the matching point.
        Dim ParametriComando As New System.Collections.Generic.List(Of String)

        ' The existence probe decides between UPDATE and INSERT. Its reader stays open while the
        ' statement is built and is closed before the write runs on the same connection.
        g_Comando = "Select Indice FROM TabellaAnagrafiche where indice = " & Val(IndiceAnagraficaDaAggiornare) & " "
        MyComandoLocale.CommandText = g_Comando
        MyComandoLocale.Connection = ConnessioneDB
        MyRSLocale = MyComandoLocale.ExecuteReader

        CreataNuovaAnagrafica = False

        ' On creation, an office code that is blank or whose length is neither 6 nor 7 is replaced
        ' in the text box itself. Public administration gets six zeros and every other type gets
        ' seven; for example, "ABC12" (5 characters) on a private company becomes "0000000".
        If CosaFare = "Crea" Then

            ' The Trim test also catches six or seven spaces, which would pass the length test on
            ' their own.
            If ((Len(CodiceUfficio.Text) <> 6) And (Len(CodiceUfficio.Text) <> 7)) Or Trim(CodiceUfficio.Text) = "" Then

                If PubblicaAmministrazione.Checked = True Then
                    CodiceUfficio.Text = "000000"
                Else
                    CodiceUfficio.Text = "0000000"
                End If

            End If

        End If

        If MyRSLocale.HasRows Then

            ' Each text field is bound as a parameter in SET order. Only RagioneSociale, Cognome
            ' and Nome are trimmed; the other values are stored exactly as typed.
            If CosaFare = "Aggiorna" Then

                g_Comando = "UPDATE TabellaAnagrafiche SET "
                g_Comando = g_Comando & "Codice = ?, "
                ParametriComando.Add(CodiceAnagrafica.Text)
                g_Comando = g_Comando & "RagioneSociale = ?, "
                ParametriComando.Add(Trim(RagioneSociale.Text))
                g_Comando = g_Comando & "Cognome = ?, "
                ParametriComando.Add(Trim(Cognome.Text))
                g_Comando = g_Comando & "Nome = ?, "
                ParametriComando.Add(Trim(Nome.Text))
                g_Comando = g_Comando & "Indirizzo = ?, "
                ParametriComando.Add(Indirizzo.Text)
                g_Comando = g_Comando & "Cap = ?, "
                ParametriComando.Add(Cap.Text)
                g_Comando = g_Comando & "Comune = ?, "
                ParametriComando.Add(Comune.Text)
                g_Comando = g_Comando & "Provincia = ?, "
                ParametriComando.Add(Provincia.Text)
                g_Comando = g_Comando & "PartitaIva = ?, "
                ParametriComando.Add(PartitaIva.Text)
                g_Comando = g_Comando & "CodiceFiscale = ?, "
                ParametriComando.Add(CodiceFiscale.Text)
                g_Comando = g_Comando & "Stato = ?, "
                ParametriComando.Add(Stato.Text)
                g_Comando = g_Comando & "Altro = ?, "
                ParametriComando.Add(Altro.Text)

                ' The customer type is written as literals rather than parameters. Each block sets
                ' all three flag columns, so the checked option gets 1 and the other two are
                ' cleared.
                If AziendaPrivata.Checked = True Then
                    g_Comando = g_Comando & "AziendaPrivata = 1, "
                    g_Comando = g_Comando & "UtentePrivato = 0, "
                    g_Comando = g_Comando & "PubblicaAmministrazione = 0, "
                End If

                If UtentePrivato.Checked = True Then
                    g_Comando = g_Comando & "AziendaPrivata = 0, "
                    g_Comando = g_Comando & "UtentePrivato = 1, "
                    g_Comando = g_Comando & "PubblicaAmministrazione = 0, "
                End If

                If PubblicaAmministrazione.Checked = True Then
                    g_Comando = g_Comando & "AziendaPrivata = 0, "
                    g_Comando = g_Comando & "UtentePrivato = 0, "
                    g_Comando = g_Comando & "PubblicaAmministrazione = 1, "
                End If

                ' In update mode the text box was not normalized earlier, so an invalid or blank
                ' office code is stored as seven zeros whatever the customer type. The creation
                ' path uses six zeros for public administration.
                If ((Len(CodiceUfficio.Text) <> 6) And (Len(CodiceUfficio.Text) <> 7)) Or Trim(CodiceUfficio.Text) = "" Then
                    g_Comando = g_Comando & "CodiceUfficio = '0000000', "
                Else
                    g_Comando = g_Comando & "CodiceUfficio = ?, "
                    ParametriComando.Add(CodiceUfficio.Text)
                End If

                ' PEC is the last SET item and carries no trailing comma, so a column appended
                ' after it must also add the separator.
                g_Comando = g_Comando & "PEC = ? "
                ParametriComando.Add(PEC.Text)

                ' The row is targeted by Indice, so this UPDATE can change the Codice itself.
                g_Comando = g_Comando & "WHERE indice = " & Val(IndiceAnagraficaDaAggiornare) & " "

            End If

        Else

            If CosaFare = "Crea" Then

                ' Every column is listed explicitly, and the VALUES list below must match it one
                ' for one and in the same order. The list mixes parameter placeholders with fixed
                ' default literals.
                g_Comando = "INSERT INTO TabellaAnagrafiche "
                g_Comando = g_Comando & "(Attiva, Cliente, Fornitore, Vettore, Codice, RagioneSociale, Cognome, Nome, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Altro, NumeroIscrizioneAlbo, NumeroRea, Stato, DataNascita, LuogoNascita, StatoNascita, RiferimentoPersona, TelefonoCasa, TelefonoUfficio, CellularePrivato, CellulareUfficio, Fax, Email1, PredefinitoEmail1, Email2, PredefinitoEmail2, SitoWeb1, PredefinitoSitoWeb1, SitoWeb2, PredefinitoSitoWeb2, [Note], Maschio, Femmina, ImmagineAnagrafica, Campo1, Campo2, Campo3, Campo4, Campo5, Campo6, Campo7, Campo8, Campo9, Banca, Agenzia, Iban, Bic, NoteBanca, CodiceBancaAssociata, CodicePagamento, Pagamento, Listino, Sconto1, Sconto2, CodiceIva, CodiceAgente, Agente, OrdinamentoNumerico, ImportoFido, NoteFido, BloccaSuperamentoFido, BloccaSuperamentoFidoSoloSeAmministratore, AziendaPrivata, UtentePrivato, PubblicaAmministrazione, CodiceUfficio, PEC ) "
                g_Comando = g_Comando & "VALUES ("

                ' Every new record is created as active and as a customer, and never as supplier
                ' or carrier.
                g_Comando = g_Comando & "1, " 'attiva
                g_Comando = g_Comando & "1, " ' cliente
                g_Comando = g_Comando & "0, " 'fornitore
                g_Comando = g_Comando & "0, " 'vettore

                ' Placeholders follow the column list, so Altro's value is added before Stato's
                ' here. In the UPDATE, by contrast, the order is set by the named SET items.
                g_Comando = g_Comando & "?, "
                ParametriComando.Add(CodiceAnagrafica.Text)
                g_Comando = g_Comando & "?, "   'RagioneSociale varchar(100) 
                ParametriComando.Add(Trim(RagioneSociale.Text))
                g_Comando = g_Comando & "?, "   'Cognome varchar(100) 
                ParametriComando.Add(Trim(Cognome.Text))
                g_Comando = g_Comando & "?, "   'Nome varchar(100) 
                ParametriComando.Add(Trim(Nome.Text))
                g_Comando = g_Comando & "?, "   'Indirizzo varchar(255) 
                ParametriComando.Add(Indirizzo.Text)
                g_Comando = g_Comando & "?, "   'Cap varchar(255) 
                ParametriComando.Add(Cap.Text)
                g_Comando = g_Comando & "?, "   'Comune varchar(255) 
                ParametriComando.Add(Comune.Text)
                g_Comando = g_Comando & "?, " 'Provincia varchar(255) 
                ParametriComando.Add(Provincia.Text)
                g_Comando = g_Comando & "?, "   'PartitaIva varchar(255) 
                ParametriComando.Add(PartitaIva.Text)
                g_Comando = g_Comando & "?, "   'CodiceFiscale varchar(255) 
                ParametriComando.Add(CodiceFiscale.Text)
                g_Comando = g_Comando & "?, "   'Altro varchar(255) 
                ParametriComando.Add(Altro.Text)
                ' Columns the service sheet does not edit get empty strings, zeros or bit
                ' defaults. DataNascita and ImportoFido are stored as NULL.
                g_Comando = g_Comando & "'', " 'NumeroIscrizioneAlbo varchar(255) 
                g_Comando = g_Comando & "'', " 'NumeroRea varchar(255) 
                g_Comando = g_Comando & "?, "   'Stato varchar(255) 
                ParametriComando.Add(Stato.Text)
                g_Comando = g_Comando & "NULL, " 'DataNascita DateTime 
                g_Comando = g_Comando & "'', " 'LuogoNascita varchar(255) 
                g_Comando = g_Comando & "'', " 'StatoNascita varchar(255) 
                g_Comando = g_Comando & "'', " 'RiferimentoPersona varchar(255) 
                g_Comando = g_Comando & "'', " 'TelefonoCasa varchar(255) 
                g_Comando = g_Comando & "'', " 'TelefonoUfficio varchar(255) 
                g_Comando = g_Comando & "'', " 'CellularePrivato varchar(255) 
                g_Comando = g_Comando & "'', " 'CellulareUfficio varchar(255) 
                g_Comando = g_Comando & "'', " 'Fax varchar(255) 
                g_Comando = g_Comando & "'', " 'Email1 varchar(255) 
                g_Comando = g_Comando & "1, " 'PredefinitoEmail1 bit 
                g_Comando = g_Comando & "'', " 'Email2 varchar(255) 
                g_Comando = g_Comando & "0, " 'PredefinitoEmail2 bit 
                g_Comando = g_Comando & "'', " 'SitoWeb1 varchar(255) 
                g_Comando = g_Comando & "1, " 'PredefinitoSitoWeb1 bit 
                g_Comando = g_Comando & "'', " 'SitoWeb2 varchar(255) 
                g_Comando = g_Comando & "0, " 'PredefinitoSitoWeb2 bit 
                g_Comando = g_Comando & "'', " 'Note longchar 
                g_Comando = g_Comando & "0, " 'Maschio
                g_Comando = g_Comando & "0, " 'Femmina
                g_Comando = g_Comando & "0, " 'ImmagineAnagrafica
                g_Comando = g_Comando & "'', " 'Campo1
                g_Comando = g_Comando & "'', " 'Campo2
                g_Comando = g_Comando & "'', " 'Campo3
                g_Comando = g_Comando & "'', " 'Campo4
                g_Comando = g_Comando & "'', " 'Campo5
                g_Comando = g_Comando & "'', " 'Campo6
                g_Comando = g_Comando & "'', " 'Campo7
                g_Comando = g_Comando & "'', " 'Campo8
                g_Comando = g_Comando & "'', " 'Campo9
                g_Comando = g_Comando & "'', " 'Banca varchar(255) 
                g_Comando = g_Comando & "'', " 'Agenzia varchar(255) 
                g_Comando = g_Comando & "'', " 'Iban varchar(255) 
                g_Comando = g_Comando & "'', " 'Bic varchar(255) 
                g_Comando = g_Comando & "'', " 'NoteBanca Longtext 
                g_Comando = g_Comando & "'', " 'CodiceBancaAssociata
                g_Comando = g_Comando & "'', " 'CodicePagamento varchar(255) 
                g_Comando = g_Comando & "'', " 'Pagamento varchar(255) 
                g_Comando = g_Comando & "'', " 'Listino
                g_Comando = g_Comando & "0, " 'Sconto1 double 
                g_Comando = g_Comando & "0, " 'Sconto2 double
                g_Comando = g_Comando & "'', " 'CodiceIva varchar(255) 
                g_Comando = g_Comando & "'', " 'CodiceAgente varchar(255) 
                g_Comando = g_Comando & "'', " 'Agente varchar(255) 
                ' OrdinamentoNumerico stores the numeric value of the code when that value is
                ' below 99999, and 0 otherwise. For example, "00123" gives Val 123 and stores 123;
                ' "12A" stores 12; "ABC" gives 0; "150000" stores 0.
                If Val(CodiceAnagrafica.Text) < 99999 Then
                    g_Comando = g_Comando & "" & Val(CodiceAnagrafica.Text) & ", " 'OrdinamentoNumerico double
                Else
                    g_Comando = g_Comando & "0, " 'OrdinamentoNumerico double
                End If

                g_Comando = g_Comando & "null, " 'ImportoFido double 
                g_Comando = g_Comando & "'', " 'NoteFido longtext 
                g_Comando = g_Comando & "0, " 'BloccaSuperamentoFido bit 
                g_Comando = g_Comando & "0, " 'BloccaSuperamentoFidoSoloSeAmministratore bit 

                ' These fill the AziendaPrivata, UtentePrivato and PubblicaAmministrazione
                ' positions in that column order, with the checked option set to 1.
                If AziendaPrivata.Checked = True Then
                    g_Comando = g_Comando & "1, "
                    g_Comando = g_Comando & "0, "
                    g_Comando = g_Comando & "0, "
                End If

                If UtentePrivato.Checked = True Then
                    g_Comando = g_Comando & "0, "
                    g_Comando = g_Comando & "1, "
                    g_Comando = g_Comando & "0, "
                End If

                If PubblicaAmministrazione.Checked = True Then
                    g_Comando = g_Comando & "0, "
                    g_Comando = g_Comando & "0, "
                    g_Comando = g_Comando & "1, "
                End If

                ' Because creation already normalized the text box above, this branch normally
                ' binds the box value, including a six-zero code for public administration.
                If ((Len(CodiceUfficio.Text) <> 6) And (Len(CodiceUfficio.Text) <> 7)) Or Trim(CodiceUfficio.Text) = "" Then
                    g_Comando = g_Comando & "'0000000', "
                Else
                    g_Comando = g_Comando & "?, "
                    ParametriComando.Add(CodiceUfficio.Text)
                End If

                g_Comando = g_Comando & "? "
                ParametriComando.Add(PEC.Text)

                g_Comando = g_Comando & ") "

                ' This flag triggers the identity readback below and selects the "creation"
                ' wording in the log.
                CreataNuovaAnagrafica = True

            End If

        End If

        ' The probe reader must be closed before the connection runs another command.
        MyRSLocale.Close()

        MyComandoLocale.CommandText = g_Comando
        MyComandoLocale.Connection = ConnessioneDB
        ' Every parameter gets the same name "?". OleDb ignores the name and matches parameters to
        ' placeholders by the order in which they are added.
        For Each ValoreParametro As String In ParametriComando
            MyComandoLocale.Parameters.AddWithValue("?", ValoreParametro)
        Next
        MyComandoLocale.ExecuteNonQuery()
        MyComandoLocale.Dispose()

        If CreataNuovaAnagrafica = True Then

            ' The new Indice is the identity generated by the INSERT above on this connection, so
            ' records inserted by other users do not affect it.
            g_Comando = "Select @@IDENTITY AS Indice"
            ' The readback has no placeholders, but the command still holds the write's
            ' parameters, so they are cleared first.
            MyComandoLocale.Parameters.Clear()
            MyComandoLocale.CommandText = g_Comando
            MyComandoLocale.Connection = ConnessioneDB
            MyRSLocale = MyComandoLocale.ExecuteReader()

            If MyRSLocale.HasRows Then
                MyRSLocale.Read()
                ' Setting this text raises IndiceAnagrafica_TextChanged. Since the index is now
                ' nonzero, that handler shows the update group and disables the code box.
                IndiceAnagrafica.Text = MyRSLocale.Item("Indice")
            End If

            MyRSLocale.Close()

        End If

        ' Logging is skipped when the global switch disables it. The entry records the sheet type,
        ' number and date plus the customer code.
        If DichiarazioniGenerali.g_DisabilitaLogOperazioni = False Then

            If CreataNuovaAnagrafica = True Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione scheda anagrafica tramite scheda assistenza (" & TipoSchedaAssistenza.Text & " N° " & NumeroSchedaAssistenza.Text & " del " & DataSchedaAssistenza.Text & " - Codice anagrafica: " & CodiceAnagrafica.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica anagrafica tramite scheda assistenza (" & TipoSchedaAssistenza.Text & " N° " & NumeroSchedaAssistenza.Text & " del " & DataSchedaAssistenza.Text & " - Codice anagrafica: " & CodiceAnagrafica.Text & ")", False)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Returns True only when the code belongs to a row other than IndiceTMP, so a record being
    ''' edited does not collide with itself. For example, if Indice 5 holds "C01", a call with 5
    ''' returns False and a call with 0 returns True; an unused code returns False. Only the first
    ''' matching row is read.
    ''' </summary>
    Public Function EsistenzaCodiceAnagrafica(ByVal IndiceTMP As Long, ByVal CodiceTMP As String) As Boolean

        Dim MyComandoLocale As New OleDb.OleDbCommand()
        Dim MyRSLocale As OleDb.OleDbDataReader

        EsistenzaCodiceAnagrafica = False

        g_Comando = "Select Indice from TabellaAnagrafiche where codice = ? "
        MyComandoLocale.CommandText = g_Comando
        MyComandoLocale.Connection = ConnessioneDB
        ' A Nothing code is bound as an empty string, so the parameter always has a value.
        MyComandoLocale.Parameters.AddWithValue("?", If(CodiceTMP, ""))
        MyRSLocale = MyComandoLocale.ExecuteReader

        If MyRSLocale.HasRows Then

            MyRSLocale.Read()

            ' The database value is compared late-bound against the Long index.
            If MyRSLocale.Item("Indice") <> IndiceTMP Then
                EsistenzaCodiceAnagrafica = True
            End If

        End If

        MyRSLocale.Close()

    End Function
    ''' <summary>
    ''' A nonzero index means the record already exists in the table, so the update group is shown
    ''' and the code box is locked. Clearing the box gives Val 0 and restores the new-record state.
    ''' </summary>
    Private Sub IndiceAnagrafica_TextChanged(sender As Object, e As EventArgs) Handles IndiceAnagrafica.TextChanged

        If Val(IndiceAnagrafica.Text) <> 0 Then
            GroupBoxAggiornaAnagrafica.Visible = True
            CodiceAnagrafica.Enabled = False
        Else
            GroupBoxAggiornaAnagrafica.Visible = False
            CodiceAnagrafica.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Hands the index to F_SchedaAnagrafica through globals, and marks the call as coming from the
    ''' service sheet. Closing the default instance before Show makes the form open again and read
    ''' the new globals.
    ''' </summary>
    Private Sub ApriSchedaAnagrafica_Click(sender As Object, e As EventArgs) Handles ApriSchedaAnagrafica.Click

        g_AnagraficaRichiamataDaSchedaAssistenza = True
        g_IndiceAnagrafica = Val(IndiceAnagrafica.Text)
        F_SchedaAnagrafica.Close()
        F_SchedaAnagrafica.Show()

    End Sub
    ''' <summary>
    ''' Looks the customer up by the code in the text box and copies its pricing, VAT, credit-limit
    ''' and type settings into form-level variables. A NULL column falls back to an empty string, 0
    ''' or False. When no row matches, only TipoAnagrafica is reset and the other variables keep
    ''' their previous values.
    ''' </summary>
    Public Sub ValorizzaVariabiliAnagrafica()

        Dim MyComandoLocale As New OleDb.OleDbCommand()
        Dim MyRSLocale As OleDb.OleDbDataReader

        g_Comando = " select CodicePagamento, Pagamento, ScontoTEXT, Sconto1, Sconto2, Listino, CodiceIva, DicituraIva, ImportoFido, BloccaSuperamentoFido, BloccaSuperamentoFidoSoloSeAmministratore, PubblicaAmministrazione, AziendaPrivata, CodiceUfficio, PEC, DescrizioneSpese, IvaSpese, ImportoSpese, UtentePrivato, Cognome, Nome, AvvisaSuperamentoFidoInTuttiIDocumenti, SplitPayment from TabellaAnagrafiche where codice = ? "
        MyComandoLocale.CommandText = g_Comando
        MyComandoLocale.Connection = ConnessioneDB
        MyComandoLocale.Parameters.AddWithValue("?", CodiceAnagrafica.Text)
        MyRSLocale = MyComandoLocale.ExecuteReader

        ' TipoAnagrafica starts empty, and the three flags are then checked in the order
        ' PubblicaAmministrazione, AziendaPrivata, UtentePrivato. A later flag equal to 1
        ' overwrites an earlier one, so if several are set, UtentePrivato wins, then
        ' AziendaPrivata.
        TipoAnagrafica = ""

        If MyRSLocale.HasRows Then

            MyRSLocale.Read()

            If Not (IsDBNull(MyRSLocale.Item("ScontoTEXT"))) Then
                ScontoTEXTAnagrafica = MyRSLocale.Item("ScontoTEXT")
            Else
                ScontoTEXTAnagrafica = ""
            End If

            If Not (IsDBNull(MyRSLocale.Item("Sconto1"))) Then
                Sconto1Anagrafica = MyRSLocale.Item("Sconto1")
            Else
                Sconto1Anagrafica = 0
            End If

            If Not (IsDBNull(MyRSLocale.Item("Sconto2"))) Then
                Sconto2Anagrafica = MyRSLocale.Item("Sconto2")
            Else
                Sconto2Anagrafica = 0
            End If

            If Not (IsDBNull(MyRSLocale.Item("Listino"))) Then
                ListinoAnagrafica = MyRSLocale.Item("Listino")
            Else
                ListinoAnagrafica = ""
            End If

            If Not (IsDBNull(MyRSLocale.Item("CodiceIva"))) Then
                CodiceIvaAnagrafica = MyRSLocale.Item("CodiceIva")
            Else
                CodiceIvaAnagrafica = ""
            End If

            If Not (IsDBNull(MyRSLocale.Item("DicituraIva"))) Then
                DicituraIvaAnagrafica = MyRSLocale.Item("DicituraIva")
            Else
                DicituraIvaAnagrafica = ""
            End If

            If Not (IsDBNull(MyRSLocale.Item("ImportoFido"))) Then
                FidoAnagrafica = MyRSLocale.Item("ImportoFido")
            Else
                FidoAnagrafica = 0
            End If

            If Not (IsDBNull(MyRSLocale.Item("BloccaSuperamentoFido"))) Then
                BloccaSuperamentoFidoAnagrafica = Converti10(MyRSLocale.Item("BloccaSuperamentoFido"))
            Else
                BloccaSuperamentoFidoAnagrafica = False
            End If

            If Not (IsDBNull(MyRSLocale.Item("BloccaSuperamentoFidoSoloSeAmministratore"))) Then
                BloccaSuperamentoFidoAnagraficaSoloSeNonAmministratore = Converti10(MyRSLocale.Item("BloccaSuperamentoFidoSoloSeAmministratore"))
            Else
                BloccaSuperamentoFidoAnagraficaSoloSeNonAmministratore = False
            End If

            If Not (IsDBNull(MyRSLocale.Item("PubblicaAmministrazione"))) Then
                If MyRSLocale.Item("PubblicaAmministrazione") = 1 Then
                    TipoAnagrafica = "PubblicaAmministrazione"
                End If
            End If

            If Not (IsDBNull(MyRSLocale.Item("AziendaPrivata"))) Then
                If MyRSLocale.Item("AziendaPrivata") = 1 Then
                    TipoAnagrafica = "AziendaPrivata"
                End If
            End If

            If Not (IsDBNull(MyRSLocale.Item("UtentePrivato"))) Then
                If MyRSLocale.Item("UtentePrivato") = 1 Then
                    TipoAnagrafica = "UtentePrivato"
                End If
            End If

            If Not (IsDBNull(MyRSLocale.Item("CodiceUfficio"))) Then
                CodiceUfficioAnagrafica = MyRSLocale.Item("CodiceUfficio")
            Else
                CodiceUfficioAnagrafica = ""
            End If

            If Not (IsDBNull(MyRSLocale.Item("PEC"))) Then
                PECAnagrafica = MyRSLocale.Item("PEC")
            Else
                PECAnagrafica = ""
            End If

            If Not (IsDBNull(MyRSLocale.Item("Cognome"))) Then
                CognomeAnagrafica = Trim(MyRSLocale.Item("Cognome"))
            Else
                CognomeAnagrafica = ""
            End If

            If Not (IsDBNull(MyRSLocale.Item("Nome"))) Then
                NomeAnagrafica = Trim(MyRSLocale.Item("Nome"))
            Else
                NomeAnagrafica = ""
            End If

            If Not (IsDBNull(MyRSLocale.Item("AvvisaSuperamentoFidoInTuttiIDocumenti"))) Then
                AvvisaSuperamentoFidoInTuttiIDocumenti = Converti10(MyRSLocale.Item("AvvisaSuperamentoFidoInTuttiIDocumenti"))
            Else
                AvvisaSuperamentoFidoInTuttiIDocumenti = False
            End If

            If Not (IsDBNull(MyRSLocale.Item("SplitPayment"))) Then
                SplitPaymentAnagrafica = Converti10(MyRSLocale.Item("SplitPayment"))
            Else
                SplitPaymentAnagrafica = False
            End If

        End If

        MyRSLocale.Close()

        ' The VAT code label is shown only when CodiceIvaAnagrafica is non-empty. It reflects
        ' whatever value that variable holds after the lookup above.
        If CodiceIvaAnagrafica <> "" Then
            LabelCodiceIvaAssociatoAnagrafica.Text = "Codice IVA: " & CodiceIvaAnagrafica
            LabelCodiceIvaAssociatoAnagrafica.Visible = True
        Else
            LabelCodiceIvaAssociatoAnagrafica.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Clears the customer fields and, when the global option is on, proposes a new code. It then
    ''' resets the destination fields and reloads the destination combo before refreshing the
    ''' customer variables from the code now in the box.
    ''' </summary>
    Private Sub ResetCampiAnagrafica_Click(sender As Object, e As EventArgs) Handles ResetCampiAnagrafica.Click

        PulisciCampiAnagrafica()
        If g_ProponiCodiceAnagraficaAutomaticamente = True Then
            CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
        End If

        ' The destination reset handler is called directly as a method rather than raised by an
        ' event.
        ResetCampiDestinazione_Click("", AcceptButton)
        CaricaComboRagioneSocialeDestinazione()
        ValorizzaVariabiliAnagrafica()

        ' Private individuals are entered by surname, so focus goes to Cognome; for other types it
        ' goes to RagioneSociale.
        If UtentePrivato.Checked = True Then
            Cognome.Focus()
        Else
            RagioneSociale.Focus()
        End If

    End Sub
    ''' <summary>
    ''' After the destination fields are reset, the customer's name and address are copied into
    ''' them. Phone and notes are explicitly left empty because the customer section has no matching
    ''' fields.
    ''' </summary>
    Private Sub CopiaInDestinazione_Click(sender As Object, e As EventArgs) Handles CopiaInDestinazione.Click

        ResetCampiDestinazione_Click("", AcceptButton)
        RagioneSocialeDestinazione.Text = RagioneSociale.Text
        IndirizzoDestinazione.Text = Indirizzo.Text
        CapDestinazione.Text = Cap.Text
        ComuneDestinazione.Text = Comune.Text
        ProvinciaDestinazione.Text = Provincia.Text
        StatoDestinazione.Text = Stato.Text

        TelefonoDestinazione.Text = ""

        NoteDestinazione.Text = ""

    End Sub
    ''' <summary>
    ''' Pastes a previously copied customer by writing its index and loading the data by Indice. The
    ''' stored index is then zeroed and both buttons are hidden, so each copy can be pasted only
    ''' once.
    ''' </summary>
    Private Sub IncollaAnagrafica_Click(sender As Object, e As EventArgs) Handles IncollaAnagrafica.Click

        IndiceAnagrafica.Text = g_IndiceAnagraficaCopiata

        CaricaDatiAnagrafica("Indice")
        g_IndiceAnagraficaCopiata = 0
        IncollaAnagrafica.Visible = False
        AnnullaIncolla.Visible = False
        RagioneSociale.Focus()

    End Sub
    ''' <summary>
    ''' Forgets the copied index and hides both buttons without loading anything.
    ''' </summary>
    Private Sub AnnullaIncolla_Click(sender As Object, e As EventArgs) Handles AnnullaIncolla.Click
        g_IndiceAnagraficaCopiata = 0
        AnnullaIncolla.Visible = False
        IncollaAnagrafica.Visible = False
    End Sub
End Class
