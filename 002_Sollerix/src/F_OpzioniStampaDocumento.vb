Imports System.Data.OleDb

''' <summary>
''' Print options of the document type open in F_Documenti, kept in TabellaVariabili per
''' document code: no single prices, no totals, and the attached conditions (a row of
''' TabellaCondizioniAllegate) appended to the A4 print.
''' </summary>
Public Class F_OpzioniStampaDocumento

    ''' <summary>
    ''' Code of the document type, read from F_Documenti at load. It is appended to every variable
    ''' key, so each document type keeps its own print options.
    ''' </summary>
    Dim CodiceDocumento As String

    Private Sub F_OpzioniStampaDocumento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        CodiceDocumento = F_Documenti.CodiceDocumento.Text
        LabelDocumento.Text = "Documento: " & F_Documenti.TipoDocumento.Text & " (" & CodiceDocumento & ")"

        ' The flags are stored as integers, and only the value 1 ticks a box; any other stored
        ' value leaves it unticked.
        NonStamparePrezziSingoli.Checked = LeggiVarInteger("F_OpzioniStampaDocumento_NonStamparePrezziSingoli_" & CodiceDocumento) = 1
        NonStampareTotali.Checked = LeggiVarInteger("F_OpzioniStampaDocumento_NonStampareTotali_" & CodiceDocumento) = 1

        CondizioniDaAllegare.Items.Clear()
        ' The empty first entry lets the user pick no attached conditions, which is then saved as
        ' an empty name.
        CondizioniDaAllegare.Items.Add("")
        Comando.CommandText = "Select Nome FROM TabellaCondizioniAllegate ORDER BY Nome"
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            CondizioniDaAllegare.Items.Add(Lettore("Nome").ToString)
        End While
        Lettore.Close()
        ' The saved name is applied only after the list has been filled from
        ' TabellaCondizioniAllegate.
        CondizioniDaAllegare.Text = LeggiVarString("F_OpzioniStampaDocumento_CondizioniDaAllegare_" & CodiceDocumento)
    End Sub

    Private Sub Conferma_Click(sender As Object, e As EventArgs) Handles Conferma.Click
        ScriviVarInteger("F_OpzioniStampaDocumento_NonStamparePrezziSingoli_" & CodiceDocumento, ConvertiTrueFalse(NonStamparePrezziSingoli.Checked))
        ScriviVarInteger("F_OpzioniStampaDocumento_NonStampareTotali_" & CodiceDocumento, ConvertiTrueFalse(NonStampareTotali.Checked))
        ScriviVarString("F_OpzioniStampaDocumento_CondizioniDaAllegare_" & CodiceDocumento, CondizioniDaAllegare.Text)
        Close()
    End Sub

    ''' <summary>
    ''' Closes without writing, so the stored options stay as they were when the form loaded.
    ''' </summary>
    Private Sub Annulla_Click(sender As Object, e As EventArgs) Handles Annulla.Click
        Close()
    End Sub

End Class
