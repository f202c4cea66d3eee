' Manages the account list and the filter controls of the prima nota form. Deleting an account
' checks its name against TabellaPrimaNota, deletes it by index, then blanks that name in
' TabellaPagamenti and TabellaBanche, logs the action and refreshes the account grid. Each filter
' handler sets the Dal/Al text boxes as day/month/year strings, or changes another filter control,
' and then calls AggiornaGriglia to reload the main grid. The date pickers share g_DataSelezionata
' with F_Calendario: the handler seeds it with the field's current text, shows the dialog modally
' and copies back any non-empty result. All queries run on ConnessioneDB and are built in the
' shared g_Comando string, which each step overwrites.
Imports System.Data.OleDb

Partial Public Class F_PrimaNota
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the account loaded in the edit fields. The index identifies the row to delete, but
    ''' every later step matches by name through NomeConto.Text, so the fields are cleared only at
    ''' the very end.
    ''' </summary>
    Sub CancellaConto()

        Dim ComandoConto As New OleDbCommand
        Dim ComandoPagamenti As New OleDbCommand
        Dim ComandoBanche As New OleDbCommand
        Dim ComandoPagamentiAggiorna As New OleDbCommand
        Dim ComandoBancheAggiorna As New OleDbCommand
        Dim ReaderPagamenti As OleDbDataReader
        Dim ReaderBanche As OleDbDataReader

        ' Val gives 0 for an empty or non-numeric index, which means no account is loaded.
        If Val(IndiceConto.Text) = 0 Then
            MsgBox("Attenzione selezionare il conto da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' An account used by any prima nota movement is refused before the user is asked, and the
        ' edit fields are reset.
        If ContoUtilizzato(NomeConto.Text) = True Then
            MsgBox("Attenzione il conto: «" & NomeConto.Text & "» è stato utilizzato, impossibile cancellarlo!", MsgBoxStyle.Critical)
            PulisciCampiConti()
            Exit Sub
        End If

        If MsgBox("Attenzione cancellare il conto selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            PulisciCampiConti()
            Exit Sub
        End If

        ' From here on the account row is gone, yet NomeConto.Text still holds its name for the
        ' cleanup queries and the log message below.
        g_Comando = "DELETE from TabellaContiPrimaNota where indice = " & Val(IndiceConto.Text)

        ComandoConto.CommandText = g_Comando
        ComandoConto.Connection = ConnessioneDB
        ComandoConto.ExecuteNonQuery()
        ComandoConto.Dispose()

        '---------------------------------------------------------------------------------------
        g_Comando = "Select Indice from TabellaPagamenti Where Conto = '" & ConvertiInStringa(NomeConto.Text) & "' "
        ComandoPagamenti.CommandText = g_Comando
        ComandoPagamenti.Connection = ConnessioneDB
        ' Payments that point to the deleted account have Conto set to an empty string, one row at
        ' a time by Indice, while this reader stays open.
        ReaderPagamenti = ComandoPagamenti.ExecuteReader()

        If ReaderPagamenti.HasRows Then
            Do While ReaderPagamenti.Read

                g_Comando = "UPDATE TabellaPagamenti SET "
                g_Comando = g_Comando & "Conto = '' "
                g_Comando = g_Comando & "WHERE Indice = " & ReaderPagamenti("Indice") & " "
                ComandoPagamentiAggiorna.CommandText = g_Comando
                ComandoPagamentiAggiorna.Connection = ConnessioneDB
                ComandoPagamentiAggiorna.ExecuteNonQuery()
                ComandoPagamentiAggiorna.Dispose()

            Loop
        End If
        ' Closed before the bank query reuses the connection with a new reader.
        ReaderPagamenti.Close()
        '---------------------------------------------------------------------------------------
        g_Comando = "Select Indice from TabellaBanche Where Conto = '" & ConvertiInStringa(NomeConto.Text) & "' "
        ComandoBanche.CommandText = g_Comando
        ComandoBanche.Connection = ConnessioneDB
        ' Bank records that point to the deleted account are cleared the same way as the payments
        ' above.
        ReaderBanche = ComandoBanche.ExecuteReader()

        If ReaderBanche.HasRows Then
            Do While ReaderBanche.Read

                g_Comando = "UPDATE TabellaBanche SET "
                g_Comando = g_Comando & "Conto = '' "
                g_Comando = g_Comando & "WHERE Indice = " & ReaderBanche("Indice") & " "
                ComandoBancheAggiorna.CommandText = g_Comando
                ComandoBancheAggiorna.Connection = ConnessioneDB
                ComandoBancheAggiorna.ExecuteNonQuery()
                ComandoBancheAggiorna.Dispose()

            Loop
        End If
        ReaderBanche.Close()

        '---------------------------------------------------------------------------------------
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Now, "Cancellazione manuale conto di prima nota (Conto: " & NomeConto.Text & ")", False)

        ' The log entry above is skipped when g_DisabilitaLogOperazioni is set. The account grid
        ' is reloaded before the fields are cleared.
        AggiornaGrigliaConti()

        PulisciCampiConti()

    End Sub

    ''' <summary>
    ''' Returns True when at least one TabellaPrimaNota row has Conto equal to the given name. Only
    ''' the presence of a row matters; the value read is not used. The result defaults to False.
    ''' </summary>
    Function ContoUtilizzato(ByVal ContoTMP As String) As Boolean
        Dim ComandoControllo As New OleDbCommand
        Dim LetturaControllo As OleDbDataReader
        ContoUtilizzato = False

        g_Comando = "Select Indice FROM TabellaPrimaNota where Conto = '" & ConvertiInStringa(ContoTMP) & "' "
        ComandoControllo.CommandText = g_Comando
        ComandoControllo.Connection = ConnessioneDB
        LetturaControllo = ComandoControllo.ExecuteReader
        If LetturaControllo.HasRows Then
            LetturaControllo.Read()
            ContoUtilizzato = True
        End If
        LetturaControllo.Close()
    End Function

    ''' <summary>
    ''' Any error raised while showing the calendar is ignored. An empty g_DataSelezionata after the
    ''' dialog means no date was picked, so the field keeps its text.
    ''' </summary>
    Private Sub DataSaldoConto_DoubleClick(sender As Object, e As EventArgs) Handles DataSaldoConto.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataSaldoConto.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataSaldoConto.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The text is first passed through ConvertiInData; if the result fails IsDateCris, it is
    ''' blanked. The field therefore ends up either empty or holding a value that passes IsDateCris.
    ''' </summary>
    Private Sub DataSaldoConto_LostFocus(sender As Object, e As EventArgs) Handles DataSaldoConto.LostFocus
        DataSaldoConto.Text = ConvertiInData(DataSaldoConto.Text)
        If IsDateCris(DataSaldoConto.Text) = False Then DataSaldoConto.Text = ""
    End Sub

    ''' <summary>
    ''' Each key release reruns the grid query, so the description filter applies while the user
    ''' types.
    ''' </summary>
    Private Sub DescrizioneRic_KeyUp(sender As Object, e As KeyEventArgs) Handles DescrizioneRic.KeyUp
        Call AggiornaGriglia()
    End Sub

    Private Sub SoggettoRic_KeyUp(sender As Object, e As KeyEventArgs) Handles SoggettoRic.KeyUp
        Call AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Choosing an account hides the Conto field and shows that account's opening balance. The
    ''' balance comes from the first GrigliaConti row whose column 1 text equals the selection and
    ''' whose column 2 is not empty. If no row matches, the label stays "..." and hidden.
    ''' </summary>
    Private Sub ContoRic_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ContoRic.SelectedIndexChanged
        Dim x As Integer
        LabelSaldoInizialeConto.Text = "..."
        InfoSaldoIniziale.Visible = False
        LabelSaldoInizialeConto.Visible = False

        If ContoRic.Text = "" Then
            Call MostraNascondiConto("Mostra")
        Else
            Call MostraNascondiConto("Nascondi")
            For x = 0 To GrigliaConti.RowCount - 1
                If GrigliaConti.Rows(x).Cells(1).FormattedValue = ContoRic.Text Then
                    If GrigliaConti.Rows(x).Cells(2).FormattedValue <> "" Then
                        LabelSaldoInizialeConto.Text = GrigliaConti.Rows(x).Cells(2).FormattedValue & " €"
                        InfoSaldoIniziale.Visible = True
                        LabelSaldoInizialeConto.Visible = True
                        Exit For
                    End If
                End If
            Next
        End If

        Call AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Any value other than "Nascondi" shows the field. Both layouts keep Descrizione's right edge
    ''' at Me.Width - 1280 + 568: 105 + 463 and 256 + 312 both give 568. At a form width of 1280,
    ''' the field is 463 wide when Conto is hidden and 312 when it is shown.
    ''' </summary>
    Sub MostraNascondiConto(ByVal CosaFare As String)
        If CosaFare = "Nascondi" Then
            Conto.Text = ""
            Conto.Visible = False
            Descrizione.Location = New System.Drawing.Point(105, Descrizione.Location.Y)
            Descrizione.Width = Me.Width - 1280 + 463
        Else
            Conto.Visible = True
            Descrizione.Location = New System.Drawing.Point(256, Descrizione.Location.Y)
            Descrizione.Width = Me.Width - 1280 + 312
        End If
    End Sub

    ''' <summary>
    ''' Covers three cases. An empty year clears Dal and Mese and sets Al to today, so the range has
    ''' no start. A year plus a month gives that month. A year alone gives 01/01 to 31/12.
    ''' February's last day comes from GiorniMese. For example, with Mese "Aprile", Dal becomes
    ''' "01/04/" plus the year and Al becomes "30/04/" plus the year. A month text that matches no
    ''' case leaves Dal and Al unchanged, and the grid is still reloaded.
    ''' </summary>
    Private Sub Anno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Anno.SelectedIndexChanged
        If Anno.Text = "" Then
            Dal.Text = ""
            Al.Text = Now.Date
            Mese.Text = ""
        ElseIf Mese.Text <> "" Then
            Select Case Mese.Text
                Case "Gennaio"
                    Dal.Text = "01/01/" & Anno.Text
                    Al.Text = "31/01/" & Anno.Text
                Case "Febbraio"
                    Dal.Text = "01/02/" & Anno.Text
                    Al.Text = GiorniMese(2, Anno.Text) & "/02/" & Anno.Text
                Case "Marzo"
                    Dal.Text = "01/03/" & Anno.Text
                    Al.Text = "31/03/" & Anno.Text
                Case "Aprile"
                    Dal.Text = "01/04/" & Anno.Text
                    Al.Text = "30/04/" & Anno.Text
                Case "Maggio"
                    Dal.Text = "01/05/" & Anno.Text
                    Al.Text = "31/05/" & Anno.Text
                Case "Giugno"
                    Dal.Text = "01/06/" & Anno.Text
                    Al.Text = "30/06/" & Anno.Text
                Case "Luglio"
                    Dal.Text = "01/07/" & Anno.Text
                    Al.Text = "31/07/" & Anno.Text
                Case "Agosto"
                    Dal.Text = "01/08/" & Anno.Text
                    Al.Text = "31/08/" & Anno.Text
                Case "Settembre"
                    Dal.Text = "01/09/" & Anno.Text
                    Al.Text = "30/09/" & Anno.Text
                Case "Ottobre"
                    Dal.Text = "01/10/" & Anno.Text
                    Al.Text = "31/10/" & Anno.Text
                Case "Novembre"
                    Dal.Text = "01/11/" & Anno.Text
                    Al.Text = "30/11/" & Anno.Text
                Case "Dicembre"
                    Dal.Text = "01/12/" & Anno.Text
                    Al.Text = "31/12/" & Anno.Text
            End Select
        Else
            Dal.Text = "01/01/" & Anno.Text
            Al.Text = "31/12/" & Anno.Text
        End If

        Call AggiornaGriglia()

    End Sub

    Private Sub Dal_DoubleClick(sender As Object, e As EventArgs) Handles Dal.DoubleClick
        On Error Resume Next
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata
        Call AggiornaGriglia()
        On Error GoTo 0
    End Sub

    Private Sub Al_DoubleClick(sender As Object, e As EventArgs) Handles Al.DoubleClick
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata
        Call AggiornaGriglia()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Does nothing, not even a grid reload, while Anno is empty. The month-to-range table repeats
    ''' the one in Anno_SelectedIndexChanged, so a change to one must be copied to the other.
    ''' </summary>
    Private Sub Mese_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Mese.SelectedIndexChanged
        Select Case Anno.Text
            Case Is = ""
            Case Else
                Select Case Mese.Text
                    Case "Gennaio"
                        Dal.Text = "01/01/" & Anno.Text
                        Al.Text = "31/01/" & Anno.Text
                    Case "Febbraio"
                        Dal.Text = "01/02/" & Anno.Text
                        Al.Text = GiorniMese(2, Anno.Text) & "/02/" & Anno.Text
                    Case "Marzo"
                        Dal.Text = "01/03/" & Anno.Text
                        Al.Text = "31/03/" & Anno.Text
                    Case "Aprile"
                        Dal.Text = "01/04/" & Anno.Text
                        Al.Text = "30/04/" & Anno.Text
                    Case "Maggio"
                        Dal.Text = "01/05/" & Anno.Text
                        Al.Text = "31/05/" & Anno.Text
                    Case "Giugno"
                        Dal.Text = "01/06/" & Anno.Text
                        Al.Text = "30/06/" & Anno.Text
                    Case "Luglio"
                        Dal.Text = "01/07/" & Anno.Text
                        Al.Text = "31/07/" & Anno.Text
                    Case "Agosto"
                        Dal.Text = "01/08/" & Anno.Text
                        Al.Text = "31/08/" & Anno.Text
                    Case "Settembre"
                        Dal.Text = "01/09/" & Anno.Text
                        Al.Text = "30/09/" & Anno.Text
                    Case "Ottobre"
                        Dal.Text = "01/10/" & Anno.Text
                        Al.Text = "31/10/" & Anno.Text
                    Case "Novembre"
                        Dal.Text = "01/11/" & Anno.Text
                        Al.Text = "30/11/" & Anno.Text
                    Case "Dicembre"
                        Dal.Text = "01/12/" & Anno.Text
                        Al.Text = "31/12/" & Anno.Text
                    ' An empty month with a year selected widens the range to the whole year.
                    Case ""
                        If Anno.Text <> "" Then
                            Dal.Text = "01/01/" & Anno.Text
                            Al.Text = "31/12/" & Anno.Text
                        Else
                            Dal.Text = ""
                            Al.Text = ""
                        End If
                End Select

                Call AggiornaGriglia()
        End Select
    End Sub

    ''' <summary>
    ''' Month numbers are not zero-padded. In March, Dal becomes "01/3/" plus the year, and Al
    ''' becomes GiorniMese(3, year) followed by "/3/" and the year.
    ''' </summary>
    Private Sub MeseCorrente_Click(sender As Object, e As EventArgs) Handles MeseCorrente.Click
        Dal.Text = "01/" & Now.Month & "/" & Now.Date.Year
        Al.Text = GiorniMese(Now.Month, Now.Year) & "/" & Now.Month & "/" & Now.Year
        Mese.Text = ConvertiMeseInStringa(Now.Month)
        Anno.Text = Now.Year
        Call AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Clears the movement entry fields and puts the cursor back on Data for a new entry.
    ''' </summary>
    Private Sub ResetCampi_Click(sender As Object, e As EventArgs) Handles ResetCampi.Click
        Call PulisciCampi()
        Call Data.Focus()
    End Sub

    Private Sub ResetCampiConto_Click(sender As Object, e As EventArgs) Handles ResetCampiConto.Click
        Call PulisciCampiConti()
        Call NomeConto.Focus()
    End Sub

    ''' <summary>
    ''' Returns to the same unfiltered range as an empty year: no start date and an end date of
    ''' today.
    ''' </summary>
    Private Sub ResetDalAl_Click(sender As Object, e As EventArgs) Handles ResetDalAl.Click
        Dal.Text = ""
        Al.Text = Now.Date
        Mese.Text = ""
        Anno.Text = ""
        Call AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' The prompt treats the current Checked value as the state being requested. "Yes" keeps it and
    ''' "No" restores the opposite value. DefaultButton2 makes "No" the default answer. The modified
    ''' flag is set whatever the user answers.
    ''' </summary>
    Private Sub DisabilitaCreazioneAutomaticaMovimenti_MouseUp(sender As Object, e As MouseEventArgs) Handles DisabilitaCreazioneAutomaticaMovimenti.MouseUp
        If DisabilitaCreazioneAutomaticaMovimenti.Checked = True Then
            If MsgBox("""DISABILITARE"" la creazione automatica dei movimenti in prima nota?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                DisabilitaCreazioneAutomaticaMovimenti.Checked = True
            Else
                DisabilitaCreazioneAutomaticaMovimenti.Checked = False
            End If
        Else
            If MsgBox("""ABILITARE"" la creazione automatica dei movimenti in prima nota?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                DisabilitaCreazioneAutomaticaMovimenti.Checked = False
            Else
                DisabilitaCreazioneAutomaticaMovimenti.Checked = True
            End If
        End If

        ModificatoStatoCheckDisabilitaCreazioneAutomaticaMovimenti = True
    End Sub

    ''' <summary>
    ''' An empty grid blocks printing. An invalid Al is replaced with today and the grid is
    ''' reloaded, so the grid matches the range before g_ReportStampa tells the preview form which
    ''' report to build. The preview opens non-modally, so the wait cursor lasts only while Show
    ''' runs.
    ''' </summary>
    Private Sub Stampa_Click(sender As Object, e As EventArgs) Handles Stampa.Click
        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, non ci sono dati da stampare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If IsDateCris(Al.Text) = False Then
            Al.Text = Now.Date
            Call AggiornaGriglia()
        End If

        g_ReportStampa = "StampaPrimaNota"

        Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Besides the text box, the picked date is also stored in g_DataInizioPrimaNota.
    ''' </summary>
    Private Sub DataInizioPrimaNota_DoubleClick(sender As Object, e As EventArgs) Handles DataInizioPrimaNota.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataInizioPrimaNota.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DataInizioPrimaNota.Text = g_DataSelezionata
            g_DataInizioPrimaNota = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Unlike the balance date, invalid input is not blanked. It reverts to the last value in
    ''' g_DataInizioPrimaNota, and a valid entry is stored back there through DateValue.
    ''' </summary>
    Private Sub DataInizioPrimaNota_LostFocus(sender As Object, e As EventArgs) Handles DataInizioPrimaNota.LostFocus
        DataInizioPrimaNota.Text = ConvertiInData(DataInizioPrimaNota.Text)
        If IsDateCris(DataInizioPrimaNota.Text) = False Then
            DataInizioPrimaNota.Text = g_DataInizioPrimaNota
        Else
            g_DataInizioPrimaNota = DateValue(DataInizioPrimaNota.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same calendar pattern as the other date fields; the picked text is copied without a grid
    ''' reload.
    ''' </summary>
    Private Sub DataCreazioneAutomaticaMovimenti_DoubleClick(sender As Object, e As EventArgs) Handles DataCreazioneAutomaticaMovimenti.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataCreazioneAutomaticaMovimenti.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataCreazioneAutomaticaMovimenti.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    Private Sub Ordinamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Ordinamento.SelectedIndexChanged
        Call AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Column 3 gets the automatic icon when column 1 or column 2 holds a positive number;
    ''' otherwise it gets the manual icon. Val turns empty or non-numeric cells into 0, which gives
    ''' the manual icon. Errors on a row are ignored, and the loop moves on.
    ''' </summary>
    Sub ImpostaImmagini()
        Dim x As Integer
        On Error Resume Next
        For x = 0 To Griglia.RowCount - 1
            If Val(Griglia.Rows(x).Cells(1).FormattedValue) > 0 Or Val(Griglia.Rows(x).Cells(2).FormattedValue) > 0 Then
                Griglia.Rows(x).Cells(3).Value = ImmagineAutomatico.Image
            Else
                Griglia.Rows(x).Cells(3).Value = ImmagineManuale.Image
            End If
        Next
        On Error GoTo 0
    End Sub

    Private Sub Tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tipo.SelectedIndexChanged
        Call AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' The colour of Inserisci shows the edit mode. A positive Indice, meaning an existing movement
    ''' is loaded, takes Al's background colour. Otherwise the button takes Chiudi's colour and goes
    ''' back to the visual-style background.
    ''' </summary>
    Private Sub Indice_TextChanged(sender As Object, e As EventArgs) Handles Indice.TextChanged
        If Val(Indice.Text) > 0 Then
            Inserisci.BackColor = Al.BackColor
        Else
            Inserisci.BackColor = Chiudi.BackColor
            Inserisci.UseVisualStyleBackColor = True
        End If
    End Sub

End Class
