Partial Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_EsportazioneXML))
        '
        'ApriAssociazioni
        '
        Me.ApriAssociazioni.Text = "Associazione tra i riferimenti inseriti e le righe del documento"
        Me.ApriAssociazioni.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ApriAssociazioni.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Controls.Add(Me.TabPage12)
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl3.Location = New System.Drawing.Point(4, 11)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(693, 141)
        Me.TabControl3.TabIndex = 160
        Me.TabControl3.TabStop = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.InserisciOrdini)
        Me.TabPage9.Controls.Add(Me.DataOrdini)
        Me.TabPage9.Controls.Add(Me.NumeroOrdine)
        Me.TabPage9.Controls.Add(Me.CodiceCIGOrdini)
        Me.TabPage9.Controls.Add(Me.CodiceCUPOrdini)
        Me.TabPage9.Controls.Add(Me.CodiceCommessaOrdini)
        Me.TabPage9.Controls.Add(Me.CancellaTuttoOrdini)
        Me.TabPage9.Controls.Add(Me.GrigliaOrdini)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(685, 113)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "Ordini Acquisto"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'InserisciOrdini
        '
        Me.InserisciOrdini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciOrdini.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciOrdini.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciOrdini.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciOrdini.Location = New System.Drawing.Point(654, 3)
        Me.InserisciOrdini.Name = "InserisciOrdini"
        Me.InserisciOrdini.Size = New System.Drawing.Size(29, 23)
        Me.InserisciOrdini.TabIndex = 151
        Me.InserisciOrdini.TabStop = False
        Me.InserisciOrdini.Text = "»"
        Me.InserisciOrdini.UseVisualStyleBackColor = True
        '
        'DataOrdini
        '
        Me.DataOrdini.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataOrdini.Location = New System.Drawing.Point(0, 4)
        Me.DataOrdini.MaxLength = 10
        Me.DataOrdini.Name = "DataOrdini"
        Me.DataOrdini.Size = New System.Drawing.Size(87, 21)
        Me.DataOrdini.TabIndex = 0
        Me.DataOrdini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumeroOrdine
        '
        Me.NumeroOrdine.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroOrdine.Location = New System.Drawing.Point(88, 4)
        Me.NumeroOrdine.MaxLength = 20
        Me.NumeroOrdine.Name = "NumeroOrdine"
        Me.NumeroOrdine.Size = New System.Drawing.Size(105, 21)
        Me.NumeroOrdine.TabIndex = 1
        '
        'CodiceCIGOrdini
        '
        Me.CodiceCIGOrdini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCIGOrdini.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCIGOrdini.Location = New System.Drawing.Point(538, 4)
        Me.CodiceCIGOrdini.MaxLength = 15
        Me.CodiceCIGOrdini.Name = "CodiceCIGOrdini"
        Me.CodiceCIGOrdini.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCIGOrdini.TabIndex = 4
        '
        'CodiceCUPOrdini
        '
        Me.CodiceCUPOrdini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCUPOrdini.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCUPOrdini.Location = New System.Drawing.Point(449, 4)
        Me.CodiceCUPOrdini.MaxLength = 15
        Me.CodiceCUPOrdini.Name = "CodiceCUPOrdini"
        Me.CodiceCUPOrdini.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCUPOrdini.TabIndex = 3
        '
        'CodiceCommessaOrdini
        '
        Me.CodiceCommessaOrdini.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCommessaOrdini.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCommessaOrdini.Location = New System.Drawing.Point(194, 4)
        Me.CodiceCommessaOrdini.MaxLength = 100
        Me.CodiceCommessaOrdini.Name = "CodiceCommessaOrdini"
        Me.CodiceCommessaOrdini.Size = New System.Drawing.Size(254, 21)
        Me.CodiceCommessaOrdini.TabIndex = 2
        '
        'CancellaTuttoOrdini
        '
        Me.CancellaTuttoOrdini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancellaTuttoOrdini.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttoOrdini.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTuttoOrdini.Image = CType(resources.GetObject("CancellaTuttoOrdini.Image"), System.Drawing.Image)
        Me.CancellaTuttoOrdini.Location = New System.Drawing.Point(626, 3)
        Me.CancellaTuttoOrdini.Name = "CancellaTuttoOrdini"
        Me.CancellaTuttoOrdini.Size = New System.Drawing.Size(29, 23)
        Me.CancellaTuttoOrdini.TabIndex = 149
        Me.CancellaTuttoOrdini.TabStop = False
        Me.CancellaTuttoOrdini.UseVisualStyleBackColor = True
        '
        'GrigliaOrdini
        '
        Me.GrigliaOrdini.AllowUserToAddRows = False
        Me.GrigliaOrdini.AllowUserToDeleteRows = False
        Me.GrigliaOrdini.AllowUserToResizeColumns = False
        Me.GrigliaOrdini.AllowUserToResizeRows = False
        Me.GrigliaOrdini.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaOrdini.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaOrdini.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaOrdini.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaOrdini.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaOrdini.Location = New System.Drawing.Point(0, 27)
        Me.GrigliaOrdini.MultiSelect = False
        Me.GrigliaOrdini.Name = "GrigliaOrdini"
        Me.GrigliaOrdini.RowHeadersVisible = False
        Me.GrigliaOrdini.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaOrdini.Size = New System.Drawing.Size(682, 85)
        Me.GrigliaOrdini.TabIndex = 3
        Me.GrigliaOrdini.TabStop = False
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.InserisciContratto)
        Me.TabPage10.Controls.Add(Me.DataContratto)
        Me.TabPage10.Controls.Add(Me.NumeroContratto)
        Me.TabPage10.Controls.Add(Me.CodiceCIGContratto)
        Me.TabPage10.Controls.Add(Me.CodiceCUPContratto)
        Me.TabPage10.Controls.Add(Me.CodiceCommessaContratto)
        Me.TabPage10.Controls.Add(Me.CancellaTuttoContratto)
        Me.TabPage10.Controls.Add(Me.GrigliaContratto)
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(685, 113)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "Contratto"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'InserisciContratto
        '
        Me.InserisciContratto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciContratto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciContratto.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciContratto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciContratto.Location = New System.Drawing.Point(654, 3)
        Me.InserisciContratto.Name = "InserisciContratto"
        Me.InserisciContratto.Size = New System.Drawing.Size(29, 23)
        Me.InserisciContratto.TabIndex = 159
        Me.InserisciContratto.TabStop = False
        Me.InserisciContratto.Text = "»"
        Me.InserisciContratto.UseVisualStyleBackColor = True
        '
        'DataContratto
        '
        Me.DataContratto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataContratto.Location = New System.Drawing.Point(0, 4)
        Me.DataContratto.MaxLength = 10
        Me.DataContratto.Name = "DataContratto"
        Me.DataContratto.Size = New System.Drawing.Size(87, 21)
        Me.DataContratto.TabIndex = 0
        Me.DataContratto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumeroContratto
        '
        Me.NumeroContratto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroContratto.Location = New System.Drawing.Point(88, 4)
        Me.NumeroContratto.MaxLength = 20
        Me.NumeroContratto.Name = "NumeroContratto"
        Me.NumeroContratto.Size = New System.Drawing.Size(105, 21)
        Me.NumeroContratto.TabIndex = 1
        '
        'CodiceCIGContratto
        '
        Me.CodiceCIGContratto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCIGContratto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCIGContratto.Location = New System.Drawing.Point(538, 4)
        Me.CodiceCIGContratto.MaxLength = 15
        Me.CodiceCIGContratto.Name = "CodiceCIGContratto"
        Me.CodiceCIGContratto.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCIGContratto.TabIndex = 4
        '
        'CodiceCUPContratto
        '
        Me.CodiceCUPContratto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCUPContratto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCUPContratto.Location = New System.Drawing.Point(449, 4)
        Me.CodiceCUPContratto.MaxLength = 15
        Me.CodiceCUPContratto.Name = "CodiceCUPContratto"
        Me.CodiceCUPContratto.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCUPContratto.TabIndex = 3
        '
        'CodiceCommessaContratto
        '
        Me.CodiceCommessaContratto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCommessaContratto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCommessaContratto.Location = New System.Drawing.Point(194, 4)
        Me.CodiceCommessaContratto.MaxLength = 100
        Me.CodiceCommessaContratto.Name = "CodiceCommessaContratto"
        Me.CodiceCommessaContratto.Size = New System.Drawing.Size(254, 21)
        Me.CodiceCommessaContratto.TabIndex = 2
        '
        'CancellaTuttoContratto
        '
        Me.CancellaTuttoContratto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancellaTuttoContratto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttoContratto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTuttoContratto.Image = CType(resources.GetObject("CancellaTuttoContratto.Image"), System.Drawing.Image)
        Me.CancellaTuttoContratto.Location = New System.Drawing.Point(626, 3)
        Me.CancellaTuttoContratto.Name = "CancellaTuttoContratto"
        Me.CancellaTuttoContratto.Size = New System.Drawing.Size(29, 23)
        Me.CancellaTuttoContratto.TabIndex = 157
        Me.CancellaTuttoContratto.TabStop = False
        Me.CancellaTuttoContratto.UseVisualStyleBackColor = True
        '
        'GrigliaContratto
        '
        Me.GrigliaContratto.AllowUserToAddRows = False
        Me.GrigliaContratto.AllowUserToDeleteRows = False
        Me.GrigliaContratto.AllowUserToResizeColumns = False
        Me.GrigliaContratto.AllowUserToResizeRows = False
        Me.GrigliaContratto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaContratto.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaContratto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaContratto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaContratto.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaContratto.Location = New System.Drawing.Point(0, 27)
        Me.GrigliaContratto.MultiSelect = False
        Me.GrigliaContratto.Name = "GrigliaContratto"
        Me.GrigliaContratto.RowHeadersVisible = False
        Me.GrigliaContratto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaContratto.Size = New System.Drawing.Size(682, 85)
        Me.GrigliaContratto.TabIndex = 156
        Me.GrigliaContratto.TabStop = False
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.InserisciConvenzione)
        Me.TabPage11.Controls.Add(Me.DataConvenzione)
        Me.TabPage11.Controls.Add(Me.NumeroConvenzione)
        Me.TabPage11.Controls.Add(Me.CodiceCIGConvenzione)
        Me.TabPage11.Controls.Add(Me.CodiceCUPConvenzione)
        Me.TabPage11.Controls.Add(Me.CodiceCommessaConvenzione)
        Me.TabPage11.Controls.Add(Me.CancellaTuttoConvenzione)
        Me.TabPage11.Controls.Add(Me.GrigliaConvenzione)
        Me.TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(685, 113)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "Convenzione"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'InserisciConvenzione
        '
        Me.InserisciConvenzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciConvenzione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciConvenzione.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciConvenzione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciConvenzione.Location = New System.Drawing.Point(654, 3)
        Me.InserisciConvenzione.Name = "InserisciConvenzione"
        Me.InserisciConvenzione.Size = New System.Drawing.Size(29, 23)
        Me.InserisciConvenzione.TabIndex = 165
        Me.InserisciConvenzione.TabStop = False
        Me.InserisciConvenzione.Text = "»"
        Me.InserisciConvenzione.UseVisualStyleBackColor = True
        '
        'DataConvenzione
        '
        Me.DataConvenzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataConvenzione.Location = New System.Drawing.Point(0, 4)
        Me.DataConvenzione.MaxLength = 10
        Me.DataConvenzione.Name = "DataConvenzione"
        Me.DataConvenzione.Size = New System.Drawing.Size(87, 21)
        Me.DataConvenzione.TabIndex = 0
        Me.DataConvenzione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumeroConvenzione
        '
        Me.NumeroConvenzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroConvenzione.Location = New System.Drawing.Point(88, 4)
        Me.NumeroConvenzione.MaxLength = 20
        Me.NumeroConvenzione.Name = "NumeroConvenzione"
        Me.NumeroConvenzione.Size = New System.Drawing.Size(105, 21)
        Me.NumeroConvenzione.TabIndex = 1
        '
        'CodiceCIGConvenzione
        '
        Me.CodiceCIGConvenzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCIGConvenzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCIGConvenzione.Location = New System.Drawing.Point(538, 4)
        Me.CodiceCIGConvenzione.MaxLength = 15
        Me.CodiceCIGConvenzione.Name = "CodiceCIGConvenzione"
        Me.CodiceCIGConvenzione.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCIGConvenzione.TabIndex = 4
        '
        'CodiceCUPConvenzione
        '
        Me.CodiceCUPConvenzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCUPConvenzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCUPConvenzione.Location = New System.Drawing.Point(449, 4)
        Me.CodiceCUPConvenzione.MaxLength = 15
        Me.CodiceCUPConvenzione.Name = "CodiceCUPConvenzione"
        Me.CodiceCUPConvenzione.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCUPConvenzione.TabIndex = 3
        '
        'CodiceCommessaConvenzione
        '
        Me.CodiceCommessaConvenzione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCommessaConvenzione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCommessaConvenzione.Location = New System.Drawing.Point(194, 4)
        Me.CodiceCommessaConvenzione.MaxLength = 100
        Me.CodiceCommessaConvenzione.Name = "CodiceCommessaConvenzione"
        Me.CodiceCommessaConvenzione.Size = New System.Drawing.Size(254, 21)
        Me.CodiceCommessaConvenzione.TabIndex = 2
        '
        'CancellaTuttoConvenzione
        '
        Me.CancellaTuttoConvenzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancellaTuttoConvenzione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttoConvenzione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTuttoConvenzione.Image = CType(resources.GetObject("CancellaTuttoConvenzione.Image"), System.Drawing.Image)
        Me.CancellaTuttoConvenzione.Location = New System.Drawing.Point(626, 3)
        Me.CancellaTuttoConvenzione.Name = "CancellaTuttoConvenzione"
        Me.CancellaTuttoConvenzione.Size = New System.Drawing.Size(29, 23)
        Me.CancellaTuttoConvenzione.TabIndex = 163
        Me.CancellaTuttoConvenzione.TabStop = False
        Me.CancellaTuttoConvenzione.UseVisualStyleBackColor = True
        '
        'GrigliaConvenzione
        '
        Me.GrigliaConvenzione.AllowUserToAddRows = False
        Me.GrigliaConvenzione.AllowUserToDeleteRows = False
        Me.GrigliaConvenzione.AllowUserToResizeColumns = False
        Me.GrigliaConvenzione.AllowUserToResizeRows = False
        Me.GrigliaConvenzione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaConvenzione.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaConvenzione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaConvenzione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaConvenzione.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaConvenzione.Location = New System.Drawing.Point(0, 27)
        Me.GrigliaConvenzione.MultiSelect = False
        Me.GrigliaConvenzione.Name = "GrigliaConvenzione"
        Me.GrigliaConvenzione.RowHeadersVisible = False
        Me.GrigliaConvenzione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaConvenzione.Size = New System.Drawing.Size(682, 85)
        Me.GrigliaConvenzione.TabIndex = 162
        Me.GrigliaConvenzione.TabStop = False
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.InserisciRicezione)
        Me.TabPage12.Controls.Add(Me.DataRicezione)
        Me.TabPage12.Controls.Add(Me.NumeroRicezione)
        Me.TabPage12.Controls.Add(Me.CodiceCIGRicezione)
        Me.TabPage12.Controls.Add(Me.CodiceCUPRicezione)
        Me.TabPage12.Controls.Add(Me.CodiceCommessaRicezione)
        Me.TabPage12.Controls.Add(Me.CancellaTuttoRicezione)
        Me.TabPage12.Controls.Add(Me.GrigliaRicezione)
        Me.TabPage12.Location = New System.Drawing.Point(4, 24)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(685, 113)
        Me.TabPage12.TabIndex = 4
        Me.TabPage12.Text = "Ricezione"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'InserisciRicezione
        '
        Me.InserisciRicezione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciRicezione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciRicezione.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciRicezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciRicezione.Location = New System.Drawing.Point(654, 3)
        Me.InserisciRicezione.Name = "InserisciRicezione"
        Me.InserisciRicezione.Size = New System.Drawing.Size(29, 23)
        Me.InserisciRicezione.TabIndex = 166
        Me.InserisciRicezione.TabStop = False
        Me.InserisciRicezione.Text = "»"
        Me.InserisciRicezione.UseVisualStyleBackColor = True
        '
        'DataRicezione
        '
        Me.DataRicezione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRicezione.Location = New System.Drawing.Point(0, 4)
        Me.DataRicezione.MaxLength = 10
        Me.DataRicezione.Name = "DataRicezione"
        Me.DataRicezione.Size = New System.Drawing.Size(87, 21)
        Me.DataRicezione.TabIndex = 0
        Me.DataRicezione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumeroRicezione
        '
        Me.NumeroRicezione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroRicezione.Location = New System.Drawing.Point(88, 4)
        Me.NumeroRicezione.MaxLength = 20
        Me.NumeroRicezione.Name = "NumeroRicezione"
        Me.NumeroRicezione.Size = New System.Drawing.Size(105, 21)
        Me.NumeroRicezione.TabIndex = 1
        '
        'CodiceCIGRicezione
        '
        Me.CodiceCIGRicezione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCIGRicezione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCIGRicezione.Location = New System.Drawing.Point(538, 4)
        Me.CodiceCIGRicezione.MaxLength = 15
        Me.CodiceCIGRicezione.Name = "CodiceCIGRicezione"
        Me.CodiceCIGRicezione.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCIGRicezione.TabIndex = 4
        '
        'CodiceCUPRicezione
        '
        Me.CodiceCUPRicezione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCUPRicezione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCUPRicezione.Location = New System.Drawing.Point(449, 4)
        Me.CodiceCUPRicezione.MaxLength = 15
        Me.CodiceCUPRicezione.Name = "CodiceCUPRicezione"
        Me.CodiceCUPRicezione.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCUPRicezione.TabIndex = 3
        '
        'CodiceCommessaRicezione
        '
        Me.CodiceCommessaRicezione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCommessaRicezione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCommessaRicezione.Location = New System.Drawing.Point(194, 4)
        Me.CodiceCommessaRicezione.MaxLength = 100
        Me.CodiceCommessaRicezione.Name = "CodiceCommessaRicezione"
        Me.CodiceCommessaRicezione.Size = New System.Drawing.Size(254, 21)
        Me.CodiceCommessaRicezione.TabIndex = 2
        '
        'CancellaTuttoRicezione
        '
        Me.CancellaTuttoRicezione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancellaTuttoRicezione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttoRicezione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTuttoRicezione.Image = CType(resources.GetObject("CancellaTuttoRicezione.Image"), System.Drawing.Image)
        Me.CancellaTuttoRicezione.Location = New System.Drawing.Point(626, 3)
        Me.CancellaTuttoRicezione.Name = "CancellaTuttoRicezione"
        Me.CancellaTuttoRicezione.Size = New System.Drawing.Size(29, 23)
        Me.CancellaTuttoRicezione.TabIndex = 163
        Me.CancellaTuttoRicezione.TabStop = False
        Me.CancellaTuttoRicezione.UseVisualStyleBackColor = True
        '
        'GrigliaRicezione
        '
        Me.GrigliaRicezione.AllowUserToAddRows = False
        Me.GrigliaRicezione.AllowUserToDeleteRows = False
        Me.GrigliaRicezione.AllowUserToResizeColumns = False
        Me.GrigliaRicezione.AllowUserToResizeRows = False
        Me.GrigliaRicezione.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaRicezione.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaRicezione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaRicezione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaRicezione.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaRicezione.Location = New System.Drawing.Point(0, 27)
        Me.GrigliaRicezione.MultiSelect = False
        Me.GrigliaRicezione.Name = "GrigliaRicezione"
        Me.GrigliaRicezione.RowHeadersVisible = False
        Me.GrigliaRicezione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaRicezione.Size = New System.Drawing.Size(682, 85)
        Me.GrigliaRicezione.TabIndex = 162
        Me.GrigliaRicezione.TabStop = False
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.InserisciFatture)
        Me.TabPage13.Controls.Add(Me.DataFatture)
        Me.TabPage13.Controls.Add(Me.NumeroFatture)
        Me.TabPage13.Controls.Add(Me.CodiceCIGFatture)
        Me.TabPage13.Controls.Add(Me.CodiceCUPFatture)
        Me.TabPage13.Controls.Add(Me.CodiceCommessaFatture)
        Me.TabPage13.Controls.Add(Me.CancellaTuttoFatture)
        Me.TabPage13.Controls.Add(Me.GrigliaFatture)
        Me.TabPage13.Location = New System.Drawing.Point(4, 24)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(685, 113)
        Me.TabPage13.TabIndex = 5
        Me.TabPage13.Text = "Fatture collegate"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'InserisciFatture
        '
        Me.InserisciFatture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciFatture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciFatture.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciFatture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciFatture.Location = New System.Drawing.Point(654, 3)
        Me.InserisciFatture.Name = "InserisciFatture"
        Me.InserisciFatture.Size = New System.Drawing.Size(29, 23)
        Me.InserisciFatture.TabIndex = 167
        Me.InserisciFatture.TabStop = False
        Me.InserisciFatture.Text = "»"
        Me.InserisciFatture.UseVisualStyleBackColor = True
        '
        'DataFatture
        '
        Me.DataFatture.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataFatture.Location = New System.Drawing.Point(0, 4)
        Me.DataFatture.MaxLength = 10
        Me.DataFatture.Name = "DataFatture"
        Me.DataFatture.Size = New System.Drawing.Size(87, 21)
        Me.DataFatture.TabIndex = 0
        Me.DataFatture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumeroFatture
        '
        Me.NumeroFatture.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroFatture.Location = New System.Drawing.Point(88, 4)
        Me.NumeroFatture.MaxLength = 20
        Me.NumeroFatture.Name = "NumeroFatture"
        Me.NumeroFatture.Size = New System.Drawing.Size(105, 21)
        Me.NumeroFatture.TabIndex = 1
        '
        'CodiceCIGFatture
        '
        Me.CodiceCIGFatture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCIGFatture.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCIGFatture.Location = New System.Drawing.Point(538, 4)
        Me.CodiceCIGFatture.MaxLength = 15
        Me.CodiceCIGFatture.Name = "CodiceCIGFatture"
        Me.CodiceCIGFatture.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCIGFatture.TabIndex = 4
        '
        'CodiceCUPFatture
        '
        Me.CodiceCUPFatture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCUPFatture.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCUPFatture.Location = New System.Drawing.Point(449, 4)
        Me.CodiceCUPFatture.MaxLength = 15
        Me.CodiceCUPFatture.Name = "CodiceCUPFatture"
        Me.CodiceCUPFatture.Size = New System.Drawing.Size(88, 21)
        Me.CodiceCUPFatture.TabIndex = 3
        '
        'CodiceCommessaFatture
        '
        Me.CodiceCommessaFatture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodiceCommessaFatture.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCommessaFatture.Location = New System.Drawing.Point(194, 4)
        Me.CodiceCommessaFatture.MaxLength = 100
        Me.CodiceCommessaFatture.Name = "CodiceCommessaFatture"
        Me.CodiceCommessaFatture.Size = New System.Drawing.Size(254, 21)
        Me.CodiceCommessaFatture.TabIndex = 2
        '
        'CancellaTuttoFatture
        '
        Me.CancellaTuttoFatture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancellaTuttoFatture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttoFatture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTuttoFatture.Image = CType(resources.GetObject("CancellaTuttoFatture.Image"), System.Drawing.Image)
        Me.CancellaTuttoFatture.Location = New System.Drawing.Point(626, 3)
        Me.CancellaTuttoFatture.Name = "CancellaTuttoFatture"
        Me.CancellaTuttoFatture.Size = New System.Drawing.Size(29, 23)
        Me.CancellaTuttoFatture.TabIndex = 163
        Me.CancellaTuttoFatture.TabStop = False
        Me.CancellaTuttoFatture.UseVisualStyleBackColor = True
        '
        'GrigliaFatture
        '
        Me.GrigliaFatture.AllowUserToAddRows = False
        Me.GrigliaFatture.AllowUserToDeleteRows = False
        Me.GrigliaFatture.AllowUserToResizeColumns = False
        Me.GrigliaFatture.AllowUserToResizeRows = False
        Me.GrigliaFatture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaFatture.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaFatture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaFatture.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaFatture.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaFatture.Location = New System.Drawing.Point(0, 27)
        Me.GrigliaFatture.MultiSelect = False
        Me.GrigliaFatture.Name = "GrigliaFatture"
        Me.GrigliaFatture.RowHeadersVisible = False
        Me.GrigliaFatture.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaFatture.Size = New System.Drawing.Size(682, 85)
        Me.GrigliaFatture.TabIndex = 162
        Me.GrigliaFatture.TabStop = False
        '
        'ImportaDDT
        '
        Me.ImportaDDT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportaDDT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportaDDT.Enabled = False
        Me.ImportaDDT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportaDDT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ImportaDDT.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ImportaDDT.Location = New System.Drawing.Point(3, 152)
        Me.ImportaDDT.Name = "ImportaDDT"
        Me.ImportaDDT.Size = New System.Drawing.Size(229, 28)
        Me.ImportaDDT.TabIndex = 162
        Me.ImportaDDT.TabStop = False
        Me.ImportaDDT.Text = "Importa Rif. DDT da ..."
        Me.ImportaDDT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportaDDT.UseVisualStyleBackColor = True
        '
        'PulsantePerImmagine
        '
        Me.PulsantePerImmagine.Image = CType(resources.GetObject("PulsantePerImmagine.Image"), System.Drawing.Image)
        Me.PulsantePerImmagine.Location = New System.Drawing.Point(104, 104)
        Me.PulsantePerImmagine.Name = "PulsantePerImmagine"
        Me.PulsantePerImmagine.Size = New System.Drawing.Size(33, 19)
        Me.PulsantePerImmagine.TabIndex = 145
        Me.PulsantePerImmagine.UseVisualStyleBackColor = True
        Me.PulsantePerImmagine.Visible = False
        '
        'DataDDT
        '
        Me.DataDDT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataDDT.Location = New System.Drawing.Point(4, 29)
        Me.DataDDT.MaxLength = 10
        Me.DataDDT.Name = "DataDDT"
        Me.DataDDT.Size = New System.Drawing.Size(70, 21)
        Me.DataDDT.TabIndex = 1
        Me.DataDDT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GrigliaDDT
        '
        Me.GrigliaDDT.AllowUserToAddRows = False
        Me.GrigliaDDT.AllowUserToDeleteRows = False
        Me.GrigliaDDT.AllowUserToResizeColumns = False
        Me.GrigliaDDT.AllowUserToResizeRows = False
        Me.GrigliaDDT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrigliaDDT.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GrigliaDDT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GrigliaDDT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrigliaDDT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GrigliaDDT.Location = New System.Drawing.Point(4, 52)
        Me.GrigliaDDT.MultiSelect = False
        Me.GrigliaDDT.Name = "GrigliaDDT"
        Me.GrigliaDDT.RowHeadersVisible = False
        Me.GrigliaDDT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrigliaDDT.Size = New System.Drawing.Size(227, 100)
        Me.GrigliaDDT.TabIndex = 3
        Me.GrigliaDDT.TabStop = False
        '
        'CancellaTuttoDDT
        '
        Me.CancellaTuttoDDT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancellaTuttoDDT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancellaTuttoDDT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancellaTuttoDDT.Image = CType(resources.GetObject("CancellaTuttoDDT.Image"), System.Drawing.Image)
        Me.CancellaTuttoDDT.Location = New System.Drawing.Point(175, 28)
        Me.CancellaTuttoDDT.Name = "CancellaTuttoDDT"
        Me.CancellaTuttoDDT.Size = New System.Drawing.Size(29, 23)
        Me.CancellaTuttoDDT.TabIndex = 149
        Me.CancellaTuttoDDT.TabStop = False
        Me.CancellaTuttoDDT.UseVisualStyleBackColor = True
        '
        'InserisciDDT
        '
        Me.InserisciDDT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InserisciDDT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InserisciDDT.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InserisciDDT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InserisciDDT.Location = New System.Drawing.Point(203, 28)
        Me.InserisciDDT.Name = "InserisciDDT"
        Me.InserisciDDT.Size = New System.Drawing.Size(29, 23)
        Me.InserisciDDT.TabIndex = 150
        Me.InserisciDDT.TabStop = False
        Me.InserisciDDT.Text = "»"
        Me.InserisciDDT.UseVisualStyleBackColor = True
        '
        'NumeroDDT
        '
        Me.NumeroDDT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroDDT.Location = New System.Drawing.Point(75, 29)
        Me.NumeroDDT.MaxLength = 20
        Me.NumeroDDT.Name = "NumeroDDT"
        Me.NumeroDDT.Size = New System.Drawing.Size(100, 21)
        Me.NumeroDDT.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.EmailPresaVisione)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Invia)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(932, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(327, 121)
        Me.GroupBox2.TabIndex = 262
        Me.GroupBox2.TabStop = False
        '
        'EmailPresaVisione
        '
        Me.EmailPresaVisione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EmailPresaVisione.BackColor = System.Drawing.Color.White
        Me.EmailPresaVisione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailPresaVisione.Location = New System.Drawing.Point(4, 94)
        Me.EmailPresaVisione.MaxLength = 255
        Me.EmailPresaVisione.Name = "EmailPresaVisione"
        Me.EmailPresaVisione.Size = New System.Drawing.Size(319, 21)
        Me.EmailPresaVisione.TabIndex = 153
        Me.EmailPresaVisione.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Controls.Add(Me.InviaEmailPerVisione)
        Me.Panel1.Location = New System.Drawing.Point(4, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(319, 20)
        Me.Panel1.TabIndex = 139
        '
        'InviaEmailPerVisione
        '
        Me.InviaEmailPerVisione.AutoSize = True
        Me.InviaEmailPerVisione.BackColor = System.Drawing.Color.SteelBlue
        Me.InviaEmailPerVisione.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.InviaEmailPerVisione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InviaEmailPerVisione.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InviaEmailPerVisione.ForeColor = System.Drawing.Color.White
        Me.InviaEmailPerVisione.Location = New System.Drawing.Point(109, 1)
        Me.InviaEmailPerVisione.Name = "InviaEmailPerVisione"
        Me.InviaEmailPerVisione.Size = New System.Drawing.Size(207, 19)
        Me.InviaEmailPerVisione.TabIndex = 138
        Me.InviaEmailPerVisione.TabStop = False
        Me.InviaEmailPerVisione.Text = "Invia fattura di cortesia a cliente"
        Me.InviaEmailPerVisione.UseVisualStyleBackColor = False
        '
        'Invia
        '
        Me.Invia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Invia.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Invia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Invia.Image = CType(resources.GetObject("Invia.Image"), System.Drawing.Image)
        Me.Invia.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Invia.Location = New System.Drawing.Point(3, 10)
        Me.Invia.Name = "Invia"
        Me.Invia.Size = New System.Drawing.Size(321, 60)
        Me.Invia.TabIndex = 136
        Me.Invia.TabStop = False
        Me.Invia.Text = "Invia, firma e conserva ..."
        Me.Invia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Invia.UseVisualStyleBackColor = True
        '
        'AllegaFile
        '
        Me.AllegaFile.AutoSize = True
        Me.AllegaFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AllegaFile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllegaFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AllegaFile.Location = New System.Drawing.Point(6, 27)
        Me.AllegaFile.Name = "AllegaFile"
        Me.AllegaFile.Size = New System.Drawing.Size(98, 19)
        Me.AllegaFile.TabIndex = 137
        Me.AllegaFile.TabStop = False
        Me.AllegaFile.Text = "Allega un file"
        Me.AllegaFile.UseVisualStyleBackColor = True
        '
        'LabelAllegato
        '
        Me.LabelAllegato.AutoSize = True
        Me.LabelAllegato.BackColor = System.Drawing.SystemColors.Control
        Me.LabelAllegato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAllegato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelAllegato.Location = New System.Drawing.Point(100, 27)
        Me.LabelAllegato.Name = "LabelAllegato"
        Me.LabelAllegato.Size = New System.Drawing.Size(66, 15)
        Me.LabelAllegato.TabIndex = 160
        Me.LabelAllegato.Text = "(max 5mb)"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.SelezionaPercorso)
        Me.GroupBox15.Controls.Add(Me.Esporta)
        Me.GroupBox15.Controls.Add(Me.PercorsoFile)
        Me.GroupBox15.Location = New System.Drawing.Point(932, 171)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(327, 71)
        Me.GroupBox15.TabIndex = 147
        Me.GroupBox15.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TipoDocumento
        '
        Me.TipoDocumento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TipoDocumento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TipoDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoDocumento.FormattingEnabled = True
        Me.TipoDocumento.Items.AddRange(New Object() {"", "TD01 - Fattura", "TD02 - Acconto / anticipo su fattura", "TD03 - Acconto / anticipo su parcella", "TD04 - Nota di credito", "TD05 - Nota di debito", "TD06 - Parcella", "TD07 - Fattura semplificata", "TD08 - Nota di credito semplificata", "TD09 - Nota di debito semplificata", "TD20 - Autofattura (denuncia)", "TD21 - Autofattura (splafonamento)", "TD24 - Fattura differita art. 21, c.4, lett. a)", "TD25 - Fattura differita art. 21, c.4, terzo periodo lett. b)", "TD26 - Cessione beni ammortizzabili e passaggi interni (ex art.36 DPR 633/72)", "TD27 - Fattura autoconsumo o cessioni gratuite senza rivalsa"})
        Me.TipoDocumento.Location = New System.Drawing.Point(4, 29)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Size = New System.Drawing.Size(351, 23)
        Me.TipoDocumento.TabIndex = 278
        Me.TipoDocumento.TabStop = False
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.InformazioniNature)
        Me.GroupBox18.Controls.Add(Me.Label2)
        Me.GroupBox18.Controls.Add(Me.TipoDocumento)
        Me.GroupBox18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox18.Location = New System.Drawing.Point(4, 54)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(379, 57)
        Me.GroupBox18.TabIndex = 556
        Me.GroupBox18.TabStop = False
        '
        'InformazioniNature
        '
        Me.InformazioniNature.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InformazioniNature.Image = CType(resources.GetObject("InformazioniNature.Image"), System.Drawing.Image)
        Me.InformazioniNature.Location = New System.Drawing.Point(357, 31)
        Me.InformazioniNature.Name = "InformazioniNature"
        Me.InformazioniNature.Size = New System.Drawing.Size(18, 18)
        Me.InformazioniNature.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InformazioniNature.TabIndex = 332
        Me.InformazioniNature.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(373, 16)
        Me.Label2.TabIndex = 331
        Me.Label2.Text = "Tipo Documento"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBarMenu
        '
        Me.ProgressBarMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarMenu.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarMenu.Location = New System.Drawing.Point(-1, 50)
        Me.ProgressBarMenu.Name = "ProgressBarMenu"
        Me.ProgressBarMenu.Size = New System.Drawing.Size(1276, 6)
        Me.ProgressBarMenu.TabIndex = 558
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AutoSize = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuStrip2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Chiudi})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1264, 50)
        Me.MenuStrip2.TabIndex = 557
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'Chiudi
        '
        Me.Chiudi.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Chiudi.AutoSize = False
        Me.Chiudi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chiudi.ForeColor = System.Drawing.Color.Black
        Me.Chiudi.Image = CType(resources.GetObject("Chiudi.Image"), System.Drawing.Image)
        Me.Chiudi.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Chiudi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(60, 50)
        Me.Chiudi.Text = "Chiudi"
        Me.Chiudi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Chiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LabelMenuTitolo
        '
        Me.LabelMenuTitolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMenuTitolo.AutoSize = True
        Me.LabelMenuTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.LabelMenuTitolo.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMenuTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LabelMenuTitolo.Location = New System.Drawing.Point(609, 3)
        Me.LabelMenuTitolo.Name = "LabelMenuTitolo"
        Me.LabelMenuTitolo.Size = New System.Drawing.Size(592, 43)
        Me.LabelMenuTitolo.TabIndex = 559
        Me.LabelMenuTitolo.Text = "» esportazione documenti in xml ..."
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.ImmaginePallino)
        Me.GroupBox20.Controls.Add(Me.Label6)
        Me.GroupBox20.Controls.Add(Me.GrigliaErrori)
        Me.GroupBox20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox20.Location = New System.Drawing.Point(389, 54)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(335, 107)
        Me.GroupBox20.TabIndex = 560
        Me.GroupBox20.TabStop = False
        '
        'ImmaginePallino
        '
        Me.ImmaginePallino.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImmaginePallino.Image = CType(resources.GetObject("ImmaginePallino.Image"), System.Drawing.Image)
        Me.ImmaginePallino.Location = New System.Drawing.Point(315, 10)
    End Sub
End Class
