' Fills the statistics form's filter combo boxes from the database through ConnessioneDB, and
' calls Aggiorna again whenever a filter changes. Each query text is stored in g_Comando before it
' runs on a new OleDbCommand. Each document list is a pair of combos with matching indexes: one
' holds codes and one holds labels, and their SelectedIndexChanged handlers keep them in step. The
' NonFareSelectChange flags silence those handlers while a pair is rebuilt. Aggiorna reads the
' mode text in TipoVisualizzazione to choose which outgoing and incoming grids and totals to
' rebuild and which filter groups to enable.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System
Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form

#Region "Procedure combo boxes"

    ''' <summary>
    ''' Rebuilds Campo4's list as one blank entry followed by each distinct non-empty Campo4 value
    ''' from TabellaArticoli, in sorted order, and keeps whatever text the box showed. A failure at
    ''' any step jumps to the label, so the list can be left partly filled.
    ''' </summary>
    Public Sub CaricaCampo4()
        ' Errors here are ignored and execution jumps to FineCaricamento until On Error GoTo
        ' 0.
        On Error GoTo FineCaricamento
        Dim Comando As New OleDbCommand
        Dim Reader As OleDbDataReader
        Dim TestoPresente As String

        ' The text is saved before Items.Clear and written back after it, so a value the user
        ' already typed or picked stays shown while the list is rebuilt.
        TestoPresente = Campo4.Text
        Campo4.Text = ""
        Campo4.Items.Clear()
        Campo4.Text = TestoPresente

        ' The blank first item lets the user go back to having no filter on this field.
        Campo4.Items.Add("")

        ' GROUP BY returns each value once and the WHERE clause drops empty strings, so the item
        ' added above is the only blank entry.
        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()

        If Reader.HasRows Then
            While Reader.Read
                Campo4.Items.Add(Reader("Campo4"))
            End While
        End If

FineCaricamento:
        ' Reader starts as Nothing, so if the error happened before ExecuteReader returned there
        ' is nothing to close. On success, control falls through to this point and the reader is
        ' closed the same way.
        If Reader IsNot Nothing Then Reader.Close()

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Same steps as CaricaCampo4, applied to Campo5 and its own column.
    ''' </summary>
    Public Sub CaricaCampo5()
        On Error GoTo FineCaricamento

        Dim Comando As New OleDbCommand
        Dim Reader As OleDbDataReader

        Dim TestoPresente As String
        TestoPresente = Campo5.Text
        Campo5.Text = ""
        Campo5.Items.Clear()
        Campo5.Text = TestoPresente

        Campo5.Items.Add("")

        g_Comando = "Select Campo5 FROM TabellaArticoli WHERE Campo5 <> '' group by Campo5 order by Campo5 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()

        If Reader.HasRows Then
            While Reader.Read
                Campo5.Items.Add(Reader("Campo5"))
            End While
        End If

FineCaricamento:
        If Reader IsNot Nothing Then Reader.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' A change in any of the five Campo filters reruns the whole refresh through Aggiorna.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo5.SelectedIndexChanged
        Aggiorna()
    End Sub

    ''' <summary>
    ''' The label combo and the code combo share indexes. Item 0 is the "Tutti i Documenti ..."
    ''' label paired with a blank code, and every later pair comes from the same row. Copying the
    ''' index selects the matching code, and that combo's own handler then looks up the type and
    ''' refreshes.
    ''' </summary>
    Private Sub DocUscita_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocUscita.SelectedIndexChanged
        CodiceDocumentoUscita.SelectedIndex = DocUscita.SelectedIndex
    End Sub
    Private Sub CodiceDocumentoUscita_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceDocumentoUscita.SelectedIndexChanged

        ' This flag is set while CaricaDocumentiUscita rebuilds the lists, so index changes raised
        ' by clearing and refilling do not start a lookup and refresh on a half-built list.
        If NonFareSelectChangeCodiceDocumentoUscita Then
            Exit Sub
        End If

        ' When the change came from DocUscita, this writes back the index it already holds, so the
        ' pair stays aligned whichever box the user changed.
        DocUscita.SelectedIndex = CodiceDocumentoUscita.SelectedIndex

        CaricaTipoDocumentoUscita()

        Aggiorna()

    End Sub
    ''' <summary>
    ''' Looks up the document name for the code shown in CodiceDocumentoUscita and puts it in
    ''' TipoDocumentoUscita. It clears that box when no row matches, for instance for the blank code
    ''' at index 0. Only the first matching row is read. There is no error handler here, so a
    ''' database error goes back to the caller.
    ''' </summary>
    Public Sub CaricaTipoDocumentoUscita()

        Dim Comando As New OleDbCommand
        Dim Reader As OleDbDataReader

        g_Comando = "Select Documento FROM TabellaTipiDiDocumenti where Codice = ? "

        Comando.CommandText = g_Comando
        ' OleDb binds parameters by their position to the ? marker, so the name given here is not
        ' what links the value to the query.
        Comando.Parameters.AddWithValue("@Codice", CodiceDocumentoUscita.Text)
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()

        If Reader.HasRows Then
            Reader.Read()
            TipoDocumentoUscita.Text = Reader("Documento")
        Else
            TipoDocumentoUscita.Text = ""
        End If

        Reader.Close()

    End Sub
    ''' <summary>
    ''' Rebuilds the outgoing pair from active document types with DocumentoDaTerzi = 0, ordered by
    ''' Ordinamento. On Error Resume Next skips any failing statement and continues with the next
    ''' one, so a failed query leaves only the first item in each list.
    ''' </summary>
    Public Sub CaricaDocumentiUscita()
        On Error Resume Next
        Dim Comando As New OleDbCommand
        Dim TestoPresente As String

        Dim Vend_TuttiDocumenti As String
        Dim Vend_SoloDocumentiCheCreanoCreditoDebito As String

        Dim Reader As OleDbDataReader

        TestoPresente = CodiceDocumentoUscita.Text
        CodiceDocumentoUscita.Text = ""
        CodiceDocumentoUscita.Items.Clear()
        CodiceDocumentoUscita.Text = TestoPresente

        DocUscita.Text = ""
        DocUscita.Items.Clear()

        CodiceDocumentoUscita.Items.Add("")
        DocUscita.Items.Add("Tutti i Documenti ...")

        Vend_TuttiDocumenti = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE DocumentoDaTerzi = 0 and attivo = 1 order by TabellaTipiDiDocumenti.Ordinamento "

        Vend_SoloDocumentiCheCreanoCreditoDebito = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) and DocumentoDaTerzi = 0 and attivo = 1 order by TabellaTipiDiDocumenti.Ordinamento "

        ' The six mode texts map to two queries. The modes that mention credito/debito keep only
        ' types with CreaCredito or CreaDebito set, and both Articoli modes use the full list. Any
        ' other text leaves g_Comando as it was last set.
        Select Case TipoVisualizzazione.Text
            Case "Documenti (tutti)" : g_Comando = Vend_TuttiDocumenti
            Case "Documenti (che creano credito/debito)" : g_Comando = Vend_SoloDocumentiCheCreanoCreditoDebito

            Case "Iva (tutti)" : g_Comando = Vend_TuttiDocumenti
            Case "Iva (documenti che creano credito/debito)" : g_Comando = Vend_SoloDocumentiCheCreanoCreditoDebito

            Case "Articoli (tutti)" : g_Comando = Vend_TuttiDocumenti
            Case "Articoli (solo movimentati)" : g_Comando = Vend_TuttiDocumenti

        End Select

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()

        ' Reader stays Nothing if ExecuteReader failed under Resume Next, which is why it is
        ' checked before HasRows.
        If Reader IsNot Nothing AndAlso Reader.HasRows Then
            While Reader.Read
                ' Both combos get one item per row in the same order, so index i in one matches
                ' index i in the other. For example, a row with code X and name Y adds "X" to the
                ' code box and "Y  (X)" to the label box.
                CodiceDocumentoUscita.Items.Add(Reader("Codice"))
                DocUscita.Items.Add(Reader("Documento") & "  (" & Reader("Codice") & ")")
            End While
        End If

        Reader.Close()

        ' The label box always ends on the all-documents entry, while the code box keeps the text
        ' saved at the start.
        DocUscita.Text = "Tutti i Documenti ..."

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same index pairing as for the outgoing documents, applied to DocIngresso and
    ''' CodiceDocumentoIngresso.
    ''' </summary>
    Private Sub DocIngresso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocIngresso.SelectedIndexChanged
        CodiceDocumentoIngresso.SelectedIndex = DocIngresso.SelectedIndex
    End Sub
    Private Sub CodiceDocumentoIngresso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceDocumentoIngresso.SelectedIndexChanged

        ' This flag is set while CaricaDocumentiIngresso refills the lists, so the lookup and
        ' refresh are skipped then.
        If NonFareSelectChangeCodiceDocumentoIngresso Then
            Exit Sub
        End If

        DocIngresso.SelectedIndex = CodiceDocumentoIngresso.SelectedIndex

        CaricaTipoDocumentoIngresso()

        Aggiorna()

    End Sub
    ''' <summary>
    ''' Same lookup as CaricaTipoDocumentoUscita, filling TipoDocumentoIngresso from the incoming
    ''' code.
    ''' </summary>
    Public Sub CaricaTipoDocumentoIngresso()

        Dim Comando As New OleDbCommand
        Dim Reader As OleDbDataReader

        g_Comando = "Select Documento FROM TabellaTipiDiDocumenti where Codice = ? "

        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Codice", CodiceDocumentoIngresso.Text)
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()

        If Reader.HasRows Then
            Reader.Read()
            TipoDocumentoIngresso.Text = Reader("Documento")
        Else
            TipoDocumentoIngresso.Text = ""
        End If

        Reader.Close()

    End Sub
    ''' <summary>
    ''' Mirrors CaricaDocumentiUscita for incoming documents. The queries differ only in using
    ''' DocumentoDaTerzi = 1, and the same mode-to-query mapping applies.
    ''' </summary>
    Public Sub CaricaDocumentiIngresso()
        On Error Resume Next

        Dim Comando As New OleDbCommand

        Dim TestoPresente As String

        Dim Acq_TuttiDocumenti As String
        Dim Acq_SoloDocumentiCheCreanoCreditoDebito As String

        Dim Reader As OleDbDataReader
        TestoPresente = CodiceDocumentoIngresso.Text
        CodiceDocumentoIngresso.Text = ""
        CodiceDocumentoIngresso.Items.Clear()
        CodiceDocumentoIngresso.Text = TestoPresente

        DocIngresso.Text = ""
        DocIngresso.Items.Clear()

        CodiceDocumentoIngresso.Items.Add("")
        DocIngresso.Items.Add("Tutti i Documenti ...")

        Acq_TuttiDocumenti = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE DocumentoDaTerzi = 1 and attivo = 1 order by TabellaTipiDiDocumenti.Ordinamento "

        Acq_SoloDocumentiCheCreanoCreditoDebito = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE (TabellaParametriDocumenti.CreaCredito = 1 or TabellaParametriDocumenti.CreaDebito = 1) and DocumentoDaTerzi = 1 and attivo = 1 order by TabellaTipiDiDocumenti.Ordinamento "

        Select Case TipoVisualizzazione.Text
            Case "Documenti (tutti)" : g_Comando = Acq_TuttiDocumenti
            Case "Documenti (che creano credito/debito)" : g_Comando = Acq_SoloDocumentiCheCreanoCreditoDebito

            Case "Iva (tutti)" : g_Comando = Acq_TuttiDocumenti
            Case "Iva (documenti che creano credito/debito)" : g_Comando = Acq_SoloDocumentiCheCreanoCreditoDebito

            Case "Articoli (tutti)" : g_Comando = Acq_TuttiDocumenti
            Case "Articoli (solo movimentati)" : g_Comando = Acq_TuttiDocumenti

        End Select

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()

        If Reader IsNot Nothing AndAlso Reader.HasRows Then
            While Reader.Read
                CodiceDocumentoIngresso.Items.Add(Reader("Codice"))
                DocIngresso.Items.Add(Reader("Documento") & "  (" & Reader("Codice") & ")")
            End While
        End If

        Reader.Close()

        DocIngresso.Text = "Tutti i Documenti ..."

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Keeps CodiceAgente at the same index as Agente and then refreshes. Unlike the document
    ''' pairs, there is no guard flag here, so every index change triggers a refresh.
    ''' </summary>
    Private Sub Agente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Agente.SelectedIndexChanged
        CodiceAgente.SelectedIndex = Agente.SelectedIndex
        Aggiorna()
    End Sub

#End Region

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

    End Sub

#Region "Procedure abilita disabilita"

    Private Sub VistaTabellare_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaTabellare.CheckedChanged
        AbilitaDisabilitaVista()
    End Sub
    Private Sub VistaGrafica_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaGrafica.CheckedChanged
        AbilitaDisabilitaVista()
    End Sub
    ''' <summary>
    ''' Highlights the view option in effect with bold italic maroon text and shows the other option
    ''' in gray italic. Only VistaTabellare.Checked is tested, so whenever it is unchecked,
    ''' VistaGrafica gets the highlight. Each new Font keeps the old name and size and changes only
    ''' the style.
    ''' </summary>
    Public Sub AbilitaDisabilitaVista()

        If VistaTabellare.Checked Then
            VistaTabellare.Font = New System.Drawing.Font(VistaTabellare.Font.Name, VistaTabellare.Font.Size, CType((FontStyle.Bold Or FontStyle.Italic), System.Drawing.FontStyle))
            VistaGrafica.Font = New System.Drawing.Font(VistaGrafica.Font.Name, VistaGrafica.Font.Size, CType((FontStyle.Italic), System.Drawing.FontStyle))
            VistaTabellare.ForeColor = Color.Maroon
            VistaGrafica.ForeColor = Color.Gray

        Else
            VistaTabellare.Font = New System.Drawing.Font(VistaTabellare.Font.Name, VistaTabellare.Font.Size, CType((FontStyle.Italic), System.Drawing.FontStyle))
            VistaGrafica.Font = New System.Drawing.Font(VistaGrafica.Font.Name, VistaGrafica.Font.Size, CType((FontStyle.Bold Or FontStyle.Italic), System.Drawing.FontStyle))
            VistaTabellare.ForeColor = Color.Gray
            VistaGrafica.ForeColor = Color.Maroon

        End If
    End Sub

#End Region

#Region "Procedure Aggiorna"

    ''' <summary>
    ''' Rebuilds both document pairs for the new mode and then refreshes once. Each flag is raised
    ''' just around its own reload and lowered before Aggiorna, so the clearing inside the loads
    ''' does not fire separate lookups and refreshes.
    ''' </summary>
    Private Sub SoloDocumentiCheCreanoCreditoDocumenti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        NonFareSelectChangeCodiceDocumentoUscita = True
        CaricaDocumentiUscita()
        NonFareSelectChangeCodiceDocumentoUscita = False
        NonFareSelectChangeCodiceDocumentoIngresso = True
        CaricaDocumentiIngresso()
        NonFareSelectChangeCodiceDocumentoIngresso = False
        Aggiorna()
    End Sub
    ''' <summary>
    ''' Same reload sequence as above. The document lists depend on the mode text, so they are
    ''' rebuilt here too.
    ''' </summary>
    Private Sub TuttiDocumenti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        NonFareSelectChangeCodiceDocumentoUscita = True
        CaricaDocumentiUscita()
        NonFareSelectChangeCodiceDocumentoUscita = False
        NonFareSelectChangeCodiceDocumentoIngresso = True
        CaricaDocumentiIngresso()
        NonFareSelectChangeCodiceDocumentoIngresso = False
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Same reload and single refresh, for the Iva credito/debito mode.
    ''' </summary>
    Private Sub SoloDocumentiCheCreanoCreditoIva_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        NonFareSelectChangeCodiceDocumentoUscita = True
        CaricaDocumentiUscita()
        NonFareSelectChangeCodiceDocumentoUscita = False
        NonFareSelectChangeCodiceDocumentoIngresso = True
        CaricaDocumentiIngresso()
        NonFareSelectChangeCodiceDocumentoIngresso = False
        Aggiorna()
    End Sub
    ''' <summary>
    ''' Same reload and single refresh, for the Iva mode that shows all documents.
    ''' </summary>
    Private Sub TuttiIva_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        NonFareSelectChangeCodiceDocumentoUscita = True
        CaricaDocumentiUscita()
        NonFareSelectChangeCodiceDocumentoUscita = False
        NonFareSelectChangeCodiceDocumentoIngresso = True
        CaricaDocumentiIngresso()
        NonFareSelectChangeCodiceDocumentoIngresso = False
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Both Articoli modes use the full document list, so only a refresh is needed.
    ''' </summary>
    Private Sub SoloMovimentati_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Aggiorna()
    End Sub
    Private Sub TuttiArticoli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Rebuilds the grids and totals for the mode named in TipoVisualizzazione.Text and enables the
    ''' filter groups that fit that mode. When NonEseguireAggiorna is set, the method returns at
    ''' once without changing anything.
    ''' </summary>
    Public Sub Aggiorna()

        If NonEseguireAggiorna Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The article field filters apply only to the Articoli modes, so any other mode clears
        ' them.
        If TipoVisualizzazione.Text.Contains("Articoli") = False Then
            Campo1.Text = ""
            Campo2.Text = ""
            Campo3.Text = ""
            Campo4.Text = ""
            Campo5.Text = ""
        End If

        ' Contains is case-sensitive. "Iva (documenti che creano credito/debito)" has a lowercase
        ' "documenti", so it enters only the Iva branch. As a result, each of the six mode texts
        ' enters exactly one branch.
        If TipoVisualizzazione.Text.Contains("Documenti") Then

            ' Tab 0 always holds the outgoing view and tab 1 the incoming one, and in every branch
            ' each side's grid is rebuilt before its totals are computed.
            TabControl1.TabPages(0).Text = "Documenti in uscita"
            TabControl1.TabPages(1).Text = "Documenti in ingresso"

            AggiornaGrigliaDocumentiUscita()
            CalcolaTotaliDocumentiUscita()

            AggiornaGrigliaDocumentiIngresso()
            CalcolaTotaliDocumentiIngresso()

            ' The agent filter is offered only when g_EsistenzaAgenti is set.
            If g_EsistenzaAgenti Then
                GroupBoxAgente.Enabled = True
            Else
                GroupBoxAgente.Enabled = False
            End If

            GroupBoxComboRiferimentoDocumento.Enabled = True
            GroupBoxOrdinamentoArticoli.Enabled = False
            GroupBoxCampiRinominabili.Enabled = False

        End If

        If TipoVisualizzazione.Text.Contains("Iva") Then

            TabControl1.TabPages(0).Text = "Iva in uscita"
            TabControl1.TabPages(1).Text = "Iva in ingresso"

            ' In Iva mode the agent filter is cleared and disabled, so any agent chosen earlier is
            ' dropped.
            CodiceAgente.Text = ""
            Agente.Text = ""

            GroupBoxAgente.Enabled = False

            AggiornaGrigliaIvaUscita()
            CalcolaTotaliIvaUscita()

            AggiornaGrigliaIvaIngresso()
            CalcolaTotaliIvaIngresso()

            ' The record counters are hidden in both the Iva and Articoli modes.
            TotaleRecordUscita.Visible = False
            TotaleRecordIngresso.Visible = False

            ' The document reference filter is cleared and locked here; within this method it is
            ' enabled only in the Documenti branch.
            ComboRiferimentoDocumento.Text = ""
            GroupBoxComboRiferimentoDocumento.Enabled = False

            GroupBoxOrdinamentoArticoli.Enabled = False
            GroupBoxCampiRinominabili.Enabled = False

        End If

        If TipoVisualizzazione.Text.Contains("Articoli") Then

            TabControl1.TabPages(0).Text = "Articoli in uscita"
            TabControl1.TabPages(1).Text = "Articoli in ingresso"

            AggiornaGrigliaArticoliUscita()
            CalcolaTotaliArticoliUscita()

            AggiornaGrigliaArticoliIngresso()
            CalcolaTotaliArticoliIngresso()

            TotaleRecordUscita.Visible = False
            TotaleRecordIngresso.Visible = False

            ComboRiferimentoDocumento.Text = ""
            GroupBoxComboRiferimentoDocumento.Enabled = False

            If g_EsistenzaAgenti Then
                GroupBoxAgente.Enabled = True
            Else
                GroupBoxAgente.Enabled = False
            End If

            ' Article sorting and the renamable fields are enabled only in this branch and
            ' disabled in the other two.
            GroupBoxOrdinamentoArticoli.Enabled = True
            GroupBoxCampiRinominabili.Enabled = True

        End If

        ' These run in every mode, after the mode-specific grids and totals have been rebuilt.
        AggiornaCampiTotali()
        PosizionaTotali()

        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
