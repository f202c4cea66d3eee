Partial Public Class F_DistintaBase
    Inherits System.Windows.Forms.Form

    ' ********************************************************************************
    ' Operazioni da eseguire all'apertura del form
    ' ********************************************************************************
    Private Sub F_DistintaBase_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Qui applico il file che contiene l'informazione della dimensione del form
        If System.IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then

            ' Size is read from the section named after Me.Name, so renaming the form loses the
            ' saved size; any Full value other than "No" or "Si" leaves the designer size.
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                ' Modalità a finestra
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Integer division centres the window on the working area: with a 1920x1040 area
                ' and an 800x600 form, Top = 520 - 300 = 220 and Left = 960 - 400 = 560.
                Me.Top = (My.Computer.Screen.WorkingArea.Height \ 2) - (Me.Height \ 2)
                Me.Left = (My.Computer.Screen.WorkingArea.Width \ 2) - (Me.Width \ 2)
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                ' Modalità massimizzata
                Me.WindowState = FormWindowState.Maximized
            End If

        End If


    End Sub

    ' ********************************************************************************
    ' Verifica se l'articolo corrente è stato modificato
    ' ********************************************************************************
    Public Function VerificaModificato() As Boolean

        ' Inizializzazione
        NonVisualizzareMsgboxQuestion = True

        ' AbortRetryIgnore (2) plus OkCancel (1) adds up to 3, the YesNoCancel style, so the box
        ' shows Yes, No and Cancel, matching the cases below.
        Select Case MsgBox("Salvare le modifiche apportate?", MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel + MsgBoxStyle.Question)

            Case MsgBoxResult.Yes

                ' The result of the save is read from RegistrazioneCompletata, so the save path
                ' must set it before returning.
                Salva_Click("", Me.AcceptButton)
                If RegistrazioneCompletata = True Then
                    VerificaModificato = True
                Else
                    VerificaModificato = False
                End If

            Case MsgBoxResult.No

                ' The edits are dropped, so the closing that follows does not ask again.
                Modificato = False
                VerificaModificato = True

            ' Cancel assigns nothing, so the function returns its default False and the caller
            ' keeps the form open.
            Case MsgBoxResult.Cancel

        End Select

        ' Inizializzazione
        NonVisualizzareMsgboxQuestion = False

    End Function

    ''' <summary>
    ''' Activated fires each time the form regains focus, so any grid selection is cleared then too,
    ''' not only at start.
    ''' </summary>
    Private Sub F_DistintaBase_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Faccio in modo che la griglia non sia selezionata all'avvio del form
        GrigliaArticoli.ClearSelection()
        GrigliaComponenti.ClearSelection()

    End Sub

    Private Sub F_DistintaBase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The title-bar close and Alt+F4 ask to save as Chiudi does, and Cancel keeps the form open.
        If e.CloseReason = CloseReason.UserClosing And Modificato = True Then
            If VerificaModificato() = False Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        PulisciCampi()
        ' Clears the shared article index once the form has its own copy.
        g_IndiceArticolo = 0

        ' These values are written with ConvertiTrueFalse and read back at load through
        ' Converti10, so the two must stay inverses. Each key must match the one read at load, for
        ' example "ListinoDaAggiornareNew".
        ScriviVarInteger("F_DistintaBase_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        ScriviVarInteger("F_DistintaBase_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarString("F_DistintaBase_ListinoDaAggiornareNew", ListinoDaAggiornare.Text)
        ScriviVarString("F_DistintaBase_ListinoVisualizzato", ListinoVisualizzato.Text)

        ' Only the options written here, plus the window size, persist; ListinoDaAggiornare is
        ' saved under a shared key, not per article.
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)


    End Sub

    ' ********************************************************************************
    ' Pulizia di tutti i campi
    ' ********************************************************************************
    Public Sub PulisciCampi()

        CodiceRic.Text = ""
        DescrizioneRic.Text = ""
    End Sub


    Private Sub F_ComponentiArticolo_Load(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Visualizzo eventuali icone
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        ' Inizializzo il titolo della finestra
        Me.Text = "Sollerix    -    Distinta Base"
        Select Case g_TipoDatabaseUtilizzato

            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)

            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)

            ' A remote SQL Server database adds no company name to the title, nor does any other
            ' database type.
            Case "SQLServerRemoto"

        End Select

        ' Definizioni
        GrigliaArticoli.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaArticoli.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaArticoli.DefaultCellStyle.ForeColor = Color.Black


        GrigliaComponenti.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaComponenti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaComponenti.DefaultCellStyle.ForeColor = Color.Black

        ' Inizializza variabili
        IndiceArticoloTMP = ""
        CodiceArticoloTMP = ""
        DescrizioneArticoloTMP = ""

        ' The article is copied here because FormClosing resets g_IndiceArticolo to 0; the rest of
        ' the form works on these copies.
        IndiceArticoloTMP = g_IndiceArticolo : CodiceArticoloTMP = TrovaCodiceArticoloDaIndice(g_IndiceArticolo)
        DescrizioneArticoloTMP = TrovaDatiArticolo(CodiceArticoloTMP, "Descrizione")
        ' Limito la descrizione a 255 caratteri
        If Len(DescrizioneArticoloTMP) > 255 Then DescrizioneArticoloTMP = Mid(DescrizioneArticoloTMP, 1, 255)

        ' Imposto il testo che indica la tipologia di articolo
        If TrovaDatiArticolo(CodiceArticoloTMP, "Tipologia") = "ArticoloCompostoProduzione" Then

            TipologiaArticolo.Text = Chr(34) & "Articolo composto (Produzione)" & Chr(34)
            GroupBoxOpzioniKIT.Visible = False
            GroupBoxInfoKIT.Visible = False
            GroupBoxInfoProduzione.Visible = True

        Else

            ' Every Tipologia other than ArticoloCompostoProduzione, empty included, is shown as
            ' KIT.
            TipologiaArticolo.Text = Chr(34) & "Articolo composto (KIT)" & Chr(34)
            GroupBoxOpzioniKIT.Visible = True
            GroupBoxInfoKIT.Visible = True
            GroupBoxInfoProduzione.Visible = False

        End If

        ' *************************************************************************************************************
        ' Definizione del tipo di listino DA PORTARE A PREZZO PUBBLICO
        ' *************************************************************************************************************
        ListinoDaAggiornare.Text = TrovaDatiArticolo(CodiceArticoloTMP, "ListinoDaAggiornare")

        ' Visualizzazione titolo
        LabelArticolo.Text = Chr(34) & CodiceArticoloTMP & "  -  " & DescrizioneArticoloTMP & Chr(34)

        NascondiCodiceEDescrizioneKIT.Checked = False

        ' Ordinamento
        Ordinamento.Text = LeggiVarString("F_DistintaBase_Ordinamento")
        If Ordinamento.Text = "" Then Ordinamento.Text = "Descrizione"

        ' Metodo di ricerca
        CercaIniziali.Checked = Converti10(LeggiVarInteger("F_DistintaBase_CercaIniziali"))
        CercaInQualunqueParte.Checked = Converti10(LeggiVarInteger("F_DistintaBase_CercaInQualunqueParte"))
        ' Saved settings may have both options off, as on first use, so one search mode is always
        ' checked.
        If CercaIniziali.Checked = False And CercaInQualunqueParte.Checked = False Then CercaIniziali.Checked = True

        ' Ricostruisco e visualizzo le variabili di configurazione per il controllo degli articoli
        ListinoDaAggiornare.Text = LeggiVarString("F_DistintaBase_ListinoDaAggiornareNew")

        ' ********************************************************************
        ' Selezione del listino da visualizzare
        ' ********************************************************************
        NonFareAggiornaGrigliaArticoli = True
        ' This runs while NonFareAggiornaGrigliaArticoli is True; it must be back to False before
        ' AggiornaGrigliaArticoli runs below. An empty saved value falls back to "Vendita 1".
        ListinoVisualizzato.Text = LeggiVarString("F_DistintaBase_ListinoVisualizzato")
        If ListinoVisualizzato.Text = "" Then ListinoVisualizzato.Text = "Vendita 1"
        NonFareAggiornaGrigliaArticoli = False

        ' Visualizzazione del nome dei campi dell'articolo
        LabelCampo1.Text = g_NomeCampo1Articolo
        LabelCampo2.Text = g_NomeCampo2Articolo
        LabelCampo3.Text = g_NomeCampo3Articolo
        LabelCampo4.Text = g_NomeCampo4Articolo

        ' Pulizia dei campi
        PulisciCampi()

        ' Caricamento della combo
        CaricaCampo1()
        ' The lists are filled before the saved Campo texts are restored below, so a restored
        ' value can match an item.
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()

        ' Rileggo il testo da visualizzare nelle combo
        Campo1.Text = LeggiVarString("F_DistintaBase_Campo1")
        Campo2.Text = LeggiVarString("F_DistintaBase_Campo2")
        Campo3.Text = LeggiVarString("F_DistintaBase_Campo3")
        Campo4.Text = LeggiVarString("F_DistintaBase_Campo4")

        ' The flag stays True until the layout below is set, and is cleared before the grids are
        ' built. An empty value falls back to "Manuali".
        NonEseguireSelectedIndexChangedTipologiaPrezziDistinta = True

        TipologiaPrezziDistinta.Text = TrovaDatiArticolo(CodiceArticoloTMP, "TipologiaPrezziDistinta")
        If TipologiaPrezziDistinta.Text = "" Then TipologiaPrezziDistinta.Text = "Manuali"

        If TrovaDatiArticolo(CodiceArticoloTMP, "Tipologia") <> "ArticoloCompostoKit" Then

            ' This test is on ArticoloCompostoKit, not on Produzione as above, so a Tipologia that
            ' is neither value gets this taller box with ListinoDaAggiornare visible. The Y and
            ' height pairs keep the bottom edge at 227 in both layouts (145 + 82 = 170 + 57). The
            ' width stays as the form's scaling made it (205 at 96 dpi), so the total fits in the box.
            GroupBoxTotale.Location = New Point(GroupBoxTotale.Location.X, 145)
            GroupBoxTotale.Size = New Size(GroupBoxTotale.Width, 82)
            ListinoDaAggiornare.Visible = True

        Else

            GroupBoxTotale.Location = New Point(GroupBoxTotale.Location.X, 170)
            GroupBoxTotale.Size = New Size(GroupBoxTotale.Width, 57)
            ListinoDaAggiornare.Visible = False

        End If

        NonEseguireSelectedIndexChangedTipologiaPrezziDistinta = False


        ' Imposto le griglie e carico i componenti
        AggiornaGrigliaArticoli()
        AggiornaGrigliaComponenti()

        ' ********************************************************
        ' Faccio qualche aggiornamento rimanente
        ' ********************************************************
        CaricaComponenti()

        ' ********************************************************
        ' Inizializzazione
        ' ********************************************************
        NonVisualizzareMsgboxQuestion = False
        ' Cleared last, after every control and grid has been filled, so the form opens as
        ' unmodified.
        Modificato = False

        ' Faccio in modo che la griglia non sia selezionata all'avvio del form
        GrigliaArticoli.ClearSelection()
        GrigliaComponenti.ClearSelection()


    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click

        If Modificato = True Then

            ' VerificaModificato is False on Cancel or on a save that did not complete, and the
            ' form stays open.
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        Me.Close()

    End Sub

End Class
