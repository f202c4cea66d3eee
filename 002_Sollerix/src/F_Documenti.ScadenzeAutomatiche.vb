' Handles the due dates (scadenze) of the documents form. CalcolaData derives an instalment date
' from payment terms, and the handlers switch the form between automatic due dates, built from a
' payment code or as one due date for the whole amount, and manual entry. ColoraStatoScadenze
' reads TabellaScadenze through ConnessioneDB, colours each grid amount by its paid state and then
' calls VisualizzaNascondiColonnaModificaScadenza to lay out the grid columns. In the grid, column
' 0 holds the date, column 1 the amount, column 3 the edit column and column 4 the stored row
' index. The shared Modificato flag is raised whenever due dates are rebuilt or the mode changes.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Public Const NumColNumeroLotto As Integer = 27

    ''' <summary>
    ''' Works in three phases: it moves the document date to the first instalment (months, then
    ''' days), adds the between-instalment months and days multiplied by NumeroRata-1 for later
    ''' instalments, and finally applies the start rule in pagDecorrenzaRate. The parameters are
    ''' Object and are read through Val, so empty or non-numeric values count as 0.
    ''' </summary>
    Public Function CalcolaData(ByVal DataDoc As Object, ByVal NumeroRata As Object, ByVal pagNumeroRate As Object, ByVal pagGiorniDaPrimaRata As Object, ByVal pagGiorniTraRate As Object, ByVal pagMesiTraRate As Object, ByVal pagMesiDaPrimaRata As Object, ByVal pagDecorrenzaRate As Object, ByVal pagGiorniDaFineMese As Object) As Date

        Dim DataBase As Date
        Dim DataVariabile As Date
        Dim MeseDaSpostare As String
        Dim AnnoDaSpostare As String
        Dim Giorno As String
        Dim SpostamentoGiorni As Integer

        ' DataDoc is converted implicitly to Date here, so it must hold something convertible to a
        ' date.
        DataBase = DataDoc
        DataVariabile = DataBase

        'Giorni da prima rata

        Giorno = DateValue(DataVariabile).Day
        SpostamentoGiorni = 0

        MeseDaSpostare = DateValue(DataVariabile).Month
        AnnoDaSpostare = DateValue(DataVariabile).Year

        ' MeseDaSpostare holds the month number. Adding the months before the first
        ' instalment can go past 12, and the next two steps carry the overflow into the year.
        MeseDaSpostare = MeseDaSpostare + Val(pagMesiDaPrimaRata)

        ' Int floors, so the carry also works backwards: month 14 adds Int(13/12)=1 year and
        ' becomes 14-12=2, while month 0 gives Int(-1/12)=-1, taking one year off and becoming
        ' month 12.
        AnnoDaSpostare = AnnoDaSpostare + Int((MeseDaSpostare - 1) / 12)

        ' Pads a one-digit year to two characters before the date text is built.
        If Len(AnnoDaSpostare) < 2 Then
            AnnoDaSpostare = "0" & AnnoDaSpostare
        End If

        MeseDaSpostare = MeseDaSpostare - (Int((MeseDaSpostare - 1) / 12) * 12)

        ' Clamps the day to the length of the target month and remembers the excess. For example,
        ' 31 January plus 1 month in a non-leap year gives Giorno 31 > 28, so SpostamentoGiorni
        ' becomes 3 and the date becomes 28 February.
        If Giorno > GiorniMese(MeseDaSpostare, AnnoDaSpostare) Then
            If SpostamentoGiorni = 0 Then
                SpostamentoGiorni = Giorno - GiorniMese(MeseDaSpostare, AnnoDaSpostare)
            End If
            Giorno = GiorniMese(MeseDaSpostare, AnnoDaSpostare)
        End If

        ' The text is built day first and parsed by DateValue with the current culture settings.
        ' The days before the first instalment are added after the month shift.
        DataVariabile = DateValue(Giorno & " / " & MeseDaSpostare & " / " & AnnoDaSpostare).AddDays(Val(pagGiorniDaPrimaRata))
        'GiorniTraRate

        If Val(NumeroRata) > 1 Then
            Giorno = DateValue(DataVariabile).Day
            MeseDaSpostare = DateValue(DataVariabile).Month
            AnnoDaSpostare = DateValue(DataVariabile).Year

            ' Months are counted from the first instalment. Instalment 3 with 1 month between
            ' instalments adds 2 months.
            MeseDaSpostare = MeseDaSpostare + (Val(pagMesiTraRate) * (Val(NumeroRata) - 1))
            AnnoDaSpostare = AnnoDaSpostare + Int((MeseDaSpostare - 1) / 12)

            If Len(AnnoDaSpostare) < 2 Then
                AnnoDaSpostare = "0" & AnnoDaSpostare
            End If

            MeseDaSpostare = MeseDaSpostare - (Int((MeseDaSpostare - 1) / 12) * 12)
            ' Adds back the days clamped for the first instalment, so a schedule anchored on the
            ' 31st returns to it. Continuing the 31 January example, instalment 2 gets 28+3=31 in
            ' March, which fits, giving 31 March.
            Giorno = Giorno + SpostamentoGiorni
            If Giorno > GiorniMese(MeseDaSpostare, AnnoDaSpostare) Then
                If SpostamentoGiorni = 0 Then
                    SpostamentoGiorni = Giorno - GiorniMese(MeseDaSpostare, AnnoDaSpostare)
                End If
                Giorno = GiorniMese(MeseDaSpostare, AnnoDaSpostare)
            End If
            ' The between-instalment days are also multiplied by NumeroRata-1 and added after the
            ' month shift.
            DataVariabile = DateValue(Giorno & " / " & MeseDaSpostare & " / " & AnnoDaSpostare).AddDays(Val(pagGiorniTraRate) * (Val(NumeroRata) - 1))
        End If
        'Decorrenza Rate
        Giorno = DateValue(DataVariabile).Day
        MeseDaSpostare = DateValue(DataVariabile).Month
        AnnoDaSpostare = DateValue(DataVariabile).Year
        ' Compares against literal texts. Any other value rebuilds the same date unchanged.
        Select Case pagDecorrenzaRate
            Case "Fine mese data fattura"
                Giorno = GiorniMese(MeseDaSpostare, AnnoDaSpostare)
            Case "Fine mese data fattura + giorni"
                ' A day from 1 to 28 moves the date to that day of the next month, rolling
                ' December into January of the next year. Any other value, including 0, falls back
                ' to the end of the current month.
                If Val(pagGiorniDaFineMese) > 0 And Val(pagGiorniDaFineMese) < 29 Then
                    Giorno = Val(pagGiorniDaFineMese)
                    If MeseDaSpostare < 12 Then
                        MeseDaSpostare = MeseDaSpostare + 1
                    Else
                        MeseDaSpostare = 1
                        AnnoDaSpostare = AnnoDaSpostare + 1
                    End If
                Else
                    Giorno = GiorniMese(MeseDaSpostare, AnnoDaSpostare)
                End If
        End Select
        DataVariabile = DateValue(Giorno & " / " & MeseDaSpostare & " / " & AnnoDaSpostare)
        Return DataVariabile
    End Function

    ''' <summary>
    ''' Clears the grid before CreaScadenze refills it, so old rows never mix with the new ones.
    ''' Colouring runs after the rows exist, and Modificato marks the document as changed.
    ''' </summary>
    Private Sub CreaScadenzeAutomaticamente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaScadenzeAutomaticamente.Click
        GrigliaScadenze.RowCount = 0
        CreaScadenze()
        GrigliaScadenze.ClearSelection()
        ColoraStatoScadenze()
        Modificato = True
    End Sub

    Private Sub Iban_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Iban.KeyUp
        ' Validation runs only when the trimmed text is exactly 27 characters long. Shorter or
        ' longer text resets the colour to white, so a partial entry is never shown as wrong.
        If Len(Trim(Iban.Text)) = 27 Then
            If CheckIban.ValidateIBAN(Trim(Iban.Text)) = False Then
                Iban.BackColor = Color.Red
            Else
                Iban.BackColor = Color.White
            End If
        Else
            Iban.BackColor = Color.White 'Rimedio al comportamento secondo il quale una volta che sul Textbox viene settato un background color diverso il comando Color.Empty viene ignorato https://docs.microsoft.com/it-it/dotnet/visual-basic/developing-apps/programming/computer-resources/how-to-specify-a-textbox-s-background-color?view=netframework-4.8
        End If
    End Sub

    Private Sub ApriPagamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriPagamento.Click
        ' The payment code is handed over through the global g_CodicePagamento before the payment
        ' table form is reopened.
        g_CodicePagamento = CodicePagamento.Text
        ' Errors raised by Close are ignored, and normal error handling is restored before Show.
        On Error Resume Next
        F_TabellaPagamenti.Close()
        On Error GoTo 0
        F_TabellaPagamenti.Show()
        F_TabellaPagamenti.Codice.Focus()
    End Sub

    Private Sub ImportoScadenza_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoScadenza.KeyPress
        Dim IntCars As Short
        ' A typed point (46) is replaced by a comma, so amounts are entered with a comma decimal
        ' separator. Enter (13) inserts the due date as if the insert button were clicked.
        IntCars = Asc(e.KeyChar)
        Select Case IntCars
            Case 46
                e.KeyChar = ","
            Case 13
                InserisciScadenza_Click("", AcceptButton)
        End Select
    End Sub

    ''' <summary>
    ''' Builds one due date for the whole amount and does nothing in manual mode. With DaTerzi, the
    ''' date is DataRiferimento when IsDateCris accepts it, otherwise DataDocumento. The amount is
    ''' the net to pay minus the advance when the net is nonzero or the net-to-pay discount is
    ''' enabled, the document total minus the advance otherwise, and TotaleOFT when ModelloX is
    ''' checked.
    ''' </summary>
    Sub CreaScadenzaAutomatica()

        If ScadenzeManuali.Checked = True Then
            'NON posso aggiungere scadenze se mi trovo in scadenza manuale.
            Exit Sub
        Else

            If DaTerzi.Checked = True Then
                If IsDateCris(DataRiferimento.Text) = True Then
                    DataScadenza.Text = DateValue(DataRiferimento.Text)
                Else
                    DataScadenza.Text = DateValue(DataDocumento.Text)
                End If
            Else
                DataScadenza.Text = DataDocumento.Text
            End If

            If ModelloX.Checked = False Then
                If Not ConvertiInNumero(NettoDaPagare.Text) = 0 Or AbilitaScontoNettoDaPagare.Checked = True Then
                    ImportoScadenza.Text = ConvertiInNumero(NettoDaPagare.Text) - ConvertiInNumero(ImportoAcconto.Text)
                Else
                    ImportoScadenza.Text = ConvertiInNumero(TotaleDocumento.Text) - ConvertiInNumero(ImportoAcconto.Text)
                End If
            Else
                ImportoScadenza.Text = ConvertiInNumero(TotaleOFT.Text)
            End If
            ' The grid is emptied first, so the inserted row is the only due date. The entry
            ' fields are then cleared for the next use.
            GrigliaScadenze.RowCount = 0
            InserisciScadenza_Click("", AcceptButton)
            PulisciCampiScadenze()
            GrigliaScadenze.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Any value other than "Automatica" gives the manual layout. In automatic mode the grid moves
    ''' up onto the date field and grows to 135. In manual mode it sits 23 pixels lower with height
    ''' 112, so 135-112=23 keeps its bottom edge in the same place.
    ''' </summary>
    Public Sub BloccaSbloccaScadenzeManualiAutomatiche(ByVal TipoCreazioneAttiva As String)

        If TipoCreazioneAttiva = "Automatica" Then
            DataScadenza.Visible = False
            ImportoScadenza.Visible = False
            InserisciScadenza.Visible = False
            AnnullaSelezioneScadenza.Visible = False
            CancellaScadenzeVisualizzate.Visible = False
            CreaScadenzeAutomaticamente.Enabled = True
            GrigliaScadenze.Location = DataScadenza.Location
            GrigliaScadenze.Height = 135
        Else
            DataScadenza.Visible = True
            ImportoScadenza.Visible = True
            InserisciScadenza.Visible = True
            AnnullaSelezioneScadenza.Visible = True
            CancellaScadenzeVisualizzate.Visible = True
            CreaScadenzeAutomaticamente.Enabled = False
            GrigliaScadenze.Location = New Point(DataScadenza.Location.X, DataScadenza.Location.Y + 23)
            GrigliaScadenze.Height = 112
        End If
    End Sub

    Private Sub ScadenzeAutomatiche_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScadenzeAutomatiche.CheckedChanged
        ' This handler, the next one and UtilizzaScadenzeManuali_CheckedChanged keep the three
        ' boxes consistent. CheckedChanged fires only when the value actually changes, so the
        ' mutual updates stop after one round.
        If ScadenzeAutomatiche.Checked = True Then
            UtilizzaScadenzeManuali.Checked = False
        Else
            UtilizzaScadenzeManuali.Checked = True
        End If
    End Sub

    Private Sub ScadenzeManuali_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScadenzeManuali.CheckedChanged
        If ScadenzeManuali.Checked = True Then
            UtilizzaScadenzeManuali.Checked = True
        Else
            UtilizzaScadenzeManuali.Checked = False
        End If
    End Sub

    Private Sub UtilizzaScadenzeManuali_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UtilizzaScadenzeManuali.CheckedChanged
        If UtilizzaScadenzeManuali.Checked = False Then
            ScadenzeAutomatiche.Checked = True
            ScadenzeManuali.Checked = False
            Pagamento.DropDownStyle = ComboBoxStyle.DropDown
            LabelSelezionaPagamento.Text = "Selezione Pagamento ..."
        Else
            ScadenzeAutomatiche.Checked = False
            ScadenzeManuali.Checked = True
            Pagamento.DropDownStyle = ComboBoxStyle.Simple
            LabelSelezionaPagamento.Text = "Pagamento ..."
        End If
    End Sub

    ''' <summary>
    ''' Performs the full mode switch on a mouse release, unlike the CheckedChanged handlers, which
    ''' only sync the boxes and the payment combo. Programmatic changes therefore do not rebuild due
    ''' dates.
    ''' </summary>
    Private Sub UtilizzaScadenzeManuali_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UtilizzaScadenzeManuali.MouseUp
        DimensionaGrigliaScadenze()
        If UtilizzaScadenzeManuali.Checked = False Then
            ScadenzeAutomatiche.Checked = True
            ScadenzeManuali.Checked = False
            DataScadenza.Visible = False
            ImportoScadenza.Visible = False
            InserisciScadenza.Visible = False
            AnnullaSelezioneScadenza.Visible = False
            CancellaScadenzeVisualizzate.Visible = False
            GrigliaScadenze.Location = DataScadenza.Location
            GrigliaScadenze.Height = 135

            ' Due dates are regenerated while CodicePagamento still holds the code: from the
            ' payment terms when a code exists, otherwise as one due date. The code and the
            ' payment text are cleared only afterwards.
            If Not CodicePagamento.Text = "" Then
                CreaScadenzeAutomaticamente_Click("", AcceptButton)
            Else
                CreaScadenzaAutomatica()
            End If
            ColoraStatoScadenze()

            Pagamento.DropDownStyle = ComboBoxStyle.DropDown
            LabelSelezionaPagamento.Text = "Selezione Pagamento ..."
            CodicePagamento.Text = ""
            Pagamento.Text = ""

            RiBaPagamentoManuale.Visible = False
            RiBaPagamentoManuale.Checked = False
            Label43.Visible = False
            BonificoPagamentoManuale.Visible = False
            BonificoPagamentoManuale.Checked = False
        Else

            ScadenzeAutomatiche.Checked = False
            ScadenzeManuali.Checked = True
            PanelInserimentoManualeScadenze.Visible = True
            DataScadenza.Visible = True
            ImportoScadenza.Visible = True
            InserisciScadenza.Visible = True
            AnnullaSelezioneScadenza.Visible = True
            CancellaScadenzeVisualizzate.Visible = True
            GrigliaScadenze.Location = New Point(DataScadenza.Location.X, DataScadenza.Location.Y + 23)
            GrigliaScadenze.Height = 112
            ' Switching to manual mode discards every due date in the grid, and the user enters
            ' them again.
            GrigliaScadenze.RowCount = 0

            Pagamento.DropDownStyle = ComboBoxStyle.Simple
            LabelSelezionaPagamento.Text = "Pagamento ..."
            CodicePagamento.Text = ""
            Pagamento.Text = ""

            RiBaPagamentoManuale.Visible = True
            BonificoPagamentoManuale.Visible = True
            Label43.Visible = True
        End If

        ' The flag is raised only for the duration of ImpostaTabBancaPagamento and lowered right
        ' after it.
        NonCambiareTabPagamento = True
        ImpostaTabBancaPagamento()
        NonCambiareTabPagamento = False

        Modificato = True
    End Sub

    ''' <summary>
    ''' Sums up the paid state of every TabellaScadenze row linked to the document index. All paid
    ''' shows green, none paid shows red, and a mix shows the partial colour taken from the
    ''' ColorePagatoParzialmente control. With no rows neither flag is set, so the label text stays
    ''' as it was.
    ''' </summary>
    Sub ControllaStatoPagamentoDocumento()

        Dim Comando As New OleDb.OleDbCommand
        Dim LettorePagate As OleDb.OleDbDataReader
        Dim Pagata As Boolean = False
        Dim NonPagata As Boolean = False
        Dim StatoPagata

        ' An empty CreaCreditoDebito means no credit or debit is tracked, so the label is hidden
        ' and nothing is queried.
        If CreaCreditoDebito.Text = "" Then
            LabelStatoPagamento.Visible = False
        Else
            g_Comando = "Select Saldata from TabellaScadenze where IndiceDocumentoAssociato = " & Val(Indice.Text) & ""
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            LettorePagate = Comando.ExecuteReader
            If LettorePagate.HasRows Then

                While LettorePagate.Read

                    StatoPagata = LettorePagate("Saldata")
                    ' Any Saldata value other than 1 counts as unpaid.
                    If StatoPagata = 1 Then
                        Pagata = True
                    Else
                        NonPagata = True
                    End If
                End While
            End If
            If Pagata = True And NonPagata = False Then
                LabelStatoPagamento.Text = "Documento Pagato"
                LabelStatoPagamento.ForeColor = Color.Green
            End If

            If Pagata = False And NonPagata = True Then
                LabelStatoPagamento.Text = "Documento non Pagato"
                LabelStatoPagamento.ForeColor = Color.Red
            End If

            If Pagata = True And NonPagata = True Then
                LabelStatoPagamento.Text = "Documento Pagato Parzialmente"
                LabelStatoPagamento.ForeColor = ColorePagatoParzialmente.BackColor
            End If
            LettorePagate.Close()

            ' After the reader closes, the label is hidden for a zero total, and also when the
            ' net-to-pay discount is enabled and the net is zero.
            If Not ConvertiInNumero(TotaleDocumento.Text) = 0 Then
                LabelStatoPagamento.Visible = True
            Else
                LabelStatoPagamento.Visible = False
            End If

            If AbilitaScontoNettoDaPagare.Checked = True And ConvertiInNumero(NettoDaPagare.Text) = 0 Then
                LabelStatoPagamento.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each grid row, looks up the stored due date by document index and the date in cell 0,
    ''' then copies its Indice into cell 4. It compares the grid amount with Avere for "Credito" and
    ''' with Dare for "Debito" and "DebitoCredito". Matching rows turn green when paid and red when
    ''' unpaid, while a mismatch turns them black. Errore is not cleared inside the loop, so after
    ''' the first mismatch every later matched row is also black.
    ''' </summary>
    Sub ColoraStatoScadenze()
        'In base allo stato delle scadenze (pagata,non pagata,parzialmente pagata) viene modificato il colore
        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim Pagare As String
        Dim Contatore As Integer

        Dim Errore As Boolean

        If GrigliaScadenze.RowCount = 0 Then

        Else

            Errore = False
            Pagare = CreaCreditoDebito.Text

            For Contatore = 0 To GrigliaScadenze.RowCount - 1
                ' The grid date is reformatted as a short date inside a datevalue() call. In cloud
                ' mode the text is rewritten by TraduciQueryPerSQL before it runs.
                g_Comando = "Select Indice, Avere, Dare, Saldata from TabellaScadenze where IndiceDocumentoAssociato = " & Val(Indice.Text) & " and Data = datevalue('" & FormatDateTime(DateValue(GrigliaScadenze.Rows(Contatore).Cells(0).FormattedValue), DateFormat.ShortDate) & "') "

                If g_ArchivioinCloud = True Then
                    g_Comando = TraduciQueryPerSQL(g_Comando)
                End If

                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Lettore = Comando.ExecuteReader
                ' A row with no stored match keeps its colour and cell 4 as they were.
                If Lettore.HasRows Then

                    Lettore.Read()
                    GrigliaScadenze.Rows(Contatore).Cells(4).Value = Lettore("Indice")

                    If Pagare = "Credito" Then
                        If Not ConvertiInNumero(Lettore("Avere").ToString) = ConvertiInNumero(GrigliaScadenze.Rows(Contatore).Cells(1).FormattedValue) Then
                            Errore = True
                        End If
                    End If
                    If Pagare = "Debito" Then
                        If Not ConvertiInNumero(Lettore("Dare").ToString) = ConvertiInNumero(GrigliaScadenze.Rows(Contatore).Cells(1).FormattedValue) Then
                            Errore = True
                        End If
                    End If
                    If Pagare = "DebitoCredito" Then
                        If Not ConvertiInNumero(Lettore("Dare").ToString) = ConvertiInNumero(GrigliaScadenze.Rows(Contatore).Cells(1).FormattedValue) Then
                            Errore = True
                        End If
                    End If
                    If Errore = False Then
                        If Lettore("Saldata") = 1 Then
                            GrigliaScadenze.Item(1, Contatore).Style.ForeColor = Color.Green
                        Else
                            GrigliaScadenze.Item(1, Contatore).Style.ForeColor = Color.Red
                        End If
                    Else
                        GrigliaScadenze.Item(1, Contatore).Style.ForeColor = Color.Black
                    End If

                End If

                Lettore.Close()

            Next

            VisualizzaNascondiColonnaModificaScadenza()
        End If
    End Sub

    ''' <summary>
    ''' Hides the edit column (3) when any row has no stored index in cell 4 or when the first row's
    ''' amount is black. The colour test always reads row 0. Column 2 appears only for a document
    ''' not yet saved (Indice 0) in manual mode, and then columns 0 and 1 narrow from 100/125 to
    ''' 85/110.
    ''' </summary>
    Sub VisualizzaNascondiColonnaModificaScadenza()

        'Quando ci sono DocumentiAssociati al pagamento che sto modificando non tocco nulla.
        'Quando lo stato del primo pagamento è nero(quindi c'è un documento associato che lo ha Saldato) allora nascondo la colonna di modifica
        Dim Contatore As Integer
        Dim EsisteScadenzaSaldata As Boolean = False

        For Contatore = 0 To GrigliaScadenze.RowCount - 1
            If ConvertiInNumero(GrigliaScadenze.Rows(Contatore).Cells(4).FormattedValue) = 0 Or GrigliaScadenze(1, 0).Style.ForeColor = Color.Black Then
                EsisteScadenzaSaldata = True
                Exit For
            End If
        Next
        If GrigliaScadenze.RowCount > 0 Then
            If EsisteScadenzaSaldata Then
                GrigliaScadenze.Columns(3).Visible = False
            Else
                GrigliaScadenze.Columns(3).Visible = True
            End If
            If Val(Indice.Text) > 0 Then
                GrigliaScadenze.Columns(2).Visible = False
                GrigliaScadenze.Columns(0).Width = 100
                GrigliaScadenze.Columns(1).Width = 125
            Else
                If UtilizzaScadenzeManuali.Checked = True Then
                    GrigliaScadenze.Columns(2).Visible = True
                    GrigliaScadenze.Columns(0).Width = 85
                    GrigliaScadenze.Columns(1).Width = 110
                Else
                    GrigliaScadenze.Columns(2).Visible = False
                    GrigliaScadenze.Columns(0).Width = 100
                    GrigliaScadenze.Columns(1).Width = 125
                End If
            End If
        Else
            GrigliaScadenze.Columns(3).Visible = False
            GrigliaScadenze.Columns(0).Width = 100
            GrigliaScadenze.Columns(1).Width = 125
        End If

    End Sub

    ''' <summary>
    ''' "Nascondi" hides the payment-area boxes, and any other value shows them. When shown, the
    ''' agent box and the empty placeholder box are exclusive: the agent box appears only if agents
    ''' exist and Agenti is checked.
    ''' </summary>
    Sub NascondiMostraCampiScadenze(ByVal CosaFare As String)

        If CosaFare = "Nascondi" Then
            PanelInserimentoManualeScadenze.Visible = False
            GroupBoxAgente.Visible = False
            GroupBoxVuotoPagamenti.Visible = False
            GroupBox13.Visible = False
            GroupBox30.Visible = False
            GroupBoxSpeseIncasso.Visible = False
        Else
            PanelInserimentoManualeScadenze.Visible = True
            GroupBox13.Visible = True
            If g_EsistenzaAgenti = True And Agenti.Checked = True Then
                GroupBoxAgente.Visible = True
                GroupBoxVuotoPagamenti.Visible = False
            Else
                GroupBoxAgente.Visible = False
                GroupBoxVuotoPagamenti.Visible = True
            End If
            GroupBox30.Visible = True
            GroupBoxSpeseIncasso.Visible = True
        End If

    End Sub

End Class
