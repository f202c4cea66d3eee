<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TabellaBase
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Nuovo = New System.Windows.Forms.Button()
        Me.Inserisci = New System.Windows.Forms.Button()
        Me.Cancella = New System.Windows.Forms.Button()
        Me.Chiudi = New System.Windows.Forms.Button()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.PannelloCampi = New System.Windows.Forms.Panel()
        Me.IndiceSelezione = New System.Windows.Forms.TextBox()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Nuovo
        '
        Me.Nuovo.Location = New System.Drawing.Point(10, 8)
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Size = New System.Drawing.Size(90, 27)
        Me.Nuovo.TabStop = False
        Me.Nuovo.Text = "Nuovo"
        '
        'Inserisci
        '
        Me.Inserisci.Location = New System.Drawing.Point(106, 8)
        Me.Inserisci.Name = "Inserisci"
        Me.Inserisci.Size = New System.Drawing.Size(90, 27)
        Me.Inserisci.TabStop = False
        Me.Inserisci.Text = "Salva"
        '
        'Cancella
        '
        Me.Cancella.Location = New System.Drawing.Point(202, 8)
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Size = New System.Drawing.Size(90, 27)
        Me.Cancella.TabStop = False
        Me.Cancella.Text = "Cancella"
        '
        'Chiudi
        '
        Me.Chiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chiudi.Location = New System.Drawing.Point(805, 8)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(90, 27)
        Me.Chiudi.TabStop = False
        Me.Chiudi.Text = "Chiudi"
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Griglia.Location = New System.Drawing.Point(10, 42)
        Me.Griglia.MultiSelect = False
        Me.Griglia.Name = "Griglia"
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Griglia.Size = New System.Drawing.Size(470, 440)
        Me.Griglia.TabStop = False
        '
        'PannelloCampi
        '
        Me.PannelloCampi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PannelloCampi.AutoScroll = True
        Me.PannelloCampi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PannelloCampi.Location = New System.Drawing.Point(490, 42)
        Me.PannelloCampi.Name = "PannelloCampi"
        Me.PannelloCampi.Size = New System.Drawing.Size(405, 440)
        '
        'IndiceSelezione
        '
        Me.IndiceSelezione.Name = "IndiceSelezione"
        Me.IndiceSelezione.Visible = False
        '
        'F_TabellaBase
        '
        Me.ClientSize = New System.Drawing.Size(905, 492)
        Me.Controls.Add(Me.Nuovo)
        Me.Controls.Add(Me.Inserisci)
        Me.Controls.Add(Me.Cancella)
        Me.Controls.Add(Me.Chiudi)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.PannelloCampi)
        Me.Controls.Add(Me.IndiceSelezione)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Name = "F_TabellaBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sollerix"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Nuovo As System.Windows.Forms.Button
    Friend WithEvents Inserisci As System.Windows.Forms.Button
    Friend WithEvents Cancella As System.Windows.Forms.Button
    Friend WithEvents Chiudi As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents PannelloCampi As System.Windows.Forms.Panel
    Friend WithEvents IndiceSelezione As System.Windows.Forms.TextBox
End Class
