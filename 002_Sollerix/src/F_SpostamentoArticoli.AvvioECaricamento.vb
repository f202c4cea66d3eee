' Loads and prepares the form for moving articles between a departure and an arrival warehouse:
' the window's saved size, the header record, the filter lists, the warehouse lists and a proposed
' document number. Load fills every control in a fixed order. It sets today's date before
' proposing a number, because the number query uses that date's year. It lays out the grid before
' loading rows. When g_IndiceSchedaSpostamentoArticoli is nonzero, it opens on that record and
' then clears the global. Closing saves the threshold checkbox and the window size for the next
' opening. The procedures share ConnessioneDB and g_Comando, so each reader is closed before the
' next query runs.
Imports System.Data.OleDb
Partial Public Class F_SpostamentoArticoli
    Inherits System.Windows.Forms.Form

    Private Sub F_SpostamentoArticoli_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Without ResizeForm.ini the designer size is kept. With Full = "No", the stored size is
        ' applied and the form is centred, e.g. working height 1080 and form height 600 give Top =
        ' 540 - 300 = 240. With Full = "Si", the form opens maximised.
        If IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            Else
                If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                    Me.WindowState = FormWindowState.Maximized
                End If
            End If
        End If
    End Sub

    Private Sub F_SpostamentoArticoli_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each failing step is skipped, so the size is still saved even if closing the preview or
        ' writing the flag fails.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        ' Boolean.GetHashCode gives 1 for True and 0 for False, so the checkbox is stored as an
        ' integer and read back through Converti10 in Load.
        ScriviVarInteger("F_SpostamentoArticoli_AbilitaArticoliConQtaMaggioreDi", Me.AbilitaArticoliConQtaMaggioreDi.Checked.GetHashCode())
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Load and PulisciCampi set KeyPreview to False, so keys typed into child controls reach this
    ''' handler only while KeyPreview is turned on.
    ''' </summary>
    Private Sub F_SpostamentoArticoli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If GrigliaSpostamento.CurrentCell Is Nothing Then Exit Sub
        ' Backspace and Cancel leave the handler early, so they do not set CellaModificata.
        If e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Cancel) Then Exit Sub
        With GrigliaSpostamento
            Select Case .CurrentCell.ColumnIndex
                Case 0
                    ' Enter is swallowed in columns 0, 2 and 3, so it does not take its usual
                    ' action there.
                    If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
                Case 2
                    If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
                Case 3
                    If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
                    ' In the quantity column a typed dot becomes a comma, so both keys give the
                    ' same decimal separator.
                    If e.KeyChar = "." Then e.KeyChar = ","c
            End Select
        End With
        ' Any other key, in any column, marks the current cell as edited.
        CellaModificata = True
    End Sub

    Private Sub F_SpostamentoArticoli_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        On Error Resume Next
        With GrigliaSpostamento
            Select Case .CurrentCell.ColumnIndex
                Case 3
                    ' After each key release in column 3, the text being edited is converted to a
                    ' number and written to the cell, so the totals stay current while typing.
                    ' Errors, such as having no current cell, are skipped.
                    GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(3).Value = ConvertiInNumero(GrigliaSpostamento.Rows(GrigliaSpostamento.CurrentRow.Index).Cells(3).GetEditedFormattedValue(GrigliaSpostamento.CurrentRow.Index, DataGridViewDataErrorContexts.CurrentCellChange))
                    CalcolaTotali()
            End Select
        End With
        On Error GoTo 0
    End Sub

    Private Sub F_SpostamentoArticoli_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta Then
            Me.Icon = g_IconaForm
        End If
        Me.Text = "Sollerix    -    Spostamento Articoli"
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                ' For Access, the database file name without its extension is shown, e.g.
                ' Magazzino.mdb shows "Magazzino". Other database types leave the caption without
                ' a company name.
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select

        Dim tp As New ToolTip

        GrigliaSpostamento.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaSpostamento.DefaultCellStyle.ForeColor = Color.Black

        GrigliaTotaleArticoli.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaTotaleArticoli.DefaultCellStyle.ForeColor = Color.Black

        ' This must come before ProponiNumeroSpostamentoArticoli, which reads the year from this
        ' text through DateValue.
        DataSpostamentoArticoli.Text = Now.Date

        Call ProponiNumeroSpostamentoArticoli()

        ' The proposed quantity starts at 1 with g_DecimaliQta decimals and stays disabled.
        QtaProposta.Text = FormatNumber(ConvertiInNumero("1"), g_DecimaliQta)
        QtaProposta.Enabled = False

        InserisciGiacenzaArticolo.Checked = True

        ArticoliConQtaMaggioreDi.Text = FormatNumber(ConvertiInNumero("0"), g_DecimaliQta)
        ' The threshold box is enabled only while the restored checkbox is ticked.
        AbilitaArticoliConQtaMaggioreDi.Checked = Converti10(LeggiVarInteger("F_SpostamentoArticoli_AbilitaArticoliConQtaMaggioreDi"))
        ArticoliConQtaMaggioreDi.Enabled = AbilitaArticoliConQtaMaggioreDi.Checked

        LabelCampo1.Text = g_NomeCampo1Articolo
        LabelCampo2.Text = g_NomeCampo2Articolo
        LabelCampo3.Text = g_NomeCampo3Articolo
        LabelCampo4.Text = g_NomeCampo4Articolo

        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()

        CaricaMagazzini()

        ' The grid is laid out before CaricaRigheSpostamento fills it.
        Call DimensionaGriglia()
        Call CaricaRigheSpostamento()
        ' A nonzero global makes the form open on that record. Resetting it to 0 afterwards means
        ' the next opening starts blank. Setting Indice also switches the buttons to edit mode
        ' through Indice_TextChanged.
        If g_IndiceSchedaSpostamentoArticoli <> 0 Then
            PulisciCampi()
            Indice.Text = g_IndiceSchedaSpostamentoArticoli
            CaricaSpostamentoArticoli()
            g_IndiceSchedaSpostamentoArticoli = 0
        End If

        ' Cleared last, after every field has been filled.
        Modificato = False

        KeyPreview = False

    End Sub

    Private Sub Indice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indice.TextChanged
        On Error Resume Next
        ' Val of an empty or non-numeric index is 0, which means an unsaved record: "" gives
        ' "Crea" with delete and print disabled, while "15" gives "Salva" with both enabled.
        If Val(Indice.Text) = 0 Then
            SalvaSpostamentoArticoli.Text = "Crea"
            CancellaSpostamentoArticoli.Enabled = False
            StampaSpostamentoArticoli.Enabled = False
        Else
            SalvaSpostamentoArticoli.Text = "Salva"
            CancellaSpostamentoArticoli.Enabled = True
            StampaSpostamentoArticoli.Enabled = True
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills the two code combos and the two description combos in parallel, so a code and its
    ''' description share the same item index. Both sides then preselect the default warehouse.
    ''' </summary>
    Sub CaricaMagazzini()
        On Error Resume Next
        Me.CodiceMagazzinoPartenza.Text = ""
        Me.CodiceMagazzinoPartenza.Items.Clear()
        Me.CodiceMagazzinoArrivo.Text = ""
        Me.CodiceMagazzinoArrivo.Items.Clear()

        Me.MagazzinoPartenza.Text = ""
        Me.MagazzinoPartenza.Items.Clear()
        Me.MagazzinoArrivo.Text = ""
        Me.MagazzinoArrivo.Items.Clear()

        If g_EsistenzaPiuMagazzini Then
            ' VMagazzini holds the code in column 1 and the description in column 2. Reading stops
            ' at the first row with an empty code, or after row 99.
            For i As Integer = 1 To 99
                If VMagazzini(i, 1) <> "" Then
                    Me.CodiceMagazzinoPartenza.Items.Add(VMagazzini(i, 1))
                    Me.CodiceMagazzinoArrivo.Items.Add(VMagazzini(i, 1))

                    Me.MagazzinoPartenza.Items.Add(VMagazzini(i, 2))
                    Me.MagazzinoArrivo.Items.Add(VMagazzini(i, 2))
                Else : Exit For
                End If
            Next
        Else

            Me.CodiceMagazzinoPartenza.Items.Add(g_CodiceMagazzino)
            Me.CodiceMagazzinoArrivo.Items.Add(g_CodiceMagazzino)

            Me.MagazzinoPartenza.Items.Add(g_DescrizioneMagazzino)
            Me.MagazzinoArrivo.Items.Add(g_DescrizioneMagazzino)
        End If

        Me.CodiceMagazzinoPartenza.Text = g_CodiceMagazzino
        Me.CodiceMagazzinoArrivo.Text = g_CodiceMagazzino

        Me.MagazzinoPartenza.Text = g_DescrizioneMagazzino
        Me.MagazzinoArrivo.Text = g_DescrizioneMagazzino

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Reads the header of the record whose id is in Indice. If no row matches, the header fields
    ''' keep their values, but the rows are still reloaded.
    ''' </summary>
    Sub CaricaSpostamentoArticoli()
        Dim cmd As New OleDbCommand

        g_Comando = " select * from TabellaSpostamentoArticoli where indice = " & Val(Indice.Text) & " "
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB

        Dim rd As OleDbDataReader = cmd.ExecuteReader()
        If rd.HasRows Then
            rd.Read()
            Me.NumeroSpostamentoArticoli.Text = rd.Item("NumeroSpostamentoArticoli")
            Me.DataSpostamentoArticoli.Text = rd.Item("DataSpostamentoArticoli")
            ' Appending "" turns a null optional field into an empty string. The number and the
            ' date are assigned without this step.
            Me.DataRiferimentoSpostamentoArticoli.Text = rd.Item("DataRiferimentoSpostamentoArticoli") & ""
            Me.Annotazioni.Text = rd.Item("Annotazioni") & ""
        End If
        ' The reader is closed before CaricaRigheSpostamento runs its own query on the same
        ' connection.
        rd.Close()

        Call CaricaRigheSpostamento()

        Modificato = False
    End Sub

    ''' <summary>
    ''' Returns True when the caller may go on, either after a completed save or when the user
    ''' declines to save. It returns False on Cancel or on a failed save.
    ''' </summary>
    Function VerificaModificato() As Boolean
        ' The button flags add up as 1 + 2 = 3, the Yes/No/Cancel set, plus the question icon.
        Select Case MsgBox("Salvare le modifiche apportate?", vbOKCancel + vbQuestion + vbAbortRetryIgnore)
            Case vbYes
                Call SalvaSpostamentoArticoli_Click("", AcceptButton)
                ' RegistrazioneCompletata is read after the save handler has run, to report
                ' whether the record was actually stored.
                If RegistrazioneCompletata Then
                    Return True
                Else
                    Return False
                End If
            Case vbNo
                Return True
            Case vbCancel
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Checks run in order, and only the first failure is reported. It shows a message, moves focus
    ''' to the field where there is one and returns False. Otherwise the initial True stands.
    ''' </summary>
    Function ControllaCampi() As Boolean

        ControllaCampi = True
        If Not IsDateCris(DataSpostamentoArticoli.Text) Then
            MsgBox("Attenzione data non corretta!", MsgBoxStyle.Critical)
            DataSpostamentoArticoli.Focus()
            Return False
        ElseIf Not IsDateCris(Me.DataRiferimentoSpostamentoArticoli.Text) Then
            MsgBox("Attenzione inserire correttamente la data di riferimento!", MsgBoxStyle.Critical)
            Me.DataRiferimentoSpostamentoArticoli.Focus()
            Return False
        ElseIf Val(NumeroSpostamentoArticoli.Text) <= 0 Then
            MsgBox("Attenzione numero non corretto!", MsgBoxStyle.Critical)
            NumeroSpostamentoArticoli.Focus()
            Return False
        ElseIf GrigliaSpostamento.RowCount = 1 Then
            MsgBox("Attenzione, inserire gli articoli da spostare!", MsgBoxStyle.Critical)
            Return False
        Else

        End If
    End Function

    ''' <summary>
    ''' Emptying Indice puts the form back in "Crea" mode through Indice_TextChanged. The document
    ''' number is not changed here.
    ''' </summary>
    Sub PulisciCampi()
        Indice.Text = ""
        DataSpostamentoArticoli.Text = Now.Date
        Me.DataRiferimentoSpostamentoArticoli.Text = ""
        Me.Annotazioni.Text = ""
        Me.CodiceMagazzinoPartenza.Text = g_CodiceMagazzino
        Me.CodiceMagazzinoArrivo.Text = g_CodiceMagazzino
        Me.MagazzinoPartenza.Text = g_DescrizioneMagazzino
        Me.MagazzinoArrivo.Text = g_DescrizioneMagazzino

        Call DimensionaGriglia()

        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Rebuilds the Campo1 filter list and keeps the text already typed across the Items.Clear
    ''' call. The other three CaricaCampo procedures do the same for Campo2 to Campo4.
    ''' </summary>
    Sub CaricaCampo1()
        On Error GoTo FineCaricamento
        Dim CampoApp As String

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        CampoApp = Me.Campo1.Text
        Me.Campo1.Text = ""
        Me.Campo1.Items.Clear()
        Me.Campo1.Text = CampoApp

        ' A blank first item lets the user choose no value.
        Me.Campo1.Items.Add("")

        ' GROUP BY returns each non-empty value once, sorted.
        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            While Lettore.Read()
                Me.Campo1.Items.Add(Lettore.Item("Campo1"))
            End While
        End If
' Any error jumps here, so an open reader is closed before the next query uses the shared
' connection.
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()
        On Error GoTo 0
    End Sub

    Sub CaricaCampo2()
        On Error GoTo FineCaricamento
        Dim CampoApp As String

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        CampoApp = Me.Campo2.Text
        Me.Campo2.Text = ""
        Me.Campo2.Items.Clear()
        Me.Campo2.Text = CampoApp

        Me.Campo2.Items.Add("")

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            While Lettore.Read()
                Me.Campo2.Items.Add(Lettore.Item("Campo2"))
            End While
        End If
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()
        On Error GoTo 0
    End Sub

    Sub CaricaCampo3()
        On Error GoTo FineCaricamento
        Dim CampoApp As String

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        CampoApp = Me.Campo3.Text
        Me.Campo3.Text = ""
        Me.Campo3.Items.Clear()
        Me.Campo3.Text = CampoApp

        Me.Campo3.Items.Add("")

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            While Lettore.Read()
                Me.Campo3.Items.Add(Lettore.Item("Campo3"))
            End While
        End If
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()
        On Error GoTo 0
    End Sub

    Sub CaricaCampo4()
        On Error GoTo FineCaricamento
        Dim CampoApp As String

        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        CampoApp = Me.Campo4.Text
        Me.Campo4.Text = ""
        Me.Campo4.Items.Clear()
        Me.Campo4.Text = CampoApp

        Me.Campo4.Items.Add("")

        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            While Lettore.Read()
                Me.Campo4.Items.Add(Lettore.Item("Campo4"))
            End While
        End If
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Proposes the next number within the year of the document date and within the same
    ''' CodiceSpostamentoArticoli.
    ''' </summary>
    Sub ProponiNumeroSpostamentoArticoli()


        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        g_Comando = " Select NumeroSpostamentoArticoli FROM TabellaSpostamentoArticoli WHERE year(datevalue(DataSpostamentoArticoli)) = " & Year(DateValue(Me.DataSpostamentoArticoli.Text)) & "  and CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' order by NumeroSpostamentoArticoli desc"

        ' For cloud archives the query is passed through TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        ' Sorting in descending order puts the highest number first, so existing numbers 7, 5 and
        ' 3 propose 8. With no rows for that year and code, the proposal is 1.
        If Lettore.HasRows = True Then
            Lettore.Read()
            Me.NumeroSpostamentoArticoli.Text = Lettore.Item("NumeroSpostamentoArticoli") + 1
        Else
            Me.NumeroSpostamentoArticoli.Text = "1"
        End If
        Lettore.Close()
    End Sub

End Class
