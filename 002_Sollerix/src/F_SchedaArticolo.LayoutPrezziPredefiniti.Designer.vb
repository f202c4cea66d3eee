Partial Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SchedaArticolo))
        PrezzoVendita2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Label3.AutoSize = True
        Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(5, 56)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(60, 15)
        Label3.TabIndex = 3
        Label3.Text = "Vendita 1:"
        PrezzoVendita1.BackColor = System.Drawing.Color.White
        PrezzoVendita1.Location = New System.Drawing.Point(67, 53)
        PrezzoVendita1.Name = "PrezzoVendita1"
        PrezzoVendita1.Size = New System.Drawing.Size(90, 21)
        PrezzoVendita1.TabIndex = 3
        PrezzoVendita1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(8, 33)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(57, 15)
        Label4.TabIndex = 1
        Label4.Text = "Acquisto:"
        PrezzoAcquisto.BackColor = System.Drawing.Color.White
        PrezzoAcquisto.Location = New System.Drawing.Point(67, 30)
        PrezzoAcquisto.Name = "PrezzoAcquisto"
        PrezzoAcquisto.Size = New System.Drawing.Size(90, 21)
        PrezzoAcquisto.TabIndex = 0
        PrezzoAcquisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Panel1.BackColor = System.Drawing.SystemColors.Control
        Panel1.Controls.Add(Me.ImmagineImponibileAcquisto)
        Panel1.Controls.Add(Me.ImmagineIvatoAcquisto)
        Panel1.Controls.Add(Me.PredefinitoAcquisto)
        Panel1.Controls.Add(Me.PredefinitoAcquistoIvato)
        Panel1.Location = New System.Drawing.Point(158, 30)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(170, 21)
        Panel1.TabIndex = 70
        ImmagineImponibileAcquisto.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineImponibileAcquisto.ErrorImage = CType(resources.GetObject("ImmagineImponibileAcquisto.ErrorImage"), System.Drawing.Image)
        ImmagineImponibileAcquisto.Image = CType(resources.GetObject("ImmagineImponibileAcquisto.Image"), System.Drawing.Image)
        ImmagineImponibileAcquisto.InitialImage = CType(resources.GetObject("ImmagineImponibileAcquisto.InitialImage"), System.Drawing.Image)
        ImmagineImponibileAcquisto.Location = New System.Drawing.Point(18, 2)
        ImmagineImponibileAcquisto.Name = "ImmagineImponibileAcquisto"
        ImmagineImponibileAcquisto.Size = New System.Drawing.Size(16, 16)
        ImmagineImponibileAcquisto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineImponibileAcquisto.TabIndex = 60
        ImmagineImponibileAcquisto.TabStop = False
        ImmagineIvatoAcquisto.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineIvatoAcquisto.ErrorImage = CType(resources.GetObject("ImmagineIvatoAcquisto.ErrorImage"), System.Drawing.Image)
        ImmagineIvatoAcquisto.Image = CType(resources.GetObject("ImmagineIvatoAcquisto.Image"), System.Drawing.Image)
        ImmagineIvatoAcquisto.InitialImage = CType(resources.GetObject("ImmagineIvatoAcquisto.InitialImage"), System.Drawing.Image)
        ImmagineIvatoAcquisto.Location = New System.Drawing.Point(151, 2)
        ImmagineIvatoAcquisto.Name = "ImmagineIvatoAcquisto"
        ImmagineIvatoAcquisto.Size = New System.Drawing.Size(16, 16)
        ImmagineIvatoAcquisto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineIvatoAcquisto.TabIndex = 61
        ImmagineIvatoAcquisto.TabStop = False
        PredefinitoAcquisto.AutoSize = True
        PredefinitoAcquisto.BackColor = System.Drawing.Color.Transparent
        PredefinitoAcquisto.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoAcquisto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoAcquisto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoAcquisto.Location = New System.Drawing.Point(2, 1)
        PredefinitoAcquisto.Name = "PredefinitoAcquisto"
        PredefinitoAcquisto.Size = New System.Drawing.Size(28, 19)
        PredefinitoAcquisto.TabIndex = 58
        PredefinitoAcquisto.Text = " "
        PredefinitoAcquisto.UseVisualStyleBackColor = False
        PredefinitoAcquistoIvato.AutoSize = True
        PredefinitoAcquistoIvato.BackColor = System.Drawing.Color.Transparent
        PredefinitoAcquistoIvato.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoAcquistoIvato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoAcquistoIvato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoAcquistoIvato.Location = New System.Drawing.Point(134, 1)
        PredefinitoAcquistoIvato.Name = "PredefinitoAcquistoIvato"
        PredefinitoAcquistoIvato.Size = New System.Drawing.Size(28, 19)
        PredefinitoAcquistoIvato.TabIndex = 59
        PredefinitoAcquistoIvato.Text = " "
        PredefinitoAcquistoIvato.UseVisualStyleBackColor = False
        Panel3.BackColor = System.Drawing.SystemColors.Control
        Panel3.Controls.Add(Me.ImmagineImponibileVendita1)
        Panel3.Controls.Add(Me.ImmagineIvatoVendita1)
        Panel3.Controls.Add(Me.PredefinitoVendita1)
        Panel3.Controls.Add(Me.PredefinitoVendita1Ivato)
        Panel3.Location = New System.Drawing.Point(158, 53)
        Panel3.Name = "Panel3"
        Panel3.Size = New System.Drawing.Size(170, 21)
        Panel3.TabIndex = 71
        ImmagineImponibileVendita1.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineImponibileVendita1.ErrorImage = CType(resources.GetObject("ImmagineImponibileVendita1.ErrorImage"), System.Drawing.Image)
        ImmagineImponibileVendita1.Image = CType(resources.GetObject("ImmagineImponibileVendita1.Image"), System.Drawing.Image)
        ImmagineImponibileVendita1.InitialImage = CType(resources.GetObject("ImmagineImponibileVendita1.InitialImage"), System.Drawing.Image)
        ImmagineImponibileVendita1.Location = New System.Drawing.Point(18, 2)
        ImmagineImponibileVendita1.Name = "ImmagineImponibileVendita1"
        ImmagineImponibileVendita1.Size = New System.Drawing.Size(16, 16)
        ImmagineImponibileVendita1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineImponibileVendita1.TabIndex = 60
        ImmagineImponibileVendita1.TabStop = False
        ImmagineIvatoVendita1.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineIvatoVendita1.ErrorImage = CType(resources.GetObject("ImmagineIvatoVendita1.ErrorImage"), System.Drawing.Image)
        ImmagineIvatoVendita1.Image = CType(resources.GetObject("ImmagineIvatoVendita1.Image"), System.Drawing.Image)
        ImmagineIvatoVendita1.InitialImage = CType(resources.GetObject("ImmagineIvatoVendita1.InitialImage"), System.Drawing.Image)
        ImmagineIvatoVendita1.Location = New System.Drawing.Point(151, 2)
        ImmagineIvatoVendita1.Name = "ImmagineIvatoVendita1"
        ImmagineIvatoVendita1.Size = New System.Drawing.Size(16, 16)
        ImmagineIvatoVendita1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineIvatoVendita1.TabIndex = 61
        ImmagineIvatoVendita1.TabStop = False
        PredefinitoVendita1.AutoSize = True
        PredefinitoVendita1.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita1.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita1.Location = New System.Drawing.Point(2, 1)
        PredefinitoVendita1.Name = "PredefinitoVendita1"
        PredefinitoVendita1.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita1.TabIndex = 58
        PredefinitoVendita1.Text = " "
        PredefinitoVendita1.UseVisualStyleBackColor = False
        PredefinitoVendita1Ivato.AutoSize = True
        PredefinitoVendita1Ivato.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita1Ivato.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita1Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita1Ivato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita1Ivato.Location = New System.Drawing.Point(134, 1)
        PredefinitoVendita1Ivato.Name = "PredefinitoVendita1Ivato"
        PredefinitoVendita1Ivato.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita1Ivato.TabIndex = 59
        PredefinitoVendita1Ivato.Text = " "
        PredefinitoVendita1Ivato.UseVisualStyleBackColor = False
        Panel4.BackColor = System.Drawing.SystemColors.Control
        Panel4.Controls.Add(Me.ImmagineImponibileVendita2)
        Panel4.Controls.Add(Me.ImmagineIvatoVendita2)
        Panel4.Controls.Add(Me.PredefinitoVendita2)
        Panel4.Controls.Add(Me.PredefinitoVendita2Ivato)
        Panel4.Location = New System.Drawing.Point(158, 76)
        Panel4.Name = "Panel4"
        Panel4.Size = New System.Drawing.Size(170, 21)
        Panel4.TabIndex = 72
        ImmagineImponibileVendita2.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineImponibileVendita2.ErrorImage = CType(resources.GetObject("ImmagineImponibileVendita2.ErrorImage"), System.Drawing.Image)
        ImmagineImponibileVendita2.Image = CType(resources.GetObject("ImmagineImponibileVendita2.Image"), System.Drawing.Image)
        ImmagineImponibileVendita2.InitialImage = CType(resources.GetObject("ImmagineImponibileVendita2.InitialImage"), System.Drawing.Image)
        ImmagineImponibileVendita2.Location = New System.Drawing.Point(18, 2)
        ImmagineImponibileVendita2.Name = "ImmagineImponibileVendita2"
        ImmagineImponibileVendita2.Size = New System.Drawing.Size(16, 16)
        ImmagineImponibileVendita2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineImponibileVendita2.TabIndex = 60
        ImmagineImponibileVendita2.TabStop = False
        ImmagineIvatoVendita2.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineIvatoVendita2.ErrorImage = CType(resources.GetObject("ImmagineIvatoVendita2.ErrorImage"), System.Drawing.Image)
        ImmagineIvatoVendita2.Image = CType(resources.GetObject("ImmagineIvatoVendita2.Image"), System.Drawing.Image)
        ImmagineIvatoVendita2.InitialImage = CType(resources.GetObject("ImmagineIvatoVendita2.InitialImage"), System.Drawing.Image)
        ImmagineIvatoVendita2.Location = New System.Drawing.Point(151, 2)
        ImmagineIvatoVendita2.Name = "ImmagineIvatoVendita2"
        ImmagineIvatoVendita2.Size = New System.Drawing.Size(16, 16)
        ImmagineIvatoVendita2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineIvatoVendita2.TabIndex = 61
        ImmagineIvatoVendita2.TabStop = False
        PredefinitoVendita2.AutoSize = True
        PredefinitoVendita2.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita2.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita2.Location = New System.Drawing.Point(2, 1)
        PredefinitoVendita2.Name = "PredefinitoVendita2"
        PredefinitoVendita2.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita2.TabIndex = 58
        PredefinitoVendita2.Text = " "
        PredefinitoVendita2.UseVisualStyleBackColor = False
        PredefinitoVendita2Ivato.AutoSize = True
        PredefinitoVendita2Ivato.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita2Ivato.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita2Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita2Ivato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita2Ivato.Location = New System.Drawing.Point(134, 1)
        PredefinitoVendita2Ivato.Name = "PredefinitoVendita2Ivato"
        PredefinitoVendita2Ivato.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita2Ivato.TabIndex = 59
        PredefinitoVendita2Ivato.Text = " "
        PredefinitoVendita2Ivato.UseVisualStyleBackColor = False
        Panel5.BackColor = System.Drawing.SystemColors.Control
        Panel5.Controls.Add(Me.ImmagineImponibileVendita3)
        Panel5.Controls.Add(Me.ImmagineIvatoVendita3)
        Panel5.Controls.Add(Me.PredefinitoVendita3)
        Panel5.Controls.Add(Me.PredefinitoVendita3Ivato)
        Panel5.Location = New System.Drawing.Point(158, 99)
        Panel5.Name = "Panel5"
        Panel5.Size = New System.Drawing.Size(170, 21)
        Panel5.TabIndex = 73
        ImmagineImponibileVendita3.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineImponibileVendita3.ErrorImage = CType(resources.GetObject("ImmagineImponibileVendita3.ErrorImage"), System.Drawing.Image)
        ImmagineImponibileVendita3.Image = CType(resources.GetObject("ImmagineImponibileVendita3.Image"), System.Drawing.Image)
        ImmagineImponibileVendita3.InitialImage = CType(resources.GetObject("ImmagineImponibileVendita3.InitialImage"), System.Drawing.Image)
        ImmagineImponibileVendita3.Location = New System.Drawing.Point(18, 2)
        ImmagineImponibileVendita3.Name = "ImmagineImponibileVendita3"
        ImmagineImponibileVendita3.Size = New System.Drawing.Size(16, 16)
        ImmagineImponibileVendita3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineImponibileVendita3.TabIndex = 60
        ImmagineImponibileVendita3.TabStop = False
        ImmagineIvatoVendita3.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineIvatoVendita3.ErrorImage = CType(resources.GetObject("ImmagineIvatoVendita3.ErrorImage"), System.Drawing.Image)
        ImmagineIvatoVendita3.Image = CType(resources.GetObject("ImmagineIvatoVendita3.Image"), System.Drawing.Image)
        ImmagineIvatoVendita3.InitialImage = CType(resources.GetObject("ImmagineIvatoVendita3.InitialImage"), System.Drawing.Image)
        ImmagineIvatoVendita3.Location = New System.Drawing.Point(151, 2)
        ImmagineIvatoVendita3.Name = "ImmagineIvatoVendita3"
        ImmagineIvatoVendita3.Size = New System.Drawing.Size(16, 16)
        ImmagineIvatoVendita3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineIvatoVendita3.TabIndex = 61
        ImmagineIvatoVendita3.TabStop = False
        PredefinitoVendita3.AutoSize = True
        PredefinitoVendita3.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita3.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita3.Location = New System.Drawing.Point(2, 1)
        PredefinitoVendita3.Name = "PredefinitoVendita3"
        PredefinitoVendita3.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita3.TabIndex = 58
        PredefinitoVendita3.Text = " "
        PredefinitoVendita3.UseVisualStyleBackColor = False
        PredefinitoVendita3Ivato.AutoSize = True
        PredefinitoVendita3Ivato.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita3Ivato.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita3Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita3Ivato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita3Ivato.Location = New System.Drawing.Point(134, 1)
        PredefinitoVendita3Ivato.Name = "PredefinitoVendita3Ivato"
        PredefinitoVendita3Ivato.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita3Ivato.TabIndex = 59
        PredefinitoVendita3Ivato.Text = " "
        PredefinitoVendita3Ivato.UseVisualStyleBackColor = False
        Panel6.BackColor = System.Drawing.SystemColors.Control
        Panel6.Controls.Add(Me.ImmagineImponibileVendita4)
        Panel6.Controls.Add(Me.ImmagineIvatoVendita4)
        Panel6.Controls.Add(Me.PredefinitoVendita4)
        Panel6.Controls.Add(Me.PredefinitoVendita4Ivato)
        Panel6.Location = New System.Drawing.Point(158, 122)
        Panel6.Name = "Panel6"
        Panel6.Size = New System.Drawing.Size(170, 21)
        Panel6.TabIndex = 74
        ImmagineImponibileVendita4.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineImponibileVendita4.ErrorImage = CType(resources.GetObject("ImmagineImponibileVendita4.ErrorImage"), System.Drawing.Image)
        ImmagineImponibileVendita4.Image = CType(resources.GetObject("ImmagineImponibileVendita4.Image"), System.Drawing.Image)
        ImmagineImponibileVendita4.InitialImage = CType(resources.GetObject("ImmagineImponibileVendita4.InitialImage"), System.Drawing.Image)
        ImmagineImponibileVendita4.Location = New System.Drawing.Point(18, 2)
        ImmagineImponibileVendita4.Name = "ImmagineImponibileVendita4"
        ImmagineImponibileVendita4.Size = New System.Drawing.Size(16, 16)
        ImmagineImponibileVendita4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineImponibileVendita4.TabIndex = 60
        ImmagineImponibileVendita4.TabStop = False
        ImmagineIvatoVendita4.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineIvatoVendita4.ErrorImage = CType(resources.GetObject("ImmagineIvatoVendita4.ErrorImage"), System.Drawing.Image)
        ImmagineIvatoVendita4.Image = CType(resources.GetObject("ImmagineIvatoVendita4.Image"), System.Drawing.Image)
        ImmagineIvatoVendita4.InitialImage = CType(resources.GetObject("ImmagineIvatoVendita4.InitialImage"), System.Drawing.Image)
        ImmagineIvatoVendita4.Location = New System.Drawing.Point(151, 2)
        ImmagineIvatoVendita4.Name = "ImmagineIvatoVendita4"
        ImmagineIvatoVendita4.Size = New System.Drawing.Size(16, 16)
        ImmagineIvatoVendita4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineIvatoVendita4.TabIndex = 61
        ImmagineIvatoVendita4.TabStop = False
        PredefinitoVendita4.AutoSize = True
        PredefinitoVendita4.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita4.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita4.Location = New System.Drawing.Point(2, 1)
        PredefinitoVendita4.Name = "PredefinitoVendita4"
        PredefinitoVendita4.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita4.TabIndex = 58
        PredefinitoVendita4.Text = " "
        PredefinitoVendita4.UseVisualStyleBackColor = False
        PredefinitoVendita4Ivato.AutoSize = True
        PredefinitoVendita4Ivato.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita4Ivato.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita4Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita4Ivato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita4Ivato.Location = New System.Drawing.Point(134, 1)
        PredefinitoVendita4Ivato.Name = "PredefinitoVendita4Ivato"
        PredefinitoVendita4Ivato.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita4Ivato.TabIndex = 59
        PredefinitoVendita4Ivato.Text = " "
        PredefinitoVendita4Ivato.UseVisualStyleBackColor = False
        Panel7.BackColor = System.Drawing.SystemColors.Control
        Panel7.Controls.Add(Me.ImmagineImponibileVendita5)
        Panel7.Controls.Add(Me.ImmagineIvatoVendita5)
        Panel7.Controls.Add(Me.PredefinitoVendita5)
        Panel7.Controls.Add(Me.PredefinitoVendita5Ivato)
        Panel7.Location = New System.Drawing.Point(158, 145)
        Panel7.Name = "Panel7"
        Panel7.Size = New System.Drawing.Size(170, 21)
        Panel7.TabIndex = 75
        ImmagineImponibileVendita5.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineImponibileVendita5.ErrorImage = CType(resources.GetObject("ImmagineImponibileVendita5.ErrorImage"), System.Drawing.Image)
        ImmagineImponibileVendita5.Image = CType(resources.GetObject("ImmagineImponibileVendita5.Image"), System.Drawing.Image)
        ImmagineImponibileVendita5.InitialImage = CType(resources.GetObject("ImmagineImponibileVendita5.InitialImage"), System.Drawing.Image)
        ImmagineImponibileVendita5.Location = New System.Drawing.Point(18, 2)
        ImmagineImponibileVendita5.Name = "ImmagineImponibileVendita5"
        ImmagineImponibileVendita5.Size = New System.Drawing.Size(16, 16)
        ImmagineImponibileVendita5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineImponibileVendita5.TabIndex = 60
        ImmagineImponibileVendita5.TabStop = False
        ImmagineIvatoVendita5.Cursor = System.Windows.Forms.Cursors.Hand
        ImmagineIvatoVendita5.ErrorImage = CType(resources.GetObject("ImmagineIvatoVendita5.ErrorImage"), System.Drawing.Image)
        ImmagineIvatoVendita5.Image = CType(resources.GetObject("ImmagineIvatoVendita5.Image"), System.Drawing.Image)
        ImmagineIvatoVendita5.InitialImage = CType(resources.GetObject("ImmagineIvatoVendita5.InitialImage"), System.Drawing.Image)
        ImmagineIvatoVendita5.Location = New System.Drawing.Point(151, 2)
        ImmagineIvatoVendita5.Name = "ImmagineIvatoVendita5"
        ImmagineIvatoVendita5.Size = New System.Drawing.Size(16, 16)
        ImmagineIvatoVendita5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineIvatoVendita5.TabIndex = 61
        ImmagineIvatoVendita5.TabStop = False
        PredefinitoVendita5.AutoSize = True
        PredefinitoVendita5.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita5.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita5.Location = New System.Drawing.Point(2, 1)
        PredefinitoVendita5.Name = "PredefinitoVendita5"
        PredefinitoVendita5.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita5.TabIndex = 58
        PredefinitoVendita5.Text = " "
        PredefinitoVendita5.UseVisualStyleBackColor = False
        PredefinitoVendita5Ivato.AutoSize = True
        PredefinitoVendita5Ivato.BackColor = System.Drawing.Color.Transparent
        PredefinitoVendita5Ivato.Cursor = System.Windows.Forms.Cursors.Hand
        PredefinitoVendita5Ivato.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PredefinitoVendita5Ivato.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        PredefinitoVendita5Ivato.Location = New System.Drawing.Point(134, 1)
        PredefinitoVendita5Ivato.Name = "PredefinitoVendita5Ivato"
        PredefinitoVendita5Ivato.Size = New System.Drawing.Size(28, 19)
        PredefinitoVendita5Ivato.TabIndex = 59
        PredefinitoVendita5Ivato.Text = " "
        PredefinitoVendita5Ivato.UseVisualStyleBackColor = False
        Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Label57.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label57.ForeColor = System.Drawing.Color.Gray
        Label57.Location = New System.Drawing.Point(3, 10)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(554, 17)
        Label57.TabIndex = 268
        Label57.Text = "Listini ..."
        Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Sconto2Vendita5.BackColor = System.Drawing.Color.White
        Sconto2Vendita5.Location = New System.Drawing.Point(52, 141)
        Sconto2Vendita5.Name = "Sconto2Vendita5"
        Sconto2Vendita5.Size = New System.Drawing.Size(36, 20)
        Sconto2Vendita5.TabIndex = 17
        Sconto2Vendita5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto2Vendita4.BackColor = System.Drawing.Color.White
        Sconto2Vendita4.Location = New System.Drawing.Point(52, 118)
        Sconto2Vendita4.Name = "Sconto2Vendita4"
        Sconto2Vendita4.Size = New System.Drawing.Size(36, 20)
        Sconto2Vendita4.TabIndex = 14
        Sconto2Vendita4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto2Vendita3.BackColor = System.Drawing.Color.White
        Sconto2Vendita3.Location = New System.Drawing.Point(52, 95)
        Sconto2Vendita3.Name = "Sconto2Vendita3"
        Sconto2Vendita3.Size = New System.Drawing.Size(36, 20)
        Sconto2Vendita3.TabIndex = 11
        Sconto2Vendita3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto2Vendita2.BackColor = System.Drawing.Color.White
        Sconto2Vendita2.Location = New System.Drawing.Point(52, 72)
        Sconto2Vendita2.Name = "Sconto2Vendita2"
        Sconto2Vendita2.Size = New System.Drawing.Size(36, 20)
        Sconto2Vendita2.TabIndex = 8
        Sconto2Vendita2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto2Vendita1.BackColor = System.Drawing.Color.White
        Sconto2Vendita1.Location = New System.Drawing.Point(52, 49)
        Sconto2Vendita1.Name = "Sconto2Vendita1"
        Sconto2Vendita1.Size = New System.Drawing.Size(36, 20)
        Sconto2Vendita1.TabIndex = 5
        Sconto2Vendita1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto2Acquisto.BackColor = System.Drawing.Color.White
        Sconto2Acquisto.Location = New System.Drawing.Point(52, 26)
        Sconto2Acquisto.Name = "Sconto2Acquisto"
        Sconto2Acquisto.Size = New System.Drawing.Size(36, 20)
        Sconto2Acquisto.TabIndex = 2
        Sconto2Acquisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto1Vendita5.BackColor = System.Drawing.Color.White
        Sconto1Vendita5.Location = New System.Drawing.Point(14, 141)
        Sconto1Vendita5.Name = "Sconto1Vendita5"
        Sconto1Vendita5.Size = New System.Drawing.Size(36, 20)
        Sconto1Vendita5.TabIndex = 16
        Sconto1Vendita5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto1Vendita4.BackColor = System.Drawing.Color.White
        Sconto1Vendita4.Location = New System.Drawing.Point(14, 118)
        Sconto1Vendita4.Name = "Sconto1Vendita4"
        Sconto1Vendita4.Size = New System.Drawing.Size(36, 20)
        Sconto1Vendita4.TabIndex = 13
        Sconto1Vendita4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto1Vendita3.BackColor = System.Drawing.Color.White
        Sconto1Vendita3.Location = New System.Drawing.Point(14, 95)
        Sconto1Vendita3.Name = "Sconto1Vendita3"
        Sconto1Vendita3.Size = New System.Drawing.Size(36, 20)
        Sconto1Vendita3.TabIndex = 10
        Sconto1Vendita3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto1Vendita2.BackColor = System.Drawing.Color.White
        Sconto1Vendita2.Location = New System.Drawing.Point(14, 72)
        Sconto1Vendita2.Name = "Sconto1Vendita2"
        Sconto1Vendita2.Size = New System.Drawing.Size(36, 20)
        Sconto1Vendita2.TabIndex = 7
        Sconto1Vendita2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto1Vendita1.BackColor = System.Drawing.Color.White
        Sconto1Vendita1.Location = New System.Drawing.Point(14, 49)
        Sconto1Vendita1.Name = "Sconto1Vendita1"
        Sconto1Vendita1.Size = New System.Drawing.Size(36, 20)
        Sconto1Vendita1.TabIndex = 4
        Sconto1Vendita1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Sconto1Acquisto.BackColor = System.Drawing.Color.White
        Sconto1Acquisto.Location = New System.Drawing.Point(14, 26)
        Sconto1Acquisto.Name = "Sconto1Acquisto"
        Sconto1Acquisto.Size = New System.Drawing.Size(36, 20)
        Sconto1Acquisto.TabIndex = 1
        Sconto1Acquisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        GroupBox3.Controls.Add(Me.Label9)
        GroupBox3.Controls.Add(Me.UM)
        GroupBox3.Controls.Add(Me.CodiceIva)
        GroupBox3.Controls.Add(Me.ValoreIva)
        GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox3.Location = New System.Drawing.Point(4, 212)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(183, 57)
        GroupBox3.TabIndex = 1
        GroupBox3.TabStop = False
        Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.ForeColor = System.Drawing.Color.Gray
        Label9.Location = New System.Drawing.Point(3, 10)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(177, 17)
        Label9.TabIndex = 267
        Label9.Text = "U.M.               / Cod. Iva             %"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label18.AutoSize = True
        Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ForeColor = System.Drawing.Color.Gray
        Label18.Location = New System.Drawing.Point(343, 103)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(124, 42)
        Label18.TabIndex = 22
        Label18.Text = "Dimensioni consigliate:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Proporzioni: 4:3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tipo: *.jpg / *.bmp / *.p" & _
            "ng"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        PercorsoImmagine.Location = New System.Drawing.Point(11, 121)
        PercorsoImmagine.Name = "PercorsoImmagine"
        PercorsoImmagine.Size = New System.Drawing.Size(136, 21)
        PercorsoImmagine.TabIndex = 20
        PercorsoImmagine.Visible = False
        ImmagineArticolo.BackColor = System.Drawing.Color.LightGray
        ImmagineArticolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ImmagineArticolo.Image = CType(resources.GetObject("ImmagineArticolo.Image"), System.Drawing.Image)
        ImmagineArticolo.Location = New System.Drawing.Point(4, 29)
        ImmagineArticolo.Name = "ImmagineArticolo"
        ImmagineArticolo.Size = New System.Drawing.Size(160, 119)
        ImmagineArticolo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ImmagineArticolo.TabIndex = 17
        ImmagineArticolo.TabStop = False
        CancellaImmagineArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        CancellaImmagineArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CancellaImmagineArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        CancellaImmagineArticolo.Image = CType(resources.GetObject("CancellaImmagineArticolo.Image"), System.Drawing.Image)
        CancellaImmagineArticolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        CancellaImmagineArticolo.Location = New System.Drawing.Point(167, 103)
        CancellaImmagineArticolo.Name = "CancellaImmagineArticolo"
        CancellaImmagineArticolo.Size = New System.Drawing.Size(170, 46)
        CancellaImmagineArticolo.TabIndex = 16
        CancellaImmagineArticolo.TabStop = False
        CancellaImmagineArticolo.Text = "Cancella"
        CancellaImmagineArticolo.UseVisualStyleBackColor = True
        SelezionaImmagineArticolo.Cursor = System.Windows.Forms.Cursors.Hand
        SelezionaImmagineArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SelezionaImmagineArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        SelezionaImmagineArticolo.Image = CType(resources.GetObject("SelezionaImmagineArticolo.Image"), System.Drawing.Image)
        SelezionaImmagineArticolo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        SelezionaImmagineArticolo.Location = New System.Drawing.Point(167, 28)
        SelezionaImmagineArticolo.Name = "SelezionaImmagineArticolo"
        SelezionaImmagineArticolo.Size = New System.Drawing.Size(317, 76)
        SelezionaImmagineArticolo.TabIndex = 15
        SelezionaImmagineArticolo.TabStop = False
        SelezionaImmagineArticolo.Text = "Seleziona Immagine"
        SelezionaImmagineArticolo.UseVisualStyleBackColor = True
        GroupBox5.Controls.Add(Me.Label40)
        GroupBox5.Controls.Add(Me.Note)
        GroupBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox5.Location = New System.Drawing.Point(293, 589)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New System.Drawing.Size(271, 103)
        GroupBox5.TabIndex = 6
        GroupBox5.TabStop = False
        Label40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Label40.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = System.Drawing.Color.Gray
        Label40.Location = New System.Drawing.Point(3, 10)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(264, 17)
        Label40.TabIndex = 5
        Label40.Text = "Note Articolo"
        Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Note.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Note.BackColor = System.Drawing.Color.WhiteSmoke
        Note.Location = New System.Drawing.Point(4, 29)
        Note.Multiline = True
        Note.Name = "Note"
        Note.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Note.Size = New System.Drawing.Size(262, 69)
        Note.TabIndex = 3
        ImmagineNoPredefinito.ErrorImage = CType(resources.GetObject("ImmagineNoPredefinito.ErrorImage"), System.Drawing.Image)
        ImmagineNoPredefinito.Image = CType(resources.GetObject("ImmagineNoPredefinito.Image"), System.Drawing.Image)
        ImmagineNoPredefinito.InitialImage = CType(resources.GetObject("ImmagineNoPredefinito.InitialImage"), System.Drawing.Image)
        ImmagineNoPredefinito.Location = New System.Drawing.Point(89, 748)
        ImmagineNoPredefinito.Name = "ImmagineNoPredefinito"
        ImmagineNoPredefinito.Size = New System.Drawing.Size(16, 16)
        ImmagineNoPredefinito.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmagineNoPredefinito.TabIndex = 63
        ImmagineNoPredefinito.TabStop = False
        ImmagineNoPredefinito.Visible = False
        ImmaginePredefinito.ErrorImage = CType(resources.GetObject("ImmaginePredefinito.ErrorImage"), System.Drawing.Image)
        ImmaginePredefinito.Image = CType(resources.GetObject("ImmaginePredefinito.Image"), System.Drawing.Image)
        ImmaginePredefinito.InitialImage = CType(resources.GetObject("ImmaginePredefinito.InitialImage"), System.Drawing.Image)
        ImmaginePredefinito.Location = New System.Drawing.Point(63, 747)
        ImmaginePredefinito.Name = "ImmaginePredefinito"
        ImmaginePredefinito.Size = New System.Drawing.Size(16, 16)
        ImmaginePredefinito.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        ImmaginePredefinito.TabIndex = 62
        ImmaginePredefinito.TabStop = False
        ImmaginePredefinito.Visible = False
        OpenFileDialog1.FileName = "OpenFileDialog1"
        ArticoloComposto.Cursor = System.Windows.Forms.Cursors.Hand
        ArticoloComposto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ArticoloComposto.ForeColor = System.Drawing.Color.Gray
        ArticoloComposto.Location = New System.Drawing.Point(148, 11)
        ArticoloComposto.Name = "ArticoloComposto"
        ArticoloComposto.Size = New System.Drawing.Size(169, 24)
        ArticoloComposto.TabIndex = 0
        ArticoloComposto.Text = "Articolo composto"
        ArticoloComposto.UseVisualStyleBackColor = True
        Label28.AutoSize = True
        Label28.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.ForeColor = System.Drawing.Color.Gray
        Label28.Location = New System.Drawing.Point(111, 14)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(13, 19)
        Label28.TabIndex = 19
        Label28.Text = "/"
        Articolo.Checked = True
        Articolo.Cursor = System.Windows.Forms.Cursors.Hand
        Articolo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Articolo.ForeColor = System.Drawing.Color.Gray
        Articolo.Location = New System.Drawing.Point(7, 11)
        Articolo.Name = "Articolo"
        Articolo.Size = New System.Drawing.Size(88, 24)
        Articolo.TabIndex = 18
        Articolo.TabStop = True
        Articolo.Text = "Articolo"
        Articolo.UseVisualStyleBackColor = True
        GroupBoxTipologiaArticolo.Controls.Add(Me.PanelTipologiaArticolo)
        GroupBoxTipologiaArticolo.Controls.Add(Me.PanelKitProduzione)
        GroupBoxTipologiaArticolo.Controls.Add(Me.Label28)
        GroupBoxTipologiaArticolo.Controls.Add(Me.Articolo)
        GroupBoxTipologiaArticolo.Controls.Add(Me.ArticoloComposto)
        GroupBoxTipologiaArticolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxTipologiaArticolo.Location = New System.Drawing.Point(4, 54)
        GroupBoxTipologiaArticolo.Name = "GroupBoxTipologiaArticolo"
        GroupBoxTipologiaArticolo.Size = New System.Drawing.Size(560, 39)
        GroupBoxTipologiaArticolo.TabIndex = 166
        GroupBoxTipologiaArticolo.TabStop = False
        PanelTipologiaArticolo.Controls.Add(Me.LabelKITProduzione)
        PanelTipologiaArticolo.Controls.Add(Me.Label33)
        PanelTipologiaArticolo.Controls.Add(Me.LabelTipologiaArticolo)
        PanelTipologiaArticolo.Location = New System.Drawing.Point(3, 10)
        PanelTipologiaArticolo.Name = "PanelTipologiaArticolo"
        PanelTipologiaArticolo.Size = New System.Drawing.Size(554, 26)
        PanelTipologiaArticolo.TabIndex = 8
        PanelTipologiaArticolo.Visible = False
        LabelKITProduzione.AutoSize = True
        LabelKITProduzione.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelKITProduzione.ForeColor = System.Drawing.Color.Maroon
        LabelKITProduzione.Location = New System.Drawing.Point(263, 4)
        LabelKITProduzione.Name = "LabelKITProduzione"
        LabelKITProduzione.Size = New System.Drawing.Size(95, 18)
        LabelKITProduzione.TabIndex = 2
        LabelKITProduzione.Text = "(produzione)"
        Label33.AutoSize = True
        Label33.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.ForeColor = System.Drawing.Color.Gray
        Label33.Location = New System.Drawing.Point(4, 5)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(86, 19)
        Label33.TabIndex = 1
        Label33.Text = "Tipologia:"
        LabelTipologiaArticolo.AutoSize = True
        LabelTipologiaArticolo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelTipologiaArticolo.ForeColor = System.Drawing.Color.Maroon
        LabelTipologiaArticolo.Location = New System.Drawing.Point(92, 5)
        LabelTipologiaArticolo.Name = "LabelTipologiaArticolo"
        LabelTipologiaArticolo.Size = New System.Drawing.Size(152, 19)
        LabelTipologiaArticolo.TabIndex = 0
        LabelTipologiaArticolo.Text = "Articolo Composto"
        PanelKitProduzione.BackColor = System.Drawing.SystemColors.Control
        PanelKitProduzione.Controls.Add(Me.ArticoloCompostoProduzione)
        PanelKitProduzione.Controls.Add(Me.Label35)
        PanelKitProduzione.Controls.Add(Me.Label34)
        PanelKitProduzione.Controls.Add(Me.Label32)
        PanelKitProduzione.Controls.Add(Me.ArticoloCompostoKit)
        PanelKitProduzione.Enabled = False
        PanelKitProduzione.Location = New System.Drawing.Point(355, 13)
        PanelKitProduzione.Name = "PanelKitProduzione"
        PanelKitProduzione.Size = New System.Drawing.Size(197, 20)
        PanelKitProduzione.TabIndex = 20
        ArticoloCompostoProduzione.AutoSize = True
        ArticoloCompostoProduzione.Checked = True
        ArticoloCompostoProduzione.Cursor = System.Windows.Forms.Cursors.Hand
        ArticoloCompostoProduzione.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ArticoloCompostoProduzione.ForeColor = System.Drawing.Color.Maroon
        ArticoloCompostoProduzione.Location = New System.Drawing.Point(14, -1)
        ArticoloCompostoProduzione.Name = "ArticoloCompostoProduzione"
        ArticoloCompostoProduzione.Size = New System.Drawing.Size(100, 21)
        ArticoloCompostoProduzione.TabIndex = 21
        ArticoloCompostoProduzione.TabStop = True
        ArticoloCompostoProduzione.Text = "Produzione"
        ArticoloCompostoProduzione.UseVisualStyleBackColor = True
        Label35.AutoSize = True
        Label35.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label35.ForeColor = System.Drawing.Color.Gray
        Label35.Location = New System.Drawing.Point(2, 0)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(13, 18)
        Label35.TabIndex = 23
        Label35.Text = "("
        Label34.AutoSize = True
        Label34.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.ForeColor = System.Drawing.Color.Gray
        Label34.Location = New System.Drawing.Point(179, 0)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(13, 18)
        Label34.TabIndex = 22
        Label34.Text = ")"
        Label32.AutoSize = True
        Label32.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label32.ForeColor = System.Drawing.Color.Gray
        Label32.Location = New System.Drawing.Point(114, 1)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(12, 18)
        Label32.TabIndex = 20
        Label32.Text = "/"
        ArticoloCompostoKit.AutoSize = True
        ArticoloCompostoKit.BackColor = System.Drawing.SystemColors.Control
        ArticoloCompostoKit.Cursor = System.Windows.Forms.Cursors.Hand
        ArticoloCompostoKit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ArticoloCompostoKit.ForeColor = System.Drawing.Color.Maroon
        ArticoloCompostoKit.Location = New System.Drawing.Point(130, -1)
        ArticoloCompostoKit.Name = "ArticoloCompostoKit"
        ArticoloCompostoKit.Size = New System.Drawing.Size(48, 21)
        ArticoloCompostoKit.TabIndex = 19
        ArticoloCompostoKit.Text = "KIT"
        ArticoloCompostoKit.UseVisualStyleBackColor = False
        GroupBoxFornitori.Controls.Add(Me.ScontoFornitoreTEXT)
        GroupBoxFornitori.Controls.Add(Me.Label26)
        GroupBoxFornitori.Controls.Add(Me.Sconto2Fornitore)
        GroupBoxFornitori.Controls.Add(Me.Sconto1Fornitore)
        GroupBoxFornitori.Controls.Add(Me.VisualizzaUltimiAcquisti)
        GroupBoxFornitori.Controls.Add(Me.InformazioniPrezziFornitori)
        GroupBoxFornitori.Controls.Add(Me.AggiornaSoloPrezzoFornitore)
        GroupBoxFornitori.Controls.Add(Me.PrezzoFornitore)
        GroupBoxFornitori.Controls.Add(Me.CodiceArticoloFornitore)
        GroupBoxFornitori.Controls.Add(Me.IndiceFornitori)
        GroupBoxFornitori.Controls.Add(Me.IndiceFornitore)
        GroupBoxFornitori.Controls.Add(Me.CodiceFornitore)
        GroupBoxFornitori.Controls.Add(Me.Fornitore)
        GroupBoxFornitori.Controls.Add(Me.CancellaTuttiFornitori)
        GroupBoxFornitori.Controls.Add(Me.InserisciFornitore)
        GroupBoxFornitori.Controls.Add(Me.GrigliaFornitori)
        GroupBoxFornitori.Enabled = False
        GroupBoxFornitori.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBoxFornitori.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        GroupBoxFornitori.Location = New System.Drawing.Point(782, 339)
        GroupBoxFornitori.Name = "GroupBoxFornitori"
        GroupBoxFornitori.Size = New System.Drawing.Size(488, 203)
        GroupBoxFornitori.TabIndex = 168
        GroupBoxFornitori.TabStop = False
        ScontoFornitoreTEXT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ScontoFornitoreTEXT.Location = New System.Drawing.Point(382, 30)
        ScontoFornitoreTEXT.MaxLength = 255
        ScontoFornitoreTEXT.Multiline = True
        ScontoFornitoreTEXT.Name = "ScontoFornitoreTEXT"

    End Sub

End Class
