' Deletes a saved inventory and realigns article stock afterwards, checks whether a new
' inventory's number is already taken, and steps between inventories that share the same code and
' year. The text box Indice holds the record key: 0 means the document has not been saved, and the
' other methods read it to decide whether to act. Every query goes through the shared g_Comando
' string and ConnessioneDB. Field edits set Modificato, and navigation checks that flag before
' leaving a document. BloccaSblocca disables the form's controls around the long realignment loop.
Imports System.Data.OleDb


Partial Public Class F_Inventario
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region

#Region "Gestione tasti top"

    ''' <summary>
    ''' Deletion runs in a fixed order: grid refresh, confirmation, deletion of header, rows and
    ''' stock movements, then stock realignment, log entry and reset to a new document.
    ''' </summary>
    Private Sub CancellaInventario_Click(sender As Object, e As EventArgs) Handles CancellaInventario.Click

        Dim OleDbC As New OleDbCommand
        Dim QueryS() As String

        ' An index of 0 means the document was never saved, so there is nothing to delete.
        If Val(Indice.Text) = 0 Then
            MsgBox("Nessun inventario da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The search fields are emptied before the refresh, and the refresh happens before any
        ' deletion, because both realignment routines below take their article list from the grid
        ' rows, not from the database.
        Codice.Text = ""
        CodiceAggiuntivo.Text = ""
        Descrizione.Text = ""
        AggiornaGriglia()

        ' Answering No leaves the database untouched, but the search fields are already cleared
        ' and the grid already reloaded.
        If MsgBox("Attenzione, cancellare" & " l'inventario: " & "N° " & NumeroInventario.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        'OK
        g_Comando = "DELETE from TabellaInventario where " & _
                                        "indice = " & Val(Indice.Text) & " "

        OleDbC.CommandText = g_Comando
        OleDbC.Connection = ConnessioneDB
        OleDbC.ExecuteNonQuery()
        OleDbC.Dispose()

        ' The lines are matched through IndiceInventario, which holds the same key as the header's
        ' indice.
        g_Comando = "DELETE from TabellaRigheInventario where " & _
                                        "IndiceInventario = " & Val(Indice.Text) & " "

        OleDbC.CommandText = g_Comando
        OleDbC.Connection = ConnessioneDB
        OleDbC.ExecuteNonQuery()
        OleDbC.Dispose()

        'OK
        QueryS = {"DELETE from TabellaMovimentiArticoli where " _
        & "IndiceDocumento = " & Val(Indice.Text) & " " _
        & "and CodiceDocumento = '" & ConvertiInStringa(CodiceInventario.Text) & "' "}

        ' QueryS holds a single element, so the join returns that statement unchanged.
        g_Comando = String.Join("; ", QueryS)

        ' Movements are matched on both IndiceDocumento and CodiceDocumento, so movements of other
        ' document kinds that share the same numeric index are kept.
        OleDbC.CommandText = g_Comando
        OleDbC.Connection = ConnessioneDB
        OleDbC.ExecuteNonQuery()
        OleDbC.Dispose()

        ' With the cloud archive, affected articles are first flagged and then realigned for the
        ' whole warehouse; otherwise each differing article's balance is recomputed locally.
        If g_ArchivioinCloud Then
            ImpostaArticoliDaRialliearePerCloud()
            RiallineaTutteLeGiacenzeInCloud(CodiceMagazzino.Text, True)
        Else
            RiallineaSaldiArticoli()
        End If


        ' The log text reads number and date from the form, so it must be written before
        ' NuovoInventario_Click resets the fields.
        If Not g_DisabilitaLogOperazioni Then ScriviLog(g_Utente, My.Computer.Name, Now(), "Cancellazione inventario (n° " & NumeroInventario.Text & " del " & DataInventario.Text & ")", False)

        ' The flag is cleared first so that the new-document handler sees no pending edits on the
        ' deleted inventory.
        Modificato = False
        NuovoInventario_Click("", AcceptButton)
        F_MsgBox.ShowDialog()

    End Sub


    ''' <summary>
    ''' Flags for cloud realignment only those articles whose book quantity (column 10) differs from
    ''' the counted quantity (column 11), since the inventory changed nothing for the others.
    ''' </summary>
    Sub ImpostaArticoliDaRialliearePerCloud()
        Dim OleDbC As New OleDbCommand
        Dim QuerySQL As String = ""
        Dim GiacenzaContabile, GiacenzaInventario As Double

        For r = 0 To Griglia.RowCount - 1

            GiacenzaContabile = ConvertiInNumero(Griglia.Rows.Item(r).Cells(10).FormattedValue)
            GiacenzaInventario = ConvertiInNumero(Griglia.Rows.Item(r).Cells(11).FormattedValue)
            ' For example, "5" against "5" is skipped, while "5" against "3" adds two UPDATE
            ' statements for the article code in column 1.
            If GiacenzaContabile <> GiacenzaInventario Then

                g_Comando = "UPDATE TabellaArticoli SET "
                g_Comando = g_Comando & "RiallineaGiacenzePerCloud = 1 "
                g_Comando = g_Comando & "WHERE Codice = '" & ConvertiInStringa(CStr(Griglia.Rows.Item(r).Cells(1).FormattedValue)) & "'; "

                g_Comando = g_Comando & "UPDATE TabellaMagazziniAssociataArticoli SET "
                g_Comando = g_Comando & "RiallineaGiacenzePerCloud = 1 "
                g_Comando = g_Comando & "WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(CStr(Griglia.Rows.Item(r).Cells(1).FormattedValue)) & "' "

                ' Each differing row contributes two statements: the first ends with its own "; "
                ' and the second with the ";" added here.
                QuerySQL = QuerySQL & g_Comando & ";"

            End If

        Next

        ' With no differing rows the string stays empty and no command is sent.
        If QuerySQL <> "" Then

            ' The concatenated batch is translated once and executed as a single command.
            QuerySQL = TraduciQueryPerSQL(QuerySQL)

            OleDbC.CommandText = QuerySQL
            OleDbC.Connection = ConnessioneDB
            OleDbC.ExecuteNonQuery()
            OleDbC.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Recomputes the stock balance, in the form's warehouse, of each article whose book and
    ''' counted quantities differ, while showing progress and keeping the form locked.
    ''' </summary>
    Sub RiallineaSaldiArticoli()

        ProgressBar1.Maximum = Griglia.RowCount
        ProgressBar1.Value = 0

        ' Imposta il cursore sull'orologio
        Cursor = Cursors.WaitCursor

        'Blocca e sblocca
        BloccaSblocca("Blocca", "")

        ' The counter shows r + 1, so with 40 rows the third pass reads "(3 / 40)".
        Label7.Text = "Riallineamento saldi articoli in corso ... (1 / " & Griglia.RowCount & ")"
        Label7.Visible = True
        Label7.Refresh()

        Dim GiacenzaContabile, GiacenzaInventario As Double

        For r = 0 To Griglia.RowCount - 1

            GiacenzaContabile = ConvertiInNumero(Griglia.Rows.Item(r).Cells(10).FormattedValue)
            GiacenzaInventario = ConvertiInNumero(Griglia.Rows.Item(r).Cells(11).FormattedValue)
            ' Unlike the cloud routine, the article code is taken from the cell's Value rather
            ' than its FormattedValue.
            If GiacenzaContabile <> GiacenzaInventario Then AggiornaSaldoArticolo(CStr(Griglia.Rows(r).Cells(1).Value), CodiceMagazzino.Text)

            Label7.Text = "Riallineamento saldi articoli in corso ... (" & r + 1 & " / " & Griglia.RowCount & ")"
            Label7.Refresh()


            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()

        Next

        Label7.Visible = False
        Label7.Refresh()

        ' The closing BloccaSblocca call passes an empty reason, which takes the Case Else branch:
        ' RiallineaPrezzi is enabled again, while CancellaInventario and RiallineaMagazzino stay
        ' disabled.
        ProgressBar1.Value = 0

        ' Ripristina il cursore
        Cursor = Cursors.Default

        'Blocca e sblocca
        BloccaSblocca("Sblocca", "")

    End Sub

    ''' <summary>
    ''' Applies only to unsaved inventories. If the typed number already exists for the same code
    ''' and year, the number is replaced by that year's highest number plus one.
    ''' </summary>
    Sub ControllaSeEsisteNumeroInventario()

        Dim OleDbC As New OleDbCommand
        Dim Dr, LettoreEsistenza As OleDbDataReader
        Dim QueryS() As String

        If Val(Indice.Text) <> 0 Then Exit Sub

        'OK
        QueryS = {"Select Indice FROM TabellaInventario WHERE TabellaInventario.CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' " _
        & "and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) & " and TabellaInventario.numeroInventario = " & Val(NumeroInventario.Text) & ""}

        g_Comando = String.Join("; ", QueryS)

        OleDbC.CommandText = g_Comando
        OleDbC.Connection = ConnessioneDB

        ' The first query only tests whether the exact code, year and number combination already
        ' exists.
        LettoreEsistenza = OleDbC.ExecuteReader

        If LettoreEsistenza.HasRows = False Then
            LettoreEsistenza.Close()
            Exit Sub
        End If

        LettoreEsistenza.Close()

        QueryS = {"Select NumeroInventario FROM TabellaInventario WHERE TabellaInventario.CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' " _
        & "and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) & " order by numeroInventario desc "}

        g_Comando = String.Join("; ", QueryS)

        OleDbC.CommandText = g_Comando
        OleDbC.Connection = ConnessioneDB

        ' Descending order puts the highest number of the year in the first row.
        Dr = OleDbC.ExecuteReader

        If Dr.HasRows = True Then

            Dr.Read()

            ' This branch is reached only when the typed number exists, so the maximum is at least
            ' that number and the replacement always happens. For example, typing 3 while numbers
            ' 1 to 7 exist gives 8.
            If Dr.Item("NumeroInventario") >= Val(NumeroInventario.Text) Then
                NumeroInventario.Text = Val(Dr.Item("NumeroInventario")) + 1
            End If

        End If

        Dr.Close()

    End Sub

#End Region

#Region "Gestione elementi documento"

    ''' <summary>
    ''' Programmatic changes also fire this handler, for example navigation writing a new number,
    ''' which is why the navigation handlers clear Modificato at their end.
    ''' </summary>
    Private Sub NumeroInventario_TextChanged(sender As Object, e As EventArgs) Handles NumeroInventario.TextChanged
        Modificato = True
    End Sub

    Private Sub DataInventario_TextChanged(sender As Object, e As EventArgs) Handles DataInventario.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' The calendar form exchanges the date through g_DataSelezionata. An empty result keeps the
    ''' current text, and errors from the dialog are ignored.
    ''' </summary>
    Private Sub DataInventario_DoubleClick(sender As Object, e As EventArgs) Handles DataInventario.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataInventario.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataInventario.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    Private Sub DataInventario_LostFocus(sender As Object, e As EventArgs) Handles DataInventario.LostFocus
        ' The text is normalized first; anything that still fails the date check is replaced by
        ' today's date.
        DataInventario.Text = ConvertiInData(DataInventario.Text)
        If Not IsDateCris(DataInventario.Text) Then DataInventario.Text = Now.Date
    End Sub

    Private Sub DataRiferimentoInventario_DoubleClick(sender As Object, e As EventArgs) Handles DataRiferimentoInventario.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataRiferimentoInventario.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataRiferimentoInventario.Text = g_DataSelezionata

        ' Column 10 holds the book quantity at the reference date, so its header repeats that date
        ' or falls back to "Q.tà al ...".
        If IsDateCris(DataRiferimentoInventario.Text) Then
            Griglia.Columns.Item(10).HeaderText = "Q.tà al " + DataRiferimentoInventario.Text
        Else
            Griglia.Columns.Item(10).HeaderText = "Q.tà al ..."
        End If

        On Error GoTo 0
    End Sub

#End Region

#Region "Gestione pulsanti AVANTI e INDIETRO"

    ''' <summary>
    ''' Moves to the next number within the same code and year, or to the first inventory of the
    ''' following year when no higher number exists.
    ''' </summary>
    Private Sub Avanti_Click(sender As Object, e As EventArgs) Handles Avanti.Click

        Dim OleDbC As New OleDbCommand
        Dim NumNuovo As Long
        Dim Dr, Dr2, Dr3, Dr4 As OleDbDataReader
        Dim QueryS() As String

        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        'OK
        QueryS = {" select Indice from TabellaInventario where numeroInventario > " & Val(NumeroInventario.Text) & "  and CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) & " order by numeroInventario "}

        g_Comando = String.Join("; ", QueryS)

        OleDbC.CommandText = g_Comando
        OleDbC.Connection = ConnessioneDB

        Dr = OleDbC.ExecuteReader

        If Dr.HasRows = True Then

            Dr.Close()
            ' The step is exactly one, not a jump to the next existing number. With numbers 1, 2
            ' and 5, moving forward from 2 shows 3 as an empty form.
            NumeroInventario.Text = Val(NumeroInventario.Text) + 1
            NumNuovo = Val(NumeroInventario.Text)

            'OK
            QueryS = {" select Indice from TabellaInventario where numeroInventario = " & Val(NumeroInventario.Text) & "  and CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) & " "}

            g_Comando = String.Join("; ", QueryS)

            OleDbC.CommandText = g_Comando
            OleDbC.Connection = ConnessioneDB

            Dr2 = OleDbC.ExecuteReader

            If Dr2.HasRows = True Then

                Dr2.Read()
                PulisciCampi()
                ' The index is set before CaricaInventario, after the fields have been cleared.
                Indice.Text = Dr2.Item("Indice")
                CaricaInventario()

            Else

                PulisciCampi()
                ' The number is written back after PulisciCampi, so the empty form keeps showing
                ' the number reached.
                NumeroInventario.Text = NumNuovo

            End If

            Dr2.Close()

        Else

            Dr.Close()

            'OK
            QueryS = {" select Indice from TabellaInventario where CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) + 1 & " "}

            g_Comando = String.Join("; ", QueryS)

            OleDbC.CommandText = g_Comando
            OleDbC.Connection = ConnessioneDB

            ' The first query only tests whether the following year has any inventory; the second
            ' orders by number ascending, so its first row is the lowest number of that year.
            Dr3 = OleDbC.ExecuteReader

            If Dr3.HasRows = True Then

                Dr3.Close()

                'OK
                QueryS = {" select Indice from TabellaInventario where CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) + 1 & " order by numeroInventario"}

                g_Comando = String.Join("; ", QueryS)

                OleDbC.CommandText = g_Comando
                OleDbC.Connection = ConnessioneDB

                Dr4 = OleDbC.ExecuteReader

                If Dr4.HasRows = True Then

                    Dr4.Read()
                    PulisciCampi()
                    Indice.Text = Dr4.Item("Indice")
                    ' The reader is closed before CaricaInventario runs on the shared connection.
                    Dr4.Close()
                    CaricaInventario()

                Else
                    Dr4.Close()
                End If

            Else
                Dr3.Close()
            End If

        End If

        ' Cleared last because the number and field changes made while navigating have set the
        ' flag.
        Modificato = False

    End Sub

    ''' <summary>
    ''' Mirrors Avanti: it steps one number down in the same year, or otherwise moves to the
    ''' previous year.
    ''' </summary>
    Private Sub Indietro_Click(sender As Object, e As EventArgs) Handles Indietro.Click

        Dim OleDbC As New OleDbCommand
        Dim NumNuovo As Long
        Dim Dr, Dr2, Dr3, Dr4 As OleDbDataReader
        Dim QueryS() As String

        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        'OK
        QueryS = {" select Indice from TabellaInventario where numeroInventario < " & Val(NumeroInventario.Text) & "  and CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) & " order by numeroInventario "}

        g_Comando = String.Join("; ", QueryS)

        OleDbC.CommandText = g_Comando
        OleDbC.Connection = ConnessioneDB

        Dr = OleDbC.ExecuteReader

        If Dr.HasRows = True Then

            Dr.Close()
            ' With numbers 1, 4 and 6, moving back from 4 shows 3 as an empty form rather than
            ' loading 1.
            NumeroInventario.Text = Val(NumeroInventario.Text) - 1
            NumNuovo = Val(NumeroInventario.Text)

            'OK
            QueryS = {" select Indice from TabellaInventario where numeroInventario = " & Val(NumeroInventario.Text) & "  and CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) & " "}

            g_Comando = String.Join("; ", QueryS)

            OleDbC.CommandText = g_Comando
            OleDbC.Connection = ConnessioneDB

            Dr2 = OleDbC.ExecuteReader

            If Dr2.HasRows = True Then

                Dr2.Read()
                PulisciCampi()
                Indice.Text = Dr2.Item("Indice")
                CaricaInventario()

            Else

                PulisciCampi()
                NumeroInventario.Text = NumNuovo

            End If

            Dr2.Close()

        Else

            Dr.Close()

            'OK
            QueryS = {" select Indice from TabellaInventario where CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) - 1 & " "}

            g_Comando = String.Join("; ", QueryS)

            OleDbC.CommandText = g_Comando
            OleDbC.Connection = ConnessioneDB

            Dr3 = OleDbC.ExecuteReader

            If Dr3.HasRows = True Then

                Dr3.Close()

                'OK
                QueryS = {" select Indice from TabellaInventario where CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "' and year(dataInventario) = " & Year(DateValue(DataInventario.Text)) - 1 & " order by numeroInventario desc"}

                g_Comando = String.Join("; ", QueryS)

                OleDbC.CommandText = g_Comando
                OleDbC.Connection = ConnessioneDB

                ' Descending order makes the first row the highest number of the previous year, so
                ' moving back from the start of one year lands on the end of the year before.
                Dr4 = OleDbC.ExecuteReader

                If Dr4.HasRows = True Then

                    Dr4.Read()
                    PulisciCampi()
                    Indice.Text = Dr4.Item("Indice")
                    Dr4.Close()
                    CaricaInventario()

                Else
                    Dr4.Close()
                End If

            Else
                Dr3.Close()
            End If

        End If

        Modificato = False

    End Sub

#End Region

#Region "Blocca e sblocca"

    ''' <summary>
    ''' "Blocca" disables the commands, the grid and both group boxes; any other value enables them
    ''' again, in a way that depends on Motivo.
    ''' </summary>
    Sub BloccaSblocca(CosaFare As String, Motivo As String)

        If CosaFare = "Blocca" Then

            Chiudi.Enabled = False
            CancellaInventario.Enabled = False
            NuovoInventario.Enabled = False
            StampaInventario.Enabled = False
            RiallineaMagazzino.Enabled = False
            RiallineaPrezzi.Enabled = False
            Griglia.Enabled = False
            GroupBox5.Enabled = False
            GroupBox1.Enabled = False

        Else

            Chiudi.Enabled = True
            NuovoInventario.Enabled = True
            StampaInventario.Enabled = True

            ' RiallineaPrezzi is enabled for every reason, RiallineaMagazzino only for
            ' "RiallineamentoPrezzi", and CancellaInventario for none. The two If statements below
            ' set the same values as this Select.
            Select Case Motivo
                Case "RiallineamentoGiacenze"
                    RiallineaPrezzi.Enabled = True
                Case "RiallineamentoPrezzi"
                    RiallineaMagazzino.Enabled = True
                    RiallineaPrezzi.Enabled = True
                Case Else
                    RiallineaPrezzi.Enabled = True
            End Select

            If Motivo = "RiallineamentoPrezzi" Then
                RiallineaMagazzino.Enabled = True
                RiallineaPrezzi.Enabled = True
            End If

            If Motivo = "RiallineamentoGiacenze" Then RiallineaPrezzi.Enabled = True

            Griglia.Enabled = True
            GroupBox5.Enabled = True
            GroupBox1.Enabled = True

        End If

    End Sub

#End Region

End Class
