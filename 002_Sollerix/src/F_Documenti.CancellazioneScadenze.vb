' Deletes the TabellaScadenze rows linked to the document in the Indice box, after first deleting
' each row's TabellaPagamentiScadenza entries and calling CancellaMovimentiInPrimaNota for it.
Imports System.Data.OleDb
Imports ActiveReports6
Imports System.Net.Mail


Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Public Sub CancellaScadenzeAssociate()
        Dim RsScadenze As New OleDb.OleDbCommand, RsCancellaScadenze As New OleDb.OleDbCommand
        ' Val yields 0 for empty or non-numeric text, so the query then matches rows whose
        ' IndiceDocumentoAssociato is 0.
        g_Comando = "Select Indice from TabellaScadenze where IndiceDocumentoAssociato = " & Val(Indice.Text) & " "
        RsScadenze.CommandText = g_Comando
        RsScadenze.Connection = ConnessioneDB
        Dim RdScadenze As OleDb.OleDbDataReader = RsScadenze.ExecuteReader()
        If (RdScadenze.HasRows()) Then
            While (RdScadenze.Read() = True)
                ' Child rows of each scadenza are removed while its Indice is still readable,
                ' before the parent rows are deleted.
                g_Comando = "DELETE from TabellaPagamentiScadenza where IndiceAssociatoScadenza = " & RdScadenze.Item("Indice") & " "
                RsCancellaScadenze.CommandText = g_Comando
                RsCancellaScadenze.Connection = ConnessioneDB
                RsCancellaScadenze.ExecuteNonQuery()
                RsCancellaScadenze.Dispose()
                CancellaMovimentiInPrimaNota(CLng(RdScadenze.Item("Indice")), 0)
            End While
        End If
        ' The reader is closed before RsScadenze is reused for the delete below.
        RdScadenze.Close()
        g_Comando = "DELETE from TabellaScadenze where IndiceDocumentoAssociato = " & Val(Indice.Text) & " "
        RsScadenze.CommandText = g_Comando
        RsScadenze.Connection = ConnessioneDB
        RsScadenze.ExecuteNonQuery()
        RsScadenze.Dispose()
    End Sub

End Class
