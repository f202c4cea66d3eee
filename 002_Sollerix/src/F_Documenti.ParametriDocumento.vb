' Loads the settings of a document type from TabellaParametriDocumenti and applies them to the
' document form's checkboxes, menus, group boxes and tab pages. SettaParametriDocumento is the
' entry point. It resets the layout, calls CaricaParametriDocumento to fill the parameter
' checkboxes and the shared g_ price-update values, then reads those checkboxes to decide what to
' show. ImpostaTabBancaPagamento and InserisciRimuoviTabBanche rebuild the payment, reference and
' bank tabs. ImpostaFatturaContoTerzi switches the form between the third-party invoice layout and
' the normal one. Steps that read DaTerzi, Seriali, Lotti or Tipologia only see the current type's
' values after CaricaParametriDocumento has run.
Imports System.Data.OleDb

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the first row matching the code. If no row matches, every checkbox, text and g_
    ''' value keeps whatever the previous document type left there, because nothing is reset.
    ''' Columns wrapped in an IsDBNull test fall back to False, or "Standard" for the print section.
    ''' The other columns are used as read, so they are expected to be non-null. The connection
    ''' ConnessioneDB must already be open, because this method neither opens nor closes it.
    ''' </summary>
    Public Sub CaricaParametriDocumento(ByVal CodiceDocumentoTMP As String)
        Dim Comando As New OleDb.OleDbCommand
        Dim SQL As String
        Dim Letture As OleDb.OleDbDataReader
        SQL = "Select * FROM TabellaParametriDocumenti where CodiceDocumentoAssociato = ? "
        Comando.CommandText = SQL
        ' OleDb binds "?" placeholders by position, so the parameter name is only a label. A
        ' Nothing code is sent as an empty string, which matches only a row stored with an empty
        ' code.
        Comando.Parameters.AddWithValue("@CodiceDocumentoAssociato", If(CodiceDocumentoTMP, ""))
        Comando.Connection = ConnessioneDB

        ' The reader is closed before DocumentoCreaDebitoCredito is called, so that call never
        ' runs while this reader is still open on the connection.
        Letture = Comando.ExecuteReader
        If Letture.HasRows Then
            Letture.Read()
            Scarica.Checked = Converti10(Letture("ScaricaMagazzino"))
            Carica.Checked = Converti10(Letture("CaricaMagazzino"))
            Impegna.Checked = Converti10(Letture("ImpegnaMagazzino"))
            OrdinaPerCliente.Checked = Converti10(Letture("OrdinaDaClienteMagazzino"))
            OrdinaAFornitore.Checked = Converti10(Letture("OrdinaAFornitoreMagazzino"))
            Evaso.Checked = Converti10(Letture("Evaso"))
            If IsDBNull(Letture("Agente")) = True Then
                Agenti.Checked = False
            Else
                Agenti.Checked = Converti10(Letture("Agente"))
            End If
            DaTerzi.Checked = Converti10(Letture("DocumentoDaTerzi"))
            DocumentoACliente.Checked = Converti10(Letture("DocumentoACliente"))
            DocumentoAFornitore.Checked = Converti10(Letture("DocumentoAFornitore"))
            If IsDBNull(Letture("CreaAutomaticamenteAnagraficaArticolo")) = False Then
                CreaAutomaticamenteAnagraficaArticolo.Checked = Converti10(Letture("CreaAutomaticamenteAnagraficaArticolo"))
            Else
                CreaAutomaticamenteAnagraficaArticolo.Checked = False
            End If
            If IsDBNull(Letture("AbilitaMessaggioFineDocumento")) = False Then
                AbilitaMessaggioFineDocumento.Checked = Converti10(Letture("AbilitaMessaggioFineDocumento"))
            Else
                AbilitaMessaggioFineDocumento.Checked = False
            End If
            If IsDBNull(Letture("DatiAccompagnatori")) = False Then
                DatiAccompagnatori.Checked = Converti10(Letture("DatiAccompagnatori"))
            Else
                DatiAccompagnatori.Checked = False
            End If
            If IsDBNull(Letture("EsportazioneXML")) = False Then
                EsportazioneXML.Checked = Converti10(Letture("EsportazioneXML"))
            Else
                EsportazioneXML.Checked = False
            End If
            If IsDBNull(Letture("Seriali")) = True Then
                Seriali.Checked = False
            Else
                Seriali.Checked = Converti10(Letture("Seriali"))
            End If
            ' The Tipologia text drives many later choices in SettaParametriDocumento and
            ' ImpostaTabBancaPagamento, such as "Autofattura", "Fattura Conto Terzi",
            ' "Integrazione" and the Fatturato visibility test.
            TipologiaParametriDocumento.Text = Letture("Tipologia")
            If IsDBNull(Letture("SezioneTotaliInStampa")) = False Then
                SezioneTotaliInStampa.Text = Letture("SezioneTotaliInStampa")
            Else
                SezioneTotaliInStampa.Text = "Standard"
            End If
            ' These g_ values live outside the form. SettaParametriDocumento shows
            ' AggiornaPrezziArticoli when any of the six Aggiorna flags is True. The percentage
            ' and price values are only stored here.
            g_AggiornaAcquisto = Converti10(Letture("AggiornaAcquisto"))
            g_AggiornaVendita1 = Converti10(Letture("AggiornaVendita1"))
            g_AggiornaVendita2 = Converti10(Letture("AggiornaVendita2"))
            g_AggiornaVendita3 = Converti10(Letture("AggiornaVendita3"))
            g_AggiornaVendita4 = Converti10(Letture("AggiornaVendita4"))
            g_AggiornaVendita5 = Converti10(Letture("AggiornaVendita5"))
            g_PercentualeRicaricoAcquisto = Letture("PercentualeRicaricoAcquisto")
            g_PercentualeRicaricoVendita1 = Letture("PercentualeRicaricoVendita1")
            g_PercentualeRicaricoVendita2 = Letture("PercentualeRicaricoVendita2")
            g_PercentualeRicaricoVendita3 = Letture("PercentualeRicaricoVendita3")
            g_PercentualeRicaricoVendita4 = Letture("PercentualeRicaricoVendita4")
            g_PercentualeRicaricoVendita5 = Letture("PercentualeRicaricoVendita5")
            g_PrezzoRicaricoAcquisto = Letture("PrezzoRicaricoAcquisto")
            g_PrezzoRicaricoVendita1 = Letture("PrezzoRicaricoVendita1")
            g_PrezzoRicaricoVendita2 = Letture("PrezzoRicaricoVendita2")
            g_PrezzoRicaricoVendita3 = Letture("PrezzoRicaricoVendita3")
            g_PrezzoRicaricoVendita4 = Letture("PrezzoRicaricoVendita4")
            g_PrezzoRicaricoVendita5 = Letture("PrezzoRicaricoVendita5")
            If IsDBNull(Letture("Lotti")) = False Then
                Lotti.Checked = Converti10(Letture("Lotti"))
            Else
                Lotti.Checked = False
            End If
            If IsDBNull(Letture("CreaAutomaticamenteLotto")) = False Then
                CreaAutomaticamenteLotto.Checked = Converti10(Letture("CreaAutomaticamenteLotto"))
            Else
                CreaAutomaticamenteLotto.Checked = False
            End If
            If IsDBNull(Letture("InserisciCodiceArticoloFornitore")) = False Then
                InserisciCodiceArticoloFornitore.Checked = Converti10(Letture("InserisciCodiceArticoloFornitore"))
            Else
                InserisciCodiceArticoloFornitore.Checked = False
            End If
        End If
        Letture.Close()
        ' The debit/credit kind is looked up with the form's CodiceDocumento.Text, not with the
        ' argument. When SettaParametriDocumento calls this method, the two are the same value.
        CreaCreditoDebito.Text = DocumentoCreaDebitoCredito(CodiceDocumento.Text)
        ' Maps the text onto the two checkboxes: "DebitoCredito" ticks both, and any unlisted
        ' value, including "", clears both. An empty text also makes SettaParametriDocumento hide
        ' the due-date fields and the VAT chargeability labels.
        Select Case CreaCreditoDebito.Text
            Case "Debito"
                CreaDebito.Checked = True
                CreaCredito.Checked = False
            Case "Credito"
                CreaDebito.Checked = False
                CreaCredito.Checked = True
            Case "DebitoCredito"
                CreaDebito.Checked = True
                CreaCredito.Checked = True
            Case Else
                CreaDebito.Checked = False
                CreaCredito.Checked = False
        End Select
    End Sub

    ''' <summary>
    ''' Applies the current CodiceDocumento's settings to the whole form. It first restores the
    ''' default layout, then loads the parameters, then applies each rule in turn. Conto Terzi mode
    ''' is switched on near the end, so it overrides the menu and tab settings made earlier.
    ''' </summary>
    Public Sub SettaParametriDocumento()

        ' TipoDocumentoCaricato remembers the last code applied, so a second call with the same
        ' code returns at once. The marker is set before any work is done. To force a refresh for
        ' the same code, TipoDocumentoCaricato must hold a different value first.
        If TipoDocumentoCaricato = CodiceDocumento.Text Then
            Exit Sub
        Else
            TipoDocumentoCaricato = CodiceDocumento.Text
        End If

        ' Starts from the standard header layout. A simplified electronic invoice then swaps the
        ' holder group for the simplified one and hides commessa, destination and QR code.
        GroupBoxIntestatarioFatturaSemplificata.Visible = False
        GroupBoxIntestatario.Visible = True
        GroupBoxCommessa.Visible = True
        GroupBoxDestinazione.Visible = True
        QRCode.Visible = True

        If TipoFatturaElettronicaSemplificata.Checked = True Then
            GroupBoxIntestatarioFatturaSemplificata.Visible = True
            GroupBoxIntestatario.Visible = False
            GroupBoxCommessa.Visible = False
            GroupBoxDestinazione.Visible = False
            QRCode.Visible = False
        End If

        ' Always switches third-party mode off first. That undoes any "Attiva" layout left by the
        ' previous document type, and it is switched on again later only for "Fattura Conto Terzi"
        ' or "Integrazione".
        ImpostaFatturaContoTerzi("Disattiva")

        ' ModelloX mirrors the "Semplificato" model. Later steps use it to hide the warehouse
        ' boxes and to keep GroupBox15 hidden.
        If ModelloDocumento.Text = "Semplificato" Then
            ModelloX.Checked = True
            StampaEtichetteToolStripMenuItem.Visible = False
            CalcolaGuadagnoToolStripMenuItem.Visible = False
            ImportaRigheDaExcelXMLToolStripMenuItem.Visible = False
        Else
            ModelloX.Checked = False
            StampaEtichetteToolStripMenuItem.Visible = True
            CalcolaGuadagnoToolStripMenuItem.Visible = True
            ImportaRigheDaExcelXMLToolStripMenuItem.Visible = True
        End If

        ' Must run before every test below that reads DaTerzi, Seriali, Lotti, EsportazioneXML,
        ' Tipologia, CreaCreditoDebito or the g_Aggiorna flags.
        CaricaParametriDocumento(CodiceDocumento.Text)
        If DaTerzi.Checked = True Then
            ToolStripMenuItem5.Visible = False
            StampaFoglioAdesivoPerPaccoToolStripMenuItem.Visible = False
            VisualizzaAnteprima.Visible = False
            Esporta.Visible = False
        Else
            ToolStripMenuItem5.Visible = True
            StampaFoglioAdesivoPerPaccoToolStripMenuItem.Visible = True
            VisualizzaAnteprima.Visible = True
            Esporta.Visible = True
        End If

        ' Documents from third parties use the incoming-document decimal places for price and
        ' quantity. All other documents use the standard ones.
        If DaTerzi.Checked = False Then
            DecimaliPrezzoDocumento = g_DecimaliPrezzo
            DecimaliQtaDocumento = g_DecimaliQta
        Else
            DecimaliPrezzoDocumento = g_DecimaliPrezzoIngresso
            DecimaliQtaDocumento = g_DecimaliQtaIngresso
        End If

        If ModelloX.Checked = True Then
            GroupBoxMagazzino.Visible = False
            Magazzino.Visible = False
            GroupBox15.Visible = False
        Else
            GroupBoxMagazzino.Visible = True
            Magazzino.Visible = True
            GroupBox15.Visible = True
        End If

        ' Runs after the parameters are loaded, because it reads Tipologia, DaTerzi and
        ' EsportazioneXML.
        ImpostaTabBancaPagamento()

        ' The three print-reference choices are stored per document code. For code X, the keys are
        ' "F_Documenti_X_StampaUltimoRiferimento" and the two sibling keys. When none of the three
        ' is set, "print last reference" becomes the default.
        StampaUltimoRiferimento.Checked = Converti10(LeggiVarInteger("F_Documenti_" & CodiceDocumento.Text & "_StampaUltimoRiferimento"))
        StampaTuttiRiferimenti.Checked = Converti10(LeggiVarInteger("F_Documenti_" & CodiceDocumento.Text & "_StampaTuttiRiferimenti"))
        NonStampareRiferimenti.Checked = Converti10(LeggiVarInteger("F_Documenti_" & CodiceDocumento.Text & "_NonStampareRiferimenti"))

        If StampaUltimoRiferimento.Checked = False And StampaTuttiRiferimenti.Checked = False And NonStampareRiferimenti.Checked = False Then
            StampaUltimoRiferimento.Checked = True
        End If

        If DatiAccompagnatori.Checked = True Then
            VisualizzaDatiAccompagnatori.Visible = True
        Else
            VisualizzaDatiAccompagnatori.Visible = False
        End If

        ' Fatturato appears only for a non-empty Tipologia that is not an invoice, receipt,
        ' third-party invoice or "Integrazione", and only when the document does not order from a
        ' supplier. For example, an empty Tipologia hides it.
        If TipologiaParametriDocumento.Text <> "Fattura" And TipologiaParametriDocumento.Text <> "Ricevuta Fiscale" And TipologiaParametriDocumento.Text <> "" And _
            OrdinaAFornitore.Checked = False And TipologiaParametriDocumento.Text <> "Fattura Conto Terzi" And TipologiaParametriDocumento.Text <> "Integrazione" Then
            Fatturato.Visible = True
        Else
            Fatturato.Visible = False
        End If

        If DocumentoAFornitore.Checked = True Then
            TabPageBancaCliente.Text = "Banca Fornitore"
        Else
            TabPageBancaCliente.Text = "Banca Cliente"
        End If

        If CreaCreditoDebito.Text = "" Then
            NascondiMostraCampiScadenze("Nascondi")
        Else
            NascondiMostraCampiScadenze("Mostra")
        End If

        If g_AggiornaAcquisto = True Or g_AggiornaVendita1 = True Or g_AggiornaVendita2 = True Or g_AggiornaVendita3 = True Or g_AggiornaVendita4 = True Or g_AggiornaVendita5 = True Then
            AggiornaPrezziArticoli.Visible = True
        Else
            AggiornaPrezziArticoli.Visible = False
        End If

        ' The triple quotes put literal quote marks around the word in the label. g_IvaPerCassa
        ' chooses deferred or immediate VAT chargeability.
        If CreaCreditoDebito.Text = "" Then
            LabelEsigibilitaIva.Visible = False
            Label96.Visible = False
        Else
            If g_IvaPerCassa = True Then
                LabelEsigibilitaIva.Text = """DIFFERITA"""
            Else
                LabelEsigibilitaIva.Text = """IMMEDIATA"""
            End If
            LabelEsigibilitaIva.Visible = True
            Label96.Visible = True
        End If

        ' For documents received from third parties, the internal number and date are greyed out
        ' and labelled "Prot.". The supplier's own reference is then entered through
        ' InformazioniRiferimento.
        If DaTerzi.Checked = True Then
            InformazioniRiferimento.Visible = True
            Label1.Text = "(uso interno)"
            NumeroDocumento.BackColor = Color.WhiteSmoke
            DataDocumento.BackColor = Color.WhiteSmoke
            NumeroDocumento.ForeColor = Color.Gray
            DataDocumento.ForeColor = Color.Gray
            SerieDocumento.ForeColor = Color.Gray
            LabelNumeroDocumento.Text = "Prot."
        Else
            InformazioniRiferimento.Visible = False
            Label1.Text = ""
            NumeroDocumento.BackColor = ComuniTrovati.BackColor
            DataDocumento.BackColor = ComuniTrovati.BackColor
            NumeroDocumento.ForeColor = Color.Black
            DataDocumento.ForeColor = Color.Black
            SerieDocumento.ForeColor = Color.Black
            LabelNumeroDocumento.Text = "N°"
        End If

        AggiornaCampoDataLiquidazioneIva()

        ' Keeps the label the same width as the number box after the label text changes.
        LabelNumeroDocumento.Width = NumeroDocumento.Width

        ' The price-list key is "F_Documenti_ListinoInUso" followed directly by the code, with no
        ' underscore. On first use, "Vendita 1" is stored, so the label below always shows a
        ' value.
        If LeggiVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text) = "" Then
            ScriviVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text, "Vendita 1")
        End If

        LabelListinoInUso.Text = "Listino in uso: "" " & LeggiVarString("F_Documenti_ListinoInUso" & CodiceDocumento.Text) & " """

        AggiornaSituazioneGroupBoxAgenti()

        ' Only the three known names change the button text. Any other
        ' g_NomeCodiceIdentificativoArticolo value leaves the text as it was.
        If Seriali.Checked = True Then
            VisualizzaSeriali.Visible = True
            If g_NomeCodiceIdentificativoArticolo = "Seriale" Then
                VisualizzaSeriali.Text = "Seriali"
            End If
            If g_NomeCodiceIdentificativoArticolo = "Matricola" Then
                VisualizzaSeriali.Text = "Matricole"
            End If
            If g_NomeCodiceIdentificativoArticolo = "IMEI" Then
                VisualizzaSeriali.Text = "IMEI"
            End If
        Else
            VisualizzaSeriali.Visible = False
        End If

        If Lotti.Checked = True Then
            VisualizzaLotti.Visible = True
        Else
            VisualizzaLotti.Visible = False
        End If

        ' Both buttons sit at x 3. Lots always go to y 53, and serials to y 27.
        If Seriali.Checked = True Or Lotti.Checked = True Then
            If Seriali.Checked = True And Lotti.Checked = True Then
                VisualizzaSeriali.Location = New Point(3, 27)
                VisualizzaLotti.Location = New Point(3, 53)
            ElseIf Seriali.Checked = True And Lotti.Checked = False Then
                VisualizzaSeriali.Location = New Point(3, 27)
            Else
                VisualizzaLotti.Location = New Point(3, 53)
            End If
        End If

        ' A self-invoice pre-fills the holder through ProponiAnagraficaPerAutoFattura and locks
        ' the holder buttons. For other types, GroupBox15 comes back only when ModelloX is off,
        ' which keeps the earlier rule that the simplified model hides it.
        If TipologiaParametriDocumento.Text = "Autofattura" Then
            ProponiAnagraficaPerAutoFattura()
            ApriSchedaAnagrafica.Enabled = False
            ResetCampiAnagrafica.Enabled = False
            GroupBox15.Visible = False
            GroupBox4.Visible = False
        Else
            ApriSchedaAnagrafica.Enabled = True
            ResetCampiAnagrafica.Enabled = True
            If ModelloX.Checked = False Then
                GroupBox15.Visible = True
            End If
            GroupBox4.Visible = True
        End If

        ' The VAT-included choice is also stored per document code, under
        ' "F_Documenti_IvaInclusa_" followed by the code.
        IvaInclusa.Checked = Converti10(LeggiVarInteger("F_Documenti_IvaInclusa_" & CodiceDocumento.Text))

        If EsportazioneXML.Checked = True Then
            LabelProgressivoFE.Visible = True
            GroupBoxStatoInvioFE.Visible = True
            InviaFatturaElettronica.Visible = True
        Else
            LabelProgressivoFE.Visible = False
            GroupBoxStatoInvioFE.Visible = False
            InviaFatturaElettronica.Visible = False
        End If

        ' Switching third-party mode on here hides the menus and removes the payment, reference
        ' and bank tabs that the earlier steps may have shown.
        If TipologiaParametriDocumento.Text = "Fattura Conto Terzi" Or TipologiaParametriDocumento.Text = "Integrazione" Then
            ImpostaFatturaContoTerzi("Attiva")
        End If

        CaricaCombo()
    End Sub

    ''' <summary>
    ''' Removes the company bank tab first. For "Autofattura", only the reference tab is kept,
    ''' relabelled as the supplier's document and tinted with ColoreInfo's colour, and the bank tabs
    ''' are not rebuilt. For every other type, the payment, reference and (when XML export is on)
    ''' e-invoice pages are made present, and the bank tabs are rebuilt by
    ''' InserisciRimuoviTabBanche.
    ''' </summary>
    Public Sub ImpostaTabBancaPagamento()
        Dim TipologiaOrdine As String
        Dim DocumentoDaTerzi As Boolean

        TipologiaOrdine = TipologiaParametriDocumento.Text
        DocumentoDaTerzi = DaTerzi.Checked

        If TabControlVarie.TabPages.Contains(TabPageBanca) = True Then
            TabControlVarie.TabPages.Remove(TabPageBanca)
        End If

        If TipologiaOrdine = "Autofattura" Then
            If TabBancaPagamento.TabPages.Contains(TabPagePagamento) = True Then TabBancaPagamento.TabPages.Remove(TabPagePagamento)
            If TabBancaPagamento.TabPages.Contains(TabPageRiferimenti) = False Then TabBancaPagamento.TabPages.Insert(0, TabPageRiferimenti)
            TabPageRiferimenti.Text = " Documento di Riferimento del Fornitore "
            RiferimentoDocumento.BackColor = ColoreInfo.BackColor
            NumeroDocumentoRiferimento.BackColor = ColoreInfo.BackColor
            DataDocumentoRiferimento.BackColor = ColoreInfo.BackColor
            TabBancaPagamento.SelectedTab = TabPageRiferimenti
        Else
            ' Each page is inserted only when it is missing, so repeated calls do not duplicate
            ' pages. The indices 0, 1 and 2 keep the order payment, references, e-invoice.
            If TabBancaPagamento.TabPages.Contains(TabPagePagamento) = False Then TabBancaPagamento.TabPages.Insert(0, TabPagePagamento)
            If TabBancaPagamento.TabPages.Contains(TabPageRiferimenti) = False Then TabBancaPagamento.TabPages.Insert(1, TabPageRiferimenti)
            If EsportazioneXML.Checked = True Then
                If TabBancaPagamento.TabPages.Contains(TabPageFatturazioneElettronica) = False Then TabBancaPagamento.TabPages.Insert(2, TabPageFatturazioneElettronica)
            Else
                TabBancaPagamento.TabPages.Remove(TabPageFatturazioneElettronica)
            End If

            If DocumentoDaTerzi = True Then
                TabPageRiferimenti.Text = " Documento di Riferimento del Fornitore "
                RiferimentoDocumento.BackColor = ColoreInfo.BackColor
                NumeroDocumentoRiferimento.BackColor = ColoreInfo.BackColor
                DataDocumentoRiferimento.BackColor = ColoreInfo.BackColor
            Else
                TabPageRiferimenti.Text = " Documenti di Riferimento "
                RiferimentoDocumento.BackColor = Color.White
                NumeroDocumentoRiferimento.BackColor = Color.White
                DataDocumentoRiferimento.BackColor = Color.White
            End If

            InserisciRimuoviTabBanche()

            ' A caller can set NonCambiareTabPagamento to keep the tab the user is on. Otherwise,
            ' third-party documents open on the references tab and all others open on the payment
            ' tab.
            If NonCambiareTabPagamento = False Then
                If DocumentoDaTerzi = True Then
                    TabBancaPagamento.SelectedTab = TabPageRiferimenti
                Else
                    TabBancaPagamento.SelectedTab = TabPagePagamento
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' With On Error Resume Next, any error in these steps is skipped and execution goes on to the
    ''' next line. Both bank tabs are removed first and rebuilt from index 1, after the first page.
    ''' With automatic due dates: "Riba" gives both tabs; "Bonifico" gives TabPageBanca, plus
    ''' TabPageBancaCliente at index 2 when CreaDebito is ticked; any other payment shows
    ''' TabPageBancaCliente only when CreaDebito is ticked. Without automatic due dates, both tabs
    ''' always appear.
    ''' </summary>
    Public Sub InserisciRimuoviTabBanche()
        On Error Resume Next
        Dim Posizione As Integer
        Posizione = 1
        If TabControlVarie.TabPages.Contains(TabPageBanca) = True Then TabControlVarie.TabPages.Remove(TabPageBanca)
        If TabControlVarie.TabPages.Contains(TabPageBancaCliente) = True Then TabControlVarie.TabPages.Remove(TabPageBancaCliente)
        If ScadenzeAutomatiche.Checked = True Then
            If TipoPagamento.Text = "Riba" Or TipoPagamento.Text = "Bonifico" Then
                If TabControlVarie.TabPages.Contains(TabPageBanca) = False Then
                    TabControlVarie.TabPages.Insert(Posizione, TabPageBanca)
                    Posizione = Posizione + 1
                End If
            End If
            If TipoPagamento.Text = "Riba" Then
                If TabControlVarie.TabPages.Contains(TabPageBancaCliente) = False Then TabControlVarie.TabPages.Insert(Posizione, TabPageBancaCliente)
            Else
                If CreaDebito.Checked = True Then
                    If TabControlVarie.TabPages.Contains(TabPageBancaCliente) = False Then TabControlVarie.TabPages.Insert(Posizione, TabPageBancaCliente)
                Else
                    If TabControlVarie.TabPages.Contains(TabPageBancaCliente) = True Then TabControlVarie.TabPages.Remove(TabPageBancaCliente)
                End If
            End If
            ' With automatic due dates, the payment combo is narrowed to 214 so the payment code
            ' box and its open button fit beside it. Without them, the combo takes the code box's
            ' place at width 268, and the overlay label sits 3 px inside with width 264.
            Pagamento.Width = 214
            Pagamento.Left = 31
            LabelSelezionaPagamento.Left = 34
            LabelSelezionaPagamento.Width = 190
            ApriPagamento.Visible = True
            CodicePagamento.Visible = True
        Else
            If TabControlVarie.TabPages.Contains(TabPageBanca) = False Then TabControlVarie.TabPages.Insert(1, TabPageBanca)
            If TabControlVarie.TabPages.Contains(TabPageBancaCliente) = False Then TabControlVarie.TabPages.Insert(2, TabPageBancaCliente)
            Pagamento.Left = CodicePagamento.Left
            Pagamento.Width = 268
            LabelSelezionaPagamento.Left = Pagamento.Left + 3
            LabelSelezionaPagamento.Width = Pagamento.Width - 4
            ApriPagamento.Visible = False
            CodicePagamento.Visible = False
        End If
        ' Restores normal error handling, so errors after this line are raised again instead of
        ' being skipped.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' "Attiva" relabels the holder as supplier, disables destination, commessa, Enasarco and
    ''' withholding, hides the print, export and transform commands, and removes the payment,
    ''' reference and bank tabs. "Disattiva" re-enables and shows those controls, but does not put
    ''' the tabs back. SettaParametriDocumento restores them afterwards through
    ''' ImpostaTabBancaPagamento. Any other argument changes nothing.
    ''' </summary>
    Public Sub ImpostaFatturaContoTerzi(ByVal CosaFare As String)
        Select Case CosaFare
            Case "Attiva"
                Intestatario.Text = "Fornitore        »"
                Destinazione.Enabled = False
                Commessa.Enabled = False
                CopiaInDestinazione.Enabled = False
                AbilitaEnasarco.Enabled = False
                AbilitaRitenuta.Enabled = False
                ToolStripMenuItem5.Visible = False
                StampaFoglioAdesivoPerPaccoToolStripMenuItem.Visible = False
                VisualizzaAnteprima.Visible = False
                Esporta.Visible = False
                TrasformaDocumento.Visible = False
                UtilityToolStripMenuItem.Enabled = False
                SplitPayment.Visible = False
                If TabBancaPagamento.TabPages.Contains(TabPagePagamento) = True Then TabBancaPagamento.TabPages.Remove(TabPagePagamento)
                If TabBancaPagamento.TabPages.Contains(TabPageRiferimenti) = True Then TabBancaPagamento.TabPages.Remove(TabPageRiferimenti)
                If TabControlVarie.TabPages.Contains(TabPageBanca) = True Then TabControlVarie.TabPages.Remove(TabPageBanca)
                If TabControlVarie.TabPages.Contains(TabPageBancaCliente) = True Then TabControlVarie.TabPages.Remove(TabPageBancaCliente)
                VisualizzaOpzioniDocumento.Visible = False
            Case "Disattiva"
                Intestatario.Text = "Intestatario    »"
                Destinazione.Enabled = True
                Commessa.Enabled = True
                CopiaInDestinazione.Enabled = True
                ' Enasarco stays disabled in normal mode unless g_AbilitaEnasarco is True.
                AbilitaEnasarco.Enabled = g_AbilitaEnasarco
                AbilitaRitenuta.Enabled = True
                ToolStripMenuItem5.Visible = True
                StampaFoglioAdesivoPerPaccoToolStripMenuItem.Visible = True
                VisualizzaAnteprima.Visible = True
                Esporta.Visible = True
                TrasformaDocumento.Visible = True
                UtilityToolStripMenuItem.Enabled = True
                SplitPayment.Visible = True
                ' The document options button is shown only while GroupBoxTrasformaIn is hidden.
                ' Otherwise its visibility is left unchanged.
                If GroupBoxTrasformaIn.Visible = False Then
                    VisualizzaOpzioniDocumento.Visible = True
                End If
        End Select
    End Sub

End Class
