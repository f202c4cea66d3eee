' Part of the documents form, covering calculated contribution rows, the VAT settlement date
' field, document attachments and job orders. InserisciRigaCalcolata2 sums the totals of the rows
' above a target row and writes a percentage-based cash-fund or INPS row into it. The attachment
' label shows a count from ContaNumeroAllegati, and CancellaAllegati relies on that label's text
' to decide whether there is anything to delete. Job orders are held in two combos filled in
' parallel, so the same index refers to the same record in both. NonAggiornareCommessa is raised
' whenever code sets the description, so the selection handler does not reload the data.
Imports System.Data.OleDb
Imports System.Math
Imports System.Web
Imports Newtonsoft.Json
Imports Ionic.Zip
Imports System.IO
Imports System.Net.Mime.MediaTypeNames
Imports System.IO.Compression
Imports System.Net

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills row RigaDoveScrivereTMP with a calculated row. When DaInserimentoCodice is True the
    ''' kind comes from the typed code (#CC or #RI, trimmed, any case); otherwise it comes from the
    ''' text "Contributo cassa" or "Rivalsa INPS". If nothing matches, the value stays 0 and cells 0
    ''' and 1 are not written, but quantity, column 9, price and total are still written.
    ''' </summary>
    Public Sub InserisciRigaCalcolata2(RigaDoveScrivereTMP As Integer, DaInserimentoCodice As Boolean, CodiceTMP As String, AggiungiRigaCalcolataTMP As String)
        Dim TotaleImponibileDocumento As Double
        Dim ValoreDaInserire1 As Double
        Dim CodiceArticolo As String
        Dim NumRigaDaControllare As Integer

        TotaleImponibileDocumento = 0
        ValoreDaInserire1 = 0
        CodiceArticolo = ""

        ' Only rows 0 to the target row are scanned, and the target row itself is skipped, so its
        ' previous total never feeds its own base. Rows with a zero total are ignored. Example:
        ' totals 200 and 300 with a 4% rate give 500 / 100 * 4 = 20.
        For NumRigaDaControllare = 0 To RigaDoveScrivereTMP
            If ConvertiInNumero(Righe.Rows(NumRigaDaControllare).Cells(NumColPrezzoTotale).FormattedValue) <> 0 And NumRigaDaControllare <> (RigaDoveScrivereTMP) Then
                TotaleImponibileDocumento = TotaleImponibileDocumento + ConvertiInNumeroPerDB(Righe.Rows(NumRigaDaControllare).Cells(NumColPrezzoTotale).FormattedValue)
                CodiceArticolo = Righe.Rows(NumRigaDaControllare).Cells(9).FormattedValue
            End If
        Next

        If DaInserimentoCodice = True Then
            If UCase(Trim(CodiceTMP)) = "#CC" Then
                ValoreDaInserire1 = (TotaleImponibileDocumento / 100) * g_PercentualeContributoCassaPrevidenziale
            End If

            If UCase(Trim(CodiceTMP)) = "#RI" Then
                ValoreDaInserire1 = (TotaleImponibileDocumento / 100) * g_PercentualeRivalsaINPS
            End If
        Else
            If AggiungiRigaCalcolataTMP = "Contributo cassa" Then
                ValoreDaInserire1 = (TotaleImponibileDocumento / 100) * g_PercentualeContributoCassaPrevidenziale
            End If

            If AggiungiRigaCalcolataTMP = "Rivalsa INPS" Then
                ValoreDaInserire1 = (TotaleImponibileDocumento / 100) * g_PercentualeRivalsaINPS
            End If
        End If

        If DaInserimentoCodice = False Then
            If AggiungiRigaCalcolataTMP = "Contributo cassa" Then
                Righe.Rows(RigaDoveScrivereTMP).Cells(0).Value = g_CodiceRigaContributoCassaPrevidenziale

                ' With VAT-inclusive prices the description shows only the rate. Otherwise it also
                ' shows the taxable base, formatted to g_DecimaliValuta decimals.
                If IvaInclusa.Checked = True Then
                    Righe.Rows(RigaDoveScrivereTMP).Cells(1).Value = "Contributo cassa previdenziale " & g_PercentualeContributoCassaPrevidenziale & "%"
                Else
                    Righe.Rows(RigaDoveScrivereTMP).Cells(1).Value = "Contributo cassa previdenziale " & g_PercentualeContributoCassaPrevidenziale & "%  su (" & FormatNumber(TotaleImponibileDocumento, g_DecimaliValuta) & " €)"
                End If
            End If

            If AggiungiRigaCalcolataTMP = "Rivalsa INPS" Then
                Righe.Rows(RigaDoveScrivereTMP).Cells(0).Value = g_CodiceRigaRivalsaINPS

                If IvaInclusa.Checked = True Then
                    Righe.Rows(RigaDoveScrivereTMP).Cells(1).Value = "Rivalsa INPS " & g_PercentualeRivalsaINPS & "%"
                Else
                    Righe.Rows(RigaDoveScrivereTMP).Cells(1).Value = "Rivalsa INPS " & g_PercentualeRivalsaINPS & "%  su (" & FormatNumber(TotaleImponibileDocumento, g_DecimaliValuta) & " €)"
                End If
            End If
        Else

            If UCase(Trim(CodiceTMP)) = "#CC" Then
                Righe.Rows(RigaDoveScrivereTMP).Cells(0).Value = g_CodiceRigaContributoCassaPrevidenziale

                If IvaInclusa.Checked = True Then
                    Righe.Rows(RigaDoveScrivereTMP).Cells(1).Value = "Contributo cassa previdenziale " & g_PercentualeContributoCassaPrevidenziale & "%"
                Else
                    Righe.Rows(RigaDoveScrivereTMP).Cells(1).Value = "Contributo cassa previdenziale " & g_PercentualeContributoCassaPrevidenziale & "%  su (" & FormatNumber(TotaleImponibileDocumento, g_DecimaliValuta) & " €)"
                End If
            End If

            If UCase(Trim(CodiceTMP)) = "#RI" Then
                Righe.Rows(RigaDoveScrivereTMP).Cells(0).Value = g_CodiceRigaRivalsaINPS

                If IvaInclusa.Checked = True Then
                    Righe.Rows(RigaDoveScrivereTMP).Cells(1).Value = "Rivalsa INPS " & g_PercentualeRivalsaINPS & "%"
                Else
                    Righe.Rows(RigaDoveScrivereTMP).Cells(1).Value = "Rivalsa INPS " & g_PercentualeRivalsaINPS & "%  su (" & FormatNumber(TotaleImponibileDocumento, g_DecimaliValuta) & " €)"
                End If
            End If
        End If

        ' Quantity is fixed at 1, so the unit price written below is also the row amount.
        Righe.Rows(RigaDoveScrivereTMP).Cells(3).Value = FormatNumber(1, DecimaliQtaDocumento)
        Righe.Rows(RigaDoveScrivereTMP).Cells(9).Value = CodiceArticolo

        ' For VAT-inclusive documents the computed value goes through AggiungiIva, using the rate
        ' that TrovaValoreCodiceIva finds for the code just copied into column 9.
        If IvaInclusa.Checked = True Then
            Righe.Rows(RigaDoveScrivereTMP).Cells(4).Value = FormatNumber(AggiungiIva(ValoreDaInserire1, TrovaValoreCodiceIva(Trim(Righe.Rows(RigaDoveScrivereTMP).Cells(9).FormattedValue))), DecimaliPrezzoDocumento)
        Else
            Righe.Rows(RigaDoveScrivereTMP).Cells(4).Value = FormatNumber(ValoreDaInserire1, DecimaliPrezzoDocumento)
        End If

        ' The row total is recomputed by TotaleRiga from the cells just written, not from
        ' ValoreDaInserire1 directly.
        Righe.Rows(RigaDoveScrivereTMP).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(RigaDoveScrivereTMP), g_DecimaliValuta)

        Righe.ClearSelection()
    End Sub

    Private Sub SplitPayment_CheckedChanged(sender As Object, e As EventArgs) Handles SplitPayment.CheckedChanged
        SincronizzaCheckSplitERitenuta()
    End Sub

    ''' <summary>
    ''' Runs only on a user mouse action, so changing SplitPayment from code recalculates nothing
    ''' and does not mark the document as modified.
    ''' </summary>
    Private Sub SplitPayment_MouseUp(sender As Object, e As MouseEventArgs) Handles SplitPayment.MouseUp
        CalcolaTotali()
        Modificato = True
    End Sub

    ''' <summary>
    ''' g_DataSelezionata is set to the current text before the calendar opens. An empty result
    ''' leaves the field unchanged, and any error in this sequence is ignored.
    ''' </summary>
    Private Sub DataLiquidazioneIva_DoubleClick(sender As Object, e As EventArgs) Handles DataLiquidazioneIva.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataLiquidazioneIva.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DataLiquidazioneIva.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Every key release shows this reminder. The key itself is not cancelled, so typed text still
    ''' reaches the field and is normalized on LostFocus.
    ''' </summary>
    Private Sub DataLiquidazioneIva_KeyUp(sender As Object, e As KeyEventArgs) Handles DataLiquidazioneIva.KeyUp
        MsgBox("Doppio click per modificare la data!", MsgBoxStyle.Information)
    End Sub

    Private Sub DataLiquidazioneIva_LostFocus(sender As Object, e As EventArgs) Handles DataLiquidazioneIva.LostFocus
        ' The text is normalized through ConvertiInData. If the result is still not a valid date,
        ' the field falls back to today's date.
        DataLiquidazioneIva.Text = ConvertiInData(DataLiquidazioneIva.Text)
        If IsDateCris(DataLiquidazioneIva.Text) = False Then
            DataLiquidazioneIva.Text = Now.Date
        End If
    End Sub

    Private Sub DataLiquidazioneIva_TextChanged(sender As Object, e As EventArgs) Handles DataLiquidazioneIva.TextChanged
        Modificato = True
    End Sub

    Public Sub AggiornaCampoDataLiquidazioneIva()
        ' Does nothing while a document is loading, so the stored settlement date is not
        ' overwritten by values derived here.
        If CaricamentoDocumentoInCorso = True Then Exit Sub

        ' For a document not marked DaTerzi, the field is enabled when CreaCreditoDebito has text
        ' or the type is Autofattura. Autofattura takes DataRiferimento and every other case takes
        ' DataDocumento. For a DaTerzi document, only CreaCreditoDebito enables it, with
        ' DataRiferimento. In every other case the field is cleared and disabled.
        If DaTerzi.Checked = False Then
            If CreaCreditoDebito.Text <> "" Or TipologiaParametriDocumento.Text = "Autofattura" Then
                If TipologiaParametriDocumento.Text = "Autofattura" Then
                    DataLiquidazioneIva.Enabled = True
                    DataLiquidazioneIva.Text = DataRiferimento.Text
                Else
                    DataLiquidazioneIva.Enabled = True
                    DataLiquidazioneIva.Text = DataDocumento.Text
                End If
            Else
                DataLiquidazioneIva.Text = ""
                DataLiquidazioneIva.Enabled = False
            End If
        Else
            If DaTerzi.Checked = True Then
                If CreaCreditoDebito.Text <> "" Then
                    DataLiquidazioneIva.Enabled = True
                    DataLiquidazioneIva.Text = DataRiferimento.Text
                Else
                    DataLiquidazioneIva.Text = ""
                    DataLiquidazioneIva.Enabled = False
                End If
            End If
        End If

        If DataLiquidazioneIva.Enabled = True Then
            ' The comparison includes the quotation marks, so the label text must read exactly
            ' "IMMEDIATA" with quotes for the white background. A disabled field keeps whatever
            ' colour it had.
            If Trim(LabelEsigibilitaIva.Text) = """IMMEDIATA""" Then
                DataLiquidazioneIva.BackColor = Color.White
            Else
                DataLiquidazioneIva.BackColor = Color.WhiteSmoke
            End If
        End If
    End Sub

    Private Sub LabelAgentiDisabilitato_Click(sender As Object, e As EventArgs) Handles LabelAgentiDisabilitato.Click
        On Error Resume Next
        If MsgBox("Nessun agente configurato, aprire la tabella agenti?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The flag is raised before the agents table opens. Show is non-modal, so this handler
        ' returns while that form stays open.
        g_RicaricaComboAgentiInDocumenti = True

        Cursor = Cursors.WaitCursor
        F_TabellaAgenti.Show()
        F_TabellaAgenti.WindowState = FormWindowState.Normal
        Cursor = Cursors.Default

        F_TabellaAgenti.Codice.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer: the first tick hides the notice and stops the timer until
    ''' something restarts it.
    ''' </summary>
    Private Sub TimerArticoloNonDisponibile_Tick(sender As Object, e As EventArgs) Handles TimerArticoloNonDisponibile.Tick
        InfoArticoloNonDisponibile.Visible = False
        TimerArticoloNonDisponibile.Stop()
        TimerArticoloNonDisponibile.Enabled = False
    End Sub

    Private Sub DescrizioneSpese_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescrizioneSpese.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The text "Allegati ..." means no attachments. CancellaAllegati compares against this exact
    ''' string to skip its work, so both places must change together.
    ''' </summary>
    Public Sub AggiornaLabelAllegati()
        Dim NumeroFile As Integer
        NumeroFile = 0

        Allegati.Text = "Allegati ..."
        Allegati.Image = ImmagineAllegati1.Image

        NumeroFile = ContaNumeroAllegati(CLng(Val(Indice.Text)))

        If NumeroFile > 0 Then
            Allegati.Text = "Allegati (" & NumeroFile & ")"
            Allegati.Image = ImmagineAllegati.Image
        Else
            Allegati.Text = "Allegati ..."
            Allegati.Image = ImmagineAllegati1.Image
        End If
    End Sub

    Public Function ContaNumeroAllegati(IndiceDocumentoTMP As Long) As Integer
        Dim Comm As New OleDbCommand
        Dim Precedente As OleDbDataReader
        Dim Query1TMP As String

        ' The count uses the current document's Indice.Text and only rows of type 'Documenti'. A
        ' NULL count or no row gives 0. In cloud mode the query is first rewritten by
        ' TraduciQueryPerSQL.
        Query1TMP = " select count(*) as SommaFile from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Documenti'"

        If g_ArchivioinCloud = True Then
            Query1TMP = TraduciQueryPerSQL(Query1TMP)
        End If

        Comm.CommandText = Query1TMP
        Comm.Connection = ConnessioneDB
        Precedente = Comm.ExecuteReader

        If Precedente.HasRows = True Then
            Precedente.Read()

            If Not IsDBNull(Precedente("SommaFile")) Then
                ContaNumeroAllegati = Precedente("SommaFile")
            Else
                ContaNumeroAllegati = 0
            End If
        Else
            ContaNumeroAllegati = 0
        End If

        Precedente.Close()
    End Function

    Private Sub Allegati_Click(sender As Object, e As EventArgs) Handles Allegati.Click
        ' Requires the document's attachment folder path to be set. g_ChiChiamaFinestraAllegati
        ' tells the attachments dialog which caller opened it. The label is refreshed after the
        ' modal dialog closes.
        If PercorsoAllegatiDocumento = "" Then
            MsgBox("Errore cartella allegati, è consigliato riavviare Sollerix", MsgBoxStyle.Critical)
            Exit Sub
        End If

        g_ChiChiamaFinestraAllegati = "Documenti"

        F_Allegati.ShowDialog()

        AggiornaLabelAllegati()
    End Sub

    Public Sub CancellaAllegati()
        Dim Comm As New OleDbCommand
        Dim Comm1 As New OleDbCommand
        Dim sSql As String
        Dim Precedente As OleDbDataReader
        Dim TipoDatabaseUtilizzatoTMP As String

        ' Skips all work when the label shows no attachments, so AggiornaLabelAllegati must have
        ' run for the current document first.
        If Allegati.Text = "Allegati ..." Then Exit Sub

        TipoDatabaseUtilizzatoTMP = g_TipoDatabaseUtilizzato
        ' The file storage is removed according to the database type. Access deletes the local
        ' folder recursively. SQLServerLocale jumps straight to deleting the records. inCloud
        ' deletes each file by its Nome over FTP, then removes the folder. Any other value also
        ' falls through to record deletion.
        Select Case TipoDatabaseUtilizzatoTMP
            Case "Access"
                If System.IO.Directory.Exists(PercorsoAllegatiDocumento) Then
                    System.IO.Directory.Delete(PercorsoAllegatiDocumento, True)
                End If
            Case "SQLServerLocale"
                GoTo InizioQuery
            Case "inCloud"

                sSql = " select * from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Documenti'"

                sSql = TraduciQueryPerSQL(sSql)

                Comm.CommandText = sSql
                Comm.Connection = ConnessioneDB
                Precedente = Comm.ExecuteReader

                If Precedente.HasRows = True Then
                    While Precedente.Read
                        DeleteFileFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Documenti/" & Val(Indice.Text) & "/" & Precedente("Nome"), UserFTP, PasswordFTP)
                    End While
                End If

                Precedente.Close()

                ' The folder is removed only after its files, because the FTP RemoveDirectory
                ' command works only on an empty directory.
                DeleteCartellaFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Documenti/" & Val(Indice.Text), UserFTP, PasswordFTP)
        End Select

InizioQuery:
        ' Attachment records are deleted for every storage type. The FTP helpers report no
        ' failures, so this step runs even when some remote deletions failed.
        g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Documenti'"

        Comm1.CommandText = g_Comando
        Comm1.Connection = ConnessioneDB
        Comm1.ExecuteNonQuery()
        Comm1.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes one remote file over FTP. Bad URIs and server errors are swallowed, so a missing
    ''' file does not stop the loop in CancellaAllegati. The response is closed in Finally whether
    ''' or not the call succeeded.
    ''' </summary>
    Public Sub DeleteFileFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)
        ' Create a FTPWebRequest
        Dim FTPRequest As FtpWebRequest = Nothing
        Dim FTPResponse As FtpWebResponse = Nothing

        Try
            ' Create a request for the specified remote file name
            FTPRequest = CType(FtpWebRequest.Create(URL), FtpWebRequest)

            ' Logon to the server
            FTPRequest.Credentials = New NetworkCredential(bk, pw)

            ' Specify the command
            ' This will work with just the specific file name
            FTPRequest.Method = WebRequestMethods.Ftp.DeleteFile

            ' Resolve the name
            FTPResponse = CType(FTPRequest.GetResponse, FtpWebResponse)

        Catch e1 As UriFormatException

        Catch ex As System.Net.WebException

        Finally
            ' Close the FTP connection
            If FTPResponse IsNot Nothing Then
                FTPResponse.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removes a remote directory with the same error handling as DeleteFileFTP. Failures,
    ''' including a non-empty directory, are silently ignored.
    ''' </summary>
    Public Sub DeleteCartellaFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)
        ' Create a FTPWebRequest
        Dim FTPRequest As FtpWebRequest = Nothing
        Dim FTPResponse As FtpWebResponse = Nothing

        Try
            ' Create a request for the specified remote directory
            FTPRequest = CType(FtpWebRequest.Create(URL), FtpWebRequest)

            ' Logon to the server
            FTPRequest.Credentials = New NetworkCredential(bk, pw)

            ' Remove the directory (only works if it's empty)
            FTPRequest.Method = WebRequestMethods.Ftp.RemoveDirectory

            ' Resolve the name
            FTPResponse = CType(FTPRequest.GetResponse, FtpWebResponse)

        Catch e1 As UriFormatException

        Catch ex As System.Net.WebException

        Finally
            ' Close the FTP connection
            If FTPResponse IsNot Nothing Then
                FTPResponse.Close()
            End If
        End Try
    End Sub


    Public Sub CaricaComboCommesse()
        On Error Resume Next

        Dim Comm As New OleDbCommand
        Dim WReadParametriGenerali As OleDbDataReader

        DescrizioneCommessa.Text = ""
        DescrizioneCommessa.Items.Clear()
        ' Both combos start with a blank entry and receive one item per record in the same order.
        ' This keeps index i in DescrizioneCommessa pointing to index i in IndiceCommessa, which
        ' the selection handler depends on.
        DescrizioneCommessa.Items.Add("")

        IndiceCommessa.Text = ""
        IndiceCommessa.Items.Clear()
        IndiceCommessa.Items.Add("")

        ' Only job orders with attiva = 1 are listed, sorted by description. Any error while
        ' loading is ignored and leaves the combos partly filled.
        g_Comando = "Select Indice, Descrizione FROM TabellaCommesse WHERE attiva = 1 order by Descrizione "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        WReadParametriGenerali = Comm.ExecuteReader

        If WReadParametriGenerali.HasRows = True Then
            While WReadParametriGenerali.Read

                IndiceCommessa.Items.Add(WReadParametriGenerali("Indice"))
                DescrizioneCommessa.Items.Add(WReadParametriGenerali("Descrizione"))
            End While
        End If

        WReadParametriGenerali.Close()

        On Error GoTo 0
    End Sub

    Private Sub DescrizioneCommessa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DescrizioneCommessa.SelectedIndexChanged
        On Error Resume Next

        If NonAggiornareCommessa = True Then Exit Sub

        ' The selected position in the description list is used to read the matching Indice from
        ' the parallel list. The blank first entry therefore yields an empty index.
        IndiceCommessa.Text = IndiceCommessa.Items(DescrizioneCommessa.SelectedIndex)

        Cursor = Cursors.WaitCursor
        CaricaDatiCommessa("Indice")
        Cursor = Cursors.Default

        ' Only for a cloud archive that is not local SQL, the combo is switched to Simple style
        ' and back, with pending messages processed in between.
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            DescrizioneCommessa.DropDownStyle = ComboBoxStyle.Simple
            System.Windows.Forms.Application.DoEvents()
            DescrizioneCommessa.DropDownStyle = ComboBoxStyle.DropDown
        End If

        On Error GoTo 0
    End Sub

    Private Sub ResetCampiCommessa_Click(sender As Object, e As EventArgs) Handles ResetCampiCommessa.Click
        PulisciCampiCommessa()
        CodiceCommessa.Focus()
    End Sub

    Private Sub ApriCommessa_Click(sender As Object, e As EventArgs) Handles ApriCommessa.Click
        ' Closing the default instance before showing it makes F_Commessa open as a new instance
        ' that reads the freshly set g_IndiceCommessa.
        g_IndiceCommessa = CLng(Val(IndiceCommessa.Text))

        F_Commessa.Close()
        F_Commessa.Show()
    End Sub

    Public Sub CaricaDatiCommessa(Tramite As String)
        Dim CommDDT As New OleDbCommand
        Dim ReadParametriGenerali As OleDbDataReader


        ' "Indice" looks up by the numeric value of IndiceCommessa.Text. "Codice" passes
        ' CodiceCommessa.Text as a positional OleDb parameter bound to the ?.
        Select Case Tramite
            Case "Indice"
                g_Comando = " select * from TabellaCommesse where indice = " & Val(IndiceCommessa.Text) & " "

            Case "Codice"
                g_Comando = " select * from TabellaCommesse where Codice = ? "
                CommDDT.Parameters.AddWithValue("@Codice", CodiceCommessa.Text)
        End Select

        CommDDT.CommandText = g_Comando
        CommDDT.Connection = ConnessioneDB

        ReadParametriGenerali = CommDDT.ExecuteReader

        ' Only the first matching row is read. When no row matches, all job-order fields are
        ' cleared through PulisciCampiCommessa.
        If ReadParametriGenerali.HasRows = True Then
            ReadParametriGenerali.Read()

            IndiceCommessa.Text = ReadParametriGenerali("Indice")
            CodiceCommessa.Text = ReadParametriGenerali("Codice")

            ' Setting the description is wrapped in the flag so
            ' DescrizioneCommessa_SelectedIndexChanged exits instead of reloading the same job
            ' order.
            NonAggiornareCommessa = True
            DescrizioneCommessa.Text = ReadParametriGenerali("Descrizione").ToString()
            NonAggiornareCommessa = False

            AnnotazioniCommessa.Text = ReadParametriGenerali("Annotazioni").ToString()
        Else
            PulisciCampiCommessa()
        End If

        ReadParametriGenerali.Close()
    End Sub

    Private Sub DescrizioneCommessa_TextChanged(sender As Object, e As EventArgs) Handles DescrizioneCommessa.TextChanged
        Modificato = True
    End Sub

    Private Sub CalcolaGuadagnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalcolaGuadagnoToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        F_GuadagnoDocumento.ShowDialog()
        ' The dialog is disposed after it closes, so the next menu click builds a new instance.
        F_GuadagnoDocumento.Dispose()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Empties the job-order fields filled by CaricaDatiCommessa.
    ''' </summary>
    Public Sub PulisciCampiCommessa()
        ' The flag is held while the fields are emptied so the combo's selection handler does not
        ' try to load a job order from the blank values.
        NonAggiornareCommessa = True
        IndiceCommessa.Text = ""
        CodiceCommessa.Text = ""
        DescrizioneCommessa.Text = ""
        AnnotazioniCommessa.Text = ""
        NonAggiornareCommessa = False
    End Sub

End Class
