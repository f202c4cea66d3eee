' Lets the user pick either a customer or a price list for the F_Banco form, depending on whether
' g_ChiChiamaConfigurazioniBanco is "SelezioneListino". On load, CaricaClienti fills six parallel
' combo boxes from TabellaAnagrafiche, with a generic customer at index 0, and
' Cliente_SelectedIndexChanged keeps them aligned by index. In price-list mode, a radio button is
' preselected from the stored "F_Banco_Listino" value or the customer's own list. Conferma either
' writes the checked list back to that stored value or copies the customer fields into F_Banco,
' then closes the form.
Imports System.Data.Oledb

Public Class F_Banco_Configurazioni

    Private Sub F_Banco_Configurazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then
            Icon = g_IconaForm
        End If
        ' This call must come before the assignments below, because CaricaClienti blanks the Text
        ' of all six combos.
        Call CaricaClienti()
        ' These texts match the index 0 items that CaricaClienti adds, so the form opens on the
        ' generic customer.
        Cliente.Text = "CLIENTE GENERICO"
        CodiceCliente.Text = "CLIGEN"
        IndiceCliente.Text = g_IndiceClienteGenerico
        ListinoAnagrafica.Text = ""
        Sconto1Anagrafica.Text = ""
        Sconto2Anagrafica.Text = ""
        If g_ChiChiamaConfigurazioniBanco = "SelezioneListino" Then
            Text = "Selezione Listino"
            ' CodiceCliente is "CLIGEN" here and ListinoAnagrafica is blank, so loading falls
            ' through to the stored list, or to Vendita 1 when nothing is stored.
            Call CaricaSalvaListinoInUso("Carica")
            GroupBoxCliente.Visible = False
            GroupBoxListini.Visible = True
            ' The customer box is hidden, so the list box takes its place on the form.
            GroupBoxListini.Location = GroupBoxCliente.Location
        Else
            Text = "Selezione Cliente"
            GroupBoxCliente.Visible = True
            GroupBoxListini.Visible = False
        End If
        ' Keeps the buttons drawn above whichever group box now covers that area.
        Conferma.BringToFront()
        Chiudi.BringToFront()
    End Sub
    ''' <summary>
    ''' The six combos are parallel lists: the same index in each refers to the same record.
    ''' Selecting a name therefore selects its index, code, discounts and list. This relies on every
    ''' combo having the same item count.
    ''' </summary>
    Private Sub Cliente_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cliente.SelectedIndexChanged
        CodiceCliente.SelectedIndex = Cliente.SelectedIndex
        IndiceCliente.SelectedIndex = Cliente.SelectedIndex
        Sconto1Anagrafica.SelectedIndex = Cliente.SelectedIndex
        Sconto2Anagrafica.SelectedIndex = Cliente.SelectedIndex
        ListinoAnagrafica.SelectedIndex = Cliente.SelectedIndex
    End Sub
    ''' <summary>
    ''' Rebuilds the six parallel combos. Each database row adds exactly one item to every combo,
    ''' with blanks standing in for missing values, so the indexes stay aligned.
    ''' </summary>
    Sub CaricaClienti()
        ' Errors are not raised to the caller. A failure is shown to the user and the lists keep
        ' whatever was added before it.
        On Error GoTo ErroreCaricaClienti
        Dim CmdDb As New OleDbCommand
        Cliente.Text = ""
        Cliente.Items.Clear()
        CodiceCliente.Text = ""
        CodiceCliente.Items.Clear()
        IndiceCliente.Text = ""
        IndiceCliente.Items.Clear()
        ListinoAnagrafica.Text = ""
        ListinoAnagrafica.Items.Clear()
        Sconto1Anagrafica.Text = ""
        Sconto1Anagrafica.Items.Clear()
        Sconto2Anagrafica.Text = ""
        Sconto2Anagrafica.Items.Clear()
        ' Index 0 is the generic customer, with a blank list and blank discounts.
        Cliente.Items.Add("CLIENTE GENERICO")
        CodiceCliente.Items.Add("CLIGEN")
        IndiceCliente.Items.Add(g_IndiceClienteGenerico)
        ListinoAnagrafica.Items.Add("")
        Sconto1Anagrafica.Items.Add("")
        Sconto2Anagrafica.Items.Add("")

        ' Rows with Indice of 0 or less are left out, and ordering by name keeps the Cliente list
        ' alphabetical.
        g_Comando = "Select Indice, Codice, RagioneSociale, Listino, Sconto1, Sconto2 FROM TabellaAnagrafiche WHERE Indice > 0 order by RagioneSociale "
        CmdDb.CommandText = g_Comando
        ' Uses the shared connection ConnessioneDB, which must already be open for ExecuteReader
        ' to succeed.
        CmdDb.Connection = ConnessioneDB
        Dim RsTemp As OleDbDataReader = CmdDb.ExecuteReader
        If RsTemp.HasRows Then
            Do While RsTemp.Read
                IndiceCliente.Items.Add(RsTemp("Indice"))
                CodiceCliente.Items.Add(RsTemp("Codice"))
                Cliente.Items.Add(RsTemp("RagioneSociale"))
                ' A null list still adds a blank item so that the parallel indexes stay in step.
                If IsDBNull(RsTemp("Listino")) = False Then
                    ListinoAnagrafica.Items.Add(RsTemp("Listino"))
                Else
                    ListinoAnagrafica.Items.Add("")
                End If

                If IsDBNull(RsTemp("Sconto1")) = False Then
                    ' A zero discount is shown blank, the same as null. For example, Sconto1 = 0
                    ' gives "", while Sconto1 = 5 gives 5.
                    If RsTemp("Sconto1") = 0 Then
                        Sconto1Anagrafica.Items.Add("")
                    Else
                        Sconto1Anagrafica.Items.Add(RsTemp("Sconto1"))
                    End If

                Else
                    Sconto1Anagrafica.Items.Add("")
                End If

                If IsDBNull(RsTemp("Sconto2")) = False Then
                    If RsTemp("Sconto2") = 0 Then
                        Sconto2Anagrafica.Items.Add("")
                    Else
                        Sconto2Anagrafica.Items.Add(RsTemp("Sconto2"))
                    End If

                Else
                    Sconto2Anagrafica.Items.Add("")
                End If


            Loop

        End If
        RsTemp.Close()
        ' Error handling is switched off before the normal exit, so the handler below runs only on
        ' failure.
        On Error GoTo 0
        Exit Sub
ErroreCaricaClienti:
        MsgBox(Err.Description)
        ' RsTemp is still Nothing if the failure happened before ExecuteReader returned.
        If RsTemp IsNot Nothing Then RsTemp.Close()
    End Sub
    ''' <summary>
    ''' "Carica" selects a radio button, and any other value saves the checked one. With no customer
    ''' code, only the stored value is used. Otherwise the customer's list wins, falling back to the
    ''' stored value, then to Vendita 1. A text matching none of the six names leaves every button
    ''' as it was.
    ''' </summary>
    Sub CaricaSalvaListinoInUso(ByVal CosaFare As String)
        If CosaFare = "Carica" Then
            Dim ListinoScritto As String = ListinoAnagrafica.Text
            Dim ListinoInUso As String = LeggiVarString("F_Banco_Listino")
            If CodiceCliente.Text = "" Then
                If ListinoInUso = "Acquisto" Then
                    ListinoAcquisto.Checked = True
                End If
                If ListinoInUso = "Vendita 1" Then
                    ListinoVendita1.Checked = True
                End If
                If ListinoInUso = "Vendita 2" Then
                    ListinoVendita2.Checked = True
                End If
                If ListinoInUso = "Vendita 3" Then
                    ListinoVendita3.Checked = True
                End If
                If ListinoInUso = "Vendita 4" Then
                    ListinoVendita4.Checked = True
                End If
                If ListinoInUso = "Vendita 5" Then
                    ListinoVendita5.Checked = True
                End If
                ' An empty stored value defaults to Vendita 1.
                If ListinoInUso = "" Then
                    ListinoVendita1.Checked = True
                End If
            Else
                If ListinoScritto = "Acquisto" Then
                    ListinoAcquisto.Checked = True
                End If
                If ListinoScritto = "Vendita 1" Then
                    ListinoVendita1.Checked = True
                End If
                If ListinoScritto = "Vendita 2" Then
                    ListinoVendita2.Checked = True
                End If
                If ListinoScritto = "Vendita 3" Then
                    ListinoVendita3.Checked = True
                End If
                If ListinoScritto = "Vendita 4" Then
                    ListinoVendita4.Checked = True
                End If
                If ListinoScritto = "Vendita 5" Then
                    ListinoVendita5.Checked = True
                End If
                ' Only a blank customer list falls back to the stored value. A non-blank but
                ' unrecognised one selects nothing.
                If ListinoScritto = "" Then
                    If ListinoInUso = "" Then
                        ListinoVendita1.Checked = True
                    Else
                        If ListinoInUso = "Acquisto" Then
                            ListinoAcquisto.Checked = True
                        End If
                        If ListinoInUso = "Vendita 1" Then
                            ListinoVendita1.Checked = True
                        End If
                        If ListinoInUso = "Vendita 2" Then
                            ListinoVendita2.Checked = True
                        End If
                        If ListinoInUso = "Vendita 3" Then
                            ListinoVendita3.Checked = True
                        End If
                        If ListinoInUso = "Vendita 4" Then
                            ListinoVendita4.Checked = True
                        End If
                        If ListinoInUso = "Vendita 5" Then
                            ListinoVendita5.Checked = True
                        End If
                    End If
                End If
            End If
        Else
            ' Each checked button writes its name. If more than one were checked, the last write
            ' would be the one kept.
            If ListinoAcquisto.Checked Then ScriviVarString("F_Banco_Listino", "Acquisto")
            If ListinoVendita1.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 1")
            If ListinoVendita2.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 2")
            If ListinoVendita3.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 3")
            If ListinoVendita4.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 4")
            If ListinoVendita5.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 5")
        End If
    End Sub
    ''' <summary>
    ''' Closes without writing anything back or setting the refresh flag.
    ''' </summary>
    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub
    Private Sub Conferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Conferma.Click
        ' The flag is set in both modes, before the form closes.
        g_AggiornaPulsantiBancoInActivate = True
        If g_ChiChiamaConfigurazioniBanco = "SelezioneListino" Then
            ' These are the same writes as the save branch of CaricaSalvaListinoInUso.
            If ListinoAcquisto.Checked Then ScriviVarString("F_Banco_Listino", "Acquisto")
            If ListinoVendita1.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 1")
            If ListinoVendita2.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 2")
            If ListinoVendita3.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 3")
            If ListinoVendita4.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 4")
            If ListinoVendita5.Checked Then ScriviVarString("F_Banco_Listino", "Vendita 5")
        Else
            ' Copies whatever text the combos currently show into F_Banco's controls of the same
            ' names. A customer typed rather than picked is copied as typed.
            F_Banco.IndiceCliente.Text = IndiceCliente.Text
            F_Banco.CodiceCliente.Text = CodiceCliente.Text
            F_Banco.Cliente.Text = Cliente.Text
            F_Banco.Sconto1Anagrafica.Text = Sconto1Anagrafica.Text
            F_Banco.Sconto2Anagrafica.Text = Sconto2Anagrafica.Text
            F_Banco.ListinoAnagrafica.Text = ListinoAnagrafica.Text
        End If
        Me.Close()
    End Sub


End Class
