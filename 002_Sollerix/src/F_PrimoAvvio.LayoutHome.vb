Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PrimoAvvio))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LabelMagazzino.TabIndex = 257
        Me.LabelMagazzino.Text = "Magazzino"
        'PictureBox
        Me.ImmagineAggiungiMagazzino.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImmagineAggiungiMagazzino.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ImmagineAggiungiMagazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImmagineAggiungiMagazzino.Image = CType(resources.GetObject("ImmagineAggiungiMagazzino.Image"), System.Drawing.Image)
        Me.ImmagineAggiungiMagazzino.Location = New System.Drawing.Point(203, 37)
        Me.ImmagineAggiungiMagazzino.Name = "ImmagineAggiungiMagazzino"
        Me.ImmagineAggiungiMagazzino.Size = New System.Drawing.Size(36, 18)
        Me.ImmagineAggiungiMagazzino.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAggiungiMagazzino.TabIndex = 255
        Me.ImmagineAggiungiMagazzino.TabStop = False
        Me.ImmagineAggiungiMagazzino.Visible = False
        'ComboBox
        Me.CodiceMagazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodiceMagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceMagazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceMagazzino.FormattingEnabled = True
        Me.CodiceMagazzino.Location = New System.Drawing.Point(5, 35)
        Me.CodiceMagazzino.Name = "CodiceMagazzino"
        Me.CodiceMagazzino.Size = New System.Drawing.Size(39, 23)
        Me.CodiceMagazzino.TabIndex = 1
        Me.CodiceMagazzino.Visible = False
        'ComboBox
        Me.Magazzino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Magazzino.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Magazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Magazzino.Enabled = False
        Me.Magazzino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Magazzino.FormattingEnabled = True
        Me.Magazzino.ItemHeight = 15
        Me.Magazzino.Location = New System.Drawing.Point(4, 35)
        Me.Magazzino.Name = "Magazzino"
        Me.Magazzino.Size = New System.Drawing.Size(237, 23)
        Me.Magazzino.TabIndex = 0
        Me.Magazzino.TabStop = False
        'OpenFileDialog
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        'TabControl
        Me.PanelInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelInfo.Controls.Add(Me.TabPageHome)
        Me.PanelInfo.Controls.Add(Me.TabPageInfoSoftware)
        Me.PanelInfo.Controls.Add(Me.TabPageDocumenti)
        Me.PanelInfo.Controls.Add(Me.TabPageScadenze)
        Me.PanelInfo.Controls.Add(Me.TabPageSottoscorta)
        Me.PanelInfo.Controls.Add(Me.TabPageMemo)
        Me.PanelInfo.Controls.Add(Me.TabPageAutomezzi)
        Me.PanelInfo.Controls.Add(Me.TabPageAndamento)
        Me.PanelInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelInfo.ImageList = Me.ImageList1
        Me.PanelInfo.Location = New System.Drawing.Point(259, 79)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.SelectedIndex = 0
        Me.PanelInfo.Size = New System.Drawing.Size(1127, 605)
        Me.PanelInfo.TabIndex = 259
        Me.PanelInfo.TabStop = False
        'TabPage
        Me.TabPageHome.Controls.Add(Me.GroupBoxStartSoftwareRivenditore)
        Me.TabPageHome.Controls.Add(Me.NotificheNSO)
        Me.TabPageHome.Controls.Add(Me.GrigliaOrdiniNSOTemp)
        Me.TabPageHome.Controls.Add(Me.ImmagineCalendarioSenzaInterventi)
        Me.TabPageHome.Controls.Add(Me.ImmagineCalendarioConInterventi)
        Me.TabPageHome.Controls.Add(Me.ElencoBackupManuali)
        Me.TabPageHome.Controls.Add(Me.TerminaSessione2)
        Me.TabPageHome.Controls.Add(Me.TerminaSessione)
        Me.TabPageHome.Controls.Add(Me.ApriNuovoDocumentoIngressoSelezionato)
        Me.TabPageHome.Controls.Add(Me.ApriNuovoDocumentoSelezionato)
        Me.TabPageHome.Controls.Add(Me.Pallino)
        Me.TabPageHome.Controls.Add(Me.ImmaginePredefinito)
        Me.TabPageHome.Controls.Add(Me.ImmagineOrdinamentoDocumenti)
        Me.TabPageHome.Controls.Add(Me.GrigliaStart)
        Me.TabPageHome.Controls.Add(Me.PulisciCaratteriAnagraficheEArticoli)
        Me.TabPageHome.Controls.Add(Me.Panel12)
        Me.TabPageHome.Controls.Add(Me.PictureBox10)
        Me.TabPageHome.Controls.Add(Me.Label2Start)
        Me.TabPageHome.Controls.Add(Me.Label1Start)
        Me.TabPageHome.Controls.Add(Me.LabelBenvenuto)
        Me.TabPageHome.Location = New System.Drawing.Point(4, 24)
        Me.TabPageHome.Name = "TabPageHome"
        Me.TabPageHome.Size = New System.Drawing.Size(1119, 577)
        Me.TabPageHome.TabIndex = 7
        Me.TabPageHome.Text = "   Start   "
        Me.TabPageHome.UseVisualStyleBackColor = True
        'GroupBox
        Me.GroupBoxStartSoftwareRivenditore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.LabelLicenzaInScadenzaSoftwareRivenditore)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.PictureBox9)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.Label13)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.LabelInformazioniSoftwareRivenditore)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.Panel11)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.LabelDatiRivenditore)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.LabelRagioneSocialeRivenditore)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.ShapeContainer1)
        Me.GroupBoxStartSoftwareRivenditore.Controls.Add(Me.GroupBoxMessaggi)
        Me.GroupBoxStartSoftwareRivenditore.Location = New System.Drawing.Point(24, 36)
        Me.GroupBoxStartSoftwareRivenditore.Name = "GroupBoxStartSoftwareRivenditore"
        Me.GroupBoxStartSoftwareRivenditore.Size = New System.Drawing.Size(1073, 173)
        Me.GroupBoxStartSoftwareRivenditore.TabIndex = 302
        Me.GroupBoxStartSoftwareRivenditore.TabStop = False
        Me.GroupBoxStartSoftwareRivenditore.Visible = False
        'Label
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.AutoSize = True
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.ForeColor = System.Drawing.Color.Maroon
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.Location = New System.Drawing.Point(138, 29)
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.Name = "LabelLicenzaInScadenzaSoftwareRivenditore"
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.Size = New System.Drawing.Size(287, 15)
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.TabIndex = 292
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.Text = "« Attenzione! Licenza in prossimità di scadenza ..."
        Me.LabelLicenzaInScadenzaSoftwareRivenditore.Visible = False
        'PictureBox
        Me.PictureBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox9.BackColor = System.Drawing.SystemColors.Info
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(772, 89)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 291
        Me.PictureBox9.TabStop = False
        'Label
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightGray
        Me.Label13.Location = New System.Drawing.Point(1009, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 14)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Rivenditore"
        'Label
        Me.LabelInformazioniSoftwareRivenditore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelInformazioniSoftwareRivenditore.Location = New System.Drawing.Point(7, 14)
        Me.LabelInformazioniSoftwareRivenditore.Name = "LabelInformazioniSoftwareRivenditore"
        Me.LabelInformazioniSoftwareRivenditore.Size = New System.Drawing.Size(782, 67)
        Me.LabelInformazioniSoftwareRivenditore.TabIndex = 6
        Me.LabelInformazioniSoftwareRivenditore.Text = "..."
        'Panel
        Me.Panel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Panel11.Controls.Add(Me.ImmagineConnessioneAdInternetNonPresente)
        Me.Panel11.Controls.Add(Me.LabelConnessioneAdInternetNonPresente2)
        Me.Panel11.Controls.Add(Me.LabelConnessioneAdInternetNonPresente)
        Me.Panel11.Controls.Add(Me.VersioneSoftwareRivenditore)
        Me.Panel11.Controls.Add(Me.Label8)
        Me.Panel11.Location = New System.Drawing.Point(4, 134)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1065, 34)
        Me.Panel11.TabIndex = 4
        'PictureBox
        Me.ImmagineConnessioneAdInternetNonPresente.Image = CType(resources.GetObject("ImmagineConnessioneAdInternetNonPresente.Image"), System.Drawing.Image)
        Me.ImmagineConnessioneAdInternetNonPresente.Location = New System.Drawing.Point(5, 6)
        Me.ImmagineConnessioneAdInternetNonPresente.Name = "ImmagineConnessioneAdInternetNonPresente"
        Me.ImmagineConnessioneAdInternetNonPresente.Size = New System.Drawing.Size(25, 23)
        Me.ImmagineConnessioneAdInternetNonPresente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineConnessioneAdInternetNonPresente.TabIndex = 290
        Me.ImmagineConnessioneAdInternetNonPresente.TabStop = False
        Me.ImmagineConnessioneAdInternetNonPresente.Visible = False
        'Label
        Me.LabelConnessioneAdInternetNonPresente2.AutoSize = True
        Me.LabelConnessioneAdInternetNonPresente2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConnessioneAdInternetNonPresente2.ForeColor = System.Drawing.Color.Maroon
        Me.LabelConnessioneAdInternetNonPresente2.Location = New System.Drawing.Point(33, 17)
        Me.LabelConnessioneAdInternetNonPresente2.Name = "LabelConnessioneAdInternetNonPresente2"
        Me.LabelConnessioneAdInternetNonPresente2.Size = New System.Drawing.Size(299, 15)
        Me.LabelConnessioneAdInternetNonPresente2.TabIndex = 259
        Me.LabelConnessioneAdInternetNonPresente2.Text = "(il software potrebbe non funzionare in modo corretto)"
        Me.LabelConnessioneAdInternetNonPresente2.Visible = False
        'Label
        Me.LabelConnessioneAdInternetNonPresente.AutoSize = True
        Me.LabelConnessioneAdInternetNonPresente.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConnessioneAdInternetNonPresente.ForeColor = System.Drawing.Color.Maroon
        Me.LabelConnessioneAdInternetNonPresente.Location = New System.Drawing.Point(34, 1)
        Me.LabelConnessioneAdInternetNonPresente.Name = "LabelConnessioneAdInternetNonPresente"
        Me.LabelConnessioneAdInternetNonPresente.Size = New System.Drawing.Size(265, 16)
        Me.LabelConnessioneAdInternetNonPresente.TabIndex = 258
        Me.LabelConnessioneAdInternetNonPresente.Text = "Connessione ad internet non presente ..."
        Me.LabelConnessioneAdInternetNonPresente.Visible = False
        'ComboBox
        Me.VersioneSoftwareRivenditore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VersioneSoftwareRivenditore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VersioneSoftwareRivenditore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VersioneSoftwareRivenditore.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersioneSoftwareRivenditore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.VersioneSoftwareRivenditore.FormattingEnabled = True
        Me.VersioneSoftwareRivenditore.Items.AddRange(New Object() {"Light", "Full"})
        Me.VersioneSoftwareRivenditore.Location = New System.Drawing.Point(984, 4)
        Me.VersioneSoftwareRivenditore.Name = "VersioneSoftwareRivenditore"
        Me.VersioneSoftwareRivenditore.Size = New System.Drawing.Size(77, 26)
        Me.VersioneSoftwareRivenditore.TabIndex = 0
        'Label
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(794, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(190, 17)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Winvoice in versione:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label
        Me.LabelDatiRivenditore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDatiRivenditore.Location = New System.Drawing.Point(804, 34)
        Me.LabelDatiRivenditore.Name = "LabelDatiRivenditore"
        Me.LabelDatiRivenditore.Size = New System.Drawing.Size(263, 97)
        Me.LabelDatiRivenditore.TabIndex = 3
        Me.LabelDatiRivenditore.Text = "..."
        'Label
        Me.LabelRagioneSocialeRivenditore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRagioneSocialeRivenditore.AutoSize = True
        Me.LabelRagioneSocialeRivenditore.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRagioneSocialeRivenditore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.LabelRagioneSocialeRivenditore.Location = New System.Drawing.Point(803, 15)
        Me.LabelRagioneSocialeRivenditore.Name = "LabelRagioneSocialeRivenditore"
        Me.LabelRagioneSocialeRivenditore.Size = New System.Drawing.Size(97, 19)
        Me.LabelRagioneSocialeRivenditore.TabIndex = 2
        Me.LabelRagioneSocialeRivenditore.Text = "Rivenditore"
        'ShapeContainer
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineaSeparazioneAreaDatiRivenditore})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1067, 153)
        Me.ShapeContainer1.TabIndex = 5
        Me.ShapeContainer1.TabStop = False
        'Shape
        Me.LineaSeparazioneAreaDatiRivenditore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineaSeparazioneAreaDatiRivenditore.BorderColor = System.Drawing.Color.Gainsboro
        Me.LineaSeparazioneAreaDatiRivenditore.Name = "LineaSeparazioneAreaDatiRivenditore"
        Me.LineaSeparazioneAreaDatiRivenditore.X1 = 790
        Me.LineaSeparazioneAreaDatiRivenditore.X2 = 790
        Me.LineaSeparazioneAreaDatiRivenditore.Y1 = -1
        Me.LineaSeparazioneAreaDatiRivenditore.Y2 = 109
        'GroupBox
        Me.GroupBoxMessaggi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxMessaggi.Controls.Add(Me.MessaggioPubblicoPrivato)
        Me.GroupBoxMessaggi.Location = New System.Drawing.Point(3, 80)
        Me.GroupBoxMessaggi.Name = "GroupBoxMessaggi"
        Me.GroupBoxMessaggi.Size = New System.Drawing.Size(786, 48)
        Me.GroupBoxMessaggi.TabIndex = 8
        Me.GroupBoxMessaggi.TabStop = False
        Me.GroupBoxMessaggi.Visible = False
        'Label
        Me.MessaggioPubblicoPrivato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessaggioPubblicoPrivato.BackColor = System.Drawing.SystemColors.Info
        Me.MessaggioPubblicoPrivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessaggioPubblicoPrivato.Location = New System.Drawing.Point(2, 9)
        Me.MessaggioPubblicoPrivato.Name = "MessaggioPubblicoPrivato"
        Me.MessaggioPubblicoPrivato.Padding = New System.Windows.Forms.Padding(2)
        Me.MessaggioPubblicoPrivato.Size = New System.Drawing.Size(783, 37)
        Me.MessaggioPubblicoPrivato.TabIndex = 7
        Me.MessaggioPubblicoPrivato.Text = "..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "..."
        'ListBox
        Me.NotificheNSO.FormattingEnabled = True
        Me.NotificheNSO.ItemHeight = 15
        Me.NotificheNSO.Location = New System.Drawing.Point(822, 30)
        Me.NotificheNSO.Name = "NotificheNSO"
        Me.NotificheNSO.Size = New System.Drawing.Size(139, 49)
        Me.NotificheNSO.TabIndex = 301
        Me.NotificheNSO.Visible = False
        'DataGridView
        Me.GrigliaOrdiniNSOTemp.AllowUserToAddRows = False
        Me.GrigliaOrdiniNSOTemp.AllowUserToDeleteRows = False
        Me.GrigliaOrdiniNSOTemp.AllowUserToResizeRows = False
        Me.GrigliaOrdiniNSOTemp.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaOrdiniNSOTemp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaOrdiniNSOTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaOrdiniNSOTemp.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaOrdiniNSOTemp.GridColor = System.Drawing.Color.Gainsboro
        Me.GrigliaOrdiniNSOTemp.Location = New System.Drawing.Point(710, 3)
        Me.GrigliaOrdiniNSOTemp.MultiSelect = False
        Me.GrigliaOrdiniNSOTemp.Name = "GrigliaOrdiniNSOTemp"
        Me.GrigliaOrdiniNSOTemp.RowHeadersVisible = False
        Me.GrigliaOrdiniNSOTemp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GrigliaOrdiniNSOTemp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaOrdiniNSOTemp.Size = New System.Drawing.Size(310, 92)
        Me.GrigliaOrdiniNSOTemp.TabIndex = 300
        Me.GrigliaOrdiniNSOTemp.TabStop = False
        Me.GrigliaOrdiniNSOTemp.Visible = False
        'PictureBox
        Me.ImmagineCalendarioSenzaInterventi.Image = CType(resources.GetObject("ImmagineCalendarioSenzaInterventi.Image"), System.Drawing.Image)
        Me.ImmagineCalendarioSenzaInterventi.Location = New System.Drawing.Point(243, 102)
        Me.ImmagineCalendarioSenzaInterventi.Name = "ImmagineCalendarioSenzaInterventi"
        Me.ImmagineCalendarioSenzaInterventi.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineCalendarioSenzaInterventi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCalendarioSenzaInterventi.TabIndex = 298
        Me.ImmagineCalendarioSenzaInterventi.TabStop = False
        Me.ImmagineCalendarioSenzaInterventi.Visible = False
        'PictureBox
        Me.ImmagineCalendarioConInterventi.Image = CType(resources.GetObject("ImmagineCalendarioConInterventi.Image"), System.Drawing.Image)
        Me.ImmagineCalendarioConInterventi.Location = New System.Drawing.Point(293, 102)
        Me.ImmagineCalendarioConInterventi.Name = "ImmagineCalendarioConInterventi"
        Me.ImmagineCalendarioConInterventi.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineCalendarioConInterventi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCalendarioConInterventi.TabIndex = 297
        Me.ImmagineCalendarioConInterventi.TabStop = False
        Me.ImmagineCalendarioConInterventi.Visible = False
        'ListBox
        Me.ElencoBackupManuali.FormattingEnabled = True
        Me.ElencoBackupManuali.ItemHeight = 15
        Me.ElencoBackupManuali.Location = New System.Drawing.Point(710, 158)
        Me.ElencoBackupManuali.Name = "ElencoBackupManuali"
        Me.ElencoBackupManuali.Size = New System.Drawing.Size(137, 34)
        Me.ElencoBackupManuali.TabIndex = 296
        Me.ElencoBackupManuali.Visible = False
        'Button
        Me.TerminaSessione2.Location = New System.Drawing.Point(712, 73)
        Me.TerminaSessione2.Name = "TerminaSessione2"
        Me.TerminaSessione2.Size = New System.Drawing.Size(104, 39)
        Me.TerminaSessione2.TabIndex = 293
        Me.TerminaSessione2.Text = "TerminaSessione2"
        Me.TerminaSessione2.UseVisualStyleBackColor = True
        Me.TerminaSessione2.Visible = False
        'Button
        Me.TerminaSessione.Location = New System.Drawing.Point(680, 24)
        Me.TerminaSessione.Name = "TerminaSessione"
        Me.TerminaSessione.Size = New System.Drawing.Size(104, 39)
        Me.TerminaSessione.TabIndex = 292
        Me.TerminaSessione.Text = "TerminaSessione"
        Me.TerminaSessione.UseVisualStyleBackColor = True
        Me.TerminaSessione.Visible = False
        'Button
        Me.ApriNuovoDocumentoIngressoSelezionato.Location = New System.Drawing.Point(425, 86)
        Me.ApriNuovoDocumentoIngressoSelezionato.Name = "ApriNuovoDocumentoIngressoSelezionato"
        Me.ApriNuovoDocumentoIngressoSelezionato.Size = New System.Drawing.Size(258, 23)
        Me.ApriNuovoDocumentoIngressoSelezionato.TabIndex = 276
        Me.ApriNuovoDocumentoIngressoSelezionato.Text = "Apri Nuovo Documento Ingresso Selezionato"
        Me.ApriNuovoDocumentoIngressoSelezionato.UseVisualStyleBackColor = True
        Me.ApriNuovoDocumentoIngressoSelezionato.Visible = False
        'Button
        Me.ApriNuovoDocumentoSelezionato.Location = New System.Drawing.Point(415, 106)
        Me.ApriNuovoDocumentoSelezionato.Name = "ApriNuovoDocumentoSelezionato"
        Me.ApriNuovoDocumentoSelezionato.Size = New System.Drawing.Size(172, 23)
        Me.ApriNuovoDocumentoSelezionato.TabIndex = 271
        Me.ApriNuovoDocumentoSelezionato.Text = "Apri Nuovo Documento Selezionato"
        Me.ApriNuovoDocumentoSelezionato.UseVisualStyleBackColor = True
        Me.ApriNuovoDocumentoSelezionato.Visible = False
        'PictureBox
        Me.Pallino.Image = CType(resources.GetObject("Pallino.Image"), System.Drawing.Image)
        Me.Pallino.Location = New System.Drawing.Point(251, 21)
        Me.Pallino.Name = "Pallino"
        Me.Pallino.Size = New System.Drawing.Size(15, 15)
        Me.Pallino.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pallino.TabIndex = 291
        Me.Pallino.TabStop = False
        Me.Pallino.Visible = False
        'PictureBox
        Me.ImmaginePredefinito.Image = CType(resources.GetObject("ImmaginePredefinito.Image"), System.Drawing.Image)
        Me.ImmaginePredefinito.Location = New System.Drawing.Point(425, 131)
        Me.ImmaginePredefinito.Name = "ImmaginePredefinito"
        Me.ImmaginePredefinito.Size = New System.Drawing.Size(34, 34)
        Me.ImmaginePredefinito.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmaginePredefinito.TabIndex = 274
        Me.ImmaginePredefinito.TabStop = False
        Me.ImmaginePredefinito.Visible = False
        'PictureBox
        Me.ImmagineOrdinamentoDocumenti.Image = CType(resources.GetObject("ImmagineOrdinamentoDocumenti.Image"), System.Drawing.Image)
        Me.ImmagineOrdinamentoDocumenti.Location = New System.Drawing.Point(444, 158)
        Me.ImmagineOrdinamentoDocumenti.Name = "ImmagineOrdinamentoDocumenti"
        Me.ImmagineOrdinamentoDocumenti.Size = New System.Drawing.Size(20, 20)
        Me.ImmagineOrdinamentoDocumenti.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineOrdinamentoDocumenti.TabIndex = 273
        Me.ImmagineOrdinamentoDocumenti.TabStop = False
        Me.ImmagineOrdinamentoDocumenti.Visible = False
        'DataGridView
        Me.GrigliaStart.AllowUserToAddRows = False
        Me.GrigliaStart.AllowUserToDeleteRows = False
        Me.GrigliaStart.AllowUserToResizeColumns = False
        Me.GrigliaStart.AllowUserToResizeRows = False
        Me.GrigliaStart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaStart.BackgroundColor = System.Drawing.Color.White
        Me.GrigliaStart.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaStart.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GrigliaStart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaStart.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrigliaStart.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrigliaStart.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaStart.GridColor = System.Drawing.Color.White
        Me.GrigliaStart.Location = New System.Drawing.Point(37, 84)
        Me.GrigliaStart.MultiSelect = False
        Me.GrigliaStart.Name = "GrigliaStart"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrigliaStart.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GrigliaStart.RowHeadersVisible = False
        Me.GrigliaStart.RowTemplate.Height = 20
        Me.GrigliaStart.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GrigliaStart.Size = New System.Drawing.Size(933, 125)
        Me.GrigliaStart.TabIndex = 290
        Me.GrigliaStart.TabStop = False
        'Button
        Me.PulisciCaratteriAnagraficheEArticoli.Location = New System.Drawing.Point(415, 47)
        Me.PulisciCaratteriAnagraficheEArticoli.Name = "PulisciCaratteriAnagraficheEArticoli"
        Me.PulisciCaratteriAnagraficheEArticoli.Size = New System.Drawing.Size(205, 36)
        Me.PulisciCaratteriAnagraficheEArticoli.TabIndex = 275
        Me.PulisciCaratteriAnagraficheEArticoli.Text = "PulisciCaratteriAnagraficheEArticoli"
        Me.PulisciCaratteriAnagraficheEArticoli.UseVisualStyleBackColor = True
        Me.PulisciCaratteriAnagraficheEArticoli.Visible = False
        'Panel
        Me.Panel12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel12.Controls.Add(Me.PanelCorpo)
        Me.Panel12.Location = New System.Drawing.Point(24, 220)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(1073, 335)
        Me.Panel12.TabIndex = 286
        'Panel
        Me.PanelCorpo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelCorpo.BackColor = System.Drawing.Color.White
        Me.PanelCorpo.Controls.Add(Me.GroupBox15)
        Me.PanelCorpo.Controls.Add(Me.LabelDataUltimaModificaLavagna)
        Me.PanelCorpo.Controls.Add(Me.ToolStrip1)
        Me.PanelCorpo.Controls.Add(Me.Lavagna)
        Me.PanelCorpo.Location = New System.Drawing.Point(7, 5)
        Me.PanelCorpo.Name = "PanelCorpo"
        Me.PanelCorpo.Size = New System.Drawing.Size(1058, 322)
        Me.PanelCorpo.TabIndex = 255
        'GroupBox
        Me.GroupBox15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox15.Controls.Add(Me.ImmagineLicenzaNonAttivaSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineLicenzaAttivaSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineStrumentiSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmaginePresenzeSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineOpzioniSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineMagazzinoSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineInterventiSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineFinanzaSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineDocumentiSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineContattiSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineBancoSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineAutomezziSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineIconaAiutoSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.LogoXBill)
        Me.GroupBox15.Controls.Add(Me.LogoWinvoice)
        Me.GroupBox15.Controls.Add(Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore)
        Me.GroupBox15.Controls.Add(Me.ImmagineCalendarioConInterventiSoftwareRivenditore)
        Me.GroupBox15.Location = New System.Drawing.Point(10, 30)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(496, 191)
        Me.GroupBox15.TabIndex = 291
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Visible = False
        'PictureBox
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineLicenzaNonAttivaSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore.Location = New System.Drawing.Point(437, 123)
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore.Name = "ImmagineLicenzaNonAttivaSoftwareRivenditore"
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore.Size = New System.Drawing.Size(35, 43)
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore.TabIndex = 315
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore.TabStop = False
        Me.ImmagineLicenzaNonAttivaSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineLicenzaAttivaSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineLicenzaAttivaSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineLicenzaAttivaSoftwareRivenditore.Location = New System.Drawing.Point(388, 123)
        Me.ImmagineLicenzaAttivaSoftwareRivenditore.Name = "ImmagineLicenzaAttivaSoftwareRivenditore"
        Me.ImmagineLicenzaAttivaSoftwareRivenditore.Size = New System.Drawing.Size(35, 43)
        Me.ImmagineLicenzaAttivaSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineLicenzaAttivaSoftwareRivenditore.TabIndex = 314
        Me.ImmagineLicenzaAttivaSoftwareRivenditore.TabStop = False
        Me.ImmagineLicenzaAttivaSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineStrumentiSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineStrumentiSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineStrumentiSoftwareRivenditore.Location = New System.Drawing.Point(280, 62)
        Me.ImmagineStrumentiSoftwareRivenditore.Name = "ImmagineStrumentiSoftwareRivenditore"
        Me.ImmagineStrumentiSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineStrumentiSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineStrumentiSoftwareRivenditore.TabIndex = 313
        Me.ImmagineStrumentiSoftwareRivenditore.TabStop = False
        Me.ImmagineStrumentiSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmaginePresenzeSoftwareRivenditore.Image = CType(resources.GetObject("ImmaginePresenzeSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmaginePresenzeSoftwareRivenditore.Location = New System.Drawing.Point(231, 62)
        Me.ImmaginePresenzeSoftwareRivenditore.Name = "ImmaginePresenzeSoftwareRivenditore"
        Me.ImmaginePresenzeSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmaginePresenzeSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmaginePresenzeSoftwareRivenditore.TabIndex = 312
        Me.ImmaginePresenzeSoftwareRivenditore.TabStop = False
        Me.ImmaginePresenzeSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineOpzioniSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineOpzioniSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineOpzioniSoftwareRivenditore.Location = New System.Drawing.Point(182, 62)
        Me.ImmagineOpzioniSoftwareRivenditore.Name = "ImmagineOpzioniSoftwareRivenditore"
        Me.ImmagineOpzioniSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineOpzioniSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineOpzioniSoftwareRivenditore.TabIndex = 311
        Me.ImmagineOpzioniSoftwareRivenditore.TabStop = False
        Me.ImmagineOpzioniSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineMagazzinoSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineMagazzinoSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineMagazzinoSoftwareRivenditore.Location = New System.Drawing.Point(122, 62)
        Me.ImmagineMagazzinoSoftwareRivenditore.Name = "ImmagineMagazzinoSoftwareRivenditore"
        Me.ImmagineMagazzinoSoftwareRivenditore.Size = New System.Drawing.Size(57, 43)
        Me.ImmagineMagazzinoSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineMagazzinoSoftwareRivenditore.TabIndex = 310
        Me.ImmagineMagazzinoSoftwareRivenditore.TabStop = False
        Me.ImmagineMagazzinoSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineInterventiSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineInterventiSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineInterventiSoftwareRivenditore.Location = New System.Drawing.Point(419, 17)
        Me.ImmagineInterventiSoftwareRivenditore.Name = "ImmagineInterventiSoftwareRivenditore"
        Me.ImmagineInterventiSoftwareRivenditore.Size = New System.Drawing.Size(65, 43)
        Me.ImmagineInterventiSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineInterventiSoftwareRivenditore.TabIndex = 309
        Me.ImmagineInterventiSoftwareRivenditore.TabStop = False
        Me.ImmagineInterventiSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineFinanzaSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineFinanzaSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineFinanzaSoftwareRivenditore.Location = New System.Drawing.Point(367, 17)
        Me.ImmagineFinanzaSoftwareRivenditore.Name = "ImmagineFinanzaSoftwareRivenditore"
        Me.ImmagineFinanzaSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineFinanzaSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineFinanzaSoftwareRivenditore.TabIndex = 308
        Me.ImmagineFinanzaSoftwareRivenditore.TabStop = False
        Me.ImmagineFinanzaSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineDocumentiSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineDocumentiSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineDocumentiSoftwareRivenditore.Location = New System.Drawing.Point(318, 17)
        Me.ImmagineDocumentiSoftwareRivenditore.Name = "ImmagineDocumentiSoftwareRivenditore"
        Me.ImmagineDocumentiSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineDocumentiSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineDocumentiSoftwareRivenditore.TabIndex = 307
        Me.ImmagineDocumentiSoftwareRivenditore.TabStop = False
        Me.ImmagineDocumentiSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineContattiSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineContattiSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineContattiSoftwareRivenditore.Location = New System.Drawing.Point(269, 17)
        Me.ImmagineContattiSoftwareRivenditore.Name = "ImmagineContattiSoftwareRivenditore"
        Me.ImmagineContattiSoftwareRivenditore.Size = New System.Drawing.Size(53, 43)
        Me.ImmagineContattiSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineContattiSoftwareRivenditore.TabIndex = 306
        Me.ImmagineContattiSoftwareRivenditore.TabStop = False
        Me.ImmagineContattiSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineBancoSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineBancoSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineBancoSoftwareRivenditore.Location = New System.Drawing.Point(220, 17)
        Me.ImmagineBancoSoftwareRivenditore.Name = "ImmagineBancoSoftwareRivenditore"
        Me.ImmagineBancoSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineBancoSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineBancoSoftwareRivenditore.TabIndex = 305
        Me.ImmagineBancoSoftwareRivenditore.TabStop = False
        Me.ImmagineBancoSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineAutomezziSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineAutomezziSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineAutomezziSoftwareRivenditore.Location = New System.Drawing.Point(171, 17)
        Me.ImmagineAutomezziSoftwareRivenditore.Name = "ImmagineAutomezziSoftwareRivenditore"
        Me.ImmagineAutomezziSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineAutomezziSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineAutomezziSoftwareRivenditore.TabIndex = 304
        Me.ImmagineAutomezziSoftwareRivenditore.TabStop = False
        Me.ImmagineAutomezziSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineIconaAiutoSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineIconaAiutoSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineIconaAiutoSoftwareRivenditore.Location = New System.Drawing.Point(122, 17)
        Me.ImmagineIconaAiutoSoftwareRivenditore.Name = "ImmagineIconaAiutoSoftwareRivenditore"
        Me.ImmagineIconaAiutoSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineIconaAiutoSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineIconaAiutoSoftwareRivenditore.TabIndex = 303
        Me.ImmagineIconaAiutoSoftwareRivenditore.TabStop = False
        Me.ImmagineIconaAiutoSoftwareRivenditore.Visible = False
        'PictureBox
        Me.LogoXBill.Image = CType(resources.GetObject("LogoXBill.Image"), System.Drawing.Image)
        Me.LogoXBill.Location = New System.Drawing.Point(194, 120)
        Me.LogoXBill.Name = "LogoXBill"
        Me.LogoXBill.Size = New System.Drawing.Size(179, 59)
        Me.LogoXBill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoXBill.TabIndex = 302
        Me.LogoXBill.TabStop = False
        Me.LogoXBill.Visible = False
        'PictureBox
        Me.LogoWinvoice.Image = CType(resources.GetObject("LogoWinvoice.Image"), System.Drawing.Image)
        Me.LogoWinvoice.Location = New System.Drawing.Point(6, 119)
        Me.LogoWinvoice.Name = "LogoWinvoice"
        Me.LogoWinvoice.Size = New System.Drawing.Size(182, 60)
        Me.LogoWinvoice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LogoWinvoice.TabIndex = 302
        Me.LogoWinvoice.TabStop = False
        Me.LogoWinvoice.Visible = False
        'PictureBox
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineCalendarioSenzaInterventiSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore.Location = New System.Drawing.Point(6, 17)
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore.Name = "ImmagineCalendarioSenzaInterventiSoftwareRivenditore"
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore.TabIndex = 300
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore.TabStop = False
        Me.ImmagineCalendarioSenzaInterventiSoftwareRivenditore.Visible = False
        'PictureBox
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore.Image = CType(resources.GetObject("ImmagineCalendarioConInterventiSoftwareRivenditore.Image"), System.Drawing.Image)
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore.Location = New System.Drawing.Point(56, 17)
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore.Name = "ImmagineCalendarioConInterventiSoftwareRivenditore"
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore.Size = New System.Drawing.Size(43, 43)
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore.TabIndex = 299
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore.TabStop = False
        Me.ImmagineCalendarioConInterventiSoftwareRivenditore.Visible = False
        'Label
        Me.LabelDataUltimaModificaLavagna.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDataUltimaModificaLavagna.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelDataUltimaModificaLavagna.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDataUltimaModificaLavagna.ForeColor = System.Drawing.Color.Silver
        Me.LabelDataUltimaModificaLavagna.Location = New System.Drawing.Point(712, 3)
        Me.LabelDataUltimaModificaLavagna.Name = "LabelDataUltimaModificaLavagna"
        Me.LabelDataUltimaModificaLavagna.Size = New System.Drawing.Size(340, 16)
        Me.LabelDataUltimaModificaLavagna.TabIndex = 260
        Me.LabelDataUltimaModificaLavagna.Text = "Data ultima modifica:"
        Me.LabelDataUltimaModificaLavagna.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelDataUltimaModificaLavagna.Visible = False
        'ToolStrip
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator1, Me.tbrLeft, Me.tbrCenter, Me.tbrRight, Me.ToolStripSeparator2, Me.tbrElenchiPuntati, Me.ToolStripSeparator4, Me.tbrColore, Me.ToolStripButton2, Me.tbrBold, Me.tbrItalic, Me.tbrUnderline, Me.tbrOpzioniSelezionate, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.tbrFont, Me.ToolStripSeparator5})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1059, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        'ToolStripLabel
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Gray
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripLabel2.Text = "Lavagna degli appunti ..."
        'ToolStripSeparator
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        'ToolStripButton
        Me.tbrLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrLeft.Image = CType(resources.GetObject("tbrLeft.Image"), System.Drawing.Image)
        Me.tbrLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrLeft.Name = "tbrLeft"
        Me.tbrLeft.Size = New System.Drawing.Size(23, 22)
        Me.tbrLeft.Text = "Sinistra"
        'ToolStripButton
        Me.tbrCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrCenter.Image = CType(resources.GetObject("tbrCenter.Image"), System.Drawing.Image)
        Me.tbrCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrCenter.Name = "tbrCenter"
        Me.tbrCenter.Size = New System.Drawing.Size(23, 22)
        Me.tbrCenter.Text = "Centro"
        'ToolStripButton
        Me.tbrRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrRight.Image = CType(resources.GetObject("tbrRight.Image"), System.Drawing.Image)
        Me.tbrRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrRight.Name = "tbrRight"
        Me.tbrRight.Size = New System.Drawing.Size(23, 22)
        Me.tbrRight.Text = "Destra"
        'ToolStripSeparator
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        'ToolStripButton
        Me.tbrElenchiPuntati.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrElenchiPuntati.Image = CType(resources.GetObject("tbrElenchiPuntati.Image"), System.Drawing.Image)
        Me.tbrElenchiPuntati.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrElenchiPuntati.Name = "tbrElenchiPuntati"
        Me.tbrElenchiPuntati.Size = New System.Drawing.Size(23, 22)
        Me.tbrElenchiPuntati.Text = "Elenchi Puntati"
        'ToolStripSeparator
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        'ToolStripButton
        Me.tbrColore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrColore.Image = CType(resources.GetObject("tbrColore.Image"), System.Drawing.Image)
        Me.tbrColore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrColore.Name = "tbrColore"
    End Sub

End Class
