' Handles the document form's destination-town lookup, its bank panels, payment selection and
' collection fees. Key-up in the town or province field queries a separate towns database while
' the other address fields are empty. Picking a result copies CAP, town and province into the
' destination fields. Bank data comes from the in-memory VBanche table (rows 1 to 20) and from the
' customer's TabellaAnagrafiche row, read on ConnessioneDB, which these methods neither open nor
' close. The payment type decides which bank tabs appear and what they hold. The collection-fee
' fields show placeholder labels when empty, set Modificato on every edit and are coloured once
' all three are filled.
Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.FunzioniGenerali
Imports Sollerix.GestioneEventi
Imports Sollerix.GestioneFile
Imports Sollerix.LetturaStringhe
Imports System.Data.OleDb
Imports Sollerix.Stampa
Imports System.Data.SqlClient

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Double-click copies the CAP and province shown in the single-result fields together with the
    ''' selected town name, with no case adjustment, unlike the Enter path below.
    ''' </summary>
    Private Sub ComuniTrovati2_DoubleClick(sender As Object, e As System.EventArgs) Handles ComuniTrovati2.DoubleClick

        If ComuniTrovati2.SelectedItems.Count > 0 Then

            CapDestinazione.Text = CapTrovato2.Text
            ComuneDestinazione.Text = ComuniTrovati2.SelectedItem.ToString
            ProvinciaDestinazione.Text = ProvinciaTrovata2.Text

            ' An empty CAP means the lookup row had none, so TrovaCapDaComune2 looks it up from
            ' the town name before the search panel closes.
            If CapDestinazione.Text = "" Then TrovaCapDaComune2()

            ChiudiCampiRiceraComuni2()

            StatoDestinazione.Focus()

        End If

    End Sub

    Private Sub ComuniTrovati2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComuniTrovati2.KeyPress

        Dim AsciiChar As Short = Asc(e.KeyChar)
        Dim AsciiNum As Integer

        ' Code 13 is the Enter key, as the comment says; it plays that role in every KeyPress
        ' handler here.
        If AsciiChar = 13 Then 'Tasto Invio

            If ComuniTrovati2.SelectedItems.Count > 0 Then

                ' Copied values follow the case of the address: "VIA ROMA 1" turns "Milano" into
                ' "MILANO", while "Via Roma 1" keeps "Milano". An empty address also counts as
                ' uppercase, since UCase("") equals "".
                If IndirizzoDestinazione.Text = UCase(IndirizzoDestinazione.Text) Then

                    CapDestinazione.Text = UCase(CapTrovato2.Text)
                    ComuneDestinazione.Text = UCase(ComuniTrovati2.SelectedItem.ToString)
                    ProvinciaDestinazione.Text = UCase(ProvinciaTrovata2.Text)

                Else

                    CapDestinazione.Text = CapTrovato2.Text
                    ComuneDestinazione.Text = ComuniTrovati2.SelectedItem.ToString
                    ProvinciaDestinazione.Text = ProvinciaTrovata2.Text

                End If

                If CapDestinazione.Text = "" Then TrovaCapDaComune2()

                ChiudiCampiRiceraComuni2()

                StatoDestinazione.Focus()

            Else

                ' Enter with nothing selected copies nothing; it closes the search and returns to
                ' the town field so the name can be retyped.
                ChiudiCampiRiceraComuni2()
                ComuneDestinazione.Focus()

            End If

        End If

        ' Code 27 is Escape; it closes the search panel and copies nothing.
        If AsciiChar = 27 Then '- (cancella campi)

            ChiudiCampiRiceraComuni2()
            ComuneDestinazione.Focus()

        End If

        'Impedisce che venga emesso il suono della tastiera
        AsciiNum = System.Convert.ToInt32(e.KeyChar)
        ' Only Enter (13) is swallowed; every other character still reaches the list.
        e.Handled = AsciiNum = 13
    End Sub

    ''' <summary>
    ''' The province lookup runs on every key release, but only while both town and CAP are still
    ''' empty.
    ''' </summary>
    Private Sub ProvinciaDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ProvinciaDestinazione.KeyUp

        If ComuneDestinazione.Text = "" And
           CapDestinazione.Text = "" Then TrovaComuniDaProvincia2()

    End Sub

    ''' <summary>
    ''' Runs an exact-name query on the Comuni table and reads only the first matching row into the
    ''' single-result fields, hiding the list. With no match it closes the search panel. It opens
    ''' ConnessioneDBCOMUNI and closes it again before returning, so the connection must be closed
    ''' when this is called.
    ''' </summary>
    Sub TrovaComuneDaComune2()

        Dim Comando As New OleDbCommand
        Dim Rs As OleDbDataReader

        ComuniTrovati2.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        ' The "?" is a positional OleDb placeholder; OleDb ignores the "@Comune" name and binds
        ' parameters by the order they are added.
        g_Comando = "Select * FROM Comuni where Comune = ? "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        Comando.Parameters.AddWithValue("@Comune", ConvertiInStringa(ComuneDestinazione.Text))

        Rs = Comando.ExecuteReader

        If Rs.HasRows Then
            ' Only the first row is read, even when several rows share the same town name.
            Rs.Read()

            CapTrovato2.Text = Rs("Cap").ToString
            ComuneTrovato2.Text = Rs("Comune")           'Metto in attesa perchè ho bisogno di trovare tutti i cap che fanno riferimento allo stessso comune
            ProvinciaTrovata2.Text = Rs("Provincia").ToString     'Metto in attesa perchè ho bisogno di trovare tutte le provincie che fanno riferimento allo stessso comune

            ComuneTrovato2.Visible = True
            ProvinciaTrovata2.Visible = True
            CapTrovato2.Visible = True
            ComuniTrovati2.Visible = False

        Else

            ChiudiCampiRiceraComuni2()

        End If

        ' The reader is closed before the connection, and both are closed so the next keystroke
        ' can open the connection again.
        Rs.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    ''' <summary>
    ''' Each key release in the town field runs the exact lookup, but only while province and CAP
    ''' are both empty.
    ''' </summary>
    Private Sub ComuneDestinazione_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComuneDestinazione.KeyUp

        If ProvinciaDestinazione.Text = "" And
           CapDestinazione.Text = "" Then TrovaComuneDaComune2()

    End Sub


    ' |-------------------------------------------------------|
    ' |       CARICAMENTO DELLE CODICI DELLE BANCHE           |
    ' |-------------------------------------------------------|
    Sub CaricaCodiciBanche()

        Dim i As Integer

        Dim SelSTART, SelLENGTH As Long

        ' The caret and selection are saved before the list is cleared and put back afterwards, so
        ' the typed code keeps its cursor position.
        SelSTART = CodiceBanca.SelectionStart
        SelLENGTH = CodiceBanca.SelectionLength

        CodiceBanca.Items.Clear()

        CodiceBanca.SelectionStart = SelSTART
        CodiceBanca.SelectionLength = SelLENGTH

        ' VBanche is read from row 1 up to 20 and the loop stops at the first blank
        ' code. Rows after a gap are never listed.
        For i = 1 To 20

            If VBanche(i, 1) <> "" Then
                CodiceBanca.Items.Add(VBanche(i, 1))
            Else
                Exit For
            End If

        Next

    End Sub

    ' |--------------------------------------------------------------------------|
    ' |        TROVA IL CODICE INSERITO NEL'ARRAY DELLE BANCHE (se c'e')         |
    ' |--------------------------------------------------------------------------|
    Sub CaricaDatiBancaDaCodice()

        ' Compares the typed code with column 1 of each VBanche row, ignoring case, and stops at
        ' the first blank row. On a match it fills name, agency, IBAN and BIC from columns 2 to 5.
        ' With no match every bank field keeps its current value.
        Dim i As Integer

        For i = 1 To 20
            If VBanche(i, 1) <> "" Then

                If UCase(VBanche(i, 1)) = UCase(ConvertiInStringa(CodiceBanca.Text)) Then
                    ' The text is replaced with the stored code, so typing "bpm" when "BPM" is
                    ' stored shows "BPM".
                    CodiceBanca.Text = VBanche(i, 1)
                    Banca.Text = VBanche(i, 2)
                    Agenzia.Text = VBanche(i, 3)
                    Iban.Text = TogliSpaziDaIban(VBanche(i, 4))
                    Bic.Text = VBanche(i, 5)
                    Exit For
                End If
            Else
                Exit For
            End If

        Next

    End Sub


    ''' <summary>
    ''' Backspace or Delete empties the whole code, not one character. With empty text no row can
    ''' match, so the bank fields keep their previous contents.
    ''' </summary>
    Private Sub CodiceBanca_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CodiceBanca.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then

            CodiceBanca.Text = ""
            CaricaDatiBancaDaCodice()


            If e.KeyCode = Keys.Up = False And e.KeyCode = Keys.Down = False Then e.Handled = True

        End If

    End Sub

    Private Sub CodiceBanca_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceBanca.KeyPress

        Dim AsciiChar As Short = Asc(e.KeyChar)
        Dim AsciiNum As Integer

        ' Enter moves focus to the bank name. Focus then follows the chain code → name → agency →
        ' IBAN → BIC.
        If AsciiChar = 13 Then 'tasto invio

            Banca.Focus()

        End If

        e.Handled = True

        'Impedisce che venga emesso il suono della tastiera
        AsciiNum = System.Convert.ToInt32(e.KeyChar)
        e.Handled = AsciiNum = 13

    End Sub


    Private Sub CodiceBancaa_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CodiceBanca.SelectedIndexChanged

        ' Choosing a code from the drop-down loads that bank at once.
        CaricaDatiBancaDaCodice() 'Carica i dati della banca inserita se è presente nell'array

    End Sub

    Private Sub CancellaDatiBanca_Click(sender As System.Object, e As System.EventArgs) Handles CancellaDatiBanca.Click

        PulisciCampiBanca()

    End Sub

    Private Sub CancellaDatiBancaCliente_Click(sender As System.Object, e As System.EventArgs) Handles CancellaDatiBancaCliente.Click
        PulisciCampiBancaCliente()
    End Sub

    Private Sub Agenzia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Agenzia.KeyPress

        Dim AsciiChar As Short = Asc(e.KeyChar)
        Dim AsciiNum As Integer

        If AsciiChar = 13 Then 'tasto invio

            Iban.Focus()

        End If

        'Impedisce che venga emesso il suono della tastiera
        AsciiNum = System.Convert.ToInt32(e.KeyChar)
        e.Handled = AsciiNum = 13

    End Sub

    Private Sub Banca_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Banca.KeyPress

        Dim AsciiChar As Short = Asc(e.KeyChar)
        Dim AsciiNum As Integer

        If AsciiChar = 13 Then 'tasto invio

            Agenzia.Focus()

        End If

        'Impedisce che venga emesso il suono della tastiera
        AsciiNum = System.Convert.ToInt32(e.KeyChar)
        e.Handled = AsciiNum = 13

    End Sub

    Private Sub Iban_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Iban.KeyPress

        Dim AsciiChar As Short = Asc(e.KeyChar)
        Dim AsciiNum As Integer

        If AsciiChar = 13 Then 'tasto invio

            Bic.Focus()

        End If

        'Impedisce che venga emesso il suono della tastiera
        AsciiNum = System.Convert.ToInt32(e.KeyChar)
        e.Handled = AsciiNum = 13

    End Sub

    ''' <summary>
    ''' Reads the customer's bank columns from the TabellaAnagrafiche row whose indice equals
    ''' Val(IndiceAnagrafica.Text); Val gives 0 for non-numeric text. With no row the fields are
    ''' left as they are; CaricaDatiBancari empties them beforehand. The reader is closed, but the
    ''' connection is left as it was found.
    ''' </summary>
    Sub CaricaDatiBancaCliente()

        Dim Comando As New OleDbCommand
        Dim Rs As OleDbDataReader

        g_Comando = " select Banca, Agenzia, Iban, Bic, NoteBanca" _
        & " from TabellaAnagrafiche where" _
        & " indice = " & Val(IndiceAnagrafica.Text) & " "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Rs = Comando.ExecuteReader

        If Rs.HasRows Then
            Rs.Read()

            DescrizioneBancaCliente.Text = Rs("Banca")
            AgenziaBancaCliente.Text = Rs("Agenzia")
            ' Only the IBAN is trimmed. The other columns go into their fields unchanged.
            IbanBancaCliente.Text = Trim(Rs("Iban"))
            BicBancaCliente.Text = Rs("Bic")
            NoteBancaCliente.Text = Rs("NoteBanca")

        End If

        Rs.Close()

    End Sub

    ' |-------------------------------------------------------|
    ' |      INSERISCE LA BANCA ASSOCIATA AL CLIENTE          |
    ' |-------------------------------------------------------|
    Sub CaricaDatiBancaPropria()

        Dim Comando As New OleDbCommand
        Dim Comando1 As New OleDbCommand
        Dim Rs As OleDbDataReader
        Dim Previsto As Boolean
        Previsto = False

        'Trova se associata
        g_Comando = " select CodiceBancaAssociata" _
        & " from TabellaAnagrafiche where" _
        & " indice = " & Val(IndiceAnagrafica.Text) & " "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Rs = Comando.ExecuteReader

        If Rs.HasRows Then
            Rs.Read()

            ' An associated code is shown even if no VBanche row has it. In that case
            ' CaricaDatiBancaDaCodice matches nothing and only the code field changes.
            If Rs("CodiceBancaAssociata") <> "" Then

                CodiceBanca.Text = Rs("CodiceBancaAssociata")
                CaricaDatiBancaDaCodice()
                Previsto = True

            End If

        End If

        Rs.Close()

        If Previsto = False Then

            If g_CodiceBancaPredefinita <> "" Then

                CodiceBanca.Text = g_CodiceBancaPredefinita
                CaricaDatiBancaDaCodice()

            ElseIf g_NumeroBanche = 1 Then

                CodiceBanca.Text = VBanche(1, 1)
                CaricaDatiBancaDaCodice()

            End If

        End If

    End Sub

    ' |------------------------------------------------------------------------------------------------------|
    ' |      SELEZIONA IL CONTENUTO DEI DATI BANCARI DELLA FATTURA IN CASO DI RIBA O BONIFICO                |
    '  |------------------------------------------------------------------------------------------------------|
    Sub CaricaDatiBancari()

        ' Empties both bank panels and removes both tabs, then restores them according to payment
        ' type. Cases: "Bonifico" on an "Ordine a Fornitore" shows no tabs. "Riba" shows both tabs
        ' and loads both banks. Any other "Bonifico" shows the own-bank tab; with CreaDebito
        ' checked it also shows the customer tab and loads only the customer's bank, otherwise it
        ' loads only the own bank. Any other payment type shows no bank tab.
        Dim Comando As New OleDbCommand

        PulisciCampiBanca()
        PulisciCampiBancaCliente()

        Dim Stringa As String = ""


        ' After removal the Contains checks below are false, so each page is inserted at most
        ' once. TabPageBanca goes in at index 1 before TabPageBancaCliente at index 2, so the
        ' customer tab follows the own-bank tab.
        TabControlVarie.TabPages.Remove(TabPageBanca)
        TabControlVarie.TabPages.Remove(TabPageBancaCliente)

        'Carica dati bancari dell'anagrafica se pagamento = Riba o Bonifico? e deposita i dati bancari della propria banca se Bonifico
        If TipoPagamento.Text = "Bonifico" And TipoDocumento.Text = "Ordine a Fornitore" Then
            'se Bonifico e Ordine a Fornitore non carica dati bancari

        Else

            ' The text comparisons are exact, so only the literal payment-type strings select a
            ' case.
            If TipoPagamento.Text = "Riba" Then

                If TabControlVarie.TabPages.Contains(TabPageBanca) = False Then TabControlVarie.TabPages.Insert(1, TabPageBanca)
                If TabControlVarie.TabPages.Contains(TabPageBancaCliente) = False Then TabControlVarie.TabPages.Insert(2, TabPageBancaCliente)

                CaricaDatiBancaPropria()
                CaricaDatiBancaCliente()

            End If

            'Carica dati bancari propria personalizzazione se pagamento = Bonifico
            If TipoPagamento.Text = "Bonifico" Then

                If TabControlVarie.TabPages.Contains(TabPageBanca) = False Then TabControlVarie.TabPages.Insert(1, TabPageBanca)

                If CreaDebito.Checked Then

                    If TabControlVarie.TabPages.Contains(TabPageBancaCliente) = False Then TabControlVarie.TabPages.Insert(2, TabPageBancaCliente)

                    CaricaDatiBancaCliente()

                Else

                    If TabControlVarie.TabPages.Contains(TabPageBancaCliente) Then TabControlVarie.TabPages.Remove(TabPageBancaCliente)

                    CaricaDatiBancaPropria()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads the first VBanche row whose column 8 holds "1", searching up to the first blank row.
    ''' If no row is flagged, the fields stay unchanged.
    ''' </summary>
    Private Sub InserisciBanca_Click(sender As System.Object, e As System.EventArgs) Handles InserisciBanca.Click

        Dim i As Integer

        For i = 1 To 20
            If VBanche(i, 1) <> "" Then

                If VBanche(i, 8) = "1" Then

                    CodiceBanca.Text = VBanche(i, 1)
                    CaricaDatiBancaDaCodice()
                    Exit For

                End If

            Else

                Exit For

            End If

        Next

    End Sub

    ' |--------------------------------------------------------------------------------------|
    ' |              RIEMPIE IL COMBO LIST DEI PAGAMENTI INSERITI                            |
    ' |--------------------------------------------------------------------------------------|
    Sub CaricaPagamenti()

        ' From here until On Error GoTo 0, each failing statement is skipped and execution goes on
        ' with the next one.
        On Error Resume Next
        Dim i As Integer

        Pagamento.Text = ""
        Pagamento.Items.Clear()
        CodicePagamento.Text = ""

        For i = 1 To 100

            If VPagamenti(i, 1) <> "" Then

                Pagamento.Items.Add(VPagamenti(i, 3))

            Else

                Exit For

            End If

        Next
        On Error GoTo 0
    End Sub

    ' |--------------------------------------------------------------------------------------|
    ' |     CERCA IL PAGAMENTO INSERITO PER OTTENERE IL CODICE PAGAMENTO CORRISPONDENTE      |
    ' |--------------------------------------------------------------------------------------|
    Sub CaricaCodicePagamento()

        On Error Resume Next

        Dim i As Integer

        For i = 1 To 100
            If VPagamenti(i, 1) <> "" Then
                If UCase(VPagamenti(i, 3)) = UCase(ConvertiInStringa(Pagamento.Text)) Then
                    CodicePagamento.Text = VPagamenti(i, 2)
                    Exit For
                End If
            Else
                CodicePagamento.Text = ""
                Exit For
            End If
        Next

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The label sits over the empty field as a placeholder. Clicking it hides it and passes focus
    ''' to the field underneath.
    ''' </summary>
    Private Sub LabelDescrizioneSpeseIncasso_Click(sender As Object, e As System.EventArgs) Handles LabelDescrizioneSpeseIncasso.Click

        LabelDescrizioneSpeseIncasso.Visible = False
        DescrizioneSpeseIncasso.Focus()

    End Sub

    Private Sub DescrizioneSpeseIncasso_GotFocus(sender As Object, e As System.EventArgs) Handles DescrizioneSpeseIncasso.GotFocus
        LabelDescrizioneSpeseIncasso.Visible = False
        If DescrizioneSpeseIncasso.Text <> "" Then DescrizioneSpeseIncasso.SelectAll()
    End Sub

    Private Sub DescrizioneSpeseIncasso_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneSpeseIncasso.KeyPress

        Dim AsciiCharNow As Short = Asc(e.KeyChar)
        Dim AsciiNum As Integer

        ' Enter moves from the fee description to the fee amount, and from the amount on to the
        ' fee VAT code.
        If AsciiCharNow = 13 Then
            e.Handled = True
            ImportoSpeseIncasso.Focus()
        End If

        ' This replaces the value set above, so only Enter (13) ends up handled.
        AsciiNum = System.Convert.ToInt32(e.KeyChar)
        e.Handled = AsciiNum = 13

    End Sub

    ''' <summary>
    ''' When focus leaves, the placeholder shows again if the field is empty, and the three fee
    ''' fields are recoloured.
    ''' </summary>
    Private Sub DescrizioneSpeseIncasso_LostFocus(sender As Object, e As System.EventArgs) Handles DescrizioneSpeseIncasso.LostFocus
        If DescrizioneSpeseIncasso.Text = "" Then
            LabelDescrizioneSpeseIncasso.Visible = True
        Else
            LabelDescrizioneSpeseIncasso.Visible = False
        End If
        ColoraSpeseIncasso()
    End Sub

    Private Sub DescrizioneSpeseIncasso_TextChanged(sender As Object, e As System.EventArgs) Handles DescrizioneSpeseIncasso.TextChanged

        Modificato = True

        ' The placeholder is shown only when the field is empty and unfocused, because while the
        ' user is typing GotFocus has already hidden it.
        If DescrizioneSpeseIncasso.Text = "" And Not DescrizioneSpeseIncasso.Focused Then
            LabelDescrizioneSpeseIncasso.Visible = True
        Else
            LabelDescrizioneSpeseIncasso.Visible = False
        End If

    End Sub

    Private Sub LabelImportoSpeseIncasso_Click(sender As Object, e As System.EventArgs) Handles LabelImportoSpeseIncasso.Click
        LabelImportoSpeseIncasso.Visible = False
        ImportoSpeseIncasso.Focus()
    End Sub

    Private Sub ImportoSpeseIncasso_GotFocus(sender As Object, e As System.EventArgs) Handles ImportoSpeseIncasso.GotFocus
        LabelImportoSpeseIncasso.Visible = False
        If ImportoSpeseIncasso.Text <> "" Then ImportoSpeseIncasso.SelectAll()
    End Sub

    Private Sub ImportoSpeseIncasso_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoSpeseIncasso.KeyPress

        Dim AsciiCharNow As Short = Asc(e.KeyChar)
        Dim AsciiNum As Integer


        '46 = chr "."

        If AsciiCharNow = 46 Then e.KeyChar = ","

        If AsciiCharNow = 13 Then
            e.Handled = True
            CodiceIvaSpeseIncasso.Focus()
        End If

        AsciiNum = System.Convert.ToInt32(e.KeyChar)
        e.Handled = AsciiNum = 13

    End Sub

    Private Sub ImportoSpeseIncasso_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ImportoSpeseIncasso.KeyUp
        ' Totals are recomputed on every key release, so they follow the amount as it is typed.
        CalcolaTotali()
    End Sub

    Private Sub ImportoSpeseIncasso_LostFocus(sender As Object, e As System.EventArgs) Handles ImportoSpeseIncasso.LostFocus

        ' A nonzero amount is reformatted with g_DecimaliValuta decimals, so 3.5 is shown with two
        ' decimals when that setting is 2. An amount of zero is blanked so its placeholder label
        ' shows.
        If ConvertiInNumero(ImportoSpeseIncasso.Text) <> 0 Then

            ImportoSpeseIncasso.Text = FormatNumber(ConvertiInNumero(ImportoSpeseIncasso.Text), g_DecimaliValuta)
            LabelImportoSpeseIncasso.Visible = False

        Else

            ImportoSpeseIncasso.Text = ""
            LabelImportoSpeseIncasso.Visible = True

        End If

        ColoraSpeseIncasso()

    End Sub

    Private Sub ImportoSpeseIncasso_TextChanged(sender As Object, e As System.EventArgs) Handles ImportoSpeseIncasso.TextChanged

        Modificato = True

        If ImportoSpeseIncasso.Text = "" And Not ImportoSpeseIncasso.Focused Then
            LabelImportoSpeseIncasso.Visible = True
        Else
            LabelImportoSpeseIncasso.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Empties the three fee fields, turns them white and recomputes totals. Each cleared field
    ''' also raises its TextChanged handler, which sets Modificato.
    ''' </summary>
    Private Sub ResetCampiSpeseIncasso_Click(sender As System.Object, e As System.EventArgs) Handles ResetCampiSpeseIncasso.Click
        DescrizioneSpeseIncasso.Text = ""
        ImportoSpeseIncasso.Text = ""
        CodiceIvaSpeseIncasso.Text = ""

        Dim Colore As Color

        Colore = Color.White

        DescrizioneSpeseIncasso.BackColor = Colore
        ImportoSpeseIncasso.BackColor = Colore
        CodiceIvaSpeseIncasso.BackColor = Colore

        CalcolaTotali()

    End Sub

    Private Sub LabelSelezionaAgente_Click(sender As Object, e As System.EventArgs) Handles LabelSelezionaAgente.Click
        LabelSelezionaAgente.Visible = False
        Agente.Focus()
    End Sub

    Private Sub Agente_GotFocus(sender As Object, e As System.EventArgs) Handles Agente.GotFocus
        LabelSelezionaAgente.Visible = False
    End Sub

    Private Sub Agente_LostFocus(sender As Object, e As System.EventArgs) Handles Agente.LostFocus
        If Agente.Text = "" Then
            LabelSelezionaAgente.Visible = True
        Else
            LabelSelezionaAgente.Visible = False
        End If
    End Sub

    Private Sub Agente_TextChanged(sender As Object, e As System.EventArgs) Handles Agente.TextChanged

        Modificato = True

        If Agente.Text = "" And Not Agente.Focused Then
            LabelSelezionaAgente.Visible = True
        Else
            LabelSelezionaAgente.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The agent combo accepts no typed characters. Backspace empties the whole selection instead
    ''' of deleting one character.
    ''' </summary>
    Private Sub Agente_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Agente.KeyPress

        Dim AsciiCharNow As Short = Asc(e.KeyChar)

        If AsciiCharNow = 8 Then 'Tasto backspace

            Agente.Text = ""

        Else

            e.Handled = True

        End If

    End Sub

    Private Sub Agente_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Agente.KeyDown

        ' Only Up and Down pass through, so the arrows browse the list. Handled does not suppress
        ' KeyPress, so Backspace still reaches Agente_KeyPress.
        If e.KeyCode = Keys.Down = False And e.KeyCode = Keys.Up = False Then

            e.Handled = True

        End If

    End Sub

    Private Sub LabelCodiceIvaSpeseIncasso_Click(sender As Object, e As System.EventArgs) Handles LabelCodiceIvaSpeseIncasso.Click
        LabelCodiceIvaSpeseIncasso.Visible = False
        CodiceIvaSpeseIncasso.Focus()
    End Sub

    Private Sub CodiceIvaSpeseIncasso_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceIvaSpeseIncasso.GotFocus
        LabelCodiceIvaSpeseIncasso.Visible = False
        If CodiceIvaSpeseIncasso.Text <> "" Then CodiceIvaSpeseIncasso.SelectAll()
    End Sub

    Private Sub CodiceIvaSpeseIncasso_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceIvaSpeseIncasso.LostFocus

        Dim Colore As System.Drawing.Color

        If CodiceIvaSpeseIncasso.Text = "" Then
            LabelCodiceIvaSpeseIncasso.Visible = True
        Else
            LabelCodiceIvaSpeseIncasso.Visible = False
        End If

        ' Uses the same filled-or-white rule as ColoraSpeseIncasso.
        If Trim(DescrizioneSpeseIncasso.Text) <> "" And
            Trim(ImportoSpeseIncasso.Text) <> "" And
            Trim(CodiceIvaSpeseIncasso.Text) <> "" Then

            Colore = CodiceAnagrafica.BackColor

            DescrizioneSpeseIncasso.BackColor = Colore
            ImportoSpeseIncasso.BackColor = Colore
            CodiceIvaSpeseIncasso.BackColor = Colore

        Else

            Colore = System.Drawing.Color.White
            DescrizioneSpeseIncasso.BackColor = Colore
            ImportoSpeseIncasso.BackColor = Colore
            CodiceIvaSpeseIncasso.BackColor = Colore

        End If

    End Sub

    Private Sub CodiceIvaSpeseIncasso_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceIvaSpeseIncasso.TextChanged

        Modificato = True

        If CodiceIvaSpeseIncasso.Text = "" And Not CodiceIvaSpeseIncasso.Focused Then
            LabelCodiceIvaSpeseIncasso.Visible = True
        Else
            LabelCodiceIvaSpeseIncasso.Visible = False
        End If

    End Sub

    Private Sub CodiceIvaSpeseIncasso_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceIvaSpeseIncasso.KeyPress

        Dim AsciiCharNow As Short = Asc(e.KeyChar)

        ' Backspace empties the VAT code and recomputes totals straight away, since clearing the
        ' text does not raise SelectedIndexChanged.
        If AsciiCharNow = 8 Then 'Tasto backspace

            CodiceIvaSpeseIncasso.Text = ""
            CalcolaTotali()

        Else

            e.Handled = True

        End If

    End Sub

    Private Sub CodiceIvaSpeseIncasso_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CodiceIvaSpeseIncasso.KeyDown

        If e.KeyCode = Keys.Down = False And e.KeyCode = Keys.Up = False Then

            e.Handled = True

        End If

    End Sub

    Private Sub CodiceIvaSpeseIncasso_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CodiceIvaSpeseIncasso.SelectedIndexChanged

        ' With ModelloX checked, the VAT grid and its total are rebuilt before the general totals,
        ' so CalcolaTotali sees the new VAT figures.
        If ModelloX.Checked Then
            CompilaGrigliaIvaOFT()
            CalcolaTotaleOFT()
        End If

        CalcolaTotali()

    End Sub

    ''' <summary>
    ''' The fees count as complete only when description, amount and VAT code are all non-blank
    ''' after Trim. Complete fees take CodiceAnagrafica's background colour; any blank field turns
    ''' all three white. For example, "Spese", "2,00" and an empty VAT code leaves all three white.
    ''' </summary>
    Sub ColoraSpeseIncasso()

        Dim Colore As System.Drawing.Color

        If Trim(DescrizioneSpeseIncasso.Text) <> "" And
            Trim(ImportoSpeseIncasso.Text) <> "" And
            Trim(CodiceIvaSpeseIncasso.Text) <> "" Then

            Colore = CodiceAnagrafica.BackColor

            DescrizioneSpeseIncasso.BackColor = Colore
            ImportoSpeseIncasso.BackColor = Colore
            CodiceIvaSpeseIncasso.BackColor = Colore

        Else

            Colore = System.Drawing.Color.White
            DescrizioneSpeseIncasso.BackColor = Colore
            ImportoSpeseIncasso.BackColor = Colore
            CodiceIvaSpeseIncasso.BackColor = Colore

        End If

    End Sub

    ''' <summary>
    ''' Looks up the payment by the code in column 2 and copies its fee description, amount and VAT
    ''' code from columns 18, 19 and 20. With no match, the
    ''' current fee stays.
    ''' </summary>
    Sub CaricaSpeseIncassoLegateAlPagamento()

        Dim i As Integer
        ' Previsto is used twice: first as the code-match flag, then as the zero-amount flag.
        Dim Previsto As Boolean

        For i = 1 To 100

            If VPagamenti(i, 1) <> "" Then

                Previsto = UCase(VPagamenti(i, 2)) = UCase(ConvertiInStringa(CodicePagamento.Text))

                If Previsto Then
                    DescrizioneSpeseIncasso.Text = VPagamenti(i, 18)
                    'PATCH PER CARICARE LE SPESE INCASSO CON PIU' DI 2 CIFRE DECIMALI DALL'ARRAY DEI PAGAMENTI
                    ImportoSpeseIncasso.Text = FormatNumber(ConvertiInNumero(VPagamenti(i, 19)), g_DecimaliValuta)

                    ' An amount of zero is blanked, so a payment whose column 19 holds 0 shows the
                    ' placeholder instead of a formatted zero.
                    Previsto = ConvertiInNumero(ImportoSpeseIncasso.Text) = 0

                    If Previsto Then ImportoSpeseIncasso.Text = ""

                    CodiceIvaSpeseIncasso.Text = VPagamenti(i, 20)

                    CalcolaTotali()
                    Exit For

                End If

            Else

                Exit For

            End If

        Next

        ' Recolouring runs even when no payment matched, so the colour always reflects the current
        ' fee fields.
        ColoraSpeseIncasso()

    End Sub

    Private Sub LabelSelezionaPagamento_Click(sender As Object, e As System.EventArgs) Handles LabelSelezionaPagamento.Click
        LabelSelezionaPagamento.Visible = False
        Pagamento.Focus()
    End Sub

    Private Sub Pagamento_GotFocus(sender As Object, e As System.EventArgs) Handles Pagamento.GotFocus
        LabelSelezionaPagamento.Visible = False
    End Sub

    Private Sub Pagamento_LostFocus(sender As Object, e As System.EventArgs) Handles Pagamento.LostFocus
        If Pagamento.Text = "" Then
            LabelSelezionaPagamento.Visible = True
        Else
            LabelSelezionaPagamento.Visible = False
        End If
    End Sub

    Private Sub Pagamento_TextChanged(sender As Object, e As System.EventArgs) Handles Pagamento.TextChanged

        Modificato = True

        Dim Colore As System.Drawing.Color

        If Pagamento.Text = "" And Not Pagamento.Focused Then
            LabelSelezionaPagamento.Visible = True
        Else
            LabelSelezionaPagamento.Visible = False
        End If

        ' Unless NonAggiornarePagamento is set, any edit of the description drops the payment
        ' code. CaricaCodicePagamento can then set the code again from the description.
        If Not NonAggiornarePagamento Then CodicePagamento.Text = ""

        ' The background uses ColoreInfo's colour when EsistenzaCodicePagamento accepts the
        ' current code, and white otherwise.
        If EsistenzaCodicePagamento(CodicePagamento.Text) Then
            Pagamento.BackColor = ColoreInfo.BackColor
        Else
            Pagamento.BackColor = Color.White
        End If

        InserisciRimuoviTabBanche()

        ' With manual deadlines off, each change of payment rebuilds the deadlines by calling the
        ' button's click handler directly.
        If Not UtilizzaScadenzeManuali.Checked Then CreaScadenzeAutomaticamente_Click("", AcceptButton)

    End Sub

    ''' <summary>
    ''' Empties the company's own bank fields (CaricaDatiBancaDaCodice).
    ''' </summary>
    Public Sub PulisciCampiBanca()
        CodiceBanca.Text = ""
        Banca.Text = ""
        Agenzia.Text = ""
        Iban.Text = ""
        Bic.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the customer's bank fields (CaricaDatiBancaCliente).
    ''' </summary>
    Public Sub PulisciCampiBancaCliente()
        DescrizioneBancaCliente.Text = ""
        AgenziaBancaCliente.Text = ""
        IbanBancaCliente.Text = ""
        BicBancaCliente.Text = ""
        NoteBancaCliente.Text = ""
    End Sub

End Class
