Partial Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PrimoAvvio))
        '
        'Disconnetti
        '
        Me.Disconnetti.Size = New System.Drawing.Size(235, 22)
        Me.Disconnetti.Text = "Cambia database / utente"
        '
        'TerminaSessioneConBackup
        '
        Me.TerminaSessioneConBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TerminaSessioneConBackup.Image = CType(resources.GetObject("TerminaSessioneConBackup.Image"), System.Drawing.Image)
        Me.TerminaSessioneConBackup.Name = "TerminaSessioneConBackup"
        Me.TerminaSessioneConBackup.Size = New System.Drawing.Size(235, 22)
        Me.TerminaSessioneConBackup.Text = "Termina sessione (+ backup)"
        Me.TerminaSessioneConBackup.Visible = False
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(232, 6)
        Me.ToolStripMenuItem7.Visible = False
        '
        'TerminaSessioneToolStripMenuItem
        '
        Me.TerminaSessioneToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TerminaSessioneToolStripMenuItem.Image = CType(resources.GetObject("TerminaSessioneToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TerminaSessioneToolStripMenuItem.Name = "TerminaSessioneToolStripMenuItem"
        Me.TerminaSessioneToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.TerminaSessioneToolStripMenuItem.Text = "Termina sessione"
        '
        'VenditeAcquisti
        '
        Me.VenditeAcquisti.AutoSize = False
        Me.VenditeAcquisti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoDocumento, Me.NuovoDocumentoFornitore, Me.StoricoDocumenti, Me.CreazioneMultiplaDocumenti, Me.ToolStripMenuItem5, Me.FattureElettroniche, Me.OrdiniNSOToolStripMenuItem, Me.NotificheFEAutomatiche, Me.ToolStripMenuItem16, Me.CondizioniAllegate})
        Me.VenditeAcquisti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VenditeAcquisti.ForeColor = System.Drawing.Color.Black
        Me.VenditeAcquisti.Image = CType(resources.GetObject("VenditeAcquisti.Image"), System.Drawing.Image)
        Me.VenditeAcquisti.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.VenditeAcquisti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VenditeAcquisti.Name = "VenditeAcquisti"
        Me.VenditeAcquisti.Size = New System.Drawing.Size(94, 62)
        Me.VenditeAcquisti.Text = "Documenti"
        Me.VenditeAcquisti.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.VenditeAcquisti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NuovoDocumento
        '
        Me.NuovoDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuovoDocumento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NuovoDocumento.Name = "NuovoDocumento"
        Me.NuovoDocumento.Size = New System.Drawing.Size(251, 22)
        Me.NuovoDocumento.Text = "Crea nuovo documento"
        '
        'NuovoDocumentoFornitore
        '
        Me.NuovoDocumentoFornitore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuovoDocumentoFornitore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NuovoDocumentoFornitore.Name = "NuovoDocumentoFornitore"
        Me.NuovoDocumentoFornitore.Size = New System.Drawing.Size(251, 22)
        Me.NuovoDocumentoFornitore.Text = "Registra documento in ingresso"
        '
        'StoricoDocumenti
        '
        Me.StoricoDocumenti.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.StoricoDocumenti.Name = "StoricoDocumenti"
        Me.StoricoDocumenti.Size = New System.Drawing.Size(251, 22)
        Me.StoricoDocumenti.Text = "Storico documenti"
        '
        'CreazioneMultiplaDocumenti
        '
        Me.CreazioneMultiplaDocumenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreazioneMultiplaDocumenti.Name = "CreazioneMultiplaDocumenti"
        Me.CreazioneMultiplaDocumenti.Size = New System.Drawing.Size(251, 22)
        Me.CreazioneMultiplaDocumenti.Text = "Creazione multipla documenti"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(248, 6)
        '
        'FattureElettroniche
        '
        Me.FattureElettroniche.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AttivazioneServizioFE, Me.InviateToolStripMenuItem, Me.RicevuteToolStripMenuItem, Me.ContatoreFEToolStripMenuItem, Me.ImportazioneFE, Me.ConservaDocumentiXML, Me.VisualizzaFileXMLFatturaElettronicaToolStripMenuItem, Me.InvioMultiploFattureXML, Me.ToolStripMenuItem8, Me.IlPortaleDelCommercialista, Me.AccessoPortaleWebFattureElettroniche})
        Me.FattureElettroniche.Enabled = False
        Me.FattureElettroniche.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FattureElettroniche.Image = CType(resources.GetObject("FattureElettroniche.Image"), System.Drawing.Image)
        Me.FattureElettroniche.Name = "FattureElettroniche"
        Me.FattureElettroniche.Size = New System.Drawing.Size(251, 22)
        Me.FattureElettroniche.Text = "Fatture Elettroniche"
        '
        'AttivazioneServizioFE
        '
        Me.AttivazioneServizioFE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AttivazioneServizioFE.Name = "AttivazioneServizioFE"
        Me.AttivazioneServizioFE.Size = New System.Drawing.Size(290, 22)
        Me.AttivazioneServizioFE.Text = "Attivazione del Servizio"
        '
        'InviateToolStripMenuItem
        '
        Me.InviateToolStripMenuItem.Name = "InviateToolStripMenuItem"
        Me.InviateToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.InviateToolStripMenuItem.Text = "Inviate"
        '
        'RicevuteToolStripMenuItem
        '
        Me.RicevuteToolStripMenuItem.Name = "RicevuteToolStripMenuItem"
        Me.RicevuteToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.RicevuteToolStripMenuItem.Text = "Ricevute"
        '
        'ContatoreFEToolStripMenuItem
        '
        Me.ContatoreFEToolStripMenuItem.Name = "ContatoreFEToolStripMenuItem"
        Me.ContatoreFEToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.ContatoreFEToolStripMenuItem.Text = "Contatore"
        '
        'ImportazioneFE
        '
        Me.ImportazioneFE.Name = "ImportazioneFE"
        Me.ImportazioneFE.Size = New System.Drawing.Size(290, 22)
        Me.ImportazioneFE.Text = "Importazione documento XML"
        '
        'ConservaDocumentiXML
        '
        Me.ConservaDocumentiXML.Name = "ConservaDocumentiXML"
        Me.ConservaDocumentiXML.Size = New System.Drawing.Size(290, 22)
        Me.ConservaDocumentiXML.Text = "Conserva documenti XML"
        '
        'VisualizzaFileXMLFatturaElettronicaToolStripMenuItem
        '
        Me.VisualizzaFileXMLFatturaElettronicaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OriginaleToolStripMenuItem, Me.CompattaToolStripMenuItem})
        Me.VisualizzaFileXMLFatturaElettronicaToolStripMenuItem.Name = "VisualizzaFileXMLFatturaElettronicaToolStripMenuItem"
        Me.VisualizzaFileXMLFatturaElettronicaToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.VisualizzaFileXMLFatturaElettronicaToolStripMenuItem.Text = "Visualizza file XML (Fattura elettronica)"
        '
        'OriginaleToolStripMenuItem
        '
        Me.OriginaleToolStripMenuItem.Name = "OriginaleToolStripMenuItem"
        Me.OriginaleToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.OriginaleToolStripMenuItem.Text = "Originale"
        '
        'CompattaToolStripMenuItem
        '
        Me.CompattaToolStripMenuItem.Name = "CompattaToolStripMenuItem"
        Me.CompattaToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.CompattaToolStripMenuItem.Text = "Compatta"
        '
        'InvioMultiploFattureXML
        '
        Me.InvioMultiploFattureXML.Name = "InvioMultiploFattureXML"
        Me.InvioMultiploFattureXML.Size = New System.Drawing.Size(290, 22)
        Me.InvioMultiploFattureXML.Text = "Invio / Esportazione multipla fatture XML"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(287, 6)
        '
        'IlPortaleDelCommercialista
        '
        Me.IlPortaleDelCommercialista.Name = "IlPortaleDelCommercialista"
        Me.IlPortaleDelCommercialista.Size = New System.Drawing.Size(290, 22)
        Me.IlPortaleDelCommercialista.Text = "Il Portale del Commercialista"
        '
        'AccessoPortaleWebFattureElettroniche
        '
        Me.AccessoPortaleWebFattureElettroniche.Name = "AccessoPortaleWebFattureElettroniche"
        Me.AccessoPortaleWebFattureElettroniche.Size = New System.Drawing.Size(290, 22)
        Me.AccessoPortaleWebFattureElettroniche.Text = "Informazioni"
        '
        'OrdiniNSOToolStripMenuItem
        '
        Me.OrdiniNSOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RicevutiToolStripMenuItem, Me.ToolStripMenuItem17, Me.InformazioniSulServizioToolStripMenuItem, Me.AttivaServizioToolStripMenuItem})
        Me.OrdiniNSOToolStripMenuItem.Enabled = False
        Me.OrdiniNSOToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrdiniNSOToolStripMenuItem.Image = CType(resources.GetObject("OrdiniNSOToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OrdiniNSOToolStripMenuItem.Name = "OrdiniNSOToolStripMenuItem"
        Me.OrdiniNSOToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.OrdiniNSOToolStripMenuItem.Text = "Ordini NSO"
        '
        'RicevutiToolStripMenuItem
        '
        Me.RicevutiToolStripMenuItem.Name = "RicevutiToolStripMenuItem"
        Me.RicevutiToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.RicevutiToolStripMenuItem.Text = "Ricevuti"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(202, 6)
        '
        'InformazioniSulServizioToolStripMenuItem
        '
        Me.InformazioniSulServizioToolStripMenuItem.Name = "InformazioniSulServizioToolStripMenuItem"
        Me.InformazioniSulServizioToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.InformazioniSulServizioToolStripMenuItem.Text = "Informazioni sul servizio"
        '
        'AttivaServizioToolStripMenuItem
        '
        Me.AttivaServizioToolStripMenuItem.Name = "AttivaServizioToolStripMenuItem"
        Me.AttivaServizioToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.AttivaServizioToolStripMenuItem.Text = "Attiva servizio"
        '
        'NotificheFEAutomatiche
        '
        Me.NotificheFEAutomatiche.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotificheFEAutomatiche.Name = "NotificheFEAutomatiche"
        Me.NotificheFEAutomatiche.Size = New System.Drawing.Size(251, 22)
        Me.NotificheFEAutomatiche.Text = "Abilita Notifiche automatiche"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(248, 6)
        '
        'CondizioniAllegate
        '
        Me.CondizioniAllegate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CondizioniAllegate.Image = CType(resources.GetObject("CondizioniAllegate.Image"), System.Drawing.Image)
        Me.CondizioniAllegate.Name = "CondizioniAllegate"
        Me.CondizioniAllegate.Size = New System.Drawing.Size(251, 22)
        Me.CondizioniAllegate.Text = "Condizioni allegate ..."
        '
        'ClientiFornitori
        '
        Me.ClientiFornitori.AutoSize = False
        Me.ClientiFornitori.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovaAnagrafica, Me.ElencoAnagrafiche})
        Me.ClientiFornitori.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientiFornitori.ForeColor = System.Drawing.Color.Black
        Me.ClientiFornitori.Image = CType(resources.GetObject("ClientiFornitori.Image"), System.Drawing.Image)
        Me.ClientiFornitori.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClientiFornitori.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ClientiFornitori.Name = "ClientiFornitori"
        Me.ClientiFornitori.Size = New System.Drawing.Size(75, 62)
        Me.ClientiFornitori.Text = "Contatti"
        Me.ClientiFornitori.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ClientiFornitori.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NuovaAnagrafica
        '
        Me.NuovaAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.NuovaAnagrafica.Name = "NuovaAnagrafica"
        Me.NuovaAnagrafica.Size = New System.Drawing.Size(180, 22)
        Me.NuovaAnagrafica.Text = "Nuova anagrafica"
        '
        'ElencoAnagrafiche
        '
        Me.ElencoAnagrafiche.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ElencoAnagrafiche.Name = "ElencoAnagrafiche"
        Me.ElencoAnagrafiche.Size = New System.Drawing.Size(180, 22)
        Me.ElencoAnagrafiche.Text = "Elenco anagrafiche"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.AutoSize = False
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoArticolo, Me.Magazzin, Me.Produzione, Me.Inventario})
        Me.ToolStripMenuItem10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem10.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripMenuItem10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(75, 62)
        Me.ToolStripMenuItem10.Text = "Magazzino"
        Me.ToolStripMenuItem10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripMenuItem10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NuovoArticolo
        '
        Me.NuovoArticolo.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.NuovoArticolo.Name = "NuovoArticolo"
        Me.NuovoArticolo.Size = New System.Drawing.Size(152, 22)
        Me.NuovoArticolo.Text = "Nuovo articolo"
        '
        'Magazzin
        '
        Me.Magazzin.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Magazzin.Name = "Magazzin"
        Me.Magazzin.Size = New System.Drawing.Size(152, 22)
        Me.Magazzin.Text = "Elenco articoli"
        '
        'Produzione
        '
        Me.Produzione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovaSchedaProduzione, Me.ElencoSchedeProduzione})
        Me.Produzione.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Produzione.Name = "Produzione"
        Me.Produzione.Size = New System.Drawing.Size(152, 22)
        Me.Produzione.Text = "Produzione"
        '
        'NuovaSchedaProduzione
        '
        Me.NuovaSchedaProduzione.Name = "NuovaSchedaProduzione"
        Me.NuovaSchedaProduzione.Size = New System.Drawing.Size(174, 22)
        Me.NuovaSchedaProduzione.Text = "Nuova Produzione"
        '
        'ElencoSchedeProduzione
        '
        Me.ElencoSchedeProduzione.Name = "ElencoSchedeProduzione"
        Me.ElencoSchedeProduzione.Size = New System.Drawing.Size(174, 22)
        Me.ElencoSchedeProduzione.Text = "Elenco"
        '
        'Inventario
        '
        Me.Inventario.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoInventario, Me.ElencoInventari})
        Me.Inventario.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Inventario.Name = "Inventario"
        Me.Inventario.Size = New System.Drawing.Size(152, 22)
        Me.Inventario.Text = "Inventario"
        '
        'NuovoInventario
        '
        Me.NuovoInventario.Name = "NuovoInventario"
        Me.NuovoInventario.Size = New System.Drawing.Size(165, 22)
        Me.NuovoInventario.Text = "Nuovo Inventario"
        '
        'ElencoInventari
        '
        Me.ElencoInventari.Name = "ElencoInventari"
        Me.ElencoInventari.Size = New System.Drawing.Size(165, 22)
        Me.ElencoInventari.Text = "Elenco"
        '
        'VenditaAlBanco
        '
        Me.VenditaAlBanco.AutoSize = False
        Me.VenditaAlBanco.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VenditaAlBanco.ForeColor = System.Drawing.Color.Black
        Me.VenditaAlBanco.Image = CType(resources.GetObject("VenditaAlBanco.Image"), System.Drawing.Image)
        Me.VenditaAlBanco.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.VenditaAlBanco.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VenditaAlBanco.Name = "VenditaAlBanco"
        Me.VenditaAlBanco.Size = New System.Drawing.Size(75, 62)
        Me.VenditaAlBanco.Text = "Banco"
        Me.VenditaAlBanco.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.VenditaAlBanco.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ESollerix
        '
        Me.ESollerix.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ESollerix.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoAnnuncioESollerix, Me.IMieiAnnunciESollerix, Me.AnnunciWebESollerix, Me.InformazioniESollerix})
        Me.ESollerix.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ESollerix.ForeColor = System.Drawing.Color.Black
        Me.ESollerix.Image = CType(resources.GetObject("ESollerix.Image"), System.Drawing.Image)
        Me.ESollerix.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ESollerix.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ESollerix.Name = "ESollerix"
        Me.ESollerix.Size = New System.Drawing.Size(67, 62)
        Me.ESollerix.Text = "e-Sollerix"
        Me.ESollerix.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ESollerix.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'NuovoAnnuncioESollerix
        '
        Me.NuovoAnnuncioESollerix.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuovoAnnuncioESollerix.Name = "NuovoAnnuncioESollerix"
        Me.NuovoAnnuncioESollerix.Size = New System.Drawing.Size(162, 22)
        Me.NuovoAnnuncioESollerix.Text = "Nuovo Annuncio"
        '
        'IMieiAnnunciESollerix
        '
        Me.IMieiAnnunciESollerix.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IMieiAnnunciESollerix.Name = "IMieiAnnunciESollerix"
        Me.IMieiAnnunciESollerix.Size = New System.Drawing.Size(162, 22)
        Me.IMieiAnnunciESollerix.Text = "I miei annunci"
        '
        'AnnunciWebESollerix
        '
        Me.AnnunciWebESollerix.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnunciWebESollerix.Name = "AnnunciWebESollerix"
        Me.AnnunciWebESollerix.Size = New System.Drawing.Size(162, 22)
        Me.AnnunciWebESollerix.Text = "Annunci web"
        '
        'InformazioniESollerix
        '
        Me.InformazioniESollerix.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InformazioniESollerix.Name = "InformazioniESollerix"
        Me.InformazioniESollerix.Size = New System.Drawing.Size(162, 22)
        Me.InformazioniESollerix.Text = "Informazioni"
        '
        'Opzioni
        '
        Me.Opzioni.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Opzioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Configurazioni, Me.Tabelle, Me.Utility, Me.PersonalizzaSezioni, Me.ToolStripMenuItem9, Me.LicenzaToolStripMenuItem})
        Me.Opzioni.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Opzioni.ForeColor = System.Drawing.Color.Black
        Me.Opzioni.Image = CType(resources.GetObject("Opzioni.Image"), System.Drawing.Image)
        Me.Opzioni.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Opzioni.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Opzioni.Name = "Opzioni"
        Me.Opzioni.Size = New System.Drawing.Size(60, 62)
        Me.Opzioni.Text = "Opzioni"
        Me.Opzioni.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Opzioni.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Configurazioni
        '
        Me.Configurazioni.Name = "Configurazioni"
        Me.Configurazioni.Size = New System.Drawing.Size(206, 22)
        Me.Configurazioni.Text = "Configurazioni"
        '
        'Tabelle
        '
        Me.Tabelle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DocumentiToolStripMenuItem, Me.DicitureDocumentiToolStripMenuItem, Me.CodiciIvaToolStripMenuItem, Me.PagamentiToolStripMenuItem, Me.MagazziniToolStripMenuItem, Me.UnitàDiMisuraToolStripMenuItem, Me.BancheToolStripMenuItem, Me.AutomezziToolStripMenuItem, Me.AgentiToolStripMenuItem, Me.CommesseToolStripMenuItem})
        Me.Tabelle.Name = "Tabelle"
        Me.Tabelle.Size = New System.Drawing.Size(206, 22)
        Me.Tabelle.Text = "Tabelle"
        '
        'DocumentiToolStripMenuItem
        '
        Me.DocumentiToolStripMenuItem.Name = "DocumentiToolStripMenuItem"
        Me.DocumentiToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.DocumentiToolStripMenuItem.Text = "Documenti"
        '
        'DicitureDocumentiToolStripMenuItem
        '
        Me.DicitureDocumentiToolStripMenuItem.Name = "DicitureDocumentiToolStripMenuItem"
        Me.DicitureDocumentiToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.DicitureDocumentiToolStripMenuItem.Text = "Diciture"
        '
        'CodiciIvaToolStripMenuItem
        '
        Me.CodiciIvaToolStripMenuItem.Name = "CodiciIvaToolStripMenuItem"
        Me.CodiciIvaToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.CodiciIvaToolStripMenuItem.Text = "Aliquote Iva"
        '
        'PagamentiToolStripMenuItem
        '
        Me.PagamentiToolStripMenuItem.Name = "PagamentiToolStripMenuItem"
        Me.PagamentiToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.PagamentiToolStripMenuItem.Text = "Pagamenti"
        '
        'MagazziniToolStripMenuItem
        '
        Me.MagazziniToolStripMenuItem.Name = "MagazziniToolStripMenuItem"
        Me.MagazziniToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.MagazziniToolStripMenuItem.Text = "Magazzini"
        '
        'UnitàDiMisuraToolStripMenuItem
        '
        Me.UnitàDiMisuraToolStripMenuItem.Name = "UnitàDiMisuraToolStripMenuItem"
        Me.UnitàDiMisuraToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.UnitàDiMisuraToolStripMenuItem.Text = "Unità di Misura"
        '
        'BancheToolStripMenuItem
        '
        Me.BancheToolStripMenuItem.Name = "BancheToolStripMenuItem"
        Me.BancheToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.BancheToolStripMenuItem.Text = "Banche"
        '
        'AutomezziToolStripMenuItem
        '
        Me.AutomezziToolStripMenuItem.Name = "AutomezziToolStripMenuItem"
        Me.AutomezziToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.AutomezziToolStripMenuItem.Text = "Automezzi (dati accompagnatori)"
        '
        'AgentiToolStripMenuItem
        '
        Me.AgentiToolStripMenuItem.Name = "AgentiToolStripMenuItem"
        Me.AgentiToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.AgentiToolStripMenuItem.Text = "Agenti"
        '
        'CommesseToolStripMenuItem
        '
        Me.CommesseToolStripMenuItem.Name = "CommesseToolStripMenuItem"
        Me.CommesseToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.CommesseToolStripMenuItem.Text = "Commesse"
        '
        'Utility
        '
        Me.Utility.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RiallineamentoPrezziMagazzino, Me.Importazione, Me.ToolStripMenuItem1, Me.EseguiBackup, Me.CompattazioneDatabase, Me.ToolStripMenuItem11, Me.EsportDatiInXMLToolStripMenuItem})
        Me.Utility.Name = "Utility"
        Me.Utility.Size = New System.Drawing.Size(206, 22)
        Me.Utility.Text = "Utility"
        '
        'RiallineamentoPrezziMagazzino
        '
        Me.RiallineamentoPrezziMagazzino.Name = "RiallineamentoPrezziMagazzino"
        Me.RiallineamentoPrezziMagazzino.Size = New System.Drawing.Size(231, 22)
        Me.RiallineamentoPrezziMagazzino.Text = "Riallineamento Prezzi Articoli"
        '
        'Importazione
        '
        Me.Importazione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaAnagrafiche, Me.ImportaArticoli})
        Me.Importazione.Name = "Importazione"
        Me.Importazione.Size = New System.Drawing.Size(231, 22)
        Me.Importazione.Text = "Importazione"
        '
        'ImportaAnagrafiche
        '
        Me.ImportaAnagrafiche.Image = CType(resources.GetObject("ImportaAnagrafiche.Image"), System.Drawing.Image)
        Me.ImportaAnagrafiche.Name = "ImportaAnagrafiche"
        Me.ImportaAnagrafiche.Size = New System.Drawing.Size(183, 22)
        Me.ImportaAnagrafiche.Text = "Importa Anagrafiche"
        '
        'ImportaArticoli
        '
        Me.ImportaArticoli.Image = CType(resources.GetObject("ImportaArticoli.Image"), System.Drawing.Image)
        Me.ImportaArticoli.Name = "ImportaArticoli"
        Me.ImportaArticoli.Size = New System.Drawing.Size(183, 22)
        Me.ImportaArticoli.Text = "Importa Articoli"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(228, 6)
        '
        'EseguiBackup
        '
        Me.EseguiBackup.Name = "EseguiBackup"
        Me.EseguiBackup.Size = New System.Drawing.Size(231, 22)
        Me.EseguiBackup.Text = "Backup Database"
        '
        'CompattazioneDatabase
        '
        Me.CompattazioneDatabase.Name = "CompattazioneDatabase"
        Me.CompattazioneDatabase.Size = New System.Drawing.Size(231, 22)
        Me.CompattazioneDatabase.Text = "Compattazione Database"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(228, 6)
        '
        'EsportDatiInXMLToolStripMenuItem
        '
        Me.EsportDatiInXMLToolStripMenuItem.Name = "EsportDatiInXMLToolStripMenuItem"
        Me.EsportDatiInXMLToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.EsportDatiInXMLToolStripMenuItem.Text = "Esporta Dati in XML"
        '
        'PersonalizzaSezioni
        '
        Me.PersonalizzaSezioni.Name = "PersonalizzaSezioni"
        Me.PersonalizzaSezioni.Size = New System.Drawing.Size(206, 22)
        Me.PersonalizzaSezioni.Text = "Personalizza Sezioni"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(203, 6)
        '
        'LicenzaToolStripMenuItem
        '
        Me.LicenzaToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LicenzaToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenzaToolStripMenuItem.Name = "LicenzaToolStripMenuItem"
        Me.LicenzaToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.LicenzaToolStripMenuItem.Text = "Modifica codice licenza"
        Me.LicenzaToolStripMenuItem.Visible = False
        '
        'Aiuto
        '
        Me.Aiuto.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Aiuto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Manuale, Me.ManualeFatturazioneElettronicaToolStripMenuItem, Me.Assistenza, Me.VisitaIlSitoWeb, Me.Licenza, Me.LimitiVersioneDEMOToolStripMenuItem, Me.ToolStripMenuItem6, Me.CronologiaAggiornamenti})
        Me.Aiuto.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Aiuto.ForeColor = System.Drawing.Color.Black
        Me.Aiuto.Image = CType(resources.GetObject("Aiuto.Image"), System.Drawing.Image)
        Me.Aiuto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Aiuto.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Aiuto.Name = "Aiuto"
        Me.Aiuto.Size = New System.Drawing.Size(55, 62)
        Me.Aiuto.Text = "Aiuto"
        Me.Aiuto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Aiuto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Manuale
        '
        Me.Manuale.Name = "Manuale"
        Me.Manuale.Size = New System.Drawing.Size(252, 22)
        Me.Manuale.Text = "Manuale"
        '
        'ManualeFatturazioneElettronicaToolStripMenuItem
        '
        Me.ManualeFatturazioneElettronicaToolStripMenuItem.Name = "ManualeFatturazioneElettronicaToolStripMenuItem"
        Me.ManualeFatturazioneElettronicaToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ManualeFatturazioneElettronicaToolStripMenuItem.Text = "Manuale Fatturazione Elettronica"
        '
        'Assistenza
        '
        Me.Assistenza.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Forum, Me.AcquistaAssistenzaTelefonica, Me.ToolStripMenuItem13, Me.InformazioniAssistenza})
        Me.Assistenza.Name = "Assistenza"
        Me.Assistenza.Size = New System.Drawing.Size(252, 22)
        Me.Assistenza.Text = "Assistenza"
        '
        'Forum
        '
        Me.Forum.Name = "Forum"
        Me.Forum.Size = New System.Drawing.Size(243, 22)
        Me.Forum.Text = "Accedi al Forum"
        '
        'AcquistaAssistenzaTelefonica
        '
        Me.AcquistaAssistenzaTelefonica.Name = "AcquistaAssistenzaTelefonica"
        Me.AcquistaAssistenzaTelefonica.Size = New System.Drawing.Size(243, 22)
        Me.AcquistaAssistenzaTelefonica.Text = "Acquista assistenza Telefonica"
        Me.AcquistaAssistenzaTelefonica.Visible = False
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(240, 6)
        Me.ToolStripMenuItem13.Visible = False
        '
        'InformazioniAssistenza
        '
        Me.InformazioniAssistenza.Name = "InformazioniAssistenza"
        Me.InformazioniAssistenza.Size = New System.Drawing.Size(243, 22)
        Me.InformazioniAssistenza.Text = "Informazioni"
        Me.InformazioniAssistenza.Visible = False
        '
        'VisitaIlSitoWeb
        '
        Me.VisitaIlSitoWeb.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.VisitaIlSitoWeb.Name = "VisitaIlSitoWeb"
        Me.VisitaIlSitoWeb.Size = New System.Drawing.Size(252, 22)
        Me.VisitaIlSitoWeb.Text = "Visita il sito web"
        '
        'Licenza
        '
        Me.Licenza.Image = CType(resources.GetObject("Licenza.Image"), System.Drawing.Image)
        Me.Licenza.Name = "Licenza"
        Me.Licenza.Size = New System.Drawing.Size(252, 22)
        Me.Licenza.Text = "Termini e Condizioni"
        Me.Licenza.Visible = False
        '
        'LimitiVersioneDEMOToolStripMenuItem
        '
        Me.LimitiVersioneDEMOToolStripMenuItem.Name = "LimitiVersioneDEMOToolStripMenuItem"
        Me.LimitiVersioneDEMOToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.LimitiVersioneDEMOToolStripMenuItem.Text = "Limiti versione ""DEMO"""
        Me.LimitiVersioneDEMOToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(249, 6)
        '
        'CronologiaAggiornamenti
        '
        Me.CronologiaAggiornamenti.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.CronologiaAggiornamenti.Name = "CronologiaAggiornamenti"
        Me.CronologiaAggiornamenti.Size = New System.Drawing.Size(252, 22)
        Me.CronologiaAggiornamenti.Text = "Cronologia aggiornamenti ..."
        '
        'DatabaseSQLServer
        '
        Me.DatabaseSQLServer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DatabaseSQLServer.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.DatabaseSQLServer.ForeColor = System.Drawing.Color.Black
        Me.DatabaseSQLServer.Image = CType(resources.GetObject("DatabaseSQLServer.Image"), System.Drawing.Image)
        Me.DatabaseSQLServer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DatabaseSQLServer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DatabaseSQLServer.Name = "DatabaseSQLServer"
        Me.DatabaseSQLServer.Size = New System.Drawing.Size(81, 62)
        Me.DatabaseSQLServer.Text = "SQL Server"
        Me.DatabaseSQLServer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DatabaseSQLServer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ArchivioInCloud
        '
        Me.ArchivioInCloud.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ArchivioInCloud.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ArchivioInCloud.ForeColor = System.Drawing.Color.Black
        Me.ArchivioInCloud.Image = CType(resources.GetObject("ArchivioInCloud.Image"), System.Drawing.Image)
        Me.ArchivioInCloud.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ArchivioInCloud.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ArchivioInCloud.Name = "ArchivioInCloud"
        Me.ArchivioInCloud.Size = New System.Drawing.Size(62, 62)
        Me.ArchivioInCloud.Text = "inCloud"
        Me.ArchivioInCloud.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ArchivioInCloud.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AttivaLicenza
        '
        Me.AttivaLicenza.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.AttivaLicenza.Enabled = False
        Me.AttivaLicenza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AttivaLicenza.ForeColor = System.Drawing.Color.Black
        Me.AttivaLicenza.Image = CType(resources.GetObject("AttivaLicenza.Image"), System.Drawing.Image)
        Me.AttivaLicenza.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AttivaLicenza.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AttivaLicenza.Name = "AttivaLicenza"
        Me.AttivaLicenza.Size = New System.Drawing.Size(94, 62)
        Me.AttivaLicenza.Text = "Attiva licenza"
        Me.AttivaLicenza.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AttivaLicenza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.AttivaLicenza.Visible = False
        '
        'Finanza
        '
        Me.Finanza.AutoSize = False
        Me.Finanza.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Statistiche, Me.PrimaNota, Me.Scadenzario, Me.Analisi, Me.ToolStripMenuItem12, Me.StatisticheOrioraToolStripMenuItem})
        Me.Finanza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Finanza.ForeColor = System.Drawing.Color.Black
        Me.Finanza.Image = CType(resources.GetObject("Finanza.Image"), System.Drawing.Image)
        Me.Finanza.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Finanza.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Finanza.Name = "Finanza"
        Me.Finanza.Size = New System.Drawing.Size(75, 62)
        Me.Finanza.Text = "Finanza"
        Me.Finanza.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Finanza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Statistiche
        '
        Me.Statistiche.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Statistiche.Name = "Statistiche"
        Me.Statistiche.Size = New System.Drawing.Size(174, 22)
        Me.Statistiche.Text = "Statistiche"
        '
        'PrimaNota
        '
        Me.PrimaNota.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.PrimaNota.Name = "PrimaNota"
        Me.PrimaNota.Size = New System.Drawing.Size(174, 22)
        Me.PrimaNota.Text = "Prima Nota"
        '
        'Scadenzario
        '
        Me.Scadenzario.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Scadenzario.Name = "Scadenzario"
        Me.Scadenzario.Size = New System.Drawing.Size(174, 22)
        Me.Scadenzario.Text = "Scadenzario"
        '
        'Analisi
        '
        Me.Analisi.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Analisi.Name = "Analisi"
        Me.Analisi.Size = New System.Drawing.Size(174, 22)
        Me.Analisi.Text = "Analisi"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(171, 6)
        Me.ToolStripMenuItem12.Visible = False
        '
        'StatisticheOrioraToolStripMenuItem
        '
        Me.StatisticheOrioraToolStripMenuItem.Name = "StatisticheOrioraToolStripMenuItem"
        Me.StatisticheOrioraToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.StatisticheOrioraToolStripMenuItem.Text = "Statistiche Oriora"
        Me.StatisticheOrioraToolStripMenuItem.Visible = False
        '
        'CalendarioAppuntamenti
        '
        Me.CalendarioAppuntamenti.AutoSize = False
        Me.CalendarioAppuntamenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalendarioAppuntamenti.ForeColor = System.Drawing.Color.Black
        Me.CalendarioAppuntamenti.Image = CType(resources.GetObject("CalendarioAppuntamenti.Image"), System.Drawing.Image)
        Me.CalendarioAppuntamenti.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CalendarioAppuntamenti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CalendarioAppuntamenti.Name = "CalendarioAppuntamenti"
        Me.CalendarioAppuntamenti.Size = New System.Drawing.Size(75, 62)
        Me.CalendarioAppuntamenti.Text = "Calendario"
        Me.CalendarioAppuntamenti.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CalendarioAppuntamenti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DiarioPresenze
        '
        Me.DiarioPresenze.AutoSize = False
        Me.DiarioPresenze.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiarioPresenze.ForeColor = System.Drawing.Color.Black
        Me.DiarioPresenze.Image = CType(resources.GetObject("DiarioPresenze.Image"), System.Drawing.Image)
        Me.DiarioPresenze.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DiarioPresenze.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DiarioPresenze.Name = "DiarioPresenze"
        Me.DiarioPresenze.Size = New System.Drawing.Size(75, 62)
        Me.DiarioPresenze.Text = "Presenze"
        Me.DiarioPresenze.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DiarioPresenze.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GestioneAutomezziAziendali
        '
        Me.GestioneAutomezziAziendali.AutoSize = False
        Me.GestioneAutomezziAziendali.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchedaAutomezzo, Me.ElencoAutomezzi})
        Me.GestioneAutomezziAziendali.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GestioneAutomezziAziendali.ForeColor = System.Drawing.Color.Black
        Me.GestioneAutomezziAziendali.Image = CType(resources.GetObject("GestioneAutomezziAziendali.Image"), System.Drawing.Image)
        Me.GestioneAutomezziAziendali.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GestioneAutomezziAziendali.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GestioneAutomezziAziendali.Name = "GestioneAutomezziAziendali"
        Me.GestioneAutomezziAziendali.Size = New System.Drawing.Size(75, 62)
        Me.GestioneAutomezziAziendali.Text = "Automezzi"
        Me.GestioneAutomezziAziendali.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GestioneAutomezziAziendali.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SchedaAutomezzo
        '
        Me.SchedaAutomezzo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchedaAutomezzo.Name = "SchedaAutomezzo"
        Me.SchedaAutomezzo.Size = New System.Drawing.Size(177, 22)
        Me.SchedaAutomezzo.Text = "Scheda Automezzo"
        '
        'ElencoAutomezzi
        '
        Me.ElencoAutomezzi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElencoAutomezzi.Name = "ElencoAutomezzi"
        Me.ElencoAutomezzi.Size = New System.Drawing.Size(177, 22)
        Me.ElencoAutomezzi.Text = "Elenco Automezzi"
        '
        'GestioneInterventi
        '
        Me.GestioneInterventi.AutoSize = False
        Me.GestioneInterventi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchedaInterventoToolStripMenuItem, Me.ProgrammazioneInterventiToolStripMenuItem, Me.ToolStripMenuItem15, Me.SchedaRiparazioneToolStripMenuItem, Me.ToolStripMenuItem14, Me.StoricoToolStripMenuItem})
        Me.GestioneInterventi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GestioneInterventi.ForeColor = System.Drawing.Color.Black
        Me.GestioneInterventi.Image = CType(resources.GetObject("GestioneInterventi.Image"), System.Drawing.Image)
        Me.GestioneInterventi.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GestioneInterventi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GestioneInterventi.Name = "GestioneInterventi"
        Me.GestioneInterventi.Size = New System.Drawing.Size(94, 62)
        Me.GestioneInterventi.Text = "Interventi"
        Me.GestioneInterventi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GestioneInterventi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SchedaInterventoToolStripMenuItem
        '
        Me.SchedaInterventoToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchedaInterventoToolStripMenuItem.Name = "SchedaInterventoToolStripMenuItem"
        Me.SchedaInterventoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.SchedaInterventoToolStripMenuItem.Text = "Scheda Intervento"
        '
        'ProgrammazioneInterventiToolStripMenuItem
        '
        Me.ProgrammazioneInterventiToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgrammazioneInterventiToolStripMenuItem.Name = "ProgrammazioneInterventiToolStripMenuItem"
        Me.ProgrammazioneInterventiToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ProgrammazioneInterventiToolStripMenuItem.Text = "Interventi Programmati"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(195, 6)
        '
        'SchedaRiparazioneToolStripMenuItem
        '
        Me.SchedaRiparazioneToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SchedaRiparazioneToolStripMenuItem.Name = "SchedaRiparazioneToolStripMenuItem"
        Me.SchedaRiparazioneToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.SchedaRiparazioneToolStripMenuItem.Text = "Scheda Riparazione"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(195, 6)
        '
        'StoricoToolStripMenuItem
        '
        Me.StoricoToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StoricoToolStripMenuItem.Name = "StoricoToolStripMenuItem"
        Me.StoricoToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.StoricoToolStripMenuItem.Text = "Storico"
        '
        'Strumenti
        '
        Me.Strumenti.AutoSize = False
        Me.Strumenti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RiBa, Me.RegistroLiquidazioneIva, Me.StampaSituazioneCompletaPagamentiDocumenti, Me.ProvvigioniAgenti, Me.RitenuteDAcconto, Me.Enasarco, Me.ElencoClientiFornitori, Me.StampaMovimentiSeriale, Me.MovimentiMagazzino, Me.SpostamentoArticoli, Me.RicercaLotti, Me.ConsultaCommesse, Me.EvasioneArticoli, Me.SollecitiPagamenti, Me.EstrattoContoClientiFornitori, Me.ToolStripMenuItem2, Me.RaggruppamentoDocumenti, Me.StampaMultiplaDocumenti, Me.StampaEtichette, Me.ToolStripMenuItem4, Me.DuplicazioneDocumentiToolStripMenuItem, Me.LucidatriceLPL80108ToolStripMenuItem, Me.LucidatriceLPL80108StoricoToolStripMenuItem})
        Me.Strumenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Strumenti.ForeColor = System.Drawing.Color.Black
        Me.Strumenti.Image = CType(resources.GetObject("Strumenti.Image"), System.Drawing.Image)
        Me.Strumenti.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Strumenti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Strumenti.Name = "Strumenti"
        Me.Strumenti.Size = New System.Drawing.Size(80, 62)
        Me.Strumenti.Text = "Strumenti"
        Me.Strumenti.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Strumenti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RiBa
        '
        Me.RiBa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RiBa.Name = "RiBa"
        Me.RiBa.Size = New System.Drawing.Size(306, 22)
        Me.RiBa.Text = "Ri.Ba."
        '
        'RegistroLiquidazioneIva
        '
        Me.RegistroLiquidazioneIva.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistroLiquidazioneIva.Name = "RegistroLiquidazioneIva"
        Me.RegistroLiquidazioneIva.Size = New System.Drawing.Size(306, 22)
        Me.RegistroLiquidazioneIva.Text = "Registro / Liquidazione Iva"
        '
        'StampaSituazioneCompletaPagamentiDocumenti
        '
        Me.StampaSituazioneCompletaPagamentiDocumenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StampaSituazioneCompletaPagamentiDocumenti.Name = "StampaSituazioneCompletaPagamentiDocumenti"
        Me.StampaSituazioneCompletaPagamentiDocumenti.Size = New System.Drawing.Size(306, 22)
        Me.StampaSituazioneCompletaPagamentiDocumenti.Text = "Situazione pagamenti documenti"
        '
        'ProvvigioniAgenti
        '
        Me.ProvvigioniAgenti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvvigioniAgenti.Name = "ProvvigioniAgenti"
        Me.ProvvigioniAgenti.Size = New System.Drawing.Size(306, 22)
        Me.ProvvigioniAgenti.Text = "Provvigioni Agenti"
        '
        'RitenuteDAcconto
        '
        Me.RitenuteDAcconto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RitenuteDAcconto.Name = "RitenuteDAcconto"
        Me.RitenuteDAcconto.Size = New System.Drawing.Size(306, 22)
        Me.RitenuteDAcconto.Text = "Ritenute d'Acconto"
        '
        'Enasarco
        '
        Me.Enasarco.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Enasarco.Name = "Enasarco"
        Me.Enasarco.Size = New System.Drawing.Size(306, 22)
        Me.Enasarco.Text = "Enasarco"
        '
        'ElencoClientiFornitori
        '
        Me.ElencoClientiFornitori.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ElencoClientiFornitori.Name = "ElencoClientiFornitori"
        Me.ElencoClientiFornitori.Size = New System.Drawing.Size(306, 22)
        Me.ElencoClientiFornitori.Text = "Elenco Clienti / Fornitori"
        '
        'StampaMovimentiSeriale
        '
        Me.StampaMovimentiSeriale.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StampaMovimentiSeriale.Name = "StampaMovimentiSeriale"
        Me.StampaMovimentiSeriale.Size = New System.Drawing.Size(306, 22)
        Me.StampaMovimentiSeriale.Text = "Stampa Movimenti Seriale"
        '
        'MovimentiMagazzino
        '
        Me.MovimentiMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MovimentiMagazzino.Name = "MovimentiMagazzino"
        Me.MovimentiMagazzino.Size = New System.Drawing.Size(306, 22)
        Me.MovimentiMagazzino.Text = "Movimenti Magazzino"
        '
        'SpostamentoArticoli
        '
        Me.SpostamentoArticoli.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpostamentoArticoli.Name = "SpostamentoArticoli"
        Me.SpostamentoArticoli.Size = New System.Drawing.Size(306, 22)
        Me.SpostamentoArticoli.Text = "Spostamento Articoli"
        '
        'RicercaLotti
        '
        Me.RicercaLotti.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RicercaLotti.Name = "RicercaLotti"
        Me.RicercaLotti.Size = New System.Drawing.Size(306, 22)
        Me.RicercaLotti.Text = "Ricerca lotti"
        '
        'ConsultaCommesse
        '
        Me.ConsultaCommesse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConsultaCommesse.Name = "ConsultaCommesse"
    End Sub

End Class
