' Code for a service-sheet form that loads the sheet's item rows into the RigheAssistenza grid,
' sums their taxable, tax and gross columns into total labels, and keeps a progress slider in step
' with a list of status texts. It also drives a panel for turning the sheet into another document.
' In that panel, picking a document code loads its type and numbering group, then its series, then
' proposes the next number, and the clash check confirms the number is free. Queries run on the
' shared ConnessioneDB, and several build their text in the shared g_Comando. The text and slider
' handlers only raise Modificato.
Imports System.Data.OleDb
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks VArticoloPerRiallineamentiCloud column 1 from index 1 and stops at the first empty
    ''' code or after 5000 entries. Each code adds two UPDATEs that set RiallineaGiacenzePerCloud =
    ''' 1, one on the article and one on its warehouse association rows. Everything is sent as one
    ''' batch in a single ExecuteNonQuery. Example: codes "A", "B", then "" produce four statements
    ''' in one command.
    ''' </summary>
    Public Sub ImpostaArticoliDaRialliearePerCloud()
        Dim OleDbCommand1 As New OleDb.OleDbCommand()
        Dim Comando As String = ""
        For c As Integer = 1 To 5000
            If VArticoloPerRiallineamentiCloud(c, 1) <> "" Then
                g_Comando = "UPDATE TabellaArticoli SET "
                g_Comando += "RiallineaGiacenzePerCloud = 1 "
                g_Comando += "WHERE Codice = '" & ConvertiInStringa(VArticoloPerRiallineamentiCloud(c, 1)) & "'; "
                g_Comando += "UPDATE TabellaMagazziniAssociataArticoli SET "
                g_Comando += "RiallineaGiacenzePerCloud = 1 "
                g_Comando += "WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(VArticoloPerRiallineamentiCloud(c, 1)) & "' "
                ' g_Comando holds only the current code's pair of statements. Comando builds up
                ' across iterations, with ";" closing each pair.
                Comando += g_Comando & ";"
            Else
                Exit For
            End If
        Next
        ' If the very first entry is empty, Comando stays "" and no command is sent.
        If Comando <> "" Then
            ' The whole batch goes through TraduciQueryPerSQL on every call, whatever the value of
            ' g_ArchivioinCloud.
            Comando = TraduciQueryPerSQL(Comando)
            OleDbCommand1.CommandText = Comando
            OleDbCommand1.Connection = ConnessioneDB
            OleDbCommand1.ExecuteNonQuery()
            OleDbCommand1.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the stored rows of this sheet. RowCount = 1 clears earlier rows. Each
    ''' record then adds a row and fills index contatoreinfo, which counts up from 0, so the grid
    ''' ends with one more row than there are records and the last row stays unfilled.
    ''' NonFareControlloEsistenzaArticoloRipetuto stays True while cells are written and is set back
    ''' to False at the end.
    ''' </summary>
    Public Sub CaricaRighe()
        Dim OleDbCommand1 As New OleDb.OleDbCommand()
        NonFareControlloEsistenzaArticoloRipetuto = True

        RigheAssistenza.RowCount = 1
        ' "order by indice" keeps rows in saved order. Val turns non-numeric text in Indice into
        ' 0, so the query then matches IndiceSchedaAssistenza = 0.
        Dim OpenQuery As String = "Select * FROM TabellaRigheSchedaAssistenza where IndiceSchedaAssistenza = " & Val(Indice.Text) & " order by indice "


        OleDbCommand1.CommandText = OpenQuery
        OleDbCommand1.Connection = ConnessioneDB
        Dim OleDbDataReader1 As OleDb.OleDbDataReader = OleDbCommand1.ExecuteReader
        Dim contatoreinfo As Integer = 0
        If OleDbDataReader1.HasRows Then
            Do While OleDbDataReader1.Read()

                RigheAssistenza.Rows.Add()

                RigheAssistenza.Rows(contatoreinfo).Cells(0).Value = OleDbDataReader1.Item("Codice")
                RigheAssistenza.Rows(contatoreinfo).Cells(1).Value = OleDbDataReader1.Item("Descrizione")
                RigheAssistenza.Rows(contatoreinfo).Cells(2).Value = OleDbDataReader1.Item("UM")
                ' Quantity, price and total follow the same rule. A non-null value is formatted
                ' with its own decimal setting, and a value that reads back as 0 becomes blank.
                ' Example: Qta 2.5 with g_DecimaliQta = 2 shows two decimals, while Qta 0 shows
                ' "".
                If Not IsDBNull(OleDbDataReader1.Item("Qta")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(3).Value = FormatNumber(OleDbDataReader1.Item("Qta"), g_DecimaliQta)
                    If CDbl(RigheAssistenza.Rows(contatoreinfo).Cells(3).Value) = 0 Then RigheAssistenza.Rows(contatoreinfo).Cells(3).Value = ""
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(3).Value = ""
                End If
                If Not IsDBNull(OleDbDataReader1.Item("PrezzoUnitario")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(4).Value = FormatNumber(OleDbDataReader1.Item("PrezzoUnitario"), g_DecimaliPrezzo)
                    If CDbl(RigheAssistenza.Rows(contatoreinfo).Cells(4).Value) = 0 Then RigheAssistenza.Rows(contatoreinfo).Cells(4).Value = ""
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(4).Value = ""
                End If

                ' The text form of the discount is copied as stored; only a null becomes "".
                If Not IsDBNull(OleDbDataReader1.Item("ScontoTEXT")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(5).Value = OleDbDataReader1.Item("ScontoTEXT")
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(5).Value = ""
                End If


                ' Sconto1 and Sconto2 are copied unformatted, but zero is still blanked, as for
                ' the formatted columns.
                If Not IsDBNull(OleDbDataReader1.Item("Sconto1")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(6).Value = OleDbDataReader1.Item("Sconto1")
                    If CDbl(RigheAssistenza.Rows(contatoreinfo).Cells(6).Value) = 0 Then RigheAssistenza.Rows(contatoreinfo).Cells(6).Value = ""
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(6).Value = ""
                End If

                If Not IsDBNull(OleDbDataReader1.Item("Sconto2")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(7).Value = OleDbDataReader1.Item("Sconto2")
                    If CDbl(RigheAssistenza.Rows(contatoreinfo).Cells(7).Value) = 0 Then RigheAssistenza.Rows(contatoreinfo).Cells(7).Value = ""
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(7).Value = ""
                End If

                ' CodiceIva, Articolo, Scarica and Seriale are copied with no null check, so a
                ' database null lands in the cell as DBNull.
                RigheAssistenza.Rows(contatoreinfo).Cells(8).Value = OleDbDataReader1.Item("CodiceIva")
                If Not IsDBNull(OleDbDataReader1.Item("Totale")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(9).Value = FormatNumber(OleDbDataReader1.Item("Totale"), g_DecimaliValuta)
                    If CDbl(RigheAssistenza.Rows(contatoreinfo).Cells(9).Value) = 0 Then RigheAssistenza.Rows(contatoreinfo).Cells(9).Value = ""
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(9).Value = ""
                End If
                RigheAssistenza.Rows(contatoreinfo).Cells(NumColArticolo).Value = OleDbDataReader1.Item("Articolo")
                RigheAssistenza.Rows(contatoreinfo).Cells(NumColScarica).Value = OleDbDataReader1.Item("Scarica")
                RigheAssistenza.Rows(contatoreinfo).Cells(NumColSeriale).Value = OleDbDataReader1.Item("Seriale")


                ' Imponibile, Iva and Ivato are kept raw, and zero is not blanked. CalcolaTotali
                ' sums these three cells, with Iva at fixed column 16.
                If Not IsDBNull(OleDbDataReader1.Item("Imponibile")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(NumColImponibile).Value = OleDbDataReader1.Item("Imponibile")
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(NumColImponibile).Value = ""
                End If

                If Not IsDBNull(OleDbDataReader1.Item("Iva")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(16).Value = OleDbDataReader1.Item("Iva")
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(16).Value = ""
                End If

                If Not IsDBNull(OleDbDataReader1.Item("Ivato")) Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(NumColIvato).Value = OleDbDataReader1.Item("Ivato")
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(NumColIvato).Value = ""
                End If

                ' A non-empty warehouse code is shown as "code - description". Example: code "01"
                ' becomes "01 - " followed by what TrovaDescrizioneCodiceMagazzino returns.
                If OleDbDataReader1.Item("CodiceMagazzino") <> "" Then
                    RigheAssistenza.Rows(contatoreinfo).Cells(NumColCodiceMagazzino).Value = OleDbDataReader1.Item("CodiceMagazzino") & " - " & TrovaDescrizioneCodiceMagazzino(OleDbDataReader1.Item("CodiceMagazzino"))
                Else
                    RigheAssistenza.Rows(contatoreinfo).Cells(NumColCodiceMagazzino).Value = ""
                End If

                contatoreinfo = contatoreinfo + 1
            Loop
        End If
        OleDbDataReader1.Close()

        ' Leaves no row selected and clears InfoRighe once loading is done.
        RigheAssistenza.ClearSelection()
        InfoRighe.Text = ""
        NonFareControlloEsistenzaArticoloRipetuto = False
    End Sub
    Private Sub InterventoRiparazioneRichiesta_TextChanged(sender As Object, e As System.EventArgs) Handles InterventoRiparazioneRichiesta.TextChanged
        Modificato = True
    End Sub

    Private Sub InterventoRiparazioneEffettuata_TextChanged(sender As Object, e As System.EventArgs) Handles InterventoRiparazioneEffettuata.TextChanged
        Modificato = True
    End Sub

    Private Sub Annotazioni_TextChanged(sender As Object, e As System.EventArgs) Handles Annotazioni.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Sums the formatted Imponibile, column-16 Iva and Ivato cells of every row, the blank last
    ''' row included, after ConvertiInNumeroPerDB. Each total is written with g_DecimaliValuta
    ''' decimals and a trailing euro sign. Example: imponibile 100 and 50 with two decimals gives
    ''' 150 shown with two decimals, then " €".
    ''' </summary>
    Public Sub CalcolaTotali()

        Dim TotIva As Double = 0.0
        Dim TotImponibile As Double = 0.0
        Dim Totale As Double = 0.0
        For cont As Integer = 0 To RigheAssistenza.RowCount - 1
            TotImponibile = TotImponibile + ConvertiInNumeroPerDB(RigheAssistenza.Rows(cont).Cells(NumColImponibile).FormattedValue)
            TotIva = TotIva + ConvertiInNumeroPerDB(RigheAssistenza.Rows(cont).Cells(16).FormattedValue)
            Totale = Totale + ConvertiInNumeroPerDB(RigheAssistenza.Rows(cont).Cells(NumColIvato).FormattedValue)
        Next
        TotaleImponibile.Text = "" & FormatNumber(TotImponibile, g_DecimaliValuta) & " " & ChrW(&H20AC)
        TotaleIva.Text = "" & FormatNumber(TotIva, g_DecimaliValuta) & " " & ChrW(&H20AC)
        TotaleDocumento.Text = "" & FormatNumber(Totale, g_DecimaliValuta) & " " & ChrW(&H20AC)
    End Sub

    ''' <summary>
    ''' Uses the slider value as an index into the combo's items. With items "a", "b", "c" and value
    ''' 2, both the combo and the label show "c". An empty list exits early. If the index is out of
    ''' range, On Error Resume Next skips the failing assignment, so the old text stays.
    ''' </summary>
    Public Sub AggiornaStatoAvanzamento()
        On Error Resume Next

        If ComboStatiAvanzamento.Items.Count = 0 Then Exit Sub

        ComboStatiAvanzamento.Text = ComboStatiAvanzamento.Items.Item(AvanzamentoRiparazione.Value)
        LabelAvanzamentoRiparazione.Text = ComboStatiAvanzamento.Items.Item(AvanzamentoRiparazione.Value)

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Modificato is raised on MouseUp rather than in ValueChanged. ValueChanged also fires when
    ''' code sets the slider, and that path only refreshes the labels.
    ''' </summary>
    Private Sub AvanzamentoRiparazione_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AvanzamentoRiparazione.MouseUp
        Modificato = True
    End Sub

    Private Sub AvanzamentoRiparazione_ValueChanged(sender As Object, e As System.EventArgs) Handles AvanzamentoRiparazione.ValueChanged
        AggiornaStatoAvanzamento()
    End Sub

    ''' <summary>
    ''' Disposes the default F_DatiCombo instance and ignores the error if none exists, so the next
    ''' reference creates a fresh form. The title and g_RiferimentoCombo include the sheet code, so
    ''' each code has its own list of states. AggiornaStatiAvanzamento is raised before the dialog
    ''' opens, and g_RiferimentoCombo is cleared once it closes.
    ''' </summary>
    Private Sub ConfiguraStatiAvanzamento_Click(sender As Object, e As System.EventArgs) Handles ConfiguraStatiAvanzamento.Click
        On Error Resume Next

        F_DatiCombo.Dispose()

        On Error GoTo 0

        F_DatiCombo.LabelTitolo.Text = "Stati Avanzamento (" & CodiceSchedaAssistenza.Text & ")"

        g_RiferimentoCombo = "F_SchedaAssistenza_StatiAvanzamento_" & CodiceSchedaAssistenza.Text

        AggiornaStatiAvanzamento = True

        F_DatiCombo.ShowDialog()
        F_SchedaAssistenza_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes

        g_RiferimentoCombo = ""


    End Sub

    Private Sub StatoSchedaAssistenza_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles StatoIntervento.SelectedIndexChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Toggles the conversion panel. Opening it relabels the close button "Annulla", proposes a
    ''' number, and places the panel over GroupBoxDestinazione. For "INT" the panel spans the
    ''' destination and annotation boxes plus 4; for "RIP" it spans the article-information and
    ''' annotation boxes plus 4. Any other code keeps the earlier width.
    ''' </summary>
    Private Sub TrasformaDocumento_Click(sender As Object, e As System.EventArgs) Handles TrasformaDocumento.Click

        If GroupBoxTrasformaIn.Visible = True Then

            GroupBoxTrasformaIn.Visible = False

        Else

            ChiudiGeneraDocumento.Text = "Annulla"

            ProponiNumeroDocumentoTrasforma()

            GroupBoxTrasformaIn.Location = GroupBoxDestinazione.Location

            Select Case CodiceSchedaAssistenza.Text
                Case "INT"
                    GroupBoxTrasformaIn.Width = GroupBoxDestinazione.Width + GroupBoxAnnotazioni.Width + 4
                Case "RIP"
                    GroupBoxTrasformaIn.Width = GroupBoxInformazioniArticolo.Width + GroupBoxAnnotazioni.Width + 4
            End Select
            GroupBoxTrasformaIn.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

            GroupBoxTrasformaIn.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Clears the series first, so a code with no matching row leaves it blank. Otherwise Serie
    ''' comes from the first row read.
    ''' </summary>
    Public Sub CaricaSerieTrasforma()
        Dim OleDbCommand1 As New OleDb.OleDbCommand()
        SerieDocumentoTrasforma.Text = ""

        g_Comando = "Select Serie FROM TabellaTipiDiDocumenti WHERE codice = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "'"
        OleDbCommand1.CommandText = g_Comando
        OleDbCommand1.Connection = ConnessioneDB
        Dim OleDbDataReader1 As OleDb.OleDbDataReader = OleDbCommand1.ExecuteReader
        If OleDbDataReader1.HasRows Then
            OleDbDataReader1.Read()
            SerieDocumentoTrasforma.Text = OleDbDataReader1.Item("Serie")
        End If
        OleDbDataReader1.Close()

    End Sub

    ''' <summary>
    ''' Unlike the series, the type and group are left as they were when no row matches the code.
    ''' </summary>
    Public Sub CaricaTipoDocumentoTrasforma()
        Dim OleDbCommand1 As New OleDb.OleDbCommand()

        g_Comando = "Select Documento, Gruppo FROM TabellaTipiDiDocumenti where Codice = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "' "
        OleDbCommand1.CommandText = g_Comando
        OleDbCommand1.Connection = ConnessioneDB
        Dim OleDbDataReader1 As OleDb.OleDbDataReader = OleDbCommand1.ExecuteReader
        If OleDbDataReader1.HasRows Then
            OleDbDataReader1.Read()
            TipoDocumentoTrasforma.Text = OleDbDataReader1.Item("Documento")
            GruppoNumerazioneTrasforma.Text = OleDbDataReader1.Item("Gruppo")
        End If
        OleDbDataReader1.Close()

    End Sub

    ''' <summary>
    ''' KeyDown and KeyPress are both swallowed, so typing never changes the series. Only
    ''' CaricaSerieTrasforma sets it.
    ''' </summary>
    Private Sub SerieDocumentoTrasforma_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SerieDocumentoTrasforma.KeyDown
        e.Handled = True
    End Sub

    Private Sub SerieDocumentoTrasforma_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SerieDocumentoTrasforma.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Seeds the calendar with the current text through g_DataSelezionata. An empty result leaves
    ''' the date unchanged.
    ''' </summary>
    Private Sub DataDocumentoTrasforma_DoubleClick(sender As Object, e As System.EventArgs) Handles DataDocumentoTrasforma.DoubleClick
        On Error Resume Next

        g_DataSelezionata = DataDocumentoTrasforma.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataDocumentoTrasforma.Text = g_DataSelezionata

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Normalises the typed text with ConvertiInData. If IsDateCris still rejects it, the field
    ''' falls back to today's date.
    ''' </summary>
    Private Sub DataDocumentoTrasforma_LostFocus(sender As Object, e As System.EventArgs) Handles DataDocumentoTrasforma.LostFocus
        DataDocumentoTrasforma.Text = ConvertiInData(DataDocumentoTrasforma.Text)
        If Not IsDateCris(DataDocumentoTrasforma.Text) Then DataDocumentoTrasforma.Text = Now.Date
    End Sub

    ''' <summary>
    ''' Keeps the code combo and DocTrasforma on the same index. Type and group are loaded before
    ''' the number is proposed, because the proposal depends on GruppoNumerazioneTrasforma.
    ''' </summary>
    Private Sub CodiceDocumentoTrasforma_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CodiceDocumentoTrasforma.SelectedIndexChanged
        DocTrasforma.SelectedIndex = CodiceDocumentoTrasforma.SelectedIndex

        CaricaTipoDocumentoTrasforma()
        CaricaSerieTrasforma()
        ProponiNumeroDocumentoTrasforma()

        ImpostaComeFatturato.Visible = True

    End Sub

    Private Sub DocTrasforma_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles DocTrasforma.SelectedIndexChanged
        CodiceDocumentoTrasforma.SelectedIndex = DocTrasforma.SelectedIndex
    End Sub

    ''' <summary>
    ''' Does nothing unless the date parses. With no group, it reads the highest number for this
    ''' document code in the date's year. With a group, it reads across every document type sharing
    ''' that group. The first row of the descending order is the maximum, so 41 gives 42, and no
    ''' rows give "1". The series plays no part in the proposal.
    ''' </summary>
    Public Sub ProponiNumeroDocumentoTrasforma()
        Dim OleDbCommand1 As New OleDb.OleDbCommand()
        If Not IsDate(DataDocumentoTrasforma.Text) Then Exit Sub
        If GruppoNumerazioneTrasforma.Text = "" Then
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataDocumentoTrasforma.Text)) & " " & " and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "' order by NumeroDocumento desc"
        Else
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON " & "TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento " & " WHERE TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazioneTrasforma.Text) & "' and year(datevalue(TabellaDocumenti.DataDocumento)) = " & Year(DateValue(DataDocumentoTrasforma.Text)) & " " & " order by TabellaDocumenti.NumeroDocumento desc"
        End If
        ' Here the query is translated only when g_ArchivioinCloud is set.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        OleDbCommand1.CommandText = g_Comando
        OleDbCommand1.Connection = ConnessioneDB
        Dim OleDbDataReader1 As OleDb.OleDbDataReader = OleDbCommand1.ExecuteReader
        If OleDbDataReader1.HasRows Then
            OleDbDataReader1.Read()
            NumeroDocumentoTrasforma.Text = OleDbDataReader1.Item("NumeroDocumento") + 1
        Else
            NumeroDocumentoTrasforma.Text = "1"
        End If
        OleDbDataReader1.Close()
    End Sub

    ''' <summary>
    ''' Returns True and shows a critical message when a document with the same year, code, number
    ''' and series already exists. DateValue is applied to DataDocumentoTrasforma with no check, so
    ''' it must hold a valid date. Val turns a non-numeric number into 0.
    ''' </summary>
    Public Function EsistenzaDocumentoDaCreareInTrasformazione() As Boolean
        Dim OleDbCommand1 As New OleDb.OleDbCommand()

        EsistenzaDocumentoDaCreareInTrasformazione = False

        g_Comando = " Select Indice FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataDocumentoTrasforma.Text)) & " " & " and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoTrasforma.Text) & "' and NumeroDocumento = " & Val(NumeroDocumentoTrasforma.Text) & " " & " and SerieDocumento = '" & ConvertiInStringa(SerieDocumentoTrasforma.Text) & "' "
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        OleDbCommand1.CommandText = g_Comando
        OleDbCommand1.Connection = ConnessioneDB
        Dim OleDbDataReader1 As OleDb.OleDbDataReader = OleDbCommand1.ExecuteReader
        If OleDbDataReader1.HasRows Then
            EsistenzaDocumentoDaCreareInTrasformazione = True
            MsgBox("Attenzione il documento " & TipoDocumentoTrasforma.Text & " N° " & NumeroDocumentoTrasforma.Text & " esiste già impossibile crearlo!", MsgBoxStyle.Critical)
        End If
        OleDbDataReader1.Close()
    End Function

    ''' <summary>
    ''' Only hides the panel; its fields keep their values for the next opening.
    ''' </summary>
    Private Sub ChiudiGeneraDocumento_Click(sender As Object, e As System.EventArgs) Handles ChiudiGeneraDocumento.Click
        GroupBoxTrasformaIn.Visible = False
    End Sub

    ''' <summary>
    ''' Swaps the button image and text colour to match the enabled state.
    ''' </summary>
    Private Sub TrasformaDocumento_EnabledChanged(sender As Object, e As System.EventArgs) Handles TrasformaDocumento.EnabledChanged
        If TrasformaDocumento.Enabled = True Then
            TrasformaDocumento.Image = ImmagineGeneraDocumento1.Image
            TrasformaDocumento.ForeColor = Color.Black
        Else
            TrasformaDocumento.Image = ImmagineGeneraDocumento0.Image
            TrasformaDocumento.ForeColor = Color.White
        End If
    End Sub

End Class
