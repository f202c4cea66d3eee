<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Avvio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Avvio))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.WebBrowserInstall = New System.Windows.Forms.WebBrowser()
        Me.WebBrowserIDU = New System.Windows.Forms.WebBrowser()
        Me.WebBrowserPub = New System.Windows.Forms.WebBrowser()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Aggiornamenti ..."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(226, 43)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'WebBrowserInstall
        '
        Me.WebBrowserInstall.Location = New System.Drawing.Point(323, 73)
        Me.WebBrowserInstall.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserInstall.Name = "WebBrowserInstall"
        Me.WebBrowserInstall.Size = New System.Drawing.Size(328, 30)
        Me.WebBrowserInstall.TabIndex = 6
        Me.WebBrowserInstall.Visible = False
        '
        'WebBrowserIDU
        '
        Me.WebBrowserIDU.Location = New System.Drawing.Point(323, 12)
        Me.WebBrowserIDU.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserIDU.Name = "WebBrowserIDU"
        Me.WebBrowserIDU.Size = New System.Drawing.Size(328, 30)
        Me.WebBrowserIDU.TabIndex = 5
        Me.WebBrowserIDU.Visible = False
        '
        'WebBrowserPub
        '
        Me.WebBrowserPub.Location = New System.Drawing.Point(323, 139)
        Me.WebBrowserPub.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserPub.Name = "WebBrowserPub"
        Me.WebBrowserPub.Size = New System.Drawing.Size(658, 305)
        Me.WebBrowserPub.TabIndex = 7
        Me.WebBrowserPub.Visible = False
        '
        'Avvio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(230, 42)
        Me.Controls.Add(Me.WebBrowserPub)
        Me.Controls.Add(Me.WebBrowserInstall)
        Me.Controls.Add(Me.WebBrowserIDU)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Avvio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download News"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents WebBrowserInstall As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserIDU As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowserPub As System.Windows.Forms.WebBrowser

End Class
