' Saves how the article grid is sorted to TabellaOrdinamentoGriglia, keyed by form name and grid
' name. A header click calls SalvaOrdinamentoGrigliaArticoli, which first checks for an existing
' row and then inserts one or updates it. The command text goes through the shared g_Comando
' string, and all statements run on ConnessioneDB.
Imports System.Data.OleDb
Imports Sollerix.Struct
Imports ActiveReports.Document
Imports ActiveReports
Imports System.Resources
Imports ActiveReports.Export.Pdf
Imports System.Data.DataTable
Imports Sollerix.Database

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the form name, grid name and clicked column index so the sort state can be stored.
    ''' </summary>
    Private Sub GrigliaArticoli_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaArticoli.ColumnHeaderMouseClick
        SalvaOrdinamentoGrigliaArticoli(Me.Name, GrigliaArticoli.Name, e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Stores one row per form and grid pair, so each header click overwrites the last saved sort
    ''' rather than adding rows.
    ''' </summary>
    Sub SalvaOrdinamentoGrigliaArticoli(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)

        Dim Com As New OleDbCommand
        Dim Row As OleDbDataReader

        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = ? and Griglia = ?"
        Com.CommandText = g_Comando
        Com.Connection = ConnessioneDB
        ' OleDb binds "?" placeholders by position, not by name, so the order of AddWithValue
        ' calls must match the placeholder order.
        Com.Parameters.AddWithValue("@Form", ConvertiInStringa(NomeForm))
        Com.Parameters.AddWithValue("@Griglia", ConvertiInStringa(NomeGriglia))

        Row = Com.ExecuteReader
        Try
        Row.Read()

        ' HasRows is false only when no row exists yet for this form and grid, which selects the
        ' INSERT branch.
        If Not Row.HasRows Then
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "?,"
            g_Comando = g_Comando & "?,"
            ' Colonna holds the grid's current sorted column index, written into the SQL text
            ' directly rather than as a parameter.
            g_Comando = g_Comando & "" & CStr(Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index)) & ","
            g_Comando = g_Comando & "?,"
            ' Ordinamento is SortOrder minus one, so Ascending (1) becomes 0, Descending (2)
            ' becomes 1 and None (0) becomes -1.
            g_Comando = g_Comando & "" & CStr(Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1) & ""
            g_Comando = g_Comando & ")"
            ' Clears the two lookup parameters so the new list matches this statement's three
            ' placeholders.
            Com.Parameters.Clear()
            Com.Parameters.AddWithValue("@Form", ConvertiInStringa(NomeForm))
            Com.Parameters.AddWithValue("@Griglia", ConvertiInStringa(NomeGriglia))
            Com.Parameters.AddWithValue("@NomeColonnaDB", ConvertiInStringa(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataPropertyName))
        Else
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando = g_Comando & "Form = ?, "
            g_Comando = g_Comando & "Griglia = ?, "
            g_Comando = g_Comando & "Colonna = " & CStr(Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index)) & ", "
            g_Comando = g_Comando & "NomeColonnaDB = ?, "
            g_Comando = g_Comando & "Ordinamento = " & CStr(Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1) & " "
            g_Comando = g_Comando & "WHERE Form = ? and Griglia = ?"
            Com.Parameters.Clear()
            Com.Parameters.AddWithValue("@Form", ConvertiInStringa(NomeForm))
            Com.Parameters.AddWithValue("@Griglia", ConvertiInStringa(NomeGriglia))
            Com.Parameters.AddWithValue("@NomeColonnaDB", ConvertiInStringa(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataPropertyName))
            ' The last two values fill the WHERE placeholders, making five parameters in statement
            ' order.
            Com.Parameters.AddWithValue("@FormWhere", ConvertiInStringa(NomeForm))
            Com.Parameters.AddWithValue("@GrigliaWhere", ConvertiInStringa(NomeGriglia))
        End If

        ' Closes the reader before the same connection runs the INSERT or UPDATE.
        Row.Close()
        Com.CommandText = g_Comando
        Com.Connection = ConnessioneDB
        Com.ExecuteNonQuery()
        Finally
            Row.Close()
            Com.Dispose()
        End Try

    End Sub

End Class
