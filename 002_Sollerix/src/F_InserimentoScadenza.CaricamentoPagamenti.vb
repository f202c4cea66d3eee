Partial Public Class F_InserimentoScadenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the form in edit mode when g_IndiceScadenza is nonzero, otherwise in insert mode. The
    ''' global is reset to 0 in both branches, so the next opening starts as an insert unless the
    ''' caller sets it again.
    ''' </summary>
    Private Sub F_InserimentoScadenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Se l'utente ha impostato la visuale di una icona nelle impostazioni generali applica l'icona
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        'Attivo l'aggiornamento della griglia
        g_AggiornaF_ScadenzarioInActivated = True

        'Pulisco i campi
        PulisciCampi()

        'Carico la combo ragione sociale
        CaricaComboRagioneSociale()

        'Carico i pagamenti
        CaricaPagamenti()

        'Carico la combo delle banche
        CaricaCodiciBanche()

        'Carico la combo delle commesse
        CaricaComboCommesse()

        'Se l'indice è diverso da zero devo caricare una scadenza e non inserirla
        If g_IndiceScadenza <> 0 Then

            'Imposto l'indice
            Indice.Text = g_IndiceScadenza

            'Carico i dati della scadenza
            CaricaDatiScadenza()

            'Cambio in modifica
            Inserisci.Text = "Modifica"

            'Annullo l'indice
            g_IndiceScadenza = 0

        Else

            'Pulisco i campi
            PulisciCampi()

            'Annullo l'indice della scadenza
            g_IndiceScadenza = 0

            'Pulisco le variabili 
            g_DataScadenza = Nothing
            ' In insert mode the g_...Scadenza globals are emptied, so values left from an earlier
            ' deadline cannot carry over into the new one.
            g_IndiceAnagraficaScadenza = 0
            g_AnagraficaScadenza = ""
            g_DescrizioneScadenza = ""
            g_RiferimentoScadenza = ""
            g_CodiceBancaScadenza = ""
            g_BancaScadenza = ""
            g_CodicePagamentoScadenza = ""
            g_PagamentoScadenza = ""
            g_DareScadenza = 0
            g_AvereScadenza = 0
            g_StatoScadenza = ""

            'Inserisco la data corrente
            Data.Text = Date.Now.Date

            'Cambio in inserisci
            Inserisci.Text = "Inserisci"
            ' A new deadline always starts in the open state.
            Aperta.Checked = True


        End If

        'Abilito il controllo dare
        If ConvertiInNumero(Dare.Text) <> 0 Then

            'Abilito il controllo dare
            AbilitaDisabilitaDareAvere("Abilita Dare")

        End If

        'Abilito il controllo avere
        If ConvertiInNumero(Avere.Text) <> 0 Then AbilitaDisabilitaDareAvere("Abilita Avere")

        'Se l'avere e il dare hanno lo stesso valore 0 allora abilito i campi avere
        If ConvertiInNumero(Avere.Text) = 0 And ConvertiInNumero(Dare.Text) = 0 Then AbilitaDisabilitaDareAvere("Abilita Avere")

        'Tolgo lo step per lo stato
        Aperta.TabStop = False
        ' The state and Dare/Avere option buttons are left out of the tab order, so Tab moves only
        ' through the entry fields.
        Saldata.TabStop = False
        Insoluta.TabStop = False
        AbilitaDare.TabStop = False
        AbilitaAvere.TabStop = False
        Visibile.TabStop = False
        Nascosta.TabStop = False

        'Carico i metodi di pagamento
        CaricaMetodiDiPagamento()

        'Cancello i pagamenti da cancellare
        CancellaPagamentiDaCancellare()

        'Cancello i pagamenti temporanei
        CancellaPagamentiTemporanei()

        'Aggiorno la griglia 
        AggiornaGrigliaPagamenti()

        'Se sto facendo delle modifiche abilito e disabilito alcune caselle
        If Val(Indice.Text) <> 0 Then

            'Abilito e disabilito i gruppbox
            GroupBoxImporti.Enabled = False
            ' An existing deadline keeps its amounts, supplier bank details and linked job locked.
            ' Only the state, the notes and the payments stay editable.
            GroupBox1.Enabled = False

            'Blocco i dati della banca fornitore 
            BancaFornitore.ReadOnly = True
            IBANFornitore.ReadOnly = True

            'Disabilito la ricerca della commessa
            GroupBoxCommessa.Enabled = False
            ResetCampiCommessa.Enabled = False

        Else

            'Abilito e disabilito i gruppbox
            GroupBoxImporti.Enabled = True
            GroupBox1.Enabled = True

            'Sblocco i dati della banca fornitore 
            BancaFornitore.ReadOnly = False
            IBANFornitore.ReadOnly = False

            'Abilito la ricerca della commessa
            GroupBoxCommessa.Enabled = True
            ResetCampiCommessa.Enabled = True

        End If

        'Se saldata abilito il metodo di pagamento
        If Saldata.Checked = True Then GroupBoxMetodoDiPagamento.Enabled = True

        'Porto il focus
        Data.Focus()

        'Annullo la modifica
        Modificato = False

    End Sub

    ''' <summary>
    ''' Fills the form from the TabellaScadenze row whose indice equals Val(Indice.Text). If no row
    ''' matches, the fields keep what PulisciCampi left. Data, IndiceAnagrafica, Anagrafica,
    ''' Descrizione255, Riferimento and the five state columns are read with no DBNull check.
    ''' </summary>
    Public Sub CaricaDatiScadenza()

        'Creo il comando
        Dim Comando As New OleDb.OleDbCommand

        'Compongo l'istruzione SQL
        g_Comando = "Select * from TabellaScadenze where indice = " & Val(Indice.Text) & ""

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Scadenze As OleDb.OleDbDataReader = Comando.ExecuteReader()
        'Carico i dati della scadenza
        If Scadenze.HasRows Then

            ' Only the first row is read, since indice selects a single deadline.
            Scadenze.Read()

            'Carico il numero della fattura associata alla scadenza
            If Not IsDBNull(Scadenze.Item("IndiceDocumentoAssociato")) Then
                IndiceDocumento.Text = Scadenze.Item("IndiceDocumentoAssociato")
            Else
                IndiceDocumento.Text = ""
            End If

            'Carico la data
            Data.Text = Scadenze.Item("Data")

            'Carico l'indice dell'anagrafica collegato
            IndiceAnagrafica.Text = Scadenze.Item("IndiceAnagrafica")

            'Metto in pausa l'aggiornamento dell'anagrafica
            NonAggiornareAnagrafica = True

            'Carico il nome dell'anagrafica
            Anagrafica.Text = Scadenze.Item("Anagrafica")

            'Ripristino l'aggiornamento dell'anagrafica
            NonAggiornareAnagrafica = False

            'Carico la descrizione 
            Descrizione.Text = Scadenze.Item("Descrizione255")

            'Carico il riferimento
            Riferimento.Text = Scadenze.Item("Riferimento")

            'Carico il codice del pagamento
            If Not IsDBNull(Scadenze.Item("CodicePagamento")) Then
                CodicePagamento.Text = Scadenze.Item("CodicePagamento")
            Else
                CodicePagamento.Text = ""
            End If

            'Metto in pausa il caricamento del codice pagamento
            NonCaricareCodicePagamento = True

            'Carico la descrizione del pagamento
            If Not IsDBNull(Scadenze.Item("Pagamento")) Then
                Pagamento.Text = Scadenze.Item("Pagamento")
            Else
                Pagamento.Text = ""
            End If

            'Ripristino il caricamento del codice pagamento
            NonCaricareCodicePagamento = False

            'Carico il codice banca
            If Not IsDBNull(Scadenze.Item("CodiceBanca")) Then
                CodiceBanca.Text = Scadenze.Item("CodiceBanca")
            Else
                CodiceBanca.Text = ""
            End If

            'Carico la descrizione della banca
            If Not IsDBNull(Scadenze.Item("Banca")) Then
                Banca.Text = Scadenze.Item("Banca")
            Else
                Banca.Text = ""
            End If

            'Carico il dare
            If Not IsDBNull(Scadenze.Item("Dare")) Then
                Dare.Text = FormatNumber(Scadenze.Item("Dare"), g_DecimaliValuta)
            Else
                Dare.Text = ""
            End If

            'Carico l'avere
            If Not IsDBNull(Scadenze.Item("Avere")) Then
                Avere.Text = FormatNumber(Scadenze.Item("Avere"), g_DecimaliValuta)
            Else
                Avere.Text = ""
            End If

            'Carico lo stato aperta
            Aperta.Checked = Converti10(CInt(Scadenze.Item("Aperta")))

            'Carico lo stato saldata
            Saldata.Checked = Converti10(CInt(Scadenze.Item("Saldata")))

            'Carico lo stato insoluto
            Insoluta.Checked = Converti10(CInt(Scadenze.Item("Insoluta")))

            'Carico lo stato visibile
            Visibile.Checked = Converti10(CInt(Scadenze.Item("Visibile")))

            'Carico lo stato nascosta
            Nascosta.Checked = Converti10(CInt(Scadenze.Item("Nascosta")))

            'Carico la nota
            If Not IsDBNull(Scadenze.Item("NoteInterneScadenza")) Then
                Note.Text = Scadenze.Item("NoteInterneScadenza")
            Else
                Note.Text = ""
            End If

            'Carico esigibilita iva
            If Not IsDBNull(Scadenze.Item("EsigibilitaIva")) Then
                ' A null EsigibilitaIva is shown as Immediata.
                LabelIva.Text = "Esig. iva: " & Scadenze.Item("EsigibilitaIva") & ""
            Else
                LabelIva.Text = "Esig. iva: Immediata"
            End If

            'Carico il metodo di pagamento
            If Not IsDBNull(Scadenze.Item("MetodoDiPagamento")) Then
                MetodoDiPagamento.Text = Scadenze.Item("MetodoDiPagamento")
            Else
                MetodoDiPagamento.Text = ""
            End If

            'Metto in pausa l'aggiornamento della commessa
            NonAggiornareCommessa = True

            'Carico l'indice della commessa
            If Not IsDBNull(Scadenze.Item("IndiceCommessa")) Then
                ' CodiceCommessa is read only when IndiceCommessa is not null, and is assigned
                ' without its own DBNull check.
                IndiceCommessa.Text = Scadenze.Item("IndiceCommessa")
                CodiceCommessa.Text = Scadenze.Item("CodiceCommessa")
                CaricaDatiCommessa("Indice")
            Else
                PulisciCampiCommessa()
            End If

            'Ripristino l'aggiornamento della commessa
            NonAggiornareCommessa = False

            'Carico il nome della banca del fornitore
            If Not IsDBNull(Scadenze.Item("BancaFornitore")) Then
                BancaFornitore.Text = Scadenze.Item("BancaFornitore")
            Else
                BancaFornitore.Text = ""
            End If

            'Carico l'IBAN
            If Not IsDBNull(Scadenze.Item("IBANFornitore")) Then
                IBANFornitore.Text = Scadenze.Item("IBANFornitore")
            Else
                IBANFornitore.Text = ""
            End If

        End If

        ' The reader is closed before any later command runs on ConnessioneDB.
        Scadenze.Close()

        'Se sono saldata cambio la scritta
        If Saldata.Checked Then
            ' The caption reads Saldata once settled and "Salda in data:" otherwise.
            Saldata.Text = "Saldata"
        Else
            Saldata.Text = "Salda in data:"
        End If

    End Sub

    ''' <summary>
    ''' Runs on every change of Saldata, Insoluta or Aperta. Besides the colours, unchecking Saldata
    ''' disables the payment-method box and empties MetodoDiPagamento.
    ''' </summary>
    Public Sub ColoraStato()

        'Blocco eventuali errori
        On Error Resume Next

        'Se sono saldata coloro
        If Saldata.Checked Then
            Saldata.ForeColor = Color.Green
        Else
            Saldata.ForeColor = Color.DimGray
        End If

        'Se sono insoluta coloro
        If Insoluta.Checked Then
            Insoluta.ForeColor = Color.FromArgb(192, 0, 0)
        Else
            Insoluta.ForeColor = Color.DimGray
        End If

        'Se sono aperta coloro
        If Aperta.Checked Then
            Aperta.ForeColor = Color.FromArgb(192, 0, 0)
        Else
            Aperta.ForeColor = Color.DimGray
        End If

        'Se sono saldata abilito la descrizione del pagamento altrimenti disabilito e pulisco
        If Saldata.Checked Then
            GroupBoxMetodoDiPagamento.Enabled = True
        Else
            GroupBoxMetodoDiPagamento.Enabled = False
            MetodoDiPagamento.Text = ""
        End If

        'Rimuovo il blocco degli errori
        On Error GoTo 0

    End Sub

    Private Sub Insoluta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Insoluta.CheckedChanged
        ColoraStato()
    End Sub

    Private Sub Aperta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Aperta.CheckedChanged
        ColoraStato()
    End Sub

    Private Sub Saldata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Saldata.CheckedChanged
        ColoraStato()
    End Sub

    Private Sub Dare_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dare.KeyPress

        ' Code 46 is '.'. It is replaced with ',' so either key enters the decimal comma.
        Dim c As Short = Asc(e.KeyChar)

        'Se è stato premuto il punto lo converte in virgola
        If c = 46 Then e.KeyChar = ","

    End Sub

    Private Sub Avere_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Avere.KeyPress

        Dim c As Short = Asc(e.KeyChar)

        'Se è stato premuto il punto lo converte in virgola
        If c = 46 Then e.KeyChar = ","

    End Sub

    ''' <summary>
    ''' g_DataSelezionata carries the current date into F_Calendario and the chosen date back. An
    ''' empty value leaves DataPagamento unchanged.
    ''' </summary>
    Private Sub DataPagamento_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataPagamento.DoubleClick

        'Annullo possibili errori
        On Error Resume Next

        'Carico la data da dover visualizzare
        g_DataSelezionata = DataPagamento.Text

        'Visualizzo il calendario
        F_Calendario.ShowDialog()

        'Se è stata selezionata una data la sostituisco
        If g_DataSelezionata <> "" Then DataPagamento.Text = g_DataSelezionata

        'Torno alla normale gestione dell'errore
        On Error GoTo 0

    End Sub

    Private Sub DataPagamento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataPagamento.LostFocus
        DataPagamento.Text = ConvertiInData(DataPagamento.Text)
    End Sub

    Private Sub ImportoPagamento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoPagamento.KeyPress

        'Processo il tasto premuto nella casella dell'importo
        Dim c As Short = Asc(e.KeyChar)

        'Se viene premuto il punto lo converto in virgola
        If c = 46 Then e.KeyChar = ","

        'Se viene premuto invio inserisco il pagamento
        If c = 13 Then
            ' Enter in the amount box records the payment. The arguments are placeholders, since
            ' the handler does not read sender or e.
            InserisciPagamento_Click("", AcceptButton)
        End If

    End Sub

    Private Sub DataPagamento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataPagamento.KeyPress

        'Processo il tasto premuto nella casella della data
        Dim c As Short = Asc(e.KeyChar)

        'Se viene premuto invio mi sposto alla casella descrizione
        If c = 13 Then
            ' Enter moves on to the description instead of submitting.
            DescrizionePagamento.Focus()
        End If

        'Quando viene premuto il tasto invio elimino il suono
        e.Handled = (Convert.ToInt32(e.KeyChar) = Keys.Enter)

    End Sub

    ''' <summary>
    ''' Enter moves on to the amount. Marking Enter as handled suppresses the system beep.
    ''' </summary>
    Private Sub DescrizionePagamento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizionePagamento.KeyPress

        'Processo il tasto premuto nella casella della descrizione
        Dim c As Short = Asc(e.KeyChar)

        'Se viene premuto invio mi sposto alla casella importo
        If c = 13 Then
            ImportoPagamento.Focus()
        End If

        'Quando viene premuto il tasto invio elimino il suono
        e.Handled = (Convert.ToInt32(e.KeyChar) = Keys.Enter)

    End Sub

    ''' <summary>
    ''' Records a payment against the deadline. Val(Indice.Text) is 0 for a deadline not yet saved,
    ''' so its payments are stored with IndiceAssociatoScadenza 0. Zero amounts pass the checks and
    ''' only negative ones are refused.
    ''' </summary>
    Sub InserisciPagamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciPagamento.Click


        'Creo il comando
        Dim Comando As New OleDb.OleDbCommand

        'Controllo che la data sia corretta
        If IsDateCris(DataPagamento.Text) = False Then

            'Avviso l'utente
            MsgBox("Attenzione valorizzare correttamente la data!", MsgBoxStyle.Critical)

            'Metto il focus sulla data
            DataPagamento.Focus()

            Exit Sub

        End If

        'Controllo che l'importo non sia negativo
        If ConvertiInNumero(ImportoPagamento.Text) < 0 Then

            'Avviso che l'importo è negativo
            MsgBox("Attenzione l'importo non può essere negativo!", MsgBoxStyle.Critical)
            ' Both sides are rounded to g_DecimaliValuta before comparing, so rounding noise does
            ' not trigger a false refusal. With 2 decimals, 60 paid and 40 residual, a new 40,00
            ' passes and 40,01 is refused.
            Exit Sub

        End If

        'Se il pagato supera il residuo avviso l'utente
        If ConvertiInNumero(FormatNumber(CalcolaTotalePagato() + ConvertiInNumero(ImportoPagamento.Text), g_DecimaliValuta)) > ConvertiInNumero(FormatNumber(ConvertiInNumero(Residuo.Text) + ConvertiInNumero(Pagato.Text), g_DecimaliValuta)) Then

            'Controllo se è abilitato l'abilita avere
            If AbilitaAvere.Checked = True Then
                MsgBox("Attenzione il valore inserito supera il residuo da avere!", MsgBoxStyle.Critical)
            Else
                MsgBox("Attenzione il valore inserito supera il residuo da dare!", MsgBoxStyle.Critical)
            End If

            Exit Sub

        End If

        'Verifico se è un inserimento o una modifica
        'Compongo l'istruzione SQL
        g_Comando = "Select Indice FROM TabellaPagamentiScadenza where indice = " & Val(IndicePagamento.Text) & " "

        ' An empty IndicePagamento gives Val 0, which takes the insert branch unless a row with
        ' Indice 0 exists.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim ControlloTrovato As OleDb.OleDbDataReader = Comando.ExecuteReader()

        If ControlloTrovato.HasRows = True Then

            'Compongo l'istruzione SQL
            g_Comando = "UPDATE TabellaPagamentiScadenza SET "
            ' Editing a payment replaces it. The old row is rewritten and flagged
            ' RecordDaCancellare = 1, which hides it from the grid, and a new row is inserted
            ' below.
            g_Comando = g_Comando & "IndiceAssociatoScadenza = " & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "DataPagamento = '" & DateValue(DataPagamento.Text) & "', "
            g_Comando = g_Comando & "DescrizionePagamento = '" & ConvertiInStringa(DescrizionePagamento.Text) & "', "
            ' Str always writes '.' as the decimal separator, whatever the regional settings. For
            ' example, 12,5 becomes " 12.5", a valid SQL number.
            g_Comando = g_Comando & "ImportoPagamento = " & Str(ConvertiInNumero(ImportoPagamento.Text)) & ", "
            g_Comando = g_Comando & "RecordTemporaneo = 0,"
            g_Comando = g_Comando & "RecordDaCancellare = 1, "
            g_Comando = g_Comando & "TipoRecord = '" & "Manuale" & "', "
            g_Comando = g_Comando & "EsigibilitaIva = '" & ConvertiInStringa(TrovaDatiScadenzaDaIndice(Val(Indice.Text), "EsigibilitaIva")) & "' "
            g_Comando = g_Comando & "WHERE Indice = " & Val(IndicePagamento.Text) & " "

            'Eseguo la modifica
            ControlloTrovato.Close()
            ' The reader must be closed before another command runs on the same connection.
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            'Compongo l'istruzione SQL
            g_Comando = "INSERT INTO TabellaPagamentiScadenza (IndiceAssociatoScadenza, DataPagamento, DescrizionePagamento, ImportoPagamento, RecordTemporaneo, RecordDaCancellare, TipoRecord, EsigibilitaIva)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "'" & DateValue(DataPagamento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(DescrizionePagamento.Text) & "', "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(ImportoPagamento.Text)) & ","
            ' New rows are stored with RecordTemporaneo = 1 and RecordDaCancellare = 0, so they
            ' show in the grid at once.
            g_Comando = g_Comando & "1,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "'" & "Manuale" & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TrovaDatiScadenzaDaIndice(Val(Indice.Text), "EsigibilitaIva")) & "' "
            g_Comando = g_Comando & ")"

            'Eseguo l'inserimento
            ControlloTrovato.Close()
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        Else

            'Compongo l'istruzione SQL
            g_Comando = "INSERT INTO TabellaPagamentiScadenza (IndiceAssociatoScadenza, DataPagamento, DescrizionePagamento, ImportoPagamento, RecordTemporaneo, RecordDaCancellare, TipoRecord, EsigibilitaIva)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "'" & DateValue(DataPagamento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(DescrizionePagamento.Text) & "', "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(ImportoPagamento.Text)) & ","
            g_Comando = g_Comando & "1,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "'" & "Manuale" & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TrovaDatiScadenzaDaIndice(Val(Indice.Text), "EsigibilitaIva")) & "' "
            g_Comando = g_Comando & ")"

            'Eseguo l'inserimento
            ControlloTrovato.Close()
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

        'Aggiorno la griglia dei pagamenti
        AggiornaGrigliaPagamenti()

        ' The entry fields are cleared only after the grid refresh, so nothing is lost if the
        ' write above throws.
        PulisciCampiPagamenti()

        'Indico che ci sono state delle modifiche 
        Modificato = True

        'Metto il fuoco sulla data
        DataPagamento.Focus()

    End Sub

    ''' <summary>
    ''' Rebuilds the payment grid for the current deadline, newest first, excluding rows flagged
    ''' RecordDaCancellare. It then recomputes Residuo and Pagato.
    ''' </summary>
    Public Sub AggiornaGrigliaPagamenti()

        Griglia.Visible = False
        'Svuoto la griglia
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1 : Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        ' With AutoGenerateColumns off, only the six columns defined below appear.
        Griglia.AutoGenerateColumns = False

        'Creo la destinazione della query
        Dim Cliente_DataSet As New DataSet
        Dim Cliente_Column As DataGridViewTextBoxColumn
        Dim Cliente_ImageColumn As DataGridViewImageColumn

        'Compongo la query
        Dim Query As String
        ' The query is built before the local variable Indice is declared below. After that point,
        ' inside Try, Indice names the new column rather than the form's text box.
        Query = "Select * From TabellaPagamentiScadenza WHERE IndiceAssociatoScadenza = " & Val(Indice.Text) & " and RecordDaCancellare = 0 order by datapagamento DESC "

        'Creo l'adattatore
        Dim Cliente_Adapter As OleDb.OleDbDataAdapter

        Try

            'Effettuo il riempimento della griglia
            Cliente_Adapter = New OleDb.OleDbDataAdapter(Query, ConnessioneDB)
            Cliente_Adapter.Fill(Cliente_DataSet, "TabellaPagamentiScadenza")

            'Imposto gli indici nascosti
            Dim Indice As New DataGridViewTextBoxColumn
            Indice.DataPropertyName = "Indice"
            Indice.HeaderText = "Indice"
            Indice.Name = "Indice"

            Dim IndiceAssociato As New DataGridViewTextBoxColumn
            IndiceAssociato.DataPropertyName = "IndiceAssociatoScadenza"
            IndiceAssociato.HeaderText = "IndiceAssociatoScadenza"
            IndiceAssociato.Name = "IndiceAssociatoScadenza"

            'Colonna 0
            Cliente_Column = New DataGridViewTextBoxColumn
            Cliente_Column.DataPropertyName = "DataPagamento"
            Cliente_Column.HeaderText = "Data"
            Cliente_Column.Name = "DataPagamento"
            ' Each column takes the width of its entry box, so the grid lines up under the input
            ' fields.
            Cliente_Column.Width = DataPagamento.Width

            'Colonna 1
            Dim Cliente_Column1 As DataGridViewTextBoxColumn
            Cliente_Column1 = New DataGridViewTextBoxColumn
            Cliente_Column1.DataPropertyName = "DescrizionePagamento"
            Cliente_Column1.HeaderText = "Descrizione"
            Cliente_Column1.Name = "DescrizionePagamento"
            Cliente_Column1.Width = DescrizionePagamento.Width

            'Colonna 2
            Dim Cliente_Column2 As DataGridViewTextBoxColumn
            Cliente_Column2 = New DataGridViewTextBoxColumn
            Cliente_Column2.DataPropertyName = "ImportoPagamento"
            Cliente_Column2.HeaderText = "Importo"
            Cliente_Column2.Name = "ImportoPagamento"
            Cliente_Column2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Cliente_Column2.DefaultCellStyle.Format = g_FormatoValuta
            Cliente_Column2.Width = ImportoPagamento.Width

            'Carico l'immagine
            Cliente_ImageColumn = New DataGridViewImageColumn
            Cliente_ImageColumn.Image = PulsantePerImmagine.Image
            ' The image column is unbound and shows PulsantePerImmagine's image on every row.
            Cliente_ImageColumn.DataPropertyName = ""
            Cliente_ImageColumn.HeaderText = ""
            Cliente_ImageColumn.Name = ""
            Cliente_ImageColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Cliente_ImageColumn.Width = 28

            'Inserisco le colonne
            Griglia.Columns.Insert(0, Indice)
            Griglia.Columns.Insert(1, IndiceAssociato)
            Griglia.Columns.Insert(2, Cliente_Column)
            Griglia.Columns.Insert(3, Cliente_Column1)
            Griglia.Columns.Insert(4, Cliente_Column2)
            Griglia.Columns.Insert(5, Cliente_ImageColumn)

            Griglia.DataSource = Cliente_DataSet.Tables("TabellaPagamentiScadenza").DefaultView

        Catch ex As Exception

            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub

        Finally

        End Try

        'Imposto le colonne
        Griglia.Columns(0).Visible = False
        Griglia.Columns(1).Visible = False
        ' Sorting is disabled so the date-descending order from the query always holds.
        Griglia.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        Griglia.Visible = True

        AggiornaResiduoETotalePagato()
        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' For a settled deadline, Residuo is left blank and Pagato shows the full Dare or Avere
    ''' amount, whatever the recorded payments add up to. If both options were checked, Dare would
    ''' win because it is assigned last.
    ''' </summary>
    Public Sub AggiornaResiduoETotalePagato()


        If Saldata.Checked = False Then

            'Calcolo il residuo da pagare e il totale pagato
            Residuo.Text = FormatNumber(CalcolaResiduoDaPagare(), g_DecimaliValuta)
            Pagato.Text = FormatNumber(CalcolaTotalePagato(), g_DecimaliValuta)

        Else
            'Azzero il residuo da pagare
            Residuo.Text = ""

            'Calcolo il totale pagato
            If AbilitaAvere.Checked = True Then Pagato.Text = FormatNumber(ConvertiInNumero(Avere.Text), g_DecimaliValuta)
            If AbilitaDare.Checked = True Then Pagato.Text = FormatNumber(ConvertiInNumero(Dare.Text), g_DecimaliValuta)

        End If

    End Sub

End Class
