' When shown, the form restores its size from ResizeForm.ini in the shared folder, and when
' closing it hands its size and window state to SalvaDimensioniDelForm. On load it fills the
' filter combos, the year list and the warehouse combos, then calls Aggiorna to fill
' GrigliaEvasioneArticoli. On activation it reruns Aggiorna once if AggiornaInActivate is set, and
' it scrolls the grid to g_PrimaRigaVisualizzata, clearing each flag after use. With KeyPreview
' set, its KeyPress handler sees keys typed into the grid.
Imports System.IO

Partial Public Class F_GestioneEvasi
    Inherits System.Windows.Forms.Form

    Private Sub F_GestioneEvasi_Shown(ByVal sender As Object, _
                               ByVal e As EventArgs) Handles Me.Shown
        Dim Wrk As Rectangle
        'Ripristino Dimensione e Posizione
        If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") = True Then
            ' A Full value of "No" applies the saved width and height and centres the form, "Si"
            ' maximizes it, and any other value keeps the designer size.
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = CInt(LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False))
                Me.Height = CInt(LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False))
                Wrk = My.Computer.Screen.WorkingArea
                ' Integer division centres the form, e.g. a 1040-high working area and a 600-high
                ' form give Top = 520 - 300 = 220.
                Me.Top = Wrk.Height \ 2 - Me.Height \ 2
                Wrk = My.Computer.Screen.WorkingArea
                Me.Left = Wrk.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
        'Ripristino Dimensione e Posizione-------------
    End Sub

    Private Sub F_GestioneEvasi_FormClosing(ByVal sender As Object, _
                                      ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'Salvo le Dimensioni attuali del Form in un ini / registry
        SalvaDimensioniDelForm(Me.Name, CStr(Me.Width), CStr(Me.Height), Me.WindowState)
        'Salvo le Dimensioni attuali del Form in un ini / registry
    End Sub

    Private Sub F_GestioneEvasi_Activated(ByVal sender As Object, _
                                      ByVal e As EventArgs) Handles Me.Activated
        ' The flag is cleared after the refresh, so only the first activation after it is set
        ' reloads the grid.
        If AggiornaInActivate = True Then
            Aggiorna()
            AggiornaInActivate = False
        End If

        ' Zero means there is nothing to restore, so row 0 is never restored explicitly. The value
        ' is reset so the scroll happens only once.
        If g_PrimaRigaVisualizzata <> 0 Then
            GrigliaEvasioneArticoli.FirstDisplayedScrollingRowIndex = CInt(g_PrimaRigaVisualizzata)
            g_PrimaRigaVisualizzata = 0
        End If
    End Sub

    Private Sub F_GestioneEvasi_KeyPress(ByVal sender As Object,
                                         ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Dim Colonna As Integer
        Dim AsciiChar As Short

        If GrigliaEvasioneArticoli.CurrentCell Is Nothing Then Exit Sub
        ' Backspace and char 3 return before the column and Esc checks, so they reach the control
        ' unchanged.
        If e.KeyChar = Chr(8) Or e.KeyChar = Chr(3) Then Exit Sub
        Colonna = GrigliaEvasioneArticoli.CurrentCell.ColumnIndex
        Select Case Colonna
            ' In column 9, Enter is marked handled and a typed '.' becomes ',', so decimals reach
            ' the cell with a comma.
            Case 9
                If e.KeyChar = Chr(13) Then
                    e.Handled = True
                End If
                If e.KeyChar = "." Then e.KeyChar = ","c
        End Select

        AsciiChar = CShort(Asc(e.KeyChar))
        ' Esc clears the grid selection and moves focus to MeseCorrente.
        If AsciiChar = 27 Then 'esc --> Esce da Modifica
            GrigliaEvasioneArticoli.ClearSelection()
            MeseCorrente.Focus()
        End If
    End Sub

    Private Sub F_GestioneEvasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Anni As Integer
        Dim TipoDB As String

        'Imposto l'Icona del Form se richiesto-------------------------------------------
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        Text = "Sollerix    -    Evasione Articoli"
        TipoDB = g_TipoDatabaseUtilizzato
        Select Case TipoDB
            Case "Access"
                Text = Text + "    -    Azienda: " + Chr(34) + Path.GetFileNameWithoutExtension(g_DBNome) + Chr(34)
            Case "SQLServerLocale"
                Text = Text + "    -    Azienda: " + Chr(34) + g_NomeDatabaseSQLLocale + Chr(34)
        End Select

        GrigliaEvasioneArticoli.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        GrigliaEvasioneArticoli.DefaultCellStyle.ForeColor = Color.Black

        CaricaComboRagioneSociale()
        CaricaDocumenti()
        CaricaRiferimenti()
        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()
        CaricaCampo5()

        'Carico il combo degli ANNI
        Anno.Items.Add("")
        ' With the current year Y, the list gets a blank entry followed by Y+1 down to Y-5, seven
        ' years in all.
        For Anni = -1 To 5
            Anno.Items.Add(Year(Now) - Anni)
        Next
        'Carico il combo degli ANNI

        NonFareSelectedIndexChangedMagazzini = True
        CaricaMagazzini()
        If g_EsistenzaPiuMagazzini = True Then
            Magazzino.Enabled = True
            LabelMagazzino.BackColor = System.Drawing.Color.FromArgb(162, 162, 128)
        Else
            Magazzino.Enabled = False
            LabelMagazzino.BackColor = System.Drawing.Color.Silver
        End If
        NonFareSelectedIndexChangedMagazzini = False

        Aggiorna()
        ' The progress bar is set back to empty after the initial Aggiorna.
        ProgressBarMenu.Value = 0
        ' With KeyPreview on, the form's KeyPress also receives keys sent to its controls.
        KeyPreview = True
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Close()
    End Sub


    Public Sub CaricaMagazzini()

        ' Any runtime error in this method is skipped and execution continues with the next
        ' statement.
        On Error Resume Next

        Dim c As Integer

        CodiceMagazzino.Text = ""
        CodiceMagazzino.Items.Clear()

        Magazzino.Text = ""
        Magazzino.Items.Clear()

        If g_EsistenzaPiuMagazzini = True Then
            CodiceMagazzino.Items.Add("Tutti")
            Magazzino.Items.Add("Tutti")
            ' Codes and descriptions are added in the same order after "Tutti", so both combos
            ' share indices. The loop stops at the first empty code or after 99 entries.
            For c = 1 To 99
                If VMagazzini(c, 1) <> "" Then
                    CodiceMagazzino.Items.Add(VMagazzini(c, 1))
                    Magazzino.Items.Add(VMagazzini(c, 2))
                Else
                    Exit For
                End If
            Next
        Else
            CodiceMagazzino.Items.Add(g_CodiceMagazzino)
            Magazzino.Items.Add(g_DescrizioneMagazzino)
        End If


        ' Whichever branch ran, both combos end up showing the current warehouse code and
        ' description.
        CodiceMagazzino.Text = g_CodiceMagazzino
        Magazzino.Text = g_DescrizioneMagazzino

        On Error GoTo 0
    End Sub

End Class
