' Resets the article form to the defaults for a new article and manages the article picture:
' choosing it, clearing it, and loading it from or saving it to the image table. PercorsoImmagine
' doubles as a pending-picture marker. Empty means nothing to save, a file path means a new
' picture was chosen, and "CancellaImmagine" means the stored picture should be removed.
' SalvaImmagine goes through RidimensionaImmagineUtente, which writes the shown picture to a
' temporary BMP in the shared folder. It then reads those bytes back and inserts them as a row
' keyed by the article index. CaricaImmagine turns the stored bytes back into a Bitmap.
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True here whenever the picture is chosen or cleared; nothing in this part resets it.
    ''' </summary>
    Private Modificato As Boolean
    ''' <summary>
    ''' Raised before the file dialog opens and lowered only when the dialog returns OK, so after a
    ''' cancel it stays True.
    ''' </summary>
    Private NoAggiornaActivate As Boolean

    Friend WithEvents PrezzoVendita2 As System.Windows.Forms.TextBox
    Friend WithEvents PrezzoVendita1 As System.Windows.Forms.TextBox
    Friend WithEvents PrezzoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents UM As System.Windows.Forms.ComboBox
    Friend WithEvents CodiceIva As System.Windows.Forms.ComboBox
    Friend WithEvents PercorsoImmagine As System.Windows.Forms.TextBox
    Friend WithEvents ImmagineArticolo As System.Windows.Forms.PictureBox
    Friend WithEvents Note As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Campo4 As System.Windows.Forms.ComboBox
    Friend WithEvents RicaricoVendita5 As System.Windows.Forms.TextBox
    Friend WithEvents PrezzoVendita5 As System.Windows.Forms.TextBox
    Friend WithEvents ValoreIva As System.Windows.Forms.TextBox
    Friend WithEvents Sconto2Vendita5 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto2Vendita4 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto2Vendita3 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto2Vendita2 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto2Vendita1 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto2Acquisto As System.Windows.Forms.TextBox
    Friend WithEvents Sconto1Vendita5 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto1Vendita4 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto1Vendita3 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto1Vendita2 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto1Vendita1 As System.Windows.Forms.TextBox
    Friend WithEvents Sconto1Acquisto As System.Windows.Forms.TextBox
    Friend WithEvents OrdinatiAFornitore As System.Windows.Forms.TextBox
    Friend WithEvents OrdinatiPerCliente As System.Windows.Forms.TextBox
    Friend WithEvents Impegnati As System.Windows.Forms.TextBox
    Friend WithEvents Giacenza As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Blanks every edit field and then applies the new-article defaults. The Predefinito boxes are
    ''' copied from the matching global flags. The sub-sections are then cleared and their grids
    ''' refreshed.
    ''' </summary>
    Public Sub PulisciCampi()
        Indice.Text = ""
        Codice.Text = ""
        Descrizione.Text = ""
        Note.Text = ""
        PrezzoAcquisto.Text = ""
        PrezzoVendita1.Text = ""
        PrezzoVendita2.Text = ""
        PrezzoVendita3.Text = ""
        PrezzoVendita4.Text = ""
        PrezzoVendita5.Text = ""
        PrezzoAcquistoIvaInclusa.Text = ""
        PrezzoVendita1IvaInclusa.Text = ""
        PrezzoVendita2IvaInclusa.Text = ""
        PrezzoVendita3IvaInclusa.Text = ""
        PrezzoVendita4IvaInclusa.Text = ""
        PrezzoVendita5IvaInclusa.Text = ""
        Sconto1Acquisto.Text = ""
        Sconto2Acquisto.Text = ""
        Sconto1Vendita1.Text = ""
        Sconto1Vendita2.Text = ""
        Sconto1Vendita3.Text = ""
        Sconto1Vendita4.Text = ""
        Sconto1Vendita5.Text = ""
        Sconto2Vendita1.Text = ""
        Sconto2Vendita2.Text = ""
        Sconto2Vendita3.Text = ""
        Sconto2Vendita4.Text = ""
        Sconto2Vendita5.Text = ""
        ScontoAcquistoTEXT.Text = ""
        ScontoVendita1TEXT.Text = ""
        ScontoVendita2TEXT.Text = ""
        ScontoVendita3TEXT.Text = ""
        ScontoVendita4TEXT.Text = ""
        ScontoVendita5TEXT.Text = ""
        CodiceIva.Text = ""
        ValoreIva.Text = ""
        UM.Text = ""
        Campo1.Text = ""
        Campo2.Text = ""
        Campo3.Text = ""
        Campo4.Text = ""
        Campo5.Text = ""
        UMCampoCalcolato.Text = ""
        ValoreCampoCalcolato.Text = ""
        Giacenza.Text = ""
        Impegnati.Text = ""
        OrdinatiPerCliente.Text = ""
        OrdinatiAFornitore.Text = ""
        QuantitaRiordino.Text = ""
        ScortaMinima.Text = ""
        ScontoRicaricoAcquisto.Text = ""
        RicaricoVendita1.Text = ""
        RicaricoVendita2.Text = ""
        RicaricoVendita3.Text = ""
        RicaricoVendita4.Text = ""
        RicaricoVendita5.Text = ""
        EscludiDaStampaListino.Checked = False

        ' Each Predefinito checkbox simply mirrors the global flag of the same name, so each
        ' If/Else pair amounts to Checked = g_flag.
        If g_PredefinitoAcquisto Then
            PredefinitoAcquisto.Checked = True
        Else
            PredefinitoAcquisto.Checked = False
        End If

        If g_PredefinitoAcquistoIvato Then
            PredefinitoAcquistoIvato.Checked = True
        Else
            PredefinitoAcquistoIvato.Checked = False
        End If

        If g_PredefinitoVendita1 Then
            PredefinitoVendita1.Checked = True
        Else
            PredefinitoVendita1.Checked = False
        End If

        If g_PredefinitoVendita1Ivato Then
            PredefinitoVendita1Ivato.Checked = True
        Else
            PredefinitoVendita1Ivato.Checked = False
        End If

        If g_PredefinitoVendita2 Then
            PredefinitoVendita2.Checked = True
        Else
            PredefinitoVendita2.Checked = False
        End If

        If g_PredefinitoVendita2Ivato Then
            PredefinitoVendita2Ivato.Checked = True
        Else
            PredefinitoVendita2Ivato.Checked = False
        End If

        If g_PredefinitoVendita3 Then
            PredefinitoVendita3.Checked = True
        Else
            PredefinitoVendita3.Checked = False
        End If

        If g_PredefinitoVendita3Ivato Then
            PredefinitoVendita3Ivato.Checked = True
        Else
            PredefinitoVendita3Ivato.Checked = False
        End If

        If g_PredefinitoVendita4 Then
            PredefinitoVendita4.Checked = True
        Else
            PredefinitoVendita4.Checked = False
        End If

        If g_PredefinitoVendita4Ivato Then
            PredefinitoVendita4Ivato.Checked = True
        Else
            PredefinitoVendita4Ivato.Checked = False
        End If

        If g_PredefinitoVendita5 Then
            PredefinitoVendita5.Checked = True
        Else
            PredefinitoVendita5.Checked = False
        End If

        If g_PredefinitoVendita5Ivato Then
            PredefinitoVendita5Ivato.Checked = True
        Else
            PredefinitoVendita5Ivato.Checked = False
        End If

        ' A new article starts active, moves stock, and updates only the supplier price.
        GroupBoxSpostamentoArticolo.Visible = False
        GroupBoxUltimiAcquisti.Visible = False
        AggiornaSoloPrezzoFornitore.Checked = True
        ArticoloAttivo.Checked = True
        NonMovimentaMagazzino.Checked = False

        'MODIFICARE QUI I VALORI DI DEFAULT PER IL NUOVO ARTICOLO
        PercorsoImmagine.Text = ""
        ' The placeholder picture is taken from the ImmagineNoImage control. PercorsoImmagine is
        ' left empty, so SalvaImmagine will neither store nor delete anything.
        ImmagineArticolo.Image = ImmagineNoImage.Image
        Articolo.Checked = True
        ArticoloCompostoProduzione.Checked = True

        ' Runs after Articolo and ArticoloCompostoProduzione have been checked, so it sees the
        ' new-article defaults rather than the previous article's values.
        AbilitaArticoloComposto()

        PulisciCampiCodiciABarre()
        PulisciCampiFornitori()
        PulisciCampiMagazzini()
        PulisciCampiLotti()
        PulisciCampiCodiciFatturaPA()

        InTuttiIMagazzini.Checked = True

        CaricaUltimoPrezzo()

        DimensionaGrigliaSerialiDisponibili()
        AggiornaGrigliaLotti()
        AggiornaGrigliaMagazzini()
        AggiornaLabelAllegati()
        ReimpostaATuttiGliArticoli.Visible = False
    End Sub

    Public Sub PulisciCampiCodiciABarre()
        IndiceCodiceABarre.Text = ""
        CodiceABarre.Text = ""
        Attivo.Checked = True

        GrigliaCodiciABarre.ClearSelection()
    End Sub

    ''' <summary>
    ''' ValoreCodiceFatturaPA is a ComboBox, so both its typed text and its list of choices are
    ''' emptied.
    ''' </summary>
    Public Sub PulisciCampiCodiciFatturaPA()
        IndiceCodiceFatturaPA.Text = ""
        CodiceFatturaPA.Text = ""
        ValoreCodiceFatturaPA.Text = ""
        ValoreCodiceFatturaPA.Items.Clear()
        InfoCodiciCarburanti.Visible = False

        GrigliaCodiciFatturaPA.ClearSelection()
    End Sub

    Public Sub PulisciCampiFornitori()
        IndiceFornitori.Text = ""
        IndiceFornitore.Text = ""
        Fornitore.Text = ""
        CodiceFornitore.Text = ""
        CodiceArticoloFornitore.Text = ""
        PrezzoFornitore.Text = ""

        ScontoFornitoreTEXT.Text = ""
        Sconto1Fornitore.Text = ""
        Sconto2Fornitore.Text = ""

        GrigliaFornitori.ClearSelection()
    End Sub

    ''' <summary>
    ''' Only the grid selection is cleared; this section has no edit fields to blank.
    ''' </summary>
    Public Sub PulisciCampiMagazzini()
        GrigliaMagazzini.ClearSelection()
    End Sub

    ''' <summary>
    ''' Only the display and the marker change here. The stored row is removed later, when
    ''' SalvaImmagine sees the "CancellaImmagine" value.
    ''' </summary>
    Private Sub CancellaImmagineArticolo_Click(sender As System.Object, e As System.EventArgs) Handles CancellaImmagineArticolo.Click
        ImmagineArticolo.Image = ImmagineNoImage.Image
        PercorsoImmagine.Text = "CancellaImmagine"
        Modificato = True
    End Sub

    ''' <summary>
    ''' The dialog starts in the user's Documents folder. On OK the PictureBox loads the file from
    ''' its path, and the path is kept so SalvaImmagine knows a new picture must be stored.
    ''' </summary>
    Private Sub SelezionaImmagineArticolo_Click(sender As System.Object, e As System.EventArgs) Handles SelezionaImmagineArticolo.Click
        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine per Articolo..."
        OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        NoAggiornaActivate = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ImmagineArticolo.ImageLocation = OpenFileDialog1.FileName
            PercorsoImmagine.Text = OpenFileDialog1.FileName
            Modificato = True
            NoAggiornaActivate = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes every image row of type ImmagineArticolo for the given index on the shared
    ''' connection, which must already be open. The index is concatenated into the text, so
    ''' IndiceTMP = 42 gives "... where indiceAssociato = 42 and tipo = 'ImmagineArticolo'". The
    ''' text is also left in g_Comando.
    ''' </summary>
    Public Sub CancellaImmagine(ByVal IndiceTMP As Long)
        Dim Comando As New OleDb.OleDbCommand

        g_Comando = "DELETE from TabellaImmagini where indiceAssociato = " & IndiceTMP & " and tipo = 'ImmagineArticolo' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB


        ' No handler is present here, so a database error propagates to the caller.
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

    Public Sub SalvaImmagine(ByVal IndiceTMP As Long)
        ' The marker deletes the stored picture and then blanks the field, so the following If is
        ' skipped and nothing is inserted.
        If PercorsoImmagine.Text = "CancellaImmagine" Then
            CancellaImmagine(IndiceTMP)
            PercorsoImmagine.Text = ""
        End If

        ' Any other non-empty value replaces the picture. The old row is deleted before the
        ' insert, so this path never leaves two article images for one index.
        If PercorsoImmagine.Text <> "" Then
            CancellaImmagine(IndiceTMP)

            ' The bytes stored are whatever the PictureBox currently shows, saved as BMP, not the
            ' raw contents of the chosen file.
            RidimensionaImmagineUtente()

            ' OpenOrCreate creates an empty file if the temporary BMP is missing. That gives a
            ' zero-length buffer, and CaricaImmagine later skips such rows.
            Dim FileStream As New FileStream(g_CartellaCondivisa & "\immagineTMP.bmp", System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ' The upper bound is length minus one, so a 1000-byte file gives Buffer(999), which
            ' holds exactly 1000 bytes.
            Dim Buffer(CInt(FileStream.Length) - 1) As Byte

            FileStream.Read(Buffer, 0, CInt(FileStream.Length))
            FileStream.Close()

            ' The whole table is filled only so the adapter learns the schema, including key
            ' information through AddWithKey. The CommandBuilder can then generate the INSERT used
            ' by Update.
            Dim SQL As String = "SELECT * FROM TabellaImmagini "
            Try
                Dim oleDB2Data As New OleDb.OleDbDataAdapter(SQL, ConnessioneDB)
                Dim oleDB2Cmds As New OleDb.OleDbCommandBuilder(oleDB2Data)
                Dim newRow As DataRow
                Dim ds As New DataSet
                oleDB2Data.MissingSchemaAction = MissingSchemaAction.AddWithKey
                oleDB2Data.Fill(ds, "TabellaImmagini")

                newRow = ds.Tables("TabellaImmagini").NewRow()
                newRow("Immagine") = Buffer
                newRow("Tipo") = "ImmagineArticolo"
                newRow("IndiceAssociato") = IndiceTMP
                ds.Tables("TabellaImmagini").Rows.Add(newRow)
                ' Update sends only the added row, as an INSERT, and PercorsoImmagine is then
                ' blanked so the same picture is not stored twice.
                oleDB2Data.Update(ds, "TabellaImmagini")
                PercorsoImmagine.Text = ""
            Catch ex As Exception
                MessageBox.Show("Errore: " & ex.Message)
            Finally

            End Try

            'CANCELLO IL FILE TMP BMP PER ARTICOLO CHE HO APPENA POSTATO
            If Dir(g_CartellaCondivisa & "\immagineTMP.bmp") <> "" Then
                ' The temporary BMP is removed whether or not the insert succeeded. Dir returns an
                ' empty string when the file does not exist.
                System.IO.File.Delete(g_CartellaCondivisa & "\immagineTMP.bmp")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the first stored article picture for the index. Any error is swallowed, leaving
    ''' whatever picture was already displayed.
    ''' </summary>
    Public Sub CaricaImmagine(ByVal IndiceTMP As Long)
        Dim SQL As String = "SELECT * FROM TabellaImmagini where indiceAssociato = " & IndiceTMP & " and tipo = 'ImmagineArticolo' "
        Dim SQLReader As OleDb.OleDbDataReader = Nothing
        Try
            Dim ComandoSQL As New OleDb.OleDbCommand(SQL, ConnessioneDB)
            Dim ByteBuffer(299999) As Byte
            SQLReader = ComandoSQL.ExecuteReader(CommandBehavior.SequentialAccess)
            If SQLReader.HasRows Then
                SQLReader.Read()
                Dim Immagine() As Byte
                Immagine = SQLReader("Immagine")
                ' A zero-length image column leaves the current picture untouched.
                If Immagine.Length > 0 Then
                    ' The stream wraps the same array and the Write copies it onto itself;
                    ' Position is reset so the Bitmap decodes from the first byte. The stream is
                    ' not closed, because a Bitmap built from a stream needs that stream for as
                    ' long as it is used.
                    Dim MS As New MemoryStream(Immagine, True)
                    MS.Write(Immagine, 0, Immagine.Length)
                    MS.Position = 0
                    Dim Bmp As New System.Drawing.Bitmap(MS)
                    ImmagineArticolo.Image = Bmp
                    ' Stretch mode is set only when a stored picture was actually loaded.
                    ImmagineArticolo.SizeMode = PictureBoxSizeMode.StretchImage
                Else
                End If
            End If
        Catch ex As Exception

        Finally
            ' The reader is closed on every path, including after a swallowed error.
            If SQLReader IsNot Nothing Then
                SQLReader.Close()
            End If
        End Try
    End Sub

    Public Sub RidimensionaImmagineUtente()
        ' Any failure, such as no image or an unwritable shared folder, is ignored and leaves no
        ' new temporary file. SalvaImmagine then reads an empty or older file.
        On Error Resume Next
        ' Through a stream: Mono hands a file name to its native drawing library as written, "\" and all.
        Using Destinazione As New FileStream(g_CartellaCondivisa & "\immagineTMP.bmp", FileMode.Create) : ImmagineArticolo.Image.Save(Destinazione, Imaging.ImageFormat.Bmp) : End Using
        ' Restores normal error handling for the rest of the caller's code.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Clears the lot edit fields. A new lot starts as active.
    ''' </summary>
    Public Sub PulisciCampiLotti()
        IndiceSelezione.Text = ""
        NumeroLotto.Text = ""
        ScadenzaLotto.Text = ""
        LottoAttivo.Checked = True

        ' Clearing the selection keeps no lot row highlighted while the fields are blank.
        GrigliaLotti.ClearSelection()
    End Sub

End Class
