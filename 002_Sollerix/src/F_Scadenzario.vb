' Builds the filtered view of the due-date schedule: the form's filter controls are turned into
' SQL conditions, and lookup combos are filled from the open OleDb connection.
' CompilaQuerySelezioneGenerale turns the checked options and typed values into a string of extra
' conditions kept in QuerySelezioneGenerale. The Caricaxxx routines refill the customer, bank,
' payment and agent combos, and most of them send their SQL through the shared g_Comando. Load
' sets the default filters, fills the combos and then calls AggiornaGriglia. Activated reopens the
' connection and reloads the grid only when the global refresh flags ask for it.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Runtime.InteropServices
Imports System
Imports System.Math
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.IO.File
Imports System.Net.Mail
Imports Ionic.Zip
Imports Newtonsoft.Json
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Partial Public Class F_Scadenzario
    Inherits System.Windows.Forms.Form


#Region "Dichiarazioni"
#Region "funzioni generali form"

    ''' <summary>
    ''' Every fragment begins with " and ", so the result must be appended after a WHERE clause that
    ''' already has a condition. It is empty when no filter is set. Some fragments refer to
    ''' TabellaAnagrafiche and TabellaPagamenti columns, so the query that uses it must join those
    ''' tables.
    ''' </summary>
    Public Sub CompilaQuerySelezioneGenerale()

        QuerySelezioneGenerale = ""
        If Aperte.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.aperta = 1 "
        End If
        If Insolute.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.Insoluta = 1 "
        End If
        If Saldate.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.Saldata = 1 "
        End If

        If Visibili.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.Visibile = 1 "
        End If
        If Nascoste.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.Nascosta = 1 "
        End If

        ' The three date cases cover a closed range, a lower bound only and an upper bound only.
        ' When neither box passes IsDateCris, no date condition is added. Both bounds are
        ' inclusive, and the text goes into datevalue exactly as typed.
        If IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.data >= datevalue( '" & Dal.Text & "')  and TabellaScadenze.data <= datevalue( '" & Al.Text & "') "
        End If

        If IsDateCris(Dal.Text) And Not IsDateCris(Al.Text) Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.data >= datevalue( '" & Dal.Text & "') "
        End If

        If Not IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.data <= datevalue( '" & Al.Text & "') "
        End If

        ' Val takes the leading number of the text, so "12abc" gives 12 and text with no leading
        ' digits gives 0.
        If IndiceAnagrafica.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " "
        End If

        If CodiceBanca.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.CodiceBanca = '" & ConvertiInStringa(CodiceBanca.Text) & "' "
        End If

        ' A payment code, when present, takes precedence, and the payment description is used only
        ' when the code box is empty.
        If CodicePagamento.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.CodicePagamento = '" & ConvertiInStringa(CodicePagamento.Text) & "' "
        Else

            If Pagamento.Text <> "" Then
                QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.Pagamento = '" & ConvertiInStringa(Pagamento.Text) & "' "
            End If
        End If


        ' SoloAvere and SoloDare filter on the column being non-null, not on its amount, so a
        ' stored zero still matches.
        If SoloAvere.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and not isnull(TabellaScadenze.Avere)"
        End If

        If SoloDare.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and not isnull(TabellaScadenze.Dare)"
        End If

        If CodiceAgente.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaScadenze.CodiceAgente = '" & ConvertiInStringa(CodiceAgente.Text) & "'"
        End If

        If SoloClienti.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Cliente = 1 "
        End If

        If SoloFornitori.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Fornitore = 1 "
        End If

        ' A row counts as RiBa or bank transfer either through its payment type or through the
        ' manual flag on the schedule row itself.
        If PagamentoRiba.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and (TabellaPagamenti.TipoRiba = 1 " & _
            "or TabellaScadenze.RiBaPagamentoManuale = 1) "
        End If

        If PagamentoBonifico.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and (TabellaPagamenti.TipoBonificoBancario = 1 " & _
            "or TabellaScadenze.BonificoPagamentoManuale = 1) "
        End If

        ' "Other" payments are rows with no payment code where neither manual flag equals 1 (null
        ' counts as not set), or rows with a code whose payment type is neither RiBa nor bank
        ' transfer.
        If PagamentoAltro.Checked = True Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and ((TabellaScadenze.CodicePagamento = '' and (TabellaScadenze.RiBaPagamentoManuale <> 1 or isnull(TabellaScadenze.RiBaPagamentoManuale)) and (TabellaScadenze.BonificoPagamentoManuale <> 1 or isnull(TabellaScadenze.BonificoPagamentoManuale))) or (TabellaScadenze.CodicePagamento <> '' and TabellaPagamenti.TipoBonificoBancario <> 1 and  TabellaPagamenti.TipoRiba <> 1)) "
        End If

        ' The nine customer fields are trimmed and have single quotes doubled before quoting, so
        ' "l'uno" becomes 'l''uno' in the SQL.
        If Campo1Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo1 = '" & Microsoft.VisualBasic.Replace(Trim(Campo1Anagrafiche.Text), "'", "''") & "' "
        End If
        If Campo2Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo2 = '" & Microsoft.VisualBasic.Replace(Trim(Campo2Anagrafiche.Text), "'", "''") & "' "
        End If
        If Campo3Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo3 = '" & Microsoft.VisualBasic.Replace(Trim(Campo3Anagrafiche.Text), "'", "''") & "' "
        End If

        If Campo4Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo4 = '" & Microsoft.VisualBasic.Replace(Trim(Campo4Anagrafiche.Text), "'", "''") & "' "
        End If

        If Campo5Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo5 = '" & Microsoft.VisualBasic.Replace(Trim(Campo5Anagrafiche.Text), "'", "''") & "' "
        End If

        If Campo6Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo6 = '" & Microsoft.VisualBasic.Replace(Trim(Campo6Anagrafiche.Text), "'", "''") & "' "
        End If

        If Campo7Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo7 = '" & Microsoft.VisualBasic.Replace(Trim(Campo7Anagrafiche.Text), "'", "''") & "' "
        End If

        If Campo8Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo8 = '" & Microsoft.VisualBasic.Replace(Trim(Campo8Anagrafiche.Text), "'", "''") & "' "
        End If

        If Campo9Anagrafiche.Text <> "" Then
            QuerySelezioneGenerale = QuerySelezioneGenerale & " and TabellaAnagrafiche.Campo9 = '" & Microsoft.VisualBasic.Replace(Trim(Campo9Anagrafiche.Text), "'", "''") & "' "
        End If

    End Sub

    ''' <summary>
    ''' Keeps the two select/deselect buttons at a fixed distance from the form's right edge, using
    ''' offsets measured from a 1280-pixel wide layout.
    ''' </summary>
    Private Sub F_Scadenzario_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' When the visible columns are narrower than the grid, both buttons move 17 pixels further
        ' left. For example, at Width 1400 the select button sits at x = 1400 - 1280 + 898 - 17 =
        ' 1001, or at 1018 when the columns fill the grid.
        If Griglia.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) < Griglia.Width - 5 Then
            SelezionaTutte.Location = New Point(Me.Width - 1280 + 898 - 17, 12)
            DeselezionaTutte.Location = New Point(Me.Width - 1280 + 918 - 17, 12)
        Else
            SelezionaTutte.Location = New Point(Me.Width - 1280 + 898, 12)
            DeselezionaTutte.Location = New Point(Me.Width - 1280 + 918, 12)
        End If


    End Sub

    Private Sub F_Scadenzario_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' With no ResizeForm.ini file the designer size is kept. With "No" the stored size is
        ' applied and the form is centred, and with "Si" it is maximised. Any other value leaves
        ' the form as it is.
        If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then

            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Centring uses integer division. A 1920-pixel working area and a 1000-pixel form
                ' give Left = 960 - 500 = 460.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            Else
                If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                    Me.WindowState = FormWindowState.Maximized
                End If
            End If
        End If

    End Sub

    Private Sub F_Scadenzario_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' The connection check comes before the NoActivate exit, so the connection is reopened on
        ' every activation even when the rest is skipped.
        If ConnessioneDB.State = ConnectionState.Closed Then
            ConnessioneDB.Open()
        End If

        If NoActivate Then Exit Sub

        'Se viene chiusa una form che in memoria è cambiato qualcosa nell'area di lavoro attuale devo aggiornarlo.
        If g_AggiornaF_ScadenzarioInActivated = False Then Exit Sub

        ' AggiornareGriglia is reset after the reload, so later activations do not query again
        ' until something sets the flag once more.
        If AggiornareGriglia Then
            AggiornaGriglia()
            Griglia.ClearSelection()
            AggiornareGriglia = False
        End If


        ' Zero means there is no saved scroll position. The value is cleared after use so that it
        ' is restored only once.
        If g_PrimaRigaVisualizzata <> 0 Then
            Griglia.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzata
            g_PrimaRigaVisualizzata = 0
        End If


    End Sub

    Private Sub F_Scadenzario_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With errors ignored, a failure in closing the preview form, saving the size or
        ' refreshing the start form does not stop the close, and each remaining step still runs.
        On Error Resume Next
        g_PrimaRigaVisualizzata = 0

        F_AnteprimaDiStampa.Close()
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)

        ' The start form's trend values are recomputed only when that tab page is currently
        ' present.
        If F_PrimoAvvio.PanelInfo.TabPages.Contains(F_PrimoAvvio.TabPageAndamento) Then
            F_PrimoAvvio.ValorizzaValoriAndamento()
        End If

        On Error GoTo 0
    End Sub

    Private Sub F_Scadenzario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        Me.Text = "Sollerix    -    Scadenzario"

        ' The company shown in the title comes from the Access file name or the local SQL database
        ' name. An empty database type adds nothing.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
            Case ""

        End Select

        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        ' These defaults are set before the AggiornaGriglia call at the end of Load, so the first
        ' grid load already uses them.
        Aperte.Checked = True
        Visibili.Checked = True
        TutteDareAvere.Checked = True

        ' A blank first entry, then years from I = -1 to 10: next year down to ten years before
        ' the current one, which makes twelve years after the blank.
        Anno.Items.Add("")
        I = -1
        Do Until I = 11
            Anno.Items.Add(Year(Now()) - I)
            I = I + 1
        Loop

        ' The agent filter is loaded and enabled only when agents exist. Otherwise its group stays
        ' disabled and CaricaAgenti is never called here.
        If g_EsistenzaAgenti Then
            CaricaAgenti()
            GroupBoxAgente.Enabled = True
        Else
            GroupBoxAgente.Enabled = False
        End If

        ' The option buttons are removed from the tab order, so Tab moves only through the text
        ' and combo boxes.
        Aperte.TabStop = False
        Saldate.TabStop = False
        Insolute.TabStop = False
        Tutte.TabStop = False

        Visibili.TabStop = False
        Nascoste.TabStop = False
        TutteVisibiliNascoste.TabStop = False

        SoloAvere.TabStop = False
        SoloDare.TabStop = False
        TutteDareAvere.TabStop = False

        DelimitatorePuntoeVirgola.TabStop = False
        DelimitatoreTab.TabStop = False

        ' The combos are filled before the grid is loaded, and CaricaAnagrafiche reads the status
        ' options set just above.
        CaricaAnagrafiche()
        CaricaBanche()
        CaricaPagamenti()
        AggiornaGriglia()
    End Sub


    ''' <summary>
    ''' The three combos are filled in parallel, so item i of each list describes the same customer.
    ''' What the user had typed is put back afterwards, even when it is no longer among the reloaded
    ''' items.
    ''' </summary>
    Public Sub CaricaAnagrafiche()

        Dim Comm As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim IndiceAnagraficaSalvato As String
        Dim AnagraficaSalvata As String
        Dim CodiceAnagraficaSalvato As String

        IndiceAnagraficaSalvato = IndiceAnagrafica.Text
        AnagraficaSalvata = Anagrafica.Text
        CodiceAnagraficaSalvato = CodiceAnagrafica.Text
        Anagrafica.Text = ""
        Anagrafica.Items.Clear()
        IndiceAnagrafica.Text = ""
        IndiceAnagrafica.Items.Clear()
        CodiceAnagrafica.Text = ""
        CodiceAnagrafica.Items.Clear()

        ' The inner join with a GROUP BY on the customer gives one row for each customer that has
        ' at least one matching schedule row. FIRST picks the code and name from that group.
        g_Comando = " select FIRST( TabellaAnagrafiche.Indice) AS IndiceAnagrafica, FIRST( TabellaAnagrafiche.Codice) AS CodiceAnagrafica, " & _
        "FIRST(TabellaAnagrafiche.RagioneSociale) As RagioneSociale from TabellaAnagrafiche INNER JOIN TabellaScadenze ON TabellaAnagrafiche.Indice = TabellaScadenze.IndiceAnagrafica" & _
    " where TabellaScadenze.Indice > 0 "

        ' Only the status, visibility and debit/credit options narrow this list; dates, bank,
        ' payment and agent do not.
        If Aperte.Checked = True Then
            g_Comando = g_Comando & " and TabellaScadenze.aperta = 1 "
        End If
        If Insolute.Checked = True Then
            g_Comando = g_Comando & " and TabellaScadenze.Insoluta = 1 "
        End If
        If Saldate.Checked = True Then
            g_Comando = g_Comando & " and TabellaScadenze.Saldata = 1 "
        End If

        If Visibili.Checked = True Then
            g_Comando = g_Comando & " and TabellaScadenze.Visibile = 1 "
        End If
        If Nascoste.Checked = True Then
            g_Comando = g_Comando & " and TabellaScadenze.Nascosta = 1 "
        End If

        If SoloAvere.Checked = True Then
            g_Comando = g_Comando & " and not isnull(TabellaScadenze.Avere)"
        End If

        If SoloDare.Checked = True Then
            g_Comando = g_Comando & " and not isnull(TabellaScadenze.Dare)"
        End If

        g_Comando = g_Comando & " GROUP BY TabellaAnagrafiche.Indice, TabellaAnagrafiche.RagioneSociale ORDER by TabellaAnagrafiche.RagioneSociale "

        ' With the archive in the cloud the Access-style SQL, with FIRST and isnull, is first
        ' passed through TraduciQueryPerSQL.
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Reader = Comm.ExecuteReader

        If Reader.HasRows Then
            Do While Reader.Read
                ' Rows with a null or empty name are skipped in all three lists at once, which
                ' keeps the lists aligned.
                If Not IsDBNull(Reader("RagioneSociale")) Then
                    If Reader("RagioneSociale") <> "" Then
                        Anagrafica.Items.Add(Reader("RagioneSociale"))
                        IndiceAnagrafica.Items.Add(Reader("IndiceAnagrafica"))
                        CodiceAnagrafica.Items.Add(Reader("CodiceAnagrafica"))
                    End If
                End If
            Loop
        End If
        Reader.Close()
        IndiceAnagrafica.Text = IndiceAnagraficaSalvato
        Anagrafica.Text = AnagraficaSalvata
        CodiceAnagrafica.Text = CodiceAnagraficaSalvato
    End Sub

    ''' <summary>
    ''' The typed text is restored right after the items are cleared, and a blank first item lets
    ''' the user choose no bank.
    ''' </summary>
    Public Sub CaricaBanche()

        Dim Comm As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim TestoSalvato As String

        TestoSalvato = CodiceBanca.Text
        CodiceBanca.Text = ""
        CodiceBanca.Items.Clear()
        CodiceBanca.Text = TestoSalvato
        TestoSalvato = Banca.Text
        Banca.Text = ""
        Banca.Items.Clear()
        Banca.Text = TestoSalvato

        CodiceBanca.Items.Add("")
        Banca.Items.Add("")

        g_Comando = " select Codice, Banca from TabellaBanche where Indice > 0 ORDER by Codice "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Reader = Comm.ExecuteReader

        If Reader.HasRows Then
            Do While Reader.Read
                ' A bank name is added only when its code is not null, but a code and a name can
                ' each be skipped on their own. The two lists are therefore not index-aligned.
                If Not IsDBNull(Reader("Codice")) Then
                    If Reader("Codice") <> "" Then
                        CodiceBanca.Items.Add(Reader("Codice"))
                    End If

                    If Not IsDBNull(Reader("Banca")) AndAlso Reader("Banca") <> "" Then
                        Banca.Items.Add(Reader("Banca"))
                    End If
                End If
            Loop
        End If
        Reader.Close()
    End Sub

    ''' <summary>
    ''' Unlike the other loaders, this one clears the typed code and description without restoring
    ''' them.
    ''' </summary>
    Public Sub CaricaPagamenti()
        Dim Comm As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader

        CodicePagamento.Text = ""
        CodicePagamento.Items.Clear()
        Pagamento.Text = ""
        Pagamento.Items.Clear()

        CodicePagamento.Items.Add("")
        Pagamento.Items.Add("")

        ' Payment choices come from descriptions used on documents, with one row per distinct
        ' description and the first code found for it. The two lists stay aligned, with the blank
        ' entry at index 0 in both.
        g_Comando = " select First(CodicePagamento) as PrimoCodice, First(Pagamento) as PrimoPagamento from TabellaDocumenti where Indice > 0 " & _
        "group by Pagamento ORDER by Pagamento "

        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Reader = Comm.ExecuteReader

        If Reader.HasRows Then
            Do While Reader.Read
                If Not IsDBNull(Reader("PrimoPagamento")) Then
                    If Reader("PrimoPagamento") <> "" Then
                        Pagamento.Items.Add(Reader("PrimoPagamento"))
                        CodicePagamento.Items.Add(Reader("PrimoCodice"))
                    End If
                End If
            Loop
        End If
        Reader.Close()
    End Sub

    ''' <summary>
    ''' With errors ignored, a failed query leaves both lists holding only the blank entry and the
    ''' restored text.
    ''' </summary>
    Public Sub CaricaAgenti()
        On Error Resume Next
        Dim Comm As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim TestoSalvato As String

        TestoSalvato = Agente.Text
        Agente.Text = ""
        Agente.Items.Clear()
        Agente.Text = TestoSalvato

        TestoSalvato = CodiceAgente.Text
        CodiceAgente.Text = ""
        CodiceAgente.Items.Clear()
        CodiceAgente.Text = TestoSalvato
        CodiceAgente.Items.Add("")
        Agente.Items.Add("")

        ' Only active agents are listed, ordered by name. Codes and names are added in pairs with
        ' no null check, so the two lists stay aligned.
        g_Comando = "Select Codice, Agente FROM TabellaAgenti WHERE Attivo = 1 ORDER BY Agente "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Reader = Comm.ExecuteReader

        If Reader IsNot Nothing AndAlso Reader.HasRows Then
            Do While Reader.Read
                CodiceAgente.Items.Add(Reader("Codice"))
                Agente.Items.Add(Reader("Agente"))
            Loop
        End If
        Reader.Close()

        On Error GoTo 0
    End Sub
#End Region
#End Region

End Class
