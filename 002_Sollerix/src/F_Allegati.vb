Imports System.Windows.Forms.ListViewItem
Imports System.Data.OleDb
Imports System.IO
Imports System.Math
Imports System.Net
Imports System.Threading
Imports System.Nullable

''' <summary>
''' Form that lists, adds, opens and deletes the attachments of one record owned by another form. It
''' stores the files according to g_TipoDatabaseUtilizzato: "Access" copies them into a local
''' folder, "SQLServerLocale" keeps them as base64 text inside TabellaAllegati, and "inCloud"
''' uploads them to an FTP folder. In all three modes a TabellaAllegati row keyed by IndiceAssociato
''' and Tipo is written for each attachment, and CaricaFile builds the list from those rows.
''' </summary>
Public Class F_Allegati

#Region " Dichiarazioni generali "

    ''' <summary>
    ''' The nine groups are the sections of ListView1. AggiornaFile assigns each item to one of them
    ''' from the extension at the end of its name, and GruppoFILE catches every extension not
    ''' listed.
    ''' </summary>
    Dim GruppoPDF As New ListViewGroup("File PDF")
    Dim GruppoWord As New ListViewGroup("File Word")
    Dim GruppoImmagini As New ListViewGroup("File Immagini")
    Dim GruppoTXT As New ListViewGroup("File Testo")
    Dim GruppoEXCEL As New ListViewGroup("Foglio di calcolo")
    Dim GruppoXML As New ListViewGroup("File XML")
    Dim GruppoZIP As New ListViewGroup("File ZIP")
    Dim GruppoRAR As New ListViewGroup("File RAR")
    Dim GruppoFILE As New ListViewGroup("File sconosciuto")
    ''' <summary>
    ''' The image keys added in Load ("PDF", "TXT", "WORD", "IMG", "EXCEL", "XML", "ZIP", "RAR",
    ''' "FILE") are the same category codes stored in the Estensione column. A new category needs a
    ''' matching key here, a case in CaricaFile and a case in every extension Select.
    ''' </summary>
    Private ListaIcone As New ImageList

    ''' <summary>
    ''' Per-file limit in MB, compared with the ConvertiByteinMB result before any copy, upload or
    ''' insert happens.
    ''' </summary>
    Dim DimensioneMaxAllegato As Double = 5
    ''' <summary>
    ''' Set by UploadFTP and read by the caller immediately after the call, to decide whether to go
    ''' on and record the attachment.
    ''' </summary>
    Dim UploadAndatoABuonFine As Boolean
    ''' <summary>
    ''' Quota in MB for the sum returned by DimensioneTotaleFileAllegati. It also becomes the
    ''' Maximum of ProgressBarSpazioOccupato.
    ''' </summary>
    Dim MaxMBAllegabili As Double = 2048
    ''' <summary>
    ''' Recomputed after every insert and delete. While it is True, both the drag-and-drop path and
    ''' the file dialog refuse new attachments.
    ''' </summary>
    Dim SuperataDimensioneMaxMBAllegati As Boolean

    ''' <summary>
    ''' Key of the owning record, read in Load from the calling form. It is concatenated into every
    ''' TabellaAllegati query and becomes the last segment of the FTP folder path.
    ''' </summary>
    Dim IndiceAssociato As Long

#End Region

#Region " Eventi form "

    ''' <summary>
    ''' Removes the attachment folders when they hold nothing useful. On Error Resume Next
    ''' suppresses errors here, such as a missing folder or First on an empty file list, so that the
    ''' form can still close.
    ''' </summary>
    Private Sub F_Allegati_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        On Error Resume Next
        ' The folder is deleted with its contents when its first file name is empty or is the
        ' Thumbs.db cache file.
        If Directory.GetFiles(PercorsoAllegatiDocumento).First = "" Or Directory.GetFiles(PercorsoAllegatiDocumento).First = PercorsoAllegatiDocumento & "\Thumbs.db" Then
            Directory.Delete(PercorsoAllegatiDocumento, True)
        End If

        If Directory.GetFiles(PercorsoAllegatiManutenzione).First = "" Or Directory.GetFiles(PercorsoAllegatiManutenzione).First = PercorsoAllegatiManutenzione & "\Thumbs.db" Then
            Directory.Delete(PercorsoAllegatiManutenzione, True)
        End If

        ' Items and the list box are cleared because the same form instance may be shown again for
        ' a different record.
        ListView1.Clear()
        ListBox1.Items.Clear()

        StatoConnessioneFTP.Text = "Disconnesso"
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Order matters in this handler. IndiceAssociato must be set before UrlFTP is built, and the
    ''' icons and groups must be registered before CaricaFile adds items that refer to them.
    ''' </summary>
    Private Sub F_Allegati_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SuperataDimensioneMaxMBAllegati = False

        ' g_ChiChiamaFinestraAllegati identifies the calling form. The same string is also stored
        ' as the Tipo column and used as a folder name on the FTP server. Val turns an empty index
        ' box into 0, and Case Else leaves IndiceAssociato unchanged.
        Select Case g_ChiChiamaFinestraAllegati
            Case "Documenti"
                Me.Text = "Allegati documento - (ver. Beta)"
                IndiceAssociato = Val(F_Documenti.Indice.Text)
            Case "Anagrafiche"
                Me.Text = "Allegati anagrafica - (ver. Beta)"
                IndiceAssociato = Val(F_SchedaAnagrafica.Indice.Text)
            Case "Articoli"
                Me.Text = "Allegati articolo - (ver. Beta)"
                IndiceAssociato = Val(F_SchedaArticolo.Indice.Text)
            Case "Memo"
                Me.Text = "Allegati memo - (ver. Beta)"
                IndiceAssociato = Val(F_Memo.IndiceMemo.Text)
            Case "Commesse"
                Me.Text = "Allegati commesse - (ver. Beta)"
                IndiceAssociato = Val(F_Commessa.IndiceCommessa.Text)
            Case "Automezzi Aziendali"
                Me.Text = "Allegati automezzi - (ver. Beta)"
                IndiceAssociato = Val(F_SchedaAutomezzo.Indice.Text)
            Case "Manutenzione Automezzi Aziendali"
                Me.Text = "Allegati manutenzioni automezzi - (ver. Beta)"
                IndiceAssociato = Val(F_SchedaAutomezzo.IndiceManutenzione.Text)
            Case "Produzione"
                Me.Text = "Allegati produzione - (ver. Beta)"
                IndiceAssociato = Val(F_SchedaProduzione.Indice.Text)
            Case "SchedaAssistenza"
                Me.Text = "Allegati assistenza - (ver. Beta)"
                IndiceAssociato = Val(F_SchedaAssistenza.Indice.Text)
            Case Else

        End Select

        ' Remote folder for this record. For example, with g_CloudCode C, caller "Memo" and index
        ' 12, the result is URLGeneraleFTP/C/Memo/12.
        UrlFTP = URLGeneraleFTP & "/" & g_CloudCode & "/" & g_ChiChiamaFinestraAllegati & "/" & IndiceAssociato

        Me.Width = 425
        Me.Height = 538

        ' An item created with one of these keys as its image key shows that icon in LargeIcon
        ' view.
        ListaIcone.Images.Add("PDF", ImmaginePDF.Image)
        ListaIcone.Images.Add("TXT", ImmagineTXT.Image)
        ListaIcone.Images.Add("WORD", ImmagineWord.Image)
        ListaIcone.Images.Add("IMG", ImmagineIMG.Image)
        ListaIcone.Images.Add("EXCEL", ImmagineExcel.Image)
        ListaIcone.Images.Add("XML", ImmagineXML.Image)
        ListaIcone.Images.Add("ZIP", ImmagineZip.Image)
        ListaIcone.Images.Add("RAR", ImmagineRar.Image)
        ListaIcone.Images.Add("FILE", ImmagineFile.Image)
        ' The groups must belong to ListView1 before AggiornaFile can assign items to them.
        Me.ListView1.Groups.Add(GruppoPDF)
        Me.ListView1.Groups.Add(GruppoWord)
        Me.ListView1.Groups.Add(GruppoImmagini)
        Me.ListView1.Groups.Add(GruppoTXT)
        Me.ListView1.Groups.Add(GruppoEXCEL)
        Me.ListView1.Groups.Add(GruppoXML)
        Me.ListView1.Groups.Add(GruppoZIP)
        Me.ListView1.Groups.Add(GruppoRAR)
        Me.ListView1.Groups.Add(GruppoFILE)

        ' Every group's ListView is ListView1, so each of these lines sets the same
        ' LargeImageList.
        GruppoPDF.ListView.LargeImageList = ListaIcone
        GruppoWord.ListView.LargeImageList = ListaIcone
        GruppoImmagini.ListView.LargeImageList = ListaIcone
        GruppoTXT.ListView.LargeImageList = ListaIcone
        GruppoEXCEL.ListView.LargeImageList = ListaIcone
        GruppoXML.ListView.LargeImageList = ListaIcone
        GruppoZIP.ListView.LargeImageList = ListaIcone
        GruppoRAR.ListView.LargeImageList = ListaIcone
        GruppoFILE.ListView.LargeImageList = ListaIcone

        ' Fills the list from the database. The quota check that follows then also updates the
        ' space label and bar.
        CaricaFile()

        ' The quota covers all attachments in the table, so a record with no files can still be
        ' blocked from adding new ones.
        If DimensioneTotaleFileAllegati() >= MaxMBAllegabili Then
            SuperataDimensioneMaxMBAllegati = True
        Else
            SuperataDimensioneMaxMBAllegati = False
        End If

        ' The label shows the per-file limit held in DimensioneMaxAllegato.
        LabelDimensioneMaxFile.Text = "Dim. max file: " & DimensioneMaxAllegato & " MB"

        DeselezionaFile()

    End Sub

#End Region

#Region " Carica file in listview "

    ''' <summary>
    ''' Rebuilds ListView1 from the TabellaAllegati rows that match this record and caller. Each
    ''' row's Estensione code chooses the icon, AggiornaFile then puts each item into a group, and
    ''' CopriVisualizzaListView toggles the empty-list picture.
    ''' </summary>
    Sub CaricaFile()

        Dim Comando As New OleDb.OleDbCommand
        Dim TabellaAllegati As OleDb.OleDbDataReader

        ListView1.Clear()

        ' OleDb binds "?" placeholders by position rather than by name, so the single parameter
        ' added next fills Tipo. IndiceAssociato is numeric and is written straight into the text.
        g_Comando = " select Estensione, Nome from TabellaAllegati where IndiceAssociato = " & IndiceAssociato & " and Tipo = ?"
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("@Tipo", g_ChiChiamaFinestraAllegati)
        Comando.Connection = ConnessioneDB
        TabellaAllegati = Comando.ExecuteReader
        If TabellaAllegati.HasRows Then

            Do While TabellaAllegati.Read

                ' Rows written with a raw extension, such as ".csv", match none of these codes and
                ' get the generic FILE icon.
                Select Case TabellaAllegati("Estensione")
                    Case "XML"
                        InserisciInListView(TabellaAllegati("Nome"), "XML")
                    Case "TXT"
                        InserisciInListView(TabellaAllegati("Nome"), "TXT")
                    Case "IMG"
                        InserisciInListView(TabellaAllegati("Nome"), "IMG")
                    Case "PDF"
                        InserisciInListView(TabellaAllegati("Nome"), "PDF")
                    Case "WORD"
                        InserisciInListView(TabellaAllegati("Nome"), "WORD")
                    Case "EXCEL"
                        InserisciInListView(TabellaAllegati("Nome"), "EXCEL")
                    Case "ZIP"
                        InserisciInListView(TabellaAllegati("Nome"), "ZIP")
                    Case "RAR"
                        InserisciInListView(TabellaAllegati("Nome"), "RAR")
                    Case Else
                        InserisciInListView(TabellaAllegati("Nome"), "FILE")
                End Select

            Loop

        End If

        ' The reader is closed before the list is regrouped, so the shared connection is free for
        ' the next command.
        TabellaAllegati.Close()
        AggiornaFile()
        CopriVisualizzaListView()

    End Sub

#End Region

#Region " Funzione calcola dimensione totale degli allegati "

    ''' <summary>
    ''' Returns the total size in MB of every row in TabellaAllegati with Indice &gt; 0, across all
    ''' records and callers, not only this one. It also refreshes the status label and the space bar
    ''' as a side effect.
    ''' </summary>
    Function DimensioneTotaleFileAllegati() As Double

        Dim Comando As New OleDb.OleDbCommand
        Dim TabellaAllegati As OleDb.OleDbDataReader
        Dim SommaDimensioni As Double
        DimensioneTotaleFileAllegati = 0

        g_Comando = "Select sum(Dimensione) as SommaDimensioni from TabellaAllegati where Indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        TabellaAllegati = Comando.ExecuteReader

        If TabellaAllegati.HasRows Then
            TabellaAllegati.Read()
            ' SUM over zero rows yields NULL, which is treated as 0 bytes.
            If Not IsDBNull(TabellaAllegati("SommaDimensioni")) Then
                SommaDimensioni = TabellaAllegati("SommaDimensioni")
            Else
                SommaDimensioni = 0
            End If
        End If

        TabellaAllegati.Close()

        DimensioneTotaleFileAllegati = ConvertiByteinMB(SommaDimensioni)

        ToolStripStatusLabel2.Text = DimensioneTotaleFileAllegati & " di " & MaxMBAllegabili & " MB"

        ProgressBarSpazioOccupato.Maximum = MaxMBAllegabili
        ' The bar value is capped at the maximum. For example, a total of 2100 MB shows a full bar
        ' at 2048, while the label still reads "2100 di 2048 MB".
        ProgressBarSpazioOccupato.Value = Math.Min(DimensioneTotaleFileAllegati, MaxMBAllegabili)

    End Function

#End Region

#Region " Inserisce in listview, per visualizzare il file gestito "

    ''' <summary>
    ''' The ListViewItem(text, imageKey) overload looks the icon up by key in ListaIcone. The item
    ''' text is the stored file name, which later handlers reuse as a path segment and as a lookup
    ''' key.
    ''' </summary>
    Sub InserisciInListView(NomeFileTMP As String, EstensioneTMP As String)

        Dim FileListview As New ListViewItem(NomeFileTMP, EstensioneTMP)
        ListView1.Items.AddRange(New ListViewItem() {FileListview})

    End Sub

#End Region

#Region " Visualizza icona trascina file "

    ''' <summary>
    ''' Shows the "drag files here" picture only while the list is empty.
    ''' </summary>
    Sub CopriVisualizzaListView()

        If ListView1.Items.Count > 0 Then
            ListView1.BackgroundImage = Nothing
        Else
            ListView1.BackgroundImage = ImmagineTrascinaFile.Image
        End If

    End Sub

#End Region

#Region " Listview "

    ''' <summary>
    ''' Opens every selected item. How the file is reached depends on the storage mode: a local copy
    ''' in the attachment folder, a temporary file decoded from the database, or a temporary file
    ''' downloaded over FTP.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick

        Dim Contatore As Integer

        For Contatore = 0 To ListView1.Items.Count - 1

            If ListView1.Items(Contatore).Selected Then

                Select Case g_TipoDatabaseUtilizzato

                    Case "Access"
                        ' Maintenance attachments live in their own folder. Every other caller
                        ' uses PercorsoAllegatiDocumento.
                        If g_ChiChiamaFinestraAllegati <> "Manutenzione Automezzi Aziendali" Then
                            If File.Exists(PercorsoAllegatiDocumento & "\" & ListView1.Items(Contatore).Text) Then
                                System.Diagnostics.Process.Start(PercorsoAllegatiDocumento & "\" & ListView1.Items(Contatore).Text)
                            Else
                                MsgBox("File non trovato!", MsgBoxStyle.Critical)
                            End If
                        Else
                            If File.Exists(PercorsoAllegatiManutenzione & "\" & ListView1.Items(Contatore).Text) Then
                                System.Diagnostics.Process.Start(PercorsoAllegatiManutenzione & "\" & ListView1.Items(Contatore).Text)
                            Else
                                MsgBox("File non trovato!", MsgBoxStyle.Critical)
                            End If
                        End If

                    Case "SQLServerLocale"
                        ' Decodes the stored base64 content into the shared temporary folder and
                        ' opens it there.
                        DownloadSQLServerLocale(ListView1.Items(Contatore).Text)

                    Case "inCloud"
                        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                        ' The full FTP address is kept in FileSelezionatoFTP before the download
                        ' starts.
                        FileSelezionatoFTP.Text = UrlFTP & "/" & ListView1.Items(Contatore).Text
                        DownloadFTP(FileSelezionatoFTP.Text, UserFTP, PasswordFTP)
                        Me.Cursor = System.Windows.Forms.Cursors.Default

                    Case Else

                End Select

            End If
        Next

    End Sub

    ''' <summary>
    ''' Only file drops from the shell are accepted. Any other dragged data shows the "no drop"
    ''' cursor.
    ''' </summary>
    Private Sub ListView1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Attaches each dropped file in turn. For each file it checks the limits, stores the file
    ''' according to the storage mode, records the TabellaAllegati row and reloads the list. No
    ''' FileEsistente check is made here. A repeated name overwrites the local copy (File.Copy with
    ''' True) or reaches the update branch of ScriviFileInTabellaAllegati.
    ''' </summary>
    Private Sub ListView1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop

        Dim files() As String = e.Data.GetData("FileDrop", False)
        Dim Dimensione As Double
        Dim FileToImport As System.IO.FileInfo
        Dim arraylist1 As New ArrayList

        ' The quota flag is checked once for the whole drop, not again for each file.
        If SuperataDimensioneMaxMBAllegati Then
            MsgBox("Dimensione max allegati raggiunta, impossibile allegare ulteriori file!", MsgBoxStyle.Critical)
        Else

            For Cont = 0 To files.Length - 1

                Dim fileinformation As New System.IO.FileInfo(files(Cont))

                ' Thumbs.db is skipped silently. It often appears when files are dragged from an
                ' Explorer folder view.
                If fileinformation.Name <> "Thumbs.db" Then

                    ' Folders and files without an extension have an empty Extension, and .lnk
                    ' shortcuts are rejected too. Both end up with the "solo file" message.
                    If fileinformation.Extension <> Nothing And UCase(fileinformation.Extension) <> ".LNK" Then

                        FileToImport = My.Computer.FileSystem.GetFileInfo(fileinformation.FullName)
                        Dimensione = ConvertiByteinMB(FileToImport.Length)

                        ' A file that is too large, or an .exe, ends the whole drop. Files earlier
                        ' in the array have already been stored and stay attached.
                        If Dimensione > DimensioneMaxAllegato Then
                            MsgBox("File troppo grande!", MsgBoxStyle.Critical)
                            Exit Sub
                        ElseIf LCase(FileToImport.Extension) = ".exe" Then
                            MsgBox("Non è possibile allegare questo tipo di file!", MsgBoxStyle.Critical)
                            Exit Sub
                        End If

                        ' Only local storage needs folders created beforehand, from the general
                        ' attachment folder down to the maintenance folder.
                        Select Case g_TipoDatabaseUtilizzato

                            Case "Access"
                                If Not Directory.Exists(PercorsoAllegati) Then
                                    Directory.CreateDirectory(PercorsoAllegati)
                                End If
                                If Not Directory.Exists(PercorsoAllegatiDocumento) Then
                                    Directory.CreateDirectory(PercorsoAllegatiDocumento)
                                End If
                                If g_ChiChiamaFinestraAllegati = "Manutenzione Automezzi Aziendali" Then
                                    If Not Directory.Exists(PercorsoAllegatiManutenzione) Then
                                        Directory.CreateDirectory(PercorsoAllegatiManutenzione)
                                    End If
                                End If

                            Case "SQLServerLocale"
                                ' Non deve creare cartella

                            Case "inCloud" ' Cartella viene creata nel momento in cui si esegue l'upload del file

                            Case Else

                        End Select

                        arraylist1.Add(files(Cont))

                        ' Storage comes before the database row, so a failed upload leaves no row
                        ' pointing to a missing remote file.
                        Select Case g_TipoDatabaseUtilizzato

                            Case "Access"
                                If g_ChiChiamaFinestraAllegati <> "Manutenzione Automezzi Aziendali" Then
                                    File.Copy(fileinformation.FullName, PercorsoAllegatiDocumento & "\" & fileinformation.Name, True)
                                Else
                                    File.Copy(fileinformation.FullName, PercorsoAllegatiManutenzione & "\" & fileinformation.Name, True)
                                End If

                            Case "SQLServerLocale"
                                ' Non copia nessun file

                            Case "inCloud"
                                ' The remote name is the dropped file's name appended to this
                                ' record's folder URL. A failed upload ends the loop and skips the
                                ' remaining files.
                                UploadFTP(fileinformation.FullName, UrlFTP & "/" & System.IO.Path.GetFileName(fileinformation.FullName), UserFTP, PasswordFTP)
                                If UploadAndatoABuonFine = False Then
                                    MsgBox("Upload file non riuscito, ritentare l'operazione in un secondo momento!", MsgBoxStyle.Exclamation)
                                    Exit Sub
                                End If

                            Case Else

                        End Select

                        ' Maps the extension to the category code that CaricaFile and the delete
                        ' path expect. In the SQLServerLocale mode the content itself goes into
                        ' the row. In the other modes only the metadata is written, because the
                        ' file has already been copied or uploaded.
                        Select Case LCase(fileinformation.Extension)

                            Case ".xml"
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "XML", fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "XML", fileinformation.Length)
                                End If

                            Case ".txt"
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "TXT", fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "TXT", fileinformation.Length)
                                End If

                            Case ".jpg", ".jpeg", ".png", ".bmp", ".gif", ".psd"
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "IMG", fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "IMG", fileinformation.Length)
                                End If

                            Case ".pdf"
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "PDF", fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "PDF", fileinformation.Length)
                                End If

                            Case ".doc", ".docx"
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "WORD", fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "WORD", fileinformation.Length)
                                End If

                            Case ".xls", ".xlsx"
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "EXCEL", fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "EXCEL", fileinformation.Length)
                                End If

                            Case ".zip"
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "ZIP", fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "ZIP", fileinformation.Length)
                                End If

                            Case ".rar"
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "RAR", fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, "RAR", fileinformation.Length)
                                End If

                            ' Unknown extensions are stored as they are, for example ".csv", with
                            ' the leading dot and the original case.
                            Case Else
                                If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                    UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, fileinformation.Extension, fileinformation.Length, fileinformation.FullName)
                                Else
                                    ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, fileinformation.Name, fileinformation.Extension, fileinformation.Length)
                                End If

                        End Select

                    Else

                        ' This message comes from the extension test, so it appears for folders as
                        ' well as for files without an extension.
                        MsgBox("Attenzione, è possibile importare solo file!", MsgBoxStyle.Critical)

                    End If

                End If

                ' The list is reloaded after each file, so that it reflects whatever was stored
                ' before a later file stops the loop.
                CaricaFile()

            Next

            CopriVisualizzaListView()
            AggiornaFile()
            DeselezionaFile()
            ListView1.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Attaches a single file chosen in a dialog, following the same checks, storage steps and
    ''' category mapping as the drop handler. Unlike the drop handler, it first skips any name
    ''' already shown in the list.
    ''' </summary>
    Private Sub SelezionaFile_Click(sender As Object, e As EventArgs) Handles SelezionaFile.Click

        DeselezionaFile()

        If SuperataDimensioneMaxMBAllegati Then
            MsgBox("Dimensione max allegati raggiunta, impossibile allegare ulteriori file!", MsgBoxStyle.Critical)
        Else

            Dim FileAllegatoInfo As System.IO.FileInfo
            Dim EstensioneFileAllegato As String
            Dim Dimensione As Double

            OpenFileDialog1.Filter = "File|*.*|Tutti i file|*.*"""
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Title = "Seleziona il file da allegare ..."
            OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' A file whose name is already listed is skipped without a message. The list is
                ' still reloaded below.
                If Not FileEsistente(OpenFileDialog1.SafeFileName) Then

                    FileAllegatoInfo = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName)
                    Dimensione = ConvertiByteinMB(FileAllegatoInfo.Length)
                    If Dimensione > DimensioneMaxAllegato Then
                        MsgBox("File troppo grande!", MsgBoxStyle.Critical)
                        Exit Sub
                    ElseIf LCase(FileAllegatoInfo.Extension) = ".exe" Then
                        MsgBox("Non è possibile allegare questo tipo di file!", MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                    Select Case g_TipoDatabaseUtilizzato

                        Case "Access"
                            If Not Directory.Exists(PercorsoAllegati) Then
                                Directory.CreateDirectory(PercorsoAllegati)
                            End If
                            If Not Directory.Exists(PercorsoAllegatiDocumento) Then
                                Directory.CreateDirectory(PercorsoAllegatiDocumento)
                            End If
                            If g_ChiChiamaFinestraAllegati = "Manutenzione Automezzi Aziendali" Then
                                If Not Directory.Exists(PercorsoAllegatiManutenzione) Then
                                    Directory.CreateDirectory(PercorsoAllegatiManutenzione)
                                End If
                            End If

                        Case "SQLServerLocale"
                            ' Non deve creare cartella

                        Case "inCloud" ' Cartella viene creata nel momento in cui si esegue l'upload del file

                        Case Else

                    End Select

                    ' Takes the last four characters if a dot sits four characters from the end,
                    ' otherwise the last five. For "offerta.pdf" (11 characters), position 8 is
                    ' "." so the result is ".pdf". For "foto.jpeg" (9 characters), position 6 is
                    ' "j" so the result is ".jpeg".
                    If Microsoft.VisualBasic.Mid(OpenFileDialog1.SafeFileName, Microsoft.VisualBasic.Len(OpenFileDialog1.SafeFileName) - 3, 1) = "." Then
                        EstensioneFileAllegato = Microsoft.VisualBasic.Mid(OpenFileDialog1.SafeFileName, Microsoft.VisualBasic.Len(OpenFileDialog1.SafeFileName) - 3, 4)
                    Else
                        EstensioneFileAllegato = Microsoft.VisualBasic.Mid(OpenFileDialog1.SafeFileName, Microsoft.VisualBasic.Len(OpenFileDialog1.SafeFileName) - 4, 5)
                    End If

                    Select Case g_TipoDatabaseUtilizzato

                        Case "Access"
                            If g_ChiChiamaFinestraAllegati <> "Manutenzione Automezzi Aziendali" Then
                                File.Copy(OpenFileDialog1.FileName, PercorsoAllegatiDocumento & "\" & OpenFileDialog1.SafeFileName, True)
                            Else
                                File.Copy(OpenFileDialog1.FileName, PercorsoAllegatiManutenzione & "\" & OpenFileDialog1.SafeFileName, True)
                            End If

                        Case "SQLServerLocale"
                            ' Non copia nessun file

                        Case "inCloud"
                            ' The upload must succeed before any row is written, for the same
                            ' reason as in the drop handler.
                            UploadFTP(OpenFileDialog1.FileName, UrlFTP & "/" & System.IO.Path.GetFileName(OpenFileDialog1.FileName), UserFTP, PasswordFTP)
                            If UploadAndatoABuonFine = False Then
                                MsgBox("Upload file non riuscito, ritentare l'operazione in un secondo momento!", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If

                        Case Else

                    End Select

                    Select Case LCase(EstensioneFileAllegato)

                        Case ".xml"
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "XML", FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "XML", FileAllegatoInfo.Length)
                            End If

                        Case ".txt"
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "TXT", FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "TXT", FileAllegatoInfo.Length)
                            End If

                        Case ".jpg", ".jpeg", ".png", ".bmp", ".gif", ".psd"
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "IMG", FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "IMG", FileAllegatoInfo.Length)
                            End If

                        Case ".pdf"
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "PDF", FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "PDF", FileAllegatoInfo.Length)
                            End If

                        Case ".doc", ".docx"
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "WORD", FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "WORD", FileAllegatoInfo.Length)
                            End If

                        Case ".xls", ".xlsx"
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "EXCEL", FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "EXCEL", FileAllegatoInfo.Length)
                            End If

                        Case ".zip"
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "ZIP", FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "ZIP", FileAllegatoInfo.Length)
                            End If

                        Case ".rar"
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "RAR", FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, "RAR", FileAllegatoInfo.Length)
                            End If

                        ' The fallback takes the extension from FileInfo, not from the value
                        ' computed above, so a long extension such as ".html" is stored whole.
                        Case Else
                            If g_TipoDatabaseUtilizzato = "SQLServerLocale" Then
                                UploadSQLServerLocale(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, FileAllegatoInfo.Extension, FileAllegatoInfo.Length, OpenFileDialog1.FileName)
                            Else
                                ScriviFileInTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, OpenFileDialog1.SafeFileName, FileAllegatoInfo.Extension, FileAllegatoInfo.Length)
                            End If

                    End Select

                End If

                ' Runs even when the name was a duplicate, so the list is rebuilt whenever the
                ' dialog returns OK.
                CaricaFile()

            End If

            CopriVisualizzaListView()
            AggiornaFile()
            ListView1.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Records one attachment's metadata, without its content. It updates the row if one exists and
    ''' inserts one otherwise, then recomputes the quota flag and writes an operation log entry that
    ''' describes the owning record.
    ''' </summary>
    Sub ScriviFileInTabellaAllegati(ByVal IndiceDocumento As Long, Tipo As String, Nome As String, Estensione As String, Dimensione As Double)

        Dim Scrittura As New OleDb.OleDbCommand
        Dim TabellaAllegati As OleDb.OleDbDataReader

        ' The lookup filters on the form's IndiceAssociato field, while the insert below uses the
        ' IndiceDocumento argument. Every caller in this form passes IndiceAssociato, so the two
        ' agree.
        g_Comando = " select Indice from TabellaAllegati where IndiceAssociato = " & IndiceAssociato & " and Tipo = ? and Nome = ? "
        Scrittura.CommandText = g_Comando
        Scrittura.Parameters.AddWithValue("@Tipo", Tipo)
        Scrittura.Parameters.AddWithValue("@Nome", Nome)
        Scrittura.Connection = ConnessioneDB
        TabellaAllegati = Scrittura.ExecuteReader

        ' Aggiorno se esiste già, altrimenti inserisco
        Dim EsisteGia As Boolean = TabellaAllegati.HasRows
        ' The UPDATE text matches on Nome alone, and its placeholders appear in the order Tipo,
        ' Estensione, Nome. The parameters are added in that same order further down.
        If EsisteGia Then
            g_Comando = "UPDATE TabellaAllegati SET "
            g_Comando &= "Data = '" & DateValue(Now.Date) & "',"
            g_Comando &= "Tipo = ?,"
            g_Comando &= "Estensione = ?,"
            ' Str always writes a "." decimal separator whatever the regional settings, and puts a
            ' leading space before positive numbers. For example, Str(1536) gives " 1536".
            g_Comando &= "Dimensione = " & Str(Dimensione) & ""
            g_Comando &= "WHERE Nome = ? "
        Else
            ' Placeholder order for the insert is Tipo, Nome, Estensione, matching its column
            ' list. Data and IndiceAssociato are written as literals.
            g_Comando = "INSERT INTO TabellaAllegati (Data, IndiceAssociato, Tipo, Nome, Estensione, Dimensione)"
            g_Comando &= "VALUES ("
            g_Comando &= "'" & DateValue(Now.Date) & "',"
            g_Comando &= "" & Val(IndiceDocumento) & ","
            g_Comando &= "?,"
            g_Comando &= "?,"
            g_Comando &= "?,"
            g_Comando &= "" & Str(Dimensione) & ""
            g_Comando &= ")"
        End If

        ' The lookup reader is closed before the same connection runs the write command.
        TabellaAllegati.Close()
        ' Clearing removes the lookup's two parameters so they are not bound to the new
        ' placeholders. The parameters are then re-added in whatever order the chosen statement
        ' needs.
        Scrittura.Parameters.Clear()
        If EsisteGia Then
            Scrittura.Parameters.AddWithValue("@Tipo", Tipo)
            Scrittura.Parameters.AddWithValue("@Estensione", Estensione)
            Scrittura.Parameters.AddWithValue("@Nome", Nome)
        Else
            Scrittura.Parameters.AddWithValue("@Tipo", Tipo)
            Scrittura.Parameters.AddWithValue("@Nome", Nome)
            Scrittura.Parameters.AddWithValue("@Estensione", Estensione)
        End If
        Scrittura.CommandText = g_Comando
        Scrittura.Connection = ConnessioneDB
        Scrittura.ExecuteNonQuery()
        Scrittura.Dispose()

        ' Each new row may push the total past the quota, which then blocks further additions.
        If DimensioneTotaleFileAllegati() >= MaxMBAllegabili Then
            SuperataDimensioneMaxMBAllegati = True
        Else
            SuperataDimensioneMaxMBAllegati = False
        End If

        ' The log text is built from fields of the calling form, so that form must still be open
        ' with the record loaded.
        If g_DisabilitaLogOperazioni = False Then
            Select Case g_ChiChiamaFinestraAllegati
                Case "Documenti"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in documento (" & F_Documenti.TipoDocumento.Text & " N° " & F_Documenti.NumeroDocumento.Text & " " & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text & ")", False)
                Case "Anagrafiche"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda anagrafica (" & F_SchedaAnagrafica.Codice.Text & " - " & F_SchedaAnagrafica.RagioneSociale.Text & ")", False)
                Case "Articoli"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda articolo (" & F_SchedaArticolo.Codice.Text & " - " & F_SchedaArticolo.Descrizione.Text & ")", False)
                Case "Memo"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in memo", False)
                Case "Commesse"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in commessa (" & F_Commessa.CodiceCommessa.Text & " - " & F_Commessa.DescrizioneCommessa.Text & ")", False)
                Case "Automezzi Aziendali"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda automezza (" & F_SchedaAutomezzo.Codice.Text & " - " & F_SchedaAutomezzo.Descrizione.Text & ")", False)
                Case "Manutenzione Automezzi Aziendali"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda articolo (" & F_SchedaAutomezzo.TipoManutenzione.Text & " - " & F_SchedaAutomezzo.Data.Text & ")", False)
                Case "Produzione"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda produzione (" & F_SchedaProduzione.TipoSchedaProduzione.Text & " N° " & F_SchedaProduzione.NumeroSchedaProduzione.Text & " del " & F_SchedaProduzione.DataSchedaProduzione.Text & ")", False)
                Case "SchedaAssistenza"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda assistenza (" & F_SchedaAssistenza.TipoSchedaAssistenza.Text & " N° " & F_SchedaAssistenza.NumeroSchedaAssistenza.Text & " del " & F_SchedaAssistenza.DataSchedaAssistenza.Text & ")", False)
                Case Else

            End Select
        End If

    End Sub

#End Region

#Region " Cancella allegato "

    ''' <summary>
    ''' Deletes the row that matches all four keys. Estensione must be the same code written at
    ''' insert time ("PDF", "IMG", a raw ".csv" and so on), or no row matches and nothing is
    ''' removed.
    ''' </summary>
    Sub CancellaFileDaTabellaAllegati(ByVal IndiceDocumento As Long, Tipo As String, Nome As String, Estensione As String)

        Dim Cancellazione As New OleDb.OleDbCommand

        ' Placeholders bind by position: Tipo, Nome, Estensione, in that order.
        g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(IndiceDocumento) & " and Tipo = ? and Nome = ? and Estensione = ?"
        Cancellazione.CommandText = g_Comando
        Cancellazione.Parameters.AddWithValue("@Tipo", Tipo)
        Cancellazione.Parameters.AddWithValue("@Nome", Nome)
        Cancellazione.Parameters.AddWithValue("@Estensione", Estensione)
        Cancellazione.Connection = ConnessioneDB
        Cancellazione.ExecuteNonQuery()
        Cancellazione.Dispose()

        If g_DisabilitaLogOperazioni = False Then
            Select Case g_ChiChiamaFinestraAllegati
                Case "Documenti"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in documento (" & F_Documenti.TipoDocumento.Text & " N° " & F_Documenti.NumeroDocumento.Text & " " & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text & ")", False)
                Case "Anagrafiche"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in scheda anagrafica (" & F_SchedaAnagrafica.Codice.Text & " - " & F_SchedaAnagrafica.RagioneSociale.Text & ")", False)
                Case "Articoli"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in scheda articolo (" & F_SchedaArticolo.Codice.Text & " - " & F_SchedaArticolo.Descrizione.Text & ")", False)
                Case "Memo"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in memo", False)
                Case "Commesse"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in commessa (" & F_Commessa.CodiceCommessa.Text & " - " & F_Commessa.DescrizioneCommessa.Text & ")", False)
                Case "Automezzi Aziendali"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in scheda automezzo (" & F_SchedaAutomezzo.Codice.Text & " - " & F_SchedaAutomezzo.Descrizione.Text & ")", False)
                Case "Manutenzione Automezzi Aziendali"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in scheda articolo (" & F_SchedaAutomezzo.TipoManutenzione.Text & " - " & F_SchedaAutomezzo.Data.Text & ")", False)
                Case "Produzione"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in scheda produzione (" & F_SchedaProduzione.TipoSchedaProduzione.Text & " N° " & F_SchedaProduzione.NumeroSchedaProduzione.Text & " del " & F_SchedaProduzione.DataSchedaProduzione.Text & ")", False)
                Case "SchedaAssistenza"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione allegato in scheda assistenza (" & F_SchedaAssistenza.TipoSchedaAssistenza.Text & " N° " & F_SchedaAssistenza.NumeroSchedaAssistenza.Text & " del " & F_SchedaAssistenza.DataSchedaAssistenza.Text & ")", False)
                Case Else

            End Select
        End If

    End Sub

#End Region

#Region " Aggiorna icone file "

    ''' <summary>
    ''' Assigns each item to a group from the extension at the end of its text. It uses the same
    ''' four-or-five-character rule as SelezionaFile_Click, so "report.docx" goes to GruppoWord and
    ''' "dati.csv" to GruppoFILE.
    ''' </summary>
    Sub AggiornaFile()

        Dim Contatore As Integer
        Dim Estensione As String

        For Contatore = 0 To ListView1.Items.Count - 1

            ' For "scan.png" (8 characters), position 5 is "." so the extension is ".png". For
            ' "foto.jpeg", the five-character branch gives ".jpeg".
            If Microsoft.VisualBasic.Mid(ListView1.Items(Contatore).Text, Microsoft.VisualBasic.Len(ListView1.Items(Contatore).Text) - 3, 1) = "." Then
                Estensione = Microsoft.VisualBasic.Mid(ListView1.Items(Contatore).Text, Microsoft.VisualBasic.Len(ListView1.Items(Contatore).Text) - 3, 4)
            Else
                Estensione = Microsoft.VisualBasic.Mid(ListView1.Items(Contatore).Text, Microsoft.VisualBasic.Len(ListView1.Items(Contatore).Text) - 4, 5)
            End If

            Select Case LCase(Estensione)

                Case ".xml"
                    ListView1.Items(Contatore).Group = GruppoXML

                Case ".txt"
                    ListView1.Items(Contatore).Group = GruppoTXT

                Case ".jpg", ".jpeg", ".png", ".bmp", ".gif", ".psd"
                    ListView1.Items(Contatore).Group = GruppoImmagini

                Case ".pdf"
                    ListView1.Items(Contatore).Group = GruppoPDF

                Case ".doc", ".docx"
                    ListView1.Items(Contatore).Group = GruppoWord

                Case ".xls", ".xlsx"
                    ListView1.Items(Contatore).Group = GruppoEXCEL

                Case ".zip"
                    ListView1.Items(Contatore).Group = GruppoZIP

                Case ".rar"
                    ListView1.Items(Contatore).Group = GruppoRAR

                Case Else
                    ListView1.Items(Contatore).Group = GruppoFILE

            End Select

        Next

    End Sub

#End Region

#Region " Controlla se il file esiste già "

    ''' <summary>
    ''' Scans every item for an exact, case-sensitive match on the text. "Nota.pdf" and "nota.pdf"
    ''' therefore count as different files.
    ''' </summary>
    Function FileEsistente(NomeTMP As String) As Boolean

        Dim Contatore As Integer
        Dim TrovatoFile As Boolean = False

        For Contatore = 0 To ListView1.Items.Count - 1

            If ListView1.Items(Contatore).Text = NomeTMP Then
                TrovatoFile = True
            End If

        Next

        Return TrovatoFile

    End Function

#End Region

#Region " Cancellazione file "

    ''' <summary>
    ''' The Delete key removes the first selected attachment after the user confirms. It deletes the
    ''' stored copy, the FTP file or nothing, depending on the storage mode, and then deletes the
    ''' table row with the category code derived from the extension.
    ''' </summary>
    Private Sub ListView1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListView1.KeyDown

        If e.KeyCode = Keys.Delete Then

            Dim Contatore As Integer
            Dim FileInCancellazione As System.IO.FileInfo
            For Contatore = 0 To ListView1.Items.Count - 1

                If ListView1.Items(Contatore).Selected Then

                    If MsgBox("Cancellare il file selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                        ' Only Extension is read from this FileInfo. The bare name is enough for
                        ' that, and the file does not need to exist at that path.
                        FileInCancellazione = My.Computer.FileSystem.GetFileInfo(ListView1.Items(Contatore).Text)

                        Select Case g_TipoDatabaseUtilizzato

                            Case "Access"
                                ' A missing local file is ignored, so the database row is still
                                ' removed.
                                On Error Resume Next
                                If g_ChiChiamaFinestraAllegati <> "Manutenzione Automezzi Aziendali" Then
                                    File.Delete(PercorsoAllegatiDocumento & "\" & ListView1.Items(Contatore).Text)
                                Else
                                    File.Delete(PercorsoAllegatiManutenzione & "\" & ListView1.Items(Contatore).Text)
                                End If
                                On Error GoTo 0

                            Case "SQLServerLocale"
                                ' Non cancella nessun file

                            Case "inCloud"
                                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                                ' The FTP address comes from FileSelezionatoFTP, which
                                ' SelectedIndexChanged filled for the selected item.
                                DeleteFTP(FileSelezionatoFTP.Text, UserFTP, PasswordFTP)
                                Me.Cursor = System.Windows.Forms.Cursors.Default

                            Case Else

                        End Select

                        ' This mapping mirrors the one used when inserting, so that the Estensione
                        ' passed here equals the stored code.
                        Select Case LCase(FileInCancellazione.Extension)

                            Case ".xml"
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, "XML")

                            Case ".txt"
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, "TXT")

                            Case ".jpg", ".jpeg", ".png", ".bmp", ".gif", ".psd"
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, "IMG")

                            Case ".pdf"
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, "PDF")

                            Case ".doc", ".docx"
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, "WORD")

                            Case ".xls", ".xlsx"
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, "EXCEL")

                            Case ".zip"
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, "ZIP")

                            Case ".rar"
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, "RAR")

                            Case Else
                                CancellaFileDaTabellaAllegati(IndiceAssociato, g_ChiChiamaFinestraAllegati, ListView1.Items(Contatore).Text, FileInCancellazione.Extension)

                        End Select

                        ' The item is removed directly rather than by reloading from the database.
                        ListView1.Items(Contatore).Remove()

                        LabelMessaggio.Visible = False
                        LabelMessaggio.Text = ""

                    End If

                    ' Only the first selected item is handled, and the loop stops even when the
                    ' user answers No.
                    Exit For

                End If

            Next

        End If

        ' This line and the ones after it run for every key press in the list, not only for
        ' Delete. They clear the FTP selection and refresh the picture, the space indicators and
        ' the quota flag.
        FileSelezionatoFTP.Text = ""

        CopriVisualizzaListView()

        If DimensioneTotaleFileAllegati() >= MaxMBAllegabili Then
            SuperataDimensioneMaxMBAllegati = True
        Else
            SuperataDimensioneMaxMBAllegati = False
        End If

    End Sub

#End Region

#Region " Questa sub serve per deseleziona sempre la listview "

    ''' <summary>
    ''' Clears every selection together with the FTP address and the hint label, so no stale target
    ''' is left for a later delete.
    ''' </summary>
    Sub DeselezionaFile()

        Dim Contatore As Integer
        FileSelezionatoFTP.Text = ""

        For Contatore = 0 To ListView1.Items.Count - 1

            If ListView1.Items(Contatore).Selected Then
                ListView1.Items(Contatore).Selected = False
            End If

        Next

        LabelMessaggio.Visible = False
        LabelMessaggio.Text = ""

    End Sub

#End Region

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click

        ' The wait cursor covers the closing work in FormClosing.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Close()
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Uses the first selected item to show the delete hint. In the cloud mode it also stores that
    ''' item's FTP address for the delete handler.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

        Dim Contatore As Integer
        LabelMessaggio.Visible = False
        FileSelezionatoFTP.Text = ""

        For Contatore = 0 To ListView1.Items.Count - 1

            If ListView1.Items(Contatore).Selected Then

                LabelMessaggio.Text = "Tasto ""Canc"" per cancellare ..."
                LabelMessaggio.Visible = True

                Select Case g_TipoDatabaseUtilizzato

                    Case "Access"
                        ' Non imposto la variabile FileSelezionatoFTP

                    Case "SQLServerLocale"
                        ' Non valorizzo la variabile FileSelezionatoFTP

                    Case "inCloud"
                        FileSelezionatoFTP.Text = UrlFTP & "/" & ListView1.Items(Contatore).Text

                End Select

                Exit Sub

            End If

        Next

    End Sub

    ''' <summary>
    ''' Sends an FTP MKD for the given address using the given credentials. It returns False only
    ''' when the server answers with status 550 (ActionNotTakenFileUnavailable). Any other
    ''' WebException also falls through to True.
    ''' </summary>
    Private Function FtpFolderCreate(ByVal folder_name As String, ByVal username As String, ByVal password As String) As Boolean

        Dim request As FtpWebRequest = WebRequest.Create(folder_name)
        request.Credentials = New NetworkCredential(username, password)
        request.Method = WebRequestMethods.Ftp.MakeDirectory

        Try
            ' The response is opened and closed only to send the command. Nothing in the reply is
            ' read.
            Using resp As FtpWebResponse = request.GetResponse()
            End Using
        Catch ex As WebException
            Dim response As FtpWebResponse = ex.Response
            If response IsNot Nothing AndAlso response.StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable Then
                Return False
            End If
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Downloads the file at URL with the credentials bk and pw into the shared temporary folder,
    ''' then opens it with its associated program. URI, network and I/O errors are caught and
    ''' ignored, so a failed download shows nothing to the user.
    ''' </summary>
    Sub DownloadFTP(URL As String, bk As String, pw As String)

        Dim wrtList As FtpWebRequest = Nothing
        Dim rspList As FtpWebResponse = Nothing
        Dim strmList As System.IO.Stream = Nothing
        Dim SaveFile As System.IO.FileStream = Nothing
        Dim FileName As String

        Try

            wrtList = FtpWebRequest.Create(URL)
            wrtList.Credentials = New System.Net.NetworkCredential(bk, pw)
            wrtList.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
            rspList = wrtList.GetResponse()
            strmList = rspList.GetResponseStream()
            ' The local name is the last segment of the request path. A second download of the
            ' same name replaces the earlier temporary file.
            FileName = IO.Path.GetFileName(wrtList.RequestUri.LocalPath)
            SaveFile = IO.File.Create(g_CartellaCondivisaFileTemporanei & "\" & FileName)

            ' A VB array bound of 1024 gives 1025 bytes. The loop copies chunks until Read returns
            ' 0 at end of stream.
            Dim Buffer(1024) As Byte
            Dim ReadCount As Integer = 0

            While True
                ReadCount = strmList.Read(Buffer, 0, Buffer.Length)
                If ReadCount = 0 Then
                    Exit While
                End If
                SaveFile.Write(Buffer, 0, ReadCount)
            End While

            System.Diagnostics.Process.Start(g_CartellaCondivisaFileTemporanei & "\" & FileName)

        Catch ex As System.UriFormatException

        Catch ex As System.Net.WebException

        Catch ex As IO.IOException

        Finally
            ' The streams are closed here whether or not the download succeeded.
            If Not strmList Is Nothing Then strmList.Close()
            If Not SaveFile Is Nothing Then SaveFile.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Uploads the local file at the path in URL to the FTP address in FileName, using the
    ''' credentials bk and pw. It shows a progress bar and disables the form while it runs, and
    ''' reports the outcome only through UploadAndatoABuonFine.
    ''' </summary>
    Sub UploadFTP(URL As String, FileName As String, bk As String, pw As String)

        Dim Request As FtpWebRequest = Nothing
        Dim Stream As System.IO.Stream = Nothing
        Dim Response As FtpWebResponse = Nothing
        Dim FileStream As System.IO.FileStream = Nothing

        ' MKD creates one level at a time, so the code-, caller- and record-level folders are
        ' requested from the top down. The return values are not checked, so a folder that already
        ' exists does not stop the upload.
        FtpFolderCreate(URLGeneraleFTP & "/" & g_CloudCode, UserFTP, PasswordFTP)
        FtpFolderCreate(URLGeneraleFTP & "/" & g_CloudCode & "/" & g_ChiChiamaFinestraAllegati, UserFTP, PasswordFTP)
        FtpFolderCreate(URLGeneraleFTP & "/" & g_CloudCode & "/" & g_ChiChiamaFinestraAllegati & "/" & IndiceAssociato, UserFTP, PasswordFTP)

        ' The flag is reset before any work so that an early failure reads as unsuccessful.
        UploadAndatoABuonFine = False
        Me.Enabled = False
        LabelMessaggio.Text = "Upload in corso, attendere ..."
        LabelMessaggio.Visible = True
        GroupBoxUploadInCorso.Visible = True
        ProgressBarUpload.Value = 0
        Me.Refresh()

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Request = FtpWebRequest.Create(FileName)
            Request.Credentials = New NetworkCredential(bk, pw)
            Request.Method = WebRequestMethods.Ftp.UploadFile
            ' A timeout of -1 means no time limit. A Nothing proxy sends the request directly to
            ' the server.
            Request.Timeout = -1
            Request.Proxy = Nothing

            Stream = Request.GetRequestStream()
            Dim Buffer(2048) As Byte
            Dim ReadCount As Integer = 0
            FileStream = System.IO.File.OpenRead(URL)

            ' The bar's range is set to the file size in bytes.
            ProgressBarUpload.Maximum = FileStream.Length

            While True

                ReadCount = FileStream.Read(Buffer, 0, Buffer.Length)

                ' The bar advances by the buffer size (2049 bytes), capped at the maximum. For a
                ' 5000-byte file it shows 2049, then 4098, then 5000.
                If ProgressBarUpload.Maximum > ProgressBarUpload.Value + Buffer.Length Then
                    ProgressBarUpload.Value += Buffer.Length
                Else
                    ProgressBarUpload.Value = ProgressBarUpload.Maximum
                End If

                If ReadCount = 0 Then
                    Exit While
                End If

                Stream.Write(Buffer, 0, ReadCount)

                ProgressBarUpload.Refresh()
                ' DoEvents keeps the window repainting during the blocking loop. The form is
                ' disabled, so user input cannot start another action.
                Application.DoEvents()

            End While

            ProgressBarUpload.Value = ProgressBarUpload.Maximum
            ProgressBarUpload.Refresh()

            ' Closing the request stream completes the upload. Only after that does GetResponse
            ' return the server's final reply.
            Stream.Close()
            Response = Request.GetResponse()

            ' Success is set only after the server has replied without throwing.
            UploadAndatoABuonFine = True
            Me.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
            LabelMessaggio.Text = ""
            LabelMessaggio.Visible = False

        Catch ex As System.UriFormatException
            ' Each catch restores the same UI state as the success path and leaves the flag False
            ' for the caller.
            UploadAndatoABuonFine = False
            Me.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
            LabelMessaggio.Text = ""
            LabelMessaggio.Visible = False

        Catch ex As System.Net.WebException
            UploadAndatoABuonFine = False
            Me.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
            LabelMessaggio.Text = ""
            LabelMessaggio.Visible = False

        Catch ex As IO.IOException
            UploadAndatoABuonFine = False
            Me.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
            LabelMessaggio.Text = ""
            LabelMessaggio.Visible = False

        Finally
            ' The response and both streams are closed whatever the outcome.
            If Not Response Is Nothing Then Response.Close()
            If Not FileStream Is Nothing Then FileStream.Close()
            If Not Stream Is Nothing Then Stream.Close()
        End Try

        ' The progress box is hidden and reset after both success and failure.
        GroupBoxUploadInCorso.Visible = False
        ProgressBarUpload.Value = 0

    End Sub

    ''' <summary>
    ''' Sends an FTP DELE for URL with the credentials bk and pw. URI and network errors are
    ''' swallowed, so the table row is deleted even if the remote delete fails.
    ''' </summary>
    Sub DeleteFTP(URL As String, bk As String, pw As String)

        Dim wrtDelete As FtpWebRequest = Nothing
        Dim rspDelete As FtpWebResponse = Nothing

        Try
            wrtDelete = FtpWebRequest.Create(URL)
            wrtDelete.Credentials = New System.Net.NetworkCredential(bk, pw)
            wrtDelete.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
            rspDelete = wrtDelete.GetResponse()

        Catch ex As System.UriFormatException

        Catch ex As System.Net.WebException
        Finally
            If Not rspDelete Is Nothing Then rspDelete.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fetches the base64 content of one attachment of this record, decodes it into the shared
    ''' temporary folder under its stored name, and opens that file.
    ''' </summary>
    Sub DownloadSQLServerLocale(ByVal NomeFile As String)

        Dim Lettura As New OleDb.OleDbCommand
        Dim TabellaAllegati As OleDb.OleDbDataReader
        Dim Buffer() As Byte = Nothing
        Dim NomeFileDaInserireInDB As String = ""

        ' Placeholders bind by position, Tipo then Nome, matching the order of the parameters
        ' added below.
        g_Comando = "Select Nome, AllegatoBase64 FROM TabellaAllegati where IndiceAssociato = " & Val(IndiceAssociato) & " and Tipo = ? and Nome = ? "

        Lettura.CommandText = g_Comando
        Lettura.Parameters.AddWithValue("@Tipo", g_ChiChiamaFinestraAllegati)
        Lettura.Parameters.AddWithValue("@Nome", NomeFile)
        Lettura.Connection = ConnessioneDB
        TabellaAllegati = Lettura.ExecuteReader
        If TabellaAllegati.HasRows Then
            TabellaAllegati.Read()

            ' The stored text is the whole file encoded by Convert.ToBase64String in
            ' UploadSQLServerLocale, so decoding it restores the original bytes.
            Buffer = Convert.FromBase64String(TabellaAllegati("AllegatoBase64"))
            NomeFileDaInserireInDB = TabellaAllegati("Nome")
        End If

        TabellaAllegati.Close()

        ' An older temporary copy is removed first. If the copy is locked, for example still open
        ' in another program, the error is ignored.
        On Error Resume Next
        If File.Exists(g_CartellaCondivisaFileTemporanei & "\" & NomeFileDaInserireInDB) Then
            File.Delete(g_CartellaCondivisaFileTemporanei & "\" & NomeFileDaInserireInDB)
        End If
        On Error GoTo 0

        ' FileMode.Create makes a new file or truncates an existing one before the decoded bytes
        ' are written.
        Dim Stream As FileStream = New FileStream(g_CartellaCondivisaFileTemporanei & "\" & NomeFileDaInserireInDB, FileMode.Create)
        Stream.Write(Buffer, 0, Buffer.Length)
        Stream.Close()

        System.Diagnostics.Process.Start(g_CartellaCondivisaFileTemporanei & "\" & NomeFileDaInserireInDB)

    End Sub

    ''' <summary>
    ''' Stores one attachment, content included, as a new TabellaAllegati row, then recomputes the
    ''' quota flag and writes the operation log. Unlike ScriviFileInTabellaAllegati, it always
    ''' inserts and never updates. Inside this method the parameter File hides System.IO.File, so
    ''' File means the source path here.
    ''' </summary>
    Sub UploadSQLServerLocale(ByVal IndiceDocumento As Long, Tipo As String, Nome As String, Estensione As String, Dimensione As Double, File As String)

        Dim Scrittura As New OleDb.OleDbCommand
        Dim Buffer() As Byte
        Dim allegatoBase64 As String

        ' The whole file is read into memory and then encoded. Base64 turns every 3 bytes into 4
        ' characters, so a 3,000,000-byte file becomes a 4,000,000-character string.
        Buffer = My.Computer.FileSystem.ReadAllBytes(File)
        allegatoBase64 = Convert.ToBase64String(Buffer)

        g_Comando = "INSERT INTO TabellaAllegati (Data, IndiceAssociato, Tipo, Nome, Estensione, Dimensione, AllegatoBase64)"
        g_Comando &= "VALUES ("
        g_Comando &= "'" & DateValue(Now.Date) & "',"
        g_Comando &= "" & Val(IndiceDocumento) & ","
        g_Comando &= "?,"
        g_Comando &= "?,"
        g_Comando &= "?,"
        ' Dimensione holds the original byte count, not the length of the base64 text. The quota
        ' therefore measures the size of the original files.
        g_Comando &= "" & Str(Dimensione) & ","
        g_Comando &= "?"
        g_Comando &= ")"

        Scrittura.CommandText = g_Comando
        Scrittura.Parameters.AddWithValue("@Tipo", Tipo)
        Scrittura.Parameters.AddWithValue("@Nome", Nome)
        Scrittura.Parameters.AddWithValue("@Estensione", Estensione)
        ' The content parameter is typed explicitly as long Unicode text so that the whole encoded
        ' string is sent as one large text value. Its position matches the last placeholder.
        Scrittura.Parameters.Add("@AllegatoBase64", OleDbType.LongVarWChar).Value = allegatoBase64
        Scrittura.Connection = ConnessioneDB
        Scrittura.ExecuteNonQuery()
        Scrittura.Dispose()

        ' Each insert may push the total past the quota, which then blocks further additions.
        If DimensioneTotaleFileAllegati() >= MaxMBAllegabili Then
            SuperataDimensioneMaxMBAllegati = True
        Else
            SuperataDimensioneMaxMBAllegati = False
        End If

        If g_DisabilitaLogOperazioni = False Then
            Select Case g_ChiChiamaFinestraAllegati
                Case "Documenti"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in documento (" & F_Documenti.TipoDocumento.Text & " N° " & F_Documenti.NumeroDocumento.Text & " " & F_Documenti.SerieDocumento.Text & " del " & F_Documenti.DataDocumento.Text & ")", False)
                Case "Anagrafiche"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda anagrafica (" & F_SchedaAnagrafica.Codice.Text & " - " & F_SchedaAnagrafica.RagioneSociale.Text & ")", False)
                Case "Articoli"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda articolo (" & F_SchedaArticolo.Codice.Text & " - " & F_SchedaArticolo.Descrizione.Text & ")", False)
                Case "Memo"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in memo", False)
                Case "Commesse"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in commessa (" & F_Commessa.CodiceCommessa.Text & " - " & F_Commessa.DescrizioneCommessa.Text & ")", False)
                Case "Automezzi Aziendali"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda automezza (" & F_SchedaAutomezzo.Codice.Text & " - " & F_SchedaAutomezzo.Descrizione.Text & ")", False)
                Case "Manutenzione Automezzi Aziendali"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda articolo (" & F_SchedaAutomezzo.TipoManutenzione.Text & " - " & F_SchedaAutomezzo.Data.Text & ")", False)
                Case "Produzione"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda produzione (" & F_SchedaProduzione.TipoSchedaProduzione.Text & " N° " & F_SchedaProduzione.NumeroSchedaProduzione.Text & " del " & F_SchedaProduzione.DataSchedaProduzione.Text & ")", False)
                Case "SchedaAssistenza"
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserimento allegato in scheda assistenza (" & F_SchedaAssistenza.TipoSchedaAssistenza.Text & " N° " & F_SchedaAssistenza.NumeroSchedaAssistenza.Text & " del " & F_SchedaAssistenza.DataSchedaAssistenza.Text & ")", False)
                Case Else

            End Select
        End If

    End Sub

End Class
