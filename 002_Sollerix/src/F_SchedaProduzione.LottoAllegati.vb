' Manages the lot, attachment and bill-of-materials side of a production sheet form whose record
' key is held in Indice.Text. Clicks on the components grid assign or clear a lot and its expiry
' on one component row, through the lot picker dialog and SQL updates on the shared ConnessioneDB.
' Other handlers lock or unlock the form from the sheet's state text, keep input fields normalised
' and swap button images when buttons are enabled or disabled. Dialogs and this form pass values
' through DichiarazioniGenerali globals, which are set before each ShowDialog and read back after
' it. CancellaAllegati trusts the label that AggiornaLabelAllegati writes, so the label must be
' refreshed first.
Imports System
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Net
Imports ActiveReports
Imports SolleRix.FunzioniGenerali
Imports SolleRix.MenuPrincipale

Partial Public Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 14 assigns a lot to the clicked component row and column 15 clears it. Cell 0 holds
    ''' the row key, cell 2 is parsed as a number for the lot check, and cell 3 holds the article
    ''' code.
    ''' </summary>
    Private Sub GrigliaComponenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaComponenti.Click

        Dim SetCommand As New OleDbCommand

        GrigliaComponenti.ClearSelection()
        Dim NumeroLottoTMP As String
        Dim ScadenzaLottoTMP As String = ""

        Select Case GrigliaComponenti.CurrentCellAddress.X

            Case 14 'Inserimento Numeri Lotto
                NumeroLottoTMP = ""

                If FunzioniGenerali.ArticoloConLotti(Trim(FunzioniGenerali.ConvertiInStringa(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(3).FormattedValue))) = True Then

                    ' The lot dialog is primed through globals: the reference date for expiry,
                    ' then the article code. The chosen lot and expiry are read back from
                    ' g_NumeroLottoSelezionato and g_ScadenzaLottoSelezionato after the modal call
                    ' returns.
                    DichiarazioniGenerali.g_DataRiferimentoScadenza = DataRiferimento.Text

                    ' Disposing the default instance first makes the dialog open freshly built,
                    ' not with the grid and fields of an earlier use.
                    F_InserimentoNumeroLotto.Dispose()
                    F_InserimentoNumeroLotto.CodiceArticolo.Text = Trim(FunzioniGenerali.ConvertiInStringa(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(3).FormattedValue))
                    F_InserimentoNumeroLotto.AggiornaGrigliaLotti()
                    F_InserimentoNumeroLotto.ShowDialog()

                    If DichiarazioniGenerali.g_NumeroLottoSelezionato <> "" Then
                        NumeroLottoTMP = DichiarazioniGenerali.g_NumeroLottoSelezionato
                    End If

                    ' The expiry is kept only if it parses as a date. Otherwise ScadenzaLottoTMP
                    ' stays empty and the update writes Null.
                    If FunzioniGenerali.IsDateCris(DichiarazioniGenerali.g_ScadenzaLottoSelezionato) = True Then
                        ScadenzaLottoTMP = DichiarazioniGenerali.g_ScadenzaLottoSelezionato
                    End If

                Else

                    MsgBox("Attenzione, l'articolo selezionato non ha lotti associati!", MsgBoxStyle.Exclamation, Nothing)
                    Exit Sub

                End If

                ' An empty lot number after the dialog is taken to mean the user cancelled, so
                ' nothing is written.
                If Trim(NumeroLottoTMP) = "" Then
                    MsgBox("Operazione annullata!", MsgBoxStyle.Information, Nothing)
                    Exit Sub
                End If

                'Controlliamo che il numero lotto che vogliamo inserire non sia gi nel database, o non sia generico!
                Dim ValoreControlloNumeroLotto As String
                ' ControllaNumeroLotto returns the word "Valido" on success and a reason text
                ' otherwise, and that text is shown to the user. Cell 2 goes through Val before
                ' CLng, so for example "12abc" becomes 12 and an empty cell becomes 0.
                ValoreControlloNumeroLotto = FunzioniGenerali.ControllaNumeroLotto(Trim(NumeroLottoTMP), CLng(Val(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(2).FormattedValue)), Trim(FunzioniGenerali.ConvertiInStringa(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(3).FormattedValue)), CStr(DateValue(DataRiferimento.Text)))
                If ValoreControlloNumeroLotto <> "Valido" Then
                    MsgBox("Numero lotto non valido in quanto: """ & ValoreControlloNumeroLotto & """", MsgBoxStyle.Exclamation, Nothing)
                    Exit Sub
                End If

                ' The lot number is passed as the positional "?" parameter, while the expiry date
                ' and the two keys are built into the SQL text. The WHERE clause limits the update
                ' to one component row of this sheet.
                DichiarazioniGenerali.g_Comando = "UPDATE TabellaAssociataSchedaProduzione SET "
                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "NumeroLottoOK = ?, "
                If FunzioniGenerali.IsDateCris(ScadenzaLottoTMP) = True Then
                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ScadenzaLottoOK = '" & CStr(DateValue(ScadenzaLottoTMP)) & "' "
                Else
                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ScadenzaLottoOK = Null "
                End If

                DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & " WHERE IndiceAssociatoSchedaProduzione = " & Val(Indice.Text) & " and Indice = " & Val(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(0).FormattedValue) & " "

                SetCommand.CommandText = DichiarazioniGenerali.g_Comando
                SetCommand.Connection = DichiarazioniGenerali.ConnessioneDB
                SetCommand.Parameters.AddWithValue("?", FunzioniGenerali.ConvertiInStringa(NumeroLottoTMP))
                SetCommand.ExecuteNonQuery()
                SetCommand.Dispose()

                AggiornaGrigliaComponenti()

        End Select

        ' This second Select is separate from the first, so a click on column 15 only reaches the
        ' delete branch. Clearing sets the lot to an empty string, not Null, and the expiry to
        ' Null.
        Select Case GrigliaComponenti.CurrentCellAddress.X
            Case 15 'Cancellazione Numeri Lotto

                If MsgBox("Cancellare il lotto associato all'articolo: " & GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(3).FormattedValue & " - " & GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(4).FormattedValue & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing) = MsgBoxResult.Yes Then

                    DichiarazioniGenerali.g_Comando = "UPDATE TabellaAssociataSchedaProduzione SET "
                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "NumeroLottoOK = '', "
                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & "ScadenzaLottoOK = Null "

                    DichiarazioniGenerali.g_Comando = DichiarazioniGenerali.g_Comando & " WHERE IndiceAssociatoSchedaProduzione = " & Val(Indice.Text) & " and Indice = " & Val(GrigliaComponenti.Rows(GrigliaComponenti.CurrentRow.Index).Cells(0).FormattedValue) & " "

                    SetCommand.CommandText = DichiarazioniGenerali.g_Comando
                    SetCommand.Connection = DichiarazioniGenerali.ConnessioneDB
                    SetCommand.ExecuteNonQuery()
                    SetCommand.Dispose()

                    AggiornaGrigliaComponenti()

                End If

        End Select

        ' Selection is cleared again after the grid may have been reloaded, so no highlighted row
        ' is left behind.
        GrigliaComponenti.ClearSelection()
    End Sub

    Private Sub GrigliaComponenti_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaComponenti.MouseDown
        GrigliaComponenti.ClearSelection()
    End Sub

    Private Sub GrigliaComponenti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaComponenti.MouseUp
        GrigliaComponenti.ClearSelection()
    End Sub

    Private Sub CodiceArticoloDaProdurre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceArticoloDaProdurre.KeyPress

        ' On Enter, the article typed in the field is loaded and the cursor moves on to the
        ' quantity. Marking Enter as handled stops the key from being processed any further by the
        ' text box.
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            CaricaArticoloDaProdurre()
            QuantitaArticoloDaProdurre.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(13))
    End Sub

    Private Sub QuantitaArticoloDaProdurre_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantitaArticoloDaProdurre.LostFocus

        ' A quantity of zero or less is replaced by 1. Every value is then reformatted with
        ' g_DecimaliQta decimals in the current culture, so with 2 decimals an input of -3 becomes
        ' 1.00.
        If FunzioniGenerali.ConvertiInNumero(QuantitaArticoloDaProdurre.Text) <= 0 Then
            QuantitaArticoloDaProdurre.Text = FormatNumber("1", DichiarazioniGenerali.g_DecimaliQta)
        Else
            QuantitaArticoloDaProdurre.Text = FormatNumber(FunzioniGenerali.ConvertiInNumero(QuantitaArticoloDaProdurre.Text), DichiarazioniGenerali.g_DecimaliQta)
        End If

    End Sub

    ''' <summary>
    ''' The state text alone decides whether the sheet is editable. "Produzione Effettuata" locks
    ''' the data, warehouse, lot and grid areas and turns the produce button into a disabled
    ''' "Articolo Prodotto" label. Any other text unlocks them.
    ''' </summary>
    Private Sub StatoSchedaProduzione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoSchedaProduzione.TextChanged

        Dim DataEOraProduzione As String = ""

        If StatoSchedaProduzione.Text = "Produzione Effettuata" Then
            SalvaSchedaProduzione.Enabled = False
            ' The stored production timestamp is read from the database, not from the form. It
            ' must parse as a date and time, because the info text splits it with DateValue and
            ' TimeValue.
            DataEOraProduzione = FunzioniGenerali.TrovaDatiSchedaProduzione(CLng(Val(Indice.Text)), "DataEOraProduzione")

            GroupBoxMagazzino.Enabled = False
            GroupBoxLotto.Enabled = False

            GrigliaComponenti.Enabled = False

            RiallineaPrezzi.Enabled = False
            Produci.Enabled = False
            Produci.Text = "Articolo Prodotto"
            Produci.Font = New Font("Arial", 9, FontStyle.Regular)

            Produci.Visible = True

            InfoProduzione.Visible = True

            GroupBoxDatiArticolo.Enabled = False
            InfoProduzione.Text = "Articolo prodotto in data " & FormatDateTime(DateValue(DataEOraProduzione), DateFormat.ShortDate) & " alle ore " & FormatDateTime(TimeValue(DataEOraProduzione), DateFormat.ShortTime)

        Else
            SalvaSchedaProduzione.Enabled = True

            InfoProduzione.Text = ""
            ' Article data stays editable only on a sheet not yet saved (index 0), and the produce
            ' button is shown only once the sheet has a record (index greater than 0).
            If Val(Indice.Text) = 0 Then
                GroupBoxDatiArticolo.Enabled = True
            End If

            InfoProduzione.Visible = False

            GroupBoxMagazzino.Enabled = True
            GrigliaComponenti.Enabled = True

            RiallineaPrezzi.Enabled = True
            Produci.Enabled = True

            If Val(Indice.Text) > 0 Then
                Produci.Visible = True
            Else
                Produci.Visible = False
            End If

            Produci.Text = "« Produci Articolo »"
            Produci.Font = New Font("Arial", 9, FontStyle.Bold)

        End If

    End Sub

    ''' <summary>
    ''' Returns the total purchase cost of all component rows linked to this sheet. SUM over no
    ''' matching rows still yields one row holding NULL, which becomes 0. The HasRows check covers a
    ''' reader that returns no row at all.
    ''' </summary>
    Public Function CalcolaCostoProduzioneArticolo() As Double

        Dim SelectCommand As New OleDbCommand

        DichiarazioniGenerali.g_Comando = "Select SUM(TotalePrezzoAcquistoArticolo) as TotaleAcquisto  FROM TabellaAssociataSchedaProduzione WHERE IndiceAssociatoSchedaProduzione = " & Val(Indice.Text)
        SelectCommand.CommandText = DichiarazioniGenerali.g_Comando
        SelectCommand.Connection = DichiarazioniGenerali.ConnessioneDB

        ' The reader runs on the shared connection and is closed before returning, so that other
        ' commands can use the connection afterwards.
        Dim Reader As OleDbDataReader = SelectCommand.ExecuteReader

        If Reader.HasRows = True Then
            Reader.Read()

            If IsDBNull(Reader("TotaleAcquisto")) = False Then
                CalcolaCostoProduzioneArticolo = CDbl(Reader("TotaleAcquisto"))
            Else
                CalcolaCostoProduzioneArticolo = 0
            End If

        Else
            CalcolaCostoProduzioneArticolo = 0
        End If

        Reader.Close()

    End Function

    ''' <summary>
    ''' Turns a scanned value into an article code. If an active barcode row matches, the first
    ''' associated article code is returned. Otherwise the input is returned unchanged, so callers
    ''' can pass either a barcode or a plain article code.
    ''' </summary>
    Public Function InserisciCodiceSeEsisteCodiceABarre(CodiceABarreTMP As String) As String

        Dim SelectCommand As New OleDbCommand

        InserisciCodiceSeEsisteCodiceABarre = ""

        DichiarazioniGenerali.g_Comando = "Select CodiceArticoloAssociato FROM TabellaCodiciABarre where CodiceABarre = ? and Attivo = 1 "

        SelectCommand.CommandText = DichiarazioniGenerali.g_Comando
        SelectCommand.Connection = DichiarazioniGenerali.ConnessioneDB
        SelectCommand.Parameters.AddWithValue("?", FunzioniGenerali.ConvertiInStringa(CodiceABarreTMP))

        Dim Reader As OleDbDataReader = SelectCommand.ExecuteReader

        If Reader.HasRows = True Then
            Reader.Read()

            InserisciCodiceSeEsisteCodiceABarre = CStr(Reader("CodiceArticoloAssociato"))
        Else
            InserisciCodiceSeEsisteCodiceABarre = CodiceABarreTMP
        End If

        Reader.Close()

    End Function

    ''' <summary>
    ''' Shows in red the required quantity (column 7) of any component that is greater than the
    ''' available quantity (column 11). The form-level flag EsistenzaArticoliNonDisponibili is reset
    ''' first, then set when at least one row is short.
    ''' </summary>
    Public Sub ColoraQuantitaArticoliNonDisponibili()

        EsistenzaArticoliNonDisponibili = False

        For I As Integer = 0 To GrigliaComponenti.RowCount - 1
            If FunzioniGenerali.ConvertiInNumero(GrigliaComponenti.Rows(I).Cells(7).FormattedValue) > FunzioniGenerali.ConvertiInNumero(GrigliaComponenti.Rows(I).Cells(11).FormattedValue) Then
                GrigliaComponenti.Item(7, I).Style.ForeColor = Color.Firebrick
                EsistenzaArticoliNonDisponibili = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' The report name is put in g_ReportStampa before the preview form is shown. The wait cursor
    ''' covers only the time Show takes to return.
    ''' </summary>
    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click

        DichiarazioniGenerali.g_ReportStampa = "StampaSchedaProduzione"

        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel light grey border. Inset alignment keeps the pen stroke inside the clip
    ''' rectangle, so no part of it falls outside the area being painted.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim Pennello As New Pen(Color.LightGray, 2)
        Pennello.Alignment = Drawing2D.PenAlignment.Inset

        e.Graphics.DrawRectangle(Pennello, e.ClipRectangle)

        Pennello.Dispose()
    End Sub

    ''' <summary>
    ''' The warehouse name and code combo boxes are kept in step by index. This relies on both item
    ''' lists holding the same warehouses in the same order.
    ''' </summary>
    Private Sub Magazzino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Magazzino.SelectedIndexChanged
        CodiceMagazzino.Text = CStr(CodiceMagazzino.Items(Magazzino.SelectedIndex))
    End Sub

    Private Sub CodiceMagazzino_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceMagazzino.SelectedIndexChanged
        Magazzino.Text = CStr(Magazzino.Items(CodiceMagazzino.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Enter moves focus from the lot number to the expiry field. The final assignment sets Handled
    ''' for Enter whatever the branch did.
    ''' </summary>
    Private Sub NumeroLotto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroLotto.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            e.Handled = True
            ScadenzaLotto.Focus()
        End If

        e.Handled = (e.KeyChar = Chr(13))
    End Sub

    ''' <summary>
    ''' A lot made only of spaces is cleared, together with its expiry, so an expiry is never kept
    ''' without a lot.
    ''' </summary>
    Private Sub NumeroLotto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumeroLotto.LostFocus

        'Esco se il numero lotto  vuoto!
        If Trim(NumeroLotto.Text) = "" Then

            NumeroLotto.Text = ""
            ScadenzaLotto.Text = ""
            Exit Sub

        End If

    End Sub

    Private Sub NumeroLotto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumeroLotto.TextChanged
        ' Modificato marks the form as changed whenever the lot or expiry text changes.
        Modificato = True
    End Sub

    ''' <summary>
    ''' The current expiry is passed to the calendar through g_DataSelezionata and read back after
    ''' the modal call. An empty result leaves the field as it was. On Error Resume Next ignores any
    ''' error raised along this path.
    ''' </summary>
    Private Sub ScadenzaLotto_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScadenzaLotto.DoubleClick

        On Error Resume Next

        DichiarazioniGenerali.g_DataSelezionata = ScadenzaLotto.Text
        F_Calendario.ShowDialog()

        If DichiarazioniGenerali.g_DataSelezionata <> "" Then
            ScadenzaLotto.Text = DichiarazioniGenerali.g_DataSelezionata
        End If

        On Error GoTo 0

    End Sub

    Private Sub ScadenzaLotto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScadenzaLotto.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then e.Handled = True

        e.Handled = (e.KeyChar = Chr(13))

    End Sub

    ''' <summary>
    ''' The text is first normalised by ConvertiInData. Anything that still does not test as a date
    ''' is blanked, so the field holds either a valid date or nothing.
    ''' </summary>
    Private Sub ScadenzaLotto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScadenzaLotto.LostFocus

        ScadenzaLotto.Text = FunzioniGenerali.ConvertiInData(ScadenzaLotto.Text)

        If FunzioniGenerali.IsDateCris(ScadenzaLotto.Text) = False Then
            ScadenzaLotto.Text = ""
        End If

    End Sub

    Private Sub ScadenzaLotto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScadenzaLotto.TextChanged
        Modificato = True

    End Sub

    ''' <summary>
    ''' Sets the attachments button text and image from the current count, for example "Allegati
    ''' (3)" with the filled image, or "Allegati ..." when there are none. CancellaAllegati later
    ''' reads this text.
    ''' </summary>
    Public Sub AggiornaLabelAllegati()

        Dim NumeroTMP As Integer = 0

        Allegati.Text = "Allegati ..."
        Allegati.Image = ImmagineAllegati1.Image

        NumeroTMP = ContaNumeroAllegati(CLng(Val(Indice.Text)))

        If NumeroTMP > 0 Then
            Allegati.Text = "Allegati (" & NumeroTMP & ")"
            Allegati.Image = ImmagineAllegati.Image
        Else
            Allegati.Text = "Allegati ..."
            Allegati.Image = ImmagineAllegati1.Image
        End If

    End Sub

    ''' <summary>
    ''' Counts TabellaAllegati rows of type 'Produzione' whose IndiceAssociato equals the number in
    ''' Indice.Text. For the cloud archive the Access-style query text is first passed through
    ''' TraduciQueryPerSQL.
    ''' </summary>
    Public Function ContaNumeroAllegati(IndiceDocumentoTMP As Long) As Integer

        Dim SelectCommand As New OleDbCommand

        Dim Query As String = " select count(*) as SommaFile from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Produzione'"
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then
            Query = FunzioniGenerali.TraduciQueryPerSQL(Query)
        End If
        SelectCommand.CommandText = Query
        SelectCommand.Connection = DichiarazioniGenerali.ConnessioneDB

        Dim Reader As OleDbDataReader = SelectCommand.ExecuteReader

        If Reader.HasRows = True Then
            Reader.Read()

            If IsDBNull(Reader("SommaFile")) = False Then
                ContaNumeroAllegati = CInt(Reader("SommaFile"))
            Else
                ContaNumeroAllegati = 0
            End If

        Else
            ContaNumeroAllegati = 0
        End If

        Reader.Close()

    End Function

    ''' <summary>
    ''' The attachments window is told which kind of record called it before it opens, and the
    ''' button label is refreshed when it closes.
    ''' </summary>
    Private Sub Allegati_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Allegati.Click
        DichiarazioniGenerali.g_ChiChiamaFinestraAllegati = "Produzione"
        F_Allegati.ShowDialog()
        AggiornaLabelAllegati()
    End Sub

    ''' <summary>
    ''' Removes every attachment of this sheet, first from storage and then from TabellaAllegati.
    ''' The label text "Allegati ..." is used to mean there are no attachments, so nothing at all
    ''' happens in that case.
    ''' </summary>
    Public Sub CancellaAllegati()

        Dim SelectCommand As New OleDbCommand
        Dim SelectCommand2 As New OleDbCommand

        If Allegati.Text = "Allegati ..." Then

        Else
            Select Case DichiarazioniGenerali.g_TipoDatabaseUtilizzato
                Case "Access"
                    ' For Access, the whole attachments folder is deleted recursively. For
                    ' SQLServerLocale no file step is taken, and only the table rows below are
                    ' removed.
                    If Directory.Exists(DichiarazioniGenerali.PercorsoAllegatiDocumento) = True Then
                        Directory.Delete(DichiarazioniGenerali.PercorsoAllegatiDocumento, True)
                    End If
                Case "SQLServerLocale"

                Case "inCloud"

                    'cerco tutti gli allegati per la produzione
                    Dim Query As String = " select * from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Produzione'"
                    Query = FunzioniGenerali.TraduciQueryPerSQL(Query)
                    SelectCommand.CommandText = Query
                    SelectCommand.Connection = DichiarazioniGenerali.ConnessioneDB

                    Dim Reader As OleDbDataReader = SelectCommand.ExecuteReader

                    If Reader.HasRows = True Then

                        ' Each remote file sits at URLGeneraleFTP/g_CloudCode/Produzione/<sheet
                        ' index>/<Nome>. The files are deleted one by one before the folder,
                        ' because many FTP servers refuse to remove a folder that is not empty.
                        While Reader.Read()

                            DeleteFileFTP(DichiarazioniGenerali.URLGeneraleFTP & "/" & DichiarazioniGenerali.g_CloudCode & "/Produzione/" & Val(Indice.Text) & "/" & Reader("Nome"), DichiarazioniGenerali.UserFTP, DichiarazioniGenerali.PasswordFTP)

                        End While
                    End If

                    Reader.Close()

                    'cancello poi l'eventuale cartella creata
                    DeleteCartellaFTP(DichiarazioniGenerali.URLGeneraleFTP & "/" & DichiarazioniGenerali.g_CloudCode & "/Produzione/" & Val(Indice.Text), DichiarazioniGenerali.UserFTP, DichiarazioniGenerali.PasswordFTP)

            End Select

            'Scancello la tabella allegati
            DichiarazioniGenerali.g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Produzione'"
            ' The rows are deleted after the file step, whatever the database type.
            SelectCommand2.CommandText = DichiarazioniGenerali.g_Comando
            SelectCommand2.Connection = DichiarazioniGenerali.ConnessioneDB
            SelectCommand2.ExecuteNonQuery()
            SelectCommand2.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Sends one FTP DeleteFile request with the given credentials. Bad URLs and WebExceptions,
    ''' such as a file that is already gone, are swallowed so the caller's loop goes on. The
    ''' response is closed in Finally when one was received.
    ''' </summary>
    Public Sub DeleteFileFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)

        Dim ftpRequest As FtpWebRequest = Nothing, ftpResponse As FtpWebResponse = Nothing
        Try
            ftpRequest = DirectCast(System.Net.WebRequest.Create(URL), FtpWebRequest)
            ftpRequest.Credentials = New System.Net.NetworkCredential(bk, pw)
            ftpRequest.Method = WebRequestMethods.Ftp.DeleteFile
            ftpResponse = DirectCast(ftpRequest.GetResponse(), FtpWebResponse)
        Catch ex As UriFormatException
        Catch ex As System.Net.WebException
        Finally
            If ftpResponse IsNot Nothing Then
                ftpResponse.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as DeleteFileFTP, but with RemoveDirectory. A failure, for example a folder
    ''' that does not exist or is not empty, is silently ignored.
    ''' </summary>
    Public Sub DeleteCartellaFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)

        Dim ftpRequest As FtpWebRequest = Nothing, ftpResponse As FtpWebResponse = Nothing
        Try
            ftpRequest = DirectCast(System.Net.WebRequest.Create(URL), FtpWebRequest)
            ftpRequest.Credentials = New System.Net.NetworkCredential(bk, pw)
            ftpRequest.Method = WebRequestMethods.Ftp.RemoveDirectory
            ftpResponse = DirectCast(ftpRequest.GetResponse(), FtpWebResponse)
        Catch ex As UriFormatException
        Catch ex As System.Net.WebException
        Finally
            If ftpResponse IsNot Nothing Then
                ftpResponse.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Each EnabledChanged handler swaps the button to its active image with black text or its
    ''' disabled image with white text. This is why enabling or disabling these buttons is enough to
    ''' restyle them.
    ''' </summary>
    Private Sub Allegati_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Allegati.EnabledChanged
        If Allegati.Enabled = True Then
            Allegati.Image = ImmagineAllegati1.Image
            Allegati.ForeColor = Color.Black
        Else
            Allegati.Image = ImmagineAllegati0.Image
            Allegati.ForeColor = Color.White
        End If
    End Sub

    Private Sub CancellaSchedaProduzione_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellaSchedaProduzione.EnabledChanged
        If CancellaSchedaProduzione.Enabled = True Then
            CancellaSchedaProduzione.Image = ImmagineCancella1.Image
            CancellaSchedaProduzione.ForeColor = Color.Black
        Else
            CancellaSchedaProduzione.Image = ImmagineCancella0.Image
            CancellaSchedaProduzione.ForeColor = Color.White
        End If
    End Sub

    Private Sub Stampa_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.EnabledChanged
        If Stampa.Enabled = True Then
            Stampa.Image = ImmagineStampa1.Image
            Stampa.ForeColor = Color.Black
        Else
            Stampa.Image = ImmagineStampa0.Image
            Stampa.ForeColor = Color.White
        End If
    End Sub

    Private Sub Produci_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Produci.EnabledChanged
        If Produci.Enabled = True Then
            Produci.Image = ImmagineProduci1.Image
            Produci.ForeColor = Color.Black
        Else
            Produci.Image = ImmagineProduci0.Image
            Produci.ForeColor = Color.White
        End If
    End Sub

    Private Sub IndiceArticoloDaProdurre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndiceArticoloDaProdurre.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Rebuilds the bill-of-materials grid of the article in CodiceArticoloDaProdurre. The old
    ''' binding and columns are dropped, the component rows joined with their article data are
    ''' loaded in Ordinamento order, and the grid is bound to four defined columns.
    ''' </summary>
    Public Sub AggiornaGrigliaDistintaBaseArticoloDaProdurre()

        'Cancella griglia componenti DistintaBase
        GrigliaDistintaBaseArticoloDaProdurre.DataSource = Nothing
        ' With no data source the row and column counts can be set directly, which empties the
        ' grid before the new columns are added.
        GrigliaDistintaBaseArticoloDaProdurre.RowCount = 1
        GrigliaDistintaBaseArticoloDaProdurre.ColumnCount = 0
        GrigliaDistintaBaseArticoloDaProdurre.Refresh()
        ' With auto-generation off, only the four columns inserted below are shown, even though
        ' the query returns every field of both tables.
        GrigliaDistintaBaseArticoloDaProdurre.AutoGenerateColumns = False

        Dim Query As String = "Select * from TabellaDistintaBase INNER JOIN TabellaArticoli ON TabellaArticoli.Codice = TabellaDistintaBase.CodiceArticolo where CodiceArticoloComposto = ? ORDER BY Ordinamento "

        Try

            'Carica dati Griglia DistintaBase
            Dim GestioneDatiDistintaBase As New DataSet()
            Dim AdapterDistintaBase As OleDbDataAdapter
            AdapterDistintaBase = New OleDbDataAdapter(Query, DichiarazioniGenerali.ConnessioneDB)
            ' The composite article code is the only query parameter, bound to the positional "?".
            AdapterDistintaBase.SelectCommand.Parameters.AddWithValue("?", FunzioniGenerali.ConvertiInStringa(CodiceArticoloDaProdurre.Text))
            AdapterDistintaBase.Fill(GestioneDatiDistintaBase, "TabellaDistintaBase")

            'Definisco colonne visualizzabili tabellaDistintaBase
            Dim ColonnaIndiceDistintaBase As New DataGridViewTextBoxColumn
            Dim ColonnaCodiceArticoloDistintaBase As New DataGridViewTextBoxColumn
            Dim ColonnaPrezzoArticoloDistintaBase As New DataGridViewTextBoxColumn
            Dim ColonnaListino As New DataGridViewTextBoxColumn

            'Inserisco colonne visualizzabili tabellaDistintaBase
            ColonnaIndiceDistintaBase.DataPropertyName = "IndiceArticolo"
            ColonnaIndiceDistintaBase.HeaderText = "IndiceArticolo"
            ColonnaIndiceDistintaBase.Name = "IndiceArticolo"
            ColonnaCodiceArticoloDistintaBase.DataPropertyName = "CodiceArticolo"
            ColonnaCodiceArticoloDistintaBase.HeaderText = "Codice"
            ColonnaCodiceArticoloDistintaBase.Name = "CodiceArticolo"
            ColonnaPrezzoArticoloDistintaBase.DataPropertyName = "PrezzoArticolo"
            ColonnaPrezzoArticoloDistintaBase.HeaderText = "PrezzoArticolo"
            ColonnaPrezzoArticoloDistintaBase.Name = "PrezzoArticolo"
            ColonnaListino.DataPropertyName = "Listino"
            ColonnaListino.HeaderText = "Listino"
            ColonnaListino.Name = "Listino"

            GrigliaDistintaBaseArticoloDaProdurre.Columns.Insert(0, ColonnaIndiceDistintaBase)
            GrigliaDistintaBaseArticoloDaProdurre.Columns.Insert(1, ColonnaCodiceArticoloDistintaBase)
            GrigliaDistintaBaseArticoloDaProdurre.Columns.Insert(2, ColonnaPrezzoArticoloDistintaBase)
            GrigliaDistintaBaseArticoloDaProdurre.Columns.Insert(3, ColonnaListino)

            'Popola griglia distinta base
            GrigliaDistintaBaseArticoloDaProdurre.DataSource = GestioneDatiDistintaBase.Tables("TabellaDistintaBase").DefaultView
        Catch ex As Exception

            ' Any load error is shown as its message, and the grid is left empty apart from any
            ' columns already added.
            MessageBox.Show(ex.Message)

        Finally

        End Try

        GrigliaDistintaBaseArticoloDaProdurre.ClearSelection()

    End Sub

End Class
