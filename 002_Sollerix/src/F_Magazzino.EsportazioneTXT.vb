' Reads article images stored in the database and either returns them as Base64 text or writes
' them to a folder as .bmp files. It also exports the rows of the article grid to delimited text
' files. Both export handlers walk every grid row and every visible, non-image column, turning
' Boolean cells into 1 or 0 and passing other cells through PulisciStringaPerEsportazioniInTXT.
' They write one line per row while advancing ProgressBarMenu, and TimerProgressBarEsportazione
' later resets that bar. The remaining menu handlers pass bulk changes for the displayed articles
' to other methods of the form, and all database reads share the ConnessioneDB connection.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.globalization


Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form


#Region "Comandi diversi"


    ''' <summary>
    ''' Returns the Base64 text of the image stored for IndiceTMP with tipo 'ImmagineArticolo'. It
    ''' returns "" when no row matches, when the stored bytes are empty, or when any error is
    ''' raised, because the Catch discards the error and the initial value is returned.
    ''' </summary>
    Public Function ConvertiImmagineArticoloInDBInStringaBase64(ByVal IndiceTMP As Long) As String
        Dim Sql As String = "SELECT * FROM TabellaImmagini where indiceAssociato = " & IndiceTMP & " and tipo = 'ImmagineArticolo' "
        Dim Risultato As String = ""
        Dim Leggi As OleDbDataReader = Nothing

        Try
            Dim Com As OleDbCommand = New OleDbCommand(Sql, ConnessioneDB)
            Dim BufferSize As Integer = 300000
            Dim Buffer(BufferSize - 1) As Byte
            Leggi = Com.ExecuteReader(CommandBehavior.SequentialAccess)


            If Leggi.HasRows Then

                ' Only the first matching row is read, so any further images stored for the same
                ' index are ignored.
                Leggi.Read()


                Dim Foto() As Byte = Leggi.Item("Immagine")

                If Foto.Length > 0 Then

                    Risultato = Convert.ToBase64String(Foto)
                Else

                End If

            End If

        Catch ex As Exception

        Finally
            ' Closing the reader in Finally releases it even after a failure, since an OleDb
            ' connection cannot run another command while one of its readers is still open.
            If Leggi IsNot Nothing Then Leggi.Close()
        End Try

        Return Risultato
    End Function

    ''' <summary>
    ''' Writes the image stored for the index held in NomeImmagine to a file named PercorsoTMP &amp;
    ''' NomeImmagine &amp; ".bmp". For example, "C:\Img\" and "42" give C:\Img\42.bmp, so
    ''' PercorsoTMP must already end with a path separator. Nothing is written when there is no row,
    ''' the bytes are empty, or an error occurs.
    ''' </summary>
    Sub SalvaImmagineInCartella(ByVal PercorsoTMP As String, ByVal NomeImmagine As String)


        ' ---- carica l'immagine nel percorso specificato --- 


        Dim Sql As String = "SELECT * FROM TabellaImmagini where indiceAssociato = ? and tipo = 'ImmagineArticolo' "
        Dim Leggi As OleDbDataReader = Nothing

        Try
            Dim Com As OleDbCommand = New OleDbCommand(Sql, ConnessioneDB)
            ' CLng turns the file name into the numeric index, so a non-numeric NomeImmagine
            ' throws here and the Catch ends the method without writing anything.
            Com.Parameters.AddWithValue("?", CLng(NomeImmagine))
            Dim BufferSize As Integer = 300000
            Dim Buffer(BufferSize - 1) As Byte
            Leggi = Com.ExecuteReader(CommandBehavior.SequentialAccess)


            If Leggi.HasRows Then

                Leggi.Read()


                Dim Foto() As Byte = Leggi.Item("Immagine")

                If Foto.Length > 0 Then

                    ' The stored bytes are written unchanged under a fixed .bmp extension, and
                    ' WriteAllBytes replaces any existing file with the same name.
                    System.IO.File.WriteAllBytes(PercorsoTMP & NomeImmagine & ".bmp", Foto)
                Else

                End If

            End If

        Catch ex As Exception

        Finally
            If Leggi IsNot Nothing Then Leggi.Close()
        End Try

    End Sub

#End Region

#Region "Esportazione"

    ''' <summary>
    ''' Exports a tab-separated file with the suggested name ElencoArticoli and records the
    ''' operation in the log. It is offered only when g_Attivato is set; otherwise the licence form
    ''' is shown instead.
    ''' </summary>
    Private Sub InTXTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InTXTToolStripMenuItem.Click

        ' solo la visibile save senza separatori 

        On Error GoTo ControlloErrore

        Dim NumeroRiga As Integer
        Dim NumeroColonna As Integer
        Dim SeparatoreTMP As String
        Dim NomeCampoTMP As String = ""
        Dim SuperCampoTMP As String
        Dim Continua As Boolean

        SeparatoreTMP = ""

        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            ' The form is closed first because ShowDialog throws on a form that is already
            ' visible.
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        SeparatoreTMP = vbTab

        ' Setting Maximum to the row count makes the one-per-row increment reach exactly full at
        ' the end of the loop.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = "ElencoArticoli"
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"

        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)


        Dim NomeFile As String

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            NomeFile = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Me.Refresh()

        ' CreateText overwrites an existing file and writes UTF-8 text.
        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(NomeFile)

        For NumeroRiga = 0 To Griglia.RowCount - 1

            NomeCampoTMP = ""
            SuperCampoTMP = ""
            For NumeroColonna = 0 To Griglia.ColumnCount - 1

                ' qui esporto solo i campi che sono visualizzati nella griglia per l'utente 

                If Griglia.Columns(NumeroColonna).Visible = True And Griglia.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValueType.Name <> "Image" Then

                    ' Boolean cells are written as 1 or 0 by comparing their formatted text with
                    ' "True"; any other formatted value gives 0.
                    If Griglia.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue = "True" Then
                            SuperCampoTMP = "1"
                        Else
                            SuperCampoTMP = "0"
                        End If
                    Else

                        ' pulisce il campo da caratteri che possono creare problemi in sede di esportazione 

                        SuperCampoTMP = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue))
                    End If

                    ' The separator goes only between values, never before the first one. For
                    ' example, visible cells "A1", "Vite" and a checked box give the line
                    ' A1<tab>Vite<tab>1.
                    If NomeCampoTMP = "" Then
                        NomeCampoTMP = SuperCampoTMP
                    Else
                        NomeCampoTMP = NomeCampoTMP & SeparatoreTMP & SuperCampoTMP
                    End If
                End If
            Next

            objWriter.WriteLine(NomeCampoTMP)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint and keeps the window responsive while a long
            ' grid is written.
            Application.DoEvents()
        Next

        objWriter.Close()

        If g_DisabilitaLogOperazioni = False Then
            Call ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione articoli di magazzino", False)
        End If

        Me.Cursor = Cursors.Default

        ' Continua becomes True only inside the error handler, so this message appears only when
        ' no error occurred during the export.
        If Continua = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If

        ' The bar stays full until the timer's first tick resets it.
        TimerProgressBarEsportazione.Start()

        On Error GoTo 0
        Exit Sub

ControlloErrore:

        ' Error 57 aborts the export: ChiudiEsportazione closes the writer and the user is told
        ' the file is in use. Any other error shows the warning only once, guarded by Continua,
        ' and Resume Next continues with the statement after the one that failed.
        If Err.Number = 57 Then '  Device I/O error.
            ChiudiEsportazione(Nothing, objWriter)
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Continua = False Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If

        Continua = True

        Resume Next

    End Sub

    ''' <summary>
    ''' Performs the same export as the menu command, but the separator comes from the delimiter
    ''' options and the suggested file name is empty. Unlike the menu command, it has no activation
    ''' check and writes no log entry.
    ''' </summary>
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click

        ' esporta il file in txt

        On Error GoTo ControlloErrore

        Dim NumeroRiga As Integer
        Dim NumeroColonna As Integer
        Dim SeparatoreTMP As String
        Dim NomeCampoTMP As String = ""
        Dim SuperCampoTMP As String
        Dim Continua As Boolean

        SeparatoreTMP = ""

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' When neither option is checked, SeparatoreTMP stays "" and the values of each row are
        ' joined with nothing between them.
        If DelimitatorePuntoeVirgola.Checked Then
            SeparatoreTMP = ";"
        End If

        ' This test comes after the semicolon one, so Tab wins when both options are checked.
        If DelimitatoreTab.Checked Then
            SeparatoreTMP = vbTab
        End If

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"

        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        Dim NomeFile As String

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            NomeFile = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Me.Refresh()

        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(NomeFile)

        For NumeroRiga = 0 To Griglia.RowCount - 1

            NomeCampoTMP = ""
            SuperCampoTMP = ""
            For NumeroColonna = 0 To Griglia.ColumnCount - 1

                ' qui esporto solo i campi che sono visualizzati nella griglia per l'utente 

                If Griglia.Columns(NumeroColonna).Visible = True And Griglia.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValueType.Name <> "Image" Then

                    If Griglia.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue = "True" Then
                            SuperCampoTMP = "1"
                        Else
                            SuperCampoTMP = "0"
                        End If
                    Else

                        ' pulisce il campo da caratteri che possono creare problemi in sede di esportazione 

                        SuperCampoTMP = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(NumeroRiga).Cells(NumeroColonna).FormattedValue))
                    End If

                    If NomeCampoTMP = "" Then
                        NomeCampoTMP = SuperCampoTMP
                    Else
                        NomeCampoTMP = NomeCampoTMP & SeparatoreTMP & SuperCampoTMP
                    End If
                End If
            Next

            objWriter.WriteLine(NomeCampoTMP)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            Application.DoEvents()
        Next

        objWriter.Close()

        Me.Cursor = Cursors.Default

        If Continua = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If

        TimerProgressBarEsportazione.Start()

        On Error GoTo 0
        Exit Sub

ControlloErrore:

        ' Uses the same error policy as the menu export: error 57 stops and closes the file, while
        ' other errors warn once and resume with the next statement.
        If Err.Number = 57 Then '  Device I/O error.
            ChiudiEsportazione(Nothing, objWriter)
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Continua = False Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If

        Continua = True
        Resume Next
    End Sub

    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click

        On Error Resume Next

        ' The text is placed in the shared global before F_Informazioni is shown modally.
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The timer stops itself on its first tick, so the bar is reset once per export.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub
#End Region



    ''' <summary>
    ''' The two state handlers differ only in the literal they pass to
    ''' ModificaStatoArticoliVisualizzati.
    ''' </summary>
    Private Sub AttivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttivoToolStripMenuItem.Click
        Call ModificaStatoArticoliVisualizzati("Attivo")
    End Sub

    Private Sub NonAttivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NonAttivoToolStripMenuItem.Click
        Call ModificaStatoArticoliVisualizzati("Non Attivo")
    End Sub

    ''' <summary>
    ''' The two movement handlers likewise differ only in the literal they pass to
    ''' ModificaMovimentazioneGiacenzeArticoliVisualizzati.
    ''' </summary>
    Private Sub MovimentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimentaToolStripMenuItem.Click
        Call ModificaMovimentazioneGiacenzeArticoliVisualizzati("Movimenta")
    End Sub

    Private Sub NonMovimentareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NonMovimentareToolStripMenuItem.Click
        Call ModificaMovimentazioneGiacenzeArticoliVisualizzati("Non Movimentare")
    End Sub


    ''' <summary>
    ''' Asks for a minimum stock value for every displayed article. InputBox returns "" both on
    ''' Cancel and on empty input, and either one cancels the operation. Otherwise the text is
    ''' converted with ConvertiInNumero, the log is written unless disabled, and
    ''' AggiornareContenutiGroupBoxInfoAvvio is raised.
    ''' </summary>
    Private Sub ScortaMinimaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScortaMinimaToolStripMenuItem.Click
        Dim TMP As String
        TMP = InputBox("Scorta minima da impostare agli articoli visualizzati nel magazzino:", "Scorta minima")

        If TMP = "" Then
            MsgBox("Operazione annullata!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Call ModificaScortaMinimaArticoliVisualizzati(ConvertiInNumero(TMP))

        If g_DisabilitaLogOperazioni = False Then
            Call ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica scorta minima articoli di magazzino", False)
        End If

        AggiornareContenutiGroupBoxInfoAvvio = True
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the minimum stock handler, applying the entered reorder quantity
    ''' to the displayed articles.
    ''' </summary>
    Private Sub ImpostaQuantitàDiRiordinoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpostaQuantitàDiRiordinoToolStripMenuItem.Click
        Dim TMP As String
        TMP = InputBox("Quantità di riordino da impostare agli articoli visualizzati nel magazzino:", "Quantita riordino")

        If TMP = "" Then
            MsgBox("Operazione annullata!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Call ModificaQuantitaRiordinoArticoliVisualizzati(ConvertiInNumero(TMP))

        If g_DisabilitaLogOperazioni = False Then
            Call ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica quantità di riordino articoli di magazzino", False)
        End If

        AggiornareContenutiGroupBoxInfoAvvio = True
    End Sub

End Class
