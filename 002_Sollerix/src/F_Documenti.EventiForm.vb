' Handles the document editor window's lifecycle. Load sets up the grids, lists and saved choices,
' then opens an existing document or starts a new one. Shown restores the saved window size,
' except when g_FormDocumentiApertoDaBanco or g_FormDocumentiApertoDaEvadi is set. Activated and a
' one-shot startup timer place the focus and act on flags that other windows set while this one
' was in the background. FormClosing saves the user's choices and the window size, and flags other
' open windows for refresh. Most global flags are one-shot: the handler that reads one clears it,
' so its action runs once.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Ports
Imports System.Convert

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form


    Private Sub F_Documenti_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' This is reset on every showing. Either opener flag sets it to True, which makes
        ' FormClosing skip SalvaDimensioniDelForm. The opener flag itself is cleared, so it
        ' affects only this one opening.
        NonSalvareDimensioniFormInChiusura = False
        If g_FormDocumentiApertoDaBanco = True Then
            'Evita che in chiusura salvi le dimensioni del form
            g_FormDocumentiApertoDaBanco = False
            NonSalvareDimensioniFormInChiusura = True
        ElseIf g_FormDocumentiApertoDaEvadi = True Then
            'Evita che in chiusura salvi le dimensioni del form
            g_FormDocumentiApertoDaEvadi = False
            NonSalvareDimensioniFormInChiusura = True
        Else
            ' Without the ini file the designer size stays. If "Full" is neither "No" nor "Si",
            ' for example when the read returns the empty default, the size is also left alone.
            If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then

                If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                    Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                    Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                    ' The form is centred on the working area with integer division. For example,
                    ' a working height of 1040 and a form height of 700 give Top = 520 - 350 =
                    ' 170.
                    Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                    Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
                ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                    Me.WindowState = FormWindowState.Maximized
                End If

            End If
        End If

    End Sub

    Private Sub F_Documenti_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PosizionaComboTipoPrezzi()
        ' The reference column grows one pixel for each pixel of form width. At width 1280 it is
        ' 250, and at 1480 it is 450.
        ColumnRiferimentoDocumento.Width = Me.Width - 1280 + 250
        If Me.Width > 1285 Then
            GroupBox36.Visible = True
        Else
            GroupBox36.Visible = False
        End If
    End Sub

    Private Sub F_Documenti_Activated(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.Activated

        ' These are cleared on every activation, so tabbing never stops on either scadenze
        ' control.
        ScadenzeManuali.TabStop = False
        ScadenzeAutomatiche.TabStop = False

        ' These flags are set elsewhere while the editor is inactive. Each is cleared after use,
        ' so later activations do not reload again.
        If g_RicaricaComboAgentiInDocumenti Then
            AggiornaSituazioneGroupBoxAgenti()
            g_RicaricaComboAgentiInDocumenti = False
        End If

        If AggiornaRiferimenti Then
            CaricaRiferimenti()
            AggiornaRiferimenti = False
        End If

        ' The index is applied only when this editor asked for the lookup, and g_IndiceAnagrafica
        ' is zeroed only once it has been used. The request flag is cleared in every case, so a
        ' later activation cannot pick up an index that was chosen for another caller.
        If g_AnagraficaRichiamataDaDocumento Then
            If g_IndiceAnagrafica <> 0 Then
                IndiceAnagrafica.Text = g_IndiceAnagrafica
                CaricaDatiAnagrafica("Indice")
                g_IndiceAnagrafica = 0

            End If
        End If
        g_AnagraficaRichiamataDaDocumento = False

        ' The paste and cancel-paste buttons show only while g_IndiceAnagraficaCopiata holds a
        ' nonzero index.
        If g_IndiceAnagraficaCopiata <> 0 Then
            IncollaAnagrafica.Visible = True
            AnnullaIncolla.Visible = True
        Else
            IncollaAnagrafica.Visible = False
            AnnullaIncolla.Visible = False
        End If

        ' When the simplified-invoice holder box is visible, focus goes to the field picked by
        ' PredefinitoPartitaIva, with the caret at the end of its text.
        If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
            If PredefinitoPartitaIva.Checked Then
                PartitaIvaFatturaSemplificata.Focus()
                PartitaIvaFatturaSemplificata.SelectionStart = PartitaIvaFatturaSemplificata.Text.Length
            Else
                CodiceFiscaleFatturaSemplificata.Focus()
                CodiceFiscaleFatturaSemplificata.SelectionStart = CodiceFiscaleFatturaSemplificata.Text.Length
            End If
        Else
            ' Val of blank text is 0, so an unsaved document lands here. Focus goes to
            ' RagioneSociale if a code is already filled, otherwise to CodiceAnagrafica.
            If Val(Indice.Text) = 0 Then
                If CodiceAnagrafica.Text <> "" Then
                    RagioneSociale.Focus()
                Else
                    CodiceAnagrafica.Focus()
                End If
            Else
                NumeroDocumento.Focus()
            End If
        End If

        If ApertoFormQRCode Then
            CaricaDatiQRCodeInCampi()
            ApertoFormQRCode = False
        End If

        ' Both strings must be non-empty. Val turns them into numbers, and Item takes the column
        ' first, then the row. The current cell is restored, and both strings are emptied so this
        ' runs once.
        If ApertaSchedaArticoloDaRigheConF11Riga <> "" And ApertaSchedaArticoloDaRigheConF11Colonna <> "" Then
            Dim Riga As Integer
            Dim Colonna As Integer
            Riga = Val(ApertaSchedaArticoloDaRigheConF11Riga)
            Colonna = Val(ApertaSchedaArticoloDaRigheConF11Colonna)
            Righe.CurrentCell = Righe.Item(Colonna, Riga)
            Righe.Focus()
            ApertaSchedaArticoloDaRigheConF11Riga = ""
            ApertaSchedaArticoloDaRigheConF11Colonna = ""
        End If
    End Sub

    ''' <summary>
    ''' The timer repeats the focus logic of Activated once, 100 ms after Load starts it, because
    ''' focus calls made before the form is visible do not take effect.
    ''' </summary>
    Private Sub TimerAvvio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAvvio.Tick

        If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
            If PredefinitoPartitaIva.Checked Then
                PartitaIvaFatturaSemplificata.Focus()
                PartitaIvaFatturaSemplificata.SelectionStart = PartitaIvaFatturaSemplificata.Text.Length
            Else
                CodiceFiscaleFatturaSemplificata.Focus()
                CodiceFiscaleFatturaSemplificata.SelectionStart = CodiceFiscaleFatturaSemplificata.Text.Length
            End If
        Else
            If Val(Indice.Text) = 0 Then
                If CodiceAnagrafica.Text <> "" Then
                    RagioneSociale.Focus()
                Else
                    CodiceAnagrafica.Focus()
                End If
            Else
                NumeroDocumento.Focus()
            End If
        End If

        ' Stopping and disabling the timer makes this a single tick.
        TimerAvvio.Stop()
        TimerAvvio.Enabled = False

    End Sub

    Private Sub F_Documenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any failing step is skipped so the form always finishes closing. Normal error handling
        ' is restored at the end.
        On Error Resume Next

        F_AnteprimaDiStampa.Close()
        F_ImportaDaXML.Close()

        ' These values are read back in Load. PredefinitoCodiceFiscale is saved as well, but Load
        ' derives it as the opposite of PredefinitoPartitaIva.
        ScriviVarString("F_Documenti_Campo1", Campo1.Text)
        ScriviVarString("F_Documenti_Campo2", Campo2.Text)
        ScriviVarString("F_Documenti_Campo3", Campo3.Text)
        ScriviVarString("F_Documenti_Campo4", Campo4.Text)
        ScriviVarInteger("F_Documenti_PredefinitoPartitaIva", ConvertiTrueFalse(PredefinitoPartitaIva.Checked))
        ScriviVarInteger("F_Documenti_PredefinitoCodiceFiscale", ConvertiTrueFalse(PredefinitoCodiceFiscale.Checked))

        If NonSalvareDimensioniFormInChiusura = False Then
            SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
        End If

        g_AnagraficaRichiamataDaDocumento = False

        ' The list is refreshed now, and the flag is set so its own Activated handler refreshes it
        ' again.
        If F_ElencoDocumenti.Visible And DocumentoModificato Then
            F_ElencoDocumenti.AggiornaGriglia()
            g_AggiornaF_ElencoDocumentiInActivated = True
        End If
        If DocumentoModificato Then
            AggiornareContenutiGroupBoxInfoAvvio = True
            ' The main window gets no Activated under Mono when the editor closes.
            If F_PrimoAvvio.Visible Then F_PrimoAvvio.CaricaContenutiGroupBoxInfo()
        End If
        ' The flag is set only when the register window is open and the document changed.
        If F_RegistroIva.Visible And DocumentoModificato Then
            g_AggiornaRegistroIvaPerModificaDocumento = True
        End If

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Prepares the editor: title, grids, lists, saved choices, warehouses and the towns archive,
    ''' then shows what the opener asked for: the document in g_IndiceDocumento, or a new document
    ''' of the code chosen in the main window's menu (g_CodiceDocumentoSelezionatoInGrigliaAvvio),
    ''' else of the default code.
    ''' </summary>
    Private Sub F_Documenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Holds the document type code to open: the opener's choice if given, otherwise the
        ' default code.
        Dim CodiceDaAprire As String

        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        ' Only the two database types shown add the company name, in quotes via Chr(34). Any other
        ' type keeps the plain title.
        TitoloFormDefault = "Sollerix    -    Documenti"
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                TitoloFormDefault = TitoloFormDefault & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                TitoloFormDefault = TitoloFormDefault & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select
        Me.Text = TitoloFormDefault

        ' This only warns and loading continues. With no type code, neither branch at the end
        ' opens anything.
        If ControllaEsistenzaDocumentiConfigurati() = False Then
            MsgBox("Attenzione, nessun tipo di documento attivo: configurare i documenti prima di proseguire!", MsgBoxStyle.Critical)
        End If

        ' Towns archive used by the town and postcode lookups.
        ConnessioneDBCOMUNI = New OleDbConnection
        ' The shared archive path wins when that file exists. Otherwise the old path is used
        ' without checking it. Only the connection string is set here; nothing is opened.
        If File.Exists(g_PercorsoArchivioComuniASShared) Then
            g_StringaConnessioneDBCOMUNI = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoArchivioComuniASShared
        Else
            g_StringaConnessioneDBCOMUNI = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoArchivioComuniOLD
        End If

        Righe.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Righe.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Righe.DefaultCellStyle.ForeColor = Color.Black
        ' The article grid timer waits longer when the archive is in the cloud: 200 ms instead of
        ' 50 ms.
        If g_ArchivioinCloud = True Then TimerGrigliaArticoli.Interval = 200 Else TimerGrigliaArticoli.Interval = 50

        Viewer1.Visible = False
        LinkLabelChiudiAnteprimaDocumento.Visible = False
        GroupBoxArticoli.Visible = False
        GroupBoxTrasformaIn.Visible = False

        LabelCampo1.Text = g_NomeCampo1Articolo
        LabelCampo2.Text = g_NomeCampo2Articolo
        LabelCampo3.Text = g_NomeCampo3Articolo
        LabelCampo4.Text = g_NomeCampo4Articolo
        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()
        ' The saved texts are restored after CaricaCampo1 to CaricaCampo4 have filled the lists.
        Campo1.Text = LeggiVarString("F_Documenti_Campo1")
        Campo2.Text = LeggiVarString("F_Documenti_Campo2")
        Campo3.Text = LeggiVarString("F_Documenti_Campo3")
        Campo4.Text = LeggiVarString("F_Documenti_Campo4")
        ' Converti10 turns each saved integer into a Boolean. Each partner checkbox is set to the
        ' opposite, so each pair stays mutually exclusive.
        PredefinitoPartitaIva.Checked = Converti10(LeggiVarInteger("F_Documenti_PredefinitoPartitaIva"))
        PredefinitoCodiceFiscale.Checked = Not PredefinitoPartitaIva.Checked
        NascondiPrezzoDiAcquisto.Checked = Converti10(LeggiVarInteger("F_Documenti_NascondiPrezzoDiAcquisto"))
        CercaIniziali.Checked = Converti10(LeggiVarInteger("F_Documenti_CercaIniziali"))
        CercaInQualunqueParte.Checked = Not CercaIniziali.Checked

        CaricaMagazzini()

        ' The quantity totals get their columns while Righe has none: once Righe has its entry
        ' row, RowCount 1 leaves them without columns.
        DimensionaGrigliaTotaliQuantita()
        PulisciGrigliaRighe()
        DimensionaGrigliaRighe()
        DimensionaGrigliaScadenze()
        DimensionaGrigliaRiferimenti()
        DimensionaGrigliaAltriDati()
        DimensionaGrigliaTotaliImporti()
        AggiornaGrigliaIva()

        CaricaCombo()
        CaricaAgenti()
        CaricaPagamenti()
        CaricaCodiciBanche()
        CaricaComboCommesse()
        CaricaComboRagioneSociale()

        ' The type list selects the default type while it loads; the opener's choice wins.
        CaricaDocumenti()
        If g_CodiceDocumentoSelezionatoInGrigliaAvvio <> "" Then
            CodiceDaAprire = g_CodiceDocumentoSelezionatoInGrigliaAvvio
            g_CodiceDocumentoSelezionatoInGrigliaAvvio = ""
        Else
            CodiceDaAprire = g_CodiceDocumentoPredefinito
        End If
        ' Setting the text selects the matching type, and Doc then follows by index. Nothing is
        ' reassigned when the wanted code is already selected.
        If CodiceDaAprire <> "" And CodiceDaAprire <> CodiceDocumento.Text Then
            CodiceDocumento.Text = CodiceDaAprire
            Doc.SelectedIndex = CodiceDocumento.SelectedIndex
        End If
        CodiceMagazzino.Text = g_CodiceMagazzino

        ' The flag is raised around the assignment so the combo's change handling can tell this is
        ' not a user pick.
        NonFareSelectIndexChangedComboPrezziIvaInclusa = True
        ComboPrezziIvaInclusa.Text = If(IvaInclusa.Checked, "Iva Inclusa €", "Imponibile €")
        NonFareSelectIndexChangedComboPrezziIvaInclusa = False

        ' Indice is filled before CaricaDocumento runs, and g_IndiceDocumento is zeroed so the
        ' next opening does not reload the same document.
        If g_IndiceDocumento <> 0 Then
            Indice.Text = g_IndiceDocumento
            g_IndiceDocumento = 0
            CaricaDocumento()
        ElseIf CodiceDocumento.Text <> "" Then
            NuovoDocumento_Click(Me, EventArgs.Empty)
        End If
        ' This is cleared after setup, so loading or starting a document does not count as an
        ' edit.
        Modificato = False

        ' This starts the one-shot focus timer handled in TimerAvvio_Tick.
        TimerAvvio.Interval = 100
        TimerAvvio.Start()
    End Sub

End Class
