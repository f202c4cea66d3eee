' Loads the settings of the document type whose code is in CodiceDocumento and shows them as
' checkboxes on the form. It joins the document types table with its parameters table over the
' shared ConnessioneDB connection and reads one row. The SQL text is kept in the shared g_Comando
' field.
Imports System.Data.OleDb
Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

    Public Sub CaricaParametriDocumento()
        Dim COMMAND As New OleDbCommand

        ' OleDb binds the ? placeholder by position, so the "@Codice" name is ignored and only the
        ' order of parameters matters.
        g_Comando = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti " & _
                    "ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice " & _
                    "where Codice = ? "
        COMMAND.CommandText = g_Comando
        COMMAND.Connection = ConnessioneDB
        COMMAND.Parameters.AddWithValue("@Codice", CodiceDocumento.Text)
        Dim Lettore As OleDbDataReader
        Lettore = COMMAND.ExecuteReader
        Try

        If (Lettore.HasRows) Then
            ' Only the first matching row is used; with no rows, every checkbox keeps its previous
            ' state.
            Lettore.Read()

            If Not (IsDBNull(Lettore("TipoDocumentoFatturaElettronica"))) Then
                Me.TipoDocumentoFatturaElettronica.Text = Lettore("TipoDocumentoFatturaElettronica")
                ' The first four characters pick the simplified flag, so "TD08 ..." checks it and
                ' "TD01 ..." clears it.
                If Mid(Me.TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD07" Or Mid(Me.TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD08" Or Mid(Me.TipoDocumentoFatturaElettronica.Text, 1, 4) = "TD09" Then
                    Me.FatturaSemplificata.Checked = True
                Else
                    Me.FatturaSemplificata.Checked = False
                End If
            End If

            Me.CreaDebito.Checked = Converti10(CInt(Lettore("CreaDebito")))
            Me.CreaCredito.Checked = Converti10(CInt(Lettore("CreaCredito")))
            Me.DocumentoDaTerzi.Checked = Converti10(CInt(Lettore("DocumentoDaTerzi")))
            ' Tipologia drives both FatturaContoTerzi and FatturaIntegrazione, so at most one of
            ' them ends up checked.
            If Lettore("Tipologia") = "Fattura Conto Terzi" Then
                Me.FatturaContoTerzi.Checked = True
            Else
                Me.FatturaContoTerzi.Checked = False
            End If
            If Not (IsDBNull(Lettore("DatiAccompagnatori"))) Then
                Me.DatiAccompagnatori.Checked = Converti10(CInt(Lettore("DatiAccompagnatori")))
            Else
                Me.DatiAccompagnatori.Checked = False
            End If

            If Lettore("Tipologia") = "Integrazione" Then
                Me.FatturaIntegrazione.Checked = True
            Else
                Me.FatturaIntegrazione.Checked = False
            End If
        End If
        Finally
        ' The reader is closed even when a conversion throws, which frees the shared connection
        ' for the next command.
        Lettore.Close()
        End Try
    End Sub
End Class
