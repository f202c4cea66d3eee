' Manages up to five pictures for each article listing on the form, together with a few
' listing-field helpers. AggiornaPercorsoImmagine fills the PercorsoImmagine..PercorsoImmagine5
' boxes, and every other image method reads its target file from those boxes, so it must run
' before any of them. The pick handlers scale the chosen file and save it as a JPEG to its slot
' path, and the delete handlers remove it. DownloadImmagine fetches the server copies into the
' same paths, and RidimensionaImmagineECaricaSuWeb fills any missing files and starts the external
' UploadImmagini program; while that process runs, the delete handlers, main-slot pick and
' Nuovo_Click either refuse to act or skip clearing the folder. The Modificato flag is raised by
' image, status and price edits and checked by Nuovo_Click, and the last three functions query the
' open OleDb connection for duplicate codes, the listing count and blocked VAT numbers.
Partial Public Class F_E_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only builds path strings. It creates, moves and deletes no files, so after a code change the
    ''' old files stay on disk under their old names.
    ''' </summary>
    Public Sub AggiornaPercorsoImmagine()
        ' Each path is folder\PartitaIva-StringaToASC(code)-NN.jpg, with NN from 01 to 05. The
        ' server file names in DownloadImmagine use the same pattern, so both must change
        ' together. Call this again after the code changes, or the paths still point at the old
        ' code's files. GetFullPath gives the path in the system's form, which the image library
        ' (Bitmap.Save, FromFile) needs.
        PercorsoImmagine.Text = IO.Path.GetFullPath(g_CartellaImmaginieSollerix & "\" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-01.jpg")
        PercorsoImmagine2.Text = IO.Path.GetFullPath(g_CartellaImmaginieSollerix & "\" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-02.jpg")
        PercorsoImmagine3.Text = IO.Path.GetFullPath(g_CartellaImmaginieSollerix & "\" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-03.jpg")
        PercorsoImmagine4.Text = IO.Path.GetFullPath(g_CartellaImmaginieSollerix & "\" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-04.jpg")
        PercorsoImmagine5.Text = IO.Path.GetFullPath(g_CartellaImmaginieSollerix & "\" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-05.jpg")
    End Sub
    ''' <summary>
    ''' Clears the main slot. It is the only delete handler that also refreshes the listing preview;
    ''' slots 2 to 5 only reset their picture and file.
    ''' </summary>
    Private Sub CancellaImmagineArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaImmagineArticolo.Click

        ' While the uploader process runs, the handler shows a warning and exits before touching
        ' the picture or the file, so a file the uploader may still be reading is not deleted.
        If ControllaSeProcessoAttivo("UploadImmagini") Then MsgBox("Attenzione carimento immagini in corso attendere...", MsgBoxStyle.Exclamation) : Exit Sub

        ' The main slot gets the large placeholder, and the other slots get
        ' ImmagineNoImagePiccolo.
        ImmagineArticolo.Image = ImmagineNoImage.Image

        ' Checking first means an empty slot only gets its placeholder picture and raises no
        ' error.
        If System.IO.File.Exists(PercorsoImmagine.Text) Then
            System.IO.File.Delete(PercorsoImmagine.Text)
        End If

        AggiornaAnteprimaAnnuncio()

        ' Marks unsaved work, so Nuovo_Click asks through VerificaModificato before it clears the
        ' form.
        Modificato = True

    End Sub
    ''' <summary>
    ''' Same steps as the main-slot delete, with the small placeholder and no preview refresh; the
    ''' handlers for slots 3 to 5 below repeat this for their own path.
    ''' </summary>
    Private Sub CancellaImmagineArticolo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaImmagineArticolo2.Click

        If ControllaSeProcessoAttivo("UploadImmagini") Then MsgBox("Attenzione carimento immagini in corso attendere...", MsgBoxStyle.Exclamation) : Exit Sub

        ImmagineArticolo2.Image = ImmagineNoImagePiccolo.Image

        If System.IO.File.Exists(PercorsoImmagine2.Text) Then
            System.IO.File.Delete(PercorsoImmagine2.Text)
        End If
        Modificato = True

    End Sub
    Private Sub CancellaImmagineArticolo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaImmagineArticolo3.Click

        If ControllaSeProcessoAttivo("UploadImmagini") Then MsgBox("Attenzione carimento immagini in corso attendere...", MsgBoxStyle.Exclamation) : Exit Sub

        ImmagineArticolo3.Image = ImmagineNoImagePiccolo.Image

        If System.IO.File.Exists(PercorsoImmagine3.Text) Then
            System.IO.File.Delete(PercorsoImmagine3.Text)
        End If
        Modificato = True

    End Sub
    Private Sub CancellaImmagineArticolo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaImmagineArticolo4.Click

        If ControllaSeProcessoAttivo("UploadImmagini") Then MsgBox("Attenzione carimento immagini in corso attendere...", MsgBoxStyle.Exclamation) : Exit Sub

        ImmagineArticolo4.Image = ImmagineNoImagePiccolo.Image

        If System.IO.File.Exists(PercorsoImmagine4.Text) Then
            System.IO.File.Delete(PercorsoImmagine4.Text)
        End If
        Modificato = True

    End Sub
    Private Sub CancellaImmagineArticolo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaImmagineArticolo5.Click

        If ControllaSeProcessoAttivo("UploadImmagini") Then MsgBox("Attenzione carimento immagini in corso attendere...", MsgBoxStyle.Exclamation) : Exit Sub

        ImmagineArticolo5.Image = ImmagineNoImagePiccolo.Image

        If System.IO.File.Exists(PercorsoImmagine5.Text) Then
            System.IO.File.Delete(PercorsoImmagine5.Text)
        End If
        Modificato = True

    End Sub
    ''' <summary>
    ''' Picks the main image. Unlike slots 2 to 5, it does not delete only its own file; it hands
    ''' the whole image folder to CancellaContenutoCartella first, and only when the uploader is not
    ''' running.
    ''' </summary>
    Private Sub SelezionaImmagineArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaImmagineArticolo.Click


        'Scelgo il file immagine da utilizzare come logo dell articoli
        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"""
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine per l'oggetto ..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Any error while the folder is cleared is ignored so the new image can still be
            ' saved; On Error GoTo 0 below restores normal error raising for the sizing and saving
            ' steps.
            On Error Resume Next

            ' Svuoto la cartella con le immagini
            If Not ControllaSeProcessoAttivo("UploadImmagini") Then
                ' The folder is taken from the slot 1 path, and all five slot paths share that
                ' same folder.
                CancellaContenutoCartella(System.IO.Path.GetDirectoryName(PercorsoImmagine.Text))
            End If

            On Error GoTo 0

            'Carico l'immagine associata al catalogo
            ImmagineArticolo.ImageLocation = OpenFileDialog1.FileName
            'Carico la dimensione massima dell'immagine
            Dim MaxH As Double
            ' Longest side allowed for the saved file, in pixels. The PictureBox keeps showing the
            ' original file through ImageLocation, whatever size is saved.
            MaxH = 1024

            Dim Differenza As Double
            Dim img As System.Drawing.Image = Nothing

            ' Loads the chosen file. Only files at most 1024 pixels on both sides reach the plain
            ' Save below; anything wider or taller is scaled first.
            img = System.Drawing.Bitmap.FromFile(OpenFileDialog1.FileName)
            ' se una dimensione dell'immagine supera la dimensione MAssima 1024 allora ridimensiono l'immagine 
            If (img.Width > MaxH) Or (img.Height > MaxH) Then

                Dim Rapporto As Double
                Dim X As Integer
                Dim Y As Integer

                ' Se base e altezza sono uguali allora siamo a posto
                If Not (img.Width = img.Height) Then
                    ' Landscape case: width becomes 1024 and height is cut by the excess divided
                    ' by the aspect ratio, which equals H*1024/W. For example, 2048x1024 gives
                    ' Differenza 1024, Rapporto 2 and Y = 1024 - 512 = 512, so the file is
                    ' 1024x512.
                    If img.Width > img.Height Then
                        Differenza = img.Width - MaxH
                        Rapporto = img.Width / img.Height
                        X = MaxH
                        Y = img.Height - (Differenza / Rapporto)
                    Else
                        ' Portrait case, mirrored: 1000x3000 gives Differenza 1976, Rapporto 3 and
                        ' X = 1000 - 658.67. Assigning to the Integer rounds this to 341, so the
                        ' file is 341x1024.
                        Differenza = img.Height - MaxH
                        Rapporto = img.Height / img.Width
                        X = img.Width - (Differenza / Rapporto)
                        Y = MaxH
                    End If
                Else
                    ' A square image larger than 1024 always becomes 1024x1024.
                    X = MaxH
                    Y = MaxH
                End If

                RidimensionaECopiaInCartella(X, Y, img, PercorsoImmagine.Text)
            Else
                ' Small images are still re-encoded as JPEG, so a PNG or BMP source is saved under
                ' the .jpg name in JPEG format.
                img.Save(PercorsoImmagine.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If

            ' Set only when the dialog returned OK. Cancelling the dialog leaves the flag and all
            ' files unchanged.
            Modificato = True

        End If

    End Sub
    ''' <summary>
    ''' Slot 2 is picked by clicking its picture. Only this slot's previous file is deleted, the
    ''' folder is not cleared, and no uploader check is made. Slots 3 to 5 below follow the same
    ''' steps with their own controls and paths.
    ''' </summary>
    Private Sub ImmagineArticolo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineArticolo2.Click

        'Scelgo il file immagine da utilizzare come logo dell articoli
        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"""
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine aggiuntiva per l'oggetto ..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(PercorsoImmagine2.Text) Then
                System.IO.File.Delete(PercorsoImmagine2.Text)
            End If

            'Carico l'immagine associata al catalogo
            ImmagineArticolo2.ImageLocation = OpenFileDialog1.FileName
            'Carico la dimensione massima dell'immagine
            Dim MaxH As Double
            MaxH = 1024

            Dim Differenza As Double
            Dim img As System.Drawing.Image = Nothing

            ' Same 1024-pixel sizing rule as the main slot, written to PercorsoImmagine2.
            img = System.Drawing.Bitmap.FromFile(OpenFileDialog1.FileName)
            ' se una dimensione dell'immagine supera la dimensione MAssima 1024 allora ridimensiono l'immagine 
            If (img.Width > MaxH) Or (img.Height > MaxH) Then

                Dim Rapporto As Double
                Dim X As Integer
                Dim Y As Integer

                ' Se base e altezza sono uguali allora siamo a posto
                If Not (img.Width = img.Height) Then
                    If img.Width > img.Height Then
                        Differenza = img.Width - MaxH
                        Rapporto = img.Width / img.Height
                        X = MaxH
                        Y = img.Height - (Differenza / Rapporto)
                    Else
                        Differenza = img.Height - MaxH
                        Rapporto = img.Height / img.Width
                        X = img.Width - (Differenza / Rapporto)
                        Y = MaxH
                    End If
                Else
                    X = MaxH
                    Y = MaxH
                End If

                ' The scaled copy goes to this slot's path only. Picking slot 2 never touches the
                ' other slots' files.
                RidimensionaECopiaInCartella(X, Y, img, PercorsoImmagine2.Text)
            Else
                img.Save(PercorsoImmagine2.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If

            Modificato = True

        End If

    End Sub
    Private Sub ImmagineArticolo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineArticolo3.Click

        'Scelgo il file immagine da utilizzare come logo dell articoli
        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"""
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine aggiuntiva per l'oggetto ..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(PercorsoImmagine3.Text) Then
                System.IO.File.Delete(PercorsoImmagine3.Text)
            End If

            'Carico l'immagine associata al catalogo
            ImmagineArticolo3.ImageLocation = OpenFileDialog1.FileName
            'Carico la dimensione massima dell'immagine
            Dim MaxH As Double
            MaxH = 1024

            Dim Differenza As Double
            Dim img As System.Drawing.Image = Nothing

            ' Sizing rule as in the main slot: landscape width or portrait height becomes 1024 and
            ' the other side keeps the ratio.
            img = System.Drawing.Bitmap.FromFile(OpenFileDialog1.FileName)
            ' se una dimensione dell'immagine supera la dimensione MAssima 1024 allora ridimensiono l'immagine 
            If (img.Width > MaxH) Or (img.Height > MaxH) Then

                Dim Rapporto As Double
                Dim X As Integer
                Dim Y As Integer

                ' Se base e altezza sono uguali allora siamo a posto
                If Not (img.Width = img.Height) Then
                    If img.Width > img.Height Then
                        Differenza = img.Width - MaxH
                        Rapporto = img.Width / img.Height
                        X = MaxH
                        Y = img.Height - (Differenza / Rapporto)
                    Else
                        Differenza = img.Height - MaxH
                        Rapporto = img.Height / img.Width
                        X = img.Width - (Differenza / Rapporto)
                        Y = MaxH
                    End If
                Else
                    X = MaxH
                    Y = MaxH
                End If

                RidimensionaECopiaInCartella(X, Y, img, PercorsoImmagine3.Text)
            Else
                img.Save(PercorsoImmagine3.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If

            Modificato = True

        End If

    End Sub
    Private Sub ImmagineArticolo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineArticolo4.Click


        'Scelgo il file immagine da utilizzare come logo dell articoli
        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"""
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine aggiuntiva per l'oggetto ..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(PercorsoImmagine4.Text) Then
                System.IO.File.Delete(PercorsoImmagine4.Text)
            End If

            'Carico l'immagine associata al catalogo
            ImmagineArticolo4.ImageLocation = OpenFileDialog1.FileName
            'Carico la dimensione massima dell'immagine
            Dim MaxH As Double
            MaxH = 1024

            Dim Differenza As Double
            Dim img As System.Drawing.Image = Nothing

            ' For example, a 1600x1200 pick gives Differenza 576, Rapporto 1.333 and Y = 1200 -
            ' 432 = 768, so slot 4 is saved as 1024x768.
            img = System.Drawing.Bitmap.FromFile(OpenFileDialog1.FileName)
            ' se una dimensione dell'immagine supera la dimensione MAssima 1024 allora ridimensiono l'immagine 
            If (img.Width > MaxH) Or (img.Height > MaxH) Then

                Dim Rapporto As Double
                Dim X As Integer
                Dim Y As Integer

                ' Se base e altezza sono uguali allora siamo a posto
                If Not (img.Width = img.Height) Then
                    If img.Width > img.Height Then
                        Differenza = img.Width - MaxH
                        Rapporto = img.Width / img.Height
                        X = MaxH
                        Y = img.Height - (Differenza / Rapporto)
                    Else
                        Differenza = img.Height - MaxH
                        Rapporto = img.Height / img.Width
                        X = img.Width - (Differenza / Rapporto)
                        Y = MaxH
                    End If
                Else
                    X = MaxH
                    Y = MaxH
                End If

                RidimensionaECopiaInCartella(X, Y, img, PercorsoImmagine4.Text)
            Else
                img.Save(PercorsoImmagine4.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If

            Modificato = True

        End If

    End Sub
    Private Sub ImmagineArticolo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineArticolo5.Click

        'Scelgo il file immagine da utilizzare come logo dell articoli
        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"""
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine aggiuntiva per l'oggetto ..."
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(PercorsoImmagine5.Text) Then
                System.IO.File.Delete(PercorsoImmagine5.Text)
            End If

            'Carico l'immagine associata al catalogo
            ImmagineArticolo5.ImageLocation = OpenFileDialog1.FileName
            'Carico la dimensione massima dell'immagine
            Dim MaxH As Double
            MaxH = 1024

            Dim Differenza As Double
            Dim img As System.Drawing.Image = Nothing

            ' Slot 5 follows the same sizing and saving rule, with PercorsoImmagine5 as its
            ' target.
            img = System.Drawing.Bitmap.FromFile(OpenFileDialog1.FileName)
            ' se una dimensione dell'immagine supera la dimensione MAssima 1024 allora ridimensiono l'immagine 
            If (img.Width > MaxH) Or (img.Height > MaxH) Then

                Dim Rapporto As Double
                Dim X As Integer
                Dim Y As Integer

                ' Se base e altezza sono uguali allora siamo a posto
                If Not (img.Width = img.Height) Then
                    If img.Width > img.Height Then
                        Differenza = img.Width - MaxH
                        Rapporto = img.Width / img.Height
                        X = MaxH
                        Y = img.Height - (Differenza / Rapporto)
                    Else
                        Differenza = img.Height - MaxH
                        Rapporto = img.Height / img.Width
                        X = img.Width - (Differenza / Rapporto)
                        Y = MaxH
                    End If
                Else
                    X = MaxH
                    Y = MaxH
                End If

                RidimensionaECopiaInCartella(X, Y, img, PercorsoImmagine5.Text)
            Else
                img.Save(PercorsoImmagine5.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
            End If

            Modificato = True

        End If

    End Sub

    ''' <summary>
    ''' Shared, so it uses no form state: the caller passes the final size, the source image and the
    ''' target path. The source is stretched to exactly x by y, so the caller must keep the aspect
    ''' ratio itself.
    ''' </summary>
    Shared Sub RidimensionaECopiaInCartella(ByVal x As Integer, ByVal y As Integer, ByVal img As Image, ByVal pathFinale As String)

        Dim bm As Bitmap = New Bitmap(x, y)
        ' Draws into the new blank bitmap. The target is one pixel larger than the bitmap on each
        ' axis, so the scaled source reaches the last row and column; the overflow is clipped by
        ' the bitmap bounds.
        Dim oGraphic As Graphics = Graphics.FromImage(bm)
        oGraphic.DrawImage(img, 0, 0, bm.Width + 1, _
        bm.Height + 1)
        ' Always written as JPEG, whatever the extension in pathFinale.
        bm.Save(pathFinale, System.Drawing.Imaging.ImageFormat.Jpeg)

    End Sub
    ''' <summary>
    ''' Turns a byte count into text using binary steps of 1024. For example, 1536 gives 1536/1024 =
    ''' 1.5, shown with two decimals as KB, and 1048576 falls through to the MB branch as 1.00. The
    ''' N formats use the current culture's separators.
    ''' </summary>
    Function FormattaDimensione(ByVal DimensioneInBytes As Double) As String

        ' Negative values skip the units and are returned as the plain number text.
        If DimensioneInBytes < 0 Then
            Return DimensioneInBytes.ToString
        ElseIf DimensioneInBytes < 1024 Then
            Return String.Format("{0:N0} B", DimensioneInBytes)
        ElseIf DimensioneInBytes < 1048576 Then  ' 1024 * 1024 
            Return String.Format("{0:N2} KB", DimensioneInBytes / 1024)
        ElseIf DimensioneInBytes < 1073741824 Then
            Return String.Format("{0:N2} MB", DimensioneInBytes / 1048576)
        Else
            Return String.Format("{0:N2} GB", DimensioneInBytes / 1073741824)
        End If

    End Function
    ''' <summary>
    ''' Makes sure every slot path has a file before the uploader starts. An existing file is only
    ''' opened, and a missing one is written from whatever its PictureBox shows, so a slot showing
    ''' its placeholder is saved as a real JPEG. No scaling happens here.
    ''' </summary>
    Sub RidimensionaImmagineECaricaSuWeb()

        Dim img As Image = Nothing

        If System.IO.File.Exists(PercorsoImmagine.Text) Then
            img = System.Drawing.Bitmap.FromFile(PercorsoImmagine.Text)
        Else
            ' A thumbnail at the image's own width and height gives a same-size copy of the
            ' displayed picture, which is then saved as a JPEG to the empty slot path.
            img = ImmagineArticolo.Image.GetThumbnailImage(ImmagineArticolo.Image.Width, ImmagineArticolo.Image.Height, Nothing, IntPtr.Zero)
            img.Save(PercorsoImmagine.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If

        ' Cleared before each slot so the next branch starts from no image.
        img = Nothing
        If System.IO.File.Exists(PercorsoImmagine2.Text) Then
            img = System.Drawing.Bitmap.FromFile(PercorsoImmagine2.Text)
        Else
            img = ImmagineArticolo2.Image.GetThumbnailImage(ImmagineArticolo2.Image.Width, ImmagineArticolo2.Image.Height, Nothing, IntPtr.Zero)
            img.Save(PercorsoImmagine2.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If

        img = Nothing
        If System.IO.File.Exists(PercorsoImmagine3.Text) Then
            img = System.Drawing.Bitmap.FromFile(PercorsoImmagine3.Text)
        Else
            img = ImmagineArticolo3.Image.GetThumbnailImage(ImmagineArticolo3.Image.Width, ImmagineArticolo3.Image.Height, Nothing, IntPtr.Zero)
            img.Save(PercorsoImmagine3.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If

        img = Nothing
        If System.IO.File.Exists(PercorsoImmagine4.Text) Then
            img = System.Drawing.Bitmap.FromFile(PercorsoImmagine4.Text)
        Else
            img = ImmagineArticolo4.Image.GetThumbnailImage(ImmagineArticolo4.Image.Width, ImmagineArticolo4.Image.Height, Nothing, IntPtr.Zero)
            img.Save(PercorsoImmagine4.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If

        img = Nothing
        If System.IO.File.Exists(PercorsoImmagine5.Text) Then
            img = System.Drawing.Bitmap.FromFile(PercorsoImmagine5.Text)
        Else
            img = ImmagineArticolo5.Image.GetThumbnailImage(ImmagineArticolo5.Image.Width, ImmagineArticolo5.Image.Height, Nothing, IntPtr.Zero)
            img.Save(PercorsoImmagine5.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If

        ' The uploader is looked for only beside the application executable. If it is absent, the
        ' files are prepared but nothing is started.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\UploadImmagini.exe") Then
            ' Passes "1" as the only command-line argument. Process.Start does not wait, so this
            ' method returns while the upload runs, and the ControllaSeProcessoAttivo checks
            ' elsewhere guard against that running process.
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\UploadImmagini.exe", CStr(1))
        End If

    End Sub
    ''' <summary>
    ''' Sends one file to the shop's services/send endpoint, taking the base address from
    ''' IndirizzoShop. The result is a status word: "OK" on success, and any exception, from a
    ''' missing file to a network failure, becomes "Errore", so callers must compare strings.
    ''' </summary>
    Function UploadImmagine(ByVal PercorsoFileImmagineTMP As String) As String

        ' Connessione Server web
        Try
            Dim uploadLocation As String = IndirizzoShop("https://shop.example") & "/services/send"
            My.Computer.Network.UploadFile(PercorsoFileImmagineTMP, uploadLocation)
            Return "OK"
        Catch ex As Exception
            Return "Errore"
        End Try

    End Function
    ''' <summary>
    ''' Refreshes the listing preview each time the main PictureBox reports that its image load has
    ''' finished, so the preview uses the new picture.
    ''' </summary>
    Private Sub ImmagineArticolo_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles ImmagineArticolo.LoadCompleted

        AggiornaAnteprimaAnnuncio()

    End Sub
    ''' <summary>The shop's base address: the environment variable SOLLERIX_SHOP_URL when set, else Base.</summary>
    Shared Function IndirizzoShop(ByVal Base As String) As String
        ' The variable is read on every call, so each address built in DownloadImmagine and
        ' UploadImmagine reflects the current process environment.
        Return If(Environment.GetEnvironmentVariable("SOLLERIX_SHOP_URL"), Base)
    End Function
    ''' <summary>
    ''' Fetches the five server images, named with the same pattern as the local paths, into those
    ''' local paths, then points each PictureBox at its local file.
    ''' </summary>
    Sub DownloadImmagine()

        ' A failed download, such as a slot with no image on the server, only skips that step. The
        ' following ImageLocation and the remaining slots still run.
        On Error Resume Next

        Dim ImmagineScaricataDalServer As String = ""
        ImmagineScaricataDalServer = IndirizzoShop("http://shop.example") & "/public/image/articoli/" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-01.jpg"
        ' Arguments: no user name or password, no progress dialog, a 5000 ms timeout, and True to
        ' overwrite the local file.
        My.Computer.Network.DownloadFile(ImmagineScaricataDalServer, PercorsoImmagine.Text, "", "", False, 5000, True)
        ' Set even when the download failed. The PictureBox then shows whatever file, if any, is
        ' already at that path.
        ImmagineArticolo.ImageLocation = PercorsoImmagine.Text

        ImmagineScaricataDalServer = IndirizzoShop("http://shop.example") & "/public/image/articoli/" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-02.jpg"
        My.Computer.Network.DownloadFile(ImmagineScaricataDalServer, PercorsoImmagine2.Text, "", "", False, 5000, True)
        ImmagineArticolo2.ImageLocation = PercorsoImmagine2.Text

        ImmagineScaricataDalServer = IndirizzoShop("http://shop.example") & "/public/image/articoli/" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-03.jpg"
        My.Computer.Network.DownloadFile(ImmagineScaricataDalServer, PercorsoImmagine3.Text, "", "", False, 5000, True)
        ImmagineArticolo3.ImageLocation = PercorsoImmagine3.Text

        ImmagineScaricataDalServer = IndirizzoShop("http://shop.example") & "/public/image/articoli/" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-04.jpg"
        My.Computer.Network.DownloadFile(ImmagineScaricataDalServer, PercorsoImmagine4.Text, "", "", False, 5000, True)
        ImmagineArticolo4.ImageLocation = PercorsoImmagine4.Text

        ImmagineScaricataDalServer = IndirizzoShop("http://shop.example") & "/public/image/articoli/" & g_PartitaIvaInseritaInConfigurazioni & "-" & StringaToASC(CodiceArticolo.Text) & "-05.jpg"
        My.Computer.Network.DownloadFile(ImmagineScaricataDalServer, PercorsoImmagine5.Text, "", "", False, 5000, True)
        ImmagineArticolo5.ImageLocation = PercorsoImmagine5.Text

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Only recolours fields. A checked contact option gives its field the ColoreInfo highlight and
    ''' an unchecked one turns it white. Nothing is enabled, disabled or validated here.
    ''' </summary>
    Sub AggiornaTramite()

        If TramiteTelefono.Checked Then
            Telefono.BackColor = ColoreInfo.BackColor
        Else
            Telefono.BackColor = Color.White
        End If

        If TramiteEmail.Checked Then
            Email.BackColor = ColoreInfo.BackColor
        Else
            Email.BackColor = Color.White
        End If

    End Sub
    ''' <summary>
    ''' Lets the user type exactly one of the two prices. With Imponibile checked, the net field is
    ''' editable and highlighted and the gross field is greyed; otherwise the reverse. CalcolaPrezzi
    ''' then runs from the new mode.
    ''' </summary>
    Sub AggiornaTipoPrezzo()

        If Imponibile.Checked = True Then
            PrezzoIvato.Enabled = False
            PrezzoIvato.BackColor = Color.WhiteSmoke
            PrezzoImponibile.Enabled = True
            PrezzoImponibile.BackColor = ColoreInfo.BackColor
        Else
            PrezzoIvato.Enabled = True
            PrezzoIvato.BackColor = ColoreInfo.BackColor
            PrezzoImponibile.Enabled = False
            PrezzoImponibile.BackColor = Color.WhiteSmoke
        End If

        CalcolaPrezzi()

    End Sub
    ''' <summary>
    ''' Both this handler and Ivato_CheckedChanged call the same method. It reads only
    ''' Imponibile.Checked, so it gives the same layout whichever control raised the event.
    ''' </summary>
    Private Sub Imponibile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Imponibile.CheckedChanged
        AggiornaTipoPrezzo()

    End Sub
    Private Sub Ivato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ivato.CheckedChanged
        AggiornaTipoPrezzo()
    End Sub
    ''' <summary>
    ''' Exact text match, so only "OFFLINE" turns maroon and only "ONLINE" turns green; any other
    ''' text falls to grey. The handler also runs when code changes the selection, and it marks the
    ''' record as modified in that case too.
    ''' </summary>
    Private Sub Stato_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stato.SelectedIndexChanged
        Select Case Stato.Text
            Case "OFFLINE"
                PanelStato.BackColor = Color.Maroon
            Case "ONLINE"
                PanelStato.BackColor = Color.Green
            Case Else
                PanelStato.BackColor = Color.Gainsboro
        End Select
        Modificato = True
    End Sub
    ''' <summary>
    ''' Attached to Offerta despite its name. It only refreshes the preview and does not set
    ''' Modificato.
    ''' </summary>
    Private Sub InOfferta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Offerta.CheckedChanged
        AggiornaAnteprimaAnnuncio()
    End Sub
    Private Sub TramiteTelefono_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TramiteTelefono.CheckedChanged
        AggiornaTramite()
    End Sub
    Private Sub TramiteEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TramiteEmail.CheckedChanged
        AggiornaTramite()
    End Sub
    ''' <summary>
    ''' Starts a new article. With unsaved changes, VerificaModificato must return True to go on,
    ''' and False leaves the form untouched.
    ''' </summary>
    Private Sub Nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nuovo.Click

        If Modificato Then
            If Not (VerificaModificato()) Then
                Exit Sub
            End If
        End If

        ' Fields are cleared and Modificato is reset before the folder is cleared, so a failure
        ' while clearing the folder cannot leave the flag set.
        PulisciCampi()
        ObbligoInserimentoCodice(True)
        Modificato = False

        On Error Resume Next

        ' Svuoto la cartella con le immagini
        If Not ControllaSeProcessoAttivo("UploadImmagini") Then
            ' Same folder clearing as the main-slot pick: errors are ignored, and it is skipped
            ' entirely while the uploader runs.
            CancellaContenutoCartella(System.IO.Path.GetDirectoryName(PercorsoImmagine.Text))
        End If

        On Error GoTo 0

        CodiceArticolo.Focus()
    End Sub
    ''' <summary>
    ''' Indice holds the record key. It switches the form between create mode and edit mode whenever
    ''' that key changes.
    ''' </summary>
    Private Sub Indice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indice.TextChanged

        ' AGGIORNO LA CAPTION DALLA PULSANTE
        On Error Resume Next
        ' Val gives 0 for text with no leading number, for example "abc", so such text counts as a
        ' new record. Only then can the code be typed, because the image paths and the duplicate
        ' check are built from it.
        If Val(Indice.Text) = 0 Then
            CodiceArticolo.ReadOnly = False
            CodiceArticolo.BackColor = DescrizioneArticolo255.BackColor
            Salva.Text = "Crea"
            Cancella.Enabled = False
        Else
            CodiceArticolo.ReadOnly = True
            CodiceArticolo.BackColor = Color.WhiteSmoke
            Salva.Text = "Salva"
            Cancella.Enabled = True
        End If
        On Error GoTo 0

    End Sub
   
    ''' <summary>
    ''' Reports whether another listing with the same VAT number already uses this article code.
    ''' Rows whose Indice equals the current one are excluded, so saving an existing record does not
    ''' match itself.
    ''' </summary>
    Function EsistenzaCodiceAnnuncio() As Boolean

        Dim Comando As New OleDb.OleDbCommand
        Dim EsistenzaCodice As Boolean

        ' The index is put into the SQL as the number Val returns. The two ? markers are
        ' positional in OleDb, so the AddWithValue calls must stay in this order. g_Comando is a
        ' shared global and is overwritten here.
        g_Comando = "Select Indice from Inserzioni where indice <> " & Val(Indice.Text) & " and PartitaIva = ? and CodiceArticolo = ?"

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBeSollerix
        Comando.Parameters.AddWithValue("PartitaIva", PartitaIva.Text)
        Comando.Parameters.AddWithValue("CodiceArticolo", CodiceArticolo.Text)

        Dim Rs As OleDb.OleDbDataReader

        ' Uses the shared connection, which must already be open. The result stays False unless at
        ' least one row comes back.
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            EsistenzaCodice = True
        End If
        Rs.Close()

        Return EsistenzaCodice

    End Function
    ''' <summary>
    ''' Counts all listings for the form's VAT number. COUNT(*) returns one row even when there are
    ''' none, which then reads as 0.
    ''' </summary>
    Function SuperatoLimiteAnnunci() As Boolean

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader
        Dim LimiteAnnunciSuperato As Boolean = False

        g_Comando = "Select count(*) as TotaleArticoliInseriti from Inserzioni where PartitaIva = ?"

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBeSollerix
        Comando.Parameters.AddWithValue("PartitaIva", PartitaIva.Text)

        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Rs.Read()
            If Not (IsDBNull(Rs("TotaleArticoliInseriti"))) Then
                ' Strictly greater than 1000: with 1000 listings this returns False, and with 1001
                ' it returns True.
                If (Rs("TotaleArticoliInseriti") > 1000) Then
                    LimiteAnnunciSuperato = True
                End If
            End If
        End If
        Rs.Close()

        Return LimiteAnnunciSuperato

    End Function
    ''' <summary>
    ''' True when any row in UtentiBannati matches the VAT number the caller passes, which may
    ''' differ from the form's PartitaIva field; no matching row gives False.
    ''' </summary>
    Function UtenteBannato(ByVal PIvaTMP As String) As Boolean

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader
        Dim Bannato As Boolean = False

        g_Comando = "Select Indice from UtentiBannati where PartitaIva = ?"

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBeSollerix
        Comando.Parameters.AddWithValue("PartitaIva", PIvaTMP)

        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Bannato = True
        End If
        Rs.Close()

        Return Bannato

    End Function

End Class
