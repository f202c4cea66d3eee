' Checks whether a name may be given to a user-defined field, and fills the drop-down lists of the
' Campo1–Campo4 combo boxes with values already stored in TabellaAnagrafiche. ControllaNomeCampi
' searches the direct child controls of TabPage4, TabPage1, GroupBox1, GroupBox13 and GroupBox9 in
' two passes: first it compares label captions, then control names. It stops at the first clash,
' shows a message and returns False. Each GotFocus handler rebuilds its combo's list through the
' shared g_Comando text and ConnessioneDB, so that connection must be open before any of these
' combos can take focus.
Imports System.Data.OleDb

Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NomeOggettoSelezionato is the control being renamed, and only the caption pass skips it.
    ''' Matching ignores case through UCase and looks only at direct children, so labels nested
    ''' inside child containers of these five are not seen.
    ''' </summary>
    Public Function ControllaNomeCampi(ByVal NomeDaAssegnare As String, _
                                       ByVal NomeOggettoSelezionato As String) As Boolean
        'Verifico che non esistano più oggetti con lo stesso nome

        Dim Ok As Boolean

        Ok = True

        ' First pass: each label caption is treated as a field name followed by one trailing
        ' character.
        For Each Elem In TabPage4.Controls
            If Elem.GetType.Name = "Label" And _
                 UCase(Elem.name) <> UCase(NomeOggettoSelezionato) Then         'Verifico Tabpage4
                ' The caption's last character is cut before the comparison, so "Colore:" is
                ' compared as "COLORE". Math.Max stops the length from going negative: for an
                ' empty caption, Len is 0 and 0 - 1 gives -1, which is raised to 0, so Mid returns
                ' an empty string instead of failing.
                If UCase(Mid(Elem.text, 1, Math.Max(Len(Elem.text) - 1, 0))) = UCase(NomeDaAssegnare) Then
                    MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                    Ok = False
                    ' It returns at the first clash, so the user sees only one message per call.
                    Return Ok
                End If
            End If
        Next

        For Each Elem In TabPage1.Controls
            If Elem.GetType.Name = "Label" And _
                 UCase(Elem.name) <> UCase(NomeOggettoSelezionato) Then         'Verifico Tabpage1
                If UCase(Mid(Elem.text, 1, Math.Max(Len(Elem.text) - 1, 0))) = UCase(NomeDaAssegnare) Then
                    MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                    Ok = False
                    Return Ok
                End If
            End If
        Next

        For Each Elem In GroupBox1.Controls
            If Elem.GetType.Name = "Label" And _
                 UCase(Elem.name) <> UCase(NomeOggettoSelezionato) Then     'Verifico GroupBox1
                If UCase(Mid(Elem.text, 1, Math.Max(Len(Elem.text) - 1, 0))) = UCase(NomeDaAssegnare) Then
                    MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                    Ok = False
                    Return Ok
                End If
            End If
        Next

        For Each Elem In GroupBox13.Controls
            If Elem.GetType.Name = "Label" And _
                 UCase(Elem.name) <> UCase(NomeOggettoSelezionato) Then     'Verifico GroupBox13
                If UCase(Mid(Elem.text, 1, Math.Max(Len(Elem.text) - 1, 0))) = UCase(NomeDaAssegnare) Then
                    MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                    Ok = False
                    Return Ok
                End If
            End If
        Next

        For Each Elem In GroupBox9.Controls
            If Elem.GetType.Name = "Label" And _
                 UCase(Elem.name) <> UCase(NomeOggettoSelezionato) Then     'Verifico GroupBox9
                If UCase(Mid(Elem.text, 1, Math.Max(Len(Elem.text) - 1, 0))) = UCase(NomeDaAssegnare) Then
                    MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                    Ok = False
                    Return Ok
                End If
            End If
        Next


        '*****************************************************
        '********** seconda prova ********************************
        '*****************************************************
        Ok = True

        ' Second pass: the new name is compared with control names rather than captions. No
        ' control is skipped here, so a name equal to any existing control name in these
        ' containers, the selected one included, is rejected.
        For Each Elem In TabPage4.Controls                      'Verifico Tabpage4
            If UCase(Elem.name) = UCase(NomeDaAssegnare) Then
                MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                Ok = False
                Return Ok
            End If
        Next

        For Each Elem In TabPage1.Controls                      'Verifico Tabpage1
            If UCase(Elem.name) = UCase(NomeDaAssegnare) Then
                MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                Ok = False
                Return Ok
            End If
        Next

        For Each Elem In GroupBox1.Controls                     'Verifico GroupBox1
            If UCase(Elem.name) = UCase(NomeDaAssegnare) Then
                MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                Ok = False
                Return Ok
            End If
        Next

        For Each Elem In GroupBox13.Controls                     'Verifico GroupBox13
            If UCase(Elem.name) = UCase(NomeDaAssegnare) Then
                MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                Ok = False
                Return Ok
            End If
        Next

        For Each Elem In GroupBox9.Controls                     'Verifico GroupBox9
            If UCase(Elem.name) = UCase(NomeDaAssegnare) Then
                MsgBox("Già esiste un campo con questo nome, impossibile memorizzare!", vbCritical)
                Ok = False
                Return Ok
            End If
        Next

        ' This is reached only when neither pass found a match, so the result is True.
        ControllaNomeCampi = Ok

    End Function

    ''' <summary>
    ''' Refreshes the suggestions each time the combo gains focus, so they reflect what is in the
    ''' table now. Campo2, Campo3 and Campo4 repeat this logic, each on its own column.
    ''' </summary>
    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus
        Dim AppoggioSelectionStart As Long
        Dim AppoggioSelectionLength As Long
        Dim RecordSetComando As OleDb.OleDbCommand = New OleDbCommand

        ' The caret and selection are saved before Items.Clear and put back after it, so
        ' rebuilding the list leaves the user's position in the edit part where it was.
        AppoggioSelectionStart = Campo1.SelectionStart
        AppoggioSelectionLength = Campo1.SelectionLength

        Campo1.Items.Clear()

        Campo1.SelectionStart = AppoggioSelectionStart
        Campo1.SelectionLength = AppoggioSelectionLength

        'RecordSet contenente eventuali fornitori già memorizzati 
        g_Comando = " select Top 99 Campo1 " & _
                     "from TabellaAnagrafiche " & _
                     "where Campo1 >=  ?  group by Campo1 ORDER by Campo1 "

        RecordSetComando.CommandText = g_Comando
        RecordSetComando.Connection = ConnessioneDB
        ' The OleDb "?" placeholder is bound by position, so this single added value fills it. A
        ' space is appended to the typed text. For example, "Ma" becomes "Ma " and the query keeps
        ' values that sort at or after "Ma ", such as "Mario" under the usual collation. Empty
        ' text becomes a single space.
        RecordSetComando.Parameters.AddWithValue("?", Campo1.Text & " ")

        ' GROUP BY returns each distinct value once. TOP 99 caps the list, and ORDER BY makes
        ' those 99 the first in sort order starting from the typed text.
        Dim sdrFornitore As OleDb.OleDbDataReader = RecordSetComando.ExecuteReader
        If sdrFornitore.HasRows Then
            Do While sdrFornitore.Read()
                ' Rows whose value is an empty string are left out of the list.
                If sdrFornitore.Item("Campo1") <> "" Then
                    Campo1.Items.Add(sdrFornitore.Item("Campo1"))
                End If
            Loop
        End If
        ' The reader is closed here because ConnessioneDB is shared by the other handlers and can
        ' serve only one open reader at a time.
        sdrFornitore.Close()

    End Sub
    ''' <summary>
    ''' Same refresh as Campo1_GotFocus, applied to column Campo2 and combo Campo2.
    ''' </summary>
    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus
        Dim AppoggioSelectionStart As Long
        Dim AppoggioSelectionLength As Long
        Dim RecordSetComando As OleDb.OleDbCommand = New OleDbCommand

        AppoggioSelectionStart = Campo2.SelectionStart
        AppoggioSelectionLength = Campo2.SelectionLength

        Campo2.Items.Clear()

        Campo2.SelectionStart = AppoggioSelectionStart
        Campo2.SelectionLength = AppoggioSelectionLength

        'RecordSet contenente eventuali fornitori già memorizzati 

        g_Comando = " select Top 99 Campo2 " & _
                     "from TabellaAnagrafiche " & _
                     "where Campo2 >=  ?  group by Campo2 ORDER by Campo2 "

        RecordSetComando.CommandText = g_Comando
        RecordSetComando.Connection = ConnessioneDB
        RecordSetComando.Parameters.AddWithValue("?", Campo2.Text & " ")

        ' The command uses the Campo2 text plus a trailing space as its lower bound, so
        ' suggestions start at the typed prefix.
        Dim sdrFornitore As OleDb.OleDbDataReader = RecordSetComando.ExecuteReader
        If sdrFornitore.HasRows Then
            Do While sdrFornitore.Read()
                If sdrFornitore.Item("Campo2") <> "" Then
                    Campo2.Items.Add(sdrFornitore.Item("Campo2"))
                End If
            Loop
        End If
        sdrFornitore.Close()

    End Sub
    ''' <summary>
    ''' Same refresh as Campo1_GotFocus, applied to column Campo3 and combo Campo3.
    ''' </summary>
    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus
        Dim AppoggioSelectionStart As Long
        Dim AppoggioSelectionLength As Long
        Dim RecordSetComando As OleDb.OleDbCommand = New OleDbCommand

        AppoggioSelectionStart = Campo3.SelectionStart
        AppoggioSelectionLength = Campo3.SelectionLength

        Campo3.Items.Clear()

        Campo3.SelectionStart = AppoggioSelectionStart
        Campo3.SelectionLength = AppoggioSelectionLength

        'RecordSet contenente eventuali fornitori già memorizzati 

        g_Comando = " select Top 99 Campo3 " & _
                     "from TabellaAnagrafiche " & _
                     "where Campo3 >=  ?  group by Campo3 ORDER by Campo3 "

        RecordSetComando.CommandText = g_Comando
        RecordSetComando.Connection = ConnessioneDB
        RecordSetComando.Parameters.AddWithValue("?", Campo3.Text & " ")

        ' At most 99 distinct non-empty Campo3 values are added, in sort order.
        Dim sdrFornitore As OleDb.OleDbDataReader = RecordSetComando.ExecuteReader
        If sdrFornitore.HasRows Then
            Do While sdrFornitore.Read()
                If sdrFornitore.Item("Campo3") <> "" Then
                    Campo3.Items.Add(sdrFornitore.Item("Campo3"))
                End If
            Loop
        End If
        sdrFornitore.Close()

    End Sub
    ''' <summary>
    ''' Same refresh as Campo1_GotFocus, applied to column Campo4 and combo Campo4.
    ''' </summary>
    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus
        Dim AppoggioSelectionStart As Long
        Dim AppoggioSelectionLength As Long
        Dim RecordSetComando As OleDb.OleDbCommand = New OleDbCommand

        AppoggioSelectionStart = Campo4.SelectionStart
        AppoggioSelectionLength = Campo4.SelectionLength

        Campo4.Items.Clear()

        Campo4.SelectionStart = AppoggioSelectionStart
        Campo4.SelectionLength = AppoggioSelectionLength

        'RecordSet contenente eventuali fornitori già memorizzati 

        g_Comando = " select Top 99 Campo4 " & _
                     "from TabellaAnagrafiche " & _
                     "where Campo4 >=  ?  group by Campo4 ORDER by Campo4 "

        RecordSetComando.CommandText = g_Comando
        RecordSetComando.Connection = ConnessioneDB
        RecordSetComando.Parameters.AddWithValue("?", Campo4.Text & " ")

        Dim sdrFornitore As OleDb.OleDbDataReader = RecordSetComando.ExecuteReader
        If sdrFornitore.HasRows Then
            Do While sdrFornitore.Read()
                If sdrFornitore.Item("Campo4") <> "" Then
                    Campo4.Items.Add(sdrFornitore.Item("Campo4"))
                End If
            Loop
        End If
        ' Closing the reader frees ConnessioneDB for the next command.
        sdrFornitore.Close()
    End Sub
End Class
