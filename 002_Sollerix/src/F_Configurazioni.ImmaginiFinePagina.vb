' Handles the part of the configuration form that covers print fonts and colours, the default
' printer list, the end-of-page images for normal and A5 documents, and the default price options.
' Most control handlers only redraw the font samples through CaricaEsempiFont and set Modificato
' to record an unsaved change. Each end-of-page image goes through three steps: a Seleziona
' handler checks the chosen file and keeps its path in a text box, a Salva method later copies the
' file's bytes into its own database table, and a Carica method reads the first row back into the
' picture box. Clearing an image writes the marker "CancellaImmagine" into the path box, and the
' stored rows are deleted only by the next Salva call.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the number of decimals between 0 and 6 when the box loses focus.
    ''' </summary>
    Private Sub DecimaliQtaIngresso_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecimaliQtaIngresso.LostFocus
        ' Val reads the leading number and stops at the first character it can't parse, so "abc"
        ' becomes 0 and "12" becomes 12.
        DecimaliQtaIngresso.Text = Val(DecimaliQtaIngresso.Text)
        If Val(DecimaliQtaIngresso.Text) < 0 Then DecimaliQtaIngresso.Text = "0"
        ' Worked cases: "12" is clamped to "6", "-2" is raised to "0", and "4" is left as it is.
        If Val(DecimaliQtaIngresso.Text) > 6 Then DecimaliQtaIngresso.Text = "6"
    End Sub

    ''' <summary>
    ''' Like the other MouseUp handlers here, this runs only on a mouse release over the control; a
    ''' change of Checked made by code does not raise it, which is why ImpostaParametriDefault sets
    ''' Modificato itself.
    ''' </summary>
    Private Sub VisualizzaLogoInStampa_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaLogoInStampa.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' The samples are redrawn here and also in VisualizzaLogoInDocumenti_CheckedChanged, which
    ''' fires on any change of the box, including one made by code; only this handler sets
    ''' Modificato.
    ''' </summary>
    Private Sub VisualizzaLogoInDocumenti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaLogoInDocumenti.MouseUp
        CaricaEsempiFont()
        Modificato = True
    End Sub

    ''' <summary>
    ''' Fills StampantePredefinita with an empty first entry followed by the name of every installed
    ''' printer, in the order the system lists them. Items are not cleared first, so each call
    ''' appends the whole list again.
    ''' </summary>
    Public Sub CaricaStampanti()
        Dim Impostazionipagina As New System.Drawing.Printing.PageSettings
        Dim Stampanti As System.Drawing.Printing.PrinterSettings.StringCollection = System.Drawing.Printing.PrinterSettings.InstalledPrinters
        ' Choosing this empty entry leaves the selected printer name blank.
        StampantePredefinita.Items.Add("")
        For i = 0 To Stampanti.Count - 1 Step 1
            StampantePredefinita.Items.Add(Stampanti.Item(i))
        Next
    End Sub

    ''' <summary>
    ''' Each change of font, size, bold or italic for the company name and for the rows redraws the
    ''' samples and marks the form modified; the handlers that follow use the same pattern.
    ''' </summary>
    Private Sub FontRagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontRagioneSociale.SelectedIndexChanged
        CaricaEsempiFont()
        Modificato = True
    End Sub

    Private Sub DimensioneCarattereRagioneSocialeInStampa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DimensioneCarattereRagioneSocialeInStampa.SelectedIndexChanged
        CaricaEsempiFont()
        Modificato = True
    End Sub

    Private Sub RagioneSocialeGrassetto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RagioneSocialeGrassetto.MouseUp
        CaricaEsempiFont()
        Modificato = True

    End Sub

    Private Sub RagioneSocialeInCorsivo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RagioneSocialeInCorsivo.MouseUp
        CaricaEsempiFont()
        Modificato = True

    End Sub

    Private Sub FontRighe_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontRighe.SelectedIndexChanged
        CaricaEsempiFont()
        Modificato = True
    End Sub

    Private Sub DimensioneCarattereRigheInStampa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DimensioneCarattereRigheInStampa.SelectedIndexChanged
        CaricaEsempiFont()
        Modificato = True

    End Sub

    Private Sub RigheGrassetto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RigheGrassetto.MouseUp
        CaricaEsempiFont()
        Modificato = True

    End Sub

    Private Sub RigheInCorsivo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RigheInCorsivo.MouseUp
        CaricaEsempiFont()
        Modificato = True

    End Sub

    ''' <summary>
    ''' The dialog opens on the current colour. On Cancel the colour and Modificato stay as they
    ''' are, but the samples are still redrawn.
    ''' </summary>
    Private Sub ColoreRagioneSociale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColoreRagioneSociale.Click
        Dim ElencoColori As New ColorDialog()
        ElencoColori.Color = ColoreRagioneSociale.BackColor
        If ElencoColori.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColoreRagioneSociale.BackColor = ElencoColori.Color
            Modificato = True
        End If
        CaricaEsempiFont()
        ' Focus goes to RagioneSociale after the dialog closes, whether or not a colour was
        ' chosen.
        RagioneSociale.Focus()
    End Sub

    ''' <summary>
    ''' Same flow as ColoreRagioneSociale_Click for the row colour; focus then goes to Indirizzo.
    ''' </summary>
    Private Sub ColoreRighe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColoreRighe.Click
        Dim ElencoColori As New ColorDialog()
        ElencoColori.Color = ColoreRighe.BackColor
        If ElencoColori.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColoreRighe.BackColor = ElencoColori.Color
            Modificato = True
        End If
        CaricaEsempiFont()
        Indirizzo.Focus()
    End Sub

    ''' <summary>
    ''' Same flow for the line colour, without moving focus afterwards.
    ''' </summary>
    Private Sub ColoreLinea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColoreLinea.Click
        Dim ElencoColori As New ColorDialog()
        ElencoColori.Color = ColoreLinea.BackColor
        If ElencoColori.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColoreLinea.BackColor = ElencoColori.Color
            Modificato = True
        End If
        CaricaEsempiFont()
    End Sub


    Private Sub VisualizzaIntestazioneInStampa_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaIntestazioneInStampa.MouseUp
        Modificato = True
    End Sub

    Private Sub VisualizzaLineaInStampa_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaLineaInStampa.MouseUp
        CaricaEsempiFont()
        Modificato = True
    End Sub

    ''' <summary>
    ''' Lets the user pick the end-of-page image for normal documents and checks it before accepting
    ''' it. Nothing is written to the database here; only the path is kept for
    ''' SalvaImmagineFinePaginaDocumenti.
    ''' </summary>
    Private Sub SelezionaImmagineFinePagina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelezionaImmagineFinePagina.Click

        ' The first filter entry offers bmp, jpg and png files; the second shows all files.
        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|" & "Tutti i file|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine per fine pagina documenti..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The image is loaded only to read its pixel size.
            Dim Immagine As Image = Bitmap.FromFile(OpenFileDialog1.FileName)

            ' Either side over its limit rejects the image: 3000 x 4000 fails because its height
            ' of 4000 is above 3000, while 4000 x 3000 passes.
            If Immagine.Width > 4000 Or Immagine.Height > 3000 Then
                ' Disposing releases the file, which Bitmap.FromFile keeps open for as long as the
                ' image lives.
                Immagine.Dispose()
                MsgBox("Risoluzione immagine troppo grande!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            Immagine.Dispose()
            Dim InfoImmagine As New FileInfo(OpenFileDialog1.FileName)
            ' The ^ binds tighter than /, so the divisor is 1048576: a 6,000,000 byte file gives
            ' about 5.72 and is rejected, while exactly 5,242,880 bytes gives 5 and passes.
            Dim DimensioneMB As Double = InfoImmagine.Length / 1024 ^ 2
            If DimensioneMB > 5 Then
                MsgBox("File immagine troppo grande!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The preview loads from the path, and the path text is what
            ' SalvaImmagineFinePaginaDocumenti later reads to store the file.
            ImmagineFinePaginaDocumenti.ImageLocation = OpenFileDialog1.FileName
            PercorsoImmagineFinePagina.Text = OpenFileDialog1.FileName
            Modificato = True
            ' This display option is shared by the normal and A5 images, so picking either one
            ' turns it on.
            VisualizzaImmagineFinePaginaInDocumenti.Checked = True
            CopriImmagine.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears only the preview and writes the marker "CancellaImmagine" into the path box; the rows
    ''' stay in the database until SalvaImmagineFinePaginaDocumenti sees the marker.
    ''' </summary>
    Private Sub CancellaImmagineFinePagina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellaImmagineFinePagina.Click
        ImmagineFinePaginaDocumenti.Image = Nothing
        PercorsoImmagineFinePagina.Text = "CancellaImmagine"
        CopriImmagine.Visible = True
        Modificato = True
        ' The shared display option is switched off only when the A5 preview is empty too.
        If ImmagineFinePaginaDocumentiA5.Image Is Nothing Then VisualizzaImmagineFinePaginaInDocumenti.Checked = False
    End Sub

    ''' <summary>
    ''' Acts on the path box in three cases: the marker deletes the stored image, an empty box does
    ''' nothing, and a file path replaces the stored image with that file's bytes.
    ''' </summary>
    Public Sub SalvaImmagineFinePaginaDocumenti()

        If PercorsoImmagineFinePagina.Text = "CancellaImmagine" Then
            CancellaImmagineDBFinePaginaDocumenti()
            ' Clearing the text after the delete makes the next check exit, so a deletion never
            ' also stores a file.
            PercorsoImmagineFinePagina.Text = ""
        End If

        If PercorsoImmagineFinePagina.Text = "" Then Exit Sub
        ' File.Copy overwrites any temporary file already there. The bytes are
        ' copied unchanged whatever the real image format is.
        File.Copy(PercorsoImmagineFinePagina.Text, g_CartellaCondivisa & "\immagineTMP2.bmp", True) 'scrive su disco il file 
        ' The temporary copy is read whole into Byteimmagine. When the path came from
        ' SelezionaImmagineFinePagina_Click, its 5 MB check keeps the length well inside the
        ' Integer range used here.
        Dim FS As New System.IO.FileStream(g_CartellaCondivisa & "\immagineTMP2.bmp", IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        ' A VB array is declared by its upper bound, so Length - 1 gives an array of exactly
        ' FS.Length bytes.
        Dim Byteimmagine(CInt(FS.Length) - 1) As Byte
        FS.Read(Byteimmagine, 0, System.Convert.ToInt32(FS.Length))
        FS.Close()
        Dim Sql As String = "SELECT * FROM TabellaImmagineFinePaginaDocumenti"
        Dim Connessione As OleDbConnection = New OleDbConnection(g_StringaConnessioneDB)
        ' Errors from File.Copy and the file read happen before this Try and reach the caller;
        ' errors inside it are shown in a message box.
        Try
            If Connessione.State <> ConnectionState.Open Then Connessione.Open()
            Dim Adattatore As OleDbDataAdapter = New OleDbDataAdapter(Sql, Connessione)
            Dim Costruttore As OleDbCommandBuilder = New OleDbCommandBuilder(Adattatore)
            Dim Dataset As DataSet = New DataSet()
            Adattatore.MissingSchemaAction = MissingSchemaAction.AddWithKey
            Adattatore.Fill(Dataset, "TabellaImmagineFinePaginaDocumenti")
            ' Only the image column is filled in the new row.
            Dim campo As DataRow = Dataset.Tables("TabellaImmagineFinePaginaDocumenti").NewRow()
            campo("ImmagineFinePaginaDocumenti") = Byteimmagine
            Dataset.Tables("TabellaImmagineFinePaginaDocumenti").Rows.Add(campo)
            ' Fill loaded every existing row unchanged, and only the new row is in the Added
            ' state, so Update sends a single INSERT built by the command builder.
            Adattatore.Update(Dataset, "TabellaImmagineFinePaginaDocumenti")
            ' The older rows are deleted only once the new image is stored, so a failed save keeps
            ' the old one. The table then holds a single image, as the loader reads the first row.
            Dim ComandoCancella As New OleDbCommand("DELETE from TabellaImmagineFinePaginaDocumenti where indice < (SELECT max(indice) from TabellaImmagineFinePaginaDocumenti)", Connessione)
            ' The delete keeps the row with the largest indice, so it relies on each insert
            ' getting a larger indice than the rows already there.
            ComandoCancella.ExecuteNonQuery()
            ' The path is cleared only on success; after an error it stays, so a later save tries
            ' the same file again.
            PercorsoImmagineFinePagina.Text = ""
        Catch ex As Exception
            MessageBox.Show("Errore: " & ex.Message)
        Finally
            If Not (Connessione Is Nothing) Then
                If Connessione.State = ConnectionState.Open Then Connessione.Close()
                Connessione.Dispose()
            End If
        End Try
        ' The temporary file is removed whether or not the database work succeeded.
        If File.Exists(g_CartellaCondivisa & "\immagineTMP2.bmp") Then File.Delete(g_CartellaCondivisa & "\immagineTMP2.bmp")
    End Sub

    ''' <summary>
    ''' Shows the image from the first row returned, stretched to fill the picture box. With no
    ''' rows, or an empty image column, the cover is shown instead.
    ''' </summary>
    Public Sub CaricaImmagineFinePaginaDocumenti()
        Dim Sql As String = "SELECT * FROM TabellaImmagineFinePaginaDocumenti"
        Dim Connessione As OleDbConnection = New OleDbConnection(g_StringaConnessioneDB)
        Dim Comando As OleDbCommand
        Dim ByteLenght As Integer
        Dim MyDataReader As OleDbDataReader
        Dim Byteimmagine() As Byte
        ' Any error in this block, for example a null image field failing the Byte() cast, is
        ' dropped without a message, and the picture box and cover keep their previous state.
        Try
            If Connessione.State <> ConnectionState.Open Then Connessione.Open()
            Comando = New OleDbCommand(Sql, Connessione)
            ByteLenght = 300000
            ReDim Byteimmagine(ByteLenght - 1)
            MyDataReader = Comando.ExecuteReader(CommandBehavior.SequentialAccess)
            If MyDataReader.HasRows Then
                ' Only the first row is read; SalvaImmagineFinePaginaDocumenti leaves a single
                ' row, so this is the current image.
                MyDataReader.Read()
                Dim immagine As Byte() = CType(MyDataReader("ImmagineFinePaginaDocumenti"), Byte())
                If immagine.Length > 0 Then
                    ' The stream wraps the same byte array, and Write copies the array onto itself
                    ' at the same offsets, so the bytes stay as they were.
                    Dim msimmagine As New MemoryStream(immagine, True)
                    msimmagine.Write(immagine, 0, immagine.Length)
                    Dim Elmsimmagine As New Bitmap(msimmagine)
                    ImmagineFinePaginaDocumenti.Image = Elmsimmagine
                    ImmagineFinePaginaDocumenti.SizeMode = PictureBoxSizeMode.StretchImage
                    msimmagine.Close()
                    CopriImmagine.Visible = False
                Else
                    CopriImmagine.Visible = True
                End If
            Else
                CopriImmagine.Visible = True
            End If
        Catch ex As Exception
        Finally
            If Not (Connessione Is Nothing) Then
                If Connessione.State = ConnectionState.Open Then Connessione.Close()
                Connessione.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row whose indice is above 0 through the shared ConnessioneDB, which must
    ''' already be open, and leaves the command text in g_Comando. It has no error handling, so a
    ''' failure goes up through SalvaImmagineFinePaginaDocumenti to its caller.
    ''' </summary>
    Public Sub CancellaImmagineDBFinePaginaDocumenti()
        Dim Comando As New OleDbCommand
        g_Comando = "DELETE from TabellaImmagineFinePaginaDocumenti where indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub


    ''' <summary>
    ''' Same checks and flow as SelezionaImmagineFinePagina_Click, but for the A5 preview and path
    ''' box; it turns on the same shared display option.
    ''' </summary>
    Private Sub SelezionaImmagineFinePaginaA5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelezionaImmagineFinePaginaA5.Click

        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|" & "Tutti i file|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine per fine pagina documenti A5..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim Immagine As Image = Bitmap.FromFile(OpenFileDialog1.FileName)

            If Immagine.Width > 4000 Or Immagine.Height > 3000 Then
                Immagine.Dispose()
                MsgBox("Risoluzione immagine troppo grande!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            Immagine.Dispose()
            Dim InfoImmagine As New FileInfo(OpenFileDialog1.FileName)
            Dim DimensioneMB As Double = InfoImmagine.Length / 1024 ^ 2
            If DimensioneMB > 5 Then
                MsgBox("File immagine troppo grande!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ImmagineFinePaginaDocumentiA5.ImageLocation = OpenFileDialog1.FileName
            PercorsoImmagineFinePaginaA5.Text = OpenFileDialog1.FileName
            Modificato = True
            VisualizzaImmagineFinePaginaInDocumenti.Checked = True
            CopriImmagineA5.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of CancellaImmagineFinePagina_Click for A5: the display option goes off only when the
    ''' normal preview is also empty.
    ''' </summary>
    Private Sub CancellaImmagineFinePaginaA5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellaImmagineFinePaginaA5.Click
        ImmagineFinePaginaDocumentiA5.Image = Nothing
        PercorsoImmagineFinePaginaA5.Text = "CancellaImmagine"
        CopriImmagineA5.Visible = True
        Modificato = True
        If ImmagineFinePaginaDocumenti.Image Is Nothing Then VisualizzaImmagineFinePaginaInDocumenti.Checked = False
    End Sub

    ''' <summary>
    ''' Same three cases as SalvaImmagineFinePaginaDocumenti, using the A5 table and its own
    ''' temporary file, immagineTMP3.bmp, so the two saves never share a temporary copy.
    ''' </summary>
    Public Sub SalvaImmagineFinePaginaDocumentiA5()

        If PercorsoImmagineFinePaginaA5.Text = "CancellaImmagine" Then
            CancellaImmagineDBFinePaginaDocumentiA5()
            PercorsoImmagineFinePaginaA5.Text = ""
        End If

        If PercorsoImmagineFinePaginaA5.Text = "" Then Exit Sub

        File.Copy(PercorsoImmagineFinePaginaA5.Text, g_CartellaCondivisa & "\immagineTMP3.bmp", True) 'scrive su disco il file 
        Dim FS As New System.IO.FileStream(g_CartellaCondivisa & "\immagineTMP3.bmp", IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim Byteimmagine(CInt(FS.Length) - 1) As Byte

        FS.Read(Byteimmagine, 0, System.Convert.ToInt32(FS.Length))
        FS.Close()

        Dim Sql As String = "SELECT * FROM TabellaImmagineFinePaginaDocumentiA5"
        Dim Connessione As OleDbConnection = New OleDbConnection(g_StringaConnessioneDB)
        Try
            If Connessione.State <> ConnectionState.Open Then Connessione.Open()
            Dim Adattatore As OleDbDataAdapter = New OleDbDataAdapter(Sql, Connessione)
            Dim Costruttore As OleDbCommandBuilder = New OleDbCommandBuilder(Adattatore)
            Dim Dataset As DataSet = New DataSet()
            Adattatore.MissingSchemaAction = MissingSchemaAction.AddWithKey
            Adattatore.Fill(Dataset, "TabellaImmagineFinePaginaDocumentiA5")
            Dim campo As DataRow = Dataset.Tables("TabellaImmagineFinePaginaDocumentiA5").NewRow()
            campo("ImmagineFinePaginaDocumentiA5") = Byteimmagine
            Dataset.Tables("TabellaImmagineFinePaginaDocumentiA5").Rows.Add(campo)
            Adattatore.Update(Dataset, "TabellaImmagineFinePaginaDocumentiA5")
            ' As in the normal save, the row with the largest indice is taken to be the one just
            ' inserted, and all older rows are removed.
            Dim ComandoCancella As New OleDbCommand("DELETE from TabellaImmagineFinePaginaDocumentiA5 where indice < (SELECT max(indice) from TabellaImmagineFinePaginaDocumentiA5)", Connessione)
            ComandoCancella.ExecuteNonQuery()
            ' As in the normal save, the path stays set after an error, so the next save tries the
            ' file again.
            PercorsoImmagineFinePaginaA5.Text = ""
        Catch ex As Exception
            MessageBox.Show("Errore: " & ex.Message)
        Finally
            If Not (Connessione Is Nothing) Then
                If Connessione.State = ConnectionState.Open Then Connessione.Close()
                Connessione.Dispose()
            End If
        End Try
        If File.Exists(g_CartellaCondivisa & "\immagineTMP3.bmp") Then File.Delete(g_CartellaCondivisa & "\immagineTMP3.bmp")
    End Sub

    ''' <summary>
    ''' Same as CaricaImmagineFinePaginaDocumenti, reading the A5 table into the A5 preview and its
    ''' cover.
    ''' </summary>
    Public Sub CaricaImmagineFinePaginaDocumentiA5()
        Dim Sql As String = "SELECT * FROM TabellaImmagineFinePaginaDocumentiA5"
        Dim Connessione As OleDbConnection = New OleDbConnection(g_StringaConnessioneDB)
        Dim Comando As OleDbCommand
        Dim ByteLenght As Integer
        Dim MyDataReader As OleDbDataReader
        Dim Byteimmagine() As Byte
        Try
            If Connessione.State <> ConnectionState.Open Then Connessione.Open()
            Comando = New OleDbCommand(Sql, Connessione)
            ByteLenght = 300000
            ReDim Byteimmagine(ByteLenght - 1)
            MyDataReader = Comando.ExecuteReader(CommandBehavior.SequentialAccess)
            If MyDataReader.HasRows Then
                MyDataReader.Read()
                Dim immagine As Byte() = CType(MyDataReader("ImmagineFinePaginaDocumentiA5"), Byte())
                If immagine.Length > 0 Then
                    Dim msimmagine As New MemoryStream(immagine, True)
                    msimmagine.Write(immagine, 0, immagine.Length)
                    Dim Elmsimmagine As New Bitmap(msimmagine)
                    ImmagineFinePaginaDocumentiA5.Image = Elmsimmagine
                    ImmagineFinePaginaDocumentiA5.SizeMode = PictureBoxSizeMode.StretchImage
                    msimmagine.Close()
                    CopriImmagineA5.Visible = False
                Else
                    CopriImmagineA5.Visible = True
                End If
            Else
                CopriImmagineA5.Visible = True
            End If
        Catch ex As Exception
        Finally
            If Not (Connessione Is Nothing) Then
                If Connessione.State = ConnectionState.Open Then Connessione.Close()
                Connessione.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same as CancellaImmagineDBFinePaginaDocumenti for the A5 table; it also needs ConnessioneDB
    ''' to be open and does not catch errors.
    ''' </summary>
    Public Sub CancellaImmagineDBFinePaginaDocumentiA5()
        Dim Comando As New OleDbCommand
        g_Comando = "DELETE from TabellaImmagineFinePaginaDocumentiA5 where indice > 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the font, size, style and colour for the company name and the rows, plus the line
    ''' colour and visibility, then redraws the samples. Logo, header and end-of-page image settings
    ''' are left as they are. Setting Checked from code does not raise the MouseUp handlers, so
    ''' Modificato is set here directly.
    ''' </summary>
    Private Sub ImpostaParametriDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpostaParametriDefault.Click
        FontRagioneSociale.Text = "Arial"
        RagioneSocialeGrassetto.Checked = True
        RagioneSocialeInCorsivo.Checked = False
        DimensioneCarattereRagioneSocialeInStampa.Text = "16"
        ' FromArgb with three arguments builds an opaque colour, so 0, 0, 0 is solid black.
        ColoreRagioneSociale.BackColor = Color.FromArgb(0, 0, 0)

        ColoreLinea.BackColor = Color.FromArgb(0, 0, 192)
        VisualizzaLineaInStampa.Checked = True

        FontRighe.Text = "Arial"
        RigheGrassetto.Checked = False
        RigheInCorsivo.Checked = False
        DimensioneCarattereRigheInStampa.Text = "9"
        ColoreRighe.BackColor = Color.FromArgb(0, 0, 0)
        CaricaEsempiFont()
        Modificato = True
    End Sub

    ''' <summary>
    ''' Runs on every change of the box, including changes made by code, and only redraws the
    ''' samples; the MouseUp handler is the one that sets Modificato.
    ''' </summary>
    Private Sub VisualizzaLogoInDocumenti_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles VisualizzaLogoInDocumenti.CheckedChanged
        CaricaEsempiFont()
    End Sub

    ''' <summary>
    ''' Puts the help text into g_TestoInformazioni and shows F_Informazioni modally. On Error
    ''' Resume Next makes any error in these steps be skipped, and On Error GoTo 0 turns normal
    ''' error handling back on.
    ''' </summary>
    Private Sub InformazioniRecuperoPassword_Click(sender As System.Object, e As System.EventArgs) Handles InformazioniRecuperoPassword.Click
        On Error Resume Next
        g_TestoInformazioni = "Inserendo una domanda ed una risposta si potrà recuperare la password di accesso dell'amministratore." & vbCrLf & vbCrLf
        g_TestoInformazioni += "Nel caso di password dimenticata, all'avvio sarà possibile rispondere alla domanda qui inserita ed in caso di risposta corretta verrà suggerita una parte della password."
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Rewriting e.KeyChar changes the character the box receives, so typing 20.5 shows 20,5; every
    ''' other key passes through unchanged.
    ''' </summary>
    Private Sub RitenutaAccontoProposta_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RitenutaAccontoProposta.KeyPress
        Dim carattere As Short
        carattere = Asc(e.KeyChar)
        If carattere = 46 Then    'sostituisce il punto con la virgola
            e.KeyChar = Chr(44)
        End If
    End Sub

    ''' <summary>
    ''' Only redraws the samples; it does not set Modificato.
    ''' </summary>
    Private Sub IT_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles IT.MouseUp
        CaricaEsempiFont()
    End Sub
    ''' <summary>
    ''' The three article-code options mark the form modified on a mouse release, whichever one is
    ''' clicked.
    ''' </summary>
    Private Sub NomeCodiceIdentificativoArticoloSeriale_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles NomeCodiceIdentificativoArticoloSeriale.MouseUp
        Modificato = True
    End Sub

    Private Sub NomeCodiceIdentificativoArticoloMatricola_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles NomeCodiceIdentificativoArticoloMatricola.MouseUp
        Modificato = True
    End Sub

    Private Sub NomeCodiceIdentificativoArticoloIMEI_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles NomeCodiceIdentificativoArticoloIMEI.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' Any change of the numbering format, whether made by the user or by code, marks the form
    ''' modified.
    ''' </summary>
    Private Sub FormatoNumerazioneDocumenti_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles FormatoNumerazioneDocumenti.SelectedIndexChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Each Predefinito CheckedChanged handler reloads the price pictures through
    ''' CaricaImmaginiPrezziPredefiniti, so the pictures follow whichever option is checked.
    ''' </summary>
    Private Sub PredefinitoAcquisto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoAcquisto.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    ''' <summary>
    ''' Clicking a picture checks its matching option, which raises that option's CheckedChanged
    ''' handler and so reloads the pictures; the picture's MouseUp handler is what sets Modificato.
    ''' </summary>
    Private Sub ImmagineImponibileAcquisto_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineImponibileAcquisto.Click
        PredefinitoAcquisto.Checked = True
    End Sub

    Private Sub PredefinitoAcquistoIvato_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoAcquistoIvato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoAcquisto_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineIvatoAcquisto.Click
        PredefinitoAcquistoIvato.Checked = True
    End Sub

    Private Sub PredefinitoVendita1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita1.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita1_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineImponibileVendita1.Click
        PredefinitoVendita1.Checked = True
    End Sub

    Private Sub PredefinitoVendita1Ivato_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita1Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita1_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineIvatoVendita1.Click
        PredefinitoVendita1Ivato.Checked = True
    End Sub

    Private Sub PredefinitoVendita2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita2.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita2_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineImponibileVendita2.Click
        PredefinitoVendita2.Checked = True
    End Sub

    Private Sub PredefinitoVendita2Ivato_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita2Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita2_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineIvatoVendita2.Click
        PredefinitoVendita2Ivato.Checked = True
    End Sub

    Private Sub PredefinitoVendita3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita3.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita3_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineImponibileVendita3.Click
        PredefinitoVendita3.Checked = True
    End Sub

    Private Sub PredefinitoVendita3Ivato_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita3Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita3_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineIvatoVendita3.Click
        PredefinitoVendita3Ivato.Checked = True
    End Sub

    Private Sub PredefinitoVendita4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita4.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita4_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineImponibileVendita4.Click
        PredefinitoVendita4.Checked = True
    End Sub

    Private Sub PredefinitoVendita4Ivato_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita4Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita4_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineIvatoVendita4.Click
        PredefinitoVendita4Ivato.Checked = True
    End Sub

    Private Sub PredefinitoVendita5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita5.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita5_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineImponibileVendita5.Click
        PredefinitoVendita5.Checked = True
    End Sub

    Private Sub PredefinitoVendita5Ivato_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PredefinitoVendita5Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita5_Click(sender As System.Object, e As System.EventArgs) Handles ImmagineIvatoVendita5.Click
        PredefinitoVendita5Ivato.Checked = True
    End Sub

    ''' <summary>
    ''' The picture and option MouseUp handlers from here on only record the change; the pictures
    ''' are reloaded by the CheckedChanged handlers.
    ''' </summary>
    Private Sub ImmagineImponibileAcquisto_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileAcquisto.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoAcquisto_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoAcquisto.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita1.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita1.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita2_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita2.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita2_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita2.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita3_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita3.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita3_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita3.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita4_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita4.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita4_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita4.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita5_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita5.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita5_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita5.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' A mouse release on an option marks the form modified even when that option was already
    ''' checked.
    ''' </summary>
    Private Sub PredefinitoAcquisto_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoAcquisto.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoAcquistoIvato_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoAcquistoIvato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita1.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita1Ivato_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita1Ivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita2_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita2.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita2Ivato_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita2Ivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita3_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita3.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita3Ivato_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita3Ivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita4_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita4.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita4Ivato_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita4Ivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita5_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita5.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita5Ivato_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita5Ivato.MouseUp
        Modificato = True
    End Sub

End Class
