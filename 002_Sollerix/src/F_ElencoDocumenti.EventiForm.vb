' Runs the lifecycle of the document-list form. On load it sets the title and grid fonts, restores
' the filter fields saved in the previous session, fills the lookup combo boxes from ConnessioneDB
' and calls AggiornaGriglia. On show it restores the saved size or maximized state, and on each
' activation it returns the grid to a remembered scroll position and row. On closing it saves the
' filters and the size. The globals g_PrimaRigaVisualizzata and g_RigaSelezionataElencoDocumenti
' carry the grid position between activations and are reset to zero on close.
Imports System.Data.OleDb
Imports System.IO
Partial Public Class F_ElencoDocumenti
    Inherits System.Windows.Forms.Form

    Private Sub F_ElencoDocumenti_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Sizing applies only when the shared ini file exists. "Full" set to "No" uses the stored
        ' Width and Height, "Si" maximizes, and any other value leaves the designer size.
        If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Centres the form using integer division: a working area 1000 high and a form 600
                ' high give Top = 500 - 300 = 200.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

    Private Sub F_ElencoDocumenti_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Errors are skipped, so a stored row index past the current row count does not stop
        ' activation.
        On Error Resume Next

        ' Zero means nothing is remembered, so row 0 is never restored this way. The scroll
        ' position is used once and cleared, while the selected row is reapplied on every
        ' activation until the form closes.
        If g_PrimaRigaVisualizzata <> 0 Then
            Griglia.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzata
            g_PrimaRigaVisualizzata = 0
        End If

        If g_RigaSelezionataElencoDocumenti <> 0 Then
            Griglia.Focus()
            Griglia.Rows(g_RigaSelezionataElencoDocumenti).Selected = True
            ' Indice mirrors the first cell of the reselected row.
            Indice.Text = Griglia.Rows(g_RigaSelezionataElencoDocumenti).Cells.Item(0).FormattedValue
            Griglia.Focus()
        End If

        On Error GoTo 0

    End Sub

    Private Sub F_ElencoDocumenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next

        Call F_AnteprimaDiStampa.Close()

        ' Cleared so the next opening does not jump to a stale row.
        g_RigaSelezionataElencoDocumenti = 0
        g_PrimaRigaVisualizzata = 0

        ' Dal, Al and the four customer fields saved here are read back in Load through
        ' LeggiVarString.
        Call ScriviVarString("F_ElencoDocumenti_CodiceDocumento", CodiceDocumento.Text)
        Call ScriviVarString("F_ElencoDocumenti_TipoDocumento", TipoDocumento.Text)
        Call ScriviVarString("F_ElencoDocumenti_Dal", Dal.Text)
        Call ScriviVarString("F_ElencoDocumenti_Al", Al.Text)
        Call ScriviVarString("F_ElencoDocumenti_IndiceAnagrafica", IndiceAnagrafica.Text)
        Call ScriviVarString("F_ElencoDocumenti_CodiceAnagrafica", CodiceAnagrafica.Text)
        Call ScriviVarString("F_ElencoDocumenti_RagioneSociale", RagioneSociale.Text)
        Call ScriviVarString("F_ElencoDocumenti_PartitaIva", PartitaIva.Text)

        Call SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)

        On Error GoTo 0

    End Sub

    Private Sub F_ElencoDocumenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Elenco Documenti"

        Select Case g_TipoDatabaseUtilizzato
            Case Is = "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case Is = "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select

        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        Dal.Text = LeggiVarString("F_ElencoDocumenti_Dal")
        Al.Text = LeggiVarString("F_ElencoDocumenti_Al")

        If LeggiVarString("LabelCampoAltro_Anagrafica") <> "" Then LabelAltro.Text = LeggiVarString("LabelCampoAltro_Anagrafica") & " ..."

        ' The flag is True only while CaricaDocumenti runs, so code that tests it can tell this
        ' fill apart from a user change.
        NonFareSelectChangeCodiceDocumento = True
        Call CaricaDocumenti()
        NonFareSelectChangeCodiceDocumento = False

        Call CaricaComboRagioneSociale()

        ' The customer fields are restored only after their combo has been filled.
        IndiceAnagrafica.Text = LeggiVarString("F_ElencoDocumenti_IndiceAnagrafica")
        CodiceAnagrafica.Text = LeggiVarString("F_ElencoDocumenti_CodiceAnagrafica")
        RagioneSociale.Text = LeggiVarString("F_ElencoDocumenti_RagioneSociale")
        PartitaIva.Text = LeggiVarString("F_ElencoDocumenti_PartitaIva")

        SoloFatturati.TabStop = False
        SoloNonFatturati.TabStop = False
        Tutti.TabStop = False

        DelimitatorePuntoeVirgola.TabStop = False
        DelimitatoreTab.TabStop = False

        Call CaricaAgenti()
        Call CaricaBanche()
        Call CaricaPagamenti()
        Call CaricaRiferimenti()

        Call CaricaCausale()
        Call CaricaAltro()

        Call CaricaVettori()

        ' With no saved start date, the filter starts on the first of January of the current year.
        If Dal.Text = "" Then Dal.Text = "01/01/" & Now.Year

        Al.Focus()
        Call AggiornaGriglia()

    End Sub

    Sub CaricaAgenti()
        On Error Resume Next

        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim lastText As String

        ' The text is saved before Items.Clear and put back afterwards, so the agent already shown
        ' survives a reload.
        lastText = Agente.Text
        Agente.Text = ""
        Agente.Items.Clear()
        Agente.Text = lastText

        lastText = CodiceAgente.Text
        CodiceAgente.Text = ""
        CodiceAgente.Items.Clear()
        CodiceAgente.Text = lastText

        ' A blank first entry in both combos allows an empty filter and keeps their indices
        ' aligned.
        CodiceAgente.Items.Add("")
        Agente.Items.Add("")

        g_Comando = "Select Codice, Agente FROM TabellaAgenti WHERE Attivo = 1 ORDER BY Agente "

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        dr = cmd.ExecuteReader
        ' Codes and names are added in the same loop, so index i in CodiceAgente matches index i
        ' in Agente. Only active agents are loaded, ordered by name.
        If dr IsNot Nothing AndAlso dr.HasRows Then
            While dr.Read
                CodiceAgente.Items.Add(dr.Item("Codice"))
                Agente.Items.Add(dr.Item("Agente"))
            End While
        End If
        ' Under On Error Resume Next, a failed ExecuteReader leaves dr as Nothing, and the error
        ' from Close is skipped.
        dr.Close()

        On Error GoTo 0

    End Sub
    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    Sub CaricaVettori()
        On Error Resume Next

        Dim cmd As New OleDbCommand

        ' Unlike CaricaAgenti, the current text is not preserved here. Only records flagged
        ' Vettore = 1 are loaded, paired by index as with the agents.
        CodiceVettore.Items.Clear()
        Vettore.Items.Clear()

        CodiceVettore.Items.Add("")
        Vettore.Items.Add("")

        g_Comando = " select Codice, RagioneSociale from TabellaAnagrafiche where Vettore = 1 ORDER by RagioneSociale "
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB

        Dim dr As OleDbDataReader = cmd.ExecuteReader


        If dr IsNot Nothing AndAlso dr.HasRows Then
            While dr.Read
                CodiceVettore.Items.Add(dr.Item("Codice"))
                Vettore.Items.Add(dr.Item("RagioneSociale"))
            End While
        End If
        dr.Close()
        On Error GoTo 0

    End Sub

End Class
