Partial Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Private ColorePulsantiMenu As Color = Color.FromArgb(23, 63, 117)

    Private ColumnClienteFornitore As New DataGridViewTextBoxColumn
    Private ColumnDescrizione As New DataGridViewTextBoxColumn
    Private ColumnDescrizioneMemo As New DataGridViewTextBoxColumn
    Private ColumnDescrizioneAutomezzoAziendale As New DataGridViewTextBoxColumn
    Private ColumnRagioneSociale As New DataGridViewTextBoxColumn
    Private ColumnDescrizioneLinkStart As New DataGridViewLinkColumn

End Class
