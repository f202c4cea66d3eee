' Loads and saves a default choice for each label row type and the barcode type, keeping one saved
' set per calling screen. Each set lives in TabellaVariabiliNEW under an IndiceTEXT key, chosen
' from g_ChiChiamaStampaEtichetteNEW. Loading reads that key's rows back into the six TipoColonna
' combos. Saving deletes the key's rows and then rewrites all six from the combos. Separate button
' handlers write one trimmed free text into one column of GrigliaEtichette, for columns 0 to 4.
Imports System.Data.OleDb

Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the six TipoColonna combo texts from the saved set for the current caller, using
    ''' the shared open ConnessioneDB and the shared g_Comando string.
    ''' </summary>
    Public Sub CaricaSelezionePredefinitaTipologieCombo()

        Dim Comando As New OleDbCommand
        Dim Data_reader As OleDbDataReader
        Dim IndicePredefinita As Object

        ' The two article screens share one key, and so do the two registry screens. Each document
        ' mode has its own key. An unrecognised caller returns before any query runs, so the
        ' combos keep whatever text they already had.
        Select Case g_ChiChiamaStampaEtichetteNEW
            Case "F_SchedaArticolo", "F_Magazzino"
                g_Comando = "Select * FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaArticoli' "
            Case "F_SchedaAnagrafica", "F_ElencoAnagrafiche"
                g_Comando = "Select * FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaAnagrafiche' "
            Case "Documento_StampaRigheDocumento"
                g_Comando = "Select * FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaRigheDocumento' "
            Case "Documento_StampaIntestatario"
                g_Comando = "Select * FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaIntestatarioDocumento' "
            Case "Documento_StampaDestinazione"
                g_Comando = "Select * FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaDestinazioneDocumento' "
            Case Else
                Exit Sub
        End Select

        ' For the cloud archive the query text is first passed through TraduciQueryPerSQL, so
        ' g_Comando must be fully built before this point.
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Data_reader = Comando.ExecuteReader()

        ' Each returned row is matched on NomeVariabile, and its ValoreString becomes the text of
        ' the combo with that name.
        If Data_reader.HasRows Then
            Do Until Data_reader.Read() = False
                IndicePredefinita = Data_reader("NomeVariabile")

                ' Rows whose NomeVariabile matches none of the six names are skipped. A missing
                ' name leaves its combo unchanged.
                If IndicePredefinita = "F_StampaEtichetteNEW_TipoColonnaRiga1" Then
                    TipoColonnaRiga1.Text = Data_reader("ValoreString")
                ElseIf IndicePredefinita = "F_StampaEtichetteNEW_TipoColonnaRiga2" Then
                    TipoColonnaRiga2.Text = Data_reader("ValoreString")
                ElseIf IndicePredefinita = "F_StampaEtichetteNEW_TipoColonnaRiga3" Then
                    TipoColonnaRiga3.Text = Data_reader("ValoreString")
                ElseIf IndicePredefinita = "F_StampaEtichetteNEW_TipoColonnaRiga4" Then
                    TipoColonnaRiga4.Text = Data_reader("ValoreString")
                ElseIf IndicePredefinita = "F_StampaEtichetteNEW_TipoColonnaRiga5" Then
                    TipoColonnaRiga5.Text = Data_reader("ValoreString")
                ElseIf IndicePredefinita = "F_StampaEtichetteNEW_TipoColonnaBarcode" Then
                    TipoColonnaBarcode.Text = Data_reader("ValoreString")
                End If
            Loop
        End If
        ' The reader is closed here so the shared connection is free for the next command.
        Data_reader.Close()
    End Sub

    ''' <summary>
    ''' Stores the current six combo texts as the default set for the current caller. Callers not
    ''' listed in the Select return before anything is deleted or written.
    ''' </summary>
    Public Sub SalvaSelezionePredefinitaTipologieCombo()

        Dim Comando As New OleDbCommand
        Dim IndiceTEXTQuery As String

        ' The old rows for this key are deleted first, so the rewrite replaces the set and never
        ' adds a second copy of it.
        Select Case g_ChiChiamaStampaEtichetteNEW
            Case "F_SchedaArticolo", "F_Magazzino"
                g_Comando = "DELETE FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaArticoli' "
            Case "F_SchedaAnagrafica", "F_ElencoAnagrafiche"
                g_Comando = "DELETE FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaAnagrafiche' "
            Case "Documento_StampaRigheDocumento"
                g_Comando = "DELETE FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaRigheDocumento' "
            Case "Documento_StampaIntestatario"
                g_Comando = "DELETE FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaIntestatarioDocumento' "
            Case "Documento_StampaDestinazione"
                g_Comando = "DELETE FROM TabellaVariabiliNEW WHERE IndiceTEXT = 'F_StampaEtichetteNEW_SelezionePredefinitaDestinazioneDocumento' "
            Case Else
                Exit Sub
        End Select

        '----------------------------------------------
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' This mapping must stay identical to the one above. Otherwise the rows are deleted under
        ' one key and written under another. Unknown callers have already returned, so the empty
        ' default is never written.
        IndiceTEXTQuery = ""
        Select Case g_ChiChiamaStampaEtichetteNEW
            Case "F_SchedaArticolo", "F_Magazzino"
                IndiceTEXTQuery = "F_StampaEtichetteNEW_SelezionePredefinitaArticoli"
            Case "F_SchedaAnagrafica", "F_ElencoAnagrafiche"
                IndiceTEXTQuery = "F_StampaEtichetteNEW_SelezionePredefinitaAnagrafiche"
            Case "Documento_StampaRigheDocumento"
                IndiceTEXTQuery = "F_StampaEtichetteNEW_SelezionePredefinitaRigheDocumento"
            Case "Documento_StampaIntestatario"
                IndiceTEXTQuery = "F_StampaEtichetteNEW_SelezionePredefinitaIntestatarioDocumento"
            Case "Documento_StampaDestinazione"
                IndiceTEXTQuery = "F_StampaEtichetteNEW_SelezionePredefinitaDestinazioneDocumento"
        End Select

        ' The shared VTabellaVariabiliNEW array is cleared first, so no rows left over from
        ' another save are written along with these six.
        PulisciVettoreTabellaVariabiliNEW()
        '-----------------------------------

        VTabellaVariabiliNEW(1, 1) = IndiceTEXTQuery
        ' Rows 1 to 6 of the array each hold the same key in column 1, the variable name matched
        ' by CaricaSelezionePredefinitaTipologieCombo in column 2, and the combo text in column 3.
        VTabellaVariabiliNEW(1, 2) = "F_StampaEtichetteNEW_TipoColonnaRiga1"
        VTabellaVariabiliNEW(1, 3) = TipoColonnaRiga1.Text

        VTabellaVariabiliNEW(2, 1) = IndiceTEXTQuery
        VTabellaVariabiliNEW(2, 2) = "F_StampaEtichetteNEW_TipoColonnaRiga2"
        VTabellaVariabiliNEW(2, 3) = TipoColonnaRiga2.Text

        VTabellaVariabiliNEW(3, 1) = IndiceTEXTQuery
        VTabellaVariabiliNEW(3, 2) = "F_StampaEtichetteNEW_TipoColonnaRiga3"
        VTabellaVariabiliNEW(3, 3) = TipoColonnaRiga3.Text

        VTabellaVariabiliNEW(4, 1) = IndiceTEXTQuery
        VTabellaVariabiliNEW(4, 2) = "F_StampaEtichetteNEW_TipoColonnaRiga4"
        VTabellaVariabiliNEW(4, 3) = TipoColonnaRiga4.Text

        VTabellaVariabiliNEW(5, 1) = IndiceTEXTQuery
        VTabellaVariabiliNEW(5, 2) = "F_StampaEtichetteNEW_TipoColonnaRiga5"
        VTabellaVariabiliNEW(5, 3) = TipoColonnaRiga5.Text

        VTabellaVariabiliNEW(6, 1) = IndiceTEXTQuery
        VTabellaVariabiliNEW(6, 2) = "F_StampaEtichetteNEW_TipoColonnaBarcode"
        VTabellaVariabiliNEW(6, 3) = TipoColonnaBarcode.Text

        ' ScriviInTabellaVariabiliNEW is called only after all six rows are filled.
        ScriviInTabellaVariabiliNEW()

    End Sub

    ''' <summary>
    ''' Puts the same typed text into column 0 (label row 1) of every grid row except the last.
    ''' </summary>
    Private Sub InserisciTestoLiberoRiga1_Click(sender As Object, e As EventArgs) Handles InserisciTestoLiberoRiga1.Click

        Dim txt_TestoInserito As String
        Dim i As Integer

        ' Cancelling the box or typing only spaces gives an empty string after Trim, and the grid
        ' is then left untouched.
        txt_TestoInserito = Trim(InputBox("Testo da inserire:", "Testo Libero"))

        If txt_TestoInserito = "" Then
            'esci dall'impostazione
        Else
            Me.Cursor = Cursors.WaitCursor

            'inserisci
            For i = 0 To GrigliaEtichette.RowCount - 2
                ' The loop stops at RowCount - 2, so the last grid row is never written. With 4
                ' rows, indexes 0 to 2 are filled. With a single row the range 0 To -1 is empty
                ' and nothing changes.
                GrigliaEtichette.Rows(i).Cells(0).Value = txt_TestoInserito
            Next i

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the row 1 handler, but writes into column 1.
    ''' </summary>
    Private Sub InserisciTestoLiberoRiga2_Click(sender As Object, e As EventArgs) Handles InserisciTestoLiberoRiga2.Click

        Dim txt_TestoInserito As String
        Dim i As Integer

        txt_TestoInserito = Trim(InputBox("Testo da inserire:", "Testo Libero"))

        If txt_TestoInserito = "" Then
            'esci dall'impostazione
        Else
            Me.Cursor = Cursors.WaitCursor

            'inserisci
            For i = 0 To GrigliaEtichette.RowCount - 2
                GrigliaEtichette.Rows(i).Cells(1).Value = txt_TestoInserito
            Next i

            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the row 1 handler, but writes into column 2.
    ''' </summary>
    Private Sub InserisciTestoLiberoRiga3_Click(sender As Object, e As EventArgs) Handles InserisciTestoLiberoRiga3.Click

        Dim txt_TestoInserito As String
        Dim i As Integer

        txt_TestoInserito = Trim(InputBox("Testo da inserire:", "Testo Libero"))

        If txt_TestoInserito = "" Then
            'esci dall'impostazione
        Else
            Me.Cursor = Cursors.WaitCursor


            'inserisci
            For i = 0 To GrigliaEtichette.RowCount - 2
                GrigliaEtichette.Rows(i).Cells(2).Value = txt_TestoInserito
            Next i

            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the row 1 handler, but writes into column 3.
    ''' </summary>
    Private Sub InserisciTestoLiberoRiga4_Click(sender As Object, e As EventArgs) Handles InserisciTestoLiberoRiga4.Click

        Dim txt_TestoInserito As String
        Dim i As Integer

        txt_TestoInserito = Trim(InputBox("Testo da inserire:", "Testo Libero"))

        If txt_TestoInserito = "" Then
            'esci dall'impostazione
        Else
            Me.Cursor = Cursors.WaitCursor


            'inserisci
            For i = 0 To GrigliaEtichette.RowCount - 2
                GrigliaEtichette.Rows(i).Cells(3).Value = txt_TestoInserito
            Next i

            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the row 1 handler, but writes into column 4, the last of the five text
    ''' columns.
    ''' </summary>
    Private Sub InserisciTestoLiberoRiga5_Click(sender As Object, e As EventArgs) Handles InserisciTestoLiberoRiga5.Click

        Dim txt_TestoInserito As String
        Dim i As Integer

        txt_TestoInserito = Trim(InputBox("Testo da inserire:", "Testo Libero"))

        If txt_TestoInserito = "" Then
            'esci dall'impostazione
        Else
            Me.Cursor = Cursors.WaitCursor


            'inserisci
            For i = 0 To GrigliaEtichette.RowCount - 2
                GrigliaEtichette.Rows(i).Cells(4).Value = txt_TestoInserito
            Next i

            Me.Cursor = Cursors.Default
        End If

    End Sub

End Class
