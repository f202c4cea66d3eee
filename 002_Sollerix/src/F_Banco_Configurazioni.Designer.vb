<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Banco_Configurazioni
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Banco_Configurazioni))
        Me.CodiceCliente = New System.Windows.Forms.ComboBox()
        Me.Cliente = New System.Windows.Forms.ComboBox()
        Me.GroupBoxCliente = New System.Windows.Forms.GroupBox()
        Me.ListinoAnagrafica = New System.Windows.Forms.ComboBox()
        Me.Sconto2Anagrafica = New System.Windows.Forms.ComboBox()
        Me.Sconto1Anagrafica = New System.Windows.Forms.ComboBox()
        Me.IndiceCliente = New System.Windows.Forms.ComboBox()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.GroupBoxListini = New System.Windows.Forms.GroupBox()
        Me.ListinoVendita5 = New System.Windows.Forms.RadioButton()
        Me.ListinoVendita4 = New System.Windows.Forms.RadioButton()
        Me.ListinoVendita3 = New System.Windows.Forms.RadioButton()
        Me.ListinoVendita2 = New System.Windows.Forms.RadioButton()
        Me.ListinoVendita1 = New System.Windows.Forms.RadioButton()
        Me.ListinoAcquisto = New System.Windows.Forms.RadioButton()
        Me.GroupBoxCliente.SuspendLayout()
        Me.GroupBoxListini.SuspendLayout()
        Me.SuspendLayout()
        '
        'CodiceCliente
        '
        Me.CodiceCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CodiceCliente.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceCliente.FormattingEnabled = True
        Me.CodiceCliente.Location = New System.Drawing.Point(227, 15)
        Me.CodiceCliente.Name = "CodiceCliente"
        Me.CodiceCliente.Size = New System.Drawing.Size(84, 27)
        Me.CodiceCliente.TabIndex = 5
        Me.CodiceCliente.Visible = False
        '
        'Cliente
        '
        Me.Cliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cliente.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cliente.FormattingEnabled = True
        Me.Cliente.IntegralHeight = False
        Me.Cliente.Location = New System.Drawing.Point(7, 15)
        Me.Cliente.Name = "Cliente"
        Me.Cliente.Size = New System.Drawing.Size(394, 27)
        Me.Cliente.TabIndex = 4
        Me.Cliente.TabStop = False
        '
        'GroupBoxCliente
        '
        Me.GroupBoxCliente.Controls.Add(Me.ListinoAnagrafica)
        Me.GroupBoxCliente.Controls.Add(Me.Sconto2Anagrafica)
        Me.GroupBoxCliente.Controls.Add(Me.Sconto1Anagrafica)
        Me.GroupBoxCliente.Controls.Add(Me.IndiceCliente)
        Me.GroupBoxCliente.Controls.Add(Me.CodiceCliente)
        Me.GroupBoxCliente.Controls.Add(Me.Cliente)
        Me.GroupBoxCliente.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxCliente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxCliente.Location = New System.Drawing.Point(6, 0)
        Me.GroupBoxCliente.Name = "GroupBoxCliente"
        Me.GroupBoxCliente.Size = New System.Drawing.Size(408, 50)
        Me.GroupBoxCliente.TabIndex = 6
        Me.GroupBoxCliente.TabStop = False
        '
        'ListinoAnagrafica
        '
        Me.ListinoAnagrafica.BackColor = System.Drawing.Color.White
        Me.ListinoAnagrafica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoAnagrafica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListinoAnagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoAnagrafica.FormattingEnabled = True
        Me.ListinoAnagrafica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ListinoAnagrafica.ItemHeight = 15
        Me.ListinoAnagrafica.Items.AddRange(New Object() {"", "Acquisto", "Vendita 1", "Vendita 2", "Vendita 3", "Vendita 4", "Vendita 5"})
        Me.ListinoAnagrafica.Location = New System.Drawing.Point(93, 15)
        Me.ListinoAnagrafica.MaxDropDownItems = 30
        Me.ListinoAnagrafica.MaxLength = 255
        Me.ListinoAnagrafica.Name = "ListinoAnagrafica"
        Me.ListinoAnagrafica.Size = New System.Drawing.Size(80, 23)
        Me.ListinoAnagrafica.TabIndex = 191
        Me.ListinoAnagrafica.TabStop = False
        Me.ListinoAnagrafica.Visible = False
        '
        'Sconto2Anagrafica
        '
        Me.Sconto2Anagrafica.BackColor = System.Drawing.Color.White
        Me.Sconto2Anagrafica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Sconto2Anagrafica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sconto2Anagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sconto2Anagrafica.FormattingEnabled = True
        Me.Sconto2Anagrafica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Sconto2Anagrafica.ItemHeight = 15
        Me.Sconto2Anagrafica.Items.AddRange(New Object() {"", "Acquisto", "Vendita 1", "Vendita 2", "Vendita 3", "Vendita 4", "Vendita 5"})
        Me.Sconto2Anagrafica.Location = New System.Drawing.Point(50, 15)
        Me.Sconto2Anagrafica.MaxDropDownItems = 30
        Me.Sconto2Anagrafica.MaxLength = 255
        Me.Sconto2Anagrafica.Name = "Sconto2Anagrafica"
        Me.Sconto2Anagrafica.Size = New System.Drawing.Size(36, 23)
        Me.Sconto2Anagrafica.TabIndex = 190
        Me.Sconto2Anagrafica.TabStop = False
        Me.Sconto2Anagrafica.Visible = False
        '
        'Sconto1Anagrafica
        '
        Me.Sconto1Anagrafica.BackColor = System.Drawing.Color.White
        Me.Sconto1Anagrafica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Sconto1Anagrafica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sconto1Anagrafica.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sconto1Anagrafica.FormattingEnabled = True
        Me.Sconto1Anagrafica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Sconto1Anagrafica.ItemHeight = 15
        Me.Sconto1Anagrafica.Items.AddRange(New Object() {"", "Acquisto", "Vendita 1", "Vendita 2", "Vendita 3", "Vendita 4", "Vendita 5"})
        Me.Sconto1Anagrafica.Location = New System.Drawing.Point(7, 15)
        Me.Sconto1Anagrafica.MaxDropDownItems = 30
        Me.Sconto1Anagrafica.MaxLength = 255
        Me.Sconto1Anagrafica.Name = "Sconto1Anagrafica"
        Me.Sconto1Anagrafica.Size = New System.Drawing.Size(37, 23)
        Me.Sconto1Anagrafica.TabIndex = 189
        Me.Sconto1Anagrafica.TabStop = False
        Me.Sconto1Anagrafica.Visible = False
        '
        'IndiceCliente
        '
        Me.IndiceCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IndiceCliente.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndiceCliente.FormattingEnabled = True
        Me.IndiceCliente.Location = New System.Drawing.Point(317, 15)
        Me.IndiceCliente.Name = "IndiceCliente"
        Me.IndiceCliente.Size = New System.Drawing.Size(84, 27)
        Me.IndiceCliente.TabIndex = 6
        Me.IndiceCliente.Visible = False
        '
        'Chiudi
        '
        Me.Chiudi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chiudi.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chiudi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chiudi.Image = CType(resources.GetObject("Chiudi.Image"), System.Drawing.Image)
        Me.Chiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Chiudi.Location = New System.Drawing.Point(6, 53)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(177, 48)
        Me.Chiudi.TabIndex = 196
        Me.Chiudi.TabStop = False
        Me.Chiudi.Text = "Annulla"
        Me.Chiudi.UseVisualStyleBackColor = True
        '
        'Conferma
        '
        Me.Conferma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Conferma.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Conferma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Conferma.Image = CType(resources.GetObject("Conferma.Image"), System.Drawing.Image)
        Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma.Location = New System.Drawing.Point(183, 53)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(231, 48)
        Me.Conferma.TabIndex = 197
        Me.Conferma.TabStop = False
        Me.Conferma.Text = "Conferma"
        Me.Conferma.UseVisualStyleBackColor = True
        '
        'GroupBoxListini
        '
        Me.GroupBoxListini.Controls.Add(Me.ListinoVendita5)
        Me.GroupBoxListini.Controls.Add(Me.ListinoVendita4)
        Me.GroupBoxListini.Controls.Add(Me.ListinoVendita3)
        Me.GroupBoxListini.Controls.Add(Me.ListinoVendita2)
        Me.GroupBoxListini.Controls.Add(Me.ListinoVendita1)
        Me.GroupBoxListini.Controls.Add(Me.ListinoAcquisto)
        Me.GroupBoxListini.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxListini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBoxListini.Location = New System.Drawing.Point(435, 0)
        Me.GroupBoxListini.Name = "GroupBoxListini"
        Me.GroupBoxListini.Size = New System.Drawing.Size(408, 50)
        Me.GroupBoxListini.TabIndex = 198
        Me.GroupBoxListini.TabStop = False
        '
        'ListinoVendita5
        '
        Me.ListinoVendita5.AutoSize = True
        Me.ListinoVendita5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoVendita5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoVendita5.ForeColor = System.Drawing.Color.Black
        Me.ListinoVendita5.Location = New System.Drawing.Point(304, 27)
        Me.ListinoVendita5.Name = "ListinoVendita5"
        Me.ListinoVendita5.Size = New System.Drawing.Size(85, 20)
        Me.ListinoVendita5.TabIndex = 11
        Me.ListinoVendita5.Text = "Vendita 5"
        Me.ListinoVendita5.UseVisualStyleBackColor = True
        '
        'ListinoVendita4
        '
        Me.ListinoVendita4.AutoSize = True
        Me.ListinoVendita4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoVendita4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoVendita4.ForeColor = System.Drawing.Color.Black
        Me.ListinoVendita4.Location = New System.Drawing.Point(304, 9)
        Me.ListinoVendita4.Name = "ListinoVendita4"
        Me.ListinoVendita4.Size = New System.Drawing.Size(85, 20)
        Me.ListinoVendita4.TabIndex = 10
        Me.ListinoVendita4.Text = "Vendita 4"
        Me.ListinoVendita4.UseVisualStyleBackColor = True
        '
        'ListinoVendita3
        '
        Me.ListinoVendita3.AutoSize = True
        Me.ListinoVendita3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoVendita3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoVendita3.ForeColor = System.Drawing.Color.Black
        Me.ListinoVendita3.Location = New System.Drawing.Point(153, 27)
        Me.ListinoVendita3.Name = "ListinoVendita3"
        Me.ListinoVendita3.Size = New System.Drawing.Size(85, 20)
        Me.ListinoVendita3.TabIndex = 9
        Me.ListinoVendita3.Text = "Vendita 3"
        Me.ListinoVendita3.UseVisualStyleBackColor = True
        '
        'ListinoVendita2
        '
        Me.ListinoVendita2.AutoSize = True
        Me.ListinoVendita2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoVendita2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoVendita2.ForeColor = System.Drawing.Color.Black
        Me.ListinoVendita2.Location = New System.Drawing.Point(153, 9)
        Me.ListinoVendita2.Name = "ListinoVendita2"
        Me.ListinoVendita2.Size = New System.Drawing.Size(85, 20)
        Me.ListinoVendita2.TabIndex = 8
        Me.ListinoVendita2.Text = "Vendita 2"
        Me.ListinoVendita2.UseVisualStyleBackColor = True
        '
        'ListinoVendita1
        '
        Me.ListinoVendita1.AutoSize = True
        Me.ListinoVendita1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoVendita1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoVendita1.ForeColor = System.Drawing.Color.Black
        Me.ListinoVendita1.Location = New System.Drawing.Point(8, 27)
        Me.ListinoVendita1.Name = "ListinoVendita1"
        Me.ListinoVendita1.Size = New System.Drawing.Size(85, 20)
        Me.ListinoVendita1.TabIndex = 7
        Me.ListinoVendita1.Text = "Vendita 1"
        Me.ListinoVendita1.UseVisualStyleBackColor = True
        '
        'ListinoAcquisto
        '
        Me.ListinoAcquisto.AutoSize = True
        Me.ListinoAcquisto.Checked = True
        Me.ListinoAcquisto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListinoAcquisto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListinoAcquisto.ForeColor = System.Drawing.Color.Black
        Me.ListinoAcquisto.Location = New System.Drawing.Point(8, 9)
        Me.ListinoAcquisto.Name = "ListinoAcquisto"
        Me.ListinoAcquisto.Size = New System.Drawing.Size(80, 20)
        Me.ListinoAcquisto.TabIndex = 6
        Me.ListinoAcquisto.TabStop = True
        Me.ListinoAcquisto.Text = "Acquisto"
        Me.ListinoAcquisto.UseVisualStyleBackColor = True
        '
        'F_Banco_Configurazioni
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(421, 107)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBoxListini)
        Me.Controls.Add(Me.Conferma)
        Me.Controls.Add(Me.Chiudi)
        Me.Controls.Add(Me.GroupBoxCliente)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Banco_Configurazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selezione Cliente"
        Me.GroupBoxCliente.ResumeLayout(False)
        Me.GroupBoxListini.ResumeLayout(False)
        Me.GroupBoxListini.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CodiceCliente As System.Windows.Forms.ComboBox
    Friend WithEvents Cliente As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxCliente As System.Windows.Forms.GroupBox
    Friend WithEvents Chiudi As System.Windows.Forms.Button
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents GroupBoxListini As System.Windows.Forms.GroupBox
    Friend WithEvents ListinoVendita5 As System.Windows.Forms.RadioButton
    Friend WithEvents ListinoVendita4 As System.Windows.Forms.RadioButton
    Friend WithEvents ListinoVendita3 As System.Windows.Forms.RadioButton
    Friend WithEvents ListinoVendita2 As System.Windows.Forms.RadioButton
    Friend WithEvents ListinoVendita1 As System.Windows.Forms.RadioButton
    Friend WithEvents ListinoAcquisto As System.Windows.Forms.RadioButton
    Friend WithEvents IndiceCliente As System.Windows.Forms.ComboBox
    Friend WithEvents Sconto2Anagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents Sconto1Anagrafica As System.Windows.Forms.ComboBox
    Friend WithEvents ListinoAnagrafica As System.Windows.Forms.ComboBox
End Class
