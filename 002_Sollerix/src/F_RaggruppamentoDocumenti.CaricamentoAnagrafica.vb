' Manages the document-grouping form: on load it restores saved options and date range, fills the
' customer, document-type, agent and reason lists, then refreshes the two grids. Several lists
' come in pairs, such as a hidden key list beside a visible one, filled row by row in the same
' order so that one SelectedIndex identifies the same record in both. Customer details can be
' loaded by index, code, VAT number or tax code, and each load ends with AggiornaGriglia. All
' queries go through the shared ConnessioneDB connection and the global g_Comando text. The
' document codes and arrival date persist through LeggiVar/ScriviVar calls and global variables.
Imports System.Data.OleDb

Partial Public Class F_RaggruppamentoDocumenti
    Inherits System.Windows.Forms.Form

    Private Sub F_RaggruppamentoDocumenti_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Raggruppamento Documenti / Interventi"

        ' The window title gains the company name: the database file name without extension for
        ' Access, or the configured database name for a local SQL Server.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
            Case "SQLServer"
        End Select

        GrigliaDocumenti.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaDocumenti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaDocumenti.DefaultCellStyle.ForeColor = Color.Black

        ' Each option is stored as an integer under a key named after the form and the control,
        ' and goes through Converti10 to set the check box, so the options come back as the user
        ' last left them.
        OmettiRiferimenti.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_OmettiRiferimenti"))
        RiportaDestinazioneMerce.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_RiportaDestinazioneMerce"))
        SoloRigheConPrezzo.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_SoloRigheConPrezzo"))
        SoloTotaleDocumento.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_SoloTotaleDocumento"))
        ImpostaFatturato.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_ImpostaFatturato"))
        NonInserireRigaVuota.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_NonInserireRigaVuota"))
        RiportaDescrizioneIntervento.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_RiportaDescrizioneIntervento"))

        CaricaSoloPagamentiConfigurati.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_CaricaSoloPagamentiConfigurati"))
        ProponiMesePrecedente.Checked = Converti10(LeggiVarInteger("F_RaggruppamentoDocumenti_ProponiMesePrecedente"))

        ' The range string is built day/month/year, so it is read as intended only where DateValue
        ' parses day first. For example, in month 3, day 1 of month 3 minus one day gives the last
        ' day of month 2, and Dal becomes day 1 of month 2. In month 1 the subtraction crosses
        ' into month 12 of the previous year. When the option is off, only Dal is set, to the
        ' start of the current year.
        If ProponiMesePrecedente.Checked Then
            Al.Text = DateAdd(DateInterval.Day, -1, DateValue("01/" & Now.Month & "/" & Now.Year))
            Dal.Text = "01/" & DateValue(Al.Text).Month & "/" & DateValue(Al.Text).Year
        Else
            Dal.Text = "01/01/" & Year(Now.Date)
        End If

        ' The flag is raised only while Tipologia is set in code, so code that reads it can tell
        ' this assignment from a user's choice.
        NonEffettuareSelectedIndexChangedTipologia = True
        Tipologia.Text = "Documenti"
        NonEffettuareSelectedIndexChangedTipologia = False

        DataDocumentoArrivo.Text = Now.Date

        ' Order matters: CaricaDocumenti picks default start and arrival codes, and the saved
        ' codes below override those defaults only when something was saved. Setting Text to a
        ' listed code selects it, so its SelectedIndexChanged handler runs.
        ProponiNumeroDocumentoArrivo()
        CaricaParametriDocumento()
        CaricaComboRagioneSociale()
        CaricaDocumenti()

        If LeggiVarString("F_RaggruppamentoDocumenti_CodiceDocumentoPartenza") <> "" Then CodiceDocumentoPartenza.Text = LeggiVarString("F_RaggruppamentoDocumenti_CodiceDocumentoPartenza")
        If LeggiVarString("F_RaggruppamentoDocumenti_CodiceDocumentoArrivo") <> "" Then CodiceDocumentoArrivo.Text = LeggiVarString("F_RaggruppamentoDocumenti_CodiceDocumentoArrivo")

        CaricaPagamenti()
        CaricaComboCommesse()

        ' The agent lists are loaded and usable only when agents exist; otherwise the agent box
        ' stays disabled.
        If g_EsistenzaAgenti Then
            CaricaAgenti()
            GroupBoxAgente.Enabled = True
        Else
            GroupBoxAgente.Enabled = False
        End If

        CaricaCausale()

        ' The grids are refreshed last, once every filter list and field has been filled.
        AggiornaGriglia()
        AggiornaGrigliaDocumentiDaRaggruppare()

    End Sub

    '***********************************************************************************************************************
    '
    '       LE BOX IN ALTO
    '
    '***********************************************************************************************************************
    Sub CaricaAgenti()

        On Error Resume Next

        Dim AppoggioPerLaQuery As New OleDbCommand
        Dim MiaCollezioneDiRecord As OleDbDataReader
        Dim Appoggio As String

        ' The current text is saved, the list is cleared, then the text is put back, so reloading
        ' keeps what the user had typed or chosen.
        Appoggio = Agente.Text
        Agente.Text = ""
        Agente.Items.Clear()
        Agente.Text = Appoggio

        Appoggio = CodiceAgente.Text
        CodiceAgente.Text = ""
        CodiceAgente.Items.Clear()
        CodiceAgente.Text = Appoggio

        ' A blank first entry is added to both lists together, keeping them aligned and giving an
        ' empty choice at index 0.
        CodiceAgente.Items.Add("")
        Agente.Items.Add("")

        g_Comando = "Select Codice, Agente FROM TabellaAgenti WHERE Attivo = 1 ORDER BY Agente "

        AppoggioPerLaQuery.CommandText = g_Comando
        AppoggioPerLaQuery.Connection = ConnessioneDB

        MiaCollezioneDiRecord = AppoggioPerLaQuery.ExecuteReader

        If MiaCollezioneDiRecord IsNot Nothing AndAlso MiaCollezioneDiRecord.HasRows Then
            Do While MiaCollezioneDiRecord.Read()
                ' Codes and names are added in the same order, so position N in CodiceAgente is
                ' the code of the agent at position N in Agente.
                CodiceAgente.Items.Add(MiaCollezioneDiRecord("Codice"))
                Agente.Items.Add(MiaCollezioneDiRecord("Agente"))
            Loop
        End If
        MiaCollezioneDiRecord.Close()

        On Error GoTo 0

    End Sub

    '***********************************************************************************************************************
    '
    '       LE BOX IN ALTO
    '
    '***********************************************************************************************************************
    Sub CaricaCausale()

        On Error Resume Next

        Dim AppoggioPerLaQuery As New OleDbCommand
        Dim MiaCollezioneDiRecord As OleDbDataReader

        Causale.Text = ""
        Causale.Items.Clear()

        Causale.Items.Add("")

        ' Grouping by Causale with First returns each distinct reason once, sorted. In cloud mode
        ' the text is rewritten by TraduciQueryPerSQL before it runs.
        g_Comando = " select First(Causale) as PrimoCausale from TabellaDocumenti where Indice > 0 " &
                    "group by Causale ORDER by Causale "

        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        AppoggioPerLaQuery.CommandText = g_Comando
        AppoggioPerLaQuery.Connection = ConnessioneDB

        MiaCollezioneDiRecord = AppoggioPerLaQuery.ExecuteReader

        If MiaCollezioneDiRecord IsNot Nothing AndAlso MiaCollezioneDiRecord.HasRows Then
            Do While MiaCollezioneDiRecord.Read()
                ' Null and empty reasons are skipped, so the list keeps a single blank entry, the
                ' one added at the top.
                If Not IsDBNull(MiaCollezioneDiRecord("PrimoCausale")) Then
                    If MiaCollezioneDiRecord("PrimoCausale") <> "" Then
                        Causale.Items.Add(MiaCollezioneDiRecord("PrimoCausale"))
                    End If
                End If
            Loop
        End If
        MiaCollezioneDiRecord.Close()

        On Error GoTo 0

    End Sub

    Private Sub Chiudi_Click(sender As System.Object, e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    '***********************************************************************************************************************
    '
    '       I CAMPI ANAGRAFICI
    '
    '***********************************************************************************************************************
    Private Sub CodiceAnagrafica_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            ' A lookup by code runs only while no customer is selected (index 0 or empty), so
            ' pressing Enter after picking a name does not reload the record. Focus then moves on
            ' either way.
            If Val(IndiceAnagrafica.Text) = 0 Then CaricaDatiAnagrafica("Codice")
            RagioneSociale.Focus()
        End If

        ' Enter is marked as handled so the control does not process it any further. Each field's
        ' Enter handler passes focus to the next field in the chain: code, name, address, postal
        ' code, town, province, VAT number, tax code, country.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub RagioneSociale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Indirizzo.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub RagioneSociale_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp

        'se premo un tasto non deve fare nulla


    End Sub

    Private Sub RagioneSociale_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged

        On Error Resume Next

        ' IndiceAnagrafica is filled in step with RagioneSociale, so the same position gives the
        ' record key. When SelectedIndex is -1 the lookup raises an error, Resume Next skips it,
        ' and CaricaDatiAnagrafica still runs with whatever index is already there.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items.Item(RagioneSociale.SelectedIndex)

        CaricaDatiAnagrafica("Indice")

        On Error GoTo 0

    End Sub

    Private Sub Indirizzo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Indirizzo.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Cap.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub Comune_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Comune.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Provincia.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub Provincia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Provincia.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            PartitaIva.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub PartitaIva_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PartitaIva.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            CodiceFiscale.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub Cap_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Cap.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Comune.Focus()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub CodiceFiscale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceFiscale.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Stato.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    '***********************************************************************************************************************
    '
    '       CARICA DATI ANAGRAFICA
    '
    '***********************************************************************************************************************
    Sub PulisciCampiAnagrafica()

        ' Clears every customer field, including the index. The index's TextChanged handler then
        ' disables the button that opens the customer card.
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        Indirizzo.Text = ""
        Cap.Text = ""
        Comune.Text = ""
        Provincia.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
        Stato.Text = ""
        CodiceUfficio.Text = ""
        PEC.Text = ""

    End Sub

    '***********************************************************************************************************************
    '
    '       CARICA COMBO ANAGRAFICA
    '
    '***********************************************************************************************************************
    Sub CaricaComboRagioneSociale()
        Dim AppoggioPerLaQuery As New OleDbCommand
        Dim MiaCollezioneDiRecord As OleDbDataReader
        Dim Appoggio As String

        Appoggio = RagioneSociale.Text
        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()
        RagioneSociale.Text = Appoggio

        Appoggio = IndiceAnagrafica.Text
        IndiceAnagrafica.Text = ""
        IndiceAnagrafica.Items.Clear()
        IndiceAnagrafica.Text = Appoggio

        Me.Cursor = Cursors.WaitCursor

        ' Only records with Indice above 0 are listed. The loop below adds each index and name in
        ' the same order, which the name list's SelectedIndexChanged handler relies on.
        g_Comando = " select Indice, RagioneSociale from tabellaanagrafiche where Indice > 0 ORDER by RagioneSociale "

        AppoggioPerLaQuery.CommandText = g_Comando
        AppoggioPerLaQuery.Connection = ConnessioneDB
        MiaCollezioneDiRecord = AppoggioPerLaQuery.ExecuteReader

        If MiaCollezioneDiRecord.HasRows Then
            Do While MiaCollezioneDiRecord.Read()
                IndiceAnagrafica.Items.Add(MiaCollezioneDiRecord("Indice"))
                RagioneSociale.Items.Add(MiaCollezioneDiRecord("RagioneSociale"))
            Loop
        End If
        MiaCollezioneDiRecord.Close()

        Me.Cursor = Cursors.Default

    End Sub

    '***********************************************************************************************************************
    '
    '       CARICA COMBO ANAGRAFICA
    '
    '***********************************************************************************************************************
    Sub CaricaDatiAnagrafica(CaricaDa As String)

        Dim AppoggioPerLaQuery As New OleDbCommand
        Dim MiaCollezioneDiRecord As OleDbDataReader

        ' In "Indice" mode the number is put straight into the SQL through Val, so empty text
        ' gives 0 and text such as "12x" gives 12. The other modes use OleDb "?" placeholders,
        ' which are filled in the order the parameters are added; the names given to them do not
        ' matter.
        If CaricaDa = "Indice" Then g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "

        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = ? "
            AppoggioPerLaQuery.Parameters.AddWithValue("@Codice", CodiceAnagrafica.Text)
        End If
        If CaricaDa = "PartitaIva" Then
            ' The VAT number matches whether it is stored bare or with an "IT" prefix. For
            ' example, typing 12345 finds a record stored as 12345 or as IT12345.
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ? "
            AppoggioPerLaQuery.Parameters.AddWithValue("@PartitaIva", PartitaIva.Text)
            AppoggioPerLaQuery.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If
        If CaricaDa = "CodiceFiscale" Then
            g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = ? "
            AppoggioPerLaQuery.Parameters.AddWithValue("@CodiceFiscale", CodiceFiscale.Text)
        End If

        AppoggioPerLaQuery.CommandText = g_Comando
        AppoggioPerLaQuery.Connection = ConnessioneDB
        MiaCollezioneDiRecord = AppoggioPerLaQuery.ExecuteReader

        If MiaCollezioneDiRecord.HasRows Then

            ' Only the first matching row is used. When nothing matches, the fields keep their
            ' current values, and the grid is still refreshed below.
            MiaCollezioneDiRecord.Read()

            ' In "Indice" mode the index is already known. The other modes write the found index
            ' back, which also enables the customer-card button.
            If CaricaDa = "Codice" Then IndiceAnagrafica.Text = MiaCollezioneDiRecord("Indice")
            If CaricaDa = "PartitaIva" Then IndiceAnagrafica.Text = MiaCollezioneDiRecord("Indice")
            If CaricaDa = "CodiceFiscale" Then IndiceAnagrafica.Text = MiaCollezioneDiRecord("Indice")

            ' Concatenating with "" and calling ToString both turn a null field into empty text.
            ' The fields read directly below need the explicit IsDBNull checks instead.
            CodiceAnagrafica.Text = MiaCollezioneDiRecord("Codice") & ""
            RagioneSociale.Text = MiaCollezioneDiRecord("RagioneSociale") & ""
            Indirizzo.Text = MiaCollezioneDiRecord("Indirizzo") & ""
            Cap.Text = MiaCollezioneDiRecord("Cap") & ""
            Comune.Text = MiaCollezioneDiRecord("Comune") & ""
            Provincia.Text = MiaCollezioneDiRecord("Provincia") & ""
            PartitaIva.Text = MiaCollezioneDiRecord("PartitaIva").ToString()
            CodiceFiscale.Text = MiaCollezioneDiRecord("CodiceFiscale").ToString()
            Stato.Text = MiaCollezioneDiRecord("Stato") & ""

            If Not IsDBNull(MiaCollezioneDiRecord("CodiceUfficio")) Then
                CodiceUfficio.Text = MiaCollezioneDiRecord("CodiceUfficio")
            Else
                CodiceUfficio.Text = ""
            End If

            If Not IsDBNull(MiaCollezioneDiRecord("PEC")) Then
                PEC.Text = MiaCollezioneDiRecord("PEC")
            Else
                PEC.Text = ""
            End If

            ' The payment code and description are copied together only when the description has
            ' text; a null or empty description clears both.
            If Not IsDBNull(MiaCollezioneDiRecord("Pagamento")) Then
                If MiaCollezioneDiRecord("Pagamento") <> "" Then
                    CodicePagamento.Text = MiaCollezioneDiRecord("CodicePagamento")
                    Pagamento.Text = MiaCollezioneDiRecord("Pagamento")
                Else
                    CodicePagamento.Text = ""
                    Pagamento.Text = ""
                End If
            Else
                CodicePagamento.Text = ""
                Pagamento.Text = ""
            End If

        End If

        MiaCollezioneDiRecord.Close()

        ' The grid is refreshed after every load attempt, found or not, so it reflects the current
        ' customer fields.
        AggiornaGriglia()

    End Sub

    Private Sub IndiceAnagrafica_TextChanged(sender As System.Object, e As System.EventArgs) Handles IndiceAnagrafica.TextChanged

        ' The customer-card button is enabled only for a non-zero index, which is the same test
        ' its Click handler repeats.
        If Val(IndiceAnagrafica.Text) <> 0 Then
            ApriSchedaAnagrafica.Enabled = True
        Else
            ApriSchedaAnagrafica.Enabled = False
        End If

    End Sub

    Private Sub ApriSchedaAnagrafica_Click(sender As System.Object, e As System.EventArgs) Handles ApriSchedaAnagrafica.Click

        If Val(IndiceAnagrafica.Text) = 0 Then Exit Sub

        ' The chosen customer is passed to the card through the shared g_IndiceAnagrafica. The
        ' card's default instance is closed first, so Show builds it again for this index.
        g_IndiceAnagrafica = CLng(Val(IndiceAnagrafica.Text))

        F_SchedaAnagrafica.Close()
        F_SchedaAnagrafica.Show()

    End Sub

    '***********************************************************************************************************************
    '
    '       CARICA COMBO DOCUMENTI
    '
    '***********************************************************************************************************************
    Sub CaricaDocumenti()

        On Error Resume Next

        Dim AppoggioPerLaQuery As New OleDbCommand
        Dim MiaCollezioneDiRecord As OleDbDataReader
        Dim Appoggio As String

        ' All four document lists are cleared and reloaded, with their text kept. The code lists
        ' and the "Documento  (Codice)" display lists are filled in the same order, so their
        ' indexes match.
        Appoggio = CodiceDocumentoPartenza.Text
        CodiceDocumentoPartenza.Text = ""
        CodiceDocumentoPartenza.Items.Clear()
        CodiceDocumentoPartenza.Text = Appoggio

        Appoggio = CodiceDocumentoArrivo.Text
        CodiceDocumentoArrivo.Text = ""
        CodiceDocumentoArrivo.Items.Clear()
        CodiceDocumentoArrivo.Text = Appoggio

        Appoggio = Doc.Text
        Doc.Text = ""
        Doc.Items.Clear()
        Doc.Text = Appoggio

        Appoggio = DocArrivo.Text
        DocArrivo.Text = ""
        DocArrivo.Items.Clear()
        DocArrivo.Text = Appoggio

        g_Comando = "Select * FROM TabellaTipiDiDocumenti WHERE attivo = 1 order by Ordinamento "
        ' Only active types joined to their parameter row are read. Types with DocumentoDaTerzi =
        ' 0 come first, ordered by Ordinamento; the others follow, ordered by OrdinamentoIngresso.
        g_Comando = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice " &
                    "where Attivo = 1 ORDER BY DocumentoDaTerzi, IIF(DocumentoDaTerzi = 0, Ordinamento, OrdinamentoIngresso) "

        AppoggioPerLaQuery.CommandText = g_Comando
        AppoggioPerLaQuery.Connection = ConnessioneDB

        MiaCollezioneDiRecord = AppoggioPerLaQuery.ExecuteReader
        If MiaCollezioneDiRecord Is Nothing Then Exit Sub

        If MiaCollezioneDiRecord.HasRows Then
            Do While MiaCollezioneDiRecord.Read()

                ' Rows of type "Fattura Conto Terzi" are left out of all four lists.
                If MiaCollezioneDiRecord("Tipologia") <> "Fattura Conto Terzi" Then

                    CodiceDocumentoPartenza.Items.Add(MiaCollezioneDiRecord("Codice"))
                    CodiceDocumentoArrivo.Items.Add(MiaCollezioneDiRecord("Codice"))
                    Doc.Items.Add(MiaCollezioneDiRecord("Documento") & "  (" & MiaCollezioneDiRecord("Codice") & ")")
                    DocArrivo.Items.Add(MiaCollezioneDiRecord("Documento") & "  (" & MiaCollezioneDiRecord("Codice") & ")")

                    ' The first default type fills the start code only while it is still empty, so
                    ' kept text wins. Setting Text selects the matching item, and its
                    ' SelectedIndex is copied to the display list.
                    If MiaCollezioneDiRecord("Predefinito") = 1 And MiaCollezioneDiRecord("Attivo") = 1 And CodiceDocumentoPartenza.Text = "" Then
                        CodiceDocumentoPartenza.Text = MiaCollezioneDiRecord("Codice")
                        Doc.SelectedIndex = CodiceDocumentoPartenza.SelectedIndex
                    End If

                    If MiaCollezioneDiRecord("Predefinito") = 1 And MiaCollezioneDiRecord("Attivo") = 1 And CodiceDocumentoArrivo.Text = "" Then
                        CodiceDocumentoArrivo.Text = MiaCollezioneDiRecord("Codice")
                        DocArrivo.SelectedIndex = CodiceDocumentoArrivo.SelectedIndex
                    End If

                End If

            Loop
        End If

        MiaCollezioneDiRecord.Close()

        On Error GoTo 0

    End Sub

    Sub CaricaTipoDocumento()

        Dim AppoggioPerLaQuery As New OleDbCommand
        Dim MiaCollezioneDiRecord As OleDbDataReader

        g_Comando = "Select Documento FROM TabellaTipiDiDocumenti where Codice = ? "
        ' The single "?" placeholder takes the start code. If no type has that code,
        ' TipoDocumentoPartenza keeps its previous text.
        AppoggioPerLaQuery.Parameters.AddWithValue("@Codice", CodiceDocumentoPartenza.Text)

        AppoggioPerLaQuery.CommandText = g_Comando
        AppoggioPerLaQuery.Connection = ConnessioneDB

        MiaCollezioneDiRecord = AppoggioPerLaQuery.ExecuteReader

        If MiaCollezioneDiRecord.HasRows Then
            MiaCollezioneDiRecord.Read()
            TipoDocumentoPartenza.Text = MiaCollezioneDiRecord("Documento")
        End If
        MiaCollezioneDiRecord.Close()

    End Sub

    Private Sub CodiceDocumentoPartenza_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceDocumentoPartenza.LostFocus
        ' The start code is saved on leaving the field and restored the next time the form loads.
        ScriviVarString("F_RaggruppamentoDocumenti_CodiceDocumentoPartenza", CodiceDocumentoPartenza.Text)
    End Sub

    Private Sub CodiceDocumentoPartenza_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CodiceDocumentoPartenza.SelectedIndexChanged
        ' The display list follows the code list by index; the type name and the grid are then
        ' refreshed for the new start document.
        Doc.SelectedIndex = CodiceDocumentoPartenza.SelectedIndex
        CaricaTipoDocumento()
        AggiornaGriglia()
    End Sub

    Private Sub DataDocumentoArrivo_DoubleClick(sender As Object, e As EventArgs) Handles DataDocumentoArrivo.DoubleClick
        On Error Resume Next
        ' The current date is handed to the calendar through g_DataSelezionata. An empty value
        ' after the dialog means nothing was picked, so the field stays as it was.
        g_DataSelezionata = DataDocumentoArrivo.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataDocumentoArrivo.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    Private Sub DataDocumentoArrivo_LostFocus(sender As Object, e As EventArgs) Handles DataDocumentoArrivo.LostFocus
        ' Typed text is converted by ConvertiInData. Anything that IsDateCris then rejects is
        ' replaced with today's date, so the field always holds a date after leaving it.
        DataDocumentoArrivo.Text = ConvertiInData(DataDocumentoArrivo.Text)
        If Not IsDateCris(DataDocumentoArrivo.Text) Then DataDocumentoArrivo.Text = Now.Date
    End Sub

End Class
